Partial Class CCamembert

    Private Sub InitializeComponent()
        ' 
        ' CCamembert
        ' 
        Me.SuspendLayout()

    End Sub

End Class
