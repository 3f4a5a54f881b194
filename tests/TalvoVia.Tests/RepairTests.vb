Imports Xunit

''' <summary>
''' Repair requisitions, repair orders and exchanges saved, listed and read back through their RS
''' services, as the repair and exchange windows do.
''' </summary>
<Collection("Database")>
Public Class RepairTests

    ''' <summary>
    ''' The shared database fixture, handed in by xUnit through the constructor.
    ''' </summary>
    Private ReadOnly m_db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
        ' Part 2101 is inserted once and reused: it is reparable, in base unit 1, and every
        ' requisition, order and exchange below refers to it.
        If CInt(Scalar(m_db, "SELECT COUNT(*) FROM REF WHERE IDREF = 2101")) = 0 Then
            Execute(m_db, "INSERT INTO REF (IDREF, PN, IDUOMBASE, REPARABLE) VALUES (2101, 'REP-PN', 1, 1)")
        End If
    End Sub

    ' FRM_RepairReq: a new requisition with its line, saved as File > Save does, then listed and reopened.
    <Fact>
    Public Sub ARepairRequisitionIsSavedListedAndReopened()
        Dim rs As New RSRepairReq
        Dim req As New CRepairReq
        req.CMD.IDCLIENT = 3
        req.CMD.IDSITE = 1
        req.CMD.IDDEVISE = 1
        req.CMD.NUMDOC = "RRQ-T1"
        req.CMD.IDFORMAT = 8
        req.CMD.REFCLIENT = "CREF-T1"
        req.CMD.DATECMD = New Date(2026, 3, 5)
        req.Ligne = New DTS_rep_lgncmdclient
        Dim line = req.Ligne.TBL_REP_LGNCMDCLIENT.NewTBL_REP_LGNCMDCLIENTRow
        line.IDREF = 2101
        line.PN = "REP-PN"
        line.QTYTOREPAIR = 2
        line.IDREPAIRSTATION = 4
        line.IDREPAIRTYPE = 2
        line.EXCHANGERATEDATE = New Date(2026, 3, 5)
        req.Ligne.TBL_REP_LGNCMDCLIENT.AddTBL_REP_LGNCMDCLIENTRow(line)
        ' DataRow.SetAdded only works on an Unchanged row, so AcceptChanges must come first. The
        ' header is then handed to save in the Added state.
        req.Dataset.AcceptChanges()
        req.CMD.SetAdded()

        ' idCmd(0) is the id of the saved requisition, which loadDocument reopens.
        Dim saved As CSaveReturn = rs.save(req, 1)
        Dim read As CRepairReq = rs.loadDocument(CInt(saved.idCmd(0)), 1)
        Dim liste As New DataSet
        Dim result = rs.getListe()
        ' The schema is read before the data so that the list table has its columns before rows
        ' are filled in and selected by NUMDOC and PN.
        result.ReadSchemaIntoDataSet(liste)
        result.ReadDataIntoDataSet(liste)

        Assert.Equal("CREF-T1", read.CMD.REFCLIENT)
        Assert.Equal(3, read.CMD.IDCLIENT)
        Assert.Equal(2101, read.Line.IDREF)
        Assert.Equal(2D, read.Line.QTYTOREPAIR)
        Assert.Equal(4, read.Line.IDREPAIRSTATION)
        Assert.Equal(1, liste.Tables(0).Select("NUMDOC = 'RRQ-T1' AND PN = 'REP-PN'").Length)
    End Sub

    ' FRM_DELIVERY made from a repair requisition (GetRepairRequisitionInfos): the note's customer is the requisition's.
    <Fact>
    Public Sub ADeliveryFromARepairRequisitionNamesItsCustomer()
        Dim rs As New RSRepairReq
        Dim idReq As Integer = CInt(rs.save(NewRequisition("RRQ-T40"), 1).idCmd(0))
        ' A requisition whose id is its customer's id would name the right customer by chance.
        If idReq = 3 Then idReq = CInt(rs.save(NewRequisition("RRQ-T41"), 1).idCmd(0))

        ' Client is the customer's "code - name", read through the requisition's id.
        Assert.Equal("CUST1 - Customer one", rs.getInfosDiversRepReqAsSRequisition(idReq).Client)
    End Sub

    ' FRM_RepairOrder: made from a saved requisition (btn_createRO), given its repair shop and prices, saved, listed and reopened.
    <Fact>
    Public Sub ARepairOrderMadeFromARequisitionIsSavedListedAndReopened()
        Dim req As CRepairReq = NewRequisition("RRQ-T2")
        Dim idReq As Integer = CInt(New RSRepairReq().save(req, 1).idCmd(0))
        Dim rs As New RSRepairCmdFour

        ' Builds the order from the stored requisition. The asserted repair shop 4 matches the
        ' IDREPAIRSTATION given to the requisition's line in NewRequisition.
        Dim ro As CRepairCmdFour = rs.getROFromRepReq(idReq)
        ro.CMD.IDUSER_DOC = 1
        ro.Line.PRIXLABOR = 120
        ro.Line.PRIXSPARES = 30
        ro.Line.EXCHANGERATEDATE = New Date(2026, 3, 6)
        ro.Dataset.AcceptChanges()
        ro.CMD.SetAdded()
        ' As for the requisition, the header goes back to Added after AcceptChanges so that save
        ' creates the order.
        Dim idRo As Integer = CInt(rs.save(ro, 1).idCmd(0))
        Dim read As CRepairCmdFour = rs.loadDocument(idRo, 1)

        Assert.Equal(4, read.CMD.IDTIERS_REPAIRSHOP)
        Assert.Equal(idReq, read.CMD.IDREP_CMDCLIENT)
        Assert.Equal(120D, read.Line.PRIXLABOR)
        Assert.Equal(2101, read.Line.IDREF)
        Assert.Equal(1, ListOf(rs.getListe()).Select("IDCMDFOUR = " & idRo & " AND NUMDOCREQ = 'RRQ-T2'").Length)
    End Sub

    ' FRM_RepairOrder: its teardown report (the quotation box's attachment) and its scrap (FRM_Scrap), saved and read
    ' back; the scrap row keeps its id and its order's line, so that a changed fee is saved on it.
    <Fact>
    Public Sub ARepairOrderKeepsItsTeardownReportAndItsScrap()
        Dim idReq As Integer = CInt(New RSRepairReq().save(NewRequisition("RRQ-T39"), 1).idCmd(0))
        Dim rs As New RSRepairCmdFour
        Dim ro As CRepairCmdFour = rs.getROFromRepReq(idReq)
        ro.CMD.IDUSER_DOC = 1
        ro.Dataset.AcceptChanges()
        ro.CMD.SetAdded()
        Dim idRo As Integer = CInt(rs.save(ro, 1).idCmd(0))

        ' The order is reopened before it is edited, so the following save works on the stored
        ' rows.
        ro = rs.loadDocument(idRo, 1)
        ro.CMD.TEARDOWNREPORT = "/tmp/teardown-T39.pdf"
        ro.Scrap = New DTS_Scrap
        Dim scrap = ro.Scrap.TBL_SCRAP.NewTBL_SCRAPRow
        scrap.FRAIS = 25
        scrap.COMMENTAIRE = "Beyond repair"
        scrap.DATESCRAP = New Date(2026, 3, 7)
        ro.Scrap.TBL_SCRAP.AddTBL_SCRAPRow(scrap)
        rs.save(ro, 1)
        ro = rs.loadDocument(idRo, 1)
        ' Changes the fee of the scrap saved above from 25 to 30 on the row that was read back.
        ro.Scrap.TBL_SCRAP(0).FRAIS = 30
        rs.save(ro, 1)

        Dim read As CRepairCmdFour = rs.loadDocument(idRo, 1)
        Assert.Equal("/tmp/teardown-T39.pdf", read.CMD.TEARDOWNREPORT)
        ' ToString("0") formats the fee without decimals, so 30 compares as "30".
        Assert.Equal({"30", "Beyond repair"}, {read.Scrap.TBL_SCRAP(0).FRAIS.ToString("0"), read.Scrap.TBL_SCRAP(0).COMMENTAIRE})
        ' The scrap id read back must equal the SCRAP row joined through REP_LGNCMDFOUR to this
        ' order's line, so the changed fee was saved on that row.
        Assert.Equal(read.Scrap.TBL_SCRAP(0).ID, CInt(Scalar(m_db, "SELECT S.ID FROM SCRAP S JOIN REP_LGNCMDFOUR L ON L.ID = S.IDREP_LGNCMDFOUR WHERE L.IDDOCPARENT = " & idRo)))
    End Sub

    ' FRM_ExcClient and FRM_ExcFour: a customer flat exchange and a vendor exchange order saved, listed and reopened.
    <Fact>
    Public Sub ExchangesAreSavedListedAndReopened()
        Dim rsExc As New RSExcClient
        Dim exc As New CExcClient
        exc.CMD.IDTIERS_CUSTOMER = 3
        exc.CMD.IDOUTLET = 1
        exc.CMD.IDCURRENCY = 1
        exc.CMD.IDCRITICITE = 1
        exc.CMD.IDEXCTYPE = 1
        exc.CMD.NUMDOC = "EXC-T1"
        exc.CMD.REFCUSTOMER = "XREF-1"
        exc.Ligne = New DTS_Exc_LgnCmdClient
        Dim line = exc.Ligne.TBL_EXC_LGNCMDCLIENT.NewTBL_EXC_LGNCMDCLIENTRow
        line.IDREF = 2101
        line.PN = "REP-PN"
        line.LEADTIME_RETURNFROMCUSTOMER = 10
        line.EXCHANGERATEDATE = New Date(2026, 3, 5)
        exc.Ligne.TBL_EXC_LGNCMDCLIENT.AddTBL_EXC_LGNCMDCLIENTRow(line)
        exc.Dataset.AcceptChanges()
        exc.CMD.SetAdded()
        Dim idExc As Integer = CInt(rsExc.save(exc, 1).idCmd(0))

        Dim rsEo As New RSExcFour
        Dim eo As New CExcFour
        eo.CMD.IDTIERS_FOUR = 4
        eo.CMD.IDSITE = 1
        eo.CMD.IDDEVISE = 1
        eo.CMD.IDCRITICITE = 1
        eo.CMD.NUMDOC = "EO-T1"
        ' Links the vendor exchange order to the customer exchange saved just above; the later
        ' assertions read this link back.
        eo.CMD.IDEXC_CMDCLIENT = idExc
        eo.Ligne = New DTS_Exc_LgnCmdFour
        Dim eoLine = eo.Ligne.TBL_EXC_LGNCMDFOUR.NewTBL_EXC_LGNCMDFOURRow
        eoLine.IDREF = 2101
        eoLine.PRIXEXCHANGE = 80
        eoLine.EXCHANGERATEDATE = New Date(2026, 3, 5)
        eo.Ligne.TBL_EXC_LGNCMDFOUR.AddTBL_EXC_LGNCMDFOURRow(eoLine)
        eo.Dataset.AcceptChanges()
        eo.CMD.SetAdded()
        Dim idEo As Integer = CInt(rsEo.save(eo, 1).idCmd(0))

        Dim readExc As CExcClient = rsExc.loadDocument(idExc, 1)
        Dim readEo As CExcFour = rsEo.loadDocument(idEo, 1)
        Assert.Equal("XREF-1", readExc.CMD.REFCUSTOMER)
        Assert.Equal(10, readExc.Line.LEADTIME_RETURNFROMCUSTOMER)
        Assert.Equal(idExc, readEo.CMD.IDEXC_CMDCLIENT)
        Assert.Equal(80D, readEo.Line.PRIXEXCHANGE)
        Assert.Equal(1, ListOf(rsExc.getListe()).Select("NUMDOC = 'EXC-T1'").Length)
        Assert.Equal(1, ListOf(rsEo.getListe()).Select("NUMDOC = 'EO-T1'").Length)
        ' FRM_RECEIPT and FRM_DELIVERY show the exchange's customer and vendor read by getInfosDivers.
        Assert.Equal("CUST1 - Customer one", rsExc.getInfosDiversExcClient(idExc).Tiers)
        ' For exchange orders, Client carries the vendor's "code - name".
        Assert.Equal("VEND1 - Vendor one", rsEo.getInfosDiversExchangeOrderAsSRequisition(idEo).Client)
    End Sub

    ''' <summary>
    ''' Builds a one-line requisition ready to be saved as new. Compared with the first test, it
    ''' also sets criticality, user, incoterm, condition and description, then puts the header back
    ''' to Added after AcceptChanges.
    ''' </summary>
    Private Shared Function NewRequisition(ByVal numdoc As String) As CRepairReq
        Dim req As New CRepairReq
        req.CMD.IDCLIENT = 3
        req.CMD.IDSITE = 1
        req.CMD.IDDEVISE = 1
        req.CMD.IDCRITICITE = 1
        req.CMD.NUMDOC = numdoc
        req.CMD.IDFORMAT = 8
        req.CMD.IDUSER_DOC = 1
        req.Ligne = New DTS_rep_lgncmdclient
        Dim line = req.Ligne.TBL_REP_LGNCMDCLIENT.NewTBL_REP_LGNCMDCLIENTRow
        line.IDREF = 2101
        line.PN = "REP-PN"
        line.QTYTOREPAIR = 2
        line.IDREPAIRSTATION = 4
        line.IDREPAIRTYPE = 2
        line.IDINCOTERM = 1
        line.IDCOND = 1
        line.DESCRIPTION = "Pump"
        line.EXCHANGERATEDATE = New Date(2026, 3, 5)
        req.Ligne.TBL_REP_LGNCMDCLIENT.AddTBL_REP_LGNCMDCLIENTRow(line)
        req.Dataset.AcceptChanges()
        req.CMD.SetAdded()
        Return req
    End Function

    ''' <summary>
    ''' Reads the schema and then the data of a serialized list, and returns its first table.
    ''' </summary>
    Private Shared Function ListOf(ByVal result As AMS_DBTools.CDatasetBinarySerializer) As DataTable
        Dim liste As New DataSet
        result.ReadSchemaIntoDataSet(liste)
        result.ReadDataIntoDataSet(liste)
        Return liste.Tables(0)
    End Function

End Class
