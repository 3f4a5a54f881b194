Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input

Public Class usr_tbxTiers_proto

    ''' <summary>
    ''' Opens the window on the Down key, at the box's left edge (only its left is set). The key is marked
    ''' handled, so it goes no further.
    ''' </summary>
    Private Sub tbx_PreviewKeyDown(sender As Object, e As KeyEventArgs) Handles tbx.PreviewKeyDown
        If e.Key = Windows.Input.Key.Down Then
            Dim win As New win_tbxTiers_proto
            Dim pt As Point = tbx.PointToScreen(New Point(0, 0))
            Dim logicalPoint As Point = PresentationSource.FromVisual(tbx).CompositionTarget.TransformFromDevice.Transform(pt)

            win.Left = logicalPoint.X
            e.Handled = True
            win.ShowDialog()


        End If
    End Sub


End Class
