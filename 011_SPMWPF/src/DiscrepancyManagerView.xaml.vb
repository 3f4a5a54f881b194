' Code-behind for the discrepancy list view. When a view model arrives as DataContext, it prepares
' the grid through initGrid. A double-click on the grid runs the view model's EditCommand.
Imports System.Windows.Controls
Imports System.Windows.Input
Imports System.Windows.Media.Animation
Imports Microsoft.Windows.Controls
Imports PeldeRex
Public Class DiscrepancyManagerView
    Private m_manager As CUserControlManager

    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        m_manager = New CUserControlManager(Me)
        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

    End Sub

    Private Sub DiscrepancyManagerView_DataContextChanged(ByVal sender As Object, ByVal e As System.Windows.DependencyPropertyChangedEventArgs) Handles Me.DataContextChanged

        Dim vm As ViewModelBase = Me.DataContext

        ' initGrid runs again on every DataContext change that brings a non-Nothing view model.
        If vm IsNot Nothing Then vm.initGrid(grid)

    End Sub

    Private Sub grid_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)
        ' Double-clicks that land on the scroll bar chrome are ignored, so clicking the scroll bar
        ' quickly does not open the editor.
        If e.OriginalSource.ToString = "Microsoft.Windows.Themes.ScrollChrome" Then
            Return
        End If

        Dim vm As DiscrepancyManagerViewModel = Me.DataContext

        vm.EditCommand.Execute(Nothing)

    End Sub
End Class
