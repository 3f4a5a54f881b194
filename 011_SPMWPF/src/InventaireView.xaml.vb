Public Class InventaireView
    Private m_manager As CUserControlManager

    Public Sub New()
        InitializeComponent()
        m_manager = New CUserControlManager(Me)
    End Sub

    ''' <summary>
    ''' Hands the grid to each new view model; the DataContext must be a ViewModelBase.
    ''' </summary>
    Private Sub InventaireView_DataContextChanged(ByVal sender As Object, ByVal e As System.Windows.DependencyPropertyChangedEventArgs) Handles Me.DataContextChanged
        Dim v = CType(DataContext, ViewModelBase)
        If v IsNot Nothing Then v.initGrid(grid)
    End Sub

End Class
