Partial Class DTS_Scrap
End Class
