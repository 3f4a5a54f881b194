Partial Class dts_reminder
End Class
