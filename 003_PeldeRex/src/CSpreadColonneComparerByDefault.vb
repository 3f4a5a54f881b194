''' <summary>
''' Orders grid columns by ascending DisplayIndex, so sorting a column list with it gives their
''' on-screen order. Columns with equal indexes compare as 0.
''' </summary>
Public Class CSpreadColonneComparerByDefault
    Implements System.Collections.Generic.IComparer(Of System.Windows.Forms.DataGridViewColumn)

    Public Function Compare(ByVal x As System.Windows.Forms.DataGridViewColumn, ByVal y As System.Windows.Forms.DataGridViewColumn) As Integer Implements System.Collections.Generic.IComparer(Of System.Windows.Forms.DataGridViewColumn).Compare
        If x.DisplayIndex < y.DisplayIndex Then
            Return -1
        End If
        If x.DisplayIndex > y.DisplayIndex Then
            Return 1
        End If
        Return 0
    End Function
End Class
