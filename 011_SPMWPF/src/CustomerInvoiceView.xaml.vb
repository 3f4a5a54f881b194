Public Class CustomerInvoiceView
    Dim m_manager As CUserControlManager
    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        m_manager = New CUserControlManager(Me)
        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

    End Sub

    Private Sub CustomerInvoiceView_DataContextChanged(ByVal sender As Object, ByVal e As System.Windows.DependencyPropertyChangedEventArgs) Handles Me.DataContextChanged
        ' DataContext must be a CustomerInvoiceViewModel; a Nothing context is ignored here.
        Dim viewmodel As CustomerInvoiceViewModel = DataContext
        If viewmodel Is Nothing Then Return
        viewmodel.GridLgnOther = gridOther
        viewmodel.initGrid()
    End Sub

    Private Sub test(ByVal idTiers As Integer)
    End Sub

End Class
