Imports System.Data.SqlClient
Imports System.Reflection
Imports Xunit

''' <summary>
''' The tabs of a repair requisition that list its receipts and deliveries and its invoices (FRM_RepairReq), signed in
''' as admin, against the SQL Server stand-in.
''' </summary>
<Collection("Database")>
Public Class RepairTabsTests
    Implements IDisposable

    ''' <summary>
    ''' This fixture gives the connection string used to read back what the receipt saved.
    ''' </summary>
    Private ReadOnly m_db As SqlServerFixture

    ''' <summary>
    ''' The setup matches the receipt tests: parameters are read again once URLSERVER is "DEV", the
    ''' admin sign-in must succeed, and only then is the main window created and shown.
    ''' </summary>
    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
        SPM.Module1.InitRessources()
        SPM.Module1.LitParametres()
        SPM.Module1.m_SPMRegistryKey.SetValue("URLSERVER", "DEV")
        SPM.Module1.LitParametres()
        SPM.Module1.CreeServices()
        Assert.True(SPM.Module1.Connecte("admin", "admin"))
        SPM.Module1.CreeFenetrePrincipale()
        SPM.Module1.m_MDI.Show()
        Application.DoEvents()
        Using cn As New SqlConnection(m_db.ConnectionString)
            cn.Open()
            ' Deleting before inserting lets the setup run again; part 9712 is the repairable,
            ' non-serialised part used by the requisition below.
            Call New SqlCommand("DELETE FROM REF WHERE IDREF = 9712", cn).ExecuteNonQuery()
            Call New SqlCommand("INSERT INTO REF (IDREF, PN, IDUOMBASE, SERIALISE, REPARABLE) VALUES (9712, 'PN-TAB', 1, 0, 1)", cn).ExecuteNonQuery()
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        SPM.Module1.m_MDI.Dispose()
    End Sub

    ' A saved requisition gets its receipt from its RF button (ticked line, store from the store button, File > Save);
    ' the requisition's RF/DN tab lists the receipt and its invoices tab none.
    <Fact>
    Public Sub TheRFDNTabOfARepairRequisitionListsItsReceipt()
        Dim req As New TalvoVia.CRepairReq
        req.CMD.IDCLIENT = 3
        req.CMD.IDSITE = 1
        req.CMD.IDDEVISE = 1
        req.CMD.IDCRITICITE = 1
        req.CMD.NUMDOC = "RRQ-TAB1"
        req.CMD.IDFORMAT = 8
        req.CMD.IDUSER_DOC = 1
        req.Ligne = New TalvoVia.DTS_rep_lgncmdclient
        Dim line = req.Ligne.TBL_REP_LGNCMDCLIENT.NewTBL_REP_LGNCMDCLIENTRow
        line.IDREF = 9712
        line.PN = "PN-TAB"
        line.QTYTOREPAIR = 1
        line.IDREPAIRSTATION = 4
        line.EXCHANGERATEDATE = Date.Today
        req.Ligne.TBL_REP_LGNCMDCLIENT.AddTBL_REP_LGNCMDCLIENTRow(line)
        req.Dataset.AcceptChanges()
        req.CMD.SetAdded()
        ' The first idCmd entry of the save result is the new requisition's id, which the receipt
        ' and both tab queries use.
        Dim idReq As Integer = CInt(SPM_Core.Module1.rs_RepairReq.save(req, 1).idCmd(0))
        SPM.Module1.webPN.DeclarePNStore({9712}, 1)

        Dim rf As New SPM.FRM_RECEIPT
        rf.Mode = 2
        rf.IDReception = 0
        rf.MdiParent = SPM.Module1.m_MDI
        rf.FenetreParent = SPM.Module1.m_MDI
        Assert.True(rf.open())
        rf.CreateRF_FromRepReq("RRQ-TAB1", idReq)
        Application.DoEvents()
        ' Row 0 is ticked, then the store button of row 1 opens the store list, from which the
        ' first row is selected.
        Clic(rf, "FPS_RECEIPT", 0, SPM.Constantes.FPS_COL_RECEIPT_SELECTION, New FarPoint.Win.FpCheckBox)
        Clic(rf, "FPS_RECEIPT", 1, SPM.Constantes.FPS_COL_RECEIPT_STORE_BUTTON, New FarPoint.Win.FpButton)
        Application.DoEvents()
        Dim stores As SPM.FRM_Liste = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_Liste)().Last()
        CType(Membre(stores, "FPS_LISTE_Sheet1"), FarPoint.Win.Spread.SheetView).AddSelection(0, 0, 1, 1)
        CType(Membre(stores, "BTN_SELECT"), Button).PerformClick()
        Application.DoEvents()
        ' The timer clicks the first button of each modal form shown during SaveDocument, which
        ' answers Yes to its questions.
        Using Garde As New System.Windows.Forms.Timer With {.Interval = 500}
            AddHandler Garde.Tick, Sub()
                                       For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                           f.Controls.OfType(Of Button)().First().PerformClick()
                                       Next
                                   End Sub
            Garde.Start()
            rf.SaveDocument()
        End Using
        ' The receipt's number is read from the form before Close, so that it can be compared with
        ' the NUMDOC listed in the tab.
        Dim numRF As String = CType(Membre(rf, "TBX_NUMBER"), TextBox).Text
        rf.Close()
        Dim idRece As Integer
        Using cn As New SqlConnection(m_db.ConnectionString)
            cn.Open()
            ' CInt throws if no receipt is linked to the requisition, so a failed save stops the
            ' test here.
            idRece = CInt(New SqlCommand("SELECT IDRECE FROM RECE WHERE IDREP_CMDCLIENT = " & idReq, cn).ExecuteScalar())
        End Using

        ' As FRM_RepairReq.loadRFDNTab and loadInvoiceTab load them (grids 2026 and 2037).
        Dim liste = CType(SPM_Core.Module1.rs_RepairReq.getRFDNListe(idReq), TalvoVia.DTS_rep_rfdn_cmdclient_plus_four).TBL_AUTRESPEC
        ' Each tab row is written as NUMDOC:RF:IDRECE. The expected result is a single row for
        ' this receipt, with RF equal to 1.
        Assert.Equal({numRF & ":1:" & idRece}, liste.Cast(Of TalvoVia.DTS_rep_rfdn_cmdclient_plus_four.TBL_AUTRESPECRow)().Select(Function(r) r.NUMDOC & ":" & r.RF & ":" & r.IDRECE).ToArray())
        ' No invoice has been made for the requisition, so its invoices tab must be empty.
        Assert.Equal(0, SPM_Core.Module1.rs_RepairReq.getInvoices(idReq).TBL_VREP_FACTURECMDCLIENT.Count)
    End Sub

End Class
