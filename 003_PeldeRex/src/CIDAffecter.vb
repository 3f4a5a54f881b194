Public Class CIDAffecter

    ''' <summary>
    ''' Le tableau doit être MODIFIÉ
    ''' </summary>
    Public Shared Sub ReAffect(ByRef tbl As DataTable, ByVal ids As ArrayList, ByVal idspread As Integer)

        If ids Is Nothing Then
            tbl.AcceptChanges()
        Else

            ' The grid's primary-key column receives the ids, so the grid needs one.
            Dim gd As CGridDescriptor = CAllGridDescriptor.getInstance(0, Nothing).getGridDescriptor(idspread)

            'Parcours du tableau
            For Each row As DataRow In tbl.Rows
                ' Ids are used in row order, and only Added rows take one. For example, Added rows
                ' A and B with ids {41, 42} give A=41 and B=42.
                If row.RowState = DataRowState.Added Then
                    ' Affectation du ID
                    row(gd.getPrimaryKeyRow.NOMCHAMPS) = ids(0)
                    ' This empties the caller's list. If there are fewer ids than Added rows,
                    ' ids(0) throws.
                    ids.RemoveAt(0)

                End If
            Next
            'On teste après si le nombre d'éléments restants
            If ids.Count > 0 Then
                ' This is thrown before AcceptChanges, so the ids already written stay as pending
                ' changes.
                Throw New Exception("CIDAffecter.reAffect : plus d'ids que de row modified.")
            End If

            'on ferme le tableau
            tbl.AcceptChanges()

        End If
    End Sub

    ''' <summary>
    ''' Le tableau doit être MODIFIÉ
    ''' </summary>
    Public Shared Function ReAffect(ByRef tbl As DataTable, ByVal id As Integer, ByVal ids As ArrayList) As Integer
        ' Writes no row. When ids is Nothing it returns 0 and leaves changes pending. When ids is
        ' empty it returns id.
        If ids Is Nothing Then
            Return 0
        Else
            If ids.Count = 0 Then
                tbl.AcceptChanges()
                Return id
            Else

                ' The list is not consumed, and any ids after the first are ignored.
                Dim i As Integer = CInt(ids(0))

                ' On ferme le tableau
                tbl.AcceptChanges()
                Return i

            End If
        End If
    End Function
End Class
