''' <summary>
''' Asks for the name of a new saved filter of a list, and whether it is the list's default.
''' </summary>
Public Class FRM_AddNewFilter
    Inherits System.Windows.Forms.Form

    Public TextBox_FilterName As New TextBox
    Public CheckBox_DEFAULT As New CheckBox
    Private WithEvents BTN_OK As New Button
    Private BTN_CANCEL As New Button

    Public Sub New()
        MyBase.New()
        Me.Text = "Filter"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(320, 100)
        TextBox_FilterName.SetBounds(12, 12, 296, 20)
        CheckBox_DEFAULT.Text = "Default"
        CheckBox_DEFAULT.SetBounds(12, 40, 200, 20)
        BTN_OK.Text = "OK"
        BTN_OK.SetBounds(152, 66, 75, 25)
        BTN_CANCEL.Text = "Cancel"
        BTN_CANCEL.DialogResult = DialogResult.Cancel
        BTN_CANCEL.SetBounds(233, 66, 75, 25)
        Me.Controls.AddRange(New Control() {TextBox_FilterName, CheckBox_DEFAULT, BTN_OK, BTN_CANCEL})
        Me.AcceptButton = BTN_OK
        Me.CancelButton = BTN_CANCEL
    End Sub

    ''' <summary>
    ''' A filter needs a name.
    ''' </summary>
    Private Sub BTN_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_OK.Click
        If TextBox_FilterName.Text.Trim = "" Then Return
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
