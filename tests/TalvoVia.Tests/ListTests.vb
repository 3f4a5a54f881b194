Imports Xunit

''' <summary>
''' Document lists read through their RS classes, as FRM_NewList does.
''' </summary>
<Collection("Database")>
Public Class ListTests

    Private ReadOnly m_db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
    End Sub

    <Fact>
    Public Sub TheQuotationListGivesTheStatusLabel()
        ' Status 4 has its STATUT row: the list shows its label, a resource key.
        Execute(m_db, "INSERT INTO DEVISCLIENT (IDDEVISCLIENT, NUMDOC, IDSITE, IDCLIENT, IDSTATUT) VALUES (7730, 'Q7730', 1, 73, 4)")

        Dim result As CListResult = New RSQuotation().getListe(PeldeRex.eModeLoading.All, Nothing, " and iddevisclient = 7730 ")
        Dim list As New dts_listeDevisClient
        result.datasetBinary.ReadDataIntoDataSet(list)

        Assert.Equal(1, list.TBL_VLIST_DEVISCLIENT.Count)
        Assert.Equal("Quotation_Envoyée", list.TBL_VLIST_DEVISCLIENT(0).statut)
    End Sub

    <Fact>
    Public Sub TheCustomerInvoiceListGivesTheStatusLabel()
        ' The invoice list (grid 2114) is read by CCustomerInvoice, not by a CDocServer.
        Execute(m_db, "INSERT INTO FACTURE (IDFACTURE, IDTYPEFACTURE, NUMDOC, IDTIERS, IDSTATUT) VALUES (7731, 1, 'I7731', 73, 61)")

        Dim result As CListResult = New RSCustomerInvoice().getListe(PeldeRex.eModeLoading.All, Nothing, " and idfacture = 7731 ")
        Dim list As New dts_listeFactureClient
        result.datasetBinary.ReadDataIntoDataSet(list)

        Assert.Equal(1, list.TBL_VLISTE_FACTURECLIENT.Count)
        Assert.Equal("Facture_EnAttenteDeValidation", list.TBL_VLISTE_FACTURECLIENT(0).STATUT)
    End Sub

End Class
