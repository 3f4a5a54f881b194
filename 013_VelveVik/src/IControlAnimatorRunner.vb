''' <summary>
''' Lets a caller stop an animation and be told, with the affected control, when it stopped.
''' </summary>
Friend Interface IControlAnimatorRunner
    Sub StopAnimate()
    Event NotifyAnimationStopped(ByVal sender As Object, ByVal ctrl As Control)
End Interface
