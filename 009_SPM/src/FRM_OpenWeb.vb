''' <summary>
''' Takes the URL typed in the text box, opens it in a new browser window under this dialog's MDI
''' parent, and closes; Cancel only closes.
''' </summary>
Public Class FRM_OpenWeb


    Private Sub BTN_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_OK.Click
        Dim frm As New FRM_WebBrowser(Me.tbx_url.Text, "SPM Navigator")
        frm.MdiParent = Me.MdiParent
        frm.Show()
        frm.Navigate()
        Me.Close()
    End Sub

    Private Sub FRM_OpenWeb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Puts the caret after any existing text without selecting it.
        tbx_url.Select(tbx_url.TextLength, 0)
    End Sub

    Private Sub BTN_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Cancel.Click
        Me.Close()
    End Sub
End Class
