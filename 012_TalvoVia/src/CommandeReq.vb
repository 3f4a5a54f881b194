' Exposes CReq loading and saving through a remote service class, and defines a serializable
' result saying whether a deletion is permitted.
Imports System.Data.SqlClient
Imports DRADEREX.DBTools
Imports DRADEREX.MaterielRemotingProvider


'''<summary>
''' RSReq gère l'interface client de serveur distant
''' </summary>
Public Class RSReq
    Inherits RSSPM


    '''<summary>
    ''' Retourne le nom du service
    ''' </summary>
    Public Overloads Overrides Function GetServiceName() As String
        Return Me.ToString
    End Function

    Public Function getReq(ByVal idCmdClient As Integer) As CReq
        ' Load fills the new CReq from the given id before it is returned.
        Dim req = New CReq
        req.Load(idCmdClient)
        Return req
    End Function

    Public Sub save(ByVal cmdClient As CReq)
        cmdClient.save()
    End Sub


End Class

<Serializable()> _
Public Class CRetourSuppression
    Public allow As Boolean = True
    Public message As String

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Giving a message marks the deletion refused; the parameterless constructor leaves it allowed
    ''' with no message.
    ''' </summary>
    Public Sub New(ByVal message As String)
        allow = False
        Me.message = message
    End Sub
End Class
