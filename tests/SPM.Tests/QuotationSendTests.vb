Imports System.Data.SqlClient
Imports System.IO
Imports Xunit

''' <summary>
''' A quotation sent from its window and a new RFQ saved from its window, signed in as admin, against the
''' SQL Server stand-in (issue 33).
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

        Using Garde As New System.Windows.Forms.Timer With {.Interval = 500}
            AddHandler Garde.Tick, Sub()
                                       For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                           f.Controls.Find("BTN_OK", True).OfType(Of Button)().Concat(f.Controls.OfType(Of Button)()).First().PerformClick()
                                       Next
                                   End Sub
            Garde.Start()
            CType(Membre(frm, "BTN_Send"), Button).PerformClick()
        End Using

        Assert.Equal(CInt(TalvoVia.Statut.Quotation.Envoyée), CInt(Valeur("SELECT IDSTATUT FROM DEVISCLIENT WHERE IDDEVISCLIENT = " & IDDevis)))
        Assert.Equal(1, SPM.Module1.webQuotation.getSentInfos(IDDevis).Tables(0).Rows.Count)
        Assert.Equal("Sent", CType(Membre(frm, "TBX_STATUS"), TextBox).Text)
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

End Class
