' Serves customer invoices through RSDocServer, using the object's ToString as its service name.
Imports DRADEREX_DBTools

Public Class RSCustomerInvoiceNew
    Inherits RSDocServer(Of CFAC_CustomerInvoice, CFAC_CustomerInvoiceDelete)

    Public Overrides Function GetServiceName() As String
        Return Me.ToString
    End Function
End Class
