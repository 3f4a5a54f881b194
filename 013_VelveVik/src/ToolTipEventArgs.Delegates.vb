''' <summary>
''' Handler signatures for tooltip, animation and tooltip-click events, each taking a sender and its
''' own event-argument type.
''' </summary>
Public Delegate Sub ToolTipEventHandler(ByVal sender As Object, ByVal e As ToolTipEventArgs)

Public Delegate Sub AnimationEventHandler(ByVal sender As Object, ByVal e As AnimationEventArgs)

Public Delegate Sub ToolTipClickEventHandler(ByVal sender As Object, ByVal e As ToolTipClickEventArgs)
