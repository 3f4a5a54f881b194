' Declares the option sets for shapes, stem placement, animation, backgrounds, content layout and
' message icons, plus Win32 window and class style bits.
Imports System.Drawing.Drawing2D

Public Enum FlatStyle
    None
    Flat
    Standard
End Enum
Public Enum ShapeStyle
    Rectangle
    RoundedRectangle
    Ellipse
    Image
End Enum
Public Enum StemOrientationType
    TopLeft
    TopRight
    RightTop
    RightBottom
    BottomRight
    BottomLeft
    LeftBottom
    LeftTop
End Enum
Public Enum StemPosition
    CenterControl
    MousePosition
    UserDefined
End Enum
Public Enum AnimationType
    ''' <summary>
    ''' Numbering starts at 1, so the default value 0 of an uninitialised AnimationType matches no
    ''' named member.
    ''' </summary>
    Expand = 1
    Shrink = 2
    Move = 3
End Enum
Public Enum AnimateMode
    NoAnimation
    AnimateAlways
    AnimateOnHover
End Enum
Public Enum BackColorStyle
    Solid
    GradientVertical
    GradientHorizontal
    GradientForwardDiagonal
    GradientBackwardDiagonal
End Enum

Public Enum BackImageMode
    Normal
    StretchImage

End Enum

Public Enum ContentOrder
    TextAfterImage
    TextBelowImage
End Enum

''' <summary>
''' Each value is a distinct bit so directions can be combined with Or; AllDirection is 1+2+4+8 =
''' 15.
''' </summary>
<Flags()> Public Enum Directions
    Upward = 1
    Downward = 2
    Backward = 4
    Forward = 8
    AllDirection = 15
End Enum
Public Enum Alignment
    Left
    Center
    Right
End Enum

Public Enum TextDirection
    DirectionLeftToRight
    DirectionVertical
End Enum

Public Enum MessageTypeIcon
    Critical
    Information
    Question
    Warning
End Enum

Public Enum ImageShadowStyle
    Always
    HighlightOnly
    None
End Enum

Public Enum WinExtStyleBits
    WS_EX_TOPMOST = &H8
End Enum

Public Enum WinStyleBits
    ''' <summary>
    ''' As a VB hex literal this is an Integer with only the sign bit set, so its value is
    ''' -2147483648.
    ''' </summary>
    WS_POPUP = &H80000000
End Enum

''' <summary>
''' CS_VREDRAW Or CS_HREDRAW gives 3, asking for both vertical and horizontal redraw.
''' </summary>
<Flags()> Public Enum WinClassBits
    CS_VREDRAW = &H1
    CS_HREDRAW = &H2
End Enum
