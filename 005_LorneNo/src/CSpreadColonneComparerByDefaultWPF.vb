' Orders WPF DataGrid columns by DisplayIndex, ascending, for sorting column lists.
Imports Microsoft.Windows.Controls

Public Class CSpreadColonneComparerByDefaultWPF
    Implements IComparer(Of System.Windows.Controls.DataGridColumn)

    Public Function Compare(x As System.Windows.Controls.DataGridColumn, y As System.Windows.Controls.DataGridColumn) As Integer Implements System.Collections.Generic.IComparer(Of System.Windows.Controls.DataGridColumn).Compare

        ' Equal indexes return 0, so tied columns keep no guaranteed order under an unstable sort
        ' such as List.Sort.
        If x.DisplayIndex < y.DisplayIndex Then
            Return -1
        ElseIf x.DisplayIndex > y.DisplayIndex Then
            Return 1
        Else
            Return 0
        End If

    End Function

End Class
