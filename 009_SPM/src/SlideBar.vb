' Animates a docked panel that slides open to a set thickness and slides back down to the
' thickness of its tab label. Setting Opened runs DisplaySlideBar or HideSlideBar. Leaving the
' panel starts a one-shot half-second timer, and its tick closes the bar. Both animations resize
' in small steps and call DoEvents between steps, so the form repaints while the property setter
' or tick handler is still running. Position decides whether Height or Width is animated and which
' edge the tab label docks to.
Imports System.Windows.Forms

Public Class SlideBar
    Inherits System.Windows.Forms.Panel

    ''' <summary>
    ''' Open thickness in pixels. It is the Height for Top/Bottom positions and the Width for
    ''' Left/Right positions.
    ''' </summary>
    Private SlideBarSize As Integer = 40
    Private SlideBarOpened As Boolean = False
    Private SlideBarPosition As EPosition = EPosition.Left

    ''' <summary>
    ''' Pixels added or removed per animation step. With 2, opening from a 12-pixel tab to 40 takes
    ''' 14 steps.
    ''' </summary>
    Private vitesse As Integer = 2
    ''' <summary>
    ''' When True, it stops an in-progress HideSlideBar loop at its next check.
    ''' </summary>
    Private Arret As Boolean = False

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#Region "TRAITEMENTS : MOUVEMENTS"
    '------------------------------------------------------------------------------
    ' 
    ' LES PROCEDURES DECRIVANT LE COMPORTEMENT DE LA SLIDEBAR
    ' MODIFIER EN CONSEQUENCE POUR MODIFIER LE COMPORTEMENT DE LA BARRE
    ' 
    '------------------------------------------------------------------------------

    Private Sub SlideBar_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        ' Routes every child control's MouseEnter to the panel's own MouseEnter handler, so
        ' hovering a child counts as hovering the bar.
        AddHandler e.Control.MouseEnter, AddressOf SlideBar_MouseEnter
    End Sub
    Private Sub SlideBar_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
    End Sub
    Private Sub SlideBar_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        Me.Arret = False
        ' Stopping before restarting resets the countdown, so the bar closes 500 ms after the most
        ' recent leave rather than the first one.
        Me.Timer.Stop()
        Me.Timer.Interval = 500
        Me.Timer.Start()
    End Sub
    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        ' Stopping first makes the timer fire once per MouseLeave instead of repeatedly closing an
        ' already closed bar.
        Me.Timer.Stop()
        Me.SlideBarOpened = False
        Me.HideSlideBar()
    End Sub

    Private Sub DisplaySlideBar()
        RemoveHandler Me.LBL_TAB.MouseEnter, AddressOf SlideBar_MouseEnter
        Select Case Me.SlideBarPosition
            Case EPosition.Bottom, EPosition.Top
                ' The loop ends at the first size not below SlideBarSize, so an odd start with a
                ' step of 2 ends one pixel over: 13 grows to 41 when the size is 40.
                Do While (Me.Height < Me.SlideBarSize)
                    Me.Height = Me.Height + Me.vitesse
                    ' Lets the resize repaint between steps. Other events, including property
                    ' setters, can run during the loop.
                    System.Windows.Forms.Application.DoEvents()
                Loop
            Case EPosition.Left, EPosition.Right
                Do While (Me.Width < Me.SlideBarSize)
                    Me.Width = Me.Width + Me.vitesse
                    System.Windows.Forms.Application.DoEvents()
                Loop
        End Select

    End Sub
    Private Sub HideSlideBar()
        RemoveHandler Me.LBL_TAB.MouseEnter, AddressOf SlideBar_MouseEnter
        ' Removing before adding keeps a single subscription from this path, however many times
        ' the bar is hidden.
        AddHandler Me.LBL_TAB.MouseEnter, AddressOf SlideBar_MouseEnter
        Select Case Me.SlideBarPosition
            Case EPosition.Bottom, EPosition.Top
                ' Shrinks until the panel is no taller than the tab label, leaving only the tab
                ' showing.
                Do While (Me.Arret = False AndAlso Me.Height > Me.LBL_TAB.Height)
                    Me.Height = Me.Height - Me.vitesse
                    System.Windows.Forms.Application.DoEvents()
                Loop
            Case EPosition.Left, EPosition.Right
                Do While (Me.Arret = False AndAlso Me.Width > Me.LBL_TAB.Width)
                    Me.Width = Me.Width - Me.vitesse
                    System.Windows.Forms.Application.DoEvents()
                Loop
        End Select
    End Sub

#End Region

#Region "UTILISATION : PROPERTIES,..."
    '------------------------------------------------------------------------------
    ' 
    ' SECTION POUR AFFICHER / MAQUER LA SLIDEBAR
    ' 
    '------------------------------------------------------------------------------
    Public Enum EPosition
        Left
        Right
        Top
        Bottom
    End Enum

    Public Property BarSize() As Integer
        Get
            Return Me.SlideBarSize
        End Get
        Set(ByVal Value As Integer)
            ' The new size is stored even when closed and used by the next open. When already
            ' open, it is applied at once without animation.
            Me.SlideBarSize = Value
            If Me.SlideBarOpened Then
                Select Case Me.SlideBarPosition
                    Case EPosition.Bottom, EPosition.Top
                        Me.Height = Value
                    Case EPosition.Left, EPosition.Right
                        Me.Width = Value
                End Select
            End If
        End Set
    End Property

    Public Property Opened() As Boolean
        Get
            Return Me.SlideBarOpened
        End Get
        Set(ByVal Value As Boolean)
            ' The flag is stored before animating, so Opened reads the target state while the
            ' slide is still in progress.
            Me.SlideBarOpened = Value
            If Value Then
                Me.DisplaySlideBar()
            Else
                Me.HideSlideBar()
            End If
        End Set
    End Property
    Public Property Position() As EPosition
        Get
            Return Me.SlideBarPosition
        End Get
        Set(ByVal Value As EPosition)
            Me.SlideBarPosition = Value
            Select Case Value
                Case EPosition.Bottom
                    ' The tab docks to the edge facing the form's interior: a bottom bar gets its
                    ' tab on top, a left bar on its right. Its 12-pixel thickness is the closed
                    ' size.
                    Me.LBL_TAB.Dock = System.Windows.Forms.DockStyle.Top
                    Me.LBL_TAB.Height = 12
                    ' An open bar snaps to full size along the new axis. A closed bar keeps its
                    ' current dimensions.
                    If Me.SlideBarOpened Then Me.Height = Me.SlideBarSize
                Case EPosition.Left
                    Me.LBL_TAB.Dock = System.Windows.Forms.DockStyle.Right
                    Me.LBL_TAB.Width = 12
                    If Me.SlideBarOpened Then Me.Width = Me.SlideBarSize
                Case EPosition.Right
                    Me.LBL_TAB.Dock = System.Windows.Forms.DockStyle.Left
                    Me.LBL_TAB.Width = 12
                    If Me.SlideBarOpened Then Me.Width = Me.SlideBarSize
                Case EPosition.Top
                    Me.LBL_TAB.Dock = System.Windows.Forms.DockStyle.Bottom
                    Me.LBL_TAB.Height = 12
                    If Me.SlideBarOpened Then Me.Height = Me.SlideBarSize
            End Select

        End Set
    End Property

    Public ReadOnly Property Label() As System.Windows.Forms.Label
        Get
            Return Me.LBL_TAB
        End Get
    End Property
#End Region

End Class
