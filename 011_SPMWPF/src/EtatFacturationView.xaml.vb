Class EtatFacturationView
    Private m_manager As CUserControlManager
    Public Sub New()

        ' Cet appel de méthode est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation supplémentaire après l'appel de InitializeComponent().
        m_manager = New CUserControlManager(Me)

    End Sub

    ''' <summary>
    ''' Hands the grid to each new view model. A null or non-ViewModelBase DataContext throws here.
    ''' </summary>
    Private Sub EtatFacturationView_DataContextChanged(sender As Object, e As System.Windows.DependencyPropertyChangedEventArgs) Handles Me.DataContextChanged
        Dim vm As ViewModelBase = Me.DataContext
        If vm IsNot Nothing Then vm.initGrid(grid)
    End Sub
End Class
