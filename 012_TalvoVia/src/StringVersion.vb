''' <summary>
''' Holds a dotted version string and compares it with another one, part by part, over the first
''' three numeric parts.
''' </summary>
<Serializable()> _
Public Class StringVersion

#Region "	Membres"

    Private m_Version As String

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
            ' Missing parts count as 0, so 2.1 equals 2.1.0 and the method returns True. A part
            ' that is not an integer makes Integer.Parse throw.
            Dim Actuelle As Integer = If(i < SplitActuelle.Length, Integer.Parse(SplitActuelle(i)), 0)
            Dim Reference As Integer = If(i < SplitReference.Length, Integer.Parse(SplitReference(i)), 0)
            If Actuelle < Reference Then
                Return False
            ElseIf Actuelle > Reference Then
                Return True
            End If
        Next

        Return True

    End Function

#End Region

End Class
