' Commits the cell's edit as soon as its checkbox is checked or unchecked. Both handlers pass the
' sender to the inherited CommitCellEdit.
Imports System.Windows
Imports Microsoft.Windows.Controls

Public Class AutoCommintCheckBoxColumn
    Inherits DataGridCheckBoxColumn
    Private Sub checkBox_Unchecked(ByVal sender As Object, ByVal e As RoutedEventArgs)
        CommitCellEdit(DirectCast(sender, FrameworkElement))
    End Sub

    Private Sub checkBox_Checked(ByVal sender As Object, ByVal e As RoutedEventArgs)
        CommitCellEdit(DirectCast(sender, FrameworkElement))
    End Sub

    Protected Overrides Function GenerateEditingElement(ByVal cell As DataGridCell, ByVal dataItem As Object) As FrameworkElement
        ' Reuses the base editing checkbox. DirectCast throws if the base ever returns another
        ' element type.
        Dim checkBox As Controls.CheckBox = DirectCast(MyBase.GenerateEditingElement(cell, dataItem), Controls.CheckBox)
        ' Handlers attach to each newly generated editing checkbox, so every toggle commits.
        AddHandler checkBox.Checked, New RoutedEventHandler(AddressOf checkBox_Checked)
        AddHandler checkBox.Unchecked, New RoutedEventHandler(AddressOf checkBox_Unchecked)
        Return checkBox
    End Function
End Class
