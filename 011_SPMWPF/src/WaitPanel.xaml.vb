' Sets the wait panel's image from an embedded resource when it loads.
Imports System.Windows
Imports System.Windows.Controls

Public Class WaitPanel

    Private Sub WaitPanel_Loaded(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Me.Loaded
        pb.Image = My.Resources.iconebleu_orange32
    End Sub
End Class
