' Loads a vendor's invoices into their grid and fills the form's drop-down lists and the grid
' combo cell types used for editing and filtering. AfficheInfosFactures reads the criteria from
' the invoice filter sheet and asks one service for the vendor's total invoice count and another
' for the matching rows. It then translates each status code through the resource manager, binds
' the rows and writes a shown-of-total counter into the filter header. InitCombos fetches each
' reference list from web or cache services, reshapes most of them with FillStructureCombo, and
' hands them to form combos or CSpreadCombo cell types. Filter cells start at -1, the value the
' yes/no lists give their blank entry. Failures open an FRM_Erreur dialog, and the method then
' moves on to its next step.
Imports AMS.TOOLS
Imports AMS.SILVERFROST

Partial Public Class FRM_VENDOR
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Combos Spread"

#End Region

#Region "Fonctions"
#Region "Affiche Infos"
    ''' <summary>
    ''' DisplayAll is passed through to getInfosFactures unchanged, together with the vendor id, the
    ''' user id and the filter criteria, so the service decides which invoices come back.
    ''' </summary>
    Private Sub AfficheInfosFactures(Optional ByVal DisplayAll As Boolean = False)
        Dim TableauCriteres() As String = getTableauFiltre(FPS_INVOICE_FILTRE_Sheet1, False)
        ' Stays 0 when the counter call fails, so the header counter then shows the loaded rows
        ' against a total of 0.
        Dim TotalCounterFactures As Integer
        Try
            TotalCounterFactures = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.VENDOR_INVOICE, New Integer() {Vendor.IDTiers}, False, False)
        Catch ex As Exception
            ' Any exception is caught here, not only SoapException as in InitCombos, so a counter
            ' failure still lets the invoice list load.
            Dim frm_err As New FRM_Erreur(ressource.GetString("Error_GettingInvoiceCount"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Vendor"), FRM_Erreur.MessageErreurIcone.Error)
            frm_err.ShowDialog()
            frm_err.Dispose()
        End Try
        ' Starts as an empty DataSet. If getInfosFactures throws before assigning, the Nothing
        ' test below stays false and the grid is bound to this empty set. Only a Nothing returned
        ' by the service takes the RowCount = 0 branch.
        Dim ds As New DataSet
        Dim i As Integer
        Try
            ds = webVendor.getInfosFactures(Vendor.IDTiers, "VENDOR_INVOICE", TableauCriteres, User.IDUser, DisplayAll)
            For i = 0 To ds.Tables(0).Rows.Count - 1
                ' STATUT holds a resource key and is overwritten in place by its localised text,
                ' so the grid shows a label rather than the code. An exception inside this loop
                ' goes to the same handler, and the set is still bound below.
                ds.Tables(0).Rows(i).Item("STATUT") = ressource.GetString(ds.Tables(0).Rows(i).Item("STATUT"))
            Next
        Catch ex As Exception
            Dim frm_err As New FRM_Erreur(ressource.GetString("Error_GettingInvoiceList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Vendor"), FRM_Erreur.MessageErreurIcone.Error)
            frm_err.ShowDialog()
            frm_err.Dispose()
        End Try
        If Not ds Is Nothing Then FPS_INVOICE_Sheet1.DataSource = ds Else FPS_INVOICE_Sheet1.RowCount = 0
        ' This has to run after the binding so that RowCount counts the rows just loaded.
        ' Various_Counter carries %1 and %2. With 25 rows shown out of 140, %1 becomes 25 and %2
        ' becomes 140, and the result is appended to the Header_Filters text after a space.
        FPS_INVOICE_FILTRE_Sheet1.ColumnHeader.Columns(0).Label = ressource.GetString("Header_Filters") & " " & ressource.GetString("Various_Counter").Replace("%1", FPS_INVOICE_Sheet1.RowCount).Replace("%2", TotalCounterFactures)
    End Sub
#End Region
    ''' <summary>
    ''' Fills the form combos and the grid combo cell types. Every list sits in its own Try, so one
    ''' failing service does not stop the others. Only SoapException is caught; any other exception
    ''' leaves InitCombos.
    ''' </summary>
    Private Sub InitCombos()
        ' Shared by the blocks below. Each block that reads it assigns it first, so a list left
        ' over from an earlier block is never read by a later one.
        Dim ds As New DataSet
        Try
            ds = webPays.getListeVisible
            ' The combo reads the Libelle and ID members of the list that FillStructureCombo
            ' builds from the IDPAYS and LIBELLE columns. SelectedIndex 0 then selects its first
            ' entry.
            CBX_MAIN_ADDRESS_COUNTRY.DisplayMember = "Libelle"
            CBX_MAIN_ADDRESS_COUNTRY.ValueMember = "ID"
            CBX_MAIN_ADDRESS_COUNTRY.DataSource = FillStructureCombo("IDPAYS", "LIBELLE", ds.Tables(0))
            CBX_MAIN_ADDRESS_COUNTRY.SelectedIndex = 0
        Catch exp As System.Web.Services.Protocols.SoapException
            Dim frm_err As New FRM_Erreur(ressource.GetString("Error_GettingCountriesList"), exp.Message & vbCr & exp.StackTrace, ressource.GetString("Title_CountriesList"), FRM_Erreur.MessageErreurIcone.Error)
            frm_err.ShowDialog()
            frm_err.Dispose()
        End Try
        Try
            ' Payment delays come from DonneesStandard as a simple list that is cast to DataSet,
            ' and their id column is ID rather than a table-specific name.
            ds = CType(DonneesStandard.getListeSimple(TalvoVia.RSCache.TypeListeSimple.DelayPayment), DataSet)
            CBX_DELAY_PAYMENT.DisplayMember = "Libelle"
            CBX_DELAY_PAYMENT.ValueMember = "ID"
            CBX_DELAY_PAYMENT.DataSource = FillStructureCombo("ID", "LIBELLE", ds.Tables(0))
            CBX_DELAY_PAYMENT.SelectedIndex = 0
        Catch exp As System.Web.Services.Protocols.SoapException
            Dim frm_err As New FRM_Erreur(ressource.GetString("Error_GettingDelaysPaymentList"), exp.Message & vbCr & exp.StackTrace, ressource.GetString("Title_DelaysPaymentList"), FRM_Erreur.MessageErreurIcone.Error)
            frm_err.ShowDialog()
            frm_err.Dispose()
        End Try
        Try
            ds = DonneesStandard.getListeCacheSimple(TalvoVia.RSCache.TypeCacheSimple.Currencies)
            CBX_CURRENCY.DisplayMember = "Libelle"
            CBX_CURRENCY.ValueMember = "ID"
            CBX_CURRENCY.DataSource = FillStructureCombo("ID", "LIBELLE", ds.Tables(0))
            CBX_CURRENCY.SelectedIndex = 0

            ' The same list object that backs CBX_CURRENCY also becomes the cell type of the site
            ' currency column and the site currency filter, so all three offer the same entries.
            ComboSpreadSiteCurrency = New CSpreadCombo(CBX_CURRENCY.DataSource, -1)
            FPS_SITE_ADDRESS_Sheet1.Columns(FPS_COL_VENDOR_SITE_CURRENCY).CellType = ComboSpreadSiteCurrency
            ComboSpreadSiteCurrencyFiltre = New CSpreadCombo(CBX_CURRENCY.DataSource, -1)
            FPS_SITE_ADDRESS_FILTRE_Sheet1.Columns(FPS_COL_VENDOR_SITE_CURRENCY).CellType = ComboSpreadSiteCurrencyFiltre

            ' Row 0 of the filter sheet holds the filter value. It starts at -1, the value the
            ' yes/no lists further down give their blank entry.
            FPS_SITE_ADDRESS_FILTRE_Sheet1.Cells(0, FPS_COL_VENDOR_SITE_CURRENCY).Value = -1

            'Liste des devises Cache spread
            ComboSpreadPriceListCurrency = New CSpreadCombo(ds.Copy, -1)
            ' The price-list column takes a copy of the raw currency DataSet rather than the
            ' FillStructureCombo output. It therefore does not share the list that the form combo
            ' and the price-list filter use.
            FPS_PRICELIST_Sheet1.Columns(FPS_COL_VENDOR_PRICELIST_CURRENCY).CellType = ComboSpreadPriceListCurrency
            'Liste des devises Combo spread filtre
            ComboSpreadPriceListCurrencyFiltre = New CSpreadCombo(CBX_CURRENCY.DataSource, -1)
            FPS_PRICELIST_FILTRE_Sheet1.Columns(FPS_COL_VENDOR_PRICELIST_CURRENCY).CellType = ComboSpreadPriceListCurrencyFiltre
            FPS_PRICELIST_FILTRE_Sheet1.Cells(0, FPS_COL_VENDOR_PRICELIST_CURRENCY).Value = -1
        Catch exp As System.Web.Services.Protocols.SoapException
            Dim frm_err As New FRM_Erreur(ressource.GetString("Error_GettingCurrenciesList"), exp.Message & vbCr & exp.StackTrace, ressource.GetString("Title_CurrenciesList"), FRM_Erreur.MessageErreurIcone.Error)
            frm_err.ShowDialog()
            frm_err.Dispose()
        End Try
        'TVA
        Try
            ds = CType(DonneesStandard.getListeSimple(TalvoVia.RSCache.TypeListeSimple.VAT), DataSet)
            CBX_VAT.DisplayMember = "Libelle"
            CBX_VAT.ValueMember = "ID"
            CBX_VAT.DataSource = FillStructureCombo("ID", "LIBELLE", ds.Tables(0))
            CBX_VAT.SelectedIndex = 0

            ' Same arrangement as the currencies: one VAT list feeds CBX_VAT, the site VAT column
            ' and the site VAT filter.
            ComboSpreadSiteVAT = New CSpreadCombo(CBX_VAT.DataSource, -1)
            FPS_SITE_ADDRESS_Sheet1.Columns(FPS_COL_VENDOR_SITE_VAT).CellType = ComboSpreadSiteVAT
            ComboSpreadSiteVATFiltre = New CSpreadCombo(CBX_VAT.DataSource, -1)
            FPS_SITE_ADDRESS_FILTRE_Sheet1.Columns(FPS_COL_VENDOR_SITE_VAT).CellType = ComboSpreadSiteVATFiltre

            FPS_SITE_ADDRESS_FILTRE_Sheet1.Cells(0, FPS_COL_VENDOR_SITE_VAT).Value = -1
        Catch exp As System.Web.Services.Protocols.SoapException
            Dim frm_err As New FRM_Erreur(ressource.GetString("Error_GettingVATList"), exp.Message & vbCr & exp.StackTrace, ressource.GetString("Title_VATList"), FRM_Erreur.MessageErreurIcone.Error)
            frm_err.ShowDialog()
            frm_err.Dispose()
        End Try
        'Crédibilité
        Try
            ' Reliability comes from webGeneralData rather than the cache, and its id column is
            ' IDCREDIBILITE.
            ds = webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.Reliability)
            CBX_RELIABILITY.DisplayMember = "Libelle"
            CBX_RELIABILITY.ValueMember = "ID"
            CBX_RELIABILITY.DataSource = FillStructureCombo("IDCREDIBILITE", "LIBELLE", ds.Tables(0))
            CBX_RELIABILITY.SelectedIndex = 0
        Catch exp As System.Web.Services.Protocols.SoapException
            Dim frm_err As New FRM_Erreur(ressource.GetString("Error_GettingReliabilitiesList"), exp.Message & vbCr & exp.StackTrace, ressource.GetString("Title_ReliabilitiesList"), FRM_Erreur.MessageErreurIcone.Error)
            frm_err.ShowDialog()
            frm_err.Dispose()
        End Try
        'Récupération liste des conditionnements
        Try
            ds = DonneesStandard.getListeCacheSimple(TalvoVia.RSCache.TypeCacheSimple.Conditionnements)
            'Liste des conditionnements Cache spread
            ComboSpreadPriceListCond = New CSpreadCombo(ds, -1)
            ' The price-list grid column gets the raw packaging DataSet. The filter below gets the
            ' FillStructureCombo form of the same table.
            FPS_PRICELIST_Sheet1.Columns(FPS_COL_VENDOR_PRICELIST_COND).CellType = ComboSpreadPriceListCond
            'Liste des conditionnements Combo spread filtre
            ComboSpreadPriceListCondFiltre = New CSpreadCombo(FillStructureCombo("ID", "LIBELLE", ds.Tables(0)), -1)
            FPS_PRICELIST_FILTRE_Sheet1.Columns(FPS_COL_VENDOR_PRICELIST_COND).CellType = ComboSpreadPriceListCondFiltre
            FPS_PRICELIST_FILTRE_Sheet1.Cells(0, FPS_COL_VENDOR_PRICELIST_COND).Value = -1
        Catch exp As System.Web.Services.Protocols.SoapException
            Dim frm_err As New FRM_Erreur(ressource.GetString("Error_GettingCondList"), exp.Message & vbCr & exp.StackTrace, ressource.GetString("Title_CondList"), FRM_Erreur.MessageErreurIcone.Error)
            frm_err.ShowDialog()
            frm_err.Dispose()
        End Try
        Try
            ds = webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.UOM)
            ' Units feed only the price-list filter; this block sets no grid column type for them.
            ComboSpreadPriceListUOMFiltre = New CSpreadCombo(FillStructureCombo("IDUOM", "LIBELLE", ds.Tables(0)), -1)
            FPS_PRICELIST_FILTRE_Sheet1.Columns(FPS_COL_VENDOR_PRICELIST_UOM).CellType = ComboSpreadPriceListUOMFiltre
            FPS_PRICELIST_FILTRE_Sheet1.Cells(0, FPS_COL_VENDOR_PRICELIST_UOM).Value = -1
        Catch exp As System.Web.Services.Protocols.SoapException
            Dim frm_err As New FRM_Erreur(ressource.GetString("Error_GettingUOMList"), exp.Message & vbCr & exp.StackTrace, ressource.GetString("Title_UOMList"), FRM_Erreur.MessageErreurIcone.Error)
            frm_err.ShowDialog()
            frm_err.Dispose()
        End Try

        Try
        Catch exp As System.Web.Services.Protocols.SoapException
            Dim frm_err As New FRM_Erreur(ressource.GetString("Error_GettingJobsList"), exp.Message & vbCr & exp.StackTrace, ressource.GetString("Title_JobsList"), FRM_Erreur.MessageErreurIcone.Error)
            frm_err.ShowDialog()
            frm_err.Dispose()
        End Try

        ' Department
        Try
            ' The department list is fetched, reshaped and wrapped in one expression, with
            ' IDDEPARTEMENT as its id column.
            ComboSpreadContactDepartmentFiltre = New CSpreadCombo(FillStructureCombo("IDDEPARTEMENT", "LIBELLE", webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.Department).Tables(0)), -1)
            ' Unlike the column-level types above, this type is set on the single filter cell in
            ' row 0 only.
            FPS_CONTACT_FILTRE_Sheet1.Cells(0, FPS_COL_VENDOR_CONTACT_DEPARTMENT).CellType = ComboSpreadContactDepartmentFiltre
            FPS_CONTACT_FILTRE_Sheet1.Cells(0, FPS_COL_VENDOR_CONTACT_DEPARTMENT).Value = -1
        Catch exp As System.Web.Services.Protocols.SoapException
            Dim frm_err As New FRM_Erreur(ressource.GetString("Error_GettingDepartmentsList"), exp.Message & vbCr & exp.StackTrace, ressource.GetString("Title_DepartmentsList"), FRM_Erreur.MessageErreurIcone.Error)
            frm_err.ShowDialog()
            frm_err.Dispose()
        End Try
        'Status RFQ
        Dim i As Integer

        Try
            ds = DonneesStandard.getListeStatus(TalvoVia.RSCache.TypeStatut.RFQ)
            For i = 0 To ds.Tables(0).Rows.Count - 1
                ' LIBELLE holds a resource key and is replaced by its translation before
                ' reshaping, so the RFQ status filter lists localised names.
                ds.Tables(0).Rows(i).Item("LIBELLE") = ressource.GetString(ds.Tables(0).Rows(i).Item("LIBELLE"))
            Next
            ComboSpreadRFQStatusFiltre = New CSpreadCombo(FillStructureCombo("ID", "LIBELLE", ds.Tables(0)), -1)
            FPS_RFQ_FILTRE_Sheet1.Columns(FPS_COL_VENDOR_RFQ_STATUS).CellType = ComboSpreadRFQStatusFiltre
            FPS_RFQ_FILTRE_Sheet1.Cells(0, FPS_COL_VENDOR_RFQ_STATUS).Value = -1
        Catch exp As System.Web.Services.Protocols.SoapException
            Dim frm_err As New FRM_Erreur(ressource.GetString("Error_GettingStatusList"), exp.Message & vbCr & exp.StackTrace, ressource.GetString("Title_StatusList"), FRM_Erreur.MessageErreurIcone.Error)
            frm_err.ShowDialog()
            frm_err.Dispose()
        End Try

        'Status Commandes
        Try
            ds = DonneesStandard.getListeStatus(TalvoVia.RSCache.TypeStatut.Order)
            For i = 0 To ds.Tables(0).Rows.Count - 1
                ' Order statuses are translated the same way before they become the purchase-order
                ' status filter.
                ds.Tables(0).Rows(i).Item("LIBELLE") = ressource.GetString(ds.Tables(0).Rows(i).Item("LIBELLE"))
            Next
            ComboSpreadOrdersStatusFiltre = New CSpreadCombo(FillStructureCombo("ID", "LIBELLE", ds.Tables(0)), -1)
            FPS_PO_FILTRE_Sheet1.Columns(FPS_COL_VENDOR_PO_STATUS).CellType = ComboSpreadOrdersStatusFiltre
            FPS_PO_FILTRE_Sheet1.Cells(0, FPS_COL_VENDOR_PO_STATUS).Value = -1
        Catch exp As System.Web.Services.Protocols.SoapException
            Dim frm_err As New FRM_Erreur(ressource.GetString("Error_GettingStatusList"), exp.Message & vbCr & exp.StackTrace, ressource.GetString("Title_StatusList"), FRM_Erreur.MessageErreurIcone.Error)
            frm_err.ShowDialog()
            frm_err.Dispose()
        End Try

        Try
            ' Invoice statuses come from webGeneralData under the FAC key with IDSTATUT as the id
            ' column, unlike the two cached status lists above.
            ds = webGeneralData.getListeStatus("FAC")
            For i = 0 To ds.Tables(0).Rows.Count - 1
                ds.Tables(0).Rows(i).Item("LIBELLE") = ressource.GetString(ds.Tables(0).Rows(i).Item("LIBELLE"))
            Next
            ComboSpreadInvoiceStatusFiltre = New CSpreadCombo(FillStructureCombo("IDSTATUT", "LIBELLE", ds.Tables(0)), -1)
            ' This cell sits in the same filter sheet that AfficheInfosFactures passes to
            ' getTableauFiltre, so the status picked here becomes part of the invoice criteria.
            FPS_INVOICE_FILTRE_Sheet1.Columns(FPS_COL_VENDOR_INVOICE_STATUS).CellType = ComboSpreadInvoiceStatusFiltre
            FPS_INVOICE_FILTRE_Sheet1.Cells(0, FPS_COL_VENDOR_INVOICE_STATUS).Value = -1
        Catch exp As System.Web.Services.Protocols.SoapException
            Dim frm_err As New FRM_Erreur(ressource.GetString("Error_GettingStatusList"), exp.Message & vbCr & exp.StackTrace, ressource.GetString("Title_StatusList"), FRM_Erreur.MessageErreurIcone.Error)
            frm_err.ShowDialog()
            frm_err.Dispose()
        End Try
        ds = Nothing
        ' This list needs no service call, so it is built outside any Try and cannot trigger an
        ' error dialog.
        Dim listeDefautFiltres As New ArrayList
        ' The blank entry maps to -1, N to 0 and Y to 1. This single ArrayList instance is passed
        ' to all three yes/no filter combos for sites, contacts and forwarding agents.
        listeDefautFiltres.AddRange(New ListItem() {New ListItem("", -1), New ListItem("N", 0), New ListItem("Y", 1)})
        ComboSpreadSiteDefaultFiltre = New CSpreadCombo(listeDefautFiltres, -1)
        ' The type is set at cell level, so only filter row 0 gets this combo. The value -1
        ' selects its blank entry.
        FPS_SITE_ADDRESS_FILTRE_Sheet1.Cells(0, FPS_COL_VENDOR_SITE_DEFAULT).CellType = ComboSpreadSiteDefaultFiltre
        FPS_SITE_ADDRESS_FILTRE_Sheet1.Cells(0, FPS_COL_VENDOR_SITE_DEFAULT).Value = -1

        'Liste défaut contact
        ComboSpreadContactDefaultFiltre = New CSpreadCombo(listeDefautFiltres, -1)
        ' Contacts reuse the same yes/no list, again on the row 0 filter cell only, starting on
        ' the blank entry.
        FPS_CONTACT_FILTRE_Sheet1.Cells(0, FPS_COL_VENDOR_CONTACT_DEFAULT).CellType = ComboSpreadContactDefaultFiltre
        FPS_CONTACT_FILTRE_Sheet1.Cells(0, FPS_COL_VENDOR_CONTACT_DEFAULT).Value = -1
        'Liste forwardagentdefault
        ComboSpreadForwardAgentDefaultFiltre = New CSpreadCombo(listeDefautFiltres, -1)
        ' Forwarding agents get the third yes/no filter from the same list, also on the row 0 cell
        ' with -1.
        FPS_FORWARDAGENT_FILTRE_Sheet1.Cells(0, FPS_COL_VENDOR_FORWARDAGENT_DEFAULT).CellType = ComboSpreadForwardAgentDefaultFiltre
        FPS_FORWARDAGENT_FILTRE_Sheet1.Cells(0, FPS_COL_VENDOR_FORWARDAGENT_DEFAULT).Value = -1
        listeDefautFiltres = Nothing
    End Sub

#End Region

End Class
