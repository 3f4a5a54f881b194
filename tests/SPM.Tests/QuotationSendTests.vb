Imports System.Data.SqlClient
Imports System.IO
Imports Xunit

''' <summary>
''' A quotation sent from its window and a new RFQ saved from its window, signed in as admin, against the
''' SQL Server stand-in; an RFQ's vendor numbers, sending methods and validation boxes.
''' </summary>
<Collection("Database")>
Public Class QuotationSendTests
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
        SPM.Module1.CreeFenetrePrincipale()
        SPM.Module1.m_MDI.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        SPM.Module1.m_MDI.Dispose()
    End Sub

    Private Function Valeur(ByVal sql As String) As Object
        Using cn As New SqlConnection(m_db.ConnectionString)
            cn.Open()
            Return New SqlCommand(sql, cn).ExecuteScalar()
        End Using
    End Function

    ' A validated quotation, sent with its Send button (the report chooser's OK, with Sent its default), is
    ' at status Sent with its sending recorded, and its Status box says so.
    <Fact>
    Public Sub AValidatedQuotationSentWithItsSendButtonIsSent()
        Dim q As New TalvoVia.CQuotation
        q.Numero = "QTN-T3301"
        q.IDSite = 1
        q.IDClient = 3
        q.IDDevise = 1
        q.IDCriticite = 1
        q.DateDevis = Date.Today
        q.m_ExpiryDate = Date.Today.AddDays(30)
        q.InfosStatut.IDStatut = TalvoVia.Statut.Quotation.Validée
        Dim IDDevis As Integer = SPM.Module1.webQuotation.save(q, 0, 1, False).idRetour
        SPM.Constantes.K_REPORT_FOLDER = Path.Combine(Path.GetDirectoryName(SqlServerStandIn.Server.DefaultSchemaDir()), "reports")
        Dim frm As New SPM.FRM_QUOTATION
        frm.Mode = SPM_Core.Module1.ModeOuverture.Modification
        frm.IDQuotation = IDDevis
        frm.MdiParent = SPM.Module1.m_MDI
        frm.open()
        Application.DoEvents()

        Using Garde As System.Windows.Forms.Timer = GardeDialogues()
            CType(Membre(frm, "BTN_Send"), Button).PerformClick()
        End Using

        Assert.Equal(CInt(TalvoVia.Statut.Quotation.Envoyée), CInt(Valeur("SELECT IDSTATUT FROM DEVISCLIENT WHERE IDDEVISCLIENT = " & IDDevis)))
        Assert.Equal(1, SPM.Module1.webQuotation.getSentInfos(IDDevis).Tables(0).Rows.Count)
        Assert.Equal("Sent", CType(Membre(frm, "TBX_STATUS"), TextBox).Text)
    End Sub

    ' A quotation whose PN-T3302 line has a comment, opened for modification as the quotation list opens it and given a
    ' comment of its own, is saved with it by File > Save (Yes) and keeps its line's comment.
    <Fact>
    Public Sub AQuotationWhoseLineHasACommentIsSavedWithItsNewComment()
        Valeur("INSERT INTO REF (IDREF, PN, IDUOMBASE) VALUES (3302, 'PN-T3302', 1)")
        Valeur("INSERT INTO DEVISCLIENT (IDDEVISCLIENT, IDSTATUT, IDSITE, OPERATEUR, IDCLIENT, IDDEVISE, IDTYPE, IDCRITICITE, NUMDOC, IDTVA, DATEDEVIS, EXPIRYDATE, IDDELAISPAIEMENT, IDMODEPAIEMENT) VALUES (3302, 1, 1, 'admin', 3, 2, 1, 1, 'QTN-T3302', 1, getdate(), getdate(), 1, 1)")
        Valeur("INSERT INTO LGNDEVISCLIENT (IDLGNDEVISCLIENT, IDDEVISCLIENT, SELECTION, IDDEVISEV, IDCOND, IDUOMV, IDREF, QTE, RANG, ITEM, KIT, IDUOMA, IDDEVISEA, EXCHANGERATEDATE, PRIXUNITV, PRIXREMISE) VALUES (3302, 3302, 1, 2, 1, 1, 3302, 1, 1, '1', 0, 1, 2, getdate(), 10, 10)")
        Valeur("INSERT INTO COMLGNDEVISCLIENT (IDCOMLGNDEVISCLIENT, IDLGNDEVISCLIENT, RANG, VALEUR, IDDEVISCLIENT) VALUES (3302, 3302, 1, 'Fragile', 3302)")
        Dim frm As New SPM.FRM_QUOTATION
        frm.Mode = SPM_Core.Module1.ModeOuverture.Modification
        frm.IDQuotation = 3302
        frm.MdiParent = SPM.Module1.m_MDI
        frm.open()
        Application.DoEvents()
        CType(Membre(frm, "RTB_COMMENT"), RichTextBox).Text = "Urgent"

        Using Garde As System.Windows.Forms.Timer = GardeDialogues()
            frm.SaveDocument()
        End Using

        Assert.Equal("Urgent", CStr(Valeur("SELECT COMMENTAIRE FROM DEVISCLIENT WHERE IDDEVISCLIENT = 3302")))
        Assert.Equal("Fragile", CStr(Valeur("SELECT VALEUR FROM COMLGNDEVISCLIENT WHERE IDLGNDEVISCLIENT = 3302")))
    End Sub

    ' A new RFQ (File > New > RFQ) numbered, with a vendor picked in its vendor list, shows the vendor
    ' by code and name and is saved at status In progress.
    <Fact>
    Public Sub ANewRFQIsSavedInProgressWithTheVendorPicked()
        CType(Membre(SPM.Module1.m_MDI, "MNU_NewRFQ"), MenuItem).PerformClick()
        Application.DoEvents()
        Dim frm As SPM.FRM_RFQ = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_RFQ)().Last()
        CType(Membre(frm, "BTN_NUMBER"), Button).PerformClick()
        Application.DoEvents()
        CType(Membre(Application.OpenForms.OfType(Of SPM.FRM_SelectFormat)().Last(), "BTN_SELECT"), Button).PerformClick()
        CType(Membre(frm, "CTXMNU_RFQ_ADDVENDOR"), MenuItem).PerformClick()
        Application.DoEvents()
        Dim Liste As SPM.FRM_Liste = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_Liste)().Last()
        Dim Vendeurs = CType(Membre(Liste, "FPS_LISTE_Sheet1"), FarPoint.Win.Spread.SheetView)
        Dim Ligne As Integer = Enumerable.Range(0, Vendeurs.RowCount).First(Function(r) CStr(Vendeurs.Cells(r, 0).Value) = "4")
        Vendeurs.AddSelection(Ligne, 0, 1, 1)
        CType(Membre(Liste, "BTN_SELECT"), Button).PerformClick()
        Application.DoEvents()
        Dim Onglets As TabControl = CType(Membre(frm, "TAB_RFQ"), TabControl)
        Onglets.SelectedIndex = 1
        Application.DoEvents()
        Dim Onglet As SPM.CTabRFQ = CType(Onglets.TabPages(1).Controls(0), SPM.CTabRFQ)

        Dim Vendeur As String = CType(Membre(Onglet, "TBX_VENDOR"), TextBox).Text
        Assert.True(frm.EnregistreRFQ(True))

        Assert.Equal("VEND1 - Vendor one", Vendeur)
        Dim IDRFQ As Integer = CType(Membre(frm, "RFQ"), Integer())(0)
        Assert.Equal(CInt(TalvoVia.Statut.RFQ.EnCours), CInt(Valeur("SELECT IDSTATUT FROM DEVISFOUR WHERE IDDEVISFOUR = " & IDRFQ)))
    End Sub

    ' An RFQ of two vendors numbered when only the first vendor's tab had been shown gives each vendor the
    ' RFQ's number followed by the vendor's code, as its tabs were made.
    <Fact>
    Public Sub AnRFQNumberedBeforeItsSecondTabIsShownGivesEachVendorItsNumber()
        NouveauVendeur()
        Dim frm As SPM.FRM_RFQ = NouvelleRFQ("4", "9401")
        CType(Membre(frm, "TAB_RFQ"), TabControl).SelectedIndex = 1
        Application.DoEvents()
        Numerote(frm)

        Assert.True(frm.EnregistreRFQ(True))

        Dim Numero As String = CType(Membre(frm, "TBX_NUMBER"), TextBox).Text
        Dim IDs As Integer() = CType(Membre(frm, "RFQ"), Integer())
        Assert.Equal(Numero & " - VEND1", Valeur("SELECT NUMDOC FROM DEVISFOUR WHERE IDDEVISFOUR = " & IDs(0)))
        Assert.Equal(Numero & " - VEND40", Valeur("SELECT NUMDOC FROM DEVISFOUR WHERE IDDEVISFOUR = " & IDs(1)))
    End Sub

    ' The sending method chosen in the report chooser is recorded so for an RFQ and a PO, SITA as SITA and
    ' Other with its text, and the chooser's Details show them so.
    <Fact>
    Public Sub TheSendingMethodChosenIsRecordedAndShownForAnRFQAndAPO()
        SPM.Constantes.K_REPORT_FOLDER = Path.Combine(Path.GetDirectoryName(SqlServerStandIn.Server.DefaultSchemaDir()), "reports")
        Valeur("DELETE FROM INFOSENVOIDEVISFOUR WHERE IDDEVISFOUR = 9402; DELETE FROM INFOSENVOICMDFOUR WHERE IDCMDFOUR = 9402")
        For Each Bouton As String In {"RDB_SITA", "RDB_OTHER"}
            Dim Envoi As Action(Of SPM.FRM_SelectReport) = Sub(f)
                                                              CType(Membre(f, Bouton), RadioButton).Checked = True
                                                              If Bouton = "RDB_OTHER" Then CType(Membre(f, "TBX_OTHER"), TextBox).Text = "courier"
                                                              CType(Membre(f, "BTN_OK"), Button).PerformClick()
                                                          End Sub
            SPM.Module1.webRFQ.setPrintTraceInfo(9402, CType(ChoixEnvoi("RFQ", New TalvoVia.CRFQ.SEnvoi, Envoi).GetSetInfosEnvoi, TalvoVia.CRFQ.SEnvoi), False)
            SPM.Module1.webPO.setPrintTraceInfo(9402, CType(ChoixEnvoi("PO", New TalvoVia.CPO.SEnvoi, Envoi).GetSetInfosEnvoi, TalvoVia.CPO.SEnvoi), False, Nothing)
        Next

        For Each Document As String In {"RFQ", "PO"}
            Dim Details As String = Nothing
            Dim Consulte As Action(Of SPM.FRM_SelectReport) = Sub(f)
                                                                 CType(Membre(f, "BTN_DETAILS"), Button).PerformClick()
                                                                 Details = CType(Membre(f, "TBX_DETAILS"), TextBox).Text
                                                                 CType(Membre(f, "BTN_CANCEL"), Button).PerformClick()
                                                             End Sub
            ChoixEnvoi(Document, If(Document = "RFQ", New TalvoVia.CRFQ.SEnvoi, CObj(New TalvoVia.CPO.SEnvoi)), Consulte)
            Assert.Contains(SPM.Module1.ressource.GetString("Message_BySITA"), Details)
            Assert.Contains(SPM.Module1.ressource.GetString("Message_ByOther") & " (courier)", Details)
        Next
    End Sub

    ' A vendor tab's validation boxes give its status when saved, waiting for validation 21 and both boxes
    ' 22, File > Save asking once a box is ticked; a sent request stays sent.
    <Fact>
    Public Sub AnRFQTabsValidationBoxesGiveItsStatusUntilItIsSent()
        SPM.Constantes.K_REPORT_FOLDER = Path.Combine(Path.GetDirectoryName(SqlServerStandIn.Server.DefaultSchemaDir()), "reports")
        Dim frm As SPM.FRM_RFQ = NouvelleRFQ("4")
        Dim Onglets As TabControl = CType(Membre(frm, "TAB_RFQ"), TabControl)
        Onglets.SelectedIndex = 1
        Application.DoEvents()
        CType(Membre(Onglets.TabPages(1).Controls(0), "CHB_WAITINGVALIDATION"), CheckBox).Checked = True
        Numerote(frm)
        Assert.True(frm.EnregistreRFQ(True))
        Dim Statut As String = "SELECT IDSTATUT FROM DEVISFOUR WHERE IDDEVISFOUR = " & CType(Membre(frm, "RFQ"), Integer())(0)
        Assert.Equal(CInt(TalvoVia.Statut.RFQ.EnAttenteDeValidation), CInt(Valeur(Statut)))

        Onglets.SelectedIndex = 1
        Application.DoEvents()
        Dim Onglet As SPM.CTabRFQ = CType(Onglets.TabPages(1).Controls(0), SPM.CTabRFQ)
        Dim Valide As CheckBox = CType(Membre(Onglet, "CHB_VALIDATED"), CheckBox)
        Using Garde As System.Windows.Forms.Timer = GardeDialogues()
            Valide.Checked = True
            frm.SaveDocument()
            Assert.Equal(CInt(TalvoVia.Statut.RFQ.Validée), CInt(Valeur(Statut)))

            CType(Membre(Onglet, "BTN_Send"), Button).PerformClick()
            Valide.Checked = False
            frm.SaveDocument()
        End Using

        Assert.Equal(CInt(TalvoVia.Statut.RFQ.Envoyée), CInt(Valeur(Statut)))
    End Sub

    ' File > Open > RFQ, the RFQ's number typed, opens the RFQ with its two vendors' tabs, their requests
    ' numbered with it and their vendor's code.
    <Fact>
    Public Sub FileOpenFindsAnRFQByItsNumberWithItsVendorsTabs()
        NouveauVendeur()
        Dim frm As SPM.FRM_RFQ = NouvelleRFQ("4", "9401")
        Numerote(frm)
        Assert.True(frm.EnregistreRFQ(True))
        Dim Numero As String = CType(Membre(frm, "TBX_NUMBER"), TextBox).Text
        Using Saisie As New System.Windows.Forms.Timer With {.Interval = 300}
            AddHandler Saisie.Tick, Sub()
                                        For Each f In Application.OpenForms.OfType(Of SPM.FRM_OpenDoc)().ToList()
                                            CType(Membre(f, "TextBox_Name"), TextBox).Text = Numero
                                            CType(Membre(f, "ButtonOK"), Button).PerformClick()
                                        Next
                                    End Sub
            Saisie.Start()
            CType(Membre(SPM.Module1.m_MDI, "MNU_OpenRFQ"), MenuItem).PerformClick()
        End Using
        Application.DoEvents()

        Dim Ouverte As SPM.FRM_RFQ = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_RFQ)().Last()
        Assert.NotSame(frm, Ouverte)
        Assert.Equal({Numero & " - VEND1", Numero & " - VEND40"}, CType(Membre(Ouverte, "TAB_RFQ"), TabControl).TabPages.Cast(Of TabPage)().Skip(1).Select(Function(t) t.Text))
    End Sub

    ' A vendor's request whose RFQ has no line left, its line removed in its window and saved, is sent with
    ' its Send button as one with lines.
    <Fact>
    Public Sub AnRFQWithoutLinesIsSent()
        SPM.Constantes.K_REPORT_FOLDER = Path.Combine(Path.GetDirectoryName(SqlServerStandIn.Server.DefaultSchemaDir()), "reports")
        Dim frm As SPM.FRM_RFQ = NouvelleRFQ("4")
        Numerote(frm)
        Assert.True(frm.EnregistreRFQ(True))
        Dim IDRFQ As Integer = CType(Membre(frm, "RFQ"), Integer())(0)
        Dim Lignes = CType(Membre(frm, "FPS_RFQ_Sheet1"), FarPoint.Win.Spread.SheetView)
        Lignes.ClearSelection()
        Lignes.AddSelection(0, 0, 1, 1)
        Dim Onglets As TabControl = CType(Membre(frm, "TAB_RFQ"), TabControl)
        Using Garde As System.Windows.Forms.Timer = GardeDialogues()
            CType(Membre(frm, "CTXMNU_RFQ_REMOVE"), MenuItem).PerformClick()
            frm.SaveDocument()
            Assert.Equal(0, CInt(Valeur("SELECT COUNT(*) FROM LGNDEVISFOUR INNER JOIN DEVISFOUR ON LGNDEVISFOUR.IDDEVISFOUR = DEVISFOUR.IDDEVISFOURPRINCIPAL WHERE DEVISFOUR.IDDEVISFOUR = " & IDRFQ)))
            Onglets.SelectedIndex = 1
            Application.DoEvents()
            CType(Membre(Onglets.TabPages(1).Controls(0), "BTN_Send"), Button).PerformClick()
        End Using

        Assert.Equal(CInt(TalvoVia.Statut.RFQ.Envoyée), CInt(Valeur("SELECT IDSTATUT FROM DEVISFOUR WHERE IDDEVISFOUR = " & IDRFQ)))
    End Sub

    ''' <summary>The vendor VEND40 (9401), made anew.</summary>
    Private Sub NouveauVendeur()
        Valeur("DELETE FROM TIERSTYPETIERS WHERE IDTIERS = 9401; DELETE FROM INFOSFOUR WHERE IDTIERS = 9401; DELETE FROM TIERS WHERE IDTIERS = 9401")
        Valeur("INSERT INTO TIERS (IDTIERS, CODE, NOM, IDDEVISE) VALUES (9401, 'VEND40', 'Vendor forty', 2); INSERT INTO INFOSFOUR (IDINFOSFOUR, IDTIERS) VALUES (9401, 9401); INSERT INTO TIERSTYPETIERS (IDTIERS, IDTYPETIERS) VALUES (9401, 1)")
    End Sub

    ''' <summary>
    ''' A new RFQ (File > New > RFQ) with a line of a part located at the site and the vendors picked in its
    ''' vendor list for that line, a tab each.
    ''' </summary>
    Private Function NouvelleRFQ(ByVal ParamArray IDTiers() As String) As SPM.FRM_RFQ
        If CInt(Valeur("SELECT COUNT(*) FROM REF WHERE IDREF = 9400")) = 0 Then
            Valeur("INSERT INTO REF (IDREF, PN, IDUOMBASE, UNITCANBESPLIT) VALUES (9400, 'PN40', 1, 0)")
            SPM.Module1.webPN.DeclarePNStore({9400}, 1)
        End If
        CType(Membre(SPM.Module1.m_MDI, "MNU_NewRFQ"), MenuItem).PerformClick()
        Application.DoEvents()
        Dim frm As SPM.FRM_RFQ = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_RFQ)().Last()
        Choisit(frm, "CTXMNU_RFQ_ADD", "9400")
        CType(Membre(frm, "FPS_RFQ_Sheet1"), FarPoint.Win.Spread.SheetView).AddSelection(0, 0, 1, 1)
        Choisit(frm, "CTXMNU_RFQ_ADDVENDOR", IDTiers)
        Return frm
    End Function

    ''' <summary>A menu of the RFQ window that opens a list, the rows of these ids picked in it.</summary>
    Private Sub Choisit(ByVal frm As SPM.FRM_RFQ, ByVal Menu As String, ByVal ParamArray IDs() As String)
        CType(Membre(frm, Menu), MenuItem).PerformClick()
        Application.DoEvents()
        Dim Liste As SPM.FRM_Liste = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_Liste)().Last()
        Dim Lignes = CType(Membre(Liste, "FPS_LISTE_Sheet1"), FarPoint.Win.Spread.SheetView)
        For Ligne As Integer = 0 To Lignes.RowCount - 1
            If IDs.Contains(CStr(Lignes.Cells(Ligne, 0).Value)) Then Lignes.AddSelection(Ligne, 0, 1, 1)
        Next
        CType(Membre(Liste, "BTN_SELECT"), Button).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>The RFQ's Number button, on its master tab, and the next number of its format.</summary>
    Private Sub Numerote(ByVal frm As SPM.FRM_RFQ)
        CType(Membre(frm, "TAB_RFQ"), TabControl).SelectedIndex = 0
        Application.DoEvents()
        CType(Membre(frm, "BTN_NUMBER"), Button).PerformClick()
        Application.DoEvents()
        CType(Membre(Application.OpenForms.OfType(Of SPM.FRM_SelectFormat)().Last(), "BTN_SELECT"), Button).PerformClick()
    End Sub

    ''' <summary>A timer that answers every modal dialog with its OK button (or its first one), as a user would.</summary>
    Private Function GardeDialogues() As System.Windows.Forms.Timer
        Dim Garde As New System.Windows.Forms.Timer With {.Interval = 500}
        AddHandler Garde.Tick, Sub()
                                   For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                       f.Controls.Find("BTN_OK", True).OfType(Of Button)().Concat(f.Controls.OfType(Of Button)()).First().PerformClick()
                                   Next
                               End Sub
        Garde.Start()
        Return Garde
    End Function

    ''' <summary>
    ''' The report chooser of the RFQ or PO 9402 with its last sending details, shown as its windows show it
    ''' (and left to the collector as they leave it), and what a user does in it.
    ''' </summary>
    Private Function ChoixEnvoi(ByVal Document As String, ByVal Infos As Object, ByVal Geste As Action(Of SPM.FRM_SelectReport)) As SPM.FRM_SelectReport
        Dim Choix As New SPM.FRM_SelectReport(Document, True, If(Document = "RFQ", SPM.FRM_SelectReport.TypeDoc.RFQ, SPM.FRM_SelectReport.TypeDoc.PO), 9402)
        Choix.GetSetInfosEnvoi = Infos
        Dim Erreur As Exception = Nothing
        Using Minuteur As New System.Windows.Forms.Timer With {.Interval = 300}
            AddHandler Minuteur.Tick, Sub()
                                          Minuteur.Stop()
                                          Try
                                              Geste(Choix)
                                          Catch ex As Exception
                                              Erreur = ex
                                              Choix.Close()
                                          End Try
                                      End Sub
            Minuteur.Start()
            Choix.ShowDialog()
        End Using
        If Erreur IsNot Nothing Then Throw Erreur
        Return Choix
    End Function

End Class
