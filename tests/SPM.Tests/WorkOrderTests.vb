Imports System.Data.SqlClient
Imports System.Reflection
Imports Xunit

''' <summary>
''' The work order window opened from Stock > Wo > New, signed in as admin, against the SQL Server
''' stand-in: a kit KIT-W of two parts (2 x PN-W1, 1 x PN-W2).
''' </summary>
<Collection("Database")>
Public Class WorkOrderTests
    Implements IDisposable

    ''' <summary>
    ''' Connection details of the database fixture; the setup and every test open their own
    ''' connections with its ConnectionString.
    ''' </summary>
    Private ReadOnly m_db As SqlServerFixture

    ''' <summary>
    ''' The start is the same as in the other database tests, followed by a DoEvents and the kit
    ''' data. xUnit makes a new instance for each test, so the kit rows are rebuilt before every
    ''' test.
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
        ' The deletes come first, so the fixed ids 9601 to 9603 can be inserted again by every
        ' setup; the kit lines of 9601 go before the parts. Then the kit KIT-W and its parts PN-W1
        ' and PN-W2 are inserted, all in base unit 1 and not serialised. Last come the two kit
        ' lines: 2 of PN-W1 at RANG 1 and 1 of PN-W2 at RANG 2.
        For Each requete In {"DELETE FROM KIT WHERE IDKIT = 9601", "DELETE FROM REF WHERE IDREF IN (9601, 9602, 9603)",
                             "INSERT INTO REF (IDREF, PN, IDUOMBASE, SERIALISE, KIT) VALUES (9601, 'KIT-W', 1, 0, 1)",
                             "INSERT INTO REF (IDREF, PN, IDUOMBASE, SERIALISE, KIT) VALUES (9602, 'PN-W1', 1, 0, 0)",
                             "INSERT INTO REF (IDREF, PN, IDUOMBASE, SERIALISE, KIT) VALUES (9603, 'PN-W2', 1, 0, 0)",
                             "INSERT INTO KIT (IDKIT, IDREF, QTE, IDUOM, RANG) VALUES (9601, 9602, 2, 1, 1)",
                             "INSERT INTO KIT (IDKIT, IDREF, QTE, IDUOM, RANG) VALUES (9601, 9603, 1, 1, 2)"}
            ' Each statement runs on its own connection in array order. With no explicit
            ' transaction, SQL Server commits it before the next one starts.
            Using cn As New SqlConnection(m_db.ConnectionString)
                cn.Open()
                Call New SqlCommand(requete, cn).ExecuteNonQuery()
            End Using
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The main window is disposed with its children. Rows written by the tests stay in the
        ' database, which is why each test uses fixed ids of its own.
        SPM.Module1.m_MDI.Dispose()
    End Sub

    ' A new work order of 3 kits KIT-W, saved by File > Save (its first button, Yes), is listed (Stock > Wo > List)
    ' and reopened with what was typed and the parts its kits need.
    <Fact>
    Public Sub AWorkOrderIsSavedListedAndReopened()
        ' The new-work-order menu opens a Frm_WorkOrder, taken as the last one among the main
        ' window's children. Its m_wo document is then filled directly.
        CType(Membre(SPM.Module1.m_MDI, "mnu_wo_new"), MenuItem).PerformClick()
        Application.DoEvents()
        Dim frm As SPM.Frm_WorkOrder = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.Frm_WorkOrder)().Last()
        Dim wo As TalvoVia.KIT.CWorkOrder = CType(Membre(frm, "m_wo"), TalvoVia.KIT.CWorkOrder)
        ' setPN sets the kit by id and code. The quantity of 3 set next drives the part counts
        ' checked below.
        frm.setPN(9601, "KIT-W")
        wo.CMD.QTY = 3
        wo.CMD.UNITPRICE = 12.5D
        wo.CMD.IDCOND = 2
        wo.CMD.DATE_DEADLINE = New Date(2027, 1, 15)

        ' Any modal box raised by SaveDocument is answered by its first button within 500 ms. The
        ' timer is disposed, and so stopped, at End Using.
        Using Garde As New System.Windows.Forms.Timer With {.Interval = 500}
            AddHandler Garde.Tick, Sub()
                                       For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                           f.Controls.OfType(Of Button)().First().PerformClick()
                                       Next
                                   End Sub
            Garde.Start()
            ' The save gives the window the Id that every read below uses.
            frm.SaveDocument()
        End Using

        ' The document is read back through the work-order service rather than the window, so the
        ' assertions see what was stored.
        Dim read As TalvoVia.KIT.CWorkOrder = SPM_Core.Module1.rs_WorkOrder.loadDocument(frm.Id, 1)
        Dim liste As New TalvoVia.DTS_KIT_LISTEWORKORDER
        SPM_Core.Module1.rs_WorkOrder.getListe().ReadDataIntoDataSet(liste)
        Dim parts As New TalvoVia.DTS_KIT_DETAILS
        SPM_Core.Module1.rs_WorkOrder.getKitDetailsByWorkOrder(frm.Id).ReadDataIntoDataSet(parts)

        Assert.Equal("KIT-W", read.CMD.PN)
        Assert.Equal(3D, read.CMD.QTY)
        Assert.Equal(12.5D, read.CMD.UNITPRICE)
        Assert.Equal(New Date(2027, 1, 15), read.CMD.DATE_DEADLINE)
        ' The list must hold exactly one row with this id, this kit and the document number the
        ' saved work order got.
        Assert.Equal(1, liste.TBL_VKIT_LISTEWO.Select("IDWO = " & frm.Id & " AND KIT = 'KIT-W' AND NUMDOC = '" & read.CMD.NUMDOC & "'").Length)
        ' The parts are sorted by RANG, and each need is the kit line times 3 kits: PN-W1 2 × 3 =
        ' 6 and PN-W2 1 × 3 = 3. QTYNEEDED is formatted without decimals for the comparison.
        Assert.Equal({"PN-W1:6", "PN-W2:3"}, parts.TBL_VKIT_DETAIL.Select("", "RANG").Select(Function(r) r("PN") & ":" & CDec(r("QTYNEEDED")).ToString("0")).ToArray())
    End Sub

    ' A work order of 2 kits KIT-W whose parts went to the workshop (DN-9643) and whose kits came back (RF-9643)
    ' reopens with its sent and made rows (grids 2080, 2081), and a kit line's information window lists it (2082).
    <Fact>
    Public Sub AWorkOrderReopensWithItsSentAndMadeRowsAndIsListedForItsKit()
        ' Work order 9643 is for 2 kits. Its requisition REQ-9643 has a kit line of 2, the
        ' delivery DN-9643 sends 4 PN-W1 and 2 PN-W2 (two kits' worth), and the receipt RF-9643 is
        ' for 2 kits. The requisition, the delivery and the receipt point at the work order
        ' through their IDKIT_WORKORDER columns.
        For Each requete In {"INSERT INTO KIT_WORKORDER (ID, NUMDOC, IDSTATUT, IDTIERS_OUTLET, IDREF, IDTIERS_STORE, IDUOM, IDDEVISE, IDCOND, IDUSER_DOC, QTY, UNITPRICE, DATE_CREATION, DATE_DEADLINE, DATE_MANUF, DATE_EXP) VALUES (9643, 'WO-9643', 161, 1, 9601, 2, 1, 2, 5, 1, 2, 30, getdate(), getdate(), getdate(), getdate())",
                             "INSERT INTO CMDCLIENT (IDCMDCLIENT, IDCLIENT, NUMDOC, DATECMD, IDSTATUT, IDSITE, IDCRITICITE, IDTYPE, IDDEVISE, IDTVA, IDDELAISPAIEMENT, IDMODEPAIEMENT, PARTIEL, IDKIT_WORKORDER) VALUES (9643, 1, 'REQ-9643', getdate(), 14, 1, 1, 1, 1, 1, 1, 1, 0, 9643)",
                             "INSERT INTO LGNCMDCLIENT (IDLGNCMDCLIENT, IDCMDCLIENT, QTE, IDREF, IDUOMV, SELECTION, RANG, KIT, IDKIT_WORKORDER) VALUES (9643, 9643, 2, 9601, 1, 1, 1, 1, 9643)",
                             "INSERT INTO EXP (IDEXP, DATEEXP, NUMDOC, IDSITE, IDKIT_WORKORDER) VALUES (9643, getdate(), 'DN-9643', 1, 9643)",
                             "INSERT INTO LGNS (IDLGNS, QTEUOMBASE, QTE, IDUOM, IDREF, SELECTION, RANG) VALUES (9643, 4, 4, 1, 9602, 1, 1)",
                             "INSERT INTO LGNS (IDLGNS, QTEUOMBASE, QTE, IDUOM, IDREF, SELECTION, RANG) VALUES (9644, 2, 2, 1, 9603, 1, 2)",
                             "INSERT INTO LGNEXPCLIENT (IDLGNEXPCLIENT, IDEXP, IDLGNS) VALUES (9643, 9643, 9643)",
                             "INSERT INTO LGNEXPCLIENT (IDLGNEXPCLIENT, IDEXP, IDLGNS) VALUES (9644, 9643, 9644)",
                             "INSERT INTO RECE (IDRECE, DATERECE, NUMDOC, IDSITE, IDKIT_WORKORDER) VALUES (9643, getdate(), 'RF-9643', 1, 9643)",
                             "INSERT INTO LGNE (IDLGNE, IDREF, IDRECE, IDDEPOT, QTEUOMBASE, QTE, IDUOM, IDCOND, SELECTION, DISCREPANCY) VALUES (9643, 9601, 9643, 2, 2, 2, 1, 5, 1, 0)"}
            Using cn As New SqlConnection(m_db.ConnectionString)
                cn.Open()
                Call New SqlCommand(requete, cn).ExecuteNonQuery()
            End Using
        Next

        ' The stored work order is opened by its id, and messages are pumped so its grids are
        ' filled before they are read.
        SPM.CDocMDI.open(Of SPM.Frm_WorkOrder)(9643)
        Application.DoEvents()
        Dim frm As SPM.Frm_WorkOrder = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.Frm_WorkOrder)().Last()
        ' Turns the grid with the given member name into NUMDOC:PN strings in row order, ready for
        ' sequence comparisons.
        Dim Lignes = Function(grille As String) CType(Membre(frm, grille), DataGridView).Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("NUMDOC").Value) & ":" & CStr(r.Cells("PN").Value)).ToArray()
        Dim ordres As New TalvoVia.DTS_KIT_PNINFOSREQ
        ' getPNInfosReq takes the kit's id, 9601, not the work order's; the dataset lists the work
        ' orders of that kit.
        SPM_Core.Module1.rs_WorkOrder.getPNInfosReq(9601).ReadDataIntoDataSet(ordres)

        ' The workshop grid must show the delivery's two part lines, and the received grid must
        ' show the receipt's kit line. The kit's work-order list must have exactly one row for
        ' WO-9643 with quantity 2.
        Assert.Equal({"DN-9643:PN-W1", "DN-9643:PN-W2"}, Lignes("grid_PartsInWorkshop"))
        Assert.Equal({"RF-9643:KIT-W"}, Lignes("Grid_KitReceivedFromWorkShop"))
        Assert.Equal(1, ordres.TBL_VKIT_PNINFOSREQ.Select("NUMDOC = 'WO-9643' AND QTY = 2").Length)
    End Sub

    ' The requisition of a work order of 2 kits KIT-W in progress, made by its Create button, is for its site (HQ) as a
    ' customer; once saved (its header carrying the work order), the work order counts its lines as asked and booked
    ' (grid 2076) and shows it as its requisition.
    <Fact>
    Public Sub AWorkOrdersRequisitionIsForItsSiteAndCountsForIt()
        Using cn As New SqlConnection(m_db.ConnectionString)
            cn.Open()
            ' Work order 9644 is for 2 kits and has no requisition yet.
            Call New SqlCommand("INSERT INTO KIT_WORKORDER (ID, NUMDOC, IDSTATUT, IDTIERS_OUTLET, IDREF, IDTIERS_STORE, IDUOM, IDDEVISE, IDCOND, IDUSER_DOC, QTY, UNITPRICE, DATE_CREATION, DATE_DEADLINE, DATE_MANUF, DATE_EXP) VALUES (9644, 'WO-9644', 161, 1, 9601, 2, 1, 2, 5, 1, 2, 30, getdate(), getdate(), getdate(), getdate())", cn).ExecuteNonQuery()
        End Using
        SPM.CDocMDI.open(Of SPM.Frm_WorkOrder)(9644)
        Application.DoEvents()
        Dim frm As SPM.Frm_WorkOrder = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.Frm_WorkOrder)().Last()
        ' The Create button opens a new FRM_REQUISITION, taken as the last one. Its customer box
        ' must show the site HQ as the customer.
        CType(Membre(frm, "btn_createReq"), Button).PerformClick()
        Application.DoEvents()
        Dim req As SPM.FRM_REQUISITION = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_REQUISITION)().Last()
        Assert.Equal("HQ - Head office", CType(Membre(req, "TBX_CUSTOMER"), TextBox).Text)

        ' The requisition is not saved through the window. Its header (IDKIT_WORKORDER 9644), a
        ' line of 4 PN-W1 and a stock booking of 4 on that line are written by SQL.
        For Each requete In {"INSERT INTO CMDCLIENT (IDCMDCLIENT, IDCLIENT, NUMDOC, DATECMD, IDSTATUT, IDSITE, IDCRITICITE, IDTYPE, IDDEVISE, IDTVA, IDDELAISPAIEMENT, IDMODEPAIEMENT, PARTIEL, IDKIT_WORKORDER) VALUES (9644, 1, 'REQ-9644', getdate(), 10, 1, 1, 1, 1, 1, 1, 1, 0, 9644)",
                             "INSERT INTO LGNCMDCLIENT (IDLGNCMDCLIENT, IDCMDCLIENT, QTE, IDREF, IDUOMV, SELECTION, RANG, KIT) VALUES (9644, 9644, 4, 9602, 1, 1, 1, 0)",
                             "INSERT INTO RESESTOCK (IDLGNE, IDLGNCMDCLIENT, QTEUOMBASE, RANG) VALUES (9644, 9644, 4, 1)"}
            Using cn As New SqlConnection(m_db.ConnectionString)
                cn.Open()
                Call New SqlCommand(requete, cn).ExecuteNonQuery()
            End Using
        Next
        Dim parts As New TalvoVia.DTS_KIT_DETAILS
        SPM_Core.Module1.rs_WorkOrder.getKitDetailsByWorkOrder(9644).ReadDataIntoDataSet(parts)
        Dim wo As TalvoVia.KIT.CWorkOrder = SPM_Core.Module1.rs_WorkOrder.loadDocument(9644, 1)

        ' Single needs exactly one PN-W1 row. Its asked and booked quantities must both be 4,
        ' formatted as whole numbers and joined as 4:4; 4 is the need of 2 kits × 2 PN-W1.
        Assert.Equal("4:4", parts.TBL_VKIT_DETAIL.Select("PN = 'PN-W1'").Select(Function(r) CDec(r("QTYREQ")).ToString("0") & ":" & CDec(r("QTYAVAILABLE")).ToString("0")).Single())
        ' The reloaded work order must carry the number of the requisition whose header points at
        ' it.
        Assert.Equal("REQ-9644", wo.CMD.NUMDOCREQ)
    End Sub

    ' A work order of 2 kits KIT-W with no requisition orders 2 kits: its synthesis (grid 2079), which its progress bar
    ' and its receipts' status are reckoned on.
    <Fact>
    Public Sub AWorkOrderOrdersItsKits()
        Using cn As New SqlConnection(m_db.ConnectionString)
            cn.Open()
            ' Work order 9645 is for 2 kits and has no requisition.
            Call New SqlCommand("INSERT INTO KIT_WORKORDER (ID, NUMDOC, IDSTATUT, IDTIERS_OUTLET, IDREF, IDTIERS_STORE, IDUOM, IDDEVISE, IDCOND, IDUSER_DOC, QTY, UNITPRICE, DATE_CREATION, DATE_DEADLINE, DATE_MANUF, DATE_EXP) VALUES (9645, 'WO-9645', 161, 1, 9601, 2, 1, 2, 5, 1, 2, 30, getdate(), getdate(), getdate(), getdate())", cn).ExecuteNonQuery()
        End Using

        ' getSynthese returns a typed dataset. Row 0 of its synthesis table must show the work
        ' order's QTY of 2 as the kits ordered.
        Dim synthese As TalvoVia.DTS_KIT_Synthese = SPM_Core.Module1.rs_WorkOrder.getSynthese(9645)

        Assert.Equal(2D, synthese.TBL_VKIT_SYNTHESE(0).NBKITORDERED)
    End Sub

    ' A customer's requisition with a KIT-W line: the line's View > Infos has the work-order tab, which lists WO-9646 of
    ' KIT-W (grid 2082), and its New makes a work order for KIT-W.
    <Fact>
    Public Sub AKitLinesInformationWindowListsTheWorkOrdersOfItsKit()
        ' Work order WO-9646 is for KIT-W, and customer 3's requisition REQ-9646 has one line of
        ' KIT-W. Nothing links the two rows except the kit.
        For Each requete In {"INSERT INTO KIT_WORKORDER (ID, NUMDOC, IDSTATUT, IDTIERS_OUTLET, IDREF, IDTIERS_STORE, IDUOM, IDDEVISE, IDCOND, IDUSER_DOC, QTY, UNITPRICE, DATE_CREATION, DATE_DEADLINE, DATE_MANUF, DATE_EXP) VALUES (9646, 'WO-9646', 161, 1, 9601, 2, 1, 2, 5, 1, 2, 30, getdate(), getdate(), getdate(), getdate())",
                             "INSERT INTO CMDCLIENT (IDCMDCLIENT, IDCLIENT, NUMDOC, DATECMD, DATERECEPTIONCMD, IDSTATUT, IDSITE, IDCRITICITE, IDTYPE, IDDEVISE, IDTVA, IDDELAISPAIEMENT, IDMODEPAIEMENT, PARTIEL) VALUES (9646, 3, 'REQ-9646', getdate(), getdate(), 10, 1, 1, 1, 2, 1, 1, 1, 0)",
                             "INSERT INTO LGNCMDCLIENT (IDLGNCMDCLIENT, IDCMDCLIENT, QTE, IDREF, IDUOMV, IDUOMA, IDCOND, IDTIERSORIGINE, SELECTION, RANG, KIT, EXCHANGERATEDATE) VALUES (9646, 9646, 1, 9601, 1, 1, 1, 2, 1, 1, 1, getdate())"}
            Using cn As New SqlConnection(m_db.ConnectionString)
                cn.Open()
                Call New SqlCommand(requete, cn).ExecuteNonQuery()
            End Using
        Next
        SPM.Module1.m_MDI.openDoc(TalvoVia.TypeDocument.Requisition, 9646, SPM_Core.Module1.ModeOuverture.Modification)
        Application.DoEvents()
        Dim req As SPM.FRM_REQUISITION = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_REQUISITION)().Last()
        ' The first line's cell in column 10 is made active, so the Infos menu acts on that line.
        CType(Membre(req, "FPS_REQUISITION_Sheet1"), FarPoint.Win.Spread.SheetView).SetActiveCell(0, 10)
        CType(Membre(req, "CTXMNU_REQUISITION_VIEW_INFOS"), MenuItem).PerformClick()
        Application.DoEvents()
        Dim infos As SPM.FRM_RequisitionInfos = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_RequisitionInfos)().Last()
        ' The work-order tab is selected, and messages are pumped so grid_wo is filled before it
        ' is read.
        CType(Membre(infos, "TAB_INFOS_PN"), TabControl).SelectedTab = CType(Membre(infos, "TAB_WORKORDER"), TabPage)
        Application.DoEvents()
        ' ToArray reads the numbers now, before the New click below opens another window.
        Dim ordres = CType(Membre(infos, "grid_wo"), DataGridView).Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("NUMDOC").Value)).ToArray()
        ' The New entry opens a Frm_WorkOrder, whose tbx_Kit box is checked below for the line's
        ' kit.
        CType(Membre(infos, "ctx_wo_new"), ToolStripMenuItem).PerformClick()
        Application.DoEvents()

        ' Contains is used, not Equal, because work orders of KIT-W left by other tests may also
        ' be in the grid.
        Assert.Contains("WO-9646", ordres)
        Assert.Equal("KIT-W", CType(Membre(SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.Frm_WorkOrder)().Last(), "tbx_Kit"), TextBox).Text)
    End Sub

    ' A customer's requisition with a KIT-W line, given PN-W2 (none in stock) from its part list, keeps its KIT-W line.
    <Fact>
    Public Sub ARequisitionGivenAPartFromItsPartListKeepsItsLines()
        ' Requisition REQ-9648 belongs to customer 3 and has a single line of the kit KIT-W.
        For Each requete In {"INSERT INTO CMDCLIENT (IDCMDCLIENT, IDCLIENT, NUMDOC, DATECMD, DATERECEPTIONCMD, IDSTATUT, IDSITE, IDCRITICITE, IDTYPE, IDDEVISE, IDTVA, IDDELAISPAIEMENT, IDMODEPAIEMENT, PARTIEL) VALUES (9648, 3, 'REQ-9648', getdate(), getdate(), 10, 1, 1, 1, 2, 1, 1, 1, 0)",
                             "INSERT INTO LGNCMDCLIENT (IDLGNCMDCLIENT, IDCMDCLIENT, QTE, IDREF, IDUOMV, IDUOMA, IDCOND, IDTIERSORIGINE, SELECTION, RANG, KIT, EXCHANGERATEDATE) VALUES (9648, 9648, 1, 9601, 1, 1, 1, 2, 1, 1, 1, getdate())"}
            Using cn As New SqlConnection(m_db.ConnectionString)
                cn.Open()
                Call New SqlCommand(requete, cn).ExecuteNonQuery()
            End Using
        Next
        SPM.Module1.m_MDI.openDoc(TalvoVia.TypeDocument.Requisition, 9648, SPM_Core.Module1.ModeOuverture.Modification)
        Application.DoEvents()
        Dim req As SPM.FRM_REQUISITION = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_REQUISITION)().Last()
        ' A part list is built but never shown. Its private SelectedID is set to one selected row
        ' whose first value is 9603, PN-W2's id, as if that part had been picked.
        Dim liste As New SPM.FRM_Liste(New SPM.FRM_Liste.Liste With {.TypeListe = SPM.FRM_Liste.TypeListe.ListePN}, True)
        GetType(SPM.FRM_Liste).GetField("SelectedID", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(liste, New ArrayList From {New Object() {9603}})

        ' The requisition's private handler is invoked by reflection with that list.
        GetType(SPM.FRM_REQUISITION).GetMethod("Fermeture_LISTE_PN_Select", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(req, {liste})

        ' The lines, read by PN, must be exactly the KIT-W line: PN-W2 has no stock, and the kit
        ' line must survive the pick.
        Assert.Equal({"KIT-W"}, CType(Membre(req, "Requisition"), TalvoVia.CRequisition).Lignes.Select(Function(l) l.PN))
    End Sub

    ' A customer's requisition whose PN-W2 line has a comment, given a customer reference and saved (File > Save, Yes), is
    ' saved with it and keeps the comment.
    <Fact>
    Public Sub ARequisitionWhoseLineHasACommentIsSavedWithItsNewReference()
        ' Requisition REQ-9651 has a consignee row and one PN-W2 line at ITEM 1, and that line
        ' carries the comment Fragile.
        For Each requete In {"INSERT INTO CMDCLIENT (IDCMDCLIENT, IDCLIENT, NUMDOC, DATECMD, DATERECEPTIONCMD, IDSTATUT, IDSITE, IDCRITICITE, IDTYPE, IDDEVISE, IDTVA, IDDELAISPAIEMENT, IDMODEPAIEMENT, PARTIEL) VALUES (9651, 3, 'REQ-9651', getdate(), getdate(), 10, 1, 1, 1, 2, 1, 1, 1, 0)",
                             "INSERT INTO CMDCLIENT_CONSIGNEEXP (IDCMDCLIENT, IDCONSIGNEEXP) VALUES (9651, 1)",
                             "INSERT INTO LGNCMDCLIENT (IDLGNCMDCLIENT, IDCMDCLIENT, QTE, IDREF, IDUOMV, IDUOMA, IDCOND, IDTIERSORIGINE, SELECTION, RANG, ITEM, KIT, EXCHANGERATEDATE) VALUES (9651, 9651, 1, 9603, 1, 1, 1, 2, 1, 1, 1, 0, getdate())",
                             "INSERT INTO COMLGNCMDCLIENT (IDCOMLGNCMDCLIENT, IDLGNCMDCLIENT, RANG, VALEUR) VALUES (9651, 9651, 1, 'Fragile')"}
            Using cn As New SqlConnection(m_db.ConnectionString)
                cn.Open()
                Call New SqlCommand(requete, cn).ExecuteNonQuery()
            End Using
        Next
        SPM.Module1.m_MDI.openDoc(TalvoVia.TypeDocument.Requisition, 9651, SPM_Core.Module1.ModeOuverture.Modification)
        Application.DoEvents()
        Dim req As SPM.FRM_REQUISITION = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_REQUISITION)().Last()
        ' Only the customer reference is changed before the save.
        CType(Membre(req, "TBX_CUSTOMER_REF"), TextBox).Text = "CREF-9651"

        ' Each save question is answered with the first button of the modal box, within 500 ms.
        Using Garde As New System.Windows.Forms.Timer With {.Interval = 500}
            AddHandler Garde.Tick, Sub()
                                       For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                           f.Controls.OfType(Of Button)().First().PerformClick()
                                       Next
                                   End Sub
            Garde.Start()
            req.SaveDocument()
        End Using

        Using cn As New SqlConnection(m_db.ConnectionString)
            cn.Open()
            ' Both the new reference and the untouched line comment must be in the database after
            ' the save.
            Assert.Equal("CREF-9651", CStr(New SqlCommand("SELECT REFCLIENT FROM CMDCLIENT WHERE IDCMDCLIENT = 9651", cn).ExecuteScalar()))
            Assert.Equal("Fragile", CStr(New SqlCommand("SELECT VALEUR FROM COMLGNCMDCLIENT WHERE IDLGNCMDCLIENT = 9651", cn).ExecuteScalar()))
        End Using
    End Sub

    ' A customer's requisition opened to read, its PN-W4 line in stock at STORE: the line's View > Infos offers no
    ' stock add before a store line is clicked (it read no line and threw).
    <Fact>
    Public Sub AReadOnlyRequisitionsInfosOfferNoStockAddBeforeAStoreLineIsClicked()
        ' Part PN-W4 (id 9649) has 5 received into store 2 by receipt RF-9649. Requisition
        ' REQ-9649 has one line of that part.
        For Each requete In {"INSERT INTO REF (IDREF, PN, IDUOMBASE, SERIALISE, KIT) VALUES (9649, 'PN-W4', 1, 0, 0)",
                             "INSERT INTO RECE (IDRECE, DATERECE, NUMDOC, IDSITE) VALUES (9649, getdate(), 'RF-9649', 1)",
                             "INSERT INTO LGNE (IDLGNE, IDREF, IDRECE, IDDEPOT, QTEUOMBASE, QTE, IDUOM, IDCOND, SELECTION, DISCREPANCY, PRIX, IDDEVISE) VALUES (9649, 9649, 9649, 2, 5, 5, 1, 1, 1, 0, 10, 2)",
                             "INSERT INTO CMDCLIENT (IDCMDCLIENT, IDCLIENT, NUMDOC, DATECMD, DATERECEPTIONCMD, IDSTATUT, IDSITE, IDCRITICITE, IDTYPE, IDDEVISE, IDTVA, IDDELAISPAIEMENT, IDMODEPAIEMENT, PARTIEL) VALUES (9649, 3, 'REQ-9649', getdate(), getdate(), 10, 1, 1, 1, 2, 1, 1, 1, 0)",
                             "INSERT INTO LGNCMDCLIENT (IDLGNCMDCLIENT, IDCMDCLIENT, QTE, IDREF, IDUOMV, IDUOMA, IDCOND, IDTIERSORIGINE, SELECTION, RANG, KIT, EXCHANGERATEDATE) VALUES (9649, 9649, 1, 9649, 1, 1, 1, 2, 1, 1, 0, getdate())"}
            Using cn As New SqlConnection(m_db.ConnectionString)
                cn.Open()
                Call New SqlCommand(requete, cn).ExecuteNonQuery()
            End Using
        Next
        ' The requisition is opened in Consultation mode, so it can only be read.
        SPM.Module1.m_MDI.openDoc(TalvoVia.TypeDocument.Requisition, 9649, SPM_Core.Module1.ModeOuverture.Consultation)
        Application.DoEvents()
        Dim req As SPM.FRM_REQUISITION = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_REQUISITION)().Last()
        CType(Membre(req, "FPS_REQUISITION_Sheet1"), FarPoint.Win.Spread.SheetView).SetActiveCell(0, 10)
        CType(Membre(req, "CTXMNU_REQUISITION_VIEW_INFOS"), MenuItem).PerformClick()
        Application.DoEvents()
        Dim infos As SPM.FRM_RequisitionInfos = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_RequisitionInfos)().Last()

        ' The stock grid must list one row, the received line. Its add entry must stay disabled,
        ' since no store line was clicked.
        Assert.Equal(1, CType(Membre(infos, "FPS_STOCK_Sheet1"), FarPoint.Win.Spread.SheetView).RowCount)
        Assert.False(CType(Membre(infos, "CTXMNU_STOCK_ADD"), MenuItem).Enabled)
    End Sub

    ' A customer's requisition opened to read, its PN-W5 line sold by VEND1: a double-click on VEND1's price in the
    ' line's View > Infos (vendor tab) leaves the requisition with its one line (it added VEND1's line to it).
    <Fact>
    Public Sub AReadOnlyRequisitionTakesNoLineFromADoubleClickOnAVendorsPrice()
        ' Part PN-W5 (id 9650) has a catalogue line for vendor 4 at price 42, for quantities 0 to
        ' 100. Requisition REQ-9650 has one line of that part.
        For Each requete In {"INSERT INTO REF (IDREF, PN, IDUOMBASE, SERIALISE, KIT) VALUES (9650, 'PN-W5', 1, 0, 0)",
                             "INSERT INTO CATALOGUE (IDCAT, IDTIERS, IDREF) VALUES (9650, 4, 9650)",
                             "INSERT INTO PRIXCAT (IDPRIXCAT, IDCAT, IDCOND, IDUOM, IDDEVISE, BORNEMIN, BORNEMAX, PRIX, DELAIS, DATEPRIX) VALUES (9650, 9650, 1, 1, 2, 0, 100, 42, 5, getdate())",
                             "INSERT INTO CMDCLIENT (IDCMDCLIENT, IDCLIENT, NUMDOC, DATECMD, DATERECEPTIONCMD, IDSTATUT, IDSITE, IDCRITICITE, IDTYPE, IDDEVISE, IDTVA, IDDELAISPAIEMENT, IDMODEPAIEMENT, PARTIEL) VALUES (9650, 3, 'REQ-9650', getdate(), getdate(), 10, 1, 1, 1, 2, 1, 1, 1, 0)",
                             "INSERT INTO LGNCMDCLIENT (IDLGNCMDCLIENT, IDCMDCLIENT, QTE, IDREF, IDUOMV, IDUOMA, IDCOND, IDTIERSORIGINE, SELECTION, RANG, KIT, EXCHANGERATEDATE) VALUES (9650, 9650, 1, 9650, 1, 1, 1, 2, 1, 1, 0, getdate())"}
            Using cn As New SqlConnection(m_db.ConnectionString)
                cn.Open()
                Call New SqlCommand(requete, cn).ExecuteNonQuery()
            End Using
        Next
        SPM.Module1.m_MDI.openDoc(TalvoVia.TypeDocument.Requisition, 9650, SPM_Core.Module1.ModeOuverture.Consultation)
        Application.DoEvents()
        Dim req As SPM.FRM_REQUISITION = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_REQUISITION)().Last()
        CType(Membre(req, "FPS_REQUISITION_Sheet1"), FarPoint.Win.Spread.SheetView).SetActiveCell(0, 10)
        CType(Membre(req, "CTXMNU_REQUISITION_VIEW_INFOS"), MenuItem).PerformClick()
        Application.DoEvents()
        Dim infos As SPM.FRM_RequisitionInfos = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_RequisitionInfos)().Last()
        CType(Membre(infos, "TAB_INFOS_PN"), TabControl).SelectedTab = CType(Membre(infos, "TAB_VENDOR"), TabPage)
        Application.DoEvents()
        Dim grille = CType(Membre(infos, "FPS_VENDOR"), FarPoint.Win.Spread.FpSpread)
        ' Click arguments for row 0, column 3 of the vendor grid, with the left button and no
        ' modifier keys.
        Dim clic As New FarPoint.Win.Spread.CellClickEventArgs(grille.GetRootWorkbook(), 0, 3, 0, 0, MouseButtons.Left, False, False)
        ' The click handler runs before the double-click handler, the order of a real double
        ' click, and both get the same arguments.
        For Each gestionnaire In {"FPS_VENDOR_CellClick", "FPS_VENDOR_CellDoubleClick"}
            GetType(SPM.FRM_RequisitionInfos).GetMethod(gestionnaire, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(infos, {grille, clic})
        Next
        Application.DoEvents()

        ' The vendor grid keeps its one row, and the read-only requisition must still hold one
        ' line.
        Assert.Equal(1, CType(Membre(infos, "FPS_VENDOR_Sheet1"), FarPoint.Win.Spread.SheetView).RowCount)
        Assert.Single(CType(Membre(req, "Requisition"), TalvoVia.CRequisition).Lignes)
    End Sub

    ' A work order whose requisition REQ-9647 was made, reopened, shows it in its requisition box (Process tab).
    <Fact>
    Public Sub AReopenedWorkOrderShowsItsRequisition()
        ' Work order WO-9647 and requisition REQ-9647, whose header points at the work order
        ' through IDKIT_WORKORDER.
        For Each requete In {"INSERT INTO KIT_WORKORDER (ID, NUMDOC, IDSTATUT, IDTIERS_OUTLET, IDREF, IDTIERS_STORE, IDUOM, IDDEVISE, IDCOND, IDUSER_DOC, QTY, UNITPRICE, DATE_CREATION, DATE_DEADLINE, DATE_MANUF, DATE_EXP) VALUES (9647, 'WO-9647', 161, 1, 9601, 2, 1, 2, 5, 1, 2, 30, getdate(), getdate(), getdate(), getdate())",
                             "INSERT INTO CMDCLIENT (IDCMDCLIENT, IDCLIENT, NUMDOC, DATECMD, IDSTATUT, IDSITE, IDCRITICITE, IDTYPE, IDDEVISE, IDTVA, IDDELAISPAIEMENT, IDMODEPAIEMENT, PARTIEL, IDKIT_WORKORDER) VALUES (9647, 1, 'REQ-9647', getdate(), 10, 1, 1, 1, 1, 1, 1, 1, 0, 9647)"}
            Using cn As New SqlConnection(m_db.ConnectionString)
                cn.Open()
                Call New SqlCommand(requete, cn).ExecuteNonQuery()
            End Using
        Next
        SPM.CDocMDI.open(Of SPM.Frm_WorkOrder)(9647)
        Application.DoEvents()
        Dim frm As SPM.Frm_WorkOrder = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.Frm_WorkOrder)().Last()

        ' The requisition box on the window's Process tab must show that requisition number.
        Assert.Equal("REQ-9647", CType(Membre(frm, "tbx_req"), TextBox).Text)
    End Sub

    ' A new kit builder work order of 2 kits KIT-W on site 1, saved (RSWO.saveWO, as CCWO.save sends it), is saved with
    ' its kit line, which carries no item number.
    <Fact>
    Public Sub ANewKitBuilderWorkOrderIsSavedWithItsKitLine()
        ' A kit builder work order in creation, on site 1 for kit 9601: 2 kits in unit 1 and
        ' condition 1, with no lines.
        Dim wo As New TalvoVia.CSWO With {.flagCreation = True, .idSite = 1, .idRefKit = 9601}
        wo.InfosKit.qteKit = 2 : wo.InfosKit.idUom = 1 : wo.InfosKit.idCond = 1

        ' saveWO must return True with Nothing as its third argument. The query then reads
        ' wo.idWO, so the test relies on the save setting it.
        Assert.True(SPM.Module1.webWO.saveWO(wo, 1, Nothing))
        Using cn As New SqlConnection(m_db.ConnectionString)
            cn.Open()
            ' Exactly one WO row must carry that id and the kit.
            Assert.Equal(1, CInt(New SqlCommand("SELECT COUNT(*) FROM WO WHERE IDWO = " & wo.idWO & " AND IDKIT = 9601", cn).ExecuteScalar()))
        End Using
    End Sub

    ' Kit builder work order WO 9652 of KIT-W, saved with a new line of 2 PN-W1 from VEND1, keeps that line: the id
    ' returned for it is that of the work order's line (VLGNCMDCLIENTWO, which reopening it reads).
    <Fact>
    Public Sub AKitBuilderWorkOrderSavedWithANewLineKeepsIt()
        Using cn As New SqlConnection(m_db.ConnectionString)
            cn.Open()
            ' WO row 9652, for kit 9601 on site 1, is made directly with IDNUMDOC 0.
            Call New SqlCommand("INSERT INTO WO (IDWO, IDSITE, IDKIT, IDNUMDOC, [USER], [DATE]) VALUES (9652, 1, 9601, 0, 1, getdate())", cn).ExecuteNonQuery()
        End Using
        ' Without flagCreation, the object points at the existing row. It carries one new selected
        ' line: 2 PN-W1 from vendor 4.
        Dim wo As New TalvoVia.CSWO With {.idWO = 9652, .idSite = 1, .idRefKit = 9601}
        wo.lignes = {New TalvoVia.CLigneRequisition With {.IDPN = 9602, .Qte = 2, .IDCond = 1, .IDUOMVente = 1, .IDUOMAchat = 1,
                                                        .IDTiersOrigine = 4, .Selection = True, .m_ExchangeRateDate = Date.Now}}
        ' ids starts as Nothing and must come back filled with the ids given to the new lines.
        Dim ids() As Integer = Nothing

        Assert.True(SPM.Module1.webWO.saveWO(wo, 1, ids))
        Dim lu As String
        Using cn As New SqlConnection(m_db.ConnectionString)
            cn.Open()
            ' The first row of the view for work order 9652 is read as id:part:quantity; if there
            ' is no row, reading r(0) throws.
            Dim r = New SqlCommand("SELECT IDLGNCMDCLIENT, IDREF, QTE FROM VLGNCMDCLIENTWO WHERE IDWO = 9652", cn).ExecuteReader()
            r.Read()
            lu = r(0) & ":" & r(1) & ":" & CDec(r(2)).ToString("0")
        End Using

        ' The view's line id must equal the first id returned, with part 9602 and quantity 2, and
        ' that id must not be 0.
        Assert.Equal(ids(0) & ":9602:2", lu)
        Assert.NotEqual(0, ids(0))
    End Sub

    ' The RF button of the kit builder (CCWO.createRF) for 2 of the 3 kits KIT-W of a work order on site 1 saves the
    ' receipt of that site with its kit line and opens the receipt window on it.
    <Fact>
    Public Sub TheKitBuildersReceiptIsSavedAndOpened()
        ' The builder form is made an MDI child but never shown. CCWO works on the form's kit
        ' sheet and on the form itself.
        Dim builder As New SPM.FRM_KitBuilderBak() With {.MdiParent = SPM.Module1.m_MDI}
        Dim wo As New SPM.CCWO(CType(Membre(builder, "FPS_Kit_Kit"), FarPoint.Win.Spread.SheetView), builder)
        ' getNewWO must run before m_wo is read and filled: kit 9601, site 1, 3 kits in unit 1 and
        ' condition 1.
        wo.getNewWO()
        Dim kit As TalvoVia.CSWO = CType(Membre(wo, "m_wo"), TalvoVia.CSWO)
        kit.idRefKit = 9601 : kit.idSite = 1 : kit.InfosKit.qteKit = 3 : kit.InfosKit.idUom = 1 : kit.InfosKit.idCond = 1
        ' The receipt is for 2 of the 3 kits. The receipt window it opens is the last FRM_RECEIPT,
        ' whose Reception gives the saved receipt id.
        wo.createRF(2D)
        Application.DoEvents()
        Dim rece As TalvoVia.CReceipt = CType(Membre(SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_RECEIPT)().Last(), "Reception"), TalvoVia.CReceipt)
        Dim lu As String
        Using cn As New SqlConnection(m_db.ConnectionString)
            cn.Open()
            ' Reads the receipt's site, its line's part and its line's quantity from the first
            ' joined row.
            Dim r = New SqlCommand("SELECT RECE.IDSITE, LGNE.IDREF, LGNE.QTE FROM RECE INNER JOIN LGNE ON LGNE.IDRECE = RECE.IDRECE WHERE RECE.IDRECE = " & rece.IDReception, cn).ExecuteReader()
            r.Read()
            lu = r(0) & ":" & r(1) & ":" & CDec(r(2)).ToString("0")
        End Using

        Assert.NotEqual(0, rece.IDReception)
        Assert.Equal("9601", String.Join(",", rece.Lignes.Select(Function(l) l.IDPN)))
        ' The result must be site 1, kit 9601 and quantity 2: the receipt takes the 2 asked for,
        ' not the work order's 3.
        Assert.Equal("1:9601:2", lu)
    End Sub

    ' A new kit builder work order of KIT-W, saved (CCWO.save, as File > Save sends it), then given the manufacturing date
    ' 2027-03-01 and saved again, keeps that date.
    <Fact>
    Public Sub AKitBuilderWorkOrderSavedAgainKeepsWhatWasChanged()
        Dim builder As New SPM.FRM_KitBuilderBak() With {.MdiParent = SPM.Module1.m_MDI}
        Dim wo As New SPM.CCWO(CType(Membre(builder, "FPS_Kit_Kit"), FarPoint.Win.Spread.SheetView), builder)
        wo.getNewWO()
        ' The set-up is the same builder as above, plus initGridTool with a grid tool on the
        ' FPS_Kit spread.
        wo.initGridTool(New SPM.CGridTool(CType(Membre(builder, "FPS_Kit"), FarPoint.Win.Spread.FpSpread), 0))
        Dim kit As TalvoVia.CSWO = CType(Membre(wo, "m_wo"), TalvoVia.CSWO)
        ' The kit id is set both on the work order and in its InfosStruct.
        kit.idRefKit = 9601 : kit.InfosStruct.idkit = 9601
        ' One kit at unit price 0 is typed into the builder's boxes before the first save.
        CType(Membre(builder, "TBX_NBR"), TextBox).Text = "1"
        CType(Membre(builder, "TBX_UnitPrice"), TextBox).Text = "0"
        ' The first save creates the work order. The manufacturing date is then changed on the
        ' form, and the second save must write it.
        wo.save(1)
        CType(Membre(builder, "DTP_ManufDate"), DateTimePicker).Value = New Date(2027, 3, 1)
        wo.save(1)

        Using cn As New SqlConnection(m_db.ConnectionString)
            cn.Open()
            ' The WO row is found through the document-number id that the first save gave
            ' kit.NumDoc. Its DATEMANUF must equal the date set before the second save.
            Assert.Equal(New Date(2027, 3, 1), CDate(New SqlCommand("SELECT DATEMANUF FROM WO WHERE IDNUMDOC = " & kit.NumDoc.idNumDoc, cn).ExecuteScalar()))
        End Using
    End Sub

End Class
