' Fills the requisition form's pick lists, grid combo cells, context menus and mandatory-field
' checks from services and the user's rights. InitCombos loads each list in its own Try, so a SOAP
' failure shows an error dialog and the later lists still load. Several lists feed both plain
' combo boxes and spread column cell types. InitMenus reads the DroitsUtilisateur tables to show
' or hide menu items and buttons, first finding the requisition category to get the id that links
' it to its finer rights. GetGeneralInfos reloads Requisition and the inter-site flag.
#Region "Imports"
Imports System.Data.SqlClient
Imports SPM.CacheTools.Client
Imports SPM.CacheTools.Article
Imports TalvoVia
Imports SPM_Core.Module1

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports SPM.CacheTools
#End Region

Partial Public Class FRM_REQUISITION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, I_Document_InfosAble

#Region "Attributs"
    ''' <summary>
    ''' Built in InitCombos from a copy of the currency list and set as the cell type of the sale
    ''' unit price currency column. Declared WithEvents, so the class can handle its events through
    ''' Handles clauses.
    ''' </summary>
    Private WithEvents ComboSpreadRequisitionSaleUnitCurr As CSpreadCombo
    ''' <summary>
    ''' Built in InitCombos from the incoterm DataSet and set as the cell type of the incoterm
    ''' column.
    ''' </summary>
    Private WithEvents ComboSpreadRequisitionIncoterm As CSpreadCombo
    ''' <summary>
    ''' Built in InitCombos from four fixed items rather than from a service call, and set as the
    ''' cell type of the sale lead time unit column.
    ''' </summary>
    Private WithEvents ComboSpreadRequisitionLeadTimeUnit As CSpreadCombo
    ''' <summary>
    ''' Built in InitCombos from the requisition PN status list; no grid column cell type is set
    ''' from it here.
    ''' </summary>
    Private WithEvents ComboSpreadStatus As CSpreadCombo
#End Region

#Region "Contrôles"
#End Region

#Region "Initialisations"

#Region "Initialisation de la toolbar"
    ''' <summary>
    ''' In every mode except consultation, the button state is left to UpdateConsolidation; in
    ''' consultation the button is just disabled. Its visibility is set separately in InitMenus from
    ''' the PO category's CREER right, so the button can be visible yet disabled.
    ''' </summary>
    Private Sub InitBtnConsolidation()
        'Version standard
        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.CONSULTATION Then
            UpdateConsolidation()
        Else
            BTN_CONSOLIDATE.Enabled = False
        End If
    End Sub

#End Region

