' Adds validation and an automatic line total to a typed dataset table. The table's Valid asks
' each row to check itself, and each row marks its own CODE column error. The ColumnChanged
' handler keeps TOTAL equal to QTE times PRIXU.
Partial Class dts_fac_lgnOther

    Partial Class TBL_FAC_LGNOTHERDataTable
        Inherits Global.System.Data.TypedTableBase(Of TBL_FAC_LGNOTHERRow)

        Public Function Valid(ByVal idStatus As Integer) As Boolean
            Dim bIsValid As Boolean = True
            Dim tmpbIsValid As Boolean
            For Each aTBL_FAC_LGNOTHERRow As TBL_FAC_LGNOTHERRow In Me.Rows
                tmpbIsValid = aTBL_FAC_LGNOTHERRow.Valid(idStatus)
                ' Once false the result stays false, but the loop still visits every row so each
                ' row gets its error marks.
                If bIsValid Then bIsValid = tmpbIsValid
            Next
            Return bIsValid
        End Function


        Private Sub TBL_FAC_LGNOTHERDataTable_ColumnChanged(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanged
            If e.Column.ColumnName = Me.QTEColumn.ColumnName OrElse e.Column.ColumnName = Me.PRIXUColumn.ColumnName Then
                Dim r As TBL_FAC_LGNOTHERRow = CType(e.Row, TBL_FAC_LGNOTHERRow)
                Dim q As Decimal = 0
                Dim p As Decimal = 0
                If Not r.IsQTENull Then q = r.QTE
                If Not r.IsPRIXUNull Then p = r.PRIXU
                ' Nulls count as zero, so QTE 3 with PRIXU null gives TOTAL 0; writing TOTAL
                ' raises ColumnChanged again but fails the name test, so there is no recursion.
                r.TOTAL = q * p
            End If
        End Sub
    End Class

    Partial Public Class TBL_FAC_LGNOTHERRow
        Inherits Global.System.Data.DataRow

        Public Function Valid(ByVal idStatus As Integer) As Boolean
            Dim bIsValid As Boolean = True
            If Me.IsCODENull() OrElse Me.CODE = "" Then
                Me.SetColumnError(Me.tableTBL_FAC_LGNOTHER.CODEColumn.ColumnName, "This field is compulsory")
                bIsValid = False
            Else
                ' An empty message clears any earlier error on CODE.
                Me.SetColumnError(Me.tableTBL_FAC_LGNOTHER.CODEColumn.ColumnName, "")
            End If
            Return bIsValid
        End Function
    End Class
End Class
