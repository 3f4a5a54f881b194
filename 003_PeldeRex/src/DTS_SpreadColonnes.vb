' Extends the typed dataset's spread-column table with handlers for its column-changing and
' row-changing events, neither of which alters the proposed values or rejects the change.
Partial Public Class DTS_SpreadColonnes
    Partial Public Class TBL_SpreadColonneDataTable
        Private Sub TBL_SpreadColonneDataTable_ColumnChanging(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            ' The match is by column name, and a change to FORMAT goes through exactly as
            ' proposed.
            If (e.Column.ColumnName = Me.FORMATColumn.ColumnName) Then
            End If
        End Sub

        Private Sub TBL_SpreadColonneDataTable_TBL_SpreadColonneRowChanging(ByVal sender As System.Object, ByVal e As TBL_SpreadColonneRowChangeEvent) Handles Me.TBL_SpreadColonneRowChanging
        End Sub
    End Class
End Class
