''' <summary>
''' Asks for the new part number of a line; LibellePN is the number shown on opening and, after
''' OK, the one typed.
''' </summary>
Public Class Frm_Rename
    Inherits System.Windows.Forms.Form

    Private TBX_PN As New TextBox
    Private BTN_OK As New Button
    Private BTN_CANCEL As New Button

    Public Sub New()
        MyBase.New()
        Me.Text = "PN"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(320, 80)
        TBX_PN.SetBounds(12, 12, 296, 20)
        TBX_PN.CharacterCasing = CharacterCasing.Upper
        BTN_OK.Text = "OK"
        BTN_OK.DialogResult = DialogResult.OK
        BTN_OK.SetBounds(152, 44, 75, 25)
        BTN_CANCEL.Text = "Cancel"
        BTN_CANCEL.DialogResult = DialogResult.Cancel
        BTN_CANCEL.SetBounds(233, 44, 75, 25)
        Me.Controls.AddRange(New Control() {TBX_PN, BTN_OK, BTN_CANCEL})
        Me.AcceptButton = BTN_OK
        Me.CancelButton = BTN_CANCEL
    End Sub

    Public Property LibellePN() As String
        Get
            Return TBX_PN.Text.Trim
        End Get
        Set(ByVal value As String)
            TBX_PN.Text = value
        End Set
    End Property

End Class
