Partial Class DTS_Exc_ListeCmdFour
    Partial Public Class TBL_VEXC_LISTECMDFOURDataTable

    End Class

End Class
