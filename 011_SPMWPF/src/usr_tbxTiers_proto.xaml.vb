Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input

Public Class usr_tbxTiers_proto

    Private Sub tbx_KeyDown(sender As Object, e As KeyEventArgs) Handles tbx.KeyDown
        If e.Key = Windows.Input.Key.Down Then
            Dim win As New win_tbxTiers_proto

            win.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' Tunnels before tbx_KeyDown for the same press. Only this handler moves the window, and only
    ''' horizontally.
    ''' </summary>
    Private Sub tbx_PreviewKeyDown(sender As Object, e As KeyEventArgs) Handles tbx.PreviewKeyDown
        If e.Key = Windows.Input.Key.Down Then
            Dim win As New win_tbxTiers_proto
            Dim pt As New Point(Canvas.GetLeft(tbx), Canvas.GetTop(tbx))
            Dim xx As Point = PointFromScreen(pt)

            win.Left = xx.X
            win.ShowDialog()


        End If
    End Sub


End Class
