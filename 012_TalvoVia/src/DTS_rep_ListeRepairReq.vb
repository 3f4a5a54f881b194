Partial Class DTS_rep_ListeRepairReq

End Class
