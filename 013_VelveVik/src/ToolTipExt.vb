' Adds per-control ToolTipText, ToolTipTitle and ToolTipPanel properties through IExtenderProvider
' and shows them in a custom-drawn balloon, the nested Quote popup window. Setting a non-empty
' value hooks the control's MouseHover and MouseMove. A hover calls Show, which fills the Quote,
' subscribes to Move on the control and each ancestor and to Deactivate on the top-level Form when
' there is one, then calls DrawQuote to measure, shape, place and paint the balloon before showing
' it. A 50 ms timer then polls the mouse and calls Close, which unhooks everything again. Quote
' reads this instance's private settings directly, so changes take effect on the next DrawQuote.
Imports System.ComponentModel
Imports System.Drawing.Imaging

<Drawing.ToolboxBitmap(GetType(ToolTipExt))> _
<ProvideProperty("ToolTipPanel", GetType(Control))> _
<ProvideProperty("ToolTipTitle", GetType(Control))> _
<ProvideProperty("ToolTipText", GetType(Control))> _
Public Class ToolTipExt

  Inherits System.ComponentModel.Component
  Implements IExtenderProvider
  ''' <summary>
  ''' Control the balloon is currently shown for; Nothing when it was shown at a bare screen point
  ''' or after Close. The timer tests whether the mouse rests on it, and OnParentControlMove
  ''' measures how far its screen origin shifted.
  ''' </summary>
  Private WithEvents mActiveControl As Control
  ''' <summary>
  ''' Polls the mouse every 50 ms (interval set in InitiliaseClass) while the balloon is shown;
  ''' ShowQuote starts it and Close disables it.
  ''' </summary>
  Private WithEvents mVisibleTimer As Timer
  'Events
  Public Event HelpIconClick As ToolTipEventHandler
  ''' <summary>
  ''' Raised by OnCloseClick before the balloon is closed, so handlers run while it is still visible
  ''' when AutoClose is on.
  ''' </summary>
  Public Event CloseIconClick As ToolTipEventHandler
  Public Event Shown As ToolTipEventHandler
  Public Event Closed As ToolTipEventHandler
  Public Event MessageTypeIconClick As ToolTipClickEventHandler
  Public Event LogoClick As ToolTipEventHandler
  ''' <summary>
  ''' Raised when a click on the balloon misses the close, help, message-type and logo areas.
  ''' </summary>
  Public Event Click As ToolTipEventHandler
  ''' <summary>
  ''' Top-level Form of the active control, set by ShowQuote when the ancestor walk ends at a Form.
  ''' Its Deactivate is routed to OnControlLostFocus, and Close unhooks and clears it.
  ''' </summary>
  Private WithEvents mParentForm As Form

#Region "Constants"
  ''' <summary>
  ''' Number of timer ticks the mouse may rest, without moving, on the active control before the
  ''' balloon closes. Ticks one to eight raise the count to 8 and the ninth closes it, roughly 450
  ''' ms at the 50 ms interval.
  ''' </summary>
  Private Const TICK_COUNT_ACTION As Integer = 8
  ''' <summary>
  ''' Default for ContentMargin: padding between the balloon edge and its content on every side, so
  ''' it is counted twice in each content dimension.
  ''' </summary>
  Private Const CONTENT_BORDER_GAP As Single = 6
  ''' <summary>
  ''' Stem defaults: how far the stem sticks out, how wide its base is, and how far the base starts
  ''' from the nearest corner of the content rectangle.
  ''' </summary>
  Private Const DEFAULT_STEM_LENGTH As Single = 16
  Private Const DEFAULT_STEM_WIDTH As Single = 14
  Private Const DEFAULT_STEM_TO_EDGE As Single = 16
  ''' <summary>
  ''' Default roundness: the distance from each corner at which the curved part of the outline
  ''' begins.
  ''' </summary>
  Private Const DEFAULT_CONTENT_ANGLE As Single = 12
  ''' <summary>
  ''' Minimum content size; also the initial window size in CreateParams and the fallback that
  ''' MeasureContent returns when there is nothing to show.
  ''' </summary>
  Private Const DEFAULT_CONTENT_WIDTH As Integer = 30
  Private Const DEFAULT_CONTENT_HEIGHT As Integer = 16
  ''' <summary>
  ''' Fixed height reserved for the header band in both MeasureContent and DrawQuote; it is also
  ''' added to the title width as spare room.
  ''' </summary>
  Private Const DEFAULT_HEADER_HEIGHT As Single = 18
  Private Const HEADER_ELEMENT_GAP As Single = 6
  Private Const HEADER_CONTENT_GAP As Single = 6
  Private Const CONTENT_ELEMENT_GAP As Single = 6
  ''' <summary>
  ''' Resource names passed to GetImageFromResource, which looks them up relative to the ToolTipExt
  ''' type. The hover image is swapped in while the mouse is over the close icon.
  ''' </summary>
  Private Const IMG_CLOSE As String = "close_normal.ico"
  Private Const IMG_CLOSE_HOVER As String = "close_highlight.ico"
  Private Const IMG_CRITICAL As String = "critical.ico"
  Private Const IMG_HELP As String = "help.ico"
  Private Const IMG_INFORMATION As String = "information.ico"
  Private Const IMG_QUESTION As String = "question.ico"
  Private Const IMG_WARNING As String = "warning.ico"
#End Region

#Region "Sub-class : Quote"

  ''' <summary>
  ''' Borderless popup window that draws the balloon. DrawQuote computes the shape and paints it
  ''' into mQuoteCanvas, OnPaintBackground blits that bitmap, and the mouse handlers map screen
  ''' clicks and hovers onto the element rectangles recorded during painting.
  ''' </summary>
  Private Class Quote

    Inherits Control

#Region "Local Variables"
    'Main Declaration
    Private mToolTipParent As ToolTipExt
    ''' <summary>
    ''' Panel currently hosted as a child control; Nothing when no panel, or a zero-sized one, was
    ''' assigned.
    ''' </summary>
    Private mToolTipPanel As Panel

    'Measurement Parts
    Private mContentBounds As RectangleF
    ''' <summary>
    ''' Control passed to the last DrawQuote. It centres the stem for CenterControl and is carried
    ''' in every event args object raised from clicks.
    ''' </summary>
    Private mCtrlAttachedOn As Control
    ''' <summary>
    ''' Orientation actually used for drawing. DrawQuote overwrites it with the preferred value, and
    ''' RearrangeOrientation may then move it to the mirrored side.
    ''' </summary>
    Private mOrientation As StemOrientationType

    ''' <summary>
    ''' Client rectangle of the logo, and also the area that UpdateFrame invalidates on each
    ''' animation frame. It keeps its last value when the logo is not drawn, so the click and hover
    ''' code checks ShowLogoImage first.
    ''' </summary>
    Private mLogoBounds As Rectangle
    ''' <summary>
    ''' Client-coordinate hit rectangles filled while painting. Each is reset to an empty rectangle
    ''' when its element is hidden, so Contains cannot match it.
    ''' </summary>
    Private mCloseBounds As Rectangle
    Private mHelpBounds As Rectangle
    Private mIconBounds As Rectangle

    'Logo's animation
    Private mAnimating As Boolean

    'Close Icon
    Private mHoveringOnClose As Boolean

    'Canvas
    Private mQuoteCanvas As Bitmap
    ''' <summary>
    ''' Copy of the painted canvas under the logo. DrawLogoImage draws it before each logo frame so
    ''' the area is restored before the next frame goes on top.
    ''' </summary>
    Private mLogoCanvas As Bitmap

    'Content
    Private mTitle As String
    ''' <summary>
    ''' Screen point the stem tip targets when StemPosition is UserDefined; Show sets it from the
    ''' control's origin plus the given offset.
    ''' </summary>
    Private mUserDisplayLocation As Point
#End Region

#Region "CreateParams Overriding"

    ''' <summary>
    ''' Builds the window as a top-most popup with no parent, so it can float outside the owning
    ''' form's bounds, and adds the two optional flags returned by the helper functions below. X, Y,
    ''' Width and Height here only seed the window; DrawQuote sets the real bounds.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
      Get
        Dim lParams As CreateParams
        Dim lWinStyleEx As WinExtStyleBits
        Dim lWinStyle As WinStyleBits
        Dim lWinClassStyle As WinClassBits

        lParams = MyBase.CreateParams
        lWinStyleEx = WinExtStyleBits.WS_EX_TOPMOST
        lWinStyle = WinStyleBits.WS_POPUP
        lWinClassStyle = WinClassBits.CS_VREDRAW Or WinClassBits.CS_HREDRAW

        'No Activation
        lParams.ExStyle = CInt(lWinStyleEx) + NoActivateIfSupported()

        'Window Style Properties
        lParams.Style = lWinStyle

        'Set its parent to nothing
        lParams.Parent = IntPtr.Zero
        lParams.Height = ToolTipExt.DEFAULT_CONTENT_HEIGHT
        lParams.Width = ToolTipExt.DEFAULT_CONTENT_WIDTH

        'Required for shadow effect
        lParams.ClassStyle = ShadowIfSupported() + CInt(lWinClassStyle)
        lParams.X = 0
        lParams.Y = 0

        Return lParams
      End Get
    End Property

    ''' <summary>
    ''' Returns the class-style flag only on the Win32NT platform at version 5.1 or higher.
    ''' Elsewhere it returns 0, so the sum in CreateParams leaves the class style unchanged.
    ''' </summary>
    Private Function ShadowIfSupported() As Integer
      If Environment.OSVersion.Platform <> PlatformID.Win32NT Then Return 0
      If Environment.OSVersion.Version.Major < 5 Then Return 0
      If Environment.OSVersion.Version.Major = 5 AndAlso Environment.OSVersion.Version.Minor < 1 Then Return 0

      Return &H20000
    End Function

    ''' <summary>
    ''' Same platform gate as ShadowIfSupported, but accepts version 5.0 as well; the returned bit
    ''' is added to ExStyle.
    ''' </summary>
    Private Function NoActivateIfSupported() As Integer
      If Environment.OSVersion.Platform <> PlatformID.Win32NT Then Return 0
      If Environment.OSVersion.Version.Major < 5 Then Return 0

      Return &H8000000
    End Function

#End Region

#Region "Properties"
    Public Property Orientation() As StemOrientationType
      Get
        Return mOrientation
      End Get
      Set(ByVal value As StemOrientationType)
        mOrientation = value
      End Set
    End Property

    ''' <summary>
    ''' Assigning Nothing, or a panel with zero width or height, removes every child control. Any
    ''' other panel is added without removing earlier ones, which is why ShowQuote assigns Nothing
    ''' first.
    ''' </summary>
    Public WriteOnly Property ToolTipPanel() As Windows.Forms.Panel
      Set(ByVal value As Windows.Forms.Panel)
        If value Is Nothing Then
          Me.Controls.Clear()
          mToolTipPanel = Nothing
        ElseIf CType(value, Control).Width <= 0 Or CType(value, Control).Height <= 0 Then
          Me.Controls.Clear()
          mToolTipPanel = Nothing
        Else
          Me.Controls.Add(CType(value, Control))
          mToolTipPanel = value
        End If
      End Set
    End Property

    Public WriteOnly Property Title() As String
      Set(ByVal value As String)
        mTitle = value
      End Set
    End Property

    Public WriteOnly Property UserDisplayLocation() As Point
      Set(ByVal value As Point)
        mUserDisplayLocation = value
      End Set
    End Property

#End Region

    ''' <summary>
    ''' Forces handle creation at once so the window exists before the first DrawQuote; Visible =
    ''' True followed by Hide leaves it created but hidden. mQuoteCanvas starts as a 1x1 bitmap
    ''' because DrawQuote opens a Graphics on it to measure text before the real canvas is
    ''' allocated.
    ''' </summary>
    Public Sub New(ByVal pToolTipParent As ToolTipExt)
      MyBase.New()

      'Set the default value
      MyBase.BackColor = SystemColors.Info
      MyBase.ForeColor = SystemColors.InfoText
      Me.Text = ""

      'To handle the Window message QueryNewPalette
      If Me.Handle.Equals(IntPtr.Zero) Then
        Me.CreateControl()
      End If

      Me.SetStyle(ControlStyles.UserPaint, True)
      Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
      Me.SetStyle(ControlStyles.DoubleBuffer, True)
      Me.Visible = True
      Me.Hide()

      'Initialization of tooltip parent
      mToolTipParent = pToolTipParent
      mContentBounds = New System.Drawing.RectangleF(0, 0, ToolTipExt.DEFAULT_CONTENT_WIDTH, ToolTipExt.DEFAULT_CONTENT_HEIGHT)
      mToolTipPanel = Nothing
      mCtrlAttachedOn = Nothing
      mOrientation = StemOrientationType.TopLeft

      'Part of measurement
      mIconBounds = New Rectangle
      mLogoBounds = New Rectangle
      mCloseBounds = New Rectangle
      mHelpBounds = New Rectangle
      mAnimating = False
      mHoveringOnClose = False

      'Initializing to prevent nullreferenced error
      mQuoteCanvas = New Bitmap(1, 1)

      mTitle = ""
      mUserDisplayLocation = New Point(0, 0)
    End Sub

