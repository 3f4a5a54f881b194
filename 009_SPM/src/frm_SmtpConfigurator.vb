''' <summary>
''' The mail server through which SPM sends its messages (CMailer's SMTP host setting).
''' </summary>
Public Class frm_SmtpConfigurator
    Inherits System.Windows.Forms.Form

    Private LBL_HOST As New Label
    Private TBX_HOST As New TextBox
    Private WithEvents BTN_OK As New Button
    Private BTN_CANCEL As New Button

    Public Sub New()
        MyBase.New()
        Me.Text = "SMTP"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(380, 90)
        LBL_HOST.Text = "SMTP host"
        LBL_HOST.SetBounds(12, 15, 90, 20)
        TBX_HOST.SetBounds(106, 12, 262, 20)
        ' Pre-fills with the host CMailer currently holds, so OK without edits stores that host
        ' again, trimmed.
        TBX_HOST.Text = TalvoVia.CMailer.getSMTPHost()
        BTN_OK.Text = "OK"
        BTN_OK.SetBounds(212, 54, 75, 25)
        BTN_CANCEL.Text = "Cancel"
        ' Cancel needs no handler: when the form is shown with ShowDialog, this DialogResult
        ' closes it and leaves the CMailer setting untouched.
        BTN_CANCEL.DialogResult = DialogResult.Cancel
        BTN_CANCEL.SetBounds(293, 54, 75, 25)
        Me.Controls.AddRange(New Control() {LBL_HOST, TBX_HOST, BTN_OK, BTN_CANCEL})
        Me.AcceptButton = BTN_OK
        Me.CancelButton = BTN_CANCEL
    End Sub

    Private Sub BTN_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_OK.Click
        ' Surrounding spaces are trimmed before storing; an empty box is passed on as an empty
        ' host, with no check here.
        TalvoVia.CMailer.setSMTPHost(TBX_HOST.Text.Trim)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
