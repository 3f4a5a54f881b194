' Draws a pie chart in a panel from a CDiagram whose values are read as percentages of a full
' circle. setDiagram stores the data and repaints. OnPaint fits a square into the client area with
' rect and fills and outlines one slice per value, clockwise from the right-hand horizontal. When
' ShowText is on, it also places a percent caption in each slice through getCentrePart. Changing
' the data, the caption flag or the size forces an immediate repaint.
Imports System.Math
Public Class CCamembert
    Inherits System.Windows.Forms.Panel
    ''' <summary>
    ''' Pairs a caption with the top-left point where it is drawn, so captions can be painted after
    ''' every slice.
    ''' </summary>
    Private Class PointText
        Public p As Point
        Public t As String
        Public Sub New(ByVal p As Point, ByVal t As String)
            Me.p = p
            Me.t = t
        End Sub
    End Class
    Private m_diagram As CDiagram
    Private m_showText As Boolean = True
    Public Sub New()
        ' Double-buffered user painting keeps the frequent Refresh calls from flickering.
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.UserPaint, True)
    End Sub

    Public Property ShowText() As Boolean
        Get
            Return m_showText
        End Get
        Set(ByVal value As Boolean)
            m_showText = value
            Me.Refresh()
        End Set
    End Property

    Public Sub setDiagram(ByVal diagram As CDiagram)
        m_diagram = diagram
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Returns the largest square that fits the area, centred along its longer side and shrunk by
    ''' one pixel so the outline stays inside; a 200x100 area gives X 50, Y 0 and size 99.
    ''' </summary>
    Private Function rect(ByVal clip As Rectangle) As Rectangle
        Dim pieRect As Rectangle

        If clip.Width > clip.Height Then
            pieRect.X = clip.Width / 2 - clip.Height / 2
            pieRect.Y = clip.Y
            pieRect.Width = clip.Height
            pieRect.Height = clip.Y + clip.Height
            pieRect.Height -= 1
            pieRect.Width -= 1
        Else
            pieRect.X = clip.X
            pieRect.Y = clip.Height / 2 - clip.Width / 2

            pieRect.Width = clip.X + clip.Width

            pieRect.Height = clip.Width
            pieRect.Height -= 1
            pieRect.Width -= 1
        End If

        If pieRect.Width = 0 Then pieRect.Width = 1
        If pieRect.Height = 0 Then pieRect.Height = 1

        Return (pieRect)
    End Function

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        If Me.Visible = False Then
            Exit Sub
        End If
        Dim pieRect As Rectangle
        pieRect = Me.rect(Me.ClientRectangle)
        Dim g As Graphics
        g = e.Graphics
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        ' In the designer, or before any data is set, the panel shows a plain orange disc.
        If Me.DesignMode OrElse m_diagram Is Nothing Then
            g.FillEllipse(Brushes.Orange, pieRect)
            g.DrawEllipse(Pens.Black, pieRect)
        Else
            If m_diagram Is Nothing Then Return
            Dim points As New List(Of PointText)
            Dim angleDebut As Single
            angleDebut = 0
            For Each v As CDiagramValue In m_diagram.Values
                Dim angle As Single
                ' A value of 25 becomes 90 degrees, and each slice starts where the previous one
                ' ended.
                angle = CType(360 * v.Value / 100, Single)
                Using sliceBrush As New SolidBrush(v.Color)
                    g.FillPie(sliceBrush, pieRect, angleDebut, angle)
                End Using
                g.DrawPie(Pens.Black, pieRect, angleDebut, angle)
                If ShowText Then
                    Dim pCentre As Point = getCentrePart(angleDebut, angle)
                    Dim caption As String = v.Value.ToString & "%"
                    ' A zero slice gets an empty caption, so no stray 0% lands on a slice
                    ' boundary.
                    If v.Value = 0 Then
                        caption = ""
                    End If
                    Dim textSize As SizeF = g.MeasureString(caption, Me.Font, 1000)
                    Dim x As Double = pCentre.X - textSize.Width / 2
                    Dim y As Double = pCentre.Y - textSize.Height / 2
                    points.Add(New PointText(New Point(CType(x, Integer), CType(y, Integer)), caption))
                End If
                angleDebut += angle
            Next
            ' Captions are drawn in a second pass so slices painted later cannot cover them.
            If ShowText Then
                For Each p As PointText In points
                    g.DrawString(p.t, Me.Font, Brushes.Black, CType(p.p.X, Integer), CType(p.p.Y, Integer))
                Next
            End If
        End If
    End Sub
    Private Function toRadian(ByVal degree As Double) As Double
        Return (degree * Math.PI / 180)
    End Function
    ''' <summary>
    ''' Returns the point on the slice's bisecting angle at half the radius, and the caption is
    ''' centred there. For a 99-pixel square at the origin and a slice from 0 to 90 degrees, the
    ''' bisector is 45 degrees and the point is about (67, 67). Screen Y grows downward, so the
    ''' angles turn clockwise like FillPie.
    ''' </summary>
    Private Function getCentrePart(ByVal angleDepart As Double, ByVal angleRelatif As Double) As Point
        Dim centreX As Double
        Dim centreY As Double
        Dim pieRect As Rectangle
        pieRect = Me.rect(Me.ClientRectangle)
        centreX = pieRect.X + pieRect.Width / 2
        centreY = pieRect.Y + pieRect.Height / 2
        Dim rayon As Double
        rayon = pieRect.Width / 2
        Dim pointX As Double
        pointX = centreX + Cos(toRadian(angleDepart + angleRelatif / 2)) * rayon / 2
        Dim pointY As Double
        pointY = centreY + Sin(toRadian(angleDepart + angleRelatif / 2)) * rayon / 2
        Dim result As Point
        result = New Point(pointX, pointY)
        Return result
    End Function
    ''' <summary>
    ''' The square depends on the client size, so the chart is redrawn on every resize.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal eventargs As System.EventArgs)
        MyBase.OnResize(eventargs)
        Me.Refresh()
    End Sub
End Class
