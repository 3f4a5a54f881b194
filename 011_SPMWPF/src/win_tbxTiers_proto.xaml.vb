''' <summary>
''' Dialog window that closes itself when its button is clicked.
''' </summary>
Public Class win_tbxTiers_proto
    Private Sub Button_Click(sender As Object, e As Windows.RoutedEventArgs)
        Close()
    End Sub
End Class
