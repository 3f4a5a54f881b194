Partial Public Class DTS_Rep_Invoice
End Class
