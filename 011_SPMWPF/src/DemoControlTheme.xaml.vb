''' <summary>
''' Sample view with one of each common control and no behaviour.
''' </summary>
Public Class DemoControlTheme

    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez votre code d'initialisation après l'appel de InitializeComponent().

    End Sub

End Class
