' Owner-draws classic Windows Forms menus as an extender component. It gives each MenuItem three
' designer properties (DrawMenu, Tag and Image) and keeps their values in a Hashtable keyed by the
' item. The MainDrawMenuHandler and MainMeasureMenuHandler handlers send items whose parent is the
' MainMenu to the top-level routines and all other items to the drop-down routines. Drop-down
' items are painted in layers: background, side bar, focus rectangle, image, text and shortcut.
' Items whose text is "-" are drawn as separators. AttachHandlers turns OwnerDraw on or off and
' adds or removes the handlers when an item's stored DrawMenu flag changes, and every item reads
' the same component-level colours and styles.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Windows.Forms

''' <summary>
''' Each ProvidePropertyAttribute names an extended property that the designer pairs with the
''' Get/Set methods of the same name below, such as GetImage/SetImage and GetTag/SetTag.
''' </summary>
<ToolboxBitmap(GetType(MenuExtender)), ProvidePropertyAttribute("DrawMenu", GetType(System.Windows.Forms.MenuItem)), ProvidePropertyAttribute("Tag", GetType(System.Windows.Forms.MenuItem)), ProvidePropertyAttribute("Image", GetType(System.Windows.Forms.MenuItem))> _
Public Class MenuExtender
    Inherits System.ComponentModel.Component
    Implements System.ComponentModel.IExtenderProvider

    ''' <summary>
    ''' Side bar width in pixels. It is also the x offset, plus 4, at which item text starts when
    ''' the side bar is drawn.
    ''' </summary>
    Private Const SIDEBAR_WIDTH_DEFAULT As Integer = 22
    ''' <summary>
    ''' Lower bound for every drop-down item's width. Separators are first given exactly this width
    ''' by MeasureMenuItem.
    ''' </summary>
    Private Const MIN_MENU_WIDTH_DEFAULT As Integer = 75
    Private Const MIN_MENU_HEIGHT_DEFAULT As Single = 20.6
    ''' <summary>
    ''' Height of a plain separator row. MeasureMenuItem adds 4 more when the separator has a tag
    ''' text.
    ''' </summary>
    Private Const SEP_MENU_HEIGHT_DEFAULT As Integer = 8
    ''' <summary>
    ''' Added to the measured text height to give a text item's row height. DrawMenuItem uses the
    ''' same sum as the row height when it sizes the background and side bar gradients.
    ''' </summary>
    Private Const HEIGHT_PADDING As Integer = 6
    ''' <summary>
    ''' Number of spaces measured between item text and shortcut text. It also sets the shortcut
    ''' shadow's x offset.
    ''' </summary>
    Private Const SHORTCUT_LEFT_PADDING As Integer = 2

    Private mDrawSideBar As Boolean = True
    Private mFontColor As Color = Color.Black
    Private mFontColorOnSelected As Color = Color.Blue
    Private mFocusStyle As MenuDrawStyle = MenuDrawStyle.VerticalGradient
    Private mFocusColor1 As Color = Color.White
    Private mFocusColor2 As Color = Color.SkyBlue
    Private mFocusBorderColor As Color = Color.Silver
    Private mSideBarStyle As MenuDrawStyle = MenuDrawStyle.VerticalGradient
    Private mSideBarColor1 As Color = Color.White
    Private mSideBarColor2 As Color = Color.SteelBlue
    Private mMinimumMenuWidth As Integer = MIN_MENU_WIDTH_DEFAULT
    ''' <summary>
    ''' Maps each registered MenuItem to a boxed PropertiesExtended value. Because the value is a
    ''' structure, every setter reads a copy, changes it and stores it back.
    ''' </summary>
    Private mMenuItems As Hashtable
    Private mMenuBarText As String = ""
    Private mMenuBarTextColor As Color = Color.Cyan
    ''' <summary>
    ''' Set to the right edge of the last top-level item plus 10 pixels whenever that item is drawn
    ''' on a non-MDI form.
    ''' </summary>
    Private mMenuBarLeftOffset As Integer
    Private mBackStyle As MenuDrawStyle = MenuDrawStyle.BackwardDiagonalGradient
    Private mBackColor1 As Color = Color.White
    Private mBackColor2 As Color = Color.LightSkyBlue
    Private mTextShadowOnSelected As Boolean = False
    Private mSeparatorTextColor As Color = Color.MediumSlateBlue
    Private mFullMenuFocus As Boolean = False

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Solid fills with the first colour only; each other value selects the LinearGradientMode of
    ''' the same name, blending the first colour into the second.
    ''' </summary>
    Enum MenuDrawStyle
        Solid
        HorizontalGradient
        VerticalGradient
        BackwardDiagonalGradient
        ForwardDiagonalGradient
    End Enum

    ''' <summary>
    ''' Per-item extended property values. DrawMenu records whether the owner-draw handlers are
    ''' currently attached, as tracked by AttachHandlers.
    ''' </summary>
    Private Structure PropertiesExtended
        Public Image As Image
        Public Tag As String
        Public DrawMenu As Boolean
    End Structure

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        ' Created after InitializeComponent so that CanExtend and the Get/Set methods always find
        ' a map.
        mMenuItems = New Hashtable
    End Sub

    'Component overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The item map is cleared only inside this branch, so it stays filled when no designer
        ' container exists.
        If disposing Then
            If Not (components Is Nothing) Then
                Me.Finalize()
                mMenuItems.Clear()
                mMenuItems = Nothing
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    End Sub

    ''' <summary>
    ''' Only takes effect when the side bar is drawn. Without a side bar the focus always spans the
    ''' whole item.
    ''' </summary>
    <Description("Determines whether the focus covers the side bar or not."), DefaultValue(False)> Public Property FullMenuFocus() As Boolean
        Get
            Return mFullMenuFocus
        End Get
        Set(ByVal Value As Boolean)
            mFullMenuFocus = Value
        End Set
    End Property

    ''' <summary>
    ''' The shadow is a light gray copy of the text drawn one pixel right and one pixel down before
    ''' the real text.
    ''' </summary>
    <Description("Determines whether to draw shadow on text or not when focused."), DefaultValue(False)> Public Property TextShadowOnSelected() As Boolean
        Get
            Return mTextShadowOnSelected
        End Get
        Set(ByVal Value As Boolean)
            mTextShadowOnSelected = Value
        End Set
    End Property

    <Description("Determines the color of the text which appear at separator line."), DefaultValue(GetType(Color), "MediumSlateBlue")> Public Property SeparatorTextColor() As Color
        Get
            Return mSeparatorTextColor
        End Get
        Set(ByVal Value As Color)
            mSeparatorTextColor = Value
        End Set
    End Property

    <Description("Determines the focus border color."), DefaultValue(GetType(Color), "Silver")> Public Property FocusBorderColor() As Color
        Get
            Return mFocusBorderColor
        End Get
        Set(ByVal Value As Color)
            mFocusBorderColor = Value
        End Set
    End Property

    <Description("Determines whether to draw side bar or not."), DefaultValue(True)> Public Property DrawSideBar() As Boolean
        Get
            Return mDrawSideBar
        End Get
        Set(ByVal Value As Boolean)
            mDrawSideBar = Value
        End Set
    End Property

    ''' <summary>
    ''' Read by DrawBackground for every drop-down item.
    ''' </summary>
    <Description("Determines the back style drawing"), DefaultValue(GetType(MenuDrawStyle), "BackwardDiagonalGradient")> Public Property BackStyle() As MenuDrawStyle
        Get
            Return mBackStyle
        End Get
        Set(ByVal Value As MenuDrawStyle)
            mBackStyle = Value
        End Set
    End Property

    <Description("Determines the primary back color."), DefaultValue(GetType(Color), "White")> Public Property BackColor1() As Color
        Get
            BackColor1 = mBackColor1
        End Get
        Set(ByVal Value As Color)
            mBackColor1 = Value
        End Set
    End Property

    <Description("Determines the secondary back color."), DefaultValue(GetType(Color), "LightSkyBlue")> Public Property BackColor2() As Color
        Get
            BackColor2 = mBackColor2
        End Get
        Set(ByVal Value As Color)
            mBackColor2 = Value
        End Set
    End Property

    <Description("Determines the menu bar text color."), DefaultValue(GetType(Color), "Cyan")> Public Property MenuBarTextColor() As Color
        Get
            MenuBarTextColor = mMenuBarTextColor
        End Get
        Set(ByVal Value As Color)
            mMenuBarTextColor = Value
        End Set
    End Property

    ''' <summary>
    ''' An empty string turns the menu bar caption off. Otherwise it is drawn at the right end of
    ''' the form's menu bar, on forms that are neither MDI containers nor MDI children.
    ''' </summary>
    <Description("Specifies the menu bar text."), DefaultValue("")> Public Property MenuBarText() As String
        Get
            MenuBarText = mMenuBarText
        End Get
        Set(ByVal Value As String)
            mMenuBarText = Value
        End Set
    End Property

    <Description("Determines the text color in normal state."), DefaultValue(GetType(Color), "Black")> Public Property FontColor() As Color
        Get
            Return mFontColor
        End Get
        Set(ByVal Value As Color)
            mFontColor = Value
        End Set
    End Property

    <Description("Determines the text color when selected."), DefaultValue(GetType(Color), "Blue")> Public Property FontColorOnSelected() As Color
        Get
            Return mFontColorOnSelected
        End Get
        Set(ByVal Value As Color)
            mFontColorOnSelected = Value
        End Set
    End Property

    ''' <summary>
    ''' Backed by mFocusStyle, which DrawMenuItem uses to build the focus brush.
    ''' </summary>
    <Description("Determines the focus type."), DefaultValue(GetType(MenuDrawStyle), "VerticalGradient")> Public Property FocusType() As MenuDrawStyle
        Get
            Return mFocusStyle
        End Get
        Set(ByVal Value As MenuDrawStyle)
            mFocusStyle = Value
        End Set
    End Property

    <Description("Determines the primary focus color."), DefaultValue(GetType(Color), "White")> Public Property FocusColor1() As Color
        Get
            Return mFocusColor1
        End Get
        Set(ByVal Value As Color)
            mFocusColor1 = Value
        End Set
    End Property

    <Description("Determines the secondary focus color."), DefaultValue(GetType(Color), "SkyBlue")> Public Property FocusColor2() As Color
        Get
            Return mFocusColor2
        End Get
        Set(ByVal Value As Color)
            mFocusColor2 = Value
        End Set
    End Property

    <Description("Determines the side bar drawing style."), DefaultValue(GetType(MenuDrawStyle), "VerticalGradient")> Public Property SideBarStyle() As MenuDrawStyle
        Get
            Return mSideBarStyle
        End Get
        Set(ByVal Value As MenuDrawStyle)
            mSideBarStyle = Value
        End Set
    End Property

