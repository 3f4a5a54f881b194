'Popup pour changer de currency
Public Class frm_changeCurrency

    ''' <summary>
    ''' CTabPO's currency menu opens this dialog with the active row's currency id, and reads getID
    ''' only after ShowDialog returns OK.
    ''' </summary>
    Public Sub New(ByVal idCurrency As Integer)
        InitializeComponent()
        bind.DataSource = Module1.DonneesStandard ' connect list to binding source
        ' The id is preselected after the data source is set.
        cbx_currency.SelectedValue = idCurrency
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Public Function getID() As Integer
        ' SelectedValue is converted to Integer here.
        Return cbx_currency.SelectedValue
    End Function

End Class
