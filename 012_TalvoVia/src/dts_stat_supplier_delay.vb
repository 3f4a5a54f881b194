Partial Class dts_stat_supplier_delay
End Class
