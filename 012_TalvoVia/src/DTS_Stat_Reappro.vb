Partial Public Class DTS_Stat_Reappro

    Partial Class TBL_STAT_REAPPRODataTable

    End Class

End Class
