Imports Xunit

''' <summary>
''' Repair requisitions, repair orders and exchanges saved, listed and read back through their RS
''' services, as the repair and exchange windows do (issue 21).
''' </summary>
<Collection("Database")>
Public Class RepairTests

    Private ReadOnly m_db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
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
        req.Dataset.AcceptChanges()
        req.CMD.SetAdded()

        Dim saved As CSaveReturn = rs.save(req, 1)
        Dim read As CRepairReq = rs.loadDocument(CInt(saved.idCmd(0)), 1)
        Dim liste As New DataSet
        Dim result = rs.getListe()
        result.ReadSchemaIntoDataSet(liste)
        result.ReadDataIntoDataSet(liste)

        Assert.Equal("CREF-T1", read.CMD.REFCLIENT)
        Assert.Equal(3, read.CMD.IDCLIENT)
        Assert.Equal(2101, read.Line.IDREF)
        Assert.Equal(2D, read.Line.QTYTOREPAIR)
        Assert.Equal(4, read.Line.IDREPAIRSTATION)
        Assert.Equal(1, liste.Tables(0).Select("NUMDOC = 'RRQ-T1' AND PN = 'REP-PN'").Length)
    End Sub

End Class
