' Code-behind for a grid of vendor certification rows. The Approve and UnApprove menu handlers
' pass the grid's current selection to the matching command of the VendorCertivViewModel set as
' DataContext. A cell mouse handler makes a single left click focus and select the clicked cell or
' row.
Imports System.Windows
Imports System.Windows.Media
Imports SPM_Core

Partial Public Class VendorCertifView

    Private m_manager As CUserControlManager

    Public Sub New()
        InitializeComponent()
        m_manager = New CUserControlManager(Me)
    End Sub

#Region "Menus"

    Private Sub Approve_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs)
        ' DataContext must be a VendorCertivViewModel, or CType throws. SelectedItems is passed as
        ' it is, and the command casts each item to DataRowView.
        Dim vm As VendorCertivViewModel = CType(DataContext, VendorCertivViewModel)
        vm.ApproveSelectedCommand.Execute(grid.SelectedItems)
    End Sub

    Private Sub UnApprove_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs)
        Dim vm As VendorCertivViewModel = CType(DataContext, VendorCertivViewModel)
        vm.UnApproveSelectedCommand.Execute(grid.SelectedItems)
    End Sub

#End Region

#Region "GridBehaviors"


    ''' <summary>
    ''' """http://www.codeproject.com/Articles/36883/Cell-Selection-in-the-WPF-Toolkit-Datagrid-Part-2"""
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DataGridCell_PreviewMouseLeftButtonDown(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)

        ' Read-only cells are left untouched. For an editable cell that is not already being
        ' edited, the click focuses the cell, then selects the cell or, when the grid selects full
        ' rows, its containing row.
        Dim c As Microsoft.Windows.Controls.DataGridCell = CType(sender, Microsoft.Windows.Controls.DataGridCell)
        If c.IsReadOnly Then
            Exit Sub
        End If
        If Not c Is Nothing AndAlso Not c.IsEditing Then
            If Not c.IsFocused Then
                c.Focus()
            End If
            Dim dataGrid As Microsoft.Windows.Controls.DataGrid = _
                FindVisualParent(Of Microsoft.Windows.Controls.DataGrid)(c)
            If Not dataGrid Is Nothing Then
                If dataGrid.SelectionUnit <> Microsoft.Windows.Controls.DataGridSelectionUnit.FullRow Then
                    If Not c.IsSelected Then
                        c.IsSelected = True
                    End If
                Else
                    Dim row As Microsoft.Windows.Controls.DataGridRow = _
                        FindVisualParent(Of Microsoft.Windows.Controls.DataGridRow)(c)
                    If Not row Is Nothing AndAlso Not row.IsSelected Then
                        row.IsSelected = True
                    End If
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Walks up the visual tree starting from element itself and returns the first ancestor whose
    ''' runtime type is exactly T, so subclasses of T are not matched; returns Nothing after passing
    ''' the root.
    ''' </summary>
    Public Shared Function FindVisualParent(Of T As UIElement)(ByVal element As UIElement) As Object
        Dim parent As UIElement = element
        While Not parent Is Nothing
            If parent.[GetType]() Is GetType(T) Then
                Return parent
            End If
            parent = CType(VisualTreeHelper.GetParent(parent), UIElement)
        End While
        Return Nothing
    End Function

#End Region

End Class
