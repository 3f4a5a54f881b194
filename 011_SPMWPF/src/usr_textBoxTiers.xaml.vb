' Wraps a third-party picking control behind an IdTiers dependency property, with a separate Tiers
' string property. Every IdTiers change, whether from a binding or from code, pushes the ID into
' the inner control through initIdTiers. The inner control reports IDs chosen by the user through
' the IdChange callback registered in the constructor.
#Region "Imports"
Imports SPM_Core.CacheTools.Tiers
Imports System.ComponentModel
Imports System.Windows
#End Region

Public Class usr_textBoxTiers

#Region "Dependency Property"
    Public Shared ReadOnly IdTiersProperty As DependencyProperty =
      DependencyProperty.Register("IdTiers", GetType(Integer), GetType(usr_textBoxTiers),
                                  New PropertyMetadata(AddressOf test))


    Public Property IdTiers() As Integer
        Get
            Return GetValue(IdTiersProperty)
        End Get
        Set(ByVal value As Integer)
            SetValue(IdTiersProperty, value)
        End Set
    End Property

    Public Shared ReadOnly TiersProperty As DependencyProperty =
      DependencyProperty.Register("Tiers", GetType(String), GetType(usr_textBoxTiers))


    Public Property Tiers() As String
        Get
            Return GetValue(TiersProperty)
        End Get
        Set(ByVal value As String)
            SetValue(TiersProperty, value)
        End Set
    End Property

#End Region

#Region "initialisation"
    Public Sub New()
        InitializeComponent()
        ' Inside the designer, the inner control is left uninitialised and no callback is
        ' registered.
        If DesignerProperties.GetIsInDesignMode(Me) Then Return
        tbt.initControl(AddressOf IdChange, True, Nothing)
    End Sub

#End Region

#Region "Light Events"


#End Region

#Region "Strong Events"
    Private Shared Sub test(o As DependencyObject, e As DependencyPropertyChangedEventArgs)
        With CType(o, usr_textBoxTiers)
            .tbt.initIdTiers(.IdTiers)
        End With
    End Sub
    ''' <summary>
    ''' Assigning IdTiers re-enters the change callback, which hands the same ID back to the inner
    ''' control.
    ''' </summary>
    Private Sub IdChange(ByVal id As Integer)
        IdTiers = id
    End Sub

    Private Sub usr_textBoxTiers_Loaded(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles Me.Loaded

    End Sub
#End Region

End Class
