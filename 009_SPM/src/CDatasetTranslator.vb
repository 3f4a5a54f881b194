''' <summary>
''' Shared single instance that overwrites, in place, each non-null value of the named DataTable
''' column with the text CTranslator.getLocalStr returns for it. Cell values are cast to String, and
''' DBNull cells are left untouched.
''' </summary>
Public Class CDatasetTranslator
    Private Shared translator As CDatasetTranslator
    Private Sub New()

    End Sub

    Public Shared Function getInstance() As CDatasetTranslator
        If translator Is Nothing Then translator = New CDatasetTranslator()
        Return translator
    End Function

    Public Sub translate(ByRef tbl As DataTable, ByVal columnName As String)
        Dim localizer As CTranslator = CTranslator.getInstance()
        Dim row As DataRow

        For Each row In tbl.Rows
            If TypeOf row(columnName) Is DBNull Then
            Else
                row(columnName) = localizer.getLocalStr(CType(row(columnName), String))
            End If
        Next
    End Sub
End Class
