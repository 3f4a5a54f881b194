' Extends the typed dataset's TBL_InfoFacturation table by attaching a handler to its own
' row-changing event.
Partial Class DTS_CoordFacturation
    Partial Class TBL_InfoFacturationDataTable

        ''' <summary>
        ''' The body is empty, so each row change passes through this handler unchanged.
        ''' </summary>
        Private Sub TBL_InfoFacturationDataTable_TBL_InfoFacturationRowChanging(ByVal sender As System.Object, ByVal e As TBL_InfoFacturationRowChangeEvent) Handles Me.TBL_InfoFacturationRowChanging

        End Sub

    End Class
End Class
