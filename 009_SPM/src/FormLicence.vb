''' <summary>
''' The licence key of the installation: shows the key kept in the settings (SPMLicense) and gives
''' back the key typed; the main window stores it when the dialog closes with OK.
''' </summary>
Public Class FormLicence
    Inherits System.Windows.Forms.Form

    Public m_License As New TextBox
    Private LBL_LICENSE As New Label
    Private BTN_OK As New Button
    Private BTN_CANCEL As New Button

    Public Sub New()
        MyBase.New()
        Me.Text = "Licence"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(420, 110)
        LBL_LICENSE.Text = "Licence"
        LBL_LICENSE.SetBounds(12, 15, 80, 20)
        m_License.SetBounds(96, 12, 312, 20)
        BTN_OK.Text = "OK"
        BTN_OK.DialogResult = DialogResult.OK
        BTN_OK.SetBounds(252, 72, 75, 25)
        BTN_CANCEL.Text = "Cancel"
        BTN_CANCEL.DialogResult = DialogResult.Cancel
        BTN_CANCEL.SetBounds(333, 72, 75, 25)
        Me.Controls.AddRange(New Control() {LBL_LICENSE, m_License, BTN_OK, BTN_CANCEL})
        Me.AcceptButton = BTN_OK
        Me.CancelButton = BTN_CANCEL
    End Sub

End Class
