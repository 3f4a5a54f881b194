Partial Class DTS_Rep_RFLinker
    Partial Public Class TBL_VREP_RFLINKERDataTable
    End Class

End Class
