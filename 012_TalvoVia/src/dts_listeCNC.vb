Partial Class dts_listeCNC
    Partial Class TBL_VLIST_CNCDataTable
    End Class
End Class
