' Code-behind for a user control that hands its grid to the view model whenever the DataContext
' changes. It also holds a helper that, while a control is loaded, switches the hosting window to
' software rendering and requests redraws on a short timer. The helper ties itself to the
' control's Loaded and Unloaded events, so the timer runs only between them.
Imports System.Windows
Imports System.Windows.Threading
Imports Microsoft.Windows.Controls
Imports LorneNo
Public Class usr_rep_lgncmdclientView
    Private m_manager As CUserControlManager

    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        m_manager = New CUserControlManager(Me)
        ' Ajoutez votre code d'initialisation après l'appel de InitializeComponent().

    End Sub

    Private Sub InventaireView_DataContextChanged(ByVal sender As Object, ByVal e As System.Windows.DependencyPropertyChangedEventArgs) Handles Me.DataContextChanged

        Dim v = CType(DataContext, ViewModelBase)
        ' Only a ViewModelBase DataContext receives the grid; when the DataContext becomes
        ' Nothing, initGrid is skipped.
        If v IsNot Nothing Then v.initGrid(grid)

    End Sub

End Class

Public Class CUserControlManager

    Private m_usr As Controls.UserControl
    Private m_timer As DispatcherTimer
    Public Sub New(ByVal usr As Controls.UserControl)
        m_usr = usr

        m_timer = New DispatcherTimer(DispatcherPriority.Normal)
        ' A 50 ms interval means about twenty InvalidateVisual calls per second while the control
        ' is loaded.
        m_timer.Interval = New TimeSpan(0, 0, 0, 0, 50)
        AddHandler m_timer.Tick, AddressOf refr
        AddHandler m_usr.Loaded, AddressOf Loaded
        AddHandler m_usr.Unloaded, AddressOf Unloaded

    End Sub

    Private Sub refr()
        m_usr.InvalidateVisual()
    End Sub
    Private Sub Unloaded(sender As Object, e As RoutedEventArgs)
        m_timer.Stop()
    End Sub
    Private Sub Loaded(sender As Object, e As RoutedEventArgs)
        m_timer.Start()
        ' Force software rendering
        Dim source As PresentationSource
        Dim target As System.Windows.Interop.HwndTarget

        source = PresentationSource.FromVisual(m_usr)
        target = source.CompositionTarget
        If target IsNot Nothing Then
            target.RenderMode = System.Windows.Interop.RenderMode.SoftwareOnly
        End If

    End Sub
End Class
