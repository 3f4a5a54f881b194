Imports System.Windows

Public Class StatusBarGridCount

    ''' <summary>
    ''' Defaults to "0", so the status shows zero until bound.
    ''' </summary>
    Public Shared ReadOnly TextProperty As DependencyProperty = DependencyProperty.Register("Text", GetType(String), GetType(StatusBarGridCount), New PropertyMetadata("0"))
    Public Property Text() As String
        Get
            Return GetValue(TextProperty)
        End Get
        Set(ByVal value As String)
            SetValue(TextProperty, value)
        End Set
    End Property

    Public Sub New()
        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        DataContext = Me
    End Sub
End Class
