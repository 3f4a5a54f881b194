''' <summary>
''' Dialog listing the messages collected through add before it is shown, with each one trimmed and
''' kept once. If no messages were added, it returns OK during Load. Otherwise it lists them and can
''' copy them to the clipboard, one per line.
''' </summary>
Public Class frm_wizard_invalidFields

    Private m_list As New List(Of String)

    Private Sub frm_wizard_invalidFields_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If m_list.Count = 0 Then
            ' Setting DialogResult during Load closes the dialog without showing it to the user.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

        For Each txt As String In m_list
            list.Items.Add(txt)
        Next
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        Dim str As String = ""
        For Each s As String In m_list
            str &= s & vbCrLf
        Next

        My.Computer.Clipboard.SetText(str)
    End Sub

    Public Sub add(ByVal str As String)
        str = str.Trim
        ' A blank or whitespace-only value is listed as a visible placeholder instead of an empty
        ' line.
        If str = "" Then str = "[Empty cell]"

        ' Duplicates are checked after trimming, so " X " and "X" count as one entry.
        If Not m_list.Contains(str) Then
            m_list.Add(str)
        End If
    End Sub
End Class
