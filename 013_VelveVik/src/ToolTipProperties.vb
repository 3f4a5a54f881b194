Friend Class ToolTipProperties

    ''' <summary>
    ''' Creates a new instance of the Tooltip classes
    ''' </summary>
    Public Sub New()
        ' Empty strings and no panel, so a default instance reports IsEmpty as True.
        Me.New(String.Empty, String.Empty, Nothing)
    End Sub

    ''' <summary>
    ''' Creates a new instance of the Tooltip class
    ''' </summary>
    ''' <param name="tooltipTitle">Tooltip title</param>
    ''' <param name="tooltipText">Tooltip text</param>
    ''' <param name="panel">Tooltip panel</param>
    Public Sub New(ByVal tooltipTitle As String, ByVal tooltipText As String, ByVal panel As Panel)
        mTitle = tooltipTitle
        mText = tooltipText
        mPanel = panel
        ' Starts False. This class only stores the flag; nothing here attaches or detaches a
        ' handler.
        mEventHandlerAttached = False
    End Sub

    ''' <summary>
    ''' Gets or set whether the event handler is attached to the control
    ''' </summary>
    Public Property EventHandlerAttached() As Boolean
        Get
            Return mEventHandlerAttached
        End Get
        Set(ByVal Value As Boolean)
            mEventHandlerAttached = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or set the tooltip title
    ''' </summary>
    Public Property Title() As String
        Get
            Return mTitle
        End Get
        Set(ByVal Value As String)
            mTitle = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the tooltip text
    ''' </summary>
    Public Property Text() As String
        Get
            Return mText
        End Get
        Set(ByVal Value As String)
            mText = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the associated panel
    ''' </summary>
    Public Property Panel() As Panel
        Get
            Return mPanel
        End Get
        Set(ByVal Value As Panel)
            mPanel = Value
        End Set
    End Property

    ''' <summary>
    ''' Verifies if the tooltip properties have been set
    ''' </summary>
    Public Function IsEmpty() As Boolean
        ' True only when all three are unset. The VB = operator treats a Nothing string as equal
        ' to String.Empty, so a Nothing title or text also counts as empty.
        If mPanel Is Nothing AndAlso mText = String.Empty AndAlso mTitle = String.Empty Then
            Return True
        End If
        Return False
    End Function

    Private mTitle, mText As String
    Private mPanel As Panel
    Private mEventHandlerAttached As Boolean

End Class
