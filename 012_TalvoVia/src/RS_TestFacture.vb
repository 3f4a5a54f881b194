' Exposes CTestFacture through the generic RSDocServer, paired with CDeleteDoc_RRQ, and names the
' service by ToString.
Imports DRADEREX.DocumentFactory.TEST_FACTURE


Public Class RS_TestFacture
    Inherits RSDocServer(Of CTestFacture, CDeleteDoc_RRQ)
    Public Overrides Function GetServiceName() As String
        Return ToString()
    End Function
End Class
