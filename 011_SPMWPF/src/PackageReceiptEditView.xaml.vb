''' <summary>
''' Asks what to change on the selected package lines. A flag left undetermined (Nothing) leaves its
''' column as it is; AWB and Comment are written only when ticked, Qty only when entered.
''' </summary>
Public Class PackageReceiptEditView

    Public Sub New()
        InitializeComponent()
        Me.DataContext = Me
    End Sub

    Public Property IsUnpackMenu As Boolean?
    Public Property IsPartially As Boolean?
    Public Property Qty As Decimal?
    Public Property IsPhysically As Boolean?
    Public Property DatePhysically As Date = Date.Today
    Public Property IsAWB As Boolean
    Public Property AWB As String
    Public Property IsComment As Boolean
    Public Property Comment As String

    Private Sub ok_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs)
        Me.DialogResult = True
    End Sub

End Class
