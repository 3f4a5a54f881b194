' Makes DataGrid columns follow their grid's DataContext. init registers columns as owners of
' DataContextProperty and hooks a callback on DataGrid that copies each new DataContext onto every
' column currently in the grid.
Imports System.Windows
Imports Microsoft.Windows.Controls

Public Class DataGridContextHelper
    Private Shared done As Boolean = False

    Public Shared Sub init()
        ' The flag stops the metadata override from running a second time, which WPF rejects for
        ' the same type.
        If done Then
        Else
            Dim dp As DependencyProperty = FrameworkElement.DataContextProperty.AddOwner(GetType(DataGridColumn))
            FrameworkElement.DataContextProperty.OverrideMetadata(GetType(DataGrid), New FrameworkPropertyMetadata(Nothing, FrameworkPropertyMetadataOptions.Inherits, AddressOf onDataContextChanged))
            done = True
        End If
    End Sub

    Public Shared Sub onDataContextChanged(ByVal d As DependencyObject, ByVal e As DependencyPropertyChangedEventArgs)
        Dim grid As DataGrid = CType(d, DataGrid)
        If grid IsNot Nothing Then
            For Each col As DataGridColumn In grid.Columns
                col.SetValue(FrameworkElement.DataContextProperty, e.NewValue)
            Next
        End If
    End Sub
End Class
