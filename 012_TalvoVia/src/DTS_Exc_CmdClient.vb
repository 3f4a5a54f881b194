Partial Class DTS_Exc_CmdClient

Partial Class TBL_EXC_CMDCLIENTDataTable

End Class

End Class
