' When an editable combo loses focus with typed text matching no item, it appends the text to its
' IList(Of String) source and selects it.
Imports System.Windows.Controls
Imports System.Windows.Input

Public Class usr_comboEditable

    Private Sub cbx_PreviewLostKeyboardFocus(sender As Object, e As KeyboardFocusChangedEventArgs)
        Dim cbx As ComboBox = CType(sender, ComboBox)
        If cbx.SelectedIndex >= 0 OrElse cbx.Text.Length <= 0 Then Return


        Dim lst As IList(Of String) = CType(cbx.ItemsSource, IList(Of String))
        lst.Add(cbx.Text)
        cbx.SelectedValue = cbx.Text
    End Sub
End Class
