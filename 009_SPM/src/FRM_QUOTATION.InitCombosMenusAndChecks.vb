' Builds the quotation form's lookup lists, context-menu visibility, validation marks, date
' formats and header data. InitCombos fills each combo box, and the spread cell types of the
' part-number grid, from its own service call. Each call sits in its own Try block, so a SOAP
' failure shows an error dialog and leaves only that list empty while the remaining lists still
' load. InitMenus reads the user's rights dataset, and the quotation category's access ID found
' there drives the contact-menu rights. VerifChampsObligatoires marks missing fields through the
' ErrorProvider that InitErrorProvider clears, and GetGeneralInfos reloads Quotation from its
' current IDDevis.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports TalvoVia
Imports SPM_Core

Partial Public Class FRM_QUOTATION
    Inherits System.Windows.Forms.Form


#Region "Déclaration des variables"


    Private Sub InitCombos()

        ' The empty DataSet is replaced by the first service result; later blocks reuse this
        ' variable, so a failed call leaves it holding the previous list, but that block's binding
        ' lines are skipped.
        Dim changedDS As DataSet = New DataSet

        Try
            'chargement des sites
            changedDS = webQuotation.getListeSites(User.IDUser, Quotation.IDDevis)
            ' DisplayMember and ValueMember are set before DataSource so the combo binds once with
            ' the right columns.
            Me.CBX_SITE.DisplayMember = "NOM"
            Me.CBX_SITE.ValueMember = "IDTIERS"
            Me.CBX_SITE.DataSource = changedDS.Tables(0)
        Catch SoapEx As System.Web.Services.Protocols.SoapException
            ' Only SoapException is caught here; any other exception leaves InitCombos. The dialog
            ' shows the message and stack trace joined by a carriage return, and it is disposed
            ' explicitly because a form shown with ShowDialog is not disposed when it closes.
            Dim ErreurChargementListe As New FRM_Erreur(ressource.GetString("Error_GettingSitesList"), SoapEx.Message & Chr(13) & SoapEx.StackTrace, ressource.GetString("Title_SitesList"), FRM_Erreur.MessageErreurIcone.Error)
            ErreurChargementListe.ShowDialog()
            ErreurChargementListe.Dispose()
        End Try

        Try
            'TVA
            changedDS = DonneesStandard.getListeSimple(RSCache.TypeListeSimple.TVA)
            Me.CBX_VAT.DisplayMember = "Libelle"
            Me.CBX_VAT.ValueMember = "ID"
            ' The combo binds to ID and Libelle whatever the source column names are, so it relies
            ' on FillStructureCombo returning a table with those column names.
            Me.CBX_VAT.DataSource = FillStructureCombo("ID", "LIBELLE", changedDS.Tables(0))
            ' Selecting index 0 makes the first entry the default instead of leaving the combo
            ' without a selection.
            Me.CBX_VAT.SelectedIndex = 0
        Catch SoapEx As System.Web.Services.Protocols.SoapException
            Dim ErreurChargementListe As New FRM_Erreur(ressource.GetString("Error_GettingVATList"), SoapEx.Message & Chr(13) & SoapEx.StackTrace, ressource.GetString("Title_VATList"), FRM_Erreur.MessageErreurIcone.Error)
            ErreurChargementListe.ShowDialog()
            ErreurChargementListe.Dispose()
        End Try

        Try
            'status
            'not in cache because cache is used to display combos, the field used is a numeric and standard field and not the "STATUS" row. It is used to save the field ID_STATUS
            changedDS = DonneesStandard.getListeStatus(RSCache.TypeStatut.Quotation)
            ' The status list is kept only as a spread combo cell type, held in ComboSpreadStatus;
            ' it is not bound to a form combo here.
            ComboSpreadStatus = New CSpreadCombo(changedDS, -1)
        Catch SoapEx As System.Web.Services.Protocols.SoapException
            Dim ErreurChargementListe As New FRM_Erreur(ressource.GetString("Error_GettingStatusList"), SoapEx.Message & Chr(13) & SoapEx.StackTrace, ressource.GetString("Title_StatusList"), FRM_Erreur.MessageErreurIcone.Error)
            ErreurChargementListe.ShowDialog()
            ErreurChargementListe.Dispose()
        End Try

        Try
            'priority level
            changedDS = DonneesStandard.getListeSimple(RSCache.TypeListeSimple.NiveauUrgence)
            ' The columns are taken by position, not by name: column 1 is displayed and column 0
            ' is the value.
            Me.CBX_PRIORITYLEVEL.DisplayMember = changedDS.Tables(0).Columns(1).ColumnName
            Me.CBX_PRIORITYLEVEL.ValueMember = changedDS.Tables(0).Columns(0).ColumnName
            Me.CBX_PRIORITYLEVEL.DataSource = changedDS.Tables(0)
        Catch SoapEx As System.Web.Services.Protocols.SoapException
            Dim ErreurChargementListe As New FRM_Erreur(ressource.GetString("Error_GettingPriorityLevelsList"), SoapEx.Message & Chr(13) & SoapEx.StackTrace, ressource.GetString("Title_PriorityLevelsList"), FRM_Erreur.MessageErreurIcone.Error)
            ErreurChargementListe.ShowDialog()
            ErreurChargementListe.Dispose()
        End Try

        Try
            'pays
            changedDS = webPays.getListeVisible()
            Me.CBX_INVOICING_COUNTRY.DisplayMember = "Libelle"
            Me.CBX_INVOICING_COUNTRY.ValueMember = "ID"
            ' The source column is IDPAYS, but the combo still binds to ID and Libelle, as with
            ' the other FillStructureCombo lists.
            Me.CBX_INVOICING_COUNTRY.DataSource = FillStructureCombo("IDPAYS", "LIBELLE", changedDS.Tables(0))
            Me.CBX_INVOICING_COUNTRY.SelectedIndex = 0

            Me.CBX_DELIVERY_COUNTRY.DisplayMember = "Libelle"
            Me.CBX_DELIVERY_COUNTRY.ValueMember = "ID"
            ' The copy gives the delivery combo its own data source. With the form's shared
            ' BindingContext, its selection then does not follow the invoicing combo's.
            Me.CBX_DELIVERY_COUNTRY.DataSource = FillStructureCombo("IDPAYS", "LIBELLE", changedDS.Tables(0).Copy)
            Me.CBX_DELIVERY_COUNTRY.SelectedIndex = 0
        Catch SoapEx As System.Web.Services.Protocols.SoapException
            Dim ErreurChargementListe As New FRM_Erreur(ressource.GetString("Error_GettingCountriesList"), SoapEx.Message & Chr(13) & SoapEx.StackTrace, ressource.GetString("Title_CountriesList"), FRM_Erreur.MessageErreurIcone.Error)
            ErreurChargementListe.ShowDialog()
            ErreurChargementListe.Dispose()
        End Try

        Try
            'délais de paiement
            changedDS = DonneesStandard.getListeSimple(RSCache.TypeListeSimple.DelaiPaiement)

            Me.CBX_DELAY_PAYMENT.DisplayMember = "Libelle"
            Me.CBX_DELAY_PAYMENT.ValueMember = "ID"
            Me.CBX_DELAY_PAYMENT.DataSource = FillStructureCombo("ID", "LIBELLE", changedDS.Tables(0))
            Me.CBX_DELAY_PAYMENT.SelectedIndex = 0
        Catch SoapEx As System.Web.Services.Protocols.SoapException
            Dim ErreurChargementListe As New FRM_Erreur(ressource.GetString("Error_GettingDelaysPaymentList"), SoapEx.Message & Chr(13) & SoapEx.StackTrace, ressource.GetString("Title_DelaysPaymentList"), FRM_Erreur.MessageErreurIcone.Error)
            ErreurChargementListe.ShowDialog()
            ErreurChargementListe.Dispose()
        End Try

        Try
            'Modes de paiement
            changedDS = DonneesStandard.getListeSimple(RSCache.TypeListeSimple.ModePaiement)
            Me.CBX_MODE_PAYMENT.DisplayMember = "Libelle"
            Me.CBX_MODE_PAYMENT.ValueMember = "ID"
            Me.CBX_MODE_PAYMENT.DataSource = FillStructureCombo("ID", "LIBELLE", changedDS.Tables(0))
            Me.CBX_MODE_PAYMENT.SelectedIndex = 0
        Catch SoapEx As System.Web.Services.Protocols.SoapException
            Dim ErreurChargementListe As New FRM_Erreur(ressource.GetString("Error_GettingModesPaymentList"), SoapEx.Message & Chr(13) & SoapEx.StackTrace, ressource.GetString("Title_ModesPaymentList"), FRM_Erreur.MessageErreurIcone.Error)
            ErreurChargementListe.ShowDialog()
            ErreurChargementListe.Dispose()
        End Try

        Try
            'devises
            changedDS = DonneesStandard.getListeCacheSimple(TalvoVia.RSCache.TypeCacheSimple.DEVISE)
            Me.CBX_CURRENCY.DisplayMember = changedDS.Tables(0).Columns(1).ColumnName
            Me.CBX_CURRENCY.ValueMember = changedDS.Tables(0).Columns(0).ColumnName
            Me.CBX_CURRENCY.DataSource = changedDS.Tables(0)
            ' This runs after DataSource is set, because SelectedValue can only match an item once
            ' the list is bound.
            CBX_CURRENCY.SelectedValue = GetIDDeviseDefaut()

            ' The spread combo gets a copy of the currency DataSet, so the grid cell type and
            ' CBX_CURRENCY do not share one data object.
            ComboSpreadQuotationSaleUnitCurr = New CSpreadCombo(changedDS.Copy(), -1)
            FPS_PN_Sheet1.Columns(SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE_CURRENCY).CellType = ComboSpreadQuotationSaleUnitCurr
        Catch SoapEx As System.Web.Services.Protocols.SoapException
            Dim ErreurChargementListe As New FRM_Erreur(ressource.GetString("Error_GettingCurrenciesList"), SoapEx.Message & Chr(13) & SoapEx.StackTrace, ressource.GetString("Title_CurrenciesList"), FRM_Erreur.MessageErreurIcone.Error)
            ErreurChargementListe.ShowDialog()
            ErreurChargementListe.Dispose()
        End Try

        Try
            changedDS = webGeneralData.getListe(RSGeneralData.TypeParametre.Incoterm)
            ComboSpreadQuotationIncoterm = New CSpreadCombo(changedDS, -1)
            ' The incoterm combo applies to the whole incoterm column of the part-number sheet,
            ' not to single cells.
            FPS_PN_Sheet1.Columns(SAVE_FPS_COL_QUOTATION_PN_INCOTERM).CellType = ComboSpreadQuotationIncoterm
        Catch SoapEx As System.Web.Services.Protocols.SoapException
            Dim ErreurChargementListe As New FRM_Erreur(ressource.GetString("Error_GettingIncotermsList"), SoapEx.Message & Chr(13) & SoapEx.StackTrace, ressource.GetString("Title_IncotermsList"), FRM_Erreur.MessageErreurIcone.Error)
            ErreurChargementListe.ShowDialog()
            ErreurChargementListe.Dispose()
        End Try

        Dim lstUnits As New ArrayList

        ' Each lead-time unit pairs a localized label with a day count: 1 for days, 7 for weeks,
        ' 30 for months and 365 for years. This list needs no service call, so it sits outside any
        ' Try block.
        lstUnits.AddRange(New ListItem() {New ListItem(ressource.GetString("Various_Days"), 1), _
                                          New ListItem(ressource.GetString("Various_Weeks"), 7), _
                                          New ListItem(ressource.GetString("Various_Months"), 30), _
                                          New ListItem(ressource.GetString("Various_Years"), 365)})


        ComboSpreadQuotationLeadTimeUnit = New CSpreadCombo(lstUnits, 1)
        FPS_PN_Sheet1.Columns(SAVE_FPS_COL_QUOTATION_PN_SALELEADTIMEUNIT).CellType = ComboSpreadQuotationLeadTimeUnit


    End Sub

    ''' <summary>
    ''' Passing an empty string removes the error icon from each control that
    ''' VerifChampsObligatoires can mark. Marks from an earlier check stay until this runs.
    ''' </summary>
    Private Sub InitErrorProvider()
        ErrorProvider.SetError(BTN_NUMBER, "")
        ErrorProvider.SetError(TbxT_Customer, "")
        ErrorProvider.SetError(DTP_DATE, "")
        ErrorProvider.SetError(DTP_EXPIRYDATE, "")
    End Sub

    ''' <summary>
    ''' Every rule is checked, not just the first failing one, so all invalid fields get marked in a
    ''' single pass. The result is True only when none failed.
    ''' </summary>
    Private Function VerifChampsObligatoires() As Boolean
        Dim ChampsCorrect As Boolean = True
        '   Numéro RFQ obligatoire
        If TBX_NUMBER.Text = "" Then
            ' The test reads TBX_NUMBER, but the icon is placed beside BTN_NUMBER.
            Me.ErrorProvider.SetError(Me.BTN_NUMBER, ressource.GetString("Various_FieldCompulsory"))
            ChampsCorrect = False
        End If
        '   Numéro Client obligatoire et doit exister
        If Quotation.IDClient = 0 Then
            Me.ErrorProvider.SetError(Me.TbxT_Customer, ressource.GetString("Various_FieldCompulsory"))
            ChampsCorrect = False
        Else
            ' vérifie que c'est bien le bon client qui est renseigné (ce n'est pas un ID qui a été tapé à la main)
            Dim designation As String
            ' The client cache is searched by the stored ID, and designation is read back after
            ' the call. If the text box no longer matches that designation exactly, the customer
            ' counts as invalid.
            SPM_Core.CacheTools.Tiers.CCacheTiers.GetInstance(SPM_Core.CacheTools.Tiers.CCacheTiers.typeReload.OnlyOnLoad, RSCache.typeCacheTiers.Client, False, False).SearchById(Quotation.IDClient, Nothing, Nothing, designation)
            If designation <> TbxT_Customer.Text Then
                Me.ErrorProvider.SetError(Me.TbxT_Customer, ressource.GetString("Various_FieldCompulsory"))
                ChampsCorrect = False
            End If
        End If
        '   Date de création de la demande
        If DTP_DATE.Text = "" Then
            Me.ErrorProvider.SetError(Me.DTP_DATE, ressource.GetString("Various_FieldCompulsory"))
            ChampsCorrect = False
        End If

        If Not ChampsCorrect Then
            ' Switching to the main tab brings the marked fields into view.
            Me.TAB_GENERALINFOS.SelectedTab = Me.TAB_MAIN
        End If

        Return ChampsCorrect
    End Function

    Private Sub InitMenus()

        Dim I As Integer
        Dim idDroitAccesParent As Integer

        ' If no Category_Quotation row exists, this stays 0, and the contact loop then matches
        ' rights rows whose IDCATEGORIE is 0.
        idDroitAccesParent = 0
        'Début recherche de l'ID de la catégorie : recup de l'ID en parcourant le dataset de gestion des droits

        For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_Quotation" Then
                ' The rights flags are assigned straight to Visible, so each cell is converted to
                ' Boolean. Menus not set in this method keep their designer visibility.
                CTXMNU_QUOTATION_VIEW_INFOS.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("CONSULTER")

                CTXMNU_QUOTATION_TBA.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("CONSULTER")
                CTXMNU_QUOTATION_NOQUOTE.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("CONSULTER")
                Me.mnu_setAlternate.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("CONSULTER")
                CTXMNU_QUOTATION_SEARCH_ADDPN.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("MODIFIER")

                CTXMNU_QUOTATION_ADDPN.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("MODIFIER")
                CTXMNU_QUOTATION_REMOVE.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("SUPPRIMER")

                CTXMNU_QUOTATION_UNKNOWNPN_REMOVE.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("SUPPRIMER")
                CTXMNU_QUOTATION_UNKNOWNPN_SEARCH_REPLACE.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("MODIFIER")

                Me.CTXMNU_QUOTATION_UNKNOWNPN_REFRESH.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("MODIFIER")
                CTXMNU_QUOTATION_UNKNOWNPN_RENAME.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("MODIFIER")

                Me.CTXMNU_COMMENT_ADD.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("MODIFIER")
                Me.CTXMNU_COMMENT_REMOVE.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("MODIFIER")

                CTXMNU_KIT_REMOVE.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("MODIFIER")

                ' This ID links the category to its detail rows in DROITS, so this loop must run
                ' before the contact loop.
                idDroitAccesParent = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("IDDROITACCES")
                Exit For
            End If
        Next
        'Fin boucle de récupération de l'ID.

        'Menu contact
        For I = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
            If DroitsUtilisateur.Tables("DROITS").Rows(I).Item("IDCATEGORIE") = idDroitAccesParent Then
                ' Only the Right_Contact row under the quotation category affects the contact
                ' menus; other rights labels are ignored.
                Select Case DroitsUtilisateur.Tables("DROITS").Rows(I).Item("LIBELLE")
                    Case "Right_Contact"
                        CTXMNU_CONTACT_ADD.Visible = DroitsUtilisateur.Tables("DROITS").Rows(I).Item("MODIFIER")
                        CTXMNU_CONTACT_REMOVE.Visible = DroitsUtilisateur.Tables("DROITS").Rows(I).Item("SUPPRIMER")
                        CTXMNU_CONTACT_VIEW.Visible = DroitsUtilisateur.Tables("DROITS").Rows(I).Item("CONSULTER")
                End Select
            End If
        Next
        'Menu PN
        For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            ' The PN category controls viewing part numbers and creating one from an unknown part
            ' number.
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_PN" Then
                CTXMNU_QUOTATION_VIEW_PN.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("CONSULTER")
                CTXMNU_KIT_VIEW_PN.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("CONSULTER")
                CTXMNU_QUOTATION_UNKNOWNPN_CREATEPN.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("CREER")

                Exit For
            End If
        Next

        Me.m_OutilsGestionMenuContextOrigin.InitialiseDroitsAcces()
        'Menu Requisition
        For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_Requisition" Then
                Me.CTXMNU_QUOTATION_VIEW_REQ.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("CONSULTER")
                Exit For
            End If
        Next

        'Menu RFQ
        For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_RFQ" Then
                ' Both RFQ menu entries depend on the create right, not on the view right.
                CTXMNU_QUOTATION_RFQ.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("CREER")
                Me.CTXMNU_KIT_RFQ.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("CREER")
                Exit For
            End If
        Next

        ' This loop has no Exit For, so every matching Requisition row is applied and the last one
        ' decides the button's visibility.
        For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_Requisition" Then
                Me.BTN_CHANGETOREQ.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("CREER")
            End If
        Next

        'Menu Demande d'achat
        MajLibelleMenuContextuel(False)

    End Sub


    Private Sub InitFormatDateHeure_DTP_Date()
        ' The pickers take the same user-defined format as the spread's date cells, so dates look
        ' alike in the grid and in the header. CustomFormat is only used when a picker's Format is
        ' Custom.
        DTP_DATE.CustomFormat = [DateTimeCell].UserDefinedFormat
        DTP_EXPIRYDATE.CustomFormat = [DateTimeCell].UserDefinedFormat
    End Sub

    Private Sub GetGeneralInfos()
        Try
            'récupération des données de la demande client
            Me.Quotation = webQuotation.getGeneralInfos(Quotation.IDDevis, "QUOTATION_PN", User.IDUser)
            ' The quotation number is added to the recent-documents list only after a successful
            ' load; a SOAP failure skips this line and leaves Quotation unchanged.
            CLastDocumentsManager.getInstance.addDocuments(Quotation.Numero, TypeDocument.DevisClientSimple)
        Catch SoapEx As System.Web.Services.Protocols.SoapException
            Dim ErreurChargementDonnees As New FRM_Erreur(ressource.GetString("Error_GettingQuotationInfo"), SoapEx.Message & Chr(13) & SoapEx.StackTrace, ressource.GetString("Title_Quotation"), FRM_Erreur.MessageErreurIcone.Error)
            ErreurChargementDonnees.ShowDialog()
            ErreurChargementDonnees.Dispose()
        End Try
    End Sub


#End Region


End Class
