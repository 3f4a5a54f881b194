Imports System.ComponentModel
Imports System.Security.Permissions
Imports System.Drawing.Imaging


''' <summary>
''' Internal class that animates controls
''' </summary>
Public Class ControlAnimator

    Public Event AnimationStarted As AnimationEventHandler
    Public Event AnimationStopped As AnimationEventHandler
    ''' <summary>
    ''' These refer only to the most recently started animator of each kind. Every running
    ''' animator is kept in m_AnimatorList.
    ''' </summary>
    Private WithEvents m_Animator As Animator
    Private WithEvents m_RegionAnimator As RegionAnimator
    ''' <summary>
    ''' m_ControlList and m_AnimatorList are parallel. A control and its animator are added at
    ''' the same time and removed together in OnNotifyAnimationStoppedHandler, and StopAnimation
    ''' relies on matching indexes.
    ''' </summary>
    Private m_ControlList As New ArrayList
    Private m_AnimatorList As New ArrayList

    ''' <summary>
    ''' Creates a new instance of ControlAnimator
    ''' </summary>
    Public Sub New()
        m_ControlList = New ArrayList
        m_AnimatorList = New ArrayList
    End Sub

#Region "Static utility functions"
    ''' <summary>
    ''' Expands a control in one or many directions
    ''' </summary>
    ''' <param name="ctrl">Control to expand</param>
    ''' <param name="horizOffset">Horizontal distance to animate</param>
    ''' <param name="vertOffset">Vertical distance to animate</param>
    ''' <param name="animDirection">Expanding directions</param>
    Friend Shared Sub ExpandControl(ByVal ctrl As Control, ByVal horizOffset As Integer, ByVal vertOffset As Integer, ByVal animDirection As Directions)
        ' A flag names the direction in which the moving edge travels. Upward lifts the top
        ' edge and grows the height by the same amount, so the bottom edge stays put: Top 50,
        ' Height 20 and offset 10 give Top 40, Height 30. Flags combine, so Upward with
        ' Downward grows the height by twice vertOffset.
        If (animDirection And Directions.Upward) = Directions.Upward Then
            ctrl.Top -= vertOffset
            ctrl.Height += vertOffset
        End If
        ' Forward keeps the left edge and pushes the right edge out.
        If (animDirection And Directions.Forward) = Directions.Forward Then
            ctrl.Width += horizOffset
        End If
        If (animDirection And Directions.Downward) = Directions.Downward Then
            ctrl.Height += vertOffset
        End If
        ' Backward moves the left edge out and widens by the same amount, keeping the right
        ' edge fixed.
        If (animDirection And Directions.Backward) = Directions.Backward Then
            ctrl.Left -= horizOffset
            ctrl.Width += horizOffset
        End If
    End Sub

    ''' <summary>
    ''' Shrink a control
    ''' </summary>
    ''' <param name="ctrl">Control to shrink</param>
    ''' <param name="horizOffset">Horizontal distance to animate</param>
    ''' <param name="vertOffset">Vertical distance to animate</param>
    ''' <param name="animDirection">Shrinking directions</param>
    Friend Shared Sub ShrinkControl(ByVal ctrl As Control, ByVal horizOffset As Integer, ByVal vertOffset As Integer, ByVal animDirection As Directions)
        ' Shrinking also moves an edge in the named direction. Upward raises the bottom edge
        ' while the top stays fixed.
        If (animDirection And Directions.Upward) = Directions.Upward Then
            ctrl.Height -= vertOffset
        End If
        If (animDirection And Directions.Forward) = Directions.Forward Then
            ' Forward moves the left edge right, keeping the right edge fixed.
            ctrl.Left += horizOffset
            ctrl.Width -= horizOffset
        End If
        If (animDirection And Directions.Downward) = Directions.Downward Then
            ' Downward moves the top edge down, keeping the bottom edge fixed.
            ctrl.Top += vertOffset
            ctrl.Height -= vertOffset
        End If
        If (animDirection And Directions.Backward) = Directions.Backward Then
            ' Backward moves the right edge left, keeping the left edge fixed.
            ctrl.Width -= horizOffset
        End If
    End Sub

    ''' <summary>
    ''' Moves a control in one or many directions
    ''' </summary>
    ''' <param name="ctrl">Control to move</param>
    ''' <param name="horizOffset">Horizontal distance to animate</param>
    ''' <param name="vertOffset">Vertical distance to animate</param>
    ''' <param name="animDirection">Moving directions</param>
    Friend Shared Sub MoveControl(ByVal ctrl As Control, ByVal horizOffset As Integer, ByVal vertOffset As Integer, ByVal animDirection As Directions)
        ' Only these exact values return early. A mix such as Upward, Downward and Forward
        ' still runs: its vertical moves cancel, leaving only the move forward.
        If animDirection = Directions.AllDirection Then
            Exit Sub
        End If
        If animDirection = (Directions.Backward Or Directions.Forward) Then
            Exit Sub
        End If
        If animDirection = (Directions.Upward Or Directions.Downward) Then
            Exit Sub
        End If
        If (animDirection And Directions.Upward) = Directions.Upward Then
            ctrl.Top -= vertOffset
        End If
        If (animDirection And Directions.Forward) = Directions.Forward Then
            ctrl.Left += horizOffset
        End If
        If (animDirection And Directions.Downward) = Directions.Downward Then
            ctrl.Top += vertOffset
        End If
        If (animDirection And Directions.Backward) = Directions.Backward Then
            ctrl.Left -= horizOffset
        End If
    End Sub