#Region "Quote & Content"

    ''' <summary>
    ''' Builds the outline from fifteen points: three for the stem (base, tip, other base) chosen by
    ''' orientation, plus three around each corner of mContentBounds. The second Select reorders the
    ''' twelve corner points so the outline starts with the stem and then walks the corners
    ''' clockwise from the one after it, which is the order FormQuoteGraphPath expects. Example,
    ''' TopLeft with defaults and content at y = 16: stem (16,16), (16,0), (30,16), then the
    ''' top-right corner.
    ''' </summary>
    Private Function GetQuoteGraphPath(ByVal pAngle As Single, _
                                  ByVal pStemWidth As Single, _
                                  ByVal pStemToEdge As Single, _
                                  ByVal pStemLength As Single, _
                                  ByVal pOrientation As StemOrientationType) As Drawing2D.GraphicsPath
      Dim lGraphPath As Drawing2D.GraphicsPath = Nothing

      'quote border collector
      Dim lStemPt() As PointF
      Dim lContentPt() As PointF

      ReDim lStemPt(14)
      'The trick of rotation is to draw according to stem as top-left edge base and then rotate to the degree accordingly.
      Select Case pOrientation

        ' Left-side stems put the tip at x = 0 and the bases at x = pStemLength, the left edge of
        ' the content, which MeasureContent shifts right by StemLength for these orientations.
        Case StemOrientationType.LeftBottom
          lStemPt(0) = New PointF(pStemLength, mContentBounds.Height - pStemToEdge)
          lStemPt(1) = New PointF(0, mContentBounds.Height - pStemToEdge)
          lStemPt(2) = New PointF(pStemLength, mContentBounds.Height - pStemToEdge - pStemWidth)

        Case StemOrientationType.LeftTop
          lStemPt(0) = New PointF(pStemLength, pStemWidth + pStemToEdge)
          lStemPt(1) = New PointF(0, pStemToEdge)
          lStemPt(2) = New PointF(pStemLength, pStemToEdge)

        ' Top-side stems put the tip at y = 0 and the bases at y = pStemLength, where
        ' MeasureContent starts the content for TopLeft and TopRight.
        Case StemOrientationType.TopLeft
          lStemPt(0) = New PointF(pStemToEdge, pStemLength)
          lStemPt(1) = New PointF(pStemToEdge, 0)
          lStemPt(2) = New PointF(pStemToEdge + pStemWidth, pStemLength)

        Case StemOrientationType.TopRight
          lStemPt(0) = New PointF(mContentBounds.Width - pStemWidth - pStemToEdge, pStemLength)
          lStemPt(1) = New PointF(mContentBounds.Width - pStemToEdge, 0)
          lStemPt(2) = New PointF(mContentBounds.Width - pStemToEdge, pStemLength)

        ' Right-side and bottom stems extend past the content rectangle, which starts at 0,0 for
        ' these orientations, so the path bounds grow by pStemLength beyond its width or height.
        Case StemOrientationType.RightTop
          lStemPt(0) = New PointF(mContentBounds.Width, pStemToEdge)
          lStemPt(1) = New PointF(mContentBounds.Width + pStemLength, pStemToEdge)
          lStemPt(2) = New PointF(mContentBounds.Width, pStemToEdge + pStemWidth)

        Case StemOrientationType.RightBottom
          lStemPt(0) = New PointF(mContentBounds.Width, mContentBounds.Height - pStemToEdge - pStemWidth)
          lStemPt(1) = New PointF(mContentBounds.Width + pStemLength, mContentBounds.Height - pStemToEdge)
          lStemPt(2) = New PointF(mContentBounds.Width, mContentBounds.Height - pStemToEdge)

        Case StemOrientationType.BottomRight
          lStemPt(0) = New PointF(mContentBounds.Width - pStemToEdge, mContentBounds.Height)
          lStemPt(1) = New PointF(mContentBounds.Width - pStemToEdge, mContentBounds.Height + pStemLength)
          lStemPt(2) = New PointF(mContentBounds.Width - pStemToEdge - pStemWidth, mContentBounds.Height)

        Case StemOrientationType.BottomLeft
          lStemPt(0) = New PointF(pStemToEdge + pStemWidth, mContentBounds.Height)
          lStemPt(1) = New PointF(pStemToEdge, mContentBounds.Height + pStemLength)
          lStemPt(2) = New PointF(pStemToEdge, mContentBounds.Height)

      End Select
      ' Each corner gets a point pAngle before it, the corner itself and a point pAngle after it,
      ' listed clockwise from the top-left corner.
      lStemPt(3) = New PointF(mContentBounds.Left, mContentBounds.Top + pAngle)
      lStemPt(4) = New PointF(mContentBounds.Left, mContentBounds.Top)
      lStemPt(5) = New PointF(mContentBounds.Left + pAngle, mContentBounds.Top)
      lStemPt(6) = New PointF(mContentBounds.Right - pAngle, mContentBounds.Top)
      lStemPt(7) = New PointF(mContentBounds.Right, mContentBounds.Top)
      lStemPt(8) = New PointF(mContentBounds.Right, mContentBounds.Top + pAngle)
      lStemPt(9) = New PointF(mContentBounds.Right, mContentBounds.Bottom - pAngle)
      lStemPt(10) = New PointF(mContentBounds.Right, mContentBounds.Bottom)
      lStemPt(11) = New PointF(mContentBounds.Right - pAngle, mContentBounds.Bottom)
      lStemPt(12) = New PointF(mContentBounds.Left + pAngle, mContentBounds.Bottom)
      lStemPt(13) = New PointF(mContentBounds.Left, mContentBounds.Bottom)
      lStemPt(14) = New PointF(mContentBounds.Left, mContentBounds.Bottom - pAngle)

      Select Case pOrientation
        ' A left stem runs upward to the top-left corner, so the natural order already starts with
        ' the corner that follows it.
        Case StemOrientationType.LeftBottom, StemOrientationType.LeftTop
          ReDim lContentPt(14)
          lContentPt(0) = lStemPt(0)
          lContentPt(1) = lStemPt(1)
          lContentPt(2) = lStemPt(2)
          lContentPt(3) = lStemPt(3)
          lContentPt(4) = lStemPt(4)
          lContentPt(5) = lStemPt(5)
          lContentPt(6) = lStemPt(6)
          lContentPt(7) = lStemPt(7)
          lContentPt(8) = lStemPt(8)
          lContentPt(9) = lStemPt(9)
          lContentPt(10) = lStemPt(10)
          lContentPt(11) = lStemPt(11)
          lContentPt(12) = lStemPt(12)
          lContentPt(13) = lStemPt(13)
          lContentPt(14) = lStemPt(14)
          lGraphPath = FormQuoteGraphPath(lContentPt)
        ' A top stem is followed by the top-right corner, so that triple comes first and the
        ' top-left triple closes the loop back to the stem.
        Case StemOrientationType.TopLeft, StemOrientationType.TopRight
          ReDim lContentPt(14)
          lContentPt(0) = lStemPt(0)
          lContentPt(1) = lStemPt(1)
          lContentPt(2) = lStemPt(2)
          lContentPt(3) = lStemPt(6)
          lContentPt(4) = lStemPt(7)
          lContentPt(5) = lStemPt(8)
          lContentPt(6) = lStemPt(9)
          lContentPt(7) = lStemPt(10)
          lContentPt(8) = lStemPt(11)
          lContentPt(9) = lStemPt(12)
          lContentPt(10) = lStemPt(13)
          lContentPt(11) = lStemPt(14)
          lContentPt(12) = lStemPt(3)
          lContentPt(13) = lStemPt(4)
          lContentPt(14) = lStemPt(5)
          lGraphPath = FormQuoteGraphPath(lContentPt)

        Case StemOrientationType.RightTop, StemOrientationType.RightBottom
          ReDim lContentPt(14)
          lContentPt(0) = lStemPt(0)
          lContentPt(1) = lStemPt(1)
          lContentPt(2) = lStemPt(2)
          lContentPt(3) = lStemPt(9)
          lContentPt(4) = lStemPt(10)
          lContentPt(5) = lStemPt(11)
          lContentPt(6) = lStemPt(12)
          lContentPt(7) = lStemPt(13)
          lContentPt(8) = lStemPt(14)
          lContentPt(9) = lStemPt(3)
          lContentPt(10) = lStemPt(4)
          lContentPt(11) = lStemPt(5)
          lContentPt(12) = lStemPt(6)
          lContentPt(13) = lStemPt(7)
          lContentPt(14) = lStemPt(8)
          lGraphPath = FormQuoteGraphPath(lContentPt)

        Case StemOrientationType.BottomRight, StemOrientationType.BottomLeft
          ReDim lContentPt(14)
          lContentPt(0) = lStemPt(0)
          lContentPt(1) = lStemPt(1)
          lContentPt(2) = lStemPt(2)
          lContentPt(3) = lStemPt(12)
          lContentPt(4) = lStemPt(13)
          lContentPt(5) = lStemPt(14)
          lContentPt(6) = lStemPt(3)
          lContentPt(7) = lStemPt(4)
          lContentPt(8) = lStemPt(5)
          lContentPt(9) = lStemPt(6)
          lContentPt(10) = lStemPt(7)
          lContentPt(11) = lStemPt(8)
          lContentPt(12) = lStemPt(9)
          lContentPt(13) = lStemPt(10)
          lContentPt(14) = lStemPt(11)
          lGraphPath = FormQuoteGraphPath(lContentPt)

      End Select
      Return lGraphPath
    End Function

    ''' <summary>
    ''' Expects fifteen points: indices 0 to 2 are the stem, then four corner triples. Straight
    ''' lines join the stem and the edges, and each corner is a cubic Bezier whose two control
    ''' points both sit on the corner point, giving a curve that starts and ends pAngle away from
    ''' it. A roundness of 0 makes each triple coincide and the corners square. The last line closes
    ''' the outline back to the first stem point.
    ''' </summary>
    Private Function FormQuoteGraphPath(ByVal pBorderPt() As PointF) As Drawing2D.GraphicsPath
      Dim lQuoteFigure As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath
      lQuoteFigure.AddLine(pBorderPt(0), pBorderPt(1))
      lQuoteFigure.AddLine(pBorderPt(1), pBorderPt(2))
      lQuoteFigure.AddLine(pBorderPt(2), pBorderPt(3))
      lQuoteFigure.AddBezier(pBorderPt(3), pBorderPt(4), pBorderPt(4), pBorderPt(5))
      lQuoteFigure.AddLine(pBorderPt(5), pBorderPt(6))
      lQuoteFigure.AddBezier(pBorderPt(6), pBorderPt(7), pBorderPt(7), pBorderPt(8))
      lQuoteFigure.AddLine(pBorderPt(8), pBorderPt(9))
      lQuoteFigure.AddBezier(pBorderPt(9), pBorderPt(10), pBorderPt(10), pBorderPt(11))
      lQuoteFigure.AddLine(pBorderPt(11), pBorderPt(12))
      lQuoteFigure.AddBezier(pBorderPt(12), pBorderPt(13), pBorderPt(13), pBorderPt(14))
      lQuoteFigure.AddLine(pBorderPt(14), pBorderPt(0))

      Return lQuoteFigure
    End Function


    ''' <summary>
    ''' Returns the content rectangle, without the stem, sized from text, panel, header and logo
    ''' plus ContentMargin on each side, and offset by StemLength when the stem sits on the top or
    ''' left. Worked example with defaults and an assumed 100x14 text, no panel, header shown, a
    ''' 40-wide title and three 16-wide icons: width max(100, 40+48+18) = 106, height 14+18+6 = 38,
    ''' result 118x50 placed at (0,16) for TopLeft.
    ''' </summary>
    Private Function MeasureContent(ByVal pGraph As Graphics) As RectangleF
      Dim pFont As Font
      Dim lTextWidth As Single
      Dim lTextHeight As Single
      Dim lIsContentEmpty As Boolean
      Dim lTextSize As SizeF
      Dim lContentSize As SizeF

      'Initialization
      lTextWidth = 0
      lTextHeight = 0
      lIsContentEmpty = True
      lTextSize = Nothing

      'Measuring for Text
      If Me.Text <> "" Then
        lTextSize = pGraph.MeasureString(Me.Text, Me.Font)
        lTextWidth = lTextSize.Width
        lTextHeight = lTextSize.Height
        lIsContentEmpty = False
      End If

      'The sum of the text or panel
      If (Not mToolTipPanel Is Nothing) And mToolTipParent.ShowPanelContent Then
        If lTextHeight > 0 Then
          lTextHeight += CONTENT_ELEMENT_GAP
          If mToolTipPanel.Width > lTextWidth Then 'Assume that every panel is designed to fit into ToolTip
            lTextWidth = mToolTipPanel.Width
          End If
        Else
          lTextWidth = mToolTipPanel.Width
        End If
        lTextHeight += mToolTipPanel.Height
        lIsContentEmpty = False
      End If

      'Measuring for header,logo and title
      If Not lIsContentEmpty Then

        ' The title width plus each shown icon plus one header height of spare room competes with
        ' the body width, while the header height and its gap are added to the height.
        If mToolTipParent.ShowHeader Then
          lTextHeight += DEFAULT_HEADER_HEIGHT + HEADER_CONTENT_GAP
          pFont = New Font(Me.Font, FontStyle.Bold)

          lTextSize = pGraph.MeasureString(mTitle, pFont)
          If mToolTipParent.ShowCloseIcon Then lTextSize.Width += mToolTipParent.CloseImage.Width

          If mToolTipParent.ShowHelpIcon Then lTextSize.Width += mToolTipParent.HelpImage.Width
          If mToolTipParent.ShowMessageTypeIcon Then lTextSize.Width += mToolTipParent.IconImage.Width
          lTextSize.Width += DEFAULT_HEADER_HEIGHT
          If lTextWidth < lTextSize.Width Then lTextWidth = lTextSize.Width
        End If
        If mToolTipParent.ShowLogoImage AndAlso Not mToolTipParent.LogoImage Is Nothing Then
          ' The literal 6 matches the CONTENT_ELEMENT_GAP that DrawQuote adds above the logo.
          lTextHeight += mToolTipParent.LogoImage.Height + 6
          If lTextWidth < mToolTipParent.LogoImage.Width Then lTextWidth = mToolTipParent.LogoImage.Width
        End If

        ' Clamps to the 30x16 minimum before the margin is added on both sides.
        If lTextWidth < DEFAULT_CONTENT_WIDTH Then lTextWidth = DEFAULT_CONTENT_WIDTH
        If lTextHeight < DEFAULT_CONTENT_HEIGHT Then lTextHeight = DEFAULT_CONTENT_HEIGHT

        lContentSize = New SizeF(lTextWidth + mToolTipParent.mContentBorderGap * 2, _
                    lTextHeight + mToolTipParent.mContentBorderGap * 2)

        With lContentSize

          Select Case mOrientation
            Case StemOrientationType.TopLeft, StemOrientationType.TopRight
              Return (New RectangleF(0, mToolTipParent.StemLength, .Width, .Height))
            Case StemOrientationType.RightTop, StemOrientationType.RightBottom
              Return (New RectangleF(0, 0, .Width, .Height))
            Case StemOrientationType.BottomRight, StemOrientationType.BottomLeft
              Return (New RectangleF(0, 0, .Width, .Height))
            Case StemOrientationType.LeftBottom, StemOrientationType.LeftTop
              Return (New RectangleF(mToolTipParent.StemLength, 0, .Width, .Height))
          End Select
        End With
        ' Reached only when mOrientation matches none of the eight cases, giving an empty
        ' rectangle.
        Return New RectangleF
      End If
      Return (New RectangleF(0, 0, DEFAULT_CONTENT_WIDTH, DEFAULT_CONTENT_HEIGHT))
    End Function

    ''' <summary>
    ''' Checks the current window bounds against the primary screen's working area and proposes the
    ''' mirrored orientation on the side that overflows; right and bottom are measured against the
    ''' working area, left and top against zero. When both axes overflow, the second test wins:
    ''' TopLeft overflowing right and bottom becomes BottomLeft, and RearrangeOrientation's next
    ''' pass can flip it on to BottomRight. Returns True when the orientation changed.
    ''' </summary>
    Private Function GetVisibleOrientation(ByVal pOldOrientation As StemOrientationType, _
                                  ByRef pOrientation As StemOrientationType) As Boolean
      Dim lScreenBounds As Rectangle
      lScreenBounds = Screen.PrimaryScreen.WorkingArea()
      pOrientation = pOldOrientation
      'Find by the old orientation 1st
      Select Case pOldOrientation
        Case StemOrientationType.LeftTop
          If Me.Left + Me.Width > lScreenBounds.Right Then
            pOrientation = StemOrientationType.RightTop
          End If
          If Me.Top + Me.Height > lScreenBounds.Bottom Then
            pOrientation = StemOrientationType.LeftBottom
          End If

        Case StemOrientationType.TopLeft
          If Me.Left + Me.Width > lScreenBounds.Right Then
            pOrientation = StemOrientationType.TopRight
          End If
          If Me.Top + Me.Height > lScreenBounds.Bottom Then
            pOrientation = StemOrientationType.BottomLeft
          End If

        Case StemOrientationType.LeftBottom
          If Me.Left + Me.Width > lScreenBounds.Right Then
            pOrientation = StemOrientationType.RightBottom
          End If
          If Me.Top < 0 Then
            pOrientation = StemOrientationType.LeftTop
          End If

        Case StemOrientationType.BottomLeft
          If Me.Left + Me.Width > lScreenBounds.Right Then
            pOrientation = StemOrientationType.BottomRight
          End If
          If Me.Top < 0 Then
            pOrientation = StemOrientationType.TopLeft
          End If

        Case StemOrientationType.BottomRight
          If Me.Left < 0 Then
            pOrientation = StemOrientationType.BottomLeft
          End If
          If Me.Top < 0 Then
            pOrientation = StemOrientationType.TopRight
          End If

        Case StemOrientationType.RightBottom
          If Me.Left < 0 Then
            pOrientation = StemOrientationType.LeftBottom
          End If
          If Me.Top < 0 Then
            pOrientation = StemOrientationType.RightTop
          End If

        Case StemOrientationType.RightTop
          If Me.Left < 0 Then
            pOrientation = StemOrientationType.LeftTop
          End If
          If Me.Top + Me.Height > lScreenBounds.Bottom Then
            pOrientation = StemOrientationType.RightBottom
          End If

        Case StemOrientationType.TopRight
          If Me.Left < 0 Then
            pOrientation = StemOrientationType.TopLeft
          End If
          If Me.Top + Me.Height > lScreenBounds.Bottom Then
            pOrientation = StemOrientationType.BottomRight
          End If
      End Select
      If pOldOrientation <> pOrientation Then
        Return True
      Else
        Return False
      End If
    End Function

    ''' <summary>
    ''' Picks the screen point for the stem tip from StemPosition, places the window so the tip
    ''' lands on it, and asks GetVisibleOrientation for a better side, looping until nothing changes
    ''' or seven changes were made. Mirrored orientations keep the stem on the same axis, so
    ''' pQuoteBounds from the first shape gives the right size for each candidate.
    ''' </summary>
    Private Function RearrangeOrientation(ByVal pControl As Control, _
                                  ByVal pOrientation As StemOrientationType, _
                                  ByVal pQuoteBounds As RectangleF) As StemOrientationType

      Dim pNewOrientation As StemOrientationType
      Dim lLocation As Point
      Dim lFoundLocation As Boolean = False
      Dim lTotalSearch As Integer = 0
      Dim lNewOrientation As StemOrientationType
      Select Case mToolTipParent.StemPosition

        Case VelveVik.StemPosition.CenterControl
          ' CenterControl targets the middle of the control in screen coordinates, e.g. an 80x20
          ' control at screen (200,100) gives (240,110); with no control it falls back to the
          ' mouse position.
          If Not pControl Is Nothing Then
            With pControl
              lLocation = pControl.PointToScreen(New Point(0, 0))
            End With
            'The middle of control
            lLocation = New Point( _
                lLocation.X + pControl.Width \ 2, _
                lLocation.Y + pControl.Height \ 2)
          Else
            lLocation = Control.MousePosition
          End If

        Case VelveVik.StemPosition.MousePosition
          lLocation = Control.MousePosition

        ' UserDefined uses the point Show computed from its location argument.
        Case VelveVik.StemPosition.UserDefined
          lLocation = mUserDisplayLocation
      End Select

      lNewOrientation = pOrientation
      ' Each pass places the window for the current candidate first, so GetVisibleOrientation
      ' tests that candidate's real position. Example: TopLeft at (500,300) with StemToEdge 16
      ' gives Left 484 and Top 300, putting the tip at local (16,0) on the point.
      Do
        Select Case lNewOrientation
          Case StemOrientationType.LeftTop
            Me.Left = lLocation.X
            Me.Top = CInt(lLocation.Y - mToolTipParent.mStemToEdge)

          Case StemOrientationType.LeftBottom
            Me.Left = lLocation.X
            Me.Top = CInt(lLocation.Y - pQuoteBounds.Height + mToolTipParent.mStemToEdge)

          Case StemOrientationType.TopLeft
            Me.Left = CInt(lLocation.X - mToolTipParent.mStemToEdge)
            Me.Top = lLocation.Y

          Case StemOrientationType.TopRight
            Me.Left = CInt(lLocation.X - pQuoteBounds.Width + mToolTipParent.mStemToEdge)
            Me.Top = lLocation.Y

          Case StemOrientationType.BottomLeft
            Me.Left = CInt(lLocation.X - mToolTipParent.mStemToEdge)
            Me.Top = CInt(lLocation.Y - pQuoteBounds.Height)

          Case StemOrientationType.BottomRight
            Me.Left = CInt(lLocation.X - pQuoteBounds.Width + mToolTipParent.mStemToEdge)
            Me.Top = CInt(lLocation.Y - pQuoteBounds.Height)

          Case StemOrientationType.RightTop
            Me.Left = CInt(lLocation.X - pQuoteBounds.Width)
            Me.Top = CInt(lLocation.Y - mToolTipParent.mStemToEdge)

          Case StemOrientationType.RightBottom
            Me.Left = CInt(lLocation.X - pQuoteBounds.Width)
            Me.Top = CInt(lLocation.Y - pQuoteBounds.Height + mToolTipParent.mStemToEdge)
        End Select
        'rearrange the orientation
        If GetVisibleOrientation(lNewOrientation, pNewOrientation) Then
          lTotalSearch += 1
          lNewOrientation = pNewOrientation
          lFoundLocation = False
        Else
          'Can't be rearrange anymore
          lFoundLocation = True
        End If

      Loop Until lFoundLocation = True Or _
                 lTotalSearch >= 7

      Return lNewOrientation
    End Function

    ''' <summary>
    ''' In Normal mode it returns the image at its own size, placed by BackImageAlign inside
    ''' contentRect with ContentMargin from the edges. Any other mode returns the content rectangle
    ''' moved in by one margin and shrunk by one margin, so the image is scaled into it. Centred
    ''' cases add the margin after centring: content 118 wide and an image 40 wide gives X = 0 + 39
    ''' + 6 = 45.
    ''' </summary>
    Private Function GetBackImageBounds(ByVal contentRect As RectangleF, ByVal backImage As Bitmap) As Rectangle
      Dim lBorderGap As Single
      Dim lAlign As ContentAlignment
      Dim lDrawAtX As Single
      Dim lDrawAtY As Single

      lBorderGap = mToolTipParent.mContentBorderGap
      lAlign = mToolTipParent.mBackImageAlign
      If mToolTipParent.BackImageMode = VelveVik.BackImageMode.Normal Then
        Select Case mToolTipParent.mBackImageAlign
          Case ContentAlignment.BottomCenter
            lDrawAtX = contentRect.Left + (contentRect.Width - backImage.Width) / 2 + lBorderGap
            lDrawAtY = contentRect.Bottom - lBorderGap - backImage.Height
          Case ContentAlignment.BottomLeft
            lDrawAtX = contentRect.X + lBorderGap
            lDrawAtY = contentRect.Bottom - lBorderGap - backImage.Height
          Case ContentAlignment.BottomRight
            lDrawAtX = contentRect.Right - lBorderGap - backImage.Width
            lDrawAtY = contentRect.Bottom - lBorderGap - backImage.Height
          Case ContentAlignment.MiddleCenter
            lDrawAtX = contentRect.Left + (contentRect.Width - backImage.Width) / 2 + lBorderGap
            lDrawAtY = contentRect.Top + (contentRect.Height - backImage.Height) / 2 + lBorderGap
          Case ContentAlignment.MiddleLeft
            lDrawAtX = contentRect.X + lBorderGap
            lDrawAtY = contentRect.Top + (contentRect.Height - backImage.Height) / 2 + lBorderGap
          Case ContentAlignment.MiddleRight
            lDrawAtX = contentRect.Right - lBorderGap - backImage.Width
            lDrawAtY = contentRect.Top + (contentRect.Height - backImage.Height) / 2 + lBorderGap
          Case ContentAlignment.TopCenter
            lDrawAtX = contentRect.Left + (contentRect.Width - backImage.Width) / 2 + lBorderGap
            lDrawAtY = contentRect.Y + lBorderGap
          Case ContentAlignment.TopLeft
            lDrawAtX = contentRect.X + lBorderGap
            lDrawAtY = contentRect.Y + lBorderGap
          Case ContentAlignment.TopRight
            lDrawAtX = contentRect.Right - lBorderGap - backImage.Width
            lDrawAtY = contentRect.Y + lBorderGap
        End Select
        Return (New Rectangle(CInt(lDrawAtX), CInt(lDrawAtY), backImage.Width, backImage.Height))
      Else
        Return (New Rectangle(CInt(contentRect.X + lBorderGap), CInt(contentRect.Y + lBorderGap), _
                              CInt(contentRect.Width - lBorderGap), CInt(contentRect.Height - lBorderGap)))

      End If

    End Function

    ''' <summary>
    ''' Draws a MakeTransparent copy of BackImage into the bounds above, scaling its alpha through
    ''' the matrix DrawQuote passes in. Matrix33 = BackImageOpacity * pOpacity / 25500, so 100 with
    ''' 255 gives 1.0 and 50 with 255 gives 0.5. The copy is disposed afterwards and BackImage
    ''' itself is left untouched.
    ''' </summary>
    Private Sub DrawBackImage(ByVal canvasGraph As Graphics, _
                              ByVal contentRect As RectangleF, _
                              ByVal alphaMatrix As Drawing.Imaging.ColorMatrix, _
                              ByVal imgAtt As Drawing.Imaging.ImageAttributes, _
                              ByVal pOpacity As Integer)
      Dim lDrawBound As Rectangle
      Dim lTempImage As Bitmap

      lTempImage = New Bitmap(mToolTipParent.BackImage)
      lTempImage.MakeTransparent()
      lDrawBound = Me.GetBackImageBounds(contentRect, lTempImage)
      alphaMatrix.Matrix33 = CSng(mToolTipParent.BackImageOpacity * pOpacity / 25500)
      'Need to clear to avoid memory leaking
      imgAtt.ClearColorMatrix()
      imgAtt.SetColorMatrix(alphaMatrix)
      canvasGraph.DrawImage(lTempImage, lDrawBound, _
                                0, 0, lTempImage.Width, lTempImage.Height, _
                                GraphicsUnit.Pixel, imgAtt)
      lTempImage.Dispose()
      lTempImage = Nothing
      lDrawBound = New Rectangle()
    End Sub

    ''' <summary>
    ''' Restores the saved background under the logo from mLogoCanvas, then draws a MakeTransparent
    ''' copy of the logo's current frame with its alpha scaled by LogoOpacity / 100, so 40 gives
    ''' 0.4. It runs on each background paint, so each animation frame lands on the restored
    ''' background.
    ''' </summary>
    Private Sub DrawLogoImage(ByVal canvasGraph As Graphics)
      Dim lColorMatrix As ColorMatrix
      Dim lImageAtt As ImageAttributes
      Dim lLogoTemp As Bitmap


      Dim lMatrixItems()() As Single = { _
      New Single() {1, 0, 0, 0, 0}, _
      New Single() {0, 1, 0, 0, 0}, _
      New Single() {0, 0, 1, 0, 0}, _
      New Single() {0, 0, 0, CSng(mToolTipParent.mLogoOpacity / 100), 0}, _
      New Single() {0, 0, 0, 0, 1}}

      lColorMatrix = New ColorMatrix(lMatrixItems)
      lImageAtt = New ImageAttributes()
      lImageAtt.SetColorMatrix(lColorMatrix)


      lLogoTemp = New Bitmap(mToolTipParent.LogoImage)
      lLogoTemp.MakeTransparent()
      canvasGraph.DrawImage(mLogoCanvas, mLogoBounds.X, mLogoBounds.Y)
      canvasGraph.DrawImage(lLogoTemp, mLogoBounds, 0, 0, lLogoTemp.Width, _
                            lLogoTemp.Height, GraphicsUnit.Pixel, lImageAtt)

      lImageAtt.Dispose()
      lImageAtt = Nothing
      lLogoTemp.Dispose()
      lLogoTemp = Nothing

    End Sub

    ''' <summary>
    ''' Full layout and paint pass, run before each show, with pOpacity as an alpha from 0 to 255.
    ''' It measures content, builds the outline, sizes and places the window, and re-measures if the
    ''' side changed because MeasureContent's offset depends on orientation. It then paints fill,
    ''' border, back image, header, text and logo background into a fresh mQuoteCanvas, clips the
    ''' window Region to the outline and positions the panel.
    ''' </summary>
    Public Sub DrawQuote(ByVal pControl As Control, _
                          ByVal pOrientation As StemOrientationType, _
                          ByVal pOpacity As Integer)
      Dim lRandomGraph As Graphics
      Dim lBackColorBrush As Drawing2D.LinearGradientBrush
      Dim lNewOrientation As StemOrientationType
      Dim lQuoteBounds As RectangleF
      Dim lQuoteFigure As Drawing2D.GraphicsPath
      Dim lContentSize As SizeF
      Dim lContentTop As Single
      Dim lContentLeft As Single
      Dim lContentRect As RectangleF
      Dim lMatrixItems()() As Single = { _
            New Single() {1, 0, 0, 0, 0}, _
            New Single() {0, 1, 0, 0, 0}, _
            New Single() {0, 0, 1, 0, 0}, _
            New Single() {0, 0, 0, 1, 0}, _
            New Single() {0, 0, 0, 0, 1}}
      Dim lBackColorMode As Drawing2D.LinearGradientMode
      Dim lPainterGraph As Graphics
      Dim lColorMatrix As ColorMatrix
      Dim lImageAtt As ImageAttributes

      ' Returns with nothing changed when there is neither text nor panel, matching the same test
      ' in ShowQuote.
      If Me.Text = "" Then
        If mToolTipPanel Is Nothing Then
          Exit Sub
        End If
      End If

      'Temp drawing/painting
      lRandomGraph = Graphics.FromImage(mQuoteCanvas)


      'Initialization
      lColorMatrix = New ColorMatrix(lMatrixItems)
      lImageAtt = New ImageAttributes()
      mCtrlAttachedOn = pControl
      mOrientation = pOrientation

      'Setting the Content dimension to original state(avoiding size change from user)
      mContentBounds = Me.MeasureContent(lRandomGraph)

      'This is the graphic path for quote painting
      lQuoteFigure = Me.GetQuoteGraphPath(mToolTipParent.mContentAngle, mToolTipParent.StemWidth, _
                  mToolTipParent.StemToEdge, mToolTipParent.StemLength, mOrientation)

      'Measuring the tooltip bounds
      lQuoteBounds = lQuoteFigure.GetBounds()
      ' The window is made one pixel larger than the path bounds in each direction; only the size
      ' changes here, and RearrangeOrientation sets the position next.
      Me.SetBounds(Me.Left, Me.Top, _
          CInt(lQuoteBounds.Width) + 1, _
          CInt(lQuoteBounds.Height) + 1)

      'Arrange the position
      lNewOrientation = RearrangeOrientation(mCtrlAttachedOn, mOrientation, lQuoteBounds)

      'Check if the orientation has shifted, must be remeasured, not to change the gap since repositioning is applied
      If mOrientation <> lNewOrientation Then
        mOrientation = lNewOrientation

        'Measuring the content
        mContentBounds = Me.MeasureContent(lRandomGraph)

        'This is the graphic path for quote painting
        lQuoteFigure = Me.GetQuoteGraphPath(mToolTipParent.mContentAngle, mToolTipParent.StemWidth, _
                                    mToolTipParent.StemToEdge, mToolTipParent.StemLength, mOrientation)

        'set again
        lQuoteBounds = lQuoteFigure.GetBounds()
        Me.SetBounds(Me.Left, Me.Top, _
                     CInt(lQuoteBounds.Width) + 1, _
                     CInt(lQuoteBounds.Height) + 1)
      End If

      lRandomGraph.Dispose()
      lRandomGraph = Nothing

      ' The canvas is recreated at the new size on each pass, disposing the previous one first.
      If Not mQuoteCanvas Is Nothing Then mQuoteCanvas.Dispose()
      mQuoteCanvas = New Bitmap(CInt(lQuoteBounds.Width + 1), CInt(lQuoteBounds.Height + 1))
      lPainterGraph = Graphics.FromImage(mQuoteCanvas)

      lPainterGraph.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

      '******************************
      'Start painting the quote path
      '******************************

      'Background painting
      If mToolTipParent.BackColorStyle = VelveVik.BackColorStyle.Solid Then
        lBackColorBrush = New Drawing2D.LinearGradientBrush(lQuoteBounds, _
            Color.FromArgb(pOpacity, mToolTipParent.BackColor), _
            Color.FromArgb(pOpacity, mToolTipParent.BackColor), _
            Drawing2D.LinearGradientMode.Horizontal)
      Else
        Select Case mToolTipParent.BackColorStyle
          Case VelveVik.BackColorStyle.GradientVertical
            lBackColorMode = Drawing2D.LinearGradientMode.Vertical
          Case VelveVik.BackColorStyle.GradientHorizontal
            lBackColorMode = Drawing2D.LinearGradientMode.Horizontal
          Case VelveVik.BackColorStyle.GradientForwardDiagonal
            lBackColorMode = Drawing2D.LinearGradientMode.ForwardDiagonal
          Case VelveVik.BackColorStyle.GradientBackwardDiagonal
            lBackColorMode = Drawing2D.LinearGradientMode.BackwardDiagonal
        End Select
        lBackColorBrush = New Drawing2D.LinearGradientBrush(lQuoteBounds, _
            Color.FromArgb(pOpacity, mToolTipParent.BackColor1), _
            Color.FromArgb(pOpacity, mToolTipParent.BackColor2), lBackColorMode)
      End If

      lPainterGraph.FillPath(lBackColorBrush, lQuoteFigure)
      lBackColorBrush.Dispose()
      lBackColorBrush = Nothing

      'Draw quote border
      Using lBorderPen As New Pen(Color.FromArgb(pOpacity, Color.Black))
        lPainterGraph.DrawPath(lBorderPen, lQuoteFigure)
      End Using
      Dim g As Drawing2D.GraphicsPath
      g = CType(lQuoteFigure.Clone(), Drawing2D.GraphicsPath)

      ' the Widen method alters the path so that it holds the outline of what was the
      ' original path. Therefore, use the original path (the clone) to form the region.
      lQuoteFigure.Widen(Pens.Black)
      ' Joining the widened stroke with the original outline makes the Region cover both the
      ' interior and the border, so the window is clipped to the balloon shape, corners and stem
      ' included.
      lQuoteFigure.AddPath(g, False)

      ' Everything that is inside or on the border of the path is converted to a region
      Region = New Region(lQuoteFigure)
      g.Dispose()
      g = Nothing
      lQuoteFigure.Dispose()
      lQuoteFigure = Nothing

      '==========================================
      'Start painting the Background image content
      '==========================================

      'Initialization
      lContentRect = mContentBounds
      ' lContentTop and lContentLeft act as a cursor that moves down through header, text, panel
      ' and logo, mirroring the height sums in MeasureContent.
      lContentTop = lContentRect.Top + mToolTipParent.mContentBorderGap
      lContentLeft = lContentRect.Left + mToolTipParent.mContentBorderGap

      'Paint Back Image if there is a backimage
      If Not mToolTipParent.BackImage Is Nothing Then Me.DrawBackImage(lPainterGraph, lContentRect, _
          lColorMatrix, lImageAtt, pOpacity)

      ' Resets Matrix33 from the back-image value for the header icons; with the default
      ' QuoteOpacity of 100, 100 \ 100 gives 1 and the icons are drawn fully opaque.
      lColorMatrix.Matrix33 = mToolTipParent.mQuoteOpacity \ 100
      lImageAtt.ClearColorMatrix()
      lImageAtt.SetColorMatrix(lColorMatrix)

      '=========================================
      'Start painting the title, icon and images
      '=========================================

      If mToolTipParent.ShowHeader Then

        'Message Icon
        If mToolTipParent.ShowMessageTypeIcon Then
          ' Loads a fresh icon for the message type through LoadIconImage, which disposes the
          ' previous IconImage; a type outside the four cases keeps the current image.
          Select Case mToolTipParent.MessageType
            Case MessageTypeIcon.Critical
              Me.LoadIconImage(IMG_CRITICAL)
            Case MessageTypeIcon.Information
              Me.LoadIconImage(IMG_INFORMATION)
            Case MessageTypeIcon.Question
              Me.LoadIconImage(IMG_QUESTION)
            Case MessageTypeIcon.Warning
              Me.LoadIconImage(IMG_WARNING)
          End Select
          ' The icon starts at the content's top-left margin corner and pushes the title right by
          ' its width plus HEADER_ELEMENT_GAP.
          mIconBounds = New Rectangle(CInt(lContentLeft), CInt(lContentTop), mToolTipParent.IconImage.Width, _
                    mToolTipParent.IconImage.Height)
          lPainterGraph.DrawImage(mToolTipParent.IconImage, mIconBounds, 0, 0, _
          mIconBounds.Width, mIconBounds.Height, GraphicsUnit.Pixel, _
          lImageAtt)

          lContentLeft += mIconBounds.Width + HEADER_ELEMENT_GAP
        Else
          mIconBounds = New Rectangle
        End If

        'Title -> for empty string -> no title
        If mTitle <> "" Then
          Using lTitleFont As New Font(MyBase.Font, FontStyle.Bold), _
                lTitleBrush As New SolidBrush(Color.FromArgb(pOpacity, MyBase.ForeColor))
            lPainterGraph.DrawString(mTitle, lTitleFont, _
            lTitleBrush, lContentLeft, _
            lContentTop + 1)
          End Using
        End If

        'Painting orders from right:  close -> help -> logo -> title
        'Help image
        If mToolTipParent.ShowHelpIcon Then
          ' The help icon is placed left of the close icon's slot; its position subtracts the
          ' close icon width and a gap whether or not the close icon is shown.
          mHelpBounds = New Rectangle(CInt(lContentRect.Right - mToolTipParent.mContentBorderGap - mToolTipParent.CloseImage.Width - HEADER_ELEMENT_GAP - mToolTipParent.HelpImage.Width), _
          CInt(lContentTop), mToolTipParent.HelpImage.Width, mToolTipParent.HelpImage.Height)
          lPainterGraph.DrawImage(mToolTipParent.HelpImage, mHelpBounds, 0, 0, mHelpBounds.Width, _
                    mHelpBounds.Height, GraphicsUnit.Pixel, lImageAtt)
        Else
          mHelpBounds = New Rectangle
        End If

        'Close image
        If mToolTipParent.ShowCloseIcon Then
          mCloseBounds = New Rectangle(CInt(lContentRect.Right - mToolTipParent.CloseImage.Width - mToolTipParent.mContentBorderGap), _
                                  CInt(lContentTop), mToolTipParent.CloseImage.Width, _
                                       mToolTipParent.CloseImage.Height)
          lPainterGraph.DrawImage(mToolTipParent.CloseImage, mCloseBounds, 0, 0, _
          mCloseBounds.Width, mCloseBounds.Height, GraphicsUnit.Pixel, lImageAtt)
        Else
          mCloseBounds = New Rectangle
        End If
        ' The header takes a fixed DEFAULT_HEADER_HEIGHT plus gap regardless of icon or title
        ' heights, matching MeasureContent.
        lContentTop += DEFAULT_HEADER_HEIGHT + HEADER_CONTENT_GAP

      End If
      '============================================
      'Start painting text for tooltip and panel too.
      '============================================
      lContentLeft = lContentRect.Left + mToolTipParent.mContentBorderGap

      'Enter Here as text if there is any
      If Me.Text <> "" Then
        ' The text advances the cursor by its measured height; MeasureContent uses the same
        ' MeasureString call, so both passes agree.
        lContentSize = lPainterGraph.MeasureString(Me.Text, MyBase.Font)
        lPainterGraph.DrawString(Me.Text, Font, New SolidBrush(Color.FromArgb(pOpacity, MyBase.ForeColor)), lContentLeft, _
        lContentTop)
        lContentTop += lContentSize.Height
      End If
      'Enter Panel / Content if any
      If Not mToolTipPanel Is Nothing Then

        ' The panel is a real child control, so it is positioned rather than painted; it is hidden
        ' when ShowPanelContent is off, just as MeasureContent leaves its space out.
        If mToolTipParent.ShowPanelContent Then
          mToolTipPanel.Visible = True

          'Required line space before any other content.
          If Me.Text <> "" Then
            lContentTop += CONTENT_ELEMENT_GAP
          End If

          'Alignment
          Select Case mToolTipParent.mPanelAlign
            Case Alignment.Left
              mToolTipPanel.Left = CInt(lContentLeft)
            Case Alignment.Center
              mToolTipPanel.Left = CInt(lContentRect.Left + (lContentRect.Width - mToolTipPanel.Width) / 2)
            Case Alignment.Right
              mToolTipPanel.Left = CInt(lContentRect.Right - mToolTipParent.mContentBorderGap - mToolTipPanel.Width)
          End Select
          mToolTipPanel.Top = CInt(lContentTop)

          lContentTop += mToolTipPanel.Height
        Else
          mToolTipPanel.Visible = False
        End If
      End If

      '===================================
      'Start painting the logo image
      '===================================
      If (mToolTipParent.ShowLogoImage) AndAlso Not mToolTipParent.LogoImage Is Nothing Then

        ' Logo alignment follows the same rule as the panel: Center uses the full width, so
        ' content 118 wide and a logo 50 wide gives X = 0 + 34 = 34.
        Select Case mToolTipParent.LogoAlign
          Case Alignment.Center
            lContentLeft = lContentRect.Left + (lContentRect.Width - mToolTipParent.LogoImage.Width) / 2
          Case Alignment.Left
            lContentLeft = lContentRect.Left + mToolTipParent.mContentBorderGap
          Case Alignment.Right
            lContentLeft = lContentRect.Right - mToolTipParent.mContentBorderGap - mToolTipParent.LogoImage.Width
        End Select
        lContentTop += CONTENT_ELEMENT_GAP

        '-------------------
        'Painting the logo
        '-------------------
        mLogoBounds = New Rectangle(CInt(lContentLeft), CInt(lContentTop), mToolTipParent.LogoImage.Width, _
                  mToolTipParent.LogoImage.Height)

        If Not mLogoCanvas Is Nothing Then
          mLogoCanvas.Dispose()
        End If
        ' The snapshot of the canvas under the logo is taken after fill, back image, header and
        ' text are painted; the logo itself is not on mQuoteCanvas, so DrawLogoImage restores
        ' exactly the background.
        mLogoCanvas = New Bitmap(mLogoBounds.Width, mLogoBounds.Height)

        Dim lLogoGraph As Graphics = Graphics.FromImage(mLogoCanvas)
        lLogoGraph.DrawImage(mQuoteCanvas, 0, 0, mLogoBounds, _
                             GraphicsUnit.Pixel)
        lLogoGraph.Dispose()
        lLogoGraph = Nothing

        ' With AnimateAlways, animation starts here once per show, guarded by mAnimating;
        ' AnimateOnHover starts it from Quote_MouseMove instead.
        If (Not mAnimating) _
            And mToolTipParent.LogoAnimateMode = AnimateMode.AnimateAlways _
            And ImageAnimator.CanAnimate(mToolTipParent.LogoImage) Then
          ImageAnimator.Animate(mToolTipParent.LogoImage, New EventHandler(AddressOf OnFrameChanged))
          mAnimating = True
        End If
      End If

      lImageAtt.Dispose()
      lImageAtt = Nothing
      lPainterGraph.Dispose()
      lPainterGraph = Nothing

    End Sub

    ''' <summary>
    ''' ImageAnimator calls this from another thread, so the frame update is marshalled onto the
    ''' window's thread with BeginInvoke when InvokeRequired says so.
    ''' </summary>
    Private Sub OnFrameChanged(ByVal sender As Object, _
     ByVal e As System.EventArgs)
      If Me.InvokeRequired Then
        Me.BeginInvoke(New Action(Of Boolean)(AddressOf UpdateFrame), False)
      Else
        UpdateFrame(False)
      End If
    End Sub

    ''' <summary>
    ''' IconImage is owned by the component: the old image is disposed before the replacement is
    ''' loaded, so callers must not keep references to it.
    ''' </summary>
    Private Sub LoadIconImage(ByVal pImageKey As String)
      If Not mToolTipParent.IconImage Is Nothing Then mToolTipParent.IconImage.Dispose()
      mToolTipParent.IconImage = mToolTipParent.GetImageFromResource(pImageKey)
    End Sub

    ''' <summary>
    ''' Advances the logo to its current animation frame, or, when stopping, selects frame 0 of the
    ''' first frame dimension so the logo rests on its first frame. It then invalidates only the
    ''' logo rectangle, which OnPaintBackground recognises by its clip.
    ''' </summary>
    Private Sub UpdateFrame(ByVal pStopping As Boolean)
      ImageAnimator.UpdateFrames(mToolTipParent.LogoImage)

      If pStopping Then
        'Reset the first frame
        Dim lDimension As Imaging.FrameDimension
        Dim lDimensionGUIDs() As System.Guid = mToolTipParent.LogoImage.FrameDimensionsList
        lDimension = New Imaging.FrameDimension(lDimensionGUIDs(0))
        mToolTipParent.LogoImage.SelectActiveFrame(lDimension, 0)
        lDimension = Nothing
        lDimensionGUIDs = Nothing
      End If

      Invalidate(mLogoBounds)

    End Sub

    ''' <summary>
    ''' Acts only if an animation was started, and resets to the first frame before unsubscribing.
    ''' StopAnimate gets a new delegate to OnFrameChanged, which matches the subscribed one because
    ''' delegates to the same method and target compare equal.
    ''' </summary>
    Public Sub StopAnimation()
      If mAnimating Then
        UpdateFrame(True)
        ImageAnimator.StopAnimate(mToolTipParent.LogoImage, _
            New EventHandler(AddressOf Me.OnFrameChanged))
        mAnimating = False
      End If
    End Sub

    ''' <summary>
    ''' All drawing happens here rather than in OnPaint. A repaint whose clip rectangle equals the
    ''' logo bounds, as UpdateFrame produces, skips the full canvas blit and redraws only the logo;
    ''' any other repaint draws the whole canvas and then the logo. Nothing is drawn in design mode
    ''' or while the handle is being recreated.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal pevent As System.Windows.Forms.PaintEventArgs)
      If Not Me.DesignMode AndAlso Not Me.RecreatingHandle Then
        'Start Painting background  from here
        If Not pevent.ClipRectangle.Equals(mLogoBounds) Then
          pevent.Graphics.DrawImage(mQuoteCanvas, 0, 0)
        End If

        '==================================
        'Start painting the logo image
        '==================================
        If mToolTipParent.ShowLogoImage AndAlso Not mToolTipParent.mLogoImage Is Nothing Then
          Me.DrawLogoImage(pevent.Graphics)
        End If
      End If
    End Sub

