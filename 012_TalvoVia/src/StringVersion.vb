<Serializable()> _
Public Class StringVersion

#Region "	Membres"

    <NonSerialized()> Private m_Version As String

#End Region

#Region "	Constructeurs"

    Public Sub New(ByVal version As String)
        m_Version = version
    End Sub

#End Region

#Region "	Accesseurs"

    Function IsSuperieureEgual(ByVal version As String) As Boolean

        Dim SplitActuelle() As String = m_Version.Split(".")
        Dim SplitReference() As String = version.Split(".")

        For i As Integer = 0 To 2
            If Integer.Parse(SplitActuelle(i)) < Integer.Parse(SplitReference(i)) Then
                Return False
            ElseIf Integer.Parse(SplitActuelle(i)) > Integer.Parse(SplitReference(i)) Then
                Return True
            End If
        Next

        Return True

    End Function

#End Region

End Class
