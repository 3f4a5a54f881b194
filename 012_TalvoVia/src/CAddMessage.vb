<Serializable()> _
Public Class CAddMessage
    ''' <summary>
    ''' Explicit values fix the integer for each recipient type.
    ''' </summary>
    Public Enum eTypeDestinataire As Integer
        user = 0
        group = 1
        groupe = group
        all = 2
        ' Names used by the client, on the values above where they mean the same.
        userSPM = user
        groupSPM = group
    End Enum
    Public Enum eTypeMessage
        info
    End Enum
    Public typeDestinataire As eTypeDestinataire
    Public typeMessage As eTypeMessage

    Public idUsers As New List(Of Integer)
    Public idGroups As New List(Of Integer)

    Public message As String
    Public onlyActif As Boolean

    Public Sub New()
    End Sub
End Class
