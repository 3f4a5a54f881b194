Partial Class dts_listeCmdFour
End Class
