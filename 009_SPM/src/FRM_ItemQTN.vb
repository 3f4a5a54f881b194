''' <summary>
''' Numéro d'item d'une ligne de devis ou de réquisition : le nouveau numéro, et s'il faut
''' renuméroter aussi toutes les lignes suivantes. OK seulement avec un nombre entier positif.
''' </summary>
Public Class FRM_ItemQTN
    Inherits System.Windows.Forms.Form

    Friend WithEvents LBL_NUMBER_ITEM As New Label
    Friend WithEvents TBX_NUMBER_ITEM As New TextBox
    Friend WithEvents CHX_RECOMPUTE_ALL_LINES As New CheckBox
    Friend WithEvents BTN_OK As New Button
    Friend WithEvents BTN_CANCEL As New Button

    Public Sub New()
        MyBase.New()
        Text = "Item"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(280, 110)
        LBL_NUMBER_ITEM.SetBounds(10, 14, 110, 20)
        LBL_NUMBER_ITEM.Text = "Item"
        TBX_NUMBER_ITEM.SetBounds(125, 10, 145, 20)
        CHX_RECOMPUTE_ALL_LINES.SetBounds(10, 40, 260, 20)
        CHX_RECOMPUTE_ALL_LINES.Text = "Recompute all lines"
        BTN_OK.SetBounds(110, 75, 75, 25)
        BTN_OK.Text = "OK"
        BTN_CANCEL.SetBounds(195, 75, 75, 25)
        BTN_CANCEL.Text = "Cancel"
        ' Only Cancel has its own DialogResult. OK has none, so Enter or a click on OK closes the
        ' dialog only after BTN_OK_Click accepts the number, and a rejected entry keeps the dialog
        ' open.
        BTN_CANCEL.DialogResult = DialogResult.Cancel
        Controls.AddRange(New Control() {LBL_NUMBER_ITEM, TBX_NUMBER_ITEM, CHX_RECOMPUTE_ALL_LINES, BTN_OK, BTN_CANCEL})
        AcceptButton = BTN_OK
        CancelButton = BTN_CANCEL
    End Sub

    ''' <summary>
    ''' Affiche le numéro d'item actuel.
    ''' </summary>
    Public Shadows Sub Load(ByVal NumeroItem As Integer)
        TBX_NUMBER_ITEM.Text = CStr(NumeroItem)
        ' The box is unticked again on every Load, so a dialog reused for another line starts with
        ' renumbering off and never keeps the previous choice.
        CHX_RECOMPUTE_ALL_LINES.Checked = False
    End Sub

    Private Sub BTN_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTN_OK.Click
        Dim Numero As Integer
        ' For example, "12" is accepted, while "0", "-3", "1.5", "abc" or an empty box fail the
        ' test and leave DialogResult unset.
        If Integer.TryParse(TBX_NUMBER_ITEM.Text, Numero) AndAlso Numero > 0 Then
            DialogResult = DialogResult.OK
        Else
            ' Focusing the box and selecting its text lets the user type straight over the
            ' rejected value.
            TBX_NUMBER_ITEM.Focus()
            TBX_NUMBER_ITEM.SelectAll()
        End If
    End Sub

End Class