#End Region

#Region "Mouse event"
    ''' <summary>
    ''' Converts each stored client rectangle to screen coordinates and compares it with the mouse
    ''' position, testing close, help, message icon and logo in that order. The first hit raises its
    ''' event and stops; a click on none of them raises the general Click. Example: window at screen
    ''' (484,300) and close bounds (96,22,16,16) give screen (580,322,16,16).
    ''' </summary>
    Private Sub Quote_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
      Dim lScreenLocation As Point
      Dim lBounds As Rectangle
      Dim lControl As Control

      'Get the current mouse location
      lScreenLocation = Control.MousePosition

      lControl = CType(sender, Control)
      lBounds = New Rectangle(lControl.PointToScreen(New Point(0, 0)), lControl.Size)


      'Check to see if the Close button is clicked
      If mToolTipParent.ShowCloseIcon Then
        Dim lCloseBounds As Rectangle

        With Me
          lCloseBounds = New Rectangle(lBounds.X + mCloseBounds.Left, lBounds.Y + mCloseBounds.Top, mCloseBounds.Width, mCloseBounds.Height)
          If lCloseBounds.Contains(lScreenLocation) Then
            lCloseBounds = New Rectangle
            mToolTipParent.OnCloseClick(New ToolTipEventArgs(mCtrlAttachedOn))
            Exit Sub
          End If
        End With

      End If

      'Check to see if the help button is clicked
      If mToolTipParent.ShowHelpIcon Then
        Dim lHelpBounds As Rectangle
        With Me
          lHelpBounds = New Rectangle(lBounds.X + mHelpBounds.Left, lBounds.Y + mHelpBounds.Top, mHelpBounds.Width, mHelpBounds.Height)
          If lHelpBounds.Contains(lScreenLocation) Then
            lHelpBounds = New Rectangle
            mToolTipParent.OnHelpClick(New ToolTipEventArgs(mCtrlAttachedOn))
            Exit Sub
          End If
        End With
      End If

      'Check to see if the message type is clicked
      If mToolTipParent.ShowMessageTypeIcon Then
        Dim lIconBounds As Rectangle
        With Me
          lIconBounds = New Rectangle(lBounds.X + mIconBounds.Left, lBounds.Y + mIconBounds.Top, mIconBounds.Width, mIconBounds.Height)
          If lIconBounds.Contains(lScreenLocation) Then
            lIconBounds = New Rectangle
            mToolTipParent.OnMessageTypeClick(New ToolTipClickEventArgs(mCtrlAttachedOn, mToolTipParent.MessageType))
            Exit Sub
          End If
        End With
      End If

      'Then the logo
      If mToolTipParent.ShowLogoImage Then
        Dim lLogoBounds As Rectangle
        With Me
          lLogoBounds = New Rectangle(lBounds.X + mLogoBounds.Left, lBounds.Y + mLogoBounds.Top, mLogoBounds.Width, mLogoBounds.Height)
          If lLogoBounds.Contains(lScreenLocation) Then
            lLogoBounds = New Rectangle
            mToolTipParent.OnLogoClick(New ToolTipEventArgs(mCtrlAttachedOn))
            Exit Sub
          End If
        End With
      End If
      mToolTipParent.OnClick(New ToolTipEventArgs(mCtrlAttachedOn))
    End Sub

    ''' <summary>
    ''' Handles two hover effects. With AnimateOnHover, entering the logo starts the animation and
    ''' leaving it stops it. For the close icon, the highlight or normal image is drawn straight
    ''' onto the window with CreateGraphics on each transition only, tracked by mHoveringOnClose;
    ''' mQuoteCanvas still holds the normal icon, so a full repaint shows that one.
    ''' </summary>
    Private Sub Quote_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
      Dim lScreenLocation As Point
      Dim lBounds As Rectangle
      Dim lControl As Control

      'Get the current mouse location
      lScreenLocation = Control.MousePosition

      lControl = CType(sender, Control)
      lBounds = New Rectangle(lControl.PointToScreen(New Point(0, 0)), lControl.Size)
      'First, logo
      If (mToolTipParent.ShowLogoImage) _
          And (mToolTipParent.LogoAnimateMode = AnimateMode.AnimateOnHover) _
          And Not mToolTipParent.mLogoImage Is Nothing Then
        Dim lLogoBounds As Rectangle
        With Me
          lLogoBounds = New Rectangle(lBounds.X + mLogoBounds.Left, lBounds.Y + mLogoBounds.Top, mLogoBounds.Width, mLogoBounds.Height)
          If lLogoBounds.Contains(lScreenLocation) Then
            If mAnimating = False Then
              ImageAnimator.Animate(mToolTipParent.LogoImage, New EventHandler(AddressOf OnFrameChanged))
              mAnimating = True
              ' Leaving here skips the close-icon check for this move only when the animation has
              ' just started.
              Exit Sub
            End If
          Else
            Me.StopAnimation()
          End If
          lLogoBounds = New Rectangle
        End With
      End If

      'Second, the close button in order to higlight
      Dim lCloseImageAtt As ImageAttributes
      If mToolTipParent.ShowCloseIcon Then
        Dim lMatrixItems()() As Single = { _
                 New Single() {1, 0, 0, 0, 0}, _
                 New Single() {0, 1, 0, 0, 0}, _
                 New Single() {0, 0, 1, 0, 0}, _
                 New Single() {0, 0, 0, CSng(mToolTipParent.mQuoteOpacity / 100), 0}, _
                 New Single() {0, 0, 0, 0, 1}}
        Dim lColorMatrix As New ColorMatrix(lMatrixItems)

        lCloseImageAtt = New ImageAttributes()
        lCloseImageAtt.SetColorMatrix(lColorMatrix)
        Dim lCloseBounds As Rectangle
        With Me
          lCloseBounds = New Rectangle(lBounds.X + mCloseBounds.Left, lBounds.Y + mCloseBounds.Top, mCloseBounds.Width, mCloseBounds.Height)
          If lCloseBounds.Contains(lScreenLocation) Then
            'Higlight by painting new close icon
            If Not mHoveringOnClose Then
              Using lCloseGraph As Graphics = Me.CreateGraphics(), _
                    lCloseImage As Image = mToolTipParent.GetImageFromResource(IMG_CLOSE_HOVER)
                lCloseGraph.DrawImage(lCloseImage, _
                                           mCloseBounds, 0, 0, mCloseBounds.Width, mCloseBounds.Height, _
                                           GraphicsUnit.Pixel, lCloseImageAtt)
              End Using
              mHoveringOnClose = True
              lCloseImageAtt.Dispose()
              Exit Sub
            End If
          ElseIf mHoveringOnClose Then
            'Back to original
            Using lCloseGraph As Graphics = Me.CreateGraphics(), _
                  lCloseImage As Image = mToolTipParent.GetImageFromResource(IMG_CLOSE)
              lCloseGraph.DrawImage(lCloseImage, mCloseBounds, 0, _
                                  0, mCloseBounds.Width, mCloseBounds.Height, GraphicsUnit.Pixel, lCloseImageAtt)
            End Using
            mHoveringOnClose = False

          End If
          lCloseImageAtt.Dispose()
          lCloseImageAtt = Nothing
          lCloseBounds = New Rectangle
        End With
      End If
    End Sub

    ''' <summary>
    ''' Losing focus counts as leaving only when the parent form is not the active form;
    ''' OnControlLostFocus then decides from the mouse position whether to close.
    ''' </summary>
    Private Sub Quote_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.LostFocus
      Dim lParentForm As Form
      If Not mToolTipParent Is Nothing Then
        lParentForm = mToolTipParent.mParentForm
        If Not lParentForm Is Nothing Then
          If Form.ActiveForm IsNot lParentForm Then
            mToolTipParent.OnControlLostFocus(lParentForm, New EventArgs())
          End If
        End If
      End If
    End Sub

