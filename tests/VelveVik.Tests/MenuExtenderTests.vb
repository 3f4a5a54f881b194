Imports VelveVik
Imports Xunit

Public Class MenuExtenderTests

    ''' <summary>A menu item whose owner-draw events the test can raise.</summary>
    Private Class TestItem
        Inherits MenuItem

        ''' <summary>
        ''' The text "-" makes this item a separator.
        ''' </summary>
        Public Sub New(ByVal text As String)
            MyBase.New(text)
        End Sub

        ''' <summary>
        ''' OnMeasureItem is protected, so this raises the event directly with a height of 0 and
        ''' returns the size that the attached handler writes into the event args.
        ''' </summary>
        Public Function Measure(ByVal g As Graphics) As Size
            Dim e As New MeasureItemEventArgs(g, Index, 0)
            OnMeasureItem(e)
            Return New Size(e.ItemWidth, e.ItemHeight)
        End Function

        ''' <summary>
        ''' Draws the item into a new bitmap of the given size, using the menu font and the given
        ''' state, so the test can read its pixels.
        ''' </summary>
        Public Function Draw(ByVal size As Size, ByVal state As DrawItemState) As Bitmap
            Dim bmp As New Bitmap(size.Width, size.Height)
            Using g As Graphics = Graphics.FromImage(bmp)
                OnDrawItem(New DrawItemEventArgs(g, SystemInformation.MenuFont, New Rectangle(Point.Empty, size), Index, state))
            End Using
            Return bmp
        End Function
    End Class

    <Fact>
    Public Sub Measures_and_draws_the_items_of_a_menu()
        Dim open As New TestItem("Open a very long document name")
        Dim sep As New TestItem("-")
        Dim close As New TestItem("Close")
        close.Checked = True
        ' Adding the items to a ContextMenu gives them the Index passed in the event args.
        Dim menu As New ContextMenu(New MenuItem() {open, sep, close})

        Using ext As New MenuExtender
            ext.BackStyle = MenuExtender.MenuDrawStyle.Solid
            ext.BackColor1 = Color.White
            ext.SideBarStyle = MenuExtender.MenuDrawStyle.Solid
            ext.SideBarColor1 = Color.Green
            ext.FocusType = MenuExtender.MenuDrawStyle.Solid
            ext.FocusColor1 = Color.Orange
            For Each item As MenuItem In menu.MenuItems
                ' SetDrawMenu(item, True) turns OwnerDraw on, as checked below.
                ext.SetDrawMenu(item, True)
            Next
            ext.SetTag(sep, "Edit")
            Assert.True(open.OwnerDraw)

            Dim openSize, sepSize, closeSize As Size
            Dim textSize As SizeF
            Using bmp As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bmp)
                openSize = open.Measure(g)
                sepSize = sep.Measure(g)
                closeSize = close.Measure(g)
                textSize = g.MeasureString(open.Text, SystemInformation.MenuFont)
            End Using
            ' The open item must be the measured width of its text plus 26 pixels, and its height
            ' plus 6: text measured at 180 by 14 gives 206 by 20.
            Assert.Equal(CInt(textSize.Width) + 22 + 4, openSize.Width)
            Assert.Equal(CInt(textSize.Height) + 6, openSize.Height)
            ' The separator's height does not come from its text.
            Assert.Equal(12, sepSize.Height)
            Assert.Equal(75, closeSize.Width)

            Using bmp As Bitmap = open.Draw(openSize, DrawItemState.None)
                ' Pixel (20, 1) lies in the green side bar, and the pixel 3 from the right edge
                ' lies in the white solid background.
                Assert.Equal(Color.Green.ToArgb, bmp.GetPixel(20, 1).ToArgb)
                Assert.Equal(Color.White.ToArgb, bmp.GetPixel(openSize.Width - 3, 1).ToArgb)
            End Using
            Using bmp As Bitmap = close.Draw(closeSize, DrawItemState.Selected)
                ' In the Selected state, the orange focus fill reaches 3 pixels from the right
                ' edge.
                Assert.Equal(Color.Orange.ToArgb, bmp.GetPixel(closeSize.Width - 3, 2).ToArgb)
                ' The check mark replaces the image in the side bar.
                Assert.Contains(Enumerable.Range(0, 18).SelectMany(Function(x) Enumerable.Range(0, closeSize.Height).Select(Function(y) bmp.GetPixel(x, y).ToArgb)),
                                Function(c) c = Color.Black.ToArgb)
            End Using
            ' The separator is drawn as wide as the open item, and at (26, 4) it must show
            ' GrayText.
            Using bmp As Bitmap = sep.Draw(New Size(openSize.Width, sepSize.Height), DrawItemState.None)
                Assert.Equal(SystemColors.GrayText.ToArgb, bmp.GetPixel(26, 4).ToArgb)
            End Using
        End Using
    End Sub

End Class
