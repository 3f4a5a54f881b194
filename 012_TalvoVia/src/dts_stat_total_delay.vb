Partial Public Class dts_stat_total_delay
End Class
