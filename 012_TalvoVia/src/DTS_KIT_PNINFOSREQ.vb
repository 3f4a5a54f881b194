Partial Class DTS_KIT_PNINFOSREQ

End Class