#End Region

#Region "Public methods"
    ''' <summary>
    ''' Stops all running animations
    ''' </summary>
    Public Sub StopAllAnimation()

        'Stop all running animators
        Dim ctrlAnimator As IControlAnimatorRunner
        ' Neither StopAnimate raises NotifyAnimationStopped directly; the notification comes
        ' from a later timer tick. So m_AnimatorList does not change while this For Each runs,
        ' and a change during the loop would throw.
        For Each ctrlAnimator In m_AnimatorList
            'this will call the event handler to remove all controls
            ctrlAnimator.StopAnimate()
        Next
        ctrlAnimator = Nothing

    End Sub

    ''' <summary>
    ''' Stops animation on a specific control
    ''' </summary>
    ''' <param name="ctrl">Control</param>
    Public Sub StopAnimation(ByVal ctrl As Control)

        ' IndexOf finds the first entry for ctrl, and the parallel list holds its animator at
        ' the same index. A control that is not animating is ignored.
        If m_ControlList.Contains(ctrl) Then
            Dim index As Integer = m_ControlList.IndexOf(ctrl)
            Dim ctrlAnimator As IControlAnimatorRunner = _
                CType(m_AnimatorList.Item(index), IControlAnimatorRunner)
            ctrlAnimator.StopAnimate()
            ctrlAnimator = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Starts a control animation
    ''' </summary>
    ''' <param name="ctrl">Control to animate</param>
    ''' <param name="distance">Total animation distance of a control in one direction</param>
    ''' <param name="animDirection">Animation direction</param>
    ''' <param name="animType">Animation type. Can be shinking, expanding or moving.</param>
    ''' <remarks>No default steps are specified, therefore it's a linear animation.</remarks>
    Public Sub AnimateControl(ByVal ctrl As Control, ByVal distance As Integer, _
        ByVal animDirection As Directions, ByVal animType As AnimationType)

        ' The same distance is used on both axes. Passing Nothing for steps makes the Animator
        ' use its default decreasing steps.
        AnimateControl(ctrl, distance, distance, Nothing, animDirection, animType)

    End Sub

    ''' <summary>
    ''' Starts a control animation
    ''' </summary>
    ''' <param name="ctrl">Control to animate</param>
    ''' <param name="distance">Total animation distance of a control in one direction</param>
    ''' <param name="steps">animation distance of each step in percentage of total distance</param>
    ''' <param name="animDirection">Animation direction</param>
    ''' <param name="animType">Animation type. Can be shinking, expanding or moving.</param>
    Public Sub AnimateControl(ByVal ctrl As Control, ByVal distance As Integer, _
        ByVal steps() As Single, ByVal animDirection As Directions, ByVal animType As AnimationType)

        AnimateControl(ctrl, distance, distance, steps, animDirection, animType)

    End Sub

    ''' <summary>
    ''' Starts a control animation
    ''' </summary>
    ''' <param name="ctrl">Control to animate</param>
    ''' <param name="horizDistance">Total horizontal animation distance of a control</param>
    ''' <param name="vertDistance">Total vertical animation distance of a control</param>
    ''' <param name="animDirection">Animation direction</param>
    ''' <param name="animType">Animation type. Can be shinking, expanding or moving.</param>
    ''' <remarks>No default steps are specified, therefore it's a linear animation.</remarks>
    Public Sub AnimateControl(ByVal ctrl As Control, ByVal horizDistance As Integer, _
        ByVal vertDistance As Integer, ByVal animDirection As Directions, ByVal animType As AnimationType)

        AnimateControl(ctrl, horizDistance, vertDistance, Nothing, animDirection, animType)

    End Sub

    ''' <summary>
    ''' Starts a control animation
    ''' </summary>
    ''' <param name="ctrl">Control to animate</param>
    ''' <param name="horizDistance">Total horizontal animation distance of a control</param>
    ''' <param name="vertDistance">Total vertical animation distance of a control</param>
    ''' <param name="steps">animation distance of each step in percentage of total distance</param>
    ''' <param name="animDirection">Animation direction</param>
    ''' <param name="animType">Animation type. Can be shinking, expanding or moving.</param>
    Public Sub AnimateControl(ByVal ctrl As Control, ByVal horizDistance As Integer, _
            ByVal vertDistance As Integer, ByVal steps() As Single, _
            ByVal animDirection As Directions, ByVal animType As AnimationType)
        ' A null control is ignored and no AnimationStarted is raised.
        If Not (ctrl Is Nothing) Then
            m_ControlList.Add(ctrl)
            ' The Animator starts its timer inside its constructor.
            m_Animator = New Animator(ctrl, horizDistance, _
                    vertDistance, steps, animDirection, animType)

            ' Attaching after construction still catches every tick. The Windows Forms timer
            ' ticks only through the message loop, which does not run while this method is
            ' executing.
            AddHandler m_Animator.NotifyAnimationStopped, AddressOf OnNotifyAnimationStoppedHandler
            m_AnimatorList.Add(m_Animator)
            ' Raised only after the control and its animator are both listed, so a handler can
            ' call StopAnimation for this control.
            OnAnimationStarted(New AnimationEventArgs(ctrl))
        End If
    End Sub

    ''' <summary>
    ''' Control the Animation of a Control from a provided GIF file.
    ''' </summary>
    ''' <param name="ctrl">Control to animate</param>
    ''' <param name="animatedBitmap">GIF image to be used in animation</param>
    ''' <remarks>The use of 'PrintScreen' with GIF images is not recommended. Depending on the length of the animation the
    ''' method used for capturing the screen may not be able to gather enought frames of the animation to sustain the 
    ''' illusion of animation. </remarks>
    Public Sub AnimateControlRegion(ByVal ctrl As Control, ByVal animatedBitmap As Bitmap)

        ' Defaults to one loop that ends on the first frame.
        AnimateControlRegion(ctrl, animatedBitmap, 1, True)

    End Sub

    ''' <summary>
    ''' Control the Animation of a Control from a provided GIF file.
    ''' </summary>
    ''' <param name="ctrl">Control to animate</param>
    ''' <param name="animatedBitmap">GIF image to be used in animation</param>
    ''' <param name="loopCount">Number of time the animation will run</param>
    ''' <param name="endOnFirstFrame">Flag the animation to end back on the first frame or on the last</param>
    ''' <remarks>The use of 'PrintScreen' with GIF images is not recommended. Depending on the length of the animation the
    ''' method used for capturing the screen may not be able to gather enought frames of the animation to sustain the 
    ''' illusion of animation. </remarks>
    Public Sub AnimateControlRegion(ByVal ctrl As Control, ByVal animatedBitmap As Bitmap, ByVal loopCount As Integer, ByVal endOnFirstFrame As Boolean)

        ' Both the control and the bitmap are required; otherwise nothing is listed and no
        ' event is raised.
        If Not (ctrl Is Nothing) AndAlso Not (animatedBitmap Is Nothing) Then
            m_ControlList.Add(ctrl)
            m_RegionAnimator = New RegionAnimator(ctrl, animatedBitmap, loopCount, endOnFirstFrame)
            AddHandler m_RegionAnimator.NotifyAnimationStopped, AddressOf OnNotifyAnimationStoppedHandler
            m_AnimatorList.Add(m_RegionAnimator)
            OnAnimationStarted(New AnimationEventArgs(ctrl))
        End If

    End Sub
#End Region

#Region "Event helper handlers"

    ''' <summary>
    ''' Handles events raised when a control animation finishes or is stopped
    ''' </summary>
    ''' <param name="sender">Sender of the event</param>
    ''' <param name="ctrl">Animated control</param>
    Private Sub OnNotifyAnimationStoppedHandler(ByVal sender As Object, ByVal ctrl As Control)
        ' The entry is found by the exact animator that stopped, and its control is removed at
        ' the same index. Nothing is removed if the animator is absent.
        Dim index As Integer = m_AnimatorList.IndexOf(sender)
        If index >= 0 Then
            m_ControlList.RemoveAt(index)
            m_AnimatorList.RemoveAt(index)
        End If
        OnAnimationStopped(New AnimationEventArgs(ctrl))
    End Sub

