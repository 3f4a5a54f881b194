''' <summary>
''' Event data naming only the control a tooltip event concerns. The control is fixed at
''' construction.
''' </summary>
Public Class ToolTipEventArgs
    Inherits EventArgs

#Region "Public constructor"

    ''' <summary>
    ''' Creates a new instance of the ToolTipEventArgs class
    ''' </summary>
    ''' <param name="ctrl">Control concerned by the ToolTip event</param>
    Public Sub New(ByVal ctrl As System.Windows.Forms.Control)
        mControl = ctrl
    End Sub

#End Region

#Region "Public properties"

    ''' <summary>
    ''' Gets the control concerned by the tooltip
    ''' </summary>
    Public ReadOnly Property Control() As System.Windows.Forms.Control
        Get
            Return mControl
        End Get
    End Property

#End Region

#Region "Private variables"

    ''' <summary>
    ''' Set only in the constructor.
    ''' </summary>
    Private mControl As System.Windows.Forms.Control

#End Region

End Class


''' <summary>
''' Provides more complex eventargs to support ToolTip button clicks
''' </summary>
''' <remarks>This Class is brand new and brings an all new way to manipulate tooltips
''' </remarks>
Public Class ToolTipClickEventArgs
    Inherits ToolTipEventArgs

#Region "Public constructor"

    ''' <summary>
    ''' Creates a new instance of the ToolTipEventArgs class
    ''' </summary>
    ''' <param name="ctrl">Control concerned by the ToolTip event</param>
    ''' <param name="iconClicked">Icon clicked</param>
    Public Sub New(ByVal ctrl As System.Windows.Forms.Control, ByVal iconClicked As MessageTypeIcon)
        ' The base constructor call has to be the first statement, so the control is stored before
        ' the icon.
        MyBase.New(ctrl)
        mIconClicked = iconClicked
    End Sub

#End Region

#Region "Public properties"

    ''' <summary>
    ''' Gets the Type of MessageIcon that has been clicked
    ''' </summary>
    ''' <remarks>This Property is a new one</remarks>
    Public ReadOnly Property IconClicked() As MessageTypeIcon
        Get
            Return mIconClicked
        End Get
    End Property

#End Region

#Region "Private variables"

    Private mIconClicked As MessageTypeIcon

#End Region

End Class
