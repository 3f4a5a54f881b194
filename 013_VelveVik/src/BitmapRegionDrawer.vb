Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

''' <summary><para>
''' The BitmapRegionDrawer class allows to draw a .NET control according to the shape of a transparent 
''' bitmap.
''' </para><para>
''' Once drawn on the control surface, events which allow to detect mouse moves over the control can be 
''' raised. But always draw the control in the Paint event of the underlying control because it will
''' remove your drawing otherwise.
''' </para></summary>
Public NotInheritable Class BitmapRegionDrawer

#Region "Constructor"
    ''' <summary>
    ''' Initializes a new instance of the <see cref="BitmapRegionDrawer"/> class.
    ''' </summary>
    Private Sub New()

    End Sub

#End Region

#Region "Public Shared functions"

    ''' <summary>
    ''' Updates the region region of a control according to the shape of a bitmap
    ''' </summary>
    ''' <param name="ctrl">Control whose region must be updated</param>
    ''' <param name="graph">Graphics object of the control (as of System.Drawing.Graphics)</param>
    ''' <param name="bmp">Bitmap to draw (as of System.Drawing.BitmapRegionDrawer)</param>
    ''' <remarks>This function is usually called in the Paint event of the parent control with Color.Magenta as the mask color</remarks>
    Public Overloads Shared Sub UpdateRegion(ByVal ctrl As Control, ByVal graph As Graphics, ByVal bmp As Bitmap)

        ' The upper-left pixel is taken as the mask color, so every pixel of that exact color
        ' anywhere in the bitmap is cut out too. Returning early on Nothing avoids GetPixel on
        ' a null bitmap and leaves the control unchanged.
        If bmp Is Nothing Then Return

        'Update the region of the control with the color of the upper left corner
        'as the mask color
        UpdateRegion(ctrl, graph, bmp, bmp.GetPixel(0, 0))

    End Sub

    ''' <summary>
    ''' Updates the region region of a control according to the shape of a bitmap
    ''' </summary>
    ''' <param name="ctrl">Control whose region must be updated</param>
    ''' <param name="graph">Graphics object of the control  (as of System.Drawing.Graphics)</param>
    ''' <param name="bmp">Bitmap to draw  (as of System.Drawing.BitmapRegionDrawer)</param>
    ''' <param name="maskColor">Color abscent in the Bitmap that will act as the mask color</param>
    ''' <remarks>Broadcast reference : http://www.codeproject.com/csharp/bitmapregiondrawer.asp</remarks>
    Public Overloads Shared Sub UpdateRegion(ByVal ctrl As Control, ByVal graph As Graphics, ByVal bmp As Bitmap, ByVal maskColor As Color)

        ' A null bitmap leaves the control's bounds, region and drawing untouched.
        If bmp Is Nothing Then Return

        'Get the GraphicsPath from the bitmap, this path will be
        'the shape of the form
        Dim myPath As GraphicsPath = GetBitmapGraphicsPath(bmp, maskColor)

        ' The path is Nothing only for a null bitmap. A bitmap that is all mask color gives an
        ' empty path, so none of the control shows. The control is sized to the bitmap before
        ' the region is set, because the path's rectangles start at 0,0 in bitmap pixels.
        If Not myPath Is Nothing Then

            Dim rect As RectangleF = myPath.GetBounds

            'Set the size of the owner control according to the size of the bitmap
            ctrl.SetBounds(ctrl.Location.X, ctrl.Location.Y, bmp.Width, bmp.Height)

            'Update the form region
            ctrl.Region = New Region(myPath)

            'Update the form background
            graph.DrawImage(bmp, New Point(0, 0))

            'Release resources
            myPath.Dispose()
            myPath = Nothing

        End If

    End Sub

    ''' <summary>
    ''' Function that turns a bitmap into a GraphicsPath with a specific mask color
    ''' </summary>
    ''' <param name="bmp">The bitmap to convert into a GraphicsPath  (as of System.Drawing.BitmapRegionDrawer)</param>
    ''' <param name="maskColor">Color abscent in the Bitmap that will act as the mask color</param>
    ''' <returns>A GraphicsPath of the Bitmap cut with the specified mask color</returns>
    ''' <remarks>
    ''' This function uses 2 functions:
    ''' - UpdateControlRegion and BitmapGraphicsPath()
    ''' - GraphicsPath to render the control (use BitmapRegionDrawer.UpdateControlRegion())
    ''' </remarks>
    ''' <example>
    ''' <code language="BASIC">
    ''' Imports BitmapRegionDrawer
    ''' 
    '''   Private Sub CirclePic_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles CirclePic.Paint
    ''' 
    '''       UpdateRegion(CirclePic, e.Graphics, CircleBmp, Color.Magenta)
    ''' 
    ''' End Sub
    '''</code>
    ''' </example>
    Protected Friend Shared Function GetBitmapGraphicsPath(ByVal bmp As Bitmap, ByVal maskColor As Color) As GraphicsPath

        ' Zero offsets put each rectangle at its own pixel coordinates. These match the
        ' control's client area once UpdateRegion has sized the control to the bitmap.
        Return GetBitmapGraphicsPath(bmp, maskColor, 0, 0)

    End Function

    ''' <summary>
    ''' Function that turns a bitmap into a GraphicsPath with a specific mask color
    ''' </summary>
    ''' <param name="bmp">The bitmap to convert into a GraphicsPath  (as of System.Drawing.BitmapRegionDrawer)</param>
    ''' <param name="maskColor">Color abscent in the Bitmap that will act as the mask color</param>
    ''' <param name="startX">X Position where the bitmap starts in the region</param>
    ''' <param name="startY">Y Position where the bitmap starts in the region</param>
    ''' <returns>A GraphicsPath of the Bitmap cut with the specified mask color</returns>
    ''' <remarks>
    ''' This function uses 2 functions:
    ''' - UpdateControlRegion and BitmapGraphicsPath()
    ''' - GraphicsPath to render the control (use BitmapRegionDrawer.UpdateControlRegion())
    ''' </remarks>
    ''' <example>
    ''' <code language="BASIC">
    ''' Imports BitmapRegionDrawer
    ''' 
    ''' Private Sub CirclePic_Paint( ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs ) Handles CirclePic.Paint
    ''' 
    '''       UpdateRegion( CirclePic, e.Graphics, CircleBmp, Color.Magenta )
    ''' 
    ''' End Sub
    ''' </code>
    ''' </example>
    Protected Friend Shared Function GetBitmapGraphicsPath(ByVal bmp As Bitmap, ByVal maskColor As Color, ByVal startX As Single, ByVal startY As Single) As GraphicsPath

        ' Returns Nothing only for a null bitmap. The scan makes about one GetPixel call per
        ' pixel, and it runs again on every Paint that reaches UpdateRegion.
        If bmp Is Nothing Then Return Nothing

        'Start with an empty path
        Dim gp As New GraphicsPath
        ' x0 marks where the current run of non-mask pixels begins.
        Dim x, y, x0 As Integer

        'Loop through the whole bitmap
        For y = 0 To bmp.Height - 1
            ' The inner Do loop advances x itself, which VB allows for a For variable. Next x
            ' then also steps over the mask pixel that ended the run, so nothing is lost. With
            ' mask M and a row M A A M A, this yields a rectangle at x 1 of width 2 and one at
            ' x 4 of width 1.
            For x = 0 To bmp.Width - 1

                'Get the color of the current screen portion
                Dim aColor As Color = bmp.GetPixel(x, y)

                'Check if this part of the bitmap is transparent
                If aColor.ToArgb() <> maskColor.ToArgb() Then
                    'The first transparent pixel in the row.
                    x0 = x
                    'Seek foward in the row until a non-transparent
                    'pixel is found. We want to find the offset for x
                    'only, so the y coordinate stays constant in this
                    'loop.
                    Do While x <= bmp.Width - 1
                        'Get the color of the current screen portion
                        aColor = bmp.GetPixel(x, y)
                        ' x is left on the first mask pixel, so x - x0 is the run length.
                        If aColor.ToArgb() = maskColor.ToArgb() Then
                            Exit Do
                        End If
                        ' At the end of a row x reaches Width, so a run touching the right
                        ' edge still gets its full width.
                        x += 1
                    Loop
                    'Add one rectangle to the current path.
                    'GraphicsPath concatenates all the regions
                    gp.AddRectangle(New RectangleF(x0 + startX, y + startY, x - x0, 1))
                End If
            Next x
        Next y

        ' The caller owns the returned path and disposes it. It holds one rectangle, one pixel
        ' high, per run.
        Return gp

    End Function

#End Region

End Class
