''' <summary>
''' A PictureBox that plays the images of an ImageList as an animation: setting the list shows its
''' first image at once, and each timer Tick moves to the next image, going back to the first after
''' the last. Frames change only between startAnimate and stopAnimate. startAnimate does nothing
''' unless a list is set and Interval is nonzero.
''' </summary>
Public Class CImageAnimator
    Inherits PictureBox

    Private m_imgList As ImageList
    Private m_current As Integer
    Private WithEvents m_timer As Timer

    Public Sub New()
        m_current = 0
        m_timer = New Timer
    End Sub

    ''' <summary>
    ''' The timer is stopped and released only on an explicit dispose, before the base control is
    ''' released.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso m_timer IsNot Nothing Then
            m_timer.Stop()
            m_timer.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' ImageList associée à l'animation
    ''' </summary>
    Public Property ImageList() As ImageList
        Set(ByVal value As ImageList)
            m_imgList = value
            setCurrent(True)
        End Set
        Get
            Return m_imgList
        End Get
    End Property

    Public Property Interval() As Integer
        Set(ByVal value As Integer)
            m_timer.Interval = value
        End Set
        Get
            Return m_timer.Interval
        End Get
    End Property

    Public Sub startAnimate()
        If (m_imgList Is Nothing Or m_timer.Interval = 0) Then
            Exit Sub
        End If

        m_timer.Start()
    End Sub

    Public Sub stopAnimate()
        m_timer.Stop()
    End Sub

    Private Sub setCurrent(Optional ByVal init As Boolean = False)
        ' With no list or an empty list, both the shown image and the index stay as they were.
        If (m_imgList Is Nothing OrElse m_imgList.Images.Count <= 0) Then
            Exit Sub
        End If

        If (init) Then
            m_current = 0
        Else
            m_current += 1
        End If

        ' With 3 images the index runs 0, 1, 2, then back to 0. This also resets an index left too
        ' high after the list shrank.
        If (m_current >= m_imgList.Images.Count) Then
            m_current = 0
        End If

        Me.Image = m_imgList.Images(m_current)
    End Sub

    Private Sub m_timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_timer.Tick
        Call setCurrent()
    End Sub
End Class
