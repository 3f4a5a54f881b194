''' <summary>
''' Tells the user that the licence refuses what he asked (expired licence, too many users); the
''' caller puts the reason in Label_Info.
''' </summary>
Public Class FormLicenceExpired
    Inherits System.Windows.Forms.Form

    Public Label_Info As New Label
    Private BTN_OK As New Button

    Public Sub New()
        MyBase.New()
        Me.Text = "Licence"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(380, 120)
        Label_Info.SetBounds(12, 12, 356, 60)
        BTN_OK.Text = "OK"
        BTN_OK.DialogResult = DialogResult.OK
        BTN_OK.SetBounds(293, 84, 75, 25)
        Me.Controls.AddRange(New Control() {Label_Info, BTN_OK})
        Me.AcceptButton = BTN_OK
    End Sub

End Class
