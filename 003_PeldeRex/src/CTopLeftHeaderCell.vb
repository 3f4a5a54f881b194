''' <summary>
''' Paints the grid's top-left header cell as the base class does, then draws Icon on top, 3 pixels
''' from the left edge and centred vertically. For example, a 24-pixel-high cell at Y = 0 with a
''' 16-pixel icon gives Y = 0 + 12 - 8 = 4. With a null Icon the plain header stays. The constructor
''' sets the icon, and the property can replace it later.
''' </summary>
Public Class CTopLeftHeaderCell
    Inherits System.Windows.Forms.DataGridViewTopLeftHeaderCell

    Public Sub New(ByVal icon As Drawing.Icon)
        Me.Icon = icon
    End Sub
    Public Property Icon As Drawing.Icon
    Protected Overrides Sub Paint(ByVal graphics As System.Drawing.Graphics, ByVal clipBounds As System.Drawing.Rectangle, ByVal cellBounds As System.Drawing.Rectangle, ByVal rowIndex As Integer, ByVal cellState As System.Windows.Forms.DataGridViewElementStates, ByVal value As Object, ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As System.Windows.Forms.DataGridViewCellStyle, ByVal advancedBorderStyle As System.Windows.Forms.DataGridViewAdvancedBorderStyle, ByVal paintParts As System.Windows.Forms.DataGridViewPaintParts)
        MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts)
        If Not Icon Is Nothing Then
            graphics.DrawIcon(Icon, cellBounds.Location.X + 3, CInt(cellBounds.Location.Y + (cellBounds.Size.Height / 2) - (Icon.Height / 2)))
        End If
    End Sub
End Class
