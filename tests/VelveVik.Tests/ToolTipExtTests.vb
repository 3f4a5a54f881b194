Imports VelveVik
Imports Xunit

Public Class ToolTipExtTests

    ''' <summary>A button the test can hover.</summary>
    Private Class HoverButton
        Inherits Button

        ''' <summary>
        ''' OnMouseHover is protected, so this raises the hover event without a real mouse.
        ''' </summary>
        Public Sub Hover()
            OnMouseHover(EventArgs.Empty)
        End Sub
    End Class

    <Fact>
    Public Sub Shows_the_tip_of_a_control_over_a_real_form()
        Using frm As New Form, tip As New ToolTipExt
            ' Manual start position is needed for the form to keep the Location set below.
            frm.StartPosition = FormStartPosition.Manual
            frm.Location = New Point(100, 100)
            frm.Size = New Size(400, 300)
            Dim btn As New HoverButton With {.Location = New Point(50, 50), .Size = New Size(100, 30), .Text = "Save"}
            frm.Controls.Add(btn)
            frm.Show()
            ' DoEvents handles the pending messages of Show, so the button is on screen before
            ' PointToScreen and the hover.
            Application.DoEvents()

            Dim shownFor As Control = Nothing
            ' The handler records which control the Shown event names, checked after the hover.
            AddHandler tip.Shown, Sub(s, e) shownFor = e.Control
            tip.StemPosition = StemPosition.CenterControl
            tip.SetToolTipTitle(btn, "Save")
            tip.SetToolTipText(btn, "Saves the document to the database")

            btn.Hover()

            Assert.True(tip.IsShown())
            Assert.Same(btn, shownFor)
            ' The stem tip (16 px from the left edge, TopLeft) touches the centre of the button.
            Dim centre As Point = btn.PointToScreen(New Point(50, 15))
            ' The button's centre is (50, 15) in its own coordinates. With the centre on screen at
            ' (300, 265), the tip must be at (284, 265).
            Assert.Equal(New Point(centre.X - 16, centre.Y), tip.Location)
            Dim textWidth As Integer = TextRenderer.MeasureText("Saves the document to the database", frm.Font).Width
            ' The tip is at least as wide as its text in the form's font and no wider than 600.
            Assert.InRange(tip.Size.Width, textWidth, 600)

            tip.Close()
            Assert.False(tip.IsShown())
        End Using
    End Sub

    <Fact>
    Public Sub Near_the_screen_edge_the_tip_turns_to_stay_on_screen()
        Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
        Using frm As New Form, tip As New ToolTipExt
            frm.StartPosition = FormStartPosition.Manual
            ' The form is flush with the right edge of the working area, so a tip with its stem at
            ' the left would not fit. The stem turns to TopRight and the whole tip stays in the
            ' area.
            frm.Location = New Point(area.Right - 200, 100)
            frm.Size = New Size(200, 150)
            Dim btn As New Button With {.Location = New Point(50, 50), .Size = New Size(100, 30)}
            frm.Controls.Add(btn)
            frm.Show()
            Application.DoEvents()

            tip.StemPosition = StemPosition.CenterControl
            tip.Show(btn, "Saves the document to the database", "Save", Nothing)

            Assert.Equal(StemOrientationType.TopRight, tip.StemOrientation)
            Assert.True(area.Contains(New Rectangle(tip.Location, tip.Size)))
            tip.Close()
        End Using
    End Sub

End Class
