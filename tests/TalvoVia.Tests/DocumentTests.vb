Imports Xunit

''' <summary>
''' Documents created, saved and read back through their RS classes, as the client does.
''' </summary>
<Collection("Database")>
Public Class DocumentTests

    ''' <summary>
    ''' The shared database fixture, handed in by xUnit through the constructor; every helper call
    ''' in these tests goes through its connection string.
    ''' </summary>
    Private ReadOnly m_db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
        ' xUnit builds a new instance for each test, so this check keeps third party 50 from being
        ' inserted twice. That one row is the quotation's customer, the order's vendor and the
        ' invoice's party.
        If CInt(Scalar(m_db, "SELECT COUNT(*) FROM TIERS WHERE IDTIERS = 50")) = 0 Then
            Execute(m_db, "INSERT INTO TIERS (IDTIERS, CODE, NOM, IDDEVISE, IDTVA, IDDELAISPAIEMENT, IDMODEPAIEMENT) VALUES (50, 'ACME', 'Acme Aviation', 1, 1, 1, 1)")
        End If
    End Sub

    <Fact>
    Public Sub AQuotationIsSavedAndReadBack()
        Dim numdoc As New CNumDoc
        ' Takes a fresh quotation number; its NUMDOC id and label are copied onto the document so
        ' that the saved quotation refers to that number.
        numdoc.getNewNumDoc(TypeNumDoc.Quotation, 1, 1)
        Dim quotation As New CQuotation
        quotation.IDNumDoc = numdoc.idNumDoc
        quotation.Numero = numdoc.Libelle
        quotation.IDClient = 50
        quotation.IDSite = 1
        quotation.IDDevise = 1
        quotation.IDTVA = 1
        quotation.IDModePaiement = 1
        quotation.IDDelaisPaiement = 1
        quotation.RefClient = "REF-42"
        quotation.DateDevis = New Date(2024, 3, 5)

        Dim idNumDoc As Integer
        ' save returns a CQuotation_Return whose idRetour is the new quotation's id, which
        ' getGeneralInfos then reads back under the "QUOTATION_PN" name.
        Dim saved As CQuotation_Return = New RSQuotation().save(quotation, idNumDoc, 1, False)
        Dim read As CQuotation = New RSQuotation().getGeneralInfos(saved.idRetour, "QUOTATION_PN", 1)

        Assert.True(saved.idRetour > 0)
        Assert.Equal(numdoc.Libelle, read.Numero)
        Assert.Equal(50, read.IDClient)
        Assert.Equal("REF-42", read.RefClient)
    End Sub

    <Fact>
    Public Sub APurchaseOrderIsSavedAndReadBack()
        Dim numdoc As New CNumDoc
        numdoc.getNewNumDoc(TypeNumDoc.PO, 1, 1)
        Dim po As New CPO
        po.IDNumDoc = numdoc.idNumDoc
        po.Numero = numdoc.Libelle
        po.IDFournisseur = 50
        po.IDSite = 1
        po.IDDevise = 1
        po.IDTVA = 1
        po.IDModePaiement = 1
        po.IDDelaisPaiement = 1
        po.RefFournisseur = "VREF-7"
        po.DateCmd = New Date(2024, 3, 5)

        Dim idNumDoc As Integer
        ' Unlike RSQuotation, RSPO.save gives the new order's id directly as an Integer.
        Dim idPO As Integer = New RSPO().save(po, idNumDoc, 1)
        Dim read As CPO = New RSPO().getGeneralInfos(idPO, "PO_PN", 1)

        Assert.True(idPO > 0)
        Assert.Equal(numdoc.Libelle, read.Numero)
        Assert.Equal(50, read.IDFournisseur)
        Assert.Equal("VREF-7", read.RefFournisseur)
    End Sub

    <Fact>
    Public Sub ACustomerInvoiceIsSavedAndReadBack()
        Dim numdoc As New CNumDoc
        numdoc.getNewNumDoc(TypeNumDoc.CustomerInvoice, 1, 1)
        Dim invoice As New CCustomerInvoice
        invoice.IDNumDoc = numdoc.idNumDoc
        invoice.Numero = numdoc.Libelle
        invoice.IDTiers = 50
        invoice.IDSite = 1
        invoice.IDDevise = 1
        invoice.IDTVA = 1
        invoice.IDModePaiement = 1
        invoice.IDDelaisPaiement = 1
        invoice.ReferenceTiers = "CREF-9"
        invoice.DateCaptured = New Date(2024, 3, 5)

        Dim idNumDoc As Integer
        Dim idFacture As Integer = New RSCustomerInvoice().save(invoice, idNumDoc, 1)
        ' The invoice reader takes one more argument than the quotation and order readers, passed
        ' here as False.
        Dim read As CCustomerInvoice = New RSCustomerInvoice().getGeneralInfos(idFacture, "CUSTOMERINVOICE_PN", 1, False)

        Assert.True(idFacture > 0)
        Assert.Equal(numdoc.Libelle, read.Numero)
        Assert.Equal(50, read.IDTiers)
        Assert.Equal("CREF-9", read.ReferenceTiers)
    End Sub

    ' frm_customerInvoice saves a stored invoice whose number has no NUMDOC row (IDNUMDOC null): the number is
    ' registered under the customer invoice sub-type and the change is kept.
    <Fact>
    Public Sub ACustomerInvoiceWithoutNumberRowIsModified()
        Dim numdoc As New CNumDoc
        numdoc.getNewNumDoc(TypeNumDoc.CustomerInvoice, 1, 1)
        Dim invoice As New CCustomerInvoice
        invoice.IDNumDoc = numdoc.idNumDoc
        invoice.Numero = numdoc.Libelle
        invoice.IDTiers = 50
        invoice.IDSite = 1
        invoice.IDDevise = 1
        invoice.IDTVA = 1
        invoice.IDModePaiement = 1
        invoice.IDDelaisPaiement = 1
        invoice.DateCaptured = New Date(2024, 3, 5)
        Dim idNumDoc As Integer
        Dim idFacture As Integer = New RSCustomerInvoice().save(invoice, idNumDoc, 1)
        ' These two statements put the invoice in the state described above: the invoice no longer
        ' points at a number row, and the row itself is removed.
        Execute(m_db, "UPDATE FACTURE SET IDNUMDOC = NULL WHERE IDFACTURE = @p0", idFacture)
        Execute(m_db, "DELETE FROM NUMDOC WHERE IDNUMDOC = @p0", numdoc.idNumDoc)

        Dim read As CCustomerInvoice = New RSCustomerInvoice().getGeneralInfos(idFacture, "CUSTOMERINVOICE_PN", 1, False)
        read.ReferenceTiers = "CREF-10"
        ' modify must register the number again. The last assertion looks the label up in NUMDOC,
        ' and the only row it can find is one that modify created, since the original row was
        ' deleted.
        Call New RSCustomerInvoice().modify(read, idNumDoc, 1)

        Assert.Equal("CREF-10", New RSCustomerInvoice().getGeneralInfos(idFacture, "CUSTOMERINVOICE_PN", 1, False).ReferenceTiers)
        Assert.Equal(CInt(TypeDocument.CInvoice), CInt(Scalar(m_db, "SELECT IDSOUSTYPEDOC FROM NUMDOC WHERE LIBELLE = @p0", numdoc.Libelle)))
    End Sub

    <Fact>
    Public Sub TheOrdersOfACustomerInvoiceAreListed()
        ' The same id 6471 is used for the invoice and the order, and CMDINFACTURE links the two.
        ' getListeCommande must then give exactly one order, whose NumCommande is the order's
        ' NUMDOC.
        Execute(m_db, "INSERT INTO FACTURE (IDFACTURE, IDTYPEFACTURE, NUMDOC, IDTIERS, IDSITE) VALUES (6471, 1, 'CI-T6471', 50, 1)")
        Execute(m_db, "INSERT INTO CMDCLIENT (IDCMDCLIENT, IDCLIENT, IDSITE, NUMDOC, REFCLIENT) VALUES (6471, 50, 1, 'REQ-T6471', 'CR-6471')")
        Execute(m_db, "INSERT INTO CMDINFACTURE (IDFACTURE, IDCMD) VALUES (6471, 6471)")

        Dim orders As SCommande() = New RSCustomerInvoice().getListeCommande(6471)

        Assert.Equal("REQ-T6471", Assert.Single(orders).NumCommande)
    End Sub
End Class
