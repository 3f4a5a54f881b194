Imports Xunit

''' <summary>
''' Invoice numbers, signed in as admin, against the SQL Server stand-in: the number the invoice windows'
''' Number button shows (FRM_SelectFormat: the format's next number, not taken), and the numbers that File > Open takes.
''' </summary>
<Collection("Database")>
Public Class InvoiceNumberTests
    Implements IDisposable

    ' An error of the windows is raised to the test, not left to Mono's default (which closes them all).
    Private ReadOnly m_relance As Threading.ThreadExceptionEventHandler = Sub(s, e) Throw e.Exception

    Public Sub New(ByVal db As SqlServerFixture)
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
        RemoveHandler Application.ThreadException, m_relance
        SPM.Module1.m_MDI.Dispose()
    End Sub

    ''' <summary>An invoice of Vendor one (or Customer one) on site 1, numbered as the Number button numbers it.</summary>
    Friend Shared Function Facture(Of T As TalvoVia.CInvoice)(ByVal f As T, ByVal sousType As String) As T
        f.IDFormat = CInt(SPM.Module1.webDocType.getFormatSubTypeDoc("ORD", sousType, 1).Tables(0).Rows(0)("IDFORMAT"))
        f.Numero = SPM.Module1.webDocType.getNextDocNumber(f.IDFormat, True)
        f.IDSite = 1
        f.IDDevise = 1
        f.IDTVA = 1
        f.IDModePaiement = 1
        f.IDDelaisPaiement = 1
        f.DateCaptured = Date.Today
        Return f
    End Function

    ' Two vendor invoices numbered by the Number button and saved as FRM_VendorInvoice saves them: the second is
    ' offered the next number, and is saved with it.
    <Fact>
    Public Sub ASecondVendorInvoiceTakesTheNextNumber()
        Dim premiere As TalvoVia.CVendorInvoice = Facture(New TalvoVia.CVendorInvoice With {.IDTiers = 4}, "BD_VendorInvoice")
        Assert.True(SPM.Module1.webVendorInvoice.save(premiere, premiere.IDNumDoc, SPM.Module1.User.IDUser) > 0)

        Dim seconde As TalvoVia.CVendorInvoice = Facture(New TalvoVia.CVendorInvoice With {.IDTiers = 4}, "BD_VendorInvoice")
        Assert.Equal("VI-" & (CInt(premiere.Numero.Substring(3)) + 1).ToString("000000"), seconde.Numero)
        Assert.True(SPM.Module1.webVendorInvoice.save(seconde, seconde.IDNumDoc, SPM.Module1.User.IDUser) > 0)
    End Sub

    ' A customer invoice and its credit note, saved as frm_customerInvoice saves them, are each opened by their
    ' number (File > Open: FRM_OpenDoc) in the customer invoice window, the credit note as a credit note.
    <Fact>
    Public Sub AnInvoiceAndACreditNoteOpenByNumberInTheirOwnWindow()
        Dim ci As TalvoVia.CCustomerInvoice = Facture(New TalvoVia.CCustomerInvoice With {.IDTiers = 3}, "BD_CustomerInvoice")
        ci.IDFacture = SPM.Module1.webCustomerInvoice.save(ci, ci.IDNumDoc, SPM.Module1.User.IDUser)
        Dim cn As TalvoVia.CCustomerInvoice = Facture(New TalvoVia.CCustomerInvoice With {.IDTiers = 3, .m_isCN = True, .m_idFactureParent = ci.IDFacture}, "BD_CustomerCreditNote")
        cn.Numero = SPM.Module1.webDocType.getNextDocNumber(cn.IDFormat, False)
        cn.IDFacture = SPM.Module1.webCustomerInvoice.save(cn, cn.IDNumDoc, SPM.Module1.User.IDUser)

        AddHandler Application.ThreadException, m_relance
        For Each attendu In {ci, cn}
            Dim numero As String = attendu.Numero
            Using Saisie As New System.Windows.Forms.Timer With {.Interval = 300}
                AddHandler Saisie.Tick, Sub()
                                            For Each f In Application.OpenForms.OfType(Of SPM.FRM_OpenDoc)().ToList()
                                                CType(Membre(f, "TextBox_Name"), TextBox).Text = numero
                                                CType(Membre(f, "ButtonOK"), Button).PerformClick()
                                            Next
                                        End Sub
                Saisie.Start()
                ' File > Open (the toolbar's Open button).
                GetType(SPM.MDI).GetMethod("OpenFRM_OpenDoc", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(SPM.Module1.m_MDI, {TalvoVia.TypeDocument.none, SPM_Core.Module1.ModeOuverture.Consultation, Nothing})
            End Using
            Application.DoEvents()
            Dim frm As SPM.frm_customerInvoice = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.frm_customerInvoice)().Last()
            Assert.Equal({attendu.IDFacture.ToString(), attendu.m_isCN.ToString()},
                         {CType(Membre(frm, "Facture"), TalvoVia.CCustomerInvoice).IDFacture.ToString(), Membre(frm, "m_flagCN").ToString()})
            frm.Dispose()
        Next
    End Sub

End Class