#Region "Side Bar Properties"

    <Description("Determines the primary side bar color."), DefaultValue(GetType(Color), "White")> Public Property SideBarColor1() As Color
        Get
            Return mSideBarColor1
        End Get
        Set(ByVal Value As Color)
            mSideBarColor1 = Value
        End Set
    End Property

    <Description("Determines the secondary side bar color."), DefaultValue(GetType(Color), "SteelBlue")> Public Property SideBarColor2() As Color
        Get
            Return mSideBarColor2
        End Get
        Set(ByVal Value As Color)
            mSideBarColor2 = Value
        End Set
    End Property

#End Region

#Region "Drawing Disabled Image"

    ''' <summary>
    ''' Draws a faded copy of an image. The copy is overlaid with GrayText at alpha 210 of 255, and
    ''' whatever colour then sits at the top-left pixel is remapped to fully transparent so the
    ''' background drops out. Because the overlay is uniform, source pixels that share one colour
    ''' end up sharing one blended colour. DrawMenuItem also uses this copy as the drop shadow
    ''' behind focused images.
    ''' </summary>
    Private Sub DrawDisabledImage(ByVal grp As Graphics, ByVal img As Image, ByVal x As Single, ByVal y As Single)

        If Not img Is Nothing Then

            ' The overlay is painted on a copy, so the caller's image is left unchanged.
            Dim bmp As Bitmap = New Bitmap(img)
            Dim g As Graphics = Graphics.FromImage(bmp)
            Dim brush As SolidBrush = New SolidBrush(Color.FromArgb(210, SystemColors.GrayText))
            g.FillRectangle(brush, 0, 0, bmp.Width, bmp.Height)
            brush.Dispose()
            g.Dispose()

            Dim attributes As ImageAttributes = New ImageAttributes()
            Dim map As ColorMap()
            map = New ColorMap(0) {}
            map(0) = New ColorMap()
            ' The top-left pixel is taken to be the background colour. Any other pixel of that
            ' same blended colour becomes transparent as well.
            map(0).OldColor = bmp.GetPixel(0, 0)
            map(0).NewColor = Color.FromArgb(0, 0, 0, 0)
            attributes.SetRemapTable(map)
            ' The destination rectangle uses the source image's own size, so nothing is scaled. x
            ' and y go through CInt, which rounds them to whole pixels.
            grp.DrawImage(bmp, New Rectangle(CInt(x), CInt(y), img.Width, img.Height), 0, 0, img.Width, img.Height, GraphicsUnit.Pixel, attributes)
            attributes.Dispose()
            bmp.Dispose()
            map = Nothing

        End If

    End Sub

#End Region

#Region "Draw Toplevel Menu Item and Separator"

    ''' <summary>
    ''' Paints one item of the main menu bar. On non-MDI forms the caption text is drawn first.
    ''' Enabled items then get a plain fill, plus a raised white tab with an outline and a
    ''' right-side shadow when selected. Disabled items get gray text only.
    ''' </summary>
    Private Sub DrawTopLevelMenu(ByVal sender As Object, ByVal pDrawEventArg As System.Windows.Forms.DrawItemEventArgs)

        Dim g As Graphics = pDrawEventArg.Graphics
        Dim r As Rectangle = pDrawEventArg.Bounds
        Dim brush As New SolidBrush(Color.Black)
        Dim sf As New StringFormat
        sf.HotkeyPrefix = HotkeyPrefix.Show
        Dim menu As MenuItem = CType(sender, MenuItem)
        ' Locates the form that owns the main menu, whose width places the caption and whose MDI
        ' flags decide whether it is drawn.
        Dim frm As Form = menu.GetMainMenu.GetForm

        If Not frm.IsMdiContainer AndAlso Not frm.IsMdiChild Then

            ' The last top-level item has index Count - 1.
            If pDrawEventArg.Index = menu.GetMainMenu.MenuItems.Count - 1 Then
                Me.mMenuBarLeftOffset = r.Right + 10
            End If

            If mMenuBarText.Length > 0 Then
                brush.Color = MenuBarTextColor
                Dim font As New Font(New FontFamily("Comic Sans MS"), 7, FontStyle.Regular)
                Dim size As SizeF = g.MeasureString(mMenuBarText, font)
                Dim shadowBrush As New SolidBrush(Color.DimGray)
                ' The shadow goes one pixel right and down of the coloured text. Both are
                ' right-aligned to the form width minus the measured caption width minus 5 or 6
                ' pixels.
                g.DrawString(mMenuBarText, font, shadowBrush, CType(frm.Width - size.Width - 5, Single), CType(r.Y + 4, Single), sf)
                g.DrawString(mMenuBarText, font, brush, CType(frm.Width - size.Width - 6, Single), CType(r.Y + 3, Single), sf)
                shadowBrush.Dispose()
                font.Dispose()
            End If

        End If

        If menu.Enabled Then

            ' DrawItemState.None is zero, so this test holds for every state. The plain background
            ' and text are always painted, and the selected look is drawn over them.
            If (pDrawEventArg.State And DrawItemState.None) = DrawItemState.None Then

                brush.Color = SystemColors.Control
                g.FillRectangle(brush, r)
                brush.Color = SystemColors.MenuText
                g.DrawString(menu.Text, SystemInformation.MenuFont, brush, CType(r.X + 5, Single), CType(r.Y + 3, Single), sf)

            End If

            If (pDrawEventArg.State And DrawItemState.Selected) = DrawItemState.Selected Then

                ' A layout width of 0 with the hotkey format measures the text as displayed,
                ' underlined access key included, to size the outline.
                Dim size As SizeF = g.MeasureString(menu.Text, SystemInformation.MenuFont, 0, sf)

                brush.Color = SystemColors.ControlDark
                ' Two stacked strips, 5 and 4 pixels wide, form a shadow inside the item's right
                ' edge, starting 6 pixels below the top.
                g.FillRectangle(brush, (r.X + r.Width) - 6, r.Y + 6, 5, (r.Height - 6))
                brush.Color = SystemColors.ControlDarkDark
                g.FillRectangle(brush, (r.X + r.Width) - 6, r.Y + 6, 4, (r.Height - 6))

                'Outline
                Dim pn As New Pen(Color.DarkCyan)
                ' The outline covers the left, top and right sides only, leaving the bottom open
                ' toward the drop-down.
                g.DrawLine(pn, r.X + 2, r.Y + 1, r.X + 2, (r.Y + r.Height) - 2)
                g.DrawLine(pn, r.X + 2, r.Y + 1, r.X + size.Width + 6, r.Y + 1)
                g.DrawLine(pn, r.X + size.Width + 6, r.Y + 1, r.X + size.Width + 6, (r.Y + r.Height) - 2)
                pn.Dispose()

                'Background
                brush.Color = Color.White
                ' The white fill is inset one pixel inside the outline and leaves the shadow strip
                ' at the right visible.
                g.FillRectangle(brush, r.X + 3, r.Y + 2, r.Width - 7, r.Height - 2)

                'Shadow
                g.DrawString(menu.Text, SystemInformation.MenuFont, Brushes.LightGray, CType(r.X + 5, Single), CType(r.Y + 3, Single), sf)

                'Text
                g.DrawString(menu.Text, SystemInformation.MenuFont, SystemBrushes.MenuText, CType(r.X + 4, Single), CType(r.Y + 2, Single), sf)

            End If

        Else
            ' Disabled top-level items draw gray text over whatever is already there, with no
            ' background fill.
            brush.Color = SystemColors.GrayText
            g.DrawString(menu.Text, SystemInformation.MenuFont, brush, CType(r.X + 5, Single), CType(r.Y + 3, Single), sf)
        End If

        frm = Nothing
        menu = Nothing
        g = Nothing
        brush.Dispose()

    End Sub

    ''' <summary>
    ''' Fills the side bar strip of one item. The gradient rectangle spans the whole drop-down (item
    ''' count times row height) from the origin, so each item shows its own slice of one continuous
    ''' gradient. For example, 5 items of row height 19 give a gradient 95 pixels tall.
    ''' </summary>
    Private Sub DrawSideBarRectangle(ByVal graph As Graphics, ByVal mymenuitem As MenuItem, ByVal menubound As System.Drawing.Rectangle, ByVal sideBarWidth As Integer, ByVal maxHeight As Integer)

        ' The half-pixel shift lines the gradient's start up with pixel edges.
        Dim rect As RectangleF = New RectangleF(-0.5, -0.5, sideBarWidth, mymenuitem.Parent.MenuItems.Count * maxHeight)
        Dim brush As Brush
        Select Case mSideBarStyle
            Case MenuDrawStyle.Solid
                brush = New SolidBrush(mSideBarColor1)
            Case MenuDrawStyle.BackwardDiagonalGradient
                brush = New LinearGradientBrush(rect, mSideBarColor1, mSideBarColor2, LinearGradientMode.BackwardDiagonal)
            Case MenuDrawStyle.ForwardDiagonalGradient
                brush = New LinearGradientBrush(rect, mSideBarColor1, mSideBarColor2, LinearGradientMode.ForwardDiagonal)
            Case MenuDrawStyle.HorizontalGradient
                brush = New LinearGradientBrush(rect, mSideBarColor1, mSideBarColor2, LinearGradientMode.Horizontal)
            Case MenuDrawStyle.VerticalGradient
                brush = New LinearGradientBrush(rect, mSideBarColor1, mSideBarColor2, LinearGradientMode.Vertical)
        End Select
        ' Only the side bar's width of this item's bounds is filled, and the rest is left to the
        ' background.
        Dim rectToFill As Rectangle = New Rectangle(menubound.X, menubound.Y, sideBarWidth, menubound.Height)
        graph.FillRectangle(brush, rectToFill)
        brush.Dispose()
        rect = Nothing

    End Sub

    ''' <summary>
    ''' Draws a gray rule 4 pixels below the item's top. With a non-empty tag, the tag text is
    ''' centred between the side bar and the right edge and the rule is split around it. For
    ''' example, width 120, side bar 22 and text width 30 give left = (120 - 22 - 30) / 2 + 22 = 56,
    ''' so the rule runs from 24 to 54 and from 86 to 118.
    ''' </summary>
    Private Sub DrawSeparator(ByVal graph As Graphics, ByVal menubound As System.Drawing.Rectangle, ByVal sideBarWidth As Integer, ByVal mymenuitem As MenuItem)

        Dim top As Single = menubound.Top + 4
        If Me.GetTag(mymenuitem) IsNot Nothing Then
            Dim text As String = Me.GetTag(mymenuitem)
            If text.Length > 0 Then
                Dim font As New Font(New FontFamily(GenericFontFamilies.SansSerif), 7, FontStyle.Regular)
                Dim size As SizeF = graph.MeasureString(text, font)
                Dim left As Single = (menubound.Width - sideBarWidth - size.Width) / 2 + sideBarWidth

                graph.DrawLine(SystemPens.GrayText, sideBarWidth + 2, top, left - 2, top)
                Dim textBrush As New SolidBrush(Me.mSeparatorTextColor)
                ' The text is drawn 2 pixels above the item's top, so its body sits across the
                ' rule at top + 4.
                graph.DrawString(text, font, textBrush, left, menubound.Top - 2)
                textBrush.Dispose()
                font.Dispose()
                graph.DrawLine(SystemPens.GrayText, left + size.Width, top, menubound.Width - 2, top)
            Else
                graph.DrawLine(SystemPens.GrayText, sideBarWidth + 2, top, menubound.Width - 2, top)
            End If
        Else
            graph.DrawLine(SystemPens.GrayText, sideBarWidth + 2, top, menubound.Width - 2, top)
        End If

    End Sub

    ''' <summary>
    ''' Fills one item's bounds with a brush sized to the whole drop-down height. Consecutive items
    ''' therefore join into a single gradient, the same approach DrawSideBarRectangle uses.
    ''' </summary>
    Private Sub DrawBackground(ByVal graph As Graphics, ByVal mymenuitem As MenuItem, ByVal menubound As System.Drawing.Rectangle, ByVal maxHeight As Integer)

        Dim rect As RectangleF = New RectangleF(0, 0, menubound.Width, mymenuitem.Parent.MenuItems.Count * maxHeight)
        Dim brush As Brush
        Select Case mBackStyle
            Case MenuDrawStyle.Solid
                brush = New SolidBrush(mBackColor1)
            Case MenuDrawStyle.BackwardDiagonalGradient
                brush = New LinearGradientBrush(rect, mBackColor1, mBackColor2, LinearGradientMode.BackwardDiagonal)
            Case MenuDrawStyle.ForwardDiagonalGradient
                brush = New LinearGradientBrush(rect, mBackColor1, mBackColor2, LinearGradientMode.ForwardDiagonal)
            Case MenuDrawStyle.HorizontalGradient
                brush = New LinearGradientBrush(rect, mBackColor1, mBackColor2, LinearGradientMode.Horizontal)
            Case MenuDrawStyle.VerticalGradient
                brush = New LinearGradientBrush(rect, mBackColor1, mBackColor2, LinearGradientMode.Vertical)
        End Select
        graph.FillRectangle(brush, menubound)
        brush.Dispose()
        rect = Nothing

    End Sub

    ''' <summary>
    ''' Paints one drop-down item. Background and side bar come first, then either a separator or,
    ''' for text items, one of three states: enabled and focused, enabled, or disabled. Each state
    ''' chooses an image (a check or radio icon when checked, otherwise the Image property), a text
    ''' colour and an offset. The shortcut is drawn last, right-aligned in the same brush as the
    ''' text.
    ''' </summary>
    Private Sub DrawMenuItem(ByVal sender As Object, ByVal pDrawEventArg As System.Windows.Forms.DrawItemEventArgs)

        Dim font As Font = SystemInformation.MenuFont
        Dim g As Graphics = pDrawEventArg.Graphics
        Dim img As Image
        Dim r As Rectangle = pDrawEventArg.Bounds
        Dim menu As MenuItem = DirectCast(sender, MenuItem)
        Dim focused As Boolean = Convert.ToBoolean((pDrawEventArg.State And DrawItemState.Selected))
        Dim sizeSideBar As Integer
        Dim sf As New StringFormat
        sf.HotkeyPrefix = HotkeyPrefix.Show
        Dim brush As SolidBrush

        ' The row height passed to the gradient routines is this sample height plus
        ' HEIGHT_PADDING, matching the text item height set by MeasureMenuItem.
        Dim size As SizeF = g.MeasureString("MyTestString", font)
        Dim fontHeight As Integer = size.Height

        ' Text starts at sizeSideBar + 4, so even without a side bar 18 pixels are kept free for
        ' the check mark or image.
        If Me.mDrawSideBar Then
            sizeSideBar = SIDEBAR_WIDTH_DEFAULT
        Else
            sizeSideBar = 18
        End If

        'Draw the background
        Me.DrawBackground(g, menu, r, fontHeight + HEIGHT_PADDING)

        'draw the side bar
        If Me.mDrawSideBar Then
            Me.DrawSideBarRectangle(g, menu, r, sizeSideBar, fontHeight + HEIGHT_PADDING)
        End If

        ' A MenuItem whose text is a single hyphen is the Windows Forms separator.
        If menu.Text <> "-" Then

            ' Integer division centres the text vertically. For example, a row of 21 with font
            ' height 15 gives top = r.Y + 3.
            Dim top As Integer = r.Y + (r.Height - fontHeight) \ 2

            ' Enabled and focused items get the focus brush and border. The other two branches
            ' draw straight onto the background.
            If menu.Enabled And focused Then

                Dim focusBrush As Brush

                Select Case mFocusStyle
                    Case MenuDrawStyle.Solid
                        focusBrush = New SolidBrush(mFocusColor1)
                    Case MenuDrawStyle.BackwardDiagonalGradient
                        ' Gradient focus brushes are sized to the item's own bounds, unlike the
                        ' background and side bar brushes.
                        focusBrush = New LinearGradientBrush(r, mFocusColor1, mFocusColor2, LinearGradientMode.BackwardDiagonal)
                    Case MenuDrawStyle.ForwardDiagonalGradient
                        focusBrush = New LinearGradientBrush(r, mFocusColor1, mFocusColor2, LinearGradientMode.ForwardDiagonal)
                    Case MenuDrawStyle.HorizontalGradient
                        focusBrush = New LinearGradientBrush(r, mFocusColor1, mFocusColor2, LinearGradientMode.Horizontal)
                    Case MenuDrawStyle.VerticalGradient
                        focusBrush = New LinearGradientBrush(r, mFocusColor1, mFocusColor2, LinearGradientMode.Vertical)
                End Select

                'Draw Outline
                Dim borderPen As New Pen(mFocusBorderColor)
                ' With a visible side bar and FullMenuFocus off, the focus starts one pixel right
                ' of the bar so the bar stays uncovered.
                If Me.mDrawSideBar And Not Me.mFullMenuFocus Then
                    g.FillRectangle(focusBrush, (r.X + sizeSideBar + 1), r.Y, (r.Width - sizeSideBar - 1), (r.Height - 1))
                    g.DrawRectangle(borderPen, r.X + sizeSideBar + 1, r.Y, (r.Width - sizeSideBar - 2), r.Height - 1)
                Else
                    g.FillRectangle(focusBrush, r.X, r.Y, r.Width, r.Height)
                    g.DrawRectangle(borderPen, r.X, r.Y, r.Width - 1, r.Height - 1)
                End If

                borderPen.Dispose()
                focusBrush.Dispose()
                ' Checked items show an icon embedded in this assembly instead of their own image.
                ' The RadioCheck flag picks which one.
                If menu.Checked Then
                    If menu.RadioCheck Then
                        img = ToolboxBitmapAttribute.GetImageFromResource(GetType(MenuExtender), "RadioCheck.ico", False)
                    Else
                        img = ToolboxBitmapAttribute.GetImageFromResource(GetType(MenuExtender), "Check.ico", False)
                    End If
                Else
                    img = Me.GetImage(menu)
                End If
                If Not img Is Nothing Then
                    Dim imageTopPadding As Integer = r.Y + (r.Height - img.Height) \ 2
                    ' The faded copy at (3, y + 1) acts as a shadow under the real image at (2,
                    ' y), which gives a raised look on focus. The x positions are fixed and not
                    ' relative to r.X.
                    Me.DrawDisabledImage(g, img, 3, imageTopPadding + 1)
                    g.DrawImage(img, New Point(2, imageTopPadding))
                End If

                'Draw Shadow
                If Me.mTextShadowOnSelected Then
                    g.DrawString(menu.Text, font, Brushes.LightGray, sizeSideBar + 5, top + 1, sf)
                End If
                ' This brush is reused for the shortcut text below and is disposed after it.
                brush = New SolidBrush(mFontColorOnSelected)
                g.DrawString(menu.Text, font, brush, sizeSideBar + 4, top, sf)

            ElseIf menu.Enabled Then

                If menu.Checked Then
                    If menu.RadioCheck Then
                        img = ToolboxBitmapAttribute.GetImageFromResource(GetType(MenuExtender), "RadioCheck.ico", False)
                    Else
                        img = ToolboxBitmapAttribute.GetImageFromResource(GetType(MenuExtender), "Check.ico", False)
                    End If
                Else
                    img = Me.GetImage(menu)
                End If
                If Not img Is Nothing Then
                    Dim imageTopPadding As Integer = r.Y + (r.Height - img.Height) \ 2
                    g.DrawImage(img, New Point(3, imageTopPadding + 1))
                End If

                ' Unfocused enabled items draw their image at (3, y + 1), the same spot as the
                ' focused shadow, so focusing moves the image up-left by one pixel.
                brush = New SolidBrush(mFontColor)
                g.DrawString(menu.Text, font, brush, sizeSideBar + 4, top, sf)

            Else

                If menu.Checked Then
                    If menu.RadioCheck Then
                        img = ToolboxBitmapAttribute.GetImageFromResource(GetType(MenuExtender), "RadioCheck.ico", False)
                    Else
                        img = ToolboxBitmapAttribute.GetImageFromResource(GetType(MenuExtender), "Check.ico", False)
                    End If
                Else
                    img = Me.GetImage(menu)
                End If
                If Not img Is Nothing Then
                    Dim imageTopPadding As Integer = r.Y + (r.Height - img.Height) \ 2
                    ' Disabled items show only the faded copy, with no sharp image on top.
                    Me.DrawDisabledImage(g, img, 3, imageTopPadding)
                End If

                brush = New SolidBrush(SystemColors.GrayText)
                g.DrawString(menu.Text, font, brush, sizeSideBar + 5, top, sf)

            End If

            ' The shortcut key is turned into display text by the Keys TypeConverter and
            ' right-aligned to the item width, measured in the same font as the text.
            If menu.ShowShortcut And menu.Shortcut <> Shortcut.None Then
                Dim shortKey As Keys = menu.Shortcut
                Dim shortCutText As String = TypeDescriptor.GetConverter(GetType(Keys)).ConvertToString(shortKey)
                Dim shortcutWidth As Integer = g.MeasureString(shortCutText, font).Width
                If focused Then
                    ' The shadow sits SHORTCUT_LEFT_PADDING - 1 pixels right of the shortcut text
                    ' and one pixel lower.
                    If Me.mTextShadowOnSelected Then
                        'draw shadow
                        g.DrawString(shortCutText, font, Brushes.LightGray, r.Width - shortcutWidth + SHORTCUT_LEFT_PADDING - 1, top + 1)
                    End If
                    g.DrawString(shortCutText, font, brush, r.Width - shortcutWidth, top)
                Else
                    g.DrawString(shortCutText, font, brush, r.Width - shortcutWidth, top)
                End If
            End If
            brush.Dispose()

        Else

            If Me.mDrawSideBar Then
                Me.DrawSeparator(g, r, sizeSideBar, menu)
            Else
                Me.DrawSeparator(g, r, 0, menu)
            End If

        End If

        ' GetImage returns a new 16x16 bitmap on each call, so disposing it here leaves the stored
        ' image untouched.
        If Not img Is Nothing Then
            img.Dispose()
        End If
        img = Nothing

    End Sub

    ''' <summary>
    ''' Sets a drop-down item's size. A text item is its text height plus 6 tall and its width comes
    ''' from the text, plus two spaces and the shortcut when one is shown. A separator is 8 tall, or
    ''' 12 with a tag. The width then adds the side bar plus 4 and is raised to the minimum. For
    ''' example, text 60 wide with the side bar gives 60 + 22 + 4 = 86.
    ''' </summary>
    Private Sub MeasureMenuItem(ByVal sender As Object, ByVal pMeasureEventArg As System.Windows.Forms.MeasureItemEventArgs)

        Dim font As Font = SystemInformation.MenuFont
        Dim size As SizeF
        Dim menu As MenuItem = DirectCast(sender, MenuItem)

        If menu.Text <> "-" Then

            If menu.ShowShortcut And menu.Shortcut <> Shortcut.None Then
                Dim shortKey As Keys = menu.Shortcut
                Dim shortCutText As String = TypeDescriptor.GetConverter(GetType(Keys)).ConvertToString(shortKey)
                ' Text and shortcut are measured as one string, so the item is wide enough for
                ' both with padding between them.
                size = pMeasureEventArg.Graphics.MeasureString(menu.Text & New String(" "c, SHORTCUT_LEFT_PADDING) & shortCutText, font)
            Else
                size = pMeasureEventArg.Graphics.MeasureString(menu.Text, font)
            End If

            pMeasureEventArg.ItemHeight = size.Height + HEIGHT_PADDING

        Else

            ' A separator without tag text leaves size at its default of zero. Its width then
            ' works out as 0 + 22 + 4 = 26 with the side bar, which the minimum raises to 75.
            pMeasureEventArg.ItemWidth = MIN_MENU_WIDTH_DEFAULT
            pMeasureEventArg.ItemHeight = SEP_MENU_HEIGHT_DEFAULT

            Dim text As String = Me.GetTag(menu)

            If text IsNot Nothing Then
                If text.Length > 0 Then
                    Dim font1 As New Font(New FontFamily(GenericFontFamilies.SansSerif), 7, FontStyle.Regular)
                    size = pMeasureEventArg.Graphics.MeasureString(text, font1)
                    font1.Dispose()
                    ' The tag text only adds height here. Its measured width flows into the width
                    ' rule below.
                    pMeasureEventArg.ItemHeight += 4
                End If
            End If

        End If

        If Me.mDrawSideBar Then
            pMeasureEventArg.ItemWidth = size.Width + SIDEBAR_WIDTH_DEFAULT + 4
        Else
            pMeasureEventArg.ItemWidth = size.Width + 4
        End If

        If pMeasureEventArg.ItemWidth < Me.mMinimumMenuWidth Then
            pMeasureEventArg.ItemWidth = Me.mMinimumMenuWidth
        End If

    End Sub

    ''' <summary>
    ''' Top-level items are as wide as their displayed text minus 2 pixels and as tall as the system
    ''' menu bar.
    ''' </summary>
    Private Sub MeasureTopLevelMenu(ByVal sender As Object, ByVal pMeasureEventArg As System.Windows.Forms.MeasureItemEventArgs)

        Dim font As Font = SystemInformation.MenuFont
        Dim menu As MenuItem = DirectCast(sender, MenuItem)
        Dim size As SizeF
        Dim sf As New StringFormat
        sf.HotkeyPrefix = HotkeyPrefix.Show

        size = pMeasureEventArg.Graphics.MeasureString(menu.Text, font, 0, sf)

        pMeasureEventArg.ItemWidth = size.Width - 2
        pMeasureEventArg.ItemHeight = SystemInformation.MenuHeight

    End Sub

#End Region

#Region "IExtenderProvider Members"

    ''' <summary>
    ''' The designer calls this for each component. As a side effect, it registers every MenuItem
    ''' not already in the map with an empty tag, no image and DrawMenu set, and switches the item
    ''' to OwnerDraw. Only MenuItems get the extended properties.
    ''' </summary>
    Private Function CanExtend(ByVal extendee As Object) As Boolean Implements System.ComponentModel.IExtenderProvider.CanExtend
        If TypeOf extendee Is MenuItem Then
            Dim menu As MenuItem = extendee
            If Not Me.mMenuItems.Contains(menu) Then
                Dim property_details As PropertiesExtended
                property_details.Tag = ""
                property_details.Image = Nothing
                property_details.DrawMenu = True
                menu.OwnerDraw = True
                ' The entry is stored before AttachHandlers runs, because AttachHandlers reads it
                ' back from the map.
                Me.mMenuItems(menu) = property_details
                Me.AttachHandlers(extendee, True)
            End If
            menu = Nothing
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns a new 16x16 bitmap scaled from the stored image, or Nothing when the item is
    ''' unregistered or has no image.
    ''' </summary>
    <DefaultValue(GetType(Image), "Nothing")> Function GetImage(ByVal ctrl As System.Windows.Forms.MenuItem) As System.Drawing.Image
        If Me.mMenuItems.Contains(ctrl) Then
            Dim img As Image = CType(Me.mMenuItems(ctrl), PropertiesExtended).Image
            If Not img Is Nothing Then
                Return New Bitmap(img, 16, 16)
            Else
                Return Nothing
            End If
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Read-modify-write on the boxed structure. Assigning only the field of the copy would not
    ''' change the stored value.
    ''' </summary>
    Sub SetImage(ByVal ctrl As System.Windows.Forms.MenuItem, ByVal value As System.Drawing.Image)
        Dim original_value As PropertiesExtended = Me.mMenuItems(ctrl)
        original_value.Image = value
        Me.mMenuItems(ctrl) = original_value
    End Sub

    ''' <summary>
    ''' AttachHandlers both updates the stored flag and attaches or detaches the drawing handlers to
    ''' match it.
    ''' </summary>
    <RefreshProperties(RefreshProperties.Repaint)> _
    Sub SetDrawMenu(ByVal ctrl As MenuItem, ByVal value As System.Boolean)
        ' Property's New Value, we must attach the handles
        Me.AttachHandlers(ctrl, value)
    End Sub

    ''' <summary>
    ''' Unregistered items report False.
    ''' </summary>
    <DefaultValue(False), RefreshProperties(RefreshProperties.Repaint)> _
    Function GetDrawMenu(ByVal ctrl As System.Windows.Forms.MenuItem) As System.Boolean
        If Me.mMenuItems.Contains(ctrl) Then
            Return CType(Me.mMenuItems(ctrl), PropertiesExtended).DrawMenu
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Unregistered items report an empty string. DrawSeparator and MeasureMenuItem still guard
    ''' against Nothing before reading Length.
    ''' </summary>
    <DefaultValue("")> Function GetTag(ByVal ctrl As System.Windows.Forms.MenuItem) As System.String
        If Me.mMenuItems.Contains(ctrl) Then
            Return CType(Me.mMenuItems(ctrl), PropertiesExtended).Tag
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Nothing is stored as an empty string, so readers can call Length on the result.
    ''' </summary>
    Sub SetTag(ByVal ctrl As System.Windows.Forms.MenuItem, ByVal value As System.String)
        Dim original_value As PropertiesExtended = Me.mMenuItems(ctrl)
        If Not value Is Nothing Then
            original_value.Tag = value
        Else
            original_value.Tag = ""
        End If
        Me.mMenuItems(ctrl) = original_value
    End Sub

#End Region

    ''' <summary>
    ''' Acts only when the requested value differs from the stored DrawMenu flag. True to False
    ''' turns OwnerDraw off and removes both handlers, and False to True does the reverse. The new
    ''' value is stored in every case. RemoveHandler works with a fresh delegate because delegates
    ''' to the same method on the same instance compare equal.
    ''' </summary>
    Private Sub AttachHandlers(ByVal ctrl As System.Windows.Forms.MenuItem, Optional ByVal value As Boolean = False)
        ' Retrieve old property values
        Dim original_value As PropertiesExtended = Me.mMenuItems(ctrl)
        If original_value.DrawMenu Then
            ' Remove handles
            If Not value Then
                ctrl.OwnerDraw = False
                RemoveHandler ctrl.DrawItem, New DrawItemEventHandler(AddressOf MainDrawMenuHandler)
                RemoveHandler ctrl.MeasureItem, New MeasureItemEventHandler(AddressOf MainMeasureMenuHandler)
            End If
        Else
            ' Add event handler
            If value Then
                ctrl.OwnerDraw = True
                AddHandler ctrl.DrawItem, New DrawItemEventHandler(AddressOf MainDrawMenuHandler)
                AddHandler ctrl.MeasureItem, New MeasureItemEventHandler(AddressOf MainMeasureMenuHandler)
            End If
        End If
        original_value.DrawMenu = value
        Me.mMenuItems(ctrl) = original_value
    End Sub

    ''' <summary>
    ''' The Parent type separates main menu bar items from items inside drop-downs and submenus.
    ''' </summary>
    Private Sub MainDrawMenuHandler(ByVal sender As Object, ByVal pDrawEventArg As System.Windows.Forms.DrawItemEventArgs)
        Dim menu As MenuItem = CType(sender, MenuItem)
        If TypeOf menu.Parent Is MainMenu Then
            Me.DrawTopLevelMenu(sender, pDrawEventArg)
        Else
            Me.DrawMenuItem(sender, pDrawEventArg)
        End If
    End Sub

    ''' <summary>
    ''' Measuring is split the same way as drawing, so each item is sized by the routine that paints
    ''' it.
    ''' </summary>
    Private Sub MainMeasureMenuHandler(ByVal sender As Object, ByVal pMeasureEventArg As MeasureItemEventArgs)
        Dim menu As MenuItem = CType(sender, MenuItem)
        If TypeOf menu.Parent Is MainMenu Then
            Me.MeasureTopLevelMenu(sender, pMeasureEventArg)
        Else
            Me.MeasureMenuItem(sender, pMeasureEventArg)
        End If
    End Sub

End Class
