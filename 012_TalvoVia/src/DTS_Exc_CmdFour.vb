Partial Class DTS_Exc_CmdFour
  Partial Class TBL_EXC_CMDFOURDataTable


  End Class

End Class
