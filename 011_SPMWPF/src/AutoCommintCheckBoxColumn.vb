''' <summary>
''' Commits a check box cell as soon as it is toggled, by hooking the check box the base column
''' builds for editing so that both Checked and Unchecked call CommitCellEdit.
''' </summary>
Public Class AutoCommintCheckBoxColumn
    Inherits Microsoft.Windows.Controls.DataGridCheckBoxColumn

    Private Sub checkBox_Unchecked(sender As Object, e As System.Windows.RoutedEventArgs)
        CommitCellEdit(sender)
    End Sub

    Private Sub checkBox_Checked(sender As Object, e As System.Windows.RoutedEventArgs)
        CommitCellEdit(sender)
    End Sub

    Protected Overrides Function GenerateEditingElement(cell As Microsoft.Windows.Controls.DataGridCell, dataItem As Object) As System.Windows.FrameworkElement
        ' The base editing element is expected to be a CheckBox, and the implicit cast throws if
        ' it is not.
        Dim checkBox As System.Windows.Controls.CheckBox = MyBase.GenerateEditingElement(cell, dataItem)

        AddHandler checkBox.Checked, AddressOf checkBox_Checked
        AddHandler checkBox.Unchecked, AddressOf checkBox_Unchecked

        Return checkBox
    End Function
End Class
