Partial Class DTS_format
    Partial Public Class TBL_FORMATDataTable
    End Class

End Class
