Partial Class dts_priceList
End Class
