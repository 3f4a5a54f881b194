Imports System.Data.SqlClient
Imports System.Reflection
Imports Xunit

''' <summary>
''' The receipt (FRM_RECEIPT) that the RF button of a saved repair requisition opens, signed in as admin, against
''' the SQL Server stand-in.
''' </summary>
<Collection("Database")>
Public Class RepairReceiptTests
    Implements IDisposable

    ''' <summary>
    ''' The "Database" collection shares this fixture across the test classes that use it; its
    ''' connection string reaches the database that the tests seed with SQL and then query to check
    ''' what the windows saved.
    ''' </summary>
    Private ReadOnly m_db As SqlServerFixture

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs before every test. Parameters are
    ''' read again after URLSERVER is set to "DEV", so that the services created next use that
    ''' value. The admin sign-in must succeed before the main window is created and shown. DoEvents
    ''' lets the shown window handle its pending messages.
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
            ' Deleting before inserting lets the setup run again over rows left by an earlier run.
            ' Part 9711 is the non-serialised, repairable part that every test here uses.
            Call New SqlCommand("DELETE FROM REF WHERE IDREF = 9711", cn).ExecuteNonQuery()
            Call New SqlCommand("INSERT INTO REF (IDREF, PN, IDUOMBASE, SERIALISE, REPARABLE) VALUES (9711, 'PN-RF', 1, 0, 1)", cn).ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Each constructor creates a new main window, so the one from this test is disposed here,
    ''' together with the child windows it holds.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        SPM.Module1.m_MDI.Dispose()
    End Sub

    ' The RF button of a saved requisition (btn_createRF: FRM_RECEIPT.CreateRF_FromRepReq) gives its line; the line is
    ' ticked and given its store from the store button's list, File > Save (Yes) saves it, File > List receipts shows it
    ' and the receipt reopens with the requisition's line in that store.
    <Fact>
    Public Sub TheReceiptOfARepairRequisitionIsSavedListedAndReopened()
        ' The requisition is built in memory: its header and one line of one unit of part 9711
        ' sent to repair station 4. It is saved through the service rather than through its
        ' window.
        Dim req As New TalvoVia.CRepairReq
        req.CMD.IDCLIENT = 3
        req.CMD.IDSITE = 1
        req.CMD.IDDEVISE = 1
        req.CMD.IDCRITICITE = 1
        req.CMD.NUMDOC = "RRQ-RF1"
        req.CMD.IDFORMAT = 8
        req.CMD.IDUSER_DOC = 1
        req.Ligne = New TalvoVia.DTS_rep_lgncmdclient
        Dim line = req.Ligne.TBL_REP_LGNCMDCLIENT.NewTBL_REP_LGNCMDCLIENTRow
        line.IDREF = 9711
        line.PN = "PN-RF"
        line.QTYTOREPAIR = 1
        line.IDREPAIRSTATION = 4
        line.EXCHANGERATEDATE = Date.Today
        req.Ligne.TBL_REP_LGNCMDCLIENT.AddTBL_REP_LGNCMDCLIENTRow(line)
        req.Dataset.AcceptChanges()
        req.CMD.SetAdded()
        ' The save returns the new ids, and its first idCmd entry is the requisition's id. That id
        ' is given to CreateRF_FromRepReq and used to find the receipt and the line in the
        ' database.
        Dim idReq As Integer = CInt(SPM_Core.Module1.rs_RepairReq.save(req, 1).idCmd(0))
        SPM.Module1.webPN.DeclarePNStore({9711}, 1) ' as the requisition's PN list does when the PN is chosen

        Dim frm As New SPM.FRM_RECEIPT
        frm.Mode = 2
        frm.IDReception = 0
        frm.MdiParent = SPM.Module1.m_MDI
        frm.FenetreParent = SPM.Module1.m_MDI
        ' open must return True for the empty receipt before the requisition's line can be loaded
        ' into it.
        Assert.True(frm.open())
        frm.CreateRF_FromRepReq("RRQ-RF1", idReq)
        ' DoEvents lets the receipt grid fill before its cells are clicked.
        Application.DoEvents()
        ' The sheet is kept so that the store chosen below can be read back from row 1.
        Dim grille = CType(Membre(frm, "FPS_RECEIPT_Sheet1"), FarPoint.Win.Spread.SheetView)
        Clic(frm, "FPS_RECEIPT", 0, SPM.Constantes.FPS_COL_RECEIPT_SELECTION, New FarPoint.Win.FpCheckBox)
        ' The store button of row 1 opens the store list as an MDI child, and the next line takes
        ' it as the last FRM_Liste child.
        Clic(frm, "FPS_RECEIPT", 1, SPM.Constantes.FPS_COL_RECEIPT_STORE_BUTTON, New FarPoint.Win.FpButton)
        Application.DoEvents()
        Dim stores As SPM.FRM_Liste = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_Liste)().Last()
        ' The first row of the list is selected before BTN_SELECT, and that choice must show "Main
        ' store". The final check reads it back as store 2 on the saved line.
        CType(Membre(stores, "FPS_LISTE_Sheet1"), FarPoint.Win.Spread.SheetView).AddSelection(0, 0, 1, 1)
        CType(Membre(stores, "BTN_SELECT"), Button).PerformClick()
        Application.DoEvents()
        Assert.Equal("Main store", grille.Cells(1, SPM.Constantes.FPS_COL_RECEIPT_STORE).Text)

        ' SaveDocument asks its questions in modal forms. While they run their message loop, this
        ' timer ticks every 500 ms and clicks the first button of each modal form, which answers
        ' Yes. End Using disposes the timer, so it stops ticking for the following steps.
        Using Garde As New System.Windows.Forms.Timer With {.Interval = 500}
            AddHandler Garde.Tick, Sub()
                                       For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                           f.Controls.OfType(Of Button)().First().PerformClick()
                                       Next
                                   End Sub
            Garde.Start()
            frm.SaveDocument()
        End Using

        Dim id, idLine As Integer
        Using cn As New SqlConnection(m_db.ConnectionString)
            cn.Open()
            ' ExecuteScalar reads the first column of the first row. CInt throws if no receipt is
            ' linked to the requisition, so this line also checks that the save happened.
            id = CInt(New SqlCommand("SELECT IDRECE FROM RECE WHERE IDREP_CMDCLIENT = " & idReq, cn).ExecuteScalar())
            idLine = CInt(New SqlCommand("SELECT ID FROM REP_LGNCMDCLIENT WHERE IDDOCPARENT = " & idReq, cn).ExecuteScalar())
        End Using
        Dim liste As DataSet = SPM.Module1.webReceipt.getListe("LIST_RECEIPT", Nothing, 1, True)
        Dim read As TalvoVia.CReceipt = SPM.Module1.webReceipt.getGeneralInfos(id, "RECEIPT_PN", 1)
        ' The list must hold exactly one row with both this receipt's id and the number read back
        ' from the service.
        Assert.Equal(1, liste.Tables(0).Select("IDRECE = " & id & " AND NUMDOC = '" & read.Numero & "'").Length)
        Assert.Equal(idReq, read.IDRep_CmdClient)
        ' Each line is written as PN:requisition line:store:quantity received, with the quantity
        ' formatted "0" so that it has no decimals. The expected result is one line, in store 2,
        ' for 1 unit.
        Assert.Equal({"PN-RF:" & idLine & ":2:1"}, read.Lignes.Select(Function(l) l.PN & ":" & l.idRep_LgnCmdClient & ":" & l.IDDepot & ":" & l.QteRecue.ToString("0")).ToArray())
    End Sub

    ' A saved receipt of a purchase order whose line is still awaited, reopened for modification: the line ticked, its
    ' costs button opens its costs for entry.
    <Fact>
    Public Sub ATickedLineOfAReopenedReceiptOpensItsCostsForEntry()
        ' The deletes run first so that a rerun starts from the same rows. Purchase order 7723
        ' gets one line, 77231, for 2 units of part 9711 to be received into store 2. Receipt 7723
        ' is created on that order with no lines, so the order's line is still awaited.
        Using cn As New SqlConnection(m_db.ConnectionString)
            cn.Open()
            Call New SqlCommand("DELETE FROM CMDFOUR WHERE IDCMDFOUR = 7723; DELETE FROM LGNCMDFOUR WHERE IDLGNCMDFOUR = 77231; DELETE FROM RECE WHERE IDRECE = 7723; " &
                                "INSERT INTO CMDFOUR (IDCMDFOUR, NUMDOC, IDFOUR, IDSITE, IDSTATUT) VALUES (7723, 'PO7723', 4, 1, 33); " &
                                "INSERT INTO LGNCMDFOUR (IDLGNCMDFOUR, IDCMDFOUR, SELECTION, IDREF, QTE, IDUOM, IDDEPOTRECE, IDCOND, RANG, IDDEVISE, PRIXUNIT, IDUOMSTOCK) VALUES (77231, 7723, 1, 9711, 2, 1, 2, 11, 1, 1, 10, 1); " &
                                "INSERT INTO RECE (IDRECE, NUMDOC, IDCMDFOUR, IDSITE, IDTYPEE, IDCRITICITE, DATERECE, DATEDOCDOUANE) VALUES (7723, 'RF7723', 7723, 1, 1, 1, getdate(), getdate())", cn).ExecuteNonQuery()
        End Using
        ' The shared open(7723) opens the saved receipt as an MDI child, which the next line takes
        ' as the last FRM_RECEIPT child.
        SPM.FRM_RECEIPT.open(7723)
        Application.DoEvents()
        Dim frm As SPM.FRM_RECEIPT = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_RECEIPT)().Last()
        Clic(frm, "FPS_RECEIPT", 0, SPM.Constantes.FPS_COL_RECEIPT_SELECTION, New FarPoint.Win.FpCheckBox)
        Clic(frm, "FPS_RECEIPT", 0, SPM.Constantes.FPS_COL_RECEIPT_COSTS_BUTTON, New FarPoint.Win.FpButton)
        ' The costs window opened by the button is the last FRM_Cost child. An enabled BTN_OK
        ' shows that it opened for entry rather than read-only.
        Assert.True(CType(Membre(SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_Cost)().Last(), "BTN_OK"), Button).Enabled)
    End Sub

    ' Packages tab: three packages, saved (they have their ids), the second deleted (Yes), then a new one added. The
    ' deleted package keeps its slot until the save; the new one takes a slot of its own and the next number.
    <Fact>
    Public Sub ANewPackageAfterADeletedSavedOneOverwritesNone()
        Dim frm As New SPM.FRM_RECEIPT
        frm.Mode = 2
        frm.IDReception = 0
        frm.MdiParent = SPM.Module1.m_MDI
        frm.FenetreParent = SPM.Module1.m_MDI
        Assert.True(frm.open())
        Dim nouveau = CType(Membre(frm, "CTXMNU_PACKAGE_NEW"), MenuItem)
        ' Each click of the New item adds one package to the receipt's Colis array, giving three.
        For i As Integer = 1 To 3
            nouveau.PerformClick()
        Next
        Dim colis = CType(Membre(Membre(frm, "Reception"), "Colis"), TalvoVia.CPackage())
        For i As Integer = 0 To 2
            ' Setting the ids 11, 12 and 13 directly makes the three packages look saved.
            colis(i).IDColis = 11 + i
        Next
        Dim grille = CType(Membre(frm, "FPS_PACKAGES_Sheet1"), FarPoint.Win.Spread.SheetView)
        ' Setting the active cell and the selection on row 1 targets the second package for
        ' Delete. The timer answers Yes to its confirmation.
        grille.SetActiveCell(1, 1)
        grille.AddSelection(1, 0, 1, 1)
        Using Garde As New System.Windows.Forms.Timer With {.Interval = 500}
            AddHandler Garde.Tick, Sub()
                                       For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                           f.Controls.OfType(Of Button)().First().PerformClick()
                                       Next
                                   End Sub
            Garde.Start()
            CType(Membre(frm, "CTXMNU_PACKAGE_DELETE"), MenuItem).PerformClick()
        End Using
        nouveau.PerformClick()
        colis = CType(Membre(Membre(frm, "Reception"), "Colis"), TalvoVia.CPackage())
        ' The expected array is read as follows. The deleted package keeps slot 1 with id 12 and
        ' number 0. The third package is renumbered 2. The new package takes slot 3 with id 0 and
        ' number 3. "none" would show a slot left empty.
        Assert.Equal({"11:1", "12:0", "13:2", "0:3"}, colis.Select(Function(c) If(c Is Nothing, "none", c.IDColis & ":" & c.Numero)).ToArray())
        ' The grid shows only the three packages still present, numbered 1 to 3.
        Assert.Equal({"1", "2", "3"}, Enumerable.Range(0, grille.RowCount).Select(Function(r) grille.Cells(r, SPM.Constantes.FPS_COL_RECEIPT_PACKAGE_NUMBER).Text).ToArray())
    End Sub

End Class