#End Region

#Region "Methods that must be overwritten when inherit"

    ''' <summary>
    ''' Raises the event AnimationStopped
    ''' </summary>
    ''' <param name="e">event argument containing animated control information</param>
    Protected Overridable Sub OnAnimationStopped(ByVal e As AnimationEventArgs)
        ' An override that does not call this base method stops AnimationStopped from being
        ' raised.
        RaiseEvent AnimationStopped(Me, e)
    End Sub

    ''' <summary>
    ''' Raises the event AnimationStart
    ''' </summary>
    ''' <param name="e">event argument containing animated control information</param>
    Protected Overridable Sub OnAnimationStarted(ByVal e As AnimationEventArgs)
        ' An override that does not call this base method stops AnimationStarted from being
        ' raised.
        RaiseEvent AnimationStarted(Me, e)
    End Sub
#End Region
End Class


#Region "Inner classes"

''' <summary>
''' Class that handles animations.
''' </summary>
Friend Class Animator
    Implements IControlAnimatorRunner

    Public Event NotifyAnimationStopped(ByVal sender As Object, _
            ByVal ctrl As Control) Implements IControlAnimatorRunner.NotifyAnimationStopped

    ''' <summary>
    ''' Milliseconds between animation steps.
    ''' </summary>
    Friend Const TICK_INTERVAL As Integer = 100

    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread, which the tick handler needs because it
    ''' changes control bounds.
    ''' </summary>
    Private WithEvents m_Timer As New Timer
    Private m_ActiveControl As Control
    Private m_HorizDistance, m_VertDistance, m_TickOffset, _
                m_HOffset, m_VOffset As Integer
    Private m_Direction As Directions
    Private m_Animation As AnimationType
    Private m_Steps() As Single
    Private m_TickCount As Integer

    ''' <summary>
    ''' Creates a new animator and starts its timer
    ''' </summary>
    ''' <param name="ctrl">Control to animate</param>
    ''' <param name="horizDistance">Total horizontal animation distance of a control</param>
    ''' <param name="vertDistance">Total vertical animation distance of a control</param>
    ''' <param name="steps">animation distance of each step in percentage of total distance</param>
    ''' <param name="animDirection">Animation direction</param>
    ''' <param name="animType">Animation type</param>
    Public Sub New(ByVal ctrl As Control, ByVal horizDistance As Integer, _
            ByVal vertDistance As Integer, ByVal steps() As Single, _
                ByVal animDirection As Directions, ByVal animType As AnimationType)
        m_HorizDistance = horizDistance
        m_VertDistance = vertDistance
        m_Direction = animDirection
        m_Animation = animType
        m_ActiveControl = ctrl
        m_HOffset = 0
        m_VOffset = 0
        ' Steps are fractions of the total distance. Every entry except the last is applied in
        ' turn. The last slot only marks the tick that adds whatever remains, so its value is
        ' never read.
        If Not (steps Is Nothing) Then
            m_Steps = steps
        Else
            'If no step has been defined, use default steps
            m_Steps = New Single() {0.5, 0.25, 0.125, 0.0625, 0}
        End If
        ' m_TickCount is the last index, not the number of entries. With the default five
        ' steps it is 4: ticks 0 to 3 apply fractions, tick 4 adds the remainder and tick 5
        ' stops. For a distance of 100 the moves are 50, 25, 12, 6 and then 7. An empty steps
        ' array gives -1, so the first tick stops the animation.
        m_TickCount = m_Steps.GetUpperBound(0)
        m_TickOffset = 0
        m_Timer.Interval = TICK_INTERVAL
        m_Timer.Start()
    End Sub

    ''' <summary>
    ''' Handles timer tick event
    ''' </summary>
    ''' <param name="sender">Sender of the event</param>
    ''' <param name="e">Event arguments</param>
    Private Sub m_Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_Timer.Tick
        ' Both offsets start at zero on each tick, so an axis that has already reached its
        ' distance does not move.
        Dim horizOffset, vertOffset As Integer
        If m_TickOffset <= m_TickCount Then
            ' If the fractions add up to more than 1, the running total can pass the distance.
            ' The axis then stops moving and gets no remainder.
            If m_HOffset < m_HorizDistance Then
                If m_TickOffset < m_TickCount Then
                    ' Convert.ToInt32 rounds halves to even, so 12.5 becomes 12.
                    horizOffset = Convert.ToInt32(m_HorizDistance * m_Steps(m_TickOffset))
                    m_HOffset += horizOffset
                Else
                    ' The remainder is not added to m_HOffset because this is the last moving
                    ' tick.
                    horizOffset = m_HorizDistance - m_HOffset
                End If
            End If
            If m_VOffset < m_VertDistance Then
                If m_TickOffset < m_TickCount Then
                    vertOffset = Convert.ToInt32(m_VertDistance * m_Steps(m_TickOffset))
                    m_VOffset += vertOffset
                Else
                    vertOffset = m_VertDistance - m_VOffset
                End If
            End If

            ' Layout is suspended so that the several bound changes below cause a single
            ' layout pass.
            m_ActiveControl.SuspendLayout()

            Select Case m_Animation
                Case AnimationType.Shrink
                    ControlAnimator.ShrinkControl(m_ActiveControl, horizOffset, vertOffset, m_Direction)
                Case AnimationType.Expand
                    ControlAnimator.ExpandControl(m_ActiveControl, horizOffset, vertOffset, m_Direction)
                Case AnimationType.Move
                    ControlAnimator.MoveControl(m_ActiveControl, horizOffset, vertOffset, m_Direction)
            End Select

            m_ActiveControl.ResumeLayout()
            m_TickOffset += 1
        Else
            ' Reached on the tick after the remainder tick, or on the first tick after
            ' StopAnimate. The timer is disposed so this instance gets no further ticks.
            m_Timer.Stop()
            m_Timer.Dispose()
            m_Timer = Nothing
            ' Raised before m_ActiveControl is cleared so that handlers still receive the
            ' control.
            RaiseEvent NotifyAnimationStopped(Me, m_ActiveControl)
            m_ActiveControl = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Stops control animation
    ''' </summary>
    Private Sub StopAnimate() Implements IControlAnimatorRunner.StopAnimate
        ' Only moves the counter past the end. The control keeps its current intermediate
        ' bounds, and the stop is reported on the next tick.
        m_TickOffset = m_TickCount + 1
    End Sub

End Class


''' <summary>
''' Class that animates the region of a control from an animated bitmap
''' </summary>
Friend Class RegionAnimator
    Implements IControlAnimatorRunner

    Public Event NotifyAnimationStopped(ByVal sender As Object, _
        ByVal ctrl As Control) Implements IControlAnimatorRunner.NotifyAnimationStopped
    ''' <summary>
    ''' Polls mStopped every 100 ms and raises NotifyAnimationStopped from here rather than from
    ''' the frame handler.
    ''' </summary>
    Private WithEvents mNotifyStopTimer As Timer
    Private WithEvents mControl As Control
    Private mBitmap As Bitmap
    Private mLoopCount, mLoopCounter, mTotalFrames, mFrameCounter As Integer
    Private mStopped As Boolean

    ''' <summary>
    ''' Creates a new animation that loops 1 time, leaving the Control on the first Frame
    ''' </summary>
    ''' <param name="ctrl">Form or Control that will receive the value of the updated bitmap</param>
    ''' <param name="animatedBitmap">Animated bitmap</param>
    Public Sub New(ByVal ctrl As Control, ByVal animatedBitmap As Bitmap)

        Me.New(ctrl, animatedBitmap, 1, True)

    End Sub

    ''' <summary>
    ''' Creates a new animation flagged to run a number of times and end on a certain Frame 
    ''' </summary>
    ''' <param name="ctrl">Form or Control that will receive the value of the updated bitmap</param>
    ''' <param name="animatedBitmap">Animated bitmap</param>
    ''' <param name="loopCount">Number of time the animation will run</param>
    ''' <param name="endOnFirstFrame">Flag the animation to end back on the first frame or on the last</param>
    Public Sub New(ByVal ctrl As Control, ByVal animatedBitmap As Bitmap, ByVal loopCount As Integer, ByVal endOnFirstFrame As Boolean)

        mBitmap = animatedBitmap
        mControl = ctrl
        mLoopCount = loopCount
        mLoopCounter = 0
        mFrameCounter = 0
        mStopped = False

        ' Frames are counted along the bitmap's first frame dimension, which is time for an
        ' animated GIF.
        Dim objDim As FrameDimension = New FrameDimension(mBitmap.FrameDimensionsList(0))

        If endOnFirstFrame Then
            'mTotalFrames shall be exactly the number of frames you must update to cover all the frames.  So, 
            'if there are 12 frames, mTotalFrames will be 12.  On the other hand, if I'm to end on the last frame
            'then the last frame is really what I flag as 0 (zero based), and mTotalFrames becomes 11
            mTotalFrames = mBitmap.GetFrameCount(objDim)
        Else
            ' For 12 frames and one loop, 12 updates bring the image back to frame 0, while 11
            ' updates leave it on the last frame, index 11.
            mTotalFrames = mBitmap.GetFrameCount(objDim) - 1
        End If

        mNotifyStopTimer = New Timer
        mNotifyStopTimer.Interval = 100

        ' With a loopCount of zero or less this timer is started only once the animation is
        ' stopped.
        Select Case mLoopCount
            Case Is > 0
                'Notify Stop Timer is only necessary if we are working with a set number of loops
                mNotifyStopTimer.Start()
        End Select

        'When new form is created, draw
        AddHandler ctrl.Paint, AddressOf OnPaintHandler
        ' The first paint sets the region from the bitmap's current frame.
        ctrl.Invalidate()

        'Start the Animation if possible
        If ImageAnimator.CanAnimate(mBitmap) Then
            ImageAnimator.Animate(mBitmap, AddressOf OnFrameChangedHandler)
        Else
            ' A bitmap that ImageAnimator cannot animate is marked stopped at once. The stop
            ' timer raises NotifyAnimationStopped on its first tick.
            mStopped = True
            mNotifyStopTimer.Start()
        End If

    End Sub

