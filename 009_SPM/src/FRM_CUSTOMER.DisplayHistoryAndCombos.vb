' Loads the customer's quotation, requisition and invoice history into their spread grids and
' fills every lookup list on the form: header combo boxes and the combo cell types of the address,
' contact, forwarding-agent and history filter sheets. Each history loader follows the same path.
' It reads its filter sheet, asks the counter service for the customer's overall total, asks the
' customer service for the filtered rows, swaps each status code for its localized text, binds the
' result and writes "shown / total" into the filter sheet's header. InitCombos loads each list in
' its own Try block, so a SoapException on one list shows an error dialog and the remaining lists
' are still loaded.
Imports System.Web.Services.Protocols
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.CalcEngine
Imports FarPoint.Win.Spread.Model
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Text
Imports TalvoVia
Imports TalvoVia.Third

Partial Public Class FRM_CUSTOMER
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Method"
#Region "Historique"
#Region "Quotation"
    ''' <summary>
    ''' DisplayAll is passed straight to the service call. The grid is bound even after a failure,
    ''' so an error leaves an empty DataSet on screen rather than stale rows.
    ''' </summary>
    Private Sub AfficheInfosQuotations(Optional ByVal DisplayAll As Boolean = False)
        ' Récupération de la liste des devis du tiers
        Dim nbTotal As Integer
        ' The filter array comes from the quotation filter sheet, whose status cell InitCombos
        ' sets up with a combo cell type and a starting value of -1.
        Dim listeFiltre() As String = getTableauFiltre(FPS_QUOTATION_FILTRE_Sheet1, False)

        ' Récupération du nombre total de devis du tiers
        Try
            ' If this call fails, the dialog is shown and nbTotal stays 0. The header then reads
            ' "n of 0", and the list is still loaded.
            nbTotal = webCounter.getTotalCounter(RSCounter.Spread.CustomerQuotation, New Integer() {CType(Customer, CThird).IDTiers}, False, False)
        Catch ex As Exception
            Dim frmMessageErreur As New FRM_Erreur(ressource.GetString("Error_GettingQuotationCount"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_Customer"), FRM_Erreur.MessageErreurIcone.Error)
            frmMessageErreur.ShowDialog()
            frmMessageErreur.Dispose()
        End Try

        ' Starting from an empty DataSet means binding later in the method still has something to
        ' bind if the service call throws before assigning.
        Dim dsListe As New DataSet
        Try
            dsListe = webCustomer.getInfosQuotations(CType(Customer, CThird).IDTiers, "CUSTOMER_QUOTATION", listeFiltre, User.IDUser, DisplayAll)

            ' Mise à jour des libellés de statut
            Dim i As Integer
            ' STATUT arrives as a resource key, and each row is overwritten in place with the
            ' localized text for that key. If this loop throws partway, the rows already
            ' translated stay translated and the rest keep their keys.
            For i = 0 To dsListe.Tables(0).Rows.Count - 1
                dsListe.Tables(0).Rows(i)("STATUT") = ressource.GetString(CStr(dsListe.Tables(0).Rows(i)("STATUT")))
            Next
        Catch ex As Exception
            Dim frmMessageErreur As New FRM_Erreur(ressource.GetString("Error_GettingQuotationsList"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_Customer"), FRM_Erreur.MessageErreurIcone.Error)
            frmMessageErreur.ShowDialog()
            frmMessageErreur.Dispose()
        End Try

        ' RowCount after binding is the number of rows the service returned under the current
        ' filter, and it is used as %1 in the header just below.
        FPS_QUOTATION_Sheet1.DataSource = dsListe
        ' Various_Counter holds the placeholders %1 and %2. For example, 25 filtered rows out of
        ' 140 replace %1 with "25" and %2 with "140", and the result is appended after the
        ' "Filters" label.
        FPS_QUOTATION_FILTRE_Sheet1.ColumnHeader.Columns(0).Label = ressource.GetString("Header_Filters") + " " + ressource.GetString("Various_Counter").Replace("%1", CStr(FPS_QUOTATION_Sheet1.RowCount)).Replace("%2", CStr(nbTotal))
    End Sub
#End Region
#Region "Requisition"
    ''' <summary>
    ''' Same flow as the quotation loader, for requisitions. Unlike the other two loaders, it is
    ''' bracketed by DebutAttente and FinAttente(False).
    ''' </summary>
    Private Sub AfficheInfosRequisitions(Optional ByVal DisplayAll As Boolean = False)
        Dim nbTotal As Integer
        ' DebutAttente is called before any service call, and its matching FinAttente(False) comes
        ' at the very end. Both service calls catch their own exceptions, so control reaches
        ' FinAttente after either failure.
        DebutAttente()
        ' Récupération de la liste des commandes du tiers
        Dim listeFiltre() As String = getTableauFiltre(FPS_REQUISITION_FILTRE_Sheet1, False)

        ' Récupération du nombre total de commandes du tiers
        Try
            nbTotal = webCounter.getTotalCounter(RSCounter.Spread.CustomerRequisition, New Integer() {CType(Customer, CThird).IDTiers}, False, False)
        Catch ex As Exception
            Dim frmMessageErreur As New FRM_Erreur(ressource.GetString("Error_GettingOrderCount"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_Customer"), FRM_Erreur.MessageErreurIcone.Error)
            frmMessageErreur.ShowDialog()
            frmMessageErreur.Dispose()
        End Try

        Dim dsListe As New DataSet
        Try
            dsListe = webCustomer.getInfosRequisitions(CType(Customer, CThird).IDTiers, "CUSTOMER_REQUISITION", listeFiltre, User.IDUser, DisplayAll)
            ' Mise à jour des libellés de statut
            Dim i As Integer
            For i = 0 To dsListe.Tables(0).Rows.Count - 1
                dsListe.Tables(0).Rows(i)("STATUT") = ressource.GetString(CStr(dsListe.Tables(0).Rows(i)("STATUT")))
            Next
        Catch ex As Exception
            Dim frmMessageErreur As New FRM_Erreur(ressource.GetString("Error_GettingOrdersList"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_Customer"), FRM_Erreur.MessageErreurIcone.Error)
            frmMessageErreur.ShowDialog()
            frmMessageErreur.Dispose()
        End Try

        FPS_REQUISITION_Sheet1.DataSource = dsListe
        FPS_REQUISITION_FILTRE_Sheet1.ColumnHeader.Columns(0).Label = ressource.GetString("Header_Filters") + " " + ressource.GetString("Various_Counter").Replace("%1", CStr(FPS_REQUISITION_Sheet1.RowCount)).Replace("%2", CStr(nbTotal))
        ' This must stay the last statement so the header label and binding are done before
        ' FinAttente runs.
        FinAttente(False)
    End Sub
#End Region
#Region "Invoice"
    ''' <summary>
    ''' Same flow as the quotation loader, for invoices, with one extra guard: a Nothing result from
    ''' the service clears the grid instead of being bound.
    ''' </summary>
    Private Sub AfficheInfosFactures(Optional ByVal DisplayAll As Boolean = False)
        ' Récupération de la liste des factures du tiers
        Dim nbTotal As Integer
        Dim listeFiltre() As String = getTableauFiltre(FPS_INVOICE_FILTRE_Sheet1, False)

        ' Récupération du nombre total de factures du tiers
        Try
            nbTotal = webCounter.getTotalCounter(RSCounter.Spread.CustomerInvoice, New Integer() {CType(Customer, CThird).IDTiers}, False, False)
        Catch ex As Exception
            Dim frmMessageErreur As New FRM_Erreur(ressource.GetString("Error_GettingInvoiceCount"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_Customer"), FRM_Erreur.MessageErreurIcone.Error)
            frmMessageErreur.ShowDialog()
            frmMessageErreur.Dispose()
        End Try

        Dim dsListe As New DataSet
        Try
            dsListe = webCustomer.getInfosFactures(CType(Customer, CThird).IDTiers, "CUSTOMER_INVOICE", listeFiltre, User.IDUser, DisplayAll)
            ' Mise à jour des libellés de statut
            Dim i As Integer
            For i = 0 To dsListe.Tables(0).Rows.Count - 1
                dsListe.Tables(0).Rows(i)("STATUT") = ressource.GetString(CStr(dsListe.Tables(0).Rows(i)("STATUT")))
            Next
        Catch ex As Exception
            Dim frmMessageErreur As New FRM_Erreur(ressource.GetString("Error_GettingInvoiceList"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_Customer"), FRM_Erreur.MessageErreurIcone.Error)
            frmMessageErreur.ShowDialog()
            frmMessageErreur.Dispose()
        End Try

        ' When the service returns Nothing, RowCount is set to 0 so the grid empties, and the
        ' header then shows 0 for %1.
        If dsListe Is Nothing Then
            FPS_INVOICE_Sheet1.RowCount = 0
        Else
            FPS_INVOICE_Sheet1.DataSource = dsListe
        End If
        ' %1 is read after the branch above, so it is 0 on the Nothing path and the bound row
        ' count otherwise.
        FPS_INVOICE_FILTRE_Sheet1.ColumnHeader.Columns(0).Label = ressource.GetString("Header_Filters") + " " + ressource.GetString("Various_Counter").Replace("%1", CStr(FPS_INVOICE_Sheet1.RowCount)).Replace("%2", CStr(nbTotal))
    End Sub
#End Region
#End Region
#Region "Tab Control"
    ''' <summary>
    ''' Fills the form's lookup lists. Each Try block catches only SoapException, so any other
    ''' exception leaves InitCombos and skips every later list, including the exchange-rate option
    ''' combo and initIncotermAndDay.
    ''' </summary>
    Private Sub InitCombos()
        ' Initialisation des combos
        Dim dsListeStandard As New DataSet

        ' Initialisation de la liste des pays
        Try
            ' "IDPAYS" and "LIBELLE" name the source table's columns. DisplayMember "Libelle" and
            ' ValueMember "ID" name members of the items FillStructureCombo builds, which is why
            ' those pairs differ.
            dsListeStandard = webPays.getListeVisible()
            CBX_MAIN_COUNTRY.DisplayMember = "Libelle"
            CBX_MAIN_COUNTRY.ValueMember = "ID"
            CBX_MAIN_COUNTRY.DataSource = FillStructureCombo("IDPAYS", "LIBELLE", dsListeStandard.Tables(0))
            ' Setting SelectedIndex to 0 assumes the returned list has at least one item.
            CBX_MAIN_COUNTRY.SelectedIndex = 0
        Catch ex As SoapException
            Dim frmMessageErreur As New FRM_Erreur(ressource.GetString("Error_GettingCountriesList"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_CountriesList"), FRM_Erreur.MessageErreurIcone.Error)
            frmMessageErreur.ShowDialog()
            frmMessageErreur.Dispose()
        End Try

        ' Initialisation de la liste des délais de paiement
        Try
            ' Payment delays and payment modes both come from DonneesStandard.getListeSimple and
            ' are cast to DataSet. Their source key column is "ID" rather than a table-specific
            ' name.
            dsListeStandard = CType(DonneesStandard.getListeSimple(RSCache.TypeListeSimple.ConditionsReglement), DataSet)
            CBX_DELAY_PAYMENT.DisplayMember = "Libelle"
            CBX_DELAY_PAYMENT.ValueMember = "ID"
            CBX_DELAY_PAYMENT.DataSource = FillStructureCombo("ID", "LIBELLE", dsListeStandard.Tables(0))
            CBX_DELAY_PAYMENT.SelectedIndex = 0
        Catch ex As SoapException
            Dim frmMessageErreur As New FRM_Erreur(ressource.GetString("Error_GettingDelaysPaymentList"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_DelaysPaymentList"), FRM_Erreur.MessageErreurIcone.Error)
            frmMessageErreur.ShowDialog()
            frmMessageErreur.Dispose()
        End Try

        ' Initialisation de la liste des modes de paiement
        Try
            dsListeStandard = CType(DonneesStandard.getListeSimple(RSCache.TypeListeSimple.ModeReglement), DataSet)
            CBX_MODE_PAYMENT.DisplayMember = "Libelle"
            CBX_MODE_PAYMENT.ValueMember = "ID"
            CBX_MODE_PAYMENT.DataSource = FillStructureCombo("ID", "LIBELLE", dsListeStandard.Tables(0))
            CBX_MODE_PAYMENT.SelectedIndex = 0
        Catch ex As SoapException
            Dim frmMessageErreur As New FRM_Erreur(ressource.GetString("Error_GettingModesPaymentList"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_ModesPaymentList"), FRM_Erreur.MessageErreurIcone.Error)
            frmMessageErreur.ShowDialog()
            frmMessageErreur.Dispose()
        End Try

        ' Liste des devises
        Try
            ' The currency array bound to CBX_CURRENCY is reused below for four spread combo cell
            ' types. If anything before them fails, none of the four are set.
            dsListeStandard = DonneesStandard.getListeCacheSimple(RSCache.TypeCacheSimple.Currency)
            CBX_CURRENCY.DisplayMember = "Libelle"
            CBX_CURRENCY.ValueMember = "ID"
            CBX_CURRENCY.DataSource = FillStructureCombo("ID", "LIBELLE", dsListeStandard.Tables(0))
            CBX_CURRENCY.SelectedIndex = 0

            ' On the address sheets the whole currency column gets the combo cell type. On each
            ' filter sheet the column gets its own CSpreadCombo built from the same array, and
            ' only row 0, the filter row, receives a starting value.
            ComboSpreadInvoicingCurrency = New CSpreadCombo(CType(CBX_CURRENCY.DataSource, ComboItem()), -1)
            FPS_INVOICING_ADDRESS_Sheet1.Columns(Constantes.FPS_COL_CUSTOMER_INVOICING_CURRENCY).CellType = ComboSpreadInvoicingCurrency
            ComboSpreadInvoicingCurrencyFiltre = New CSpreadCombo(CType(CBX_CURRENCY.DataSource, ComboItem()), -1)
            FPS_INVOICING_ADDRESS_FILTRE_Sheet1.Columns(Constantes.FPS_COL_CUSTOMER_INVOICING_CURRENCY).CellType = ComboSpreadInvoicingCurrencyFiltre
            ' Every filter cell in this method starts at -1. In the Y/N list built further down,
            ' -1 is the blank entry.
            FPS_INVOICING_ADDRESS_FILTRE_Sheet1.Cells(0, Constantes.FPS_COL_CUSTOMER_INVOICING_CURRENCY).Value = -1

            ComboSpreadDeliveryCurrency = New CSpreadCombo(CType(CBX_CURRENCY.DataSource, ComboItem()), -1)
            FPS_DELIVERY_ADDRESS_Sheet1.Columns(Constantes.FPS_COL_CUSTOMER_DELIVERY_CURRENCY).CellType = ComboSpreadDeliveryCurrency
            ComboSpreadDeliveryCurrencyFiltre = New CSpreadCombo(CType(CBX_CURRENCY.DataSource, ComboItem()), -1)
            FPS_DELIVERY_ADDRESS_FILTRE_Sheet1.Columns(Constantes.FPS_COL_CUSTOMER_DELIVERY_CURRENCY).CellType = ComboSpreadDeliveryCurrencyFiltre
            FPS_DELIVERY_ADDRESS_FILTRE_Sheet1.Cells(0, Constantes.FPS_COL_CUSTOMER_DELIVERY_CURRENCY).Value = -1
        Catch ex As SoapException
            Dim frmMessageErreur As New FRM_Erreur(ressource.GetString("Error_GettingCurrenciesList"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_CurrenciesList"), FRM_Erreur.MessageErreurIcone.Error)
            frmMessageErreur.ShowDialog()
            frmMessageErreur.Dispose()
        End Try

        ' Liste des status
        Try
            ' Status labels are translated in place before FillStructureCombo, so the combo shows
            ' localized text and keeps the original IDs as values.
            dsListeStandard = DonneesStandard.getListeStatus(RSCache.TypeStatut.StatutDevis)
            Dim i As Integer
            For i = 0 To dsListeStandard.Tables(0).Rows.Count - 1
                dsListeStandard.Tables(0).Rows(i)("LIBELLE") = ressource.GetString(CStr(dsListeStandard.Tables(0).Rows(i)("LIBELLE")))
            Next

            ' Only the quotation filter sheet gets this status combo. The quotation grid's own
            ' STATUT column is translated row by row in AfficheInfosQuotations instead.
            ComboSpreadQuotationStatusFiltre = New CSpreadCombo(FillStructureCombo("ID", "LIBELLE", dsListeStandard.Tables(0)), -1)
            FPS_QUOTATION_FILTRE_Sheet1.Columns(Constantes.FPS_COL_CUSTOMER_QUOTATION_STATUS).CellType = ComboSpreadQuotationStatusFiltre
            FPS_QUOTATION_FILTRE_Sheet1.Cells(0, Constantes.FPS_COL_CUSTOMER_QUOTATION_STATUS).Value = -1
        Catch ex As SoapException
            Dim frmMessageErreur As New FRM_Erreur(ressource.GetString("Error_GettingStatusList"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_StatusList"), FRM_Erreur.MessageErreurIcone.Error)
            frmMessageErreur.ShowDialog()
            frmMessageErreur.Dispose()
        End Try

        ' Same steps as the quotation status block, for requisitions. Because it is a separate
        ' Try, a failure here does not affect the quotation status combo already set.
        Try
            dsListeStandard = DonneesStandard.getListeStatus(RSCache.TypeStatut.StatutCommande)
            Dim i As Integer
            For i = 0 To dsListeStandard.Tables(0).Rows.Count - 1
                dsListeStandard.Tables(0).Rows(i)("LIBELLE") = ressource.GetString(CStr(dsListeStandard.Tables(0).Rows(i)("LIBELLE")))
            Next

            ComboSpreadRequisitionStatusFiltre = New CSpreadCombo(FillStructureCombo("ID", "LIBELLE", dsListeStandard.Tables(0)), -1)
            FPS_REQUISITION_FILTRE_Sheet1.Columns(Constantes.FPS_COL_CUSTOMER_REQUISITION_STATUS).CellType = ComboSpreadRequisitionStatusFiltre
            FPS_REQUISITION_FILTRE_Sheet1.Cells(0, Constantes.FPS_COL_CUSTOMER_REQUISITION_STATUS).Value = -1
        Catch ex As SoapException
            Dim frmMessageErreur As New FRM_Erreur(ressource.GetString("Error_GettingStatusList"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_StatusList"), FRM_Erreur.MessageErreurIcone.Error)
            frmMessageErreur.ShowDialog()
            frmMessageErreur.Dispose()
        End Try

        ' ************************************************************************************************************************
        ' Remplissage de la combo de liste des taux de TVA
        ' ************************************************************************************************************************
        Try
            ' VAT rates follow the same pattern as currencies: they are bound to CBX_VAT first,
            ' and that DataSource array is then reused for the invoicing and delivery sheets and
            ' their filter rows.
            dsListeStandard = CType(DonneesStandard.getListeSimple(RSCache.TypeListeSimple.TauxTVA), DataSet)
            CBX_VAT.DisplayMember = "Libelle"
            CBX_VAT.ValueMember = "ID"
            CBX_VAT.DataSource = FillStructureCombo("ID", "LIBELLE", dsListeStandard.Tables(0))
            CBX_VAT.SelectedIndex = 0

            ' The CType cast relies on CBX_VAT.DataSource being the ComboItem array assigned just
            ' above, so these lines must stay after that assignment.
            ComboSpreadInvoicingVAT = New CSpreadCombo(CType(CBX_VAT.DataSource, ComboItem()), -1)
            FPS_INVOICING_ADDRESS_Sheet1.Columns(Constantes.FPS_COL_CUSTOMER_INVOICING_VAT).CellType = ComboSpreadInvoicingVAT
            ComboSpreadInvoicingVATFiltre = New CSpreadCombo(CType(CBX_VAT.DataSource, ComboItem()), -1)
            FPS_INVOICING_ADDRESS_FILTRE_Sheet1.Columns(Constantes.FPS_COL_CUSTOMER_INVOICING_VAT).CellType = ComboSpreadInvoicingVATFiltre
            FPS_INVOICING_ADDRESS_FILTRE_Sheet1.Cells(0, Constantes.FPS_COL_CUSTOMER_INVOICING_VAT).Value = -1

            ComboSpreadDeliveryVAT = New CSpreadCombo(CType(CBX_VAT.DataSource, ComboItem()), -1)
            FPS_DELIVERY_ADDRESS_Sheet1.Columns(Constantes.FPS_COL_CUSTOMER_DELIVERY_VAT).CellType = ComboSpreadDeliveryVAT
            ComboSpreadDeliveryVATFiltre = New CSpreadCombo(CType(CBX_VAT.DataSource, ComboItem()), -1)
            FPS_DELIVERY_ADDRESS_FILTRE_Sheet1.Columns(Constantes.FPS_COL_CUSTOMER_DELIVERY_VAT).CellType = ComboSpreadDeliveryVATFiltre
            FPS_DELIVERY_ADDRESS_FILTRE_Sheet1.Cells(0, Constantes.FPS_COL_CUSTOMER_DELIVERY_VAT).Value = -1
        Catch ex As SoapException
            Dim frmMessageErreur As New FRM_Erreur(ressource.GetString("Error_GettingVATList"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_VATList"), FRM_Erreur.MessageErreurIcone.Error)
            frmMessageErreur.ShowDialog()
            frmMessageErreur.Dispose()
        End Try

        ' Initialisation de la liste des fiabilités
        Try
            ' Reliabilities come from webGeneralData, and their key column is "IDCREDIBILITE".
            dsListeStandard = webGeneralData.getListe(RSGeneralData.TypeParametre.Credibilite)
            CBX_RELIABILITY.DisplayMember = "Libelle"
            CBX_RELIABILITY.ValueMember = "ID"
            CBX_RELIABILITY.DataSource = FillStructureCombo("IDCREDIBILITE", "LIBELLE", dsListeStandard.Tables(0))
            CBX_RELIABILITY.SelectedIndex = 0
        Catch ex As SoapException
            Dim frmMessageErreur As New FRM_Erreur(ressource.GetString("Error_GettingReliabilitiesList"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_ReliabilitiesList"), FRM_Erreur.MessageErreurIcone.Error)
            frmMessageErreur.ShowDialog()
            frmMessageErreur.Dispose()
        End Try

        ' Initialisation de la liste des "Departments"
        Try
            ' The department list is fetched and turned into combo items in one expression. Only
            ' the filter cell at row 0 gets the cell type, not the whole column as on the address
            ' sheets.
            ComboSpreadContactDepartmentFiltre = New CSpreadCombo(FillStructureCombo("IDDEPARTEMENT", "LIBELLE", webGeneralData.getListe(RSGeneralData.TypeParametre.Departement).Tables(0)), -1)
            FPS_CONTACT_FILTRE_Sheet1.Cells(0, Constantes.FPS_COL_CUSTOMER_CONTACT_DEPARTMENT).CellType = ComboSpreadContactDepartmentFiltre
            FPS_CONTACT_FILTRE_Sheet1.Cells(0, Constantes.FPS_COL_CUSTOMER_CONTACT_DEPARTMENT).Value = -1
        Catch ex As SoapException
            Dim frmMessageErreur As New FRM_Erreur(ressource.GetString("Error_GettingDepartmentsList"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_DepartmentsList"), FRM_Erreur.MessageErreurIcone.Error)
            frmMessageErreur.ShowDialog()
            frmMessageErreur.Dispose()
        End Try

        Try
            ' Invoice statuses come from webGeneralData.getListeStatus with the literal "FAC" and
            ' use "IDSTATUT" as the key. Quotation and requisition statuses come from
            ' DonneesStandard with "ID".
            dsListeStandard = webGeneralData.getListeStatus("FAC")
            Dim i As Integer
            For i = 0 To dsListeStandard.Tables(0).Rows.Count - 1
                dsListeStandard.Tables(0).Rows(i)("LIBELLE") = ressource.GetString(CStr(dsListeStandard.Tables(0).Rows(i)("LIBELLE")))
            Next

            ComboSpreadInvoiceStatusFiltre = New CSpreadCombo(FillStructureCombo("IDSTATUT", "LIBELLE", dsListeStandard.Tables(0)), -1)
            FPS_INVOICE_FILTRE_Sheet1.Columns(Constantes.FPS_COL_CUSTOMER_INVOICE_STATUS).CellType = ComboSpreadInvoiceStatusFiltre
            FPS_INVOICE_FILTRE_Sheet1.Cells(0, Constantes.FPS_COL_CUSTOMER_INVOICE_STATUS).Value = -1
        Catch ex As SoapException
            Dim frmMessageErreur As New FRM_Erreur(ressource.GetString("Error_GettingStatusList"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_StatusList"), FRM_Erreur.MessageErreurIcone.Error)
            frmMessageErreur.ShowDialog()
            frmMessageErreur.Dispose()
        End Try

        ' ************************************************************************************************************************
        ' Remplissage de la combo de liste des taux de Default
        ' ************************************************************************************************************************
        dsListeStandard = Nothing
        ' This block has no Try. It builds a three-entry list, blank = -1, "N" = 0 and "Y" = 1, so
        ' a filter value of -1 selects the blank entry.
        Dim listeDefault As New ArrayList
        listeDefault.AddRange(New ListItem() {New ListItem("", -1), New ListItem("N", 0), New ListItem("Y", 1)})
        ' The same ArrayList instance is handed to all four CSpreadCombo objects. Only the filter
        ' cell at row 0 of each sheet receives the cell type and the -1 start value.
        ComboSpreadDeliveryDefaultFiltre = New CSpreadCombo(listeDefault, -1)
        FPS_DELIVERY_ADDRESS_FILTRE_Sheet1.Cells(0, Constantes.FPS_COL_CUSTOMER_DELIVERY_DEFAULT).CellType = ComboSpreadDeliveryDefaultFiltre
        FPS_DELIVERY_ADDRESS_FILTRE_Sheet1.Cells(0, Constantes.FPS_COL_CUSTOMER_DELIVERY_DEFAULT).Value = -1
        ComboSpreadInvoicingDefaultFiltre = New CSpreadCombo(listeDefault, -1)
        FPS_INVOICING_ADDRESS_FILTRE_Sheet1.Cells(0, Constantes.FPS_COL_CUSTOMER_INVOICING_DEFAULT).CellType = ComboSpreadInvoicingDefaultFiltre
        FPS_INVOICING_ADDRESS_FILTRE_Sheet1.Cells(0, Constantes.FPS_COL_CUSTOMER_INVOICING_DEFAULT).Value = -1
        ComboSpreadContactDefaultFiltre = New CSpreadCombo(listeDefault, -1)
        FPS_CONTACT_FILTRE_Sheet1.Cells(0, Constantes.FPS_COL_CUSTOMER_CONTACT_DEFAULT).CellType = ComboSpreadContactDefaultFiltre
        FPS_CONTACT_FILTRE_Sheet1.Cells(0, Constantes.FPS_COL_CUSTOMER_CONTACT_DEFAULT).Value = -1
        ComboSpreadForwardAgentDefaultFiltre = New CSpreadCombo(listeDefault, -1)
        FPS_FORWARDAGENT_FILTRE_Sheet1.Cells(0, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_DEFAULT).CellType = ComboSpreadForwardAgentDefaultFiltre
        FPS_FORWARDAGENT_FILTRE_Sheet1.Cells(0, Constantes.FPS_COL_CUSTOMER_FORWARDAGENT_DEFAULT).Value = -1
        ' This clears only the local variable; the four combos were built from the list above.
        listeDefault = Nothing

        ' Items.Add appends in order, so index 0 is the quotation-date option and index 1 is the
        ' invoice-date option. Calling InitCombos a second time would append both texts again.
        Dim texteCombo As String = ressource.GetString("Option_ExchangeRateDateAsQuotation")
        CBX_OPTIONEXCHANGERATEDATE.Items.Add(texteCombo)
        texteCombo = ressource.GetString("Option_ExchangeRateDateAsInvoice")
        CBX_OPTIONEXCHANGERATEDATE.Items.Add(texteCombo)
        ' Defaults to the first option, the quotation-date text added above.
        CBX_OPTIONEXCHANGERATEDATE.SelectedIndex = 0

        ' Initialisation des terms
        initIncotermAndDay()
    End Sub
#End Region
#End Region
End Class
