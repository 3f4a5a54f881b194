Imports System.Reflection
Imports Xunit

''' <summary>
''' The repair windows opened from the Rep menu of the main window, signed in as admin, against the
''' SQL Server stand-in.
''' </summary>
<Collection("Database")>
Public Class RepairTests
    Implements IDisposable

    Private ReadOnly m_db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
        SPM.Module1.InitRessources()
        SPM.Module1.LitParametres()
        SPM.Module1.m_SPMRegistryKey.SetValue("URLSERVER", "DEV")
        SPM.Module1.LitParametres()
        SPM.Module1.CreeServices()
        Assert.True(SPM.Module1.Connecte("admin", "admin"))
        Execute("DELETE FROM TVA WHERE IDTVA = 9034")
        Execute("INSERT INTO TVA (IDTVA, LIBELLE) VALUES (9034, '20')")
        Execute("DELETE FROM REF WHERE IDREF = 9734")
        Execute("INSERT INTO REF (IDREF, PN, IDUOMBASE, SERIALISE, REPARABLE) VALUES (9734, 'PN-34', 1, 0, 1)")
        SPM.Module1.CreeFenetrePrincipale()
        SPM.Module1.m_MDI.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_garde.Dispose()
        SPM.Module1.m_MDI.Dispose()
    End Sub

    Private Function Execute(ByVal requete As String) As Object
        Using cn As New System.Data.SqlClient.SqlConnection(m_db.ConnectionString)
            cn.Open()
            Return New System.Data.SqlClient.SqlCommand(requete, cn).ExecuteScalar()
        End Using
    End Function

    ''' <summary>Answers Yes (the first button) to the questions of File > Save.</summary>
    Private ReadOnly m_garde As New System.Windows.Forms.Timer With {.Interval = 500}

    ''' <summary>
    ''' A requisition of CUST1 for PN-34 at VEND1, saved with its labour 100 and spares 50 in EUR but no purchase
    ''' price, opened as the list's Open does.
    ''' </summary>
    Private Function OuvreDemande(ByVal numdoc As String) As SPM.FRM_RepairReq
        Dim req As New TalvoVia.CRepairReq
        req.CMD.IDCLIENT = 3
        req.CMD.IDSITE = 1
        req.CMD.IDDEVISE = 2
        req.CMD.IDCRITICITE = 1
        req.CMD.IDTVA = 9034
        req.CMD.NUMDOC = numdoc
        req.CMD.REFCLIENT = numdoc
        req.CMD.IDFORMAT = 8
        req.CMD.IDUSER_DOC = 1
        req.CMD.DATECMD = Date.Today
        req.CMD.DATERECEPTIONCMD = Date.Today
        req.Ligne = New TalvoVia.DTS_rep_lgncmdclient
        Dim line = req.Ligne.TBL_REP_LGNCMDCLIENT.NewTBL_REP_LGNCMDCLIENTRow
        line.IDREF = 9734
        line.PN = "PN-34"
        line.DESCRIPTION = "Pump"
        line.QTYTOREPAIR = 1
        line.IDREPAIRSTATION = 4
        line.IDREPAIRTYPE = 2
        line.IDCOND = 5
        line.IDINCOTERM = 1
        line.REPAIRLEADTIME = 10
        line.IDDEVISEA = 2
        line.IDDEVISEV = 2
        line.PRIXLABOR = 100
        line.PRIXSPARES = 50
        line.EXCHANGERATEDATE = Date.Today
        req.Ligne.TBL_REP_LGNCMDCLIENT.AddTBL_REP_LGNCMDCLIENTRow(line)
        req.Dataset.AcceptChanges()
        req.CMD.SetAdded()
        AddHandler m_garde.Tick, Sub()
                                     For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                         f.Controls.OfType(Of Button)().First().PerformClick()
                                     Next
                                 End Sub
        m_garde.Start()
        SPM.CDocMDI.open(Of SPM.FRM_RepairReq)(CInt(SPM_Core.Module1.rs_RepairReq.save(req, 1).idCmd(0)))
        Application.DoEvents()
        Return SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_RepairReq)().Last()
    End Function

    ' Create RO on a requisition saved without its purchase price opens an order whose price box is empty: File >
    ' Save stores the order (writing the empty box back threw under Mono), and its DN and RF buttons find it saved.
    <Fact>
    Public Sub AnOrderMadeFromARequisitionWithoutPurchasePriceIsSaved()
        Dim frm As SPM.FRM_RepairReq = OuvreDemande("RRQ-34A")
        CType(Membre(frm, "btn_createRO"), Button).PerformClick()
        Application.DoEvents()
        Dim ro As SPM.FRM_RepairOrder = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_RepairOrder)().Last()
        Assert.Equal("", CType(Membre(ro, "PRIXUNITATextBox"), TextBox).Text)
        ro.SaveDocument()
        Application.DoEvents()
        Assert.False(ro.Modified)
        Assert.Equal("VEND1:100", CStr(Execute("SELECT T.CODE + ':' + CAST(CAST(L.PRIXLABOR AS INT) AS VARCHAR) FROM REP_CMDFOUR C JOIN REP_LGNCMDFOUR L ON L.IDDOCPARENT = C.ID JOIN TIERS T ON T.IDTIERS = C.IDTIERS_REPAIRSHOP WHERE C.IDREP_CMDCLIENT = " & frm.Id)))
    End Sub

    ' Create RO on a requisition whose PN has no description (the requisition's box is read-only and unchecked):
    ' the order is made, its line without description.
    <Fact>
    Public Sub AnOrderIsMadeFromARequisitionWithoutDescription()
        Dim frm As SPM.FRM_RepairReq = OuvreDemande("RRQ-39C")
        Execute("UPDATE REP_LGNCMDCLIENT SET DESCRIPTION = NULL WHERE IDDOCPARENT = " & frm.Id)
        CType(Membre(frm, "btn_createRO"), Button).PerformClick()
        Application.DoEvents()
        Dim ro As SPM.FRM_RepairOrder = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_RepairOrder)().Last()
        Assert.Equal("PN-34", CType(Membre(ro, "PNTextBox"), TextBox).Text)
    End Sub

    ' Labour 100 + spares 50 and a sale price of 420 typed in a requisition: its purchase price, total, VAT (20 %),
    ' total incl. VAT and markup show what its CCalculPrix computes, File > Save stores the purchase price, and the
    ' order made from it once the customer's unit is received shows its total, computed for its repair shop.
    <Fact>
    Public Sub ARequisitionAndItsOrderShowTheirTotals()
        Dim frm As SPM.FRM_RepairReq = OuvreDemande("RRQ-34B")
        Dim Boite = Function(f As Form, nom As String) CType(Membre(f, nom), TextBox)
        For Each saisie In {"tbx_laborPrice:100", "tbx_sparesPrice:50", "PRIXUNITVTextBox:420"}
            Dim b As TextBox = Boite(frm, saisie.Split(":"c)(0))
            b.Text = saisie.Split(":"c)(1)
            b.DataBindings(0).WriteValue() ' the box left
        Next
        Application.DoEvents()
        Assert.Equal({150D, 420D, 84D, 504D, 180D}, {"PRIXUNITATextBox", "tbx_Total", "tbx_Tva", "tbx_TotalTva", "tbx_markup"}.Select(Function(b) Decimal.Parse(Boite(frm, b).Text)).ToArray())
        frm.SaveDocument()
        Application.DoEvents()
        Assert.Equal(150D, CDec(Execute("SELECT L.PRIXUNITA FROM REP_LGNCMDCLIENT L WHERE L.IDDOCPARENT = " & frm.Id)))

        Execute("INSERT INTO LGNE (IDLGNE, IDREF, QTE, QTEUOMBASE, IDREP_LGNCMDCLIENT) VALUES (9734, 9734, 1, 1, " & frm.RepairRequisition.Line.ID & ")")
        CType(Membre(frm, "btn_createRO"), Button).PerformClick()
        Application.DoEvents()
        Dim ro As SPM.FRM_RepairOrder = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_RepairOrder)().Last()
        Assert.Equal(150D, Decimal.Parse(Boite(ro, "tbx_Total").Text))
    End Sub

    ' Labour 100 and spares 50 in EUR: choosing USD as the purchase currency shows them converted (1.4 USD to the euro).
    <Fact>
    Public Sub ANewPurchaseCurrencyConvertsLabourAndSpares()
        Dim frm As SPM.FRM_RepairReq = OuvreDemande("RRQ-68A")
        CType(Membre(frm, "IDDEVISEAComboBox"), ComboBox).SelectedValue = 1
        Application.DoEvents()
        Assert.Equal({140D, 70D}, {"tbx_laborPrice", "tbx_sparesPrice"}.Select(Function(b) Decimal.Parse(CType(Membre(frm, b), TextBox).Text)).ToArray())
    End Sub

    ' A requisition of 2 units sold 300 each, VAT 20 %: its totals are those of its 2 units, typed and reopened.
    <Fact>
    Public Sub AReopenedRequisitionTotalsItsQuantity()
        Dim frm As SPM.FRM_RepairReq = OuvreDemande("RRQ-39A")
        Dim Boite = Function(f As Form, nom As String) CType(Membre(f, nom), TextBox)
        For Each saisie In {"QTYTOREPAIRTextBox:2", "PRIXUNITVTextBox:300"}
            Dim b As TextBox = Boite(frm, saisie.Split(":"c)(0))
            b.Text = saisie.Split(":"c)(1)
            b.DataBindings(0).WriteValue() ' the box left
        Next
        frm.SaveDocument()
        Dim id As Integer = frm.Id
        frm.Close()
        Application.DoEvents()
        SPM.CDocMDI.open(Of SPM.FRM_RepairReq)(id)
        Application.DoEvents()
        frm = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_RepairReq)().Last()
        Assert.Equal({600D, 120D, 720D}, {"tbx_Total", "tbx_Tva", "tbx_TotalTva"}.Select(Function(b) Decimal.Parse(Boite(frm, b).Text)).ToArray())
    End Sub

    ' An order saved and moved on to 96 (waiting for the customer's choice) opens with its status boxes ticked up to
    ' its quotation sent, and its customer's choice not.
    <Fact>
    Public Sub AReopenedOrderShowsItsStatus()
        Dim frm As SPM.FRM_RepairReq = OuvreDemande("RRQ-39B")
        CType(Membre(frm, "btn_createRO"), Button).PerformClick()
        Application.DoEvents()
        Dim ro As SPM.FRM_RepairOrder = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_RepairOrder)().Last()
        ro.SaveDocument()
        Dim id As Integer = ro.Id
        ro.Close()
        Application.DoEvents()
        Execute("UPDATE REP_CMDFOUR SET IDSTATUT = 96 WHERE ID = " & id)
        SPM.CDocMDI.open(Of SPM.FRM_RepairOrder)(id)
        Application.DoEvents()
        ro = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_RepairOrder)().Last()
        Assert.Equal({True, True, True, False}, {"CHB_WAITINGVALIDATION", "CHB_VALIDATED", "chb_quotationSended", "chb_CustomerChoice"}.Select(Function(b) CType(Membre(ro, b), CheckBox).Checked).ToArray())
    End Sub

    ' Certif of a new order's line, Add, OK, twice: the first certificate (its date empty) opens its type combo to a
    ' choice, the dialog opens again on it, and the second is added beside it (Mono left the combo locked, and threw
    ' on the empty date bound to the picker).
    <Fact>
    Public Sub TwoCertificatesAreAddedToTheLineOfANewOrder()
        Execute("DELETE FROM CERTIFICATION WHERE IDCERTIFICATION IN (1, 2)")
        Execute("INSERT INTO CERTIFICATION (IDCERTIFICATION, LIBELLE) VALUES (1, 'EASA Form 1')")
        Execute("INSERT INTO CERTIFICATION (IDCERTIFICATION, LIBELLE) VALUES (2, 'FAA 8130-3')")
        Execute("UPDATE CACHEDATE SET DATEOFLASTMODIFY = GETDATE() WHERE NAME = 'LIST_CERTIFICATION'")
        CType(Membre(SPM.Module1.m_MDI, "mnu_rep_newRO"), MenuItem).PerformClick()
        Application.DoEvents()
        Dim ro As SPM.FRM_RepairOrder = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_RepairOrder)().Last()
        Dim Types As New List(Of Boolean)
        Using Garde As New System.Windows.Forms.Timer With {.Interval = 500}
            AddHandler Garde.Tick, Sub()
                                       Garde.Stop()
                                       Dim dlg As SPM.frm_certifs = Application.OpenForms.OfType(Of SPM.frm_certifs)().Single()
                                       CType(Membre(dlg, "btn_add"), Button).PerformClick()
                                       Types.Add(CType(Membre(dlg, "cbx_certif"), ComboBox).Enabled)
                                       CType(Membre(dlg, "btn_ok"), Button).PerformClick()
                                   End Sub
            For i As Integer = 1 To 2
                Garde.Start()
                CType(Membre(ro, "btn_certif"), Button).PerformClick()
            Next
        End Using
        Assert.Equal({True, True}, Types.ToArray())
        Assert.Equal(2, CType(Membre(ro, "m_ro"), TalvoVia.CRepairCmdFour).Certif.DTS.TBL_CERTIF_LGNE.Rows.Count)
    End Sub

    ' File > Save on a new requisition whose line lacks its condition, incoterm and lead time:
    ' FRM_RepairReq.verifLine marks them and CDocMDI.SaveDocument shows its message instead of saving.
    <Fact>
    Public Sub ARepairRequisitionWithEmptyRequiredFieldsIsRefusedWithItsMessage()
        CType(Membre(SPM.Module1.m_MDI, "mnu_rep_newReq"), MenuItem).PerformClick()
        Application.DoEvents()
        Dim frm As SPM.FRM_RepairReq = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_RepairReq)().Last()
        Dim req As TalvoVia.CRepairReq = frm.RepairRequisition
        req.CMD.IDCLIENT = 3
        req.Ligne = New TalvoVia.DTS_rep_lgncmdclient
        Dim line = req.Ligne.TBL_REP_LGNCMDCLIENT.NewTBL_REP_LGNCMDCLIENTRow
        line.IDREF = 1
        line.QTYTOREPAIR = 1
        line.EXCHANGERATEDATE = Date.Today
        req.Ligne.TBL_REP_LGNCMDCLIENT.AddTBL_REP_LGNCMDCLIENTRow(line)

        Dim Boites As New List(Of String)
        Using Garde As New System.Windows.Forms.Timer With {.Interval = 500}
            AddHandler Garde.Tick, Sub()
                                       For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                           Boites.Add(f.Text)
                                           f.Close()
                                       Next
                                   End Sub
            Garde.Start()
            frm.SaveDocument()
        End Using

        Dim errors As ErrorProvider = CType(Membre(frm, "errorProvider"), ErrorProvider)
        Assert.Equal({frm.getTitleHeader()}, Boites.ToArray())
        Assert.NotEqual("", errors.GetError(CType(Membre(frm, "REPAIRLEADTIMETextBox"), Control)))
        Assert.NotEqual("", errors.GetError(CType(Membre(frm, "IDINCOTERMComboBox"), Control)))
        Using cn As New System.Data.SqlClient.SqlConnection(m_db.ConnectionString)
            cn.Open()
            Assert.Equal(0, CInt(New System.Data.SqlClient.SqlCommand("SELECT COUNT(*) FROM REP_CMDCLIENT WHERE REFCLIENT IS NULL AND IDCLIENT = 3", cn).ExecuteScalar()))
        End Using
    End Sub

    ' Tray on a new requisition, with the tray TRAY-A of site 1 picked in its list: the request holds TRAY-A as
    ' its tray and its description as the description, also after the header is copied back before a save.
    <Fact>
    Public Sub APickedTrayIsStoredAsTheTrayOfTheRequisition()
        Execute("DELETE FROM BANETTE WHERE IDBANETTE = 9777")
        Execute("DELETE FROM DEPARTEMENT WHERE IDDEPARTEMENT = 9777")
        Execute("INSERT INTO DEPARTEMENT (IDDEPARTEMENT, LIBELLE) VALUES (9777, 'D-A')")
        Execute("INSERT INTO BANETTE (IDBANETTE, LIBELLE, IDSOUSTYPEDOC, DESCRIPTION, IDDEPARTEMENT, IDSITE) VALUES (9777, 'TRAY-A', 8, 'Tray A', 9777, 1)")
        CType(Membre(SPM.Module1.m_MDI, "mnu_rep_newReq"), MenuItem).PerformClick()
        Application.DoEvents()
        Dim frm As SPM.FRM_RepairReq = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_RepairReq)().Last()
        Dim general As SPM.USR_General = CType(Membre(frm, "UsR_General1"), SPM.USR_General)
        CType(Membre(general, "BTN_TRAY"), Button).PerformClick()
        Application.DoEvents()
        Dim trays As SPM.FRM_Liste = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_Liste)().Last()
        Dim sheet = CType(Membre(trays, "FPS_LISTE_Sheet1"), FarPoint.Win.Spread.SheetView)
        sheet.AddSelection(Enumerable.Range(0, sheet.RowCount).First(Function(r) CStr(sheet.Cells(r, 1).Value) = "TRAY-A"), 0, 1, 1)
        CType(Membre(trays, "BTN_SELECT"), Button).PerformClick()
        Application.DoEvents()
        general.updateReq()
        Assert.Equal({"TRAY-A", "Tray A"}, {frm.RepairRequisition.CMD.BANETTE, frm.RepairRequisition.CMD.BANETTEDESCRIPTION})
    End Sub

End Class
