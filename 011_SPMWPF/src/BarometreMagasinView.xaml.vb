Public Class BarometreMagasinView
    ''' <summary>
    ''' Created only after InitializeComponent has built the control.
    ''' </summary>
    Dim m_manager As CUserControlManager
    Public Sub New()

        ' Ce call est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        m_manager = New CUserControlManager(Me)
    End Sub
End Class
