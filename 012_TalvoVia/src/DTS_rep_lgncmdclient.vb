Partial Class DTS_rep_lgncmdclient


    Partial Public Class TBL_REP_LGNCMDCLIENTDataTable

    End Class

End Class