#Region "Initialisation des combos données"

    ''' <summary>
    ''' Each list has its own Try block that catches only SoapException. A failing service call
    ''' shows an FRM_Erreur dialog and the following lists still load, while other exception types
    ''' leave the method. ds is reused for every list and is only replaced when a call succeeds.
    ''' </summary>
    Private Sub InitCombos()
        Dim ds As DataSet = New DataSet

        '--------------------------------------------------------------------------------------------------
        '-Récupération des sites disponibles 

        Try
            ' Needs User.IDUser and Requisition.IDCmdClient to be set before this runs. The sites
            ' table is bound directly, showing NOM and storing IDTIERS as the value.
            ds = webRequisition.getListeSites(User.IDUser, Requisition.IDCmdClient, False)
            CBX_SITE.DisplayMember = "NOM"
            CBX_SITE.ValueMember = "IDTIERS"
            CBX_SITE.DataSource = ds.Tables(0)

        Catch ex As System.Web.Services.Protocols.SoapException
            Dim ErrorForm As New FRM_Erreur(ressource.GetString("Error_GettingSitesList"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_SitesList"), FRM_Erreur.MessageErreurIcone.Error)
            ErrorForm.ShowDialog()
            ErrorForm.Dispose()
        End Try
        '--------------------------------------------------------------------------------------------------
        '-Récupération des Forward Agents disponibles 

        Try
            ds = webForwardAgent.getListeCombo
            CBX_FORWARDING_AGENT_NAME.DisplayMember = "Libelle"
            CBX_FORWARDING_AGENT_NAME.ValueMember = "ID"
            ' FillStructureCombo is given the source id and label column names (IDTIERS, NOM), and
            ' the combo binds to ID and Libelle, so the table it returns must expose those two
            ' columns. The source table is copied before it is passed.
            CBX_FORWARDING_AGENT_NAME.DataSource = FillStructureCombo("IDTIERS", "NOM", ds.Tables(0).Copy)

            ' Assumes the built list has at least one row, because setting index 0 on an empty
            ' list raises ArgumentOutOfRangeException, which the SoapException handler below does
            ' not catch. The same holds for the other SelectedIndex = 0 lines.
            CBX_FORWARDING_AGENT_NAME.SelectedIndex = 0

        Catch ex As System.Web.Services.Protocols.SoapException
            Dim ErrorForm As New FRM_Erreur(ressource.GetString("Error_GettingForwardAgentsList"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_ForwardAgentsList"), FRM_Erreur.MessageErreurIcone.Error)
            ErrorForm.ShowDialog()
            ErrorForm.Dispose()
        End Try

        '-Récupération des différents statuts par défaut
        Try
            ds = DonneesStandard.getListeStatus(RSCache.TypeStatut.REQUISITION_PN)
            ' The status list only becomes a spread combo. Like the incoterm combo, it passes -1
            ' as the second constructor argument, whereas the fixed lead time unit list passes 1.
            ComboSpreadStatus = New CSpreadCombo(ds, -1)
        Catch ex As System.Web.Services.Protocols.SoapException
            Dim ErrorForm As New FRM_Erreur(ressource.GetString("Error_GettingStatusList"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_StatusList"), FRM_Erreur.MessageErreurIcone.Error)
            ErrorForm.ShowDialog()
            ErrorForm.Dispose()
        End Try

        '-Récupération des priorités disponibles 
        Try
            ds = DonneesStandard.getListeSimple(RSCache.TypeListeSimple.PRIORITE)
            ' Columns are chosen by position: the second column is shown and the first is stored
            ' as the value, whatever their names are in the returned table.
            CBX_PRIORITYLEVEL.DisplayMember = ds.Tables(0).Columns(1).ColumnName
            CBX_PRIORITYLEVEL.ValueMember = ds.Tables(0).Columns(0).ColumnName
            CBX_PRIORITYLEVEL.DataSource = ds.Tables(0)

        Catch ex As System.Web.Services.Protocols.SoapException
            Dim ErrorForm As New FRM_Erreur(ressource.GetString("Error_GettingPriorityLevelsList"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_PriorityLevelsList"), FRM_Erreur.MessageErreurIcone.Error)
            ErrorForm.ShowDialog()
            ErrorForm.Dispose()
        End Try

        '-Récupération des pays  
        Try
            ' One country fetch feeds three combos: invoicing, delivery and forwarding agent.
            ds = webPays.getListeVisible

            CBX_INVOICING_COUNTRY.DisplayMember = "Libelle"
            CBX_INVOICING_COUNTRY.ValueMember = "ID"
            ' The invoicing combo gets ds.Tables(0) itself, while the delivery and forwarding
            ' agent combos each get a Copy, so every FillStructureCombo call receives a separate
            ' table.
            CBX_INVOICING_COUNTRY.DataSource = FillStructureCombo("IDPAYS", "LIBELLE", ds.Tables(0))

            CBX_INVOICING_COUNTRY.SelectedIndex = 0

            CBX_DELIVERY_COUNTRY.DisplayMember = "Libelle"
            CBX_DELIVERY_COUNTRY.ValueMember = "ID"
            CBX_DELIVERY_COUNTRY.DataSource = FillStructureCombo("IDPAYS", "LIBELLE", ds.Tables(0).Copy)

            CBX_DELIVERY_COUNTRY.SelectedIndex = 0

            CBX_FORWARDING_AGENT_COUNTRY.DisplayMember = "Libelle"
            CBX_FORWARDING_AGENT_COUNTRY.ValueMember = "ID"
            CBX_FORWARDING_AGENT_COUNTRY.DataSource = FillStructureCombo("IDPAYS", "LIBELLE", ds.Tables(0).Copy)

            CBX_FORWARDING_AGENT_COUNTRY.SelectedIndex = 0

        Catch ex As System.Web.Services.Protocols.SoapException
            Dim ErrorForm As New FRM_Erreur(ressource.GetString("Error_GettingCountriesList"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_CountriesList"), FRM_Erreur.MessageErreurIcone.Error)
            ErrorForm.ShowDialog()
            ErrorForm.Dispose()
        End Try

        '-Récupération des délais de paiements disponibles
        Try
            ' Payment delay, payment mode and VAT all follow the same pattern: a simple list
            ' mapped from ID and LIBELLE through FillStructureCombo, then set to its first row.
            ds = DonneesStandard.getListeSimple(RSCache.TypeListeSimple.DELAIS_DE_PAIEMENT)
            CBX_PAYMENT_DELAY.DisplayMember = "Libelle"
            CBX_PAYMENT_DELAY.ValueMember = "ID"
            CBX_PAYMENT_DELAY.DataSource = FillStructureCombo("ID", "LIBELLE", ds.Tables(0))

            CBX_PAYMENT_DELAY.SelectedIndex = 0

        Catch ex As System.Web.Services.Protocols.SoapException
            Dim ErrorForm As New FRM_Erreur(ressource.GetString("Error_GettingDelaysPaymentList"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_DelaysPaymentList"), FRM_Erreur.MessageErreurIcone.Error)
            ErrorForm.ShowDialog()
            ErrorForm.Dispose()
        End Try

        '-Récupération des modes de paiements disponibles
        Try
            ds = DonneesStandard.getListeSimple(RSCache.TypeListeSimple.MODE_DE_PAIEMENT)
            CBX_PAYMENT_MODE.DisplayMember = "Libelle"
            CBX_PAYMENT_MODE.ValueMember = "ID"
            CBX_PAYMENT_MODE.DataSource = FillStructureCombo("ID", "LIBELLE", ds.Tables(0))

            CBX_PAYMENT_MODE.SelectedIndex = 0

        Catch ex As System.Web.Services.Protocols.SoapException
            Dim ErrorForm As New FRM_Erreur(ressource.GetString("Error_GettingModesPaymentList"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_ModesPaymentList"), FRM_Erreur.MessageErreurIcone.Error)
            ErrorForm.ShowDialog()
            ErrorForm.Dispose()
        End Try

        '-Récupération des devises disponibles
        Try
            ' Currencies come from the simple cache and are used twice. They are bound by column
            ' position to CBX_CURRENCY, and then the default currency is picked by SelectedValue,
            ' which is matched against the bound value column only once the DataSource is set. The
            ' grid combo is built from ds.Copy, so it does not share the DataSet bound to the
            ' combo box.
            ds = DonneesStandard.getListeCacheSimple(RSCache.TypeCacheSimple.Devise)
            'Combo de base
            CBX_CURRENCY.DisplayMember = ds.Tables(0).Columns(1).ColumnName
            CBX_CURRENCY.ValueMember = ds.Tables(0).Columns(0).ColumnName
            CBX_CURRENCY.DataSource = ds.Tables(0)

            'Devise par défaut
            CBX_CURRENCY.SelectedValue = GetIDDeviseDefaut()

            'Pour le spread
            ComboSpreadRequisitionSaleUnitCurr = New CSpreadCombo(ds.Copy, -1)
            ' The column index constant decides which grid column gets this cell type. The
            ' incoterm and lead time unit columns below are set the same way.
            FPS_REQUISITION_Sheet1.Columns(SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE_CURRENCY).CellType = ComboSpreadRequisitionSaleUnitCurr
        Catch ex As System.Web.Services.Protocols.SoapException
            Dim ErrorForm As New FRM_Erreur(ressource.GetString("Error_GettingCurrenciesList"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_CurrenciesList"), FRM_Erreur.MessageErreurIcone.Error)
            ErrorForm.ShowDialog()
            ErrorForm.Dispose()
        End Try

        '-Récupération des TVA disponibles
        Try
            ds = DonneesStandard.getListeSimple(RSCache.TypeListeSimple.Tva)
            CBX_VAT.DisplayMember = "Libelle"
            CBX_VAT.ValueMember = "ID"
            CBX_VAT.DataSource = FillStructureCombo("ID", "LIBELLE", ds.Tables(0))

            CBX_VAT.SelectedIndex = 0

        Catch ex As System.Web.Services.Protocols.SoapException
            Dim ErrorForm As New FRM_Erreur(ressource.GetString("Error_GettingVATList"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_VATList"), FRM_Erreur.MessageErreurIcone.Error)
            ErrorForm.ShowDialog()
            ErrorForm.Dispose()
        End Try
        '-Récupération des Incoterm disponibles
        Try
            ' Incoterms come from webGeneralData rather than DonneesStandard, and the whole
            ' DataSet is handed to the spread combo.
            ds = webGeneralData.getListe(RSGeneralData.TypeParametre.INCOTERM)
            ComboSpreadRequisitionIncoterm = New CSpreadCombo(ds, -1)
            FPS_REQUISITION_Sheet1.Columns(SAVE_FPS_COL_REQUISITION_PN_INCOTERM).CellType = ComboSpreadRequisitionIncoterm
        Catch ex As System.Web.Services.Protocols.SoapException
            Dim ErrorForm As New FRM_Erreur(ressource.GetString("Error_GettingIncotermsList"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_IncotermsList"), FRM_Erreur.MessageErreurIcone.Error)
            ErrorForm.ShowDialog()
            ErrorForm.Dispose()
        End Try

        ' Création du spreadcombo REQUISITION_PN_SALELEADTIMEUNIT
        Dim aList As New ArrayList
        ' The lead time units are fixed items with localized labels from ressource. Their values
        ' 1, 7, 30 and 365 are day counts per unit, with a month counted as 30 days and a year as
        ' 365.
        aList.AddRange({ _
            New ListItem(ressource.GetString("Various_Days"), 1), _
            New ListItem(ressource.GetString("Various_Weeks"), 7), _
            New ListItem(ressource.GetString("Various_Months"), 30), _
            New ListItem(ressource.GetString("Various_Years"), 365)})
        ' This combo is built outside any Try, so a failure here does not become an error dialog.
        ComboSpreadRequisitionLeadTimeUnit = New CSpreadCombo(aList, 1)
        FPS_REQUISITION_Sheet1.Columns(SAVE_FPS_COL_REQUISITION_PN_SALELEADTIMEUNIT).CellType = ComboSpreadRequisitionLeadTimeUnit

    End Sub

#End Region

#Region "Initialisation de l'errorProvider"

    ' Sub dédiée à la mise à null des erreurs
    Private Sub InitErrorProvider()
        ' An empty string clears the ErrorProvider mark on each control. These are the same three
        ' controls that VerifChampsObligatoires marks, including BTN_NUMBER for the number field.
        Me.ErrorProvider.SetError(BTN_NUMBER, "")
        Me.ErrorProvider.SetError(TBX_CUSTOMER, "")
        Me.ErrorProvider.SetError(DTP_DATE, "")
    End Sub

    ' Verifie que les valeurs des champs obligatoires sont differentes de null
    Private Function VerifChampsObligatoires() As Boolean
        ' The result starts True and each check can only set it to False, with no early exit, so
        ' every empty mandatory field gets its mark in one pass. Example: an empty number and date
        ' with a filled customer returns False and sets two marks.
        VerifChampsObligatoires = True

        ' An empty TBX_NUMBER is reported on BTN_NUMBER, not on the text box itself.
        If Me.TBX_NUMBER.Text = "" Then
            Me.ErrorProvider.SetError(BTN_NUMBER, ressource.GetString("Various_FieldCompulsory"))
            VerifChampsObligatoires = False
        End If

        If Me.TBX_CUSTOMER.Text = "" Then
            Me.ErrorProvider.SetError(TBX_CUSTOMER, ressource.GetString("Various_FieldCompulsory"))
            VerifChampsObligatoires = False
        End If

        If Me.DTP_DATE.Text = "" Then
            Me.ErrorProvider.SetError(DTP_DATE, ressource.GetString("Various_FieldCompulsory"))
            VerifChampsObligatoires = False
        End If

        ' The form switches to the main tab only when a check fails, so the marked fields come
        ' into view.
        If Not VerifChampsObligatoires Then
            'Pour des ergonomiques on va se positionné sur le tab Général si quelque chose n'est pas correcte du point de vu des champ obligatoires
            TAB_GENERALINFOS.SelectedTab = TAB_MAIN
        End If

    End Function
#End Region

#Region "Initialisation des menus "

    ''' <summary>
    ''' Iniitialisation des permissions des menus contextuels
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitMenus()

        ' Stays 0 if no Category_Requisition row exists, and the rights loop below then only
        ' matches rows whose IDCATEGORIE is 0.
        Dim IDDroitAccessRequisition As Integer

        'Droits d'accès sur connexion utilisateur
        For i As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            ' This loop has no Exit For, so if several rows carry this label, the last one sets
            ' the menus and the category id. The comparisons and Visible assignments rely on
            ' late-bound conversion of the row Items to String and Boolean.
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("LIBELLE") = "Category_Requisition" Then
                CTXMNU_REQUISITION_VIEW_INFOS.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("CONSULTER")
                CTXMNU_REQUISITION_ADD.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("MODIFIER")
                CTXMNU_REQUISITION_REMOVE.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("SUPPRIMER")
                ' Inserting kit data, and the comment and kit removal items, all follow the
                ' MODIFIER right rather than CREER or SUPPRIMER.
                CTXMNU_REQUISITION_INSERTKITDATA.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("MODIFIER")

                CTXMNU_COMMENT_ADD.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("MODIFIER")
                CTXMNU_COMMENT_REMOVE.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("MODIFIER")
                CTXMNU_KIT_REMOVE.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("MODIFIER")
                ' This id links the category to its detailed rights in the DROITS table.
                IDDroitAccessRequisition = DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("IDDROITACCES")
            End If
        Next

        Call initPoStatus()
        For i As Integer = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
            ' Only rights under the requisition category are read. Right_Contact is the only label
            ' handled, and contact add, remove and view follow its MODIFIER, SUPPRIMER and
            ' CONSULTER flags.
            If DroitsUtilisateur.Tables("DROITS").Rows(i).Item("IDCATEGORIE") = IDDroitAccessRequisition Then
                Select Case DroitsUtilisateur.Tables("DROITS").Rows(i).Item("LIBELLE")
                    Case "Right_Contact"
                        CTXMNU_CONTACT_ADD.Visible = DroitsUtilisateur.Tables("DROITS").Rows(i).Item("MODIFIER")
                        CTXMNU_CONTACT_REMOVE.Visible = DroitsUtilisateur.Tables("DROITS").Rows(i).Item("SUPPRIMER")
                        CTXMNU_CONTACT_VIEW.Visible = DroitsUtilisateur.Tables("DROITS").Rows(i).Item("CONSULTER")
                End Select
            End If
        Next

        ' Each remaining category lookup stops at its first matching row, so the first row with a
        ' given label wins, unlike the requisition loop above.
        For i As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("LIBELLE") = "Category_PN" Then
                CTXMNU_REQUISITION_VIEW_PN.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("CONSULTER")
                CTXMNU_KIT_VIEW_PN.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("CONSULTER")
                Exit For
            End If
        Next

        'Gestions des menus contextuels modules annexes
        m_OutilsGestionMenuContextOrigin.InitialiseDroitsAcces()

        For i As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("LIBELLE") = "Category_Quotation" Then
                CTXMNU_REQUISITION_VIEW_QUOT.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("CONSULTER")
                Exit For
            End If
        Next

        For i As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("LIBELLE") = "Category_Delivery" Then
                CTXMNU_DELIVERY_VIEW.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("CONSULTER")
                ' The new delivery button follows the Delivery category's CREER right, while the
                ' delivery view menu follows CONSULTER.
                BTN_NEW_DELIVERY.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("CREER")
                Exit For
            End If
        Next

        For i As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("LIBELLE") = "Category_RFQ" Then
                ' RFQ items on both the requisition menu and the kit menu need the RFQ category's
                ' CREER right.
                CTXMNU_REQUISITION_RFQ.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("CREER")
                CTXMNU_KIT_RFQ.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("CREER")
                Exit For
            End If
        Next

        'Gestion des droits d'accès sur les menus via la BDD
        For i As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("LIBELLE") = "Category_PO" Then
                CTXMNU_PO_VIEW.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("CONSULTER")
                CTXMNU_REQUISITION_SYNCHRONIZE_PO.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("MODIFIER")
                CTXMNU_REQUISITION_DELETE_PO.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("MODIFIER")
                ' Only visibility is set here; whether the button is enabled is decided in
                ' InitBtnConsolidation.
                BTN_CONSOLIDATE.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("CREER")

                Exit For
            End If
        Next

        For i As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("LIBELLE") = "Category_CustomerInvoice" Then
                CTXMNU_INVOICE_VIEW.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("CONSULTER")
                Exit For
            End If
        Next

    End Sub

#End Region

#Region "Initialisation des combos Date Format/Time"


    ''' <summary>
    ''' Both pickers read the shared DateTimeCell.UserDefinedFormat from the grid library, so they
    ''' follow whatever pattern is set there. CustomFormat only shows when a picker's Format is
    ''' Custom.
    ''' </summary>
    Private Sub InitFormatDateHeure_DTP_Date()
        DTP_DATE.CustomFormat = DateTimeCell.UserDefinedFormat
        DTP_RECEIPT.CustomFormat = DateTimeCell.UserDefinedFormat
    End Sub

#End Region
#End Region

#Region "Méthodes"
#Region "Syncrhonisation de la requisition avec SPM Server"

    ''' <summary>
    ''' Récupère les informations utiles à la requisition en cours de visualisation
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetGeneralInfos()
        'Récupération des données de généralité de la requete

        Try
            ' Fetches a new object with the current Requisition.IDCmdClient and replaces
            ' Requisition with it, so the id must be set before the call. The document is then
            ' added to the recent documents list by its number.
            Requisition = webRequisition.getGeneralInfos(Requisition.IDCmdClient, "REQUISITION_PN", User.IDUser)
            CLastDocumentsManager.getInstance.addDocuments(Requisition.Numero, TypeDocument.REQUISITION)

            ' initialise flag inter-site
            m_InterSite = Requisition.m_flagIntersite
        Catch ex As System.Web.Services.Protocols.SoapException
            ' On a SOAP failure, Requisition keeps its previous object, and neither the recent
            ' documents list nor m_InterSite is updated.
            Dim ErrorForm As New FRM_Erreur(ressource.GetString("Error_GettingRequisitionInfo"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
            ErrorForm.ShowDialog()
            ErrorForm.Dispose()
        End Try
    End Sub
#End Region

#End Region

End Class
