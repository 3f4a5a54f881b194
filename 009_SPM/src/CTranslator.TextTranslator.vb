' Turns resource keys into display text through one shared instance and remembers each
' translation, so TraductBack can map the text back to its key.
Imports SPM_Core.Module1

Public Class CTranslator
    Implements PeldeRex.ITextTranslator

    Private Shared m_translator As CTranslator
    Private Sub New()
    End Sub
    Public Shared Function getInstance() As CTranslator
        If m_translator Is Nothing Then
            m_translator = New CTranslator()
        End If
        Return m_translator
    End Function

    Public Function getLocalStr(ByVal toTranslate As String) As String Implements PeldeRex.ITextTranslator.getLocalStr
        Dim s As String
        Try
            ' Literal \n sequences in resources become line breaks. The first key seen for a given
            ' text is the one TraductBack returns.
            s = Module1.ressource.GetString(toTranslate).Replace("\n", ControlChars.CrLf)
            If Not m_traductions.ContainsKey(s) Then
                m_traductions.Add(s, toTranslate)
            End If
        Catch ex As Exception
            Debug.WriteLine("Ressource '" & toTranslate & "' Not Found")
            ' A missing key comes back in brackets, e.g. Total becomes [Total].
            If toTranslate <> "" Then s = "[" + toTranslate + "]"
        End Try

        Return s
    End Function
    Private m_traductions As New Dictionary(Of String, String)
    Public Function TraductBack(ByVal traducted As String) As String Implements PeldeRex.ITextTranslator.TraductBack

        If Not m_traductions.ContainsKey(traducted) Then Return ""
        Return m_traductions(traducted)

    End Function
End Class