#End Region
  End Class

#End Region

#Region "Variables"
  'private variable for quote and also temporary holder for quote
  Private mQuote As Quote
  'this is to collect the parent control up to Form Level,
  Private mParentControlColl As ArrayList
  ''' <summary>
  ''' Controls whose MouseHover and MouseMove are hooked. OnMouseHover shows the balloon only for
  ''' controls in this list, and DisposeClass unhooks all of them.
  ''' </summary>
  Private mControlEventHandlers As ArrayList
  ''' <summary>
  ''' Child controls of the shown panel whose LostFocus is hooked; Close unhooks them and empties
  ''' the list.
  ''' </summary>
  Private mPanelChildColl As ArrayList
  ''' <summary>
  ''' Maps each extended Control to its ToolTipProperties; EnsureExists creates entries on first
  ''' use, including from the getters.
  ''' </summary>
  Private mToolTipPropertiesColl As Hashtable

  'Default images
  Private mBackImage As Image
  Private mLogoImage As Image
  Private mCloseImage As Image
  Private mHelpImage As Image
  Private mIconImage As Image

  'Other variables that are not shared
  Private mTimerTick As Integer
  ''' <summary>
  ''' Balloon opacity as a percentage; ShowQuote turns it into an alpha with CInt(value / 100 *
  ''' 255), so 100 gives 255.
  ''' </summary>
  Private mQuoteOpacity As Integer
  ''' <summary>
  ''' True after showing for a control, False after showing at a bare screen point or after Close.
  ''' </summary>
  Private mAnchorToControl As Boolean
  ''' <summary>
  ''' Screen position of the active control's origin at the last show or move; OnParentControlMove
  ''' compares against it to get the shift.
  ''' </summary>
  Private mActiveControlLocation As Point
#End Region

#Region "Tooltip Appearance related properties"
  'Assign this properties to current quote object only as reference
  ''Properties
  Private mAutoClose As Boolean
  Private mAutoHide As Boolean

  ''Images
  Private mBackImageMode As BackImageMode
  Private mBackImageOpacity As Integer
  Private mBackImageAlign As ContentAlignment

  ''Main Tooltip Properties
  Private mBackColor1 As Color
  Private mBackColor2 As Color
  Private mBackColorStyle As BackColorStyle
  Private mStemPosition As StemPosition
  Private mStemWidth As Single
  Private mStemToEdge As Single
  Private mStemLength As Single
  Private mContentBorderGap As Single
  Private mContentAngle As Single
  ''' <summary>
  ''' Orientation asked for through StemOrientation. Each show starts from it, while
  ''' Quote.Orientation may hold the side chosen the last time.
  ''' </summary>
  Private mPreferredOrientation As StemOrientationType

  ''Content
  Private mTitle As String
  Private mMessageType As MessageTypeIcon
  Private mShowHeader As Boolean
  Private mShowMessageTypeIcon As Boolean
  Private mShowHelpIcon As Boolean
  Private mShowCloseIcon As Boolean
  Private mShowLogoImage As Boolean
  Private mLogoAlign As Alignment
  Private mPanelAlign As Alignment
  Private mLogoOpacity As Integer
  Private mLogoAnimateMode As AnimateMode
  Private mShowPanelContent As Boolean
  Private mShowAlways As Boolean

  Private mFocusOnShow As Boolean

#End Region

#Region "Windows Form Designer supported code"
  Private components As System.ComponentModel.IContainer
#End Region

#Region "Constructor & Destructor"

  ''' <summary>
  ''' Designer constructor: registers the component with the container so it is disposed together
  ''' with the form.
  ''' </summary>
  Public Sub New(ByVal Container As System.ComponentModel.IContainer)
    MyClass.New()
    Container.Add(Me)
  End Sub

  Public Sub New()
    MyBase.New()

    'This call is required by the designer.
    InitializeComponent()

    'Add any initialization after the InitializeComponent() call.
    InitiliaseClass()

  End Sub

  ''' <summary>
  ''' DisposeClass runs only while mQuote is set; DisposeClass clears it, so a second dispose skips
  ''' the cleanup.
  ''' </summary>
  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
      If Not mQuote Is Nothing Then DisposeClass()
    End If
    MyBase.Dispose(disposing)
  End Sub

#End Region

#Region "Component Designer generated code"
  'NOTE: The following procedure is required by the component Designer
  'It can be modified using the Component Designer.  Do not modify it
  'using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
  End Sub
#End Region

#Region "Extender Provider Implementation"

  ''' <summary>
  ''' Every Control gets the three ToolTip properties.
  ''' </summary>
  Private Function CanExtend(ByVal extendee As Object) As Boolean Implements _
      System.ComponentModel.IExtenderProvider.CanExtend
    If TypeOf extendee Is Control Then Return True
    Return False
  End Function

#End Region

#Region "Main Functions"

  ''' <summary>
  ''' A control seen for the first time gets an empty entry and Nothing back, without the fresh
  ''' entry being read.
  ''' </summary>
  Public Function GetToolTipPanel(ByVal ctrl As Control) As Panel
    Dim lNewCreated As Boolean
    EnsureExists(ctrl, lNewCreated)
    If lNewCreated = False Then
      Return (CType(mToolTipPropertiesColl(ctrl), ToolTipProperties).Panel)
    End If
    Return Nothing
  End Function

  ''' <summary>
  ''' Stores the panel, then hooks the control's mouse events, or unhooks them when Nothing leaves
  ''' the entry empty; AddRemoveHandler ignores requests that would attach twice or detach while
  ''' other values remain.
  ''' </summary>
  Public Sub SetToolTipPanel(ByVal ctrl As Control, ByVal value As Panel)
    Dim lNewCreated As Boolean
    Dim lProperties As ToolTipProperties

    EnsureExists(ctrl, lNewCreated)
    lProperties = CType(mToolTipPropertiesColl(ctrl), ToolTipProperties)
    lProperties.Panel = value

    If value Is Nothing Then
      AddRemoveHandler(ctrl, False, lProperties)
    Else
      AddRemoveHandler(ctrl, True, lProperties)
    End If
  End Sub

  ''' <summary>
  ''' Returns an empty string for a control seen for the first time, after creating its entry.
  ''' </summary>
  Public Function GetToolTipTitle(ByVal ctrl As Control) As String
    Dim lNewCreated As Boolean
    EnsureExists(ctrl, lNewCreated)
    If lNewCreated = False Then
      Return (CType(mToolTipPropertiesColl(ctrl), ToolTipProperties).Title)
    End If
    Return ""
  End Function

  ''' <summary>
  ''' Same flow as SetToolTipPanel for the title; an empty string asks to detach, which happens only
  ''' if the entry is then empty.
  ''' </summary>
  Public Sub SetToolTipTitle(ByVal ctrl As Control, ByVal value As String)
    Dim lNewCreated As Boolean
    Dim lProperties As ToolTipProperties


    EnsureExists(ctrl, lNewCreated)
    lProperties = CType(mToolTipPropertiesColl(ctrl), ToolTipProperties)
    lProperties.Title = value
    If value = "" Then
      AddRemoveHandler(ctrl, False, lProperties)
    Else
      AddRemoveHandler(ctrl, True, lProperties)
    End If
  End Sub

  Public Function GetToolTipText(ByVal ctrl As Control) As String
    Dim lNewCreated As Boolean
    EnsureExists(ctrl, lNewCreated)
    If lNewCreated = False Then
      Return (CType(mToolTipPropertiesColl(ctrl), ToolTipProperties).Text)
    End If
    Return ""
  End Function

  ''' <summary>
  ''' Same flow as SetToolTipTitle for the body text.
  ''' </summary>
  Public Sub SetToolTipText(ByVal ctrl As Control, ByVal value As String)
    Dim lNewCreated As Boolean
    Dim lProperties As ToolTipProperties


    EnsureExists(ctrl, lNewCreated)
    lProperties = CType(mToolTipPropertiesColl(ctrl), ToolTipProperties)
    lProperties.Text = value
    If value = "" Then
      AddRemoveHandler(ctrl, False, lProperties)
    Else
      AddRemoveHandler(ctrl, True, lProperties)
    End If
  End Sub

  ''' <summary>
  ''' Adds an empty entry for an unseen control and reports through newcreated whether it did, so
  ''' getters can return defaults directly.
  ''' </summary>
  Private Sub EnsureExists(ByVal ctrl As Control, ByRef newcreated As Boolean)
    If mToolTipPropertiesColl.Contains(ctrl) = False Then
      Dim lProperties As New ToolTipProperties()
      mToolTipPropertiesColl.Item(ctrl) = lProperties
      newcreated = True
    Else
      newcreated = False
    End If
  End Sub

  ''' <summary>
  ''' EventHandlerAttached makes this idempotent: it attaches only when not yet attached and the
  ''' entry holds some value, and detaches only when attached and IsEmpty reports the entry empty.
  ''' Clearing Text while IsEmpty still reports a Title or Panel therefore keeps the handlers.
  ''' </summary>
  Private Sub AddRemoveHandler(ByVal ctrl As Control, ByVal attachHandler As Boolean, ByVal props As ToolTipProperties)

    If attachHandler AndAlso Not props.EventHandlerAttached AndAlso Not props.IsEmpty() Then
      AddHandler ctrl.MouseHover, AddressOf OnMouseHover
      AddHandler ctrl.MouseMove, AddressOf OnMouseMove
      mControlEventHandlers.Add(ctrl)
      props.EventHandlerAttached = True
    ElseIf Not attachHandler AndAlso props.EventHandlerAttached AndAlso props.IsEmpty() Then
      RemoveHandler ctrl.MouseHover, AddressOf OnMouseHover
      RemoveHandler ctrl.MouseMove, AddressOf OnMouseMove
      mControlEventHandlers.Remove(ctrl)
      props.EventHandlerAttached = False
    End If

  End Sub


#End Region
#Region "Public Properties"
  ''' <summary>
  ''' Written by Quote.LoadIconImage, which disposes the previous image first.
  ''' </summary>
  Protected Property IconImage() As Image
    Get
      Return mIconImage
    End Get
    Set(ByVal value As Image)
      mIconImage = value
    End Set
  End Property

  Protected ReadOnly Property HelpImage() As Image
    Get
      Return mHelpImage
    End Get
  End Property

  Protected ReadOnly Property CloseImage() As Image
    Get
      Return mCloseImage
    End Get
  End Property

  ''' <summary>
  ''' Size of the popup window, or 0x0 when no Quote exists; DrawQuote changes it on each show.
  ''' </summary>
  <Browsable(False), TypeConverter(GetType(System.Drawing.SizeConverter))> _
  Public ReadOnly Property Size() As System.Drawing.Size
    Get
      If mQuote IsNot Nothing Then Return mQuote.Size
      Dim s As New Size(0, 0)
      Return s
    End Get
  End Property

  ''' <summary>
  ''' Screen position of the popup; setting it moves a shown balloon without recomputing the
  ''' orientation.
  ''' </summary>
  <Browsable(False), TypeConverter(GetType(System.Drawing.PointConverter))> _
  Public Property Location() As System.Drawing.Point
    Get
      If mQuote IsNot Nothing Then Return mQuote.Location
      Dim s As New Point(0, 0)
      Return s
    End Get
    Set(ByVal value As System.Drawing.Point)
      If mQuote IsNot Nothing Then mQuote.Location = value
    End Set
  End Property


  <DefaultValue(True), Description("Determines if ToolTip will close when both the parent Form and Tooltip lost focus.")> _
  Public Property AutoHide() As Boolean
    Get
      Return mAutoHide
    End Get
    Set(ByVal value As Boolean)
      mAutoHide = value
    End Set
  End Property

  <DefaultValue(GetType(ContentAlignment), "MiddleCenter"), Description("Determines the content alignment of back image.")> _
  Public Property BackImageAlign() As ContentAlignment
    Get
      Return mBackImageAlign
    End Get
    Set(ByVal value As ContentAlignment)
      mBackImageAlign = value
    End Set
  End Property

  <DefaultValue(False), Description("Determines if ToolTip receives Focus when is shown.")> _
  Public Property FocusOnShow() As Boolean
    Get
      Return mFocusOnShow
    End Get
    Set(ByVal value As Boolean)
      mFocusOnShow = value
    End Set
  End Property

  <DefaultValue(False), Description("Determines if ToolTip stays visible until it is closed manually.")> _
  Public Property ShowAlways() As Boolean
    Get
      Return mShowAlways
    End Get
    Set(ByVal value As Boolean)
      mShowAlways = value
    End Set
  End Property

  <DefaultValue(GetType(Alignment), "Center"), Description("Determines the panel alignment.")> _
  Public Property PanelContentAlign() As Alignment
    Get
      Return Me.mPanelAlign
    End Get
    Set(ByVal value As Alignment)
      mPanelAlign = value
    End Set
  End Property

  <DefaultValue(True), Description("Determines whether to show panel or not.")> _
  Public Property ShowPanelContent() As Boolean
    Get
      Return mShowPanelContent
    End Get
    Set(ByVal value As Boolean)
      mShowPanelContent = value
    End Set
  End Property

  ''' <summary>
  ''' Clamped to 0..100, so 150 is stored as 100; DrawBackImage multiplies it with the draw alpha.
  ''' </summary>
  <DefaultValue(GetType(Integer), "100"), Description("Determines the opacity level of back image.")> _
  Public Property BackImageOpacity() As Integer
    Get
      Return mBackImageOpacity
    End Get
    Set(ByVal value As Integer)
      If value < 0 Then value = 0
      If value > 100 Then value = 100
      mBackImageOpacity = value
    End Set
  End Property

  <DefaultValue(GetType(AnimateMode), "AnimateOnHover"), Description("Determines the logo animation mode.")> _
  Public Property LogoAnimateMode() As AnimateMode
    Get
      Return mLogoAnimateMode
    End Get
    Set(ByVal value As AnimateMode)
      mLogoAnimateMode = value
    End Set
  End Property


  <DefaultValue(GetType(BackImageMode), "Normal"), Description("Determines the back image mode.")> _
  Public Property BackImageMode() As BackImageMode
    Get
      Return mBackImageMode
    End Get
    Set(ByVal value As BackImageMode)
      mBackImageMode = value
    End Set
  End Property

  <DefaultValue(GetType(Boolean), "True"), Description("Determines if clicking on Close button in ToolTip will close the ToolTip.")> _
  Public Property AutoClose() As Boolean
    Get
      Return Me.mAutoClose
    End Get
    Set(ByVal value As Boolean)
      mAutoClose = value
    End Set
  End Property


  ''' <summary>
  ''' Clamped to 0..100; DrawLogoImage divides it by 100 for the logo's alpha.
  ''' </summary>
  <DefaultValue(GetType(Integer), "100"), Description("Determines the opacity level of logo image")> _
  Public Property LogoOpacity() As Integer
    Get
      Return mLogoOpacity
    End Get
    Set(ByVal value As Integer)
      If value < 0 Then value = 0
      If value > 100 Then value = 100
      mLogoOpacity = value
    End Set
  End Property

  ''' <summary>
  ''' DisposeClass disposes the image assigned here, as it does LogoImage.
  ''' </summary>
  <DefaultValue(GetType(Image), "Nothing"), Description("Specifies the back image to appear in ToolTip")> _
  Public Property BackImage() As Image
    Get
      Return mBackImage
    End Get
    Set(ByVal value As Image)
      Me.mBackImage = value
    End Set
  End Property

  <DefaultValue(GetType(Alignment), "Center"), Description("Specifies the logo alignment.")> _
  Public Property LogoAlign() As Alignment
    Get
      Return mLogoAlign
    End Get
    Set(ByVal value As Alignment)
      Me.mLogoAlign = value
    End Set
  End Property

  <DefaultValue(GetType(Boolean), "True"), Description("Determines if Logo image will show in ToolTip")> _
  Public Property ShowLogoImage() As Boolean
    Get
      Return Me.mShowLogoImage
    End Get
    Set(ByVal value As Boolean)
      mShowLogoImage = value
    End Set
  End Property

  ''' <summary>
  ''' Also read by the animation code; DisposeClass stops the animation and then disposes this
  ''' image.
  ''' </summary>
  <DefaultValue(GetType(Image), "Nothing"), Description("Specifies the logo image to appear in ToolTip")> _
  Public Property LogoImage() As Image
    Get
      Return Me.mLogoImage
    End Get
    Set(ByVal value As Image)
      mLogoImage = value
    End Set
  End Property

  <DefaultValue(GetType(MessageTypeIcon), "Information"), Description("Determines the message type.")> _
  Public Property MessageType() As MessageTypeIcon
    Get
      Return Me.mMessageType
    End Get
    Set(ByVal value As MessageTypeIcon)
      mMessageType = value
    End Set
  End Property

  <DefaultValue(GetType(Boolean), "True"), Description("Determines whether message type icon is to be displayed or not")> _
  Public Property ShowMessageTypeIcon() As Boolean
    Get
      Return Me.mShowMessageTypeIcon
    End Get
    Set(ByVal value As Boolean)
      mShowMessageTypeIcon = value
    End Set
  End Property

  <DefaultValue(GetType(Boolean), "True"), Description("Determines whether help icon is to be displayed or not")> _
  Public Property ShowHelpIcon() As Boolean
    Get
      Return Me.mShowHelpIcon
    End Get
    Set(ByVal value As Boolean)
      mShowHelpIcon = value
    End Set
  End Property

  <DefaultValue(GetType(Boolean), "True"), Description("Determines whether close icon is to be displayed or not")> _
  Public Property ShowCloseIcon() As Boolean
    Get
      Return Me.mShowCloseIcon
    End Get
    Set(ByVal value As Boolean)
      mShowCloseIcon = value
    End Set
  End Property

  <DefaultValue(GetType(Boolean), "True"), Description("Determines whether message type icon, help icon, close icon and title are to be displayed or not")> _
  Public Property ShowHeader() As Boolean
    Get
      Return Me.mShowHeader
    End Get
    Set(ByVal value As Boolean)
      mShowHeader = value
    End Set
  End Property

  ''' <summary>
  ''' Fallback title that ShowQuote uses when the per-control title is empty.
  ''' </summary>
  <DefaultValue(GetType(String), ""), Description("Determines the generic title to appear in most of ToolTip except if overwritten by ToolTipTitle property in each control.")> _
  Public Property Title() As String
    Get
      Return mTitle
    End Get
    Set(ByVal value As String)
      Me.mTitle = value
    End Set
  End Property

  ''' <summary>
  ''' The setter stores the preferred side used by each show; the getter reads Quote.Orientation,
  ''' which after a show can be the side chosen to stay on screen.
  ''' </summary>
  <DefaultValue(GetType(StemOrientationType), "TopLeft"), Description("Specifies the stem orientation")> _
  Public Property StemOrientation() As StemOrientationType
    Get
      Return Me.mQuote.Orientation
    End Get
    Set(ByVal value As StemOrientationType)
      mPreferredOrientation = value
      mQuote.Orientation = value
    End Set
  End Property

  ''' <summary>
  ''' Stored on the Quote control itself and used for the fill only with the Solid BackColorStyle.
  ''' </summary>
  <DefaultValue(GetType(Color), "Info"), Description("Specifies the solid back color.")> _
  Public Property BackColor() As Color
    Get
      Return Me.mQuote.BackColor
    End Get
    Set(ByVal value As Color)
      Me.mQuote.BackColor = value
    End Set
  End Property

  ''' <summary>
  ''' Stored on the Quote control; the title and body text brushes take it with the current alpha.
  ''' </summary>
  <DefaultValue(GetType(Color), "InfoText"), Description("Specifies the text color, typically it is the color of Title.")> _
  Public Property ForeColor() As Color
    Get
      Return Me.mQuote.ForeColor
    End Get
    Set(ByVal value As Color)
      Me.mQuote.ForeColor = value
    End Set
  End Property

  ''' <summary>
  ''' Distance from each corner at which the rounded curve begins; 12 starts it 12 px before the
  ''' corner on each edge.
  ''' </summary>
  <DefaultValue(GetType(Single), "12.0"), Description("Specifies the roundness of tooltip")> _
  Public Property TooltipRoundness() As Single
    Get
      Return Me.mContentAngle
    End Get
    Set(ByVal value As Single)
      mContentAngle = value
    End Set
  End Property

  <DefaultValue(GetType(Single), "14.0"), Description("Specifies the width of stem.")> _
  Public Property StemWidth() As Single
    Get
      Return Me.mStemWidth
    End Get
    Set(ByVal value As Single)
      mStemWidth = value
    End Set
  End Property

  ''' <summary>
  ''' Also used by RearrangeOrientation to offset the window so the stem tip, not the corner, lands
  ''' on the target point.
  ''' </summary>
  <DefaultValue(GetType(Single), "16.0"), Description("Specifies the distance from the edge to the stem.")> _
  Public Property StemToEdge() As Single
    Get
      Return Me.mStemToEdge
    End Get
    Set(ByVal value As Single)
      mStemToEdge = value
    End Set
  End Property

  <DefaultValue(GetType(Single), "16.0"), Description("Specifies the stem length")> _
  Public Property StemLength() As Single
    Get
      Return Me.mStemLength
    End Get
    Set(ByVal value As Single)
      mStemLength = value
    End Set
  End Property

  ''' <summary>
  ''' Added on all four sides in MeasureContent and used as the inset for header, text, panel, logo
  ''' and back image.
  ''' </summary>
  <DefaultValue(GetType(Single), "6.0"), Description("Specifies the gap between tooltip border and content(text and panel).")> _
  Public Property ContentMargin() As Single
    Get
      Return Me.mContentBorderGap
    End Get
    Set(ByVal value As Single)
      mContentBorderGap = value
    End Set
  End Property

  ''' <summary>
  ''' Chooses the point the stem tip targets: the mouse, the centre of the control, or the location
  ''' given to Show.
  ''' </summary>
  <DefaultValue(GetType(StemPosition), "MousePosition"), Description("Determines the stem position.")> _
  Public Property StemPosition() As StemPosition
    Get
      Return mStemPosition
    End Get
    Set(ByVal value As StemPosition)
      mStemPosition = value
    End Set
  End Property

  <DefaultValue(GetType(BackColorStyle), "GradientVertical"), Description("Specifies the back color style.")> _
  Public Property BackColorStyle() As BackColorStyle
    Get
      Return Me.mBackColorStyle
    End Get
    Set(ByVal value As BackColorStyle)
      mBackColorStyle = value
    End Set
  End Property

  <DefaultValue(GetType(Color), "White"), Description("Specifies the first color to form the gradient look")> _
  Public Property BackColor1() As Color
    Get
      Return Me.mBackColor1
    End Get
    Set(ByVal value As Color)
      mBackColor1 = value
    End Set
  End Property

  <DefaultValue(GetType(Color), "LightSkyBlue"), Description("Specifies the second color to form the gradient look")> _
  Public Property BackColor2() As Color
    Get
      Return Me.mBackColor2
    End Get
    Set(ByVal value As Color)
      mBackColor2 = value
    End Set
  End Property

#End Region

#Region "Auto Close"
  ''' <summary>
  ''' Sets the defaults the attributes advertise and creates the Quote, passing this instance so it
  ''' can read the settings. The close, help and information images are loaded from resources here
  ''' and later disposed by DisposeClass.
  ''' </summary>
  Private Sub InitiliaseClass()

    mToolTipPropertiesColl = New Hashtable
    mControlEventHandlers = New ArrayList
    mParentControlColl = New ArrayList
    mPanelChildColl = New ArrayList
    mQuote = New ToolTipExt.Quote(Me)
    mVisibleTimer = New Timer
    mVisibleTimer.Interval = 50
    mQuoteOpacity = 100
    mTimerTick = 0
    mActiveControl = Nothing
    mStemPosition = VelveVik.StemPosition.MousePosition
    mTitle = ""
    mStemWidth = DEFAULT_STEM_WIDTH
    mStemToEdge = DEFAULT_STEM_TO_EDGE
    mContentAngle = DEFAULT_CONTENT_ANGLE
    mPreferredOrientation = StemOrientationType.TopLeft
    mAutoClose = True
    mAutoHide = True
    mBackImageMode = VelveVik.BackImageMode.Normal
    mBackImageAlign = ContentAlignment.MiddleCenter
    mBackColor1 = Color.White
    mBackColor2 = Color.LightSkyBlue
    mBackColorStyle = VelveVik.BackColorStyle.GradientVertical
    mContentBorderGap = CONTENT_BORDER_GAP
    mStemLength = DEFAULT_STEM_LENGTH
    mShowHeader = True
    mShowMessageTypeIcon = True
    mMessageType = MessageTypeIcon.Information
    mShowHelpIcon = True
    mShowCloseIcon = True
    mShowLogoImage = True
    mCloseImage = GetImageFromResource(IMG_CLOSE)
    mHelpImage = GetImageFromResource(IMG_HELP)
    mIconImage = GetImageFromResource(IMG_INFORMATION)
    mBackImage = Nothing
    mPanelAlign = Alignment.Center
    mLogoAlign = Alignment.Center
    mLogoOpacity = 100
    mBackImageOpacity = 100
    mLogoImage = Nothing
    mLogoAnimateMode = AnimateMode.AnimateOnHover
    mShowPanelContent = True
    mShowAlways = False
    mParentForm = Nothing
    mAnchorToControl = True

  End Sub

  ''' <summary>
  ''' Unhooks the hover handlers from each tracked control, drops the collections and stops the
  ''' timer. StopAnimation runs before LogoImage is disposed because it still reads that image; all
  ''' images are then disposed, including LogoImage and BackImage supplied by the caller, and the
  ''' Quote is disposed last.
  ''' </summary>
  Private Sub DisposeClass()
    Dim ctr As Control

    For i As Integer = 0 To mControlEventHandlers.Count - 1
      ctr = CType(mControlEventHandlers(i), Control)
      RemoveHandler ctr.MouseHover, AddressOf OnMouseHover
      RemoveHandler ctr.MouseMove, AddressOf OnMouseMove
    Next

    mControlEventHandlers.Clear()
    mControlEventHandlers = Nothing

    mParentControlColl.Clear()
    mParentControlColl = Nothing
    mPanelChildColl.Clear()
    mPanelChildColl = Nothing
    mParentForm = Nothing

    mActiveControl = Nothing
    mToolTipPropertiesColl.Clear()
    mToolTipPropertiesColl = Nothing

    mVisibleTimer.Stop()
    mVisibleTimer = Nothing

    mQuote.StopAnimation()
    If mLogoImage IsNot Nothing Then
      mLogoImage.Dispose()
      mLogoImage = Nothing
    End If

    If mCloseImage IsNot Nothing Then
      mCloseImage.Dispose()
      mCloseImage = Nothing
    End If

    If mIconImage IsNot Nothing Then
      mIconImage.Dispose()
      mIconImage = Nothing
    End If

    If mHelpImage IsNot Nothing Then
      mHelpImage.Dispose()
      mHelpImage = Nothing
    End If

    If mBackImage IsNot Nothing Then
      mBackImage.Dispose()
      mBackImage = Nothing
    End If

    If mParentForm IsNot Nothing Then
      mParentForm = Nothing
    End If

    mQuote.Dispose()
    mQuote = Nothing

  End Sub

  ''' <summary>
  ''' Any movement over a hooked control resets the countdown, so the timer closes the balloon only
  ''' once the mouse rests on the control for TICK_COUNT_ACTION ticks.
  ''' </summary>
  Private Sub OnMouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
    mTimerTick = 0
  End Sub

  ''' <summary>
  ''' Shows the balloon for the hovered control only if none is visible and the control is still
  ''' hooked, using its stored text, title and panel.
  ''' </summary>
  Private Sub OnMouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim lControl As Control
    lControl = CType(sender, Control)
    If Not mQuote.Visible AndAlso mControlEventHandlers.Contains(lControl) Then
      With CType(mToolTipPropertiesColl(lControl), ToolTipProperties)
        Show(lControl, .Text, .Title, .Panel)
      End With
    End If
    lControl = Nothing
  End Sub

  ''' <summary>
  ''' Reached from the parent form's Deactivate, from LostFocus on panel children and from
  ''' Quote_LostFocus. With AutoHide on and the balloon shown, it closes only if the mouse is
  ''' outside the balloon and outside the parent form, or just outside the balloon when there is no
  ''' parent form.
  ''' </summary>
  Private Sub OnControlLostFocus(ByVal sender As Object, ByVal e As EventArgs)
    Dim lForm As Form

    If mAutoHide AndAlso IsShown() Then
      'If not mouse over the active quote 
      If Not mQuote.Bounds.Contains(Control.MousePosition) Then
        'If not mouse over the parent form 
        If Not mParentForm Is Nothing Then
          lForm = mParentForm
          If Not lForm.Bounds.Contains(Control.MousePosition) Then
            Me.Close()
          End If
        Else
          Me.Close()
        End If
      End If
    End If

  End Sub

  ''' <summary>
  ''' Hooked on the active control and each of its ancestors, so a move of any of them triggers it;
  ''' the balloon shifts by the change in the active control's screen origin. Example: the origin
  ''' moves from (100,200) to (130,190), so the balloon moves by (30,-10).
  ''' </summary>
  Private Sub OnParentControlMove(ByVal sender As Object, ByVal e As EventArgs)
    Dim lActiveControl As Control
    Dim lCurrentLocation As Point
    Dim lMovementAmount As Point
    Dim lExtensionSize As Point

    If Me.IsShown Then
      lActiveControl = mActiveControl

      'get the current location
      lCurrentLocation = lActiveControl.PointToScreen(New Point(0, 0))

      'Calculate the movement of the control
      lExtensionSize = New Point(lCurrentLocation.X - mActiveControlLocation.X, _
                                  lCurrentLocation.Y - mActiveControlLocation.Y)
      'get the movement amount
      lMovementAmount = lExtensionSize
      'and then move the tooltip
      mQuote.Location = New Point(mQuote.Location.X + lMovementAmount.X, _
                                      mQuote.Location.Y + lMovementAmount.Y)
      'and finally update the active control location
      mActiveControlLocation = lCurrentLocation
    End If

  End Sub

#End Region

#Region "Timer Event"
  ''' <summary>
  ''' Loads an embedded resource named by imageKey relative to the ToolTipExt type; callers in this
  ''' class keep or dispose the result as their own.
  ''' </summary>
  Protected Function GetImageFromResource(ByVal imageKey As String) As Image
    Return Drawing.ToolboxBitmapAttribute.GetImageFromResource(GetType(ToolTipExt), imageKey, False)
  End Function

  ''' <summary>
  ''' With ShowAlways set, the timer never closes the balloon. Otherwise a mouse over the balloon
  ''' resets the count, a mouse over the active control counts up and closes after TICK_COUNT_ACTION
  ''' ticks, and anywhere else, including when there is no active control, it closes on this tick.
  ''' </summary>
  Private Sub mVisibleTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles mVisibleTimer.Tick
    ' Screen coordinates
    'have to cater the autoclose property , as if false, will keep on show.
    If mShowAlways Then Exit Sub

    Dim lMouseLocation As Point
    Dim lOverControl As Boolean
    Dim lMoveToWait As Boolean
    Dim lBounds As Rectangle
    'Get the current mouse location
    lMouseLocation = Control.MousePosition
    lOverControl = False
    lMoveToWait = False
    lBounds = New Rectangle(mQuote.Location, mQuote.Size)
    '------------------------------------
    'is mouse over the ToolTip?
    '------------------------------------
    If lBounds.Contains(lMouseLocation) Then lOverControl = True

    lBounds = New Rectangle
    If mActiveControl Is Nothing Then
      lMoveToWait = False
    Else
      lBounds = New Rectangle(mActiveControl.PointToScreen(New Point(0, 0)), mActiveControl.Size)
      'is mouse over the activated control?
      If lBounds.Contains(lMouseLocation) Then
        lMoveToWait = True
      End If
      lBounds = New Rectangle
    End If

    If lOverControl Then
      'reset timer tick
      mTimerTick = 0
    ElseIf lMoveToWait Then
      If mTimerTick < ToolTipExt.TICK_COUNT_ACTION Then
        mTimerTick += 1
      Else
        Me.Close()
      End If
    Else
      Me.Close()
    End If

  End Sub

#End Region

#Region "Public control functions"

  ''' <summary>
  ''' Uses the generic Title and an offset of 0,0 from the control's origin.
  ''' </summary>
  Public Sub Show(ByVal ctrl As Control, ByVal toolTipText As String, ByVal panel As Panel)
    Me.Show(ctrl, toolTipText, mTitle, panel)
  End Sub

  Public Sub Show(ByVal ctrl As Control, ByVal toolTipText As String, ByVal toolTipTitle As String, ByVal panel As Panel)
    Me.Show(ctrl, New Point(0, 0), toolTipText, toolTipTitle, panel)
  End Sub

  ''' <summary>
  ''' location is an offset from ctrl's top-left in screen terms, or an absolute screen point when
  ''' ctrl is Nothing. It steers the stem only when StemPosition is UserDefined: a control origin of
  ''' (300,400) with offset (10,5) gives (310,405).
  ''' </summary>
  Public Sub Show(ByVal ctrl As Control, ByVal location As Point, ByVal toolTipText As String, ByVal toolTipTitle As String, ByVal panel As Panel)

    If ctrl IsNot Nothing Then
      With ctrl
        Dim lPoint As Point = ctrl.PointToScreen(New Point(0, 0))
        mQuote.UserDisplayLocation = New Point(lPoint.X + location.X, lPoint.Y + location.Y)
      End With
      mActiveControl = ctrl

    Else
      'Assign the coordinate
      mQuote.UserDisplayLocation = location
      mActiveControl = Nothing
    End If
    'Show the tooltip
    Me.ShowQuote(toolTipText, toolTipTitle, panel)

  End Sub


  ''' <summary>
  ''' Does nothing while a balloon is visible or when there is neither text nor panel. Content is
  ''' assigned before DrawQuote so measuring sees it. Move, Deactivate and LostFocus hooks are added
  ''' before showing and removed by Close, and the control's origin is recorded after DrawQuote for
  ''' move tracking.
  ''' </summary>
  Private Sub ShowQuote(ByVal tooltipText As String, ByVal tooltipTitle As String, ByVal panel As Panel)
    Dim ctrls As Control
    Dim parentCtrl As Control

    If mQuote.Visible Then Exit Sub
    If tooltipText = "" Then
      If (panel Is Nothing) Then Exit Sub
    End If

    'Setting the content first, so that all the sizes are known and can be used to calculate the borders
    mQuote.ToolTipPanel = Nothing
    ' Clearing first removes the previous panel from the Quote's child controls, since the setter
    ' only adds.
    mQuote.ToolTipPanel = panel
    mQuote.Text = tooltipText
    'Set title normally
    If tooltipTitle = "" Then ' Use generic if empty
      mQuote.Title = mTitle
    Else ' Use it if set
      mQuote.Title = tooltipTitle
    End If

    'Build the collection of observed control
    If Not mActiveControl Is Nothing Then

      'Track the movement of the previous parent control  it causes auto close
      'Handler of the move event
      AddHandler mActiveControl.Move, AddressOf OnParentControlMove
      mParentControlColl.Add(mActiveControl)
      parentCtrl = mActiveControl
      ' Walks the Parent links to the top, hooking Move on each so moving a container or the form
      ' also drags the balloon; parentCtrl ends as the topmost ancestor.
      Do
        ctrls = parentCtrl.Parent
        'ctrls will be  nothing if it is already top most control
        If Not ctrls Is Nothing Then

          mParentControlColl.Add(ctrls)
          'Handler of the move event
          AddHandler ctrls.Move, AddressOf OnParentControlMove
          parentCtrl = ctrls
        End If
      Loop Until ctrls Is Nothing

      'Keep a track record of the parent form to avoid autohide problem
      'Mainly arise from switching of parent forms
      If TypeOf parentCtrl Is Form Then
        mParentForm = CType(parentCtrl, Form)
        AddHandler mParentForm.Deactivate, AddressOf OnControlLostFocus
        ' If another window is active, the parent form is activated so that its Deactivate fires
        ' when the user later switches away.
        If Form.ActiveForm IsNot mParentForm Then
          mParentForm.Activate()
        End If
      End If

      'Track the movement of the panel control (if any) it causes auto close
      If Not panel Is Nothing Then
        ' Hooks LostFocus only on the panel's direct children; nested controls are not visited.
        For lCount As Integer = 0 To panel.Controls.Count - 1
          ctrls = panel.Controls.Item(lCount)
          mPanelChildColl.Add(ctrls)
          AddHandler ctrls.LostFocus, AddressOf OnControlLostFocus
        Next
      End If

      parentCtrl = Nothing
      ctrls = Nothing
      mAnchorToControl = True
    Else
      'The control is defined by minus x,y 
      mAnchorToControl = False

    End If
    ' The preferred orientation, not the last one used, seeds each layout, and the opacity goes in
    ' as an alpha, 100 percent becoming 255.
    mQuote.DrawQuote(mActiveControl, _
                mPreferredOrientation, _
                CInt(mQuoteOpacity / 100 * 255))

    'Getting exact location of control if any
    If Not mActiveControl Is Nothing Then
      mActiveControlLocation = mActiveControl.PointToScreen(New Point(0, 0))
    End If

    mQuote.Show()
    ' Focus is taken only with FocusOnShow; Quote_LostFocus then reacts when it leaves.
    If mFocusOnShow Then mQuote.Focus()
    mVisibleTimer.Enabled = True
    mVisibleTimer.Start()
    Me.OnShown(New ToolTipEventArgs(mActiveControl))
  End Sub

  ''' <summary>
  ''' Unhooks each Move, LostFocus and Deactivate handler that ShowQuote added and resets the
  ''' countdown. The window is hidden and the timer disabled only when it is visible, but Closed is
  ''' raised on each call, carrying the control the balloon was shown for.
  ''' </summary>
  Public Sub Close()
    Dim mCtrls As Control
    For mCount As Integer = 0 To mPanelChildColl.Count - 1
      mCtrls = CType(mPanelChildColl(mCount), Control)
      RemoveHandler mCtrls.LostFocus, AddressOf OnControlLostFocus
    Next
    mPanelChildColl.Clear()

    For mCount As Integer = 0 To mParentControlColl.Count - 1
      mCtrls = CType(mParentControlColl(mCount), Control)
      If Not mCtrls Is Nothing Then
        RemoveHandler mCtrls.Move, AddressOf OnParentControlMove
      End If
    Next
    mParentControlColl.Clear()
    mCtrls = Nothing

    If mParentForm IsNot Nothing Then
      RemoveHandler mParentForm.Deactivate, AddressOf OnControlLostFocus
      mParentForm = Nothing
    End If
    mAnchorToControl = False
    mTimerTick = 0
    Dim lClosedControl As Control = mActiveControl
    If mQuote.Visible Then
      If mLogoAnimateMode = AnimateMode.AnimateAlways OrElse mLogoAnimateMode = AnimateMode.AnimateOnHover Then
        mQuote.StopAnimation()
      End If
      mQuote.Hide()
      mActiveControl = Nothing
      mVisibleTimer.Enabled = False
    End If
    Me.OnClosed(New ToolTipEventArgs(lClosedControl))
  End Sub

  ''' <summary>
  ''' Reports the Quote window's Visible state, which the timer and focus handlers use to decide
  ''' whether to act.
  ''' </summary>
  Public Function IsShown() As Boolean
    Return mQuote.Visible
  End Function

#End Region

#Region "Event referencing"
  Protected Overridable Sub OnShown(ByVal e As ToolTipEventArgs)
    RaiseEvent Shown(Me, e)
  End Sub

  Protected Overridable Sub OnClosed(ByVal e As ToolTipEventArgs)
    RaiseEvent Closed(Me, e)
  End Sub

  ''' <summary>
  ''' Listeners run before the AutoClose close, so they still see the balloon shown and can read its
  ''' state.
  ''' </summary>
  Protected Overridable Sub OnCloseClick(ByVal e As ToolTipEventArgs)
    RaiseEvent CloseIconClick(Me, e)
    If mAutoClose Then Me.Close()
  End Sub

  Protected Overridable Sub OnHelpClick(ByVal e As ToolTipEventArgs)
    RaiseEvent HelpIconClick(Me, e)
  End Sub

  Protected Overridable Sub OnMessageTypeClick(ByVal e As ToolTipClickEventArgs)
    RaiseEvent MessageTypeIconClick(Me, e)
  End Sub

  Protected Overridable Sub OnLogoClick(ByVal e As ToolTipEventArgs)
    RaiseEvent LogoClick(Me, e)
  End Sub

  Protected Overridable Sub OnClick(ByVal e As ToolTipEventArgs)
    RaiseEvent Click(Me, e)
  End Sub

#End Region

End Class
