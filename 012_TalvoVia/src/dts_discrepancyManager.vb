Partial Public Class dts_discrepancyManager
    Partial Class TBL_GET_DISCREPANCYDataTable

    End Class

End Class