#Region "Drawing Methods"

    ''' <summary>
    ''' Each paint draws the current frame and recuts the region from it, using that frame's
    ''' upper-left pixel as the mask color.
    ''' </summary>
    Private Sub OnPaintHandler(ByVal sender As Object, ByVal e As PaintEventArgs)
        'Set new Background for Form
        BitmapRegionDrawer.UpdateRegion(mControl, e.Graphics, mBitmap)
    End Sub

    Private Sub OnFrameChangedHandler(ByVal sender As Object, ByVal e As EventArgs)

        ' An InvalidOperationException during a frame update is swallowed, so that frame
        ' change is simply skipped.
        Try
            'Handle The Animation logic
            If mLoopCount < 1 Then
                'Allow Animation to Continue Indefinitely
                ImageAnimator.UpdateFrames()
                mControl.Invalidate()
                Exit Sub
            End If

            ' mFrameCounter counts UpdateFrames calls in the current loop, up to mTotalFrames.
            ' The call after that ends the loop.
            If mFrameCounter < mTotalFrames Then
                mFrameCounter += 1
                ImageAnimator.UpdateFrames()
                mControl.Invalidate()
            Else
                ' mLoopCounter counts finished loops. Once it reaches mLoopCount the animation
                ' stops instead of advancing.
                mLoopCounter += 1
                If mLoopCounter < mLoopCount Then
                    'Continue Animation and Reset FrameCounter
                    mFrameCounter = 1
                    ' The counter restarts at 1, not 0, because this call itself advances a
                    ' frame.
                    ImageAnimator.UpdateFrames()
                    mControl.Invalidate()
                Else
                    'Stop Animation
                    Me.StopAnimate()
                End If
            End If

        Catch ex As InvalidOperationException
            'Do Nothing

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' In a single-line If every statement after Then belongs to it. So the timer stops only
    ''' after the event is raised, and the event is raised once.
    ''' </summary>
    Private Sub mNotifyStopTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mNotifyStopTimer.Tick
        'This Routine is executed when the Animation must run a set number of times before stopping.
        'This Routine simply verifies that the StopAnimation method has been called yet notifies all
        'subscribing clients through the event procedure.

        If mStopped Then RaiseEvent NotifyAnimationStopped(Me, mControl) : mNotifyStopTimer.Stop()

    End Sub

    ''' <summary>
    ''' Only unhooks the frame handler and sets mStopped. The stop event comes from the stop
    ''' timer's next tick.
    ''' </summary>
    Private Sub StopAnimate() Implements IControlAnimatorRunner.StopAnimate
        Try
            'Stop the Animation
            ImageAnimator.StopAnimate(mBitmap, AddressOf OnFrameChangedHandler)
            'Flag the RegionAnimator to Stop updating frames
            If Not mStopped Then mNotifyStopTimer.Start()
            mStopped = True
        Catch ex As InvalidOperationException
            'Do Nothing

        End Try
    End Sub

End Class

#End Region

''' <summary>
''' Handles animation events
''' </summary>
Public Class AnimationEventArgs
    Inherits EventArgs
    Private m_Control As Control

    ''' <summary>
    ''' Creates a new instance of AnimationEventArgs
    ''' </summary>
    ''' <param name="ctrl">Animated control</param>
    Friend Sub New(ByVal ctrl As Control)
        m_Control = ctrl
    End Sub

    ''' <summary>
    ''' Animated control
    ''' </summary>
    Public ReadOnly Property AnimatedControl() As Control
        Get
            Return m_Control
        End Get
    End Property
End Class
