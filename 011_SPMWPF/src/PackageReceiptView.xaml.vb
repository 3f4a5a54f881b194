Imports System.Windows.Controls.Primitives
Imports Microsoft.Windows.Controls

''' <summary>
''' Each time the DataContext changes, the grid is handed to the view model. The DataContext must
''' then be a ViewModelBase.
''' </summary>
Public Class PackageReceiptView
    ''' <summary>
    ''' _manager : permet de gerer l'affectation du binding de l'usercontrol
    ''' </summary>
    Dim m_manager As CUserControlManager

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_manager = New CUserControlManager(Me)
    End Sub

    Private Sub PackageReceiptView_DataContextChanged(sender As Object, e As System.Windows.DependencyPropertyChangedEventArgs) Handles MyBase.DataContextChanged
        Dim vm = DirectCast(DataContext, ViewModelBase)
        If vm IsNot Nothing Then vm.initGrid(grid)
    End Sub
End Class
