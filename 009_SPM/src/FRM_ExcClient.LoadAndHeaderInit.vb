Imports TalvoVia

Partial Public Class FRM_ExcClient
    Inherits CDocMDI

#Region "Champs"
#End Region

#Region "Init Formulaire"

    Protected Overrides Sub InitModeOuverture()

        ' Without billing rights the invoice generation menu is hidden in every mode.
        If Not DroitFacturation Then
            ctx_generateInvoice.Visible = False
        End If
        Select Case ModeOuverture
            Case SPM_Core.ModeOuverture.liste
                m_strat.setUsrStatut()
                ' The button states are read before every field is greyed; each is re-enabled only
                ' if it was enabled before and the user has the create right.
                Dim activateBtnDN As Boolean = Usr_Exc_Status1.SelectedUsrStatus.btn_DN.Enabled
                Dim activateBtnRF As Boolean = Usr_Exc_Status1.SelectedUsrStatus.btn_RF.Enabled
                InhibeRecursifChamps(Me, False) '----| Griser tous les champs du formulaire
                CBX_SITE.Enabled = False '----| Eviter les Nothing lors de "call Getform_civility etc..."
                If activateBtnDN Then Usr_Exc_Status1.SelectedUsrStatus.btn_DN.Enabled = GetUserRights(eCategories.Category_Delivery).R_Create
                If activateBtnRF Then Usr_Exc_Status1.SelectedUsrStatus.btn_RF.Enabled = GetUserRights(eCategories.Category_Receipt).R_Create
            Case SPM_Core.ModeOuverture.creation
                ' In creation without a line the central area stays disabled;
                ' enableCartoucheCentral keeps btn_choosepn enabled so a part can still be chosen.
                If m_exc.Ligne Is Nothing Then enableCartoucheCentral(False)
            Case SPM_Core.ModeOuverture.edition
                CBX_SITE.Enabled = False
            Case Else
                Throw New Exception("FRM_RepairOrder.InitModeOuverture : type d'ouverture non géré")
        End Select
    End Sub

    Private Sub enableCartoucheCentral(ByVal enabled As Boolean)

        For Each ctrl As Control In SplitContainer2.Panel1.Controls
            If TypeOf ctrl Is Label Then Continue For
            ctrl.Enabled = enabled
        Next

        For Each ctrl As Control In SplitContainer2.Panel2.Controls
            If TypeOf ctrl Is Label Then Continue For
            ctrl.Enabled = enabled
        Next

        ' tbx_Cond stays disabled whatever the requested state.
        tbx_Cond.Enabled = False

        If m_strat IsNot Nothing Then
            m_strat.EnableAndSetTbxFour()
            m_strat.enableAndSetDS()
        End If


        ' Always enabled, even when the rest of the area is disabled.
        btn_choosepn.Enabled = True
    End Sub

    Private Sub FRM_ExcClient_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Raising the loading flags makes the site and tab handlers ignore any events fired while
        ' the form is torn down, so closing never cancels or regenerates the document number.
        Doc.ChargementEnCours = True
        m_calcul.setChargementEnCours(True)
    End Sub

  
    Private Sub initCalculPrix()
        Bind_Calcul.DataSource = m_calcul
        m_calcul.setFransManager(m_exc.FraisManager)

        If Not (m_exc.CMD.IsIDTIERS_CUSTOMERNull()) Then
            m_calcul.IdClient = m_exc.CMD.IDTIERS_CUSTOMER
        End If

        ' The calculation leaves loading state before the default quantity of 1 and the fees are
        ' set.
        m_calcul.setChargementEnCours(False)
        m_calcul.Qty = 1

        setFrais()
    End Sub
#End Region

    Private Function getIdSite() As Integer
        ' Passed to the customer picker so its lookups use the currently selected site.
        Return CBX_SITE.SelectedValue
    End Function

    ''' <summary>
    ''' Lors du chargement du formulaire
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FRM_ExcClient_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Mono gives no binding context to the controls added to this box once the form had one: its combos get it here.
        GPB_GENERAL.BindingContext = BindingContext
        ' Sites must be loaded first: initDocNumber and initUserDoc read CBX_SITE.SelectedValue.
        loadSites()

        ' les contrôles addresses ayant la même interface que ceux du repair order, j'affecte le type ici,
        ' car la génération du designer a été faite pour les repair ODs
        UsR_InvoiceAddress1.Type = FRM_DocListe.ETypeNewList.ExchangeClientFlat
        UsR_DeliveryAddress1.Type = FRM_DocListe.ETypeNewList.ExchangeClientFlat
        UsR_RepairAddress1.Type = FRM_DocListe.ETypeNewList.ExchangeClientFlat
        UsR_Contact1.Type = FRM_DocListe.ETypeNewList.ExchangeClientFlat
        UsR_Transitaire1.Type = FRM_DocListe.ETypeNewList.ExchangeClientFlat

        InitModeOuverture()

        TBT_Customer.initControl(AddressOf CustomerChanged, True, AddressOf getIdSite)
        If Not m_exc.CMD.IsIDTIERS_CUSTOMERNull Then TBT_Customer.initIdTiers(m_exc.CMD.IDTIERS_CUSTOMER)

        initDocNumber() ' Init numéro de doc plus tôt car Doc.module.serial retourne stat crée
        initUserDoc()
        bindCombos()
        bindDoc()
        initDTP()
        initValidator() 


        initCartouche()
        Bind_Site.ResetBindings(False)


        ' Cleared only after sites, bindings and header are set, so the site change raised by
        ' binding during load neither cancels the number reservation nor resets the customer.
        Doc.ChargementEnCours = False
        initCalculPrix()

        m_calcul.IdTVA = cbx_tva.SelectedValue

    End Sub

    ''' <summary>
    ''' initialise les différents éléments du cartouches entête DATE, n° de document, user, devise, criticité...
    ''' pour éviter tout plantage à l'initialisation / conversion des formulaires.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub initCartouche()

        ' Only empty fields are filled, so an existing order keeps its stored currency and
        ' priority.
        With m_exc.CMD


            '----| devise du document
            If .IsIDCURRENCYNull Then .IDCURRENCY = GetIDDeviseDefaut()

            '----| criticité de la commande
            ' Mono's combo loses its selection when the order's empty priority is pushed to it; .NET keeps the list's position.
            If .IsIDCRITICITENull Then cbx_PriorityLevels.SelectedIndex = Bind_PriorityLevels.Position
            If .IsIDCRITICITENull Then .IDCRITICITE = cbx_PriorityLevels.SelectedValue

        End With

        Me.Bind_Cmd.EndEdit()
        ' Accepting after EndEdit commits the defaults as original values, so they do not show as
        ' pending changes of the order.
        m_exc.Dataset.AcceptChanges()
        ' maj des bindings des devises
        Me.Bind_Cmd.ResetBindings(False)
        updateLabelsDevises()
    End Sub

    ''' <summary>
    ''' Initialisation des Controls Date
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub initDTP()
        DTP_DATE.CustomFormat = DateTimeCell.UserDefinedFormat
        DTP_DateReception.CustomFormat = DateTimeCell.UserDefinedFormat
        dtp_exchangeratedate.CustomFormat = DateTimeCell.UserDefinedFormat
    End Sub

    ''' <summary>
    ''' lors du changement de client (select dans la liste déroulante)
    ''' </summary>
    ''' <param name="idTiers"></param>
    ''' <remarks></remarks>
    Private Sub CustomerChanged(ByVal idTiers As Integer)
        If SPM_Core.rs_Customer.isCustomerLocked(idTiers) Then
            FRM_CUSTOMER.ShowLockedMessage()
            ' A locked customer closes the form without writing anything to the order.
            forceClose(Nothing)
        Else
            m_exc.CMD.IDTIERS_CUSTOMER = idTiers
            m_calcul.IdClient = idTiers
            ' Only in creation are the addresses taken from the customer; in edition the order's
            ' stored addresses are kept.
            If Doc.ModeOuverture = SPM_Core.ModeOuverture.creation Then
                UsR_InvoiceAddress1.setByTiers(m_exc.CMD.IDTIERS_CUSTOMER)
                UsR_DeliveryAddress1.setByTiers(m_exc.CMD.IDTIERS_CUSTOMER)
                UsR_Transitaire1.SetByTiers(m_exc.CMD.IDTIERS_CUSTOMER)
            End If
            updateDeviseClient()
            setTitle()
            FinAttente(False)
        End If
    End Sub

    Private Sub updateDeviseClient()

        Dim iddeviseTiers As Integer = webCustomer.getDeviseTiers(m_exc.CMD.IDTIERS_CUSTOMER)
        ' A customer currency locks the combo; otherwise the default is selected and the combo is
        ' enabled again.
        If iddeviseTiers > 0 Then
            CBX_CURRENCY.Enabled = False
            CBX_CURRENCY.SelectedValue = iddeviseTiers
            m_exc.CMD.IDCURRENCY = CBX_CURRENCY.SelectedValue
        Else
            iddeviseTiers = GetIDDeviseDefaut()
            CBX_CURRENCY.Enabled = True
            CBX_CURRENCY.SelectedValue = iddeviseTiers
            m_exc.CMD.IDCURRENCY = CBX_CURRENCY.SelectedValue
        End If

        ' The line and total currencies follow the header only once a line exists.
        If Not m_exc.Ligne Is Nothing Then
            m_exc.Line.IDDEVISEA = CBX_CURRENCY.SelectedValue
            m_exc.Line.IDDEVISEV = CBX_CURRENCY.SelectedValue

            IDDEVISEAComboBox.SelectedValue = CBX_CURRENCY.SelectedValue
            IDDEVISEVComboBox.SelectedValue = CBX_CURRENCY.SelectedValue

            m_calcul.IdDeviseTotal = CBX_CURRENCY.SelectedValue
        End If
        updateLabelsDevises()
    End Sub
#Region " Initialisation du Formulaire "

    Private Sub updateLabelsDevises()

        lbl_Devise1.Text = CBX_CURRENCY.Text
        lbl_Devise2.Text = CBX_CURRENCY.Text
        lbl_Devise3.Text = CBX_CURRENCY.Text
        lbl_devise4.Text = CBX_CURRENCY.Text

    End Sub

    ''' <summary>
    ''' Initialisation du Numéro de Document
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub initDocNumber()

        '----| Création ou Recup NUMDOC si c'est un Update
        If ModeOuverture = SPM_Core.ModeOuverture.creation Then
            '-----| Sauvegarder le IDFORMAT et S'il n'y a pas de format -------------------'
            Dim dsSubType As DataSet
            ' When the site has no format for this sub-type, the method exits early: no number is
            ' reserved, any previous number is cleared and nothing is accepted.
            dsSubType = webDocType.getFormatSubTypeDoc("ORD", m_strat.getSousTypeDoc(), CBX_SITE.SelectedValue)

            '-----| S'il n'y a pas de format -------------------'
            If dsSubType.Tables(0).Rows.Count = 0 Then
                TBX_NUMBER.Text = ""
                m_exc.CMD.SetNUMDOCNull()
                Exit Sub
            End If
            m_exc.CMD.IDFORMAT = dsSubType.Tables(0).Rows(0)("IDFORMAT")

            '----| Création ou Recup NUMDOC si c'est un Update
            TBX_NUMBER.Text = webDocType.getNextDocNumber(m_exc.CMD.IDFORMAT, False)
            m_exc.CMD.NUMDOC = TBX_NUMBER.Text

        Else
            If Not m_exc.CMD.IsNUMDOCNull Then TBX_NUMBER.Text = m_exc.CMD.NUMDOC
            BTN_NUMBER.Enabled = False
        End If

        '----| Validation du Dataset
        m_exc.Dataset.AcceptChanges()
    End Sub

    Private Sub initUserDoc()
        Dim value As String
        ' A Null outlet marks a new order: site and author are written only once and never
        ' overwritten on reopening.
        If m_exc.CMD.IsIDOUTLETNull Then
            m_exc.CMD.IDOUTLET = CBX_SITE.SelectedValue
            m_exc.CMD.IDUSER_DOC = User.IDUser
            m_exc.CMD.USER_DOC = User.Prenom + " " + User.Nom
            value = m_exc.CMD.USER_DOC
            TBX_USER.Text = value
        End If
        ' The dates are set before bindDoc, as Mono's binding throws on an empty date.
        If m_exc.CMD.IsDATECMDNull Then m_exc.CMD.DATECMD = DTP_DATE.Value
        If m_exc.CMD.IsDATERECEPTIONCMDNull Then m_exc.CMD.DATERECEPTIONCMD = DTP_DateReception.Value
        m_exc.Dataset.AcceptChanges()

        setTitle()
    End Sub

#End Region

#Region " Changement Changement SITE "

    Private Sub CBX_SITE_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles CBX_SITE.SelectedValueChanged

        '----| Fin EDIT
        Bind_Site.EndEdit()

        ' Cancels the old number while IDFORMAT and TBX_NUMBER still hold it; it must run before
        ' initDocNumber overwrites both.
        If Not Doc.ChargementEnCours Then
            '----| Annuler ancien N° service
            webDocType.tryToAnnuleResa(m_exc.CMD.IDFORMAT, TBX_NUMBER.Text, 0)
        End If

        If Not Doc.ChargementEnCours Then
            '----| Generation Nouveau N° service
            initDocNumber()
            setTitle()
            '----| Reinitialisation du Revendeur
            TBT_Customer.Text = ""
            ' Set to 0 rather than Null, so the tabs' IsIDTIERS_CUSTOMERNull checks pass
            ' afterwards and setByTiers receives 0.
            EXC.CMD.IDTIERS_CUSTOMER = 0
        End If

    End Sub

#End Region

    Public Sub setTitle()
        Dim title As String
        Try
            ' If getTitle throws, the title starts empty and shows only the number and customer.
            title = m_strat.getTitle()
        Catch ex As Exception

        End Try

        If Not (m_exc.CMD.IsNUMDOCNull) Then
            title += " -- " + m_exc.CMD.NUMDOC
        End If
        If Not TBT_Customer.Text = "" Then
            title += " - " + TBT_Customer.Text
        End If
        Me.Text = title

    End Sub
    ''' <summary>
    ''' clic sur un tab de la liste supérieure de l'interface :
    ''' mise à jour des commandes si les infos du client / tiers ont changé.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Tab_GeneralInfos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Tab_GeneralInfos.SelectedIndexChanged

        ' Tab changes during load or close must not reload the address controls.
        If Doc.ChargementEnCours Then
            Exit Sub
        End If
        If Tab_GeneralInfos.SelectedTab Is tab_InvoiceAddress Then
            If m_exc Is Nothing Then
                Exit Sub '----| Eviter les Erreurs avec Validation des Menus
            End If

            If Doc.ModeOuverture = SPM_Core.ModeOuverture.creation Then
                If Not m_exc.CMD.IsIDTIERS_CUSTOMERNull Then '----| Eviter les bug car dans Page_Change the CURRENT_BPS est déjà crée !
                    UsR_InvoiceAddress1.setByTiers(m_exc.CMD.IDTIERS_CUSTOMER)
                End If
            Else
                UsR_InvoiceAddress1.setByCommande(m_exc.IDDocument, m_exc.CMD.IDTIERS_CUSTOMER)
            End If
        ElseIf Tab_GeneralInfos.SelectedTab Is Tab_DeliveryAddress Then
            If m_exc Is Nothing Then
                Exit Sub '----| Eviter les Erreurs avec Validation des Menus
            End If

            If Doc.ModeOuverture = SPM_Core.ModeOuverture.creation Then
                If Not m_exc.CMD.IsIDTIERS_CUSTOMERNull Then '----| Eviter les bug car dans Page_Change the CURRENT_BPS est déjà crée !
                    UsR_DeliveryAddress1.setByTiers(m_exc.CMD.IDTIERS_CUSTOMER)
                End If
            Else
                UsR_DeliveryAddress1.setByCommande(m_exc.IDDocument, m_exc.CMD.IDTIERS_CUSTOMER)
            End If
        ElseIf Tab_GeneralInfos.SelectedTab Is Tab_RepairAddress Then
            If m_exc Is Nothing Then
                Exit Sub '----| Eviter les Erreurs avec Validation des Menus
            End If
            If Doc.ModeOuverture = SPM_Core.ModeOuverture.creation Then
                ' The repair address depends on the line's IDTIERS_FOUR, not on the customer, so
                ' it needs a line.
                If m_exc.Ligne IsNot Nothing AndAlso Not m_exc.Line.IsIDTIERS_FOURNull Then
                    updateRepairAddress()
                End If
            Else
                ' No tiers id is passed for the repair address of a saved order.
                UsR_RepairAddress1.setByCommande(m_exc.IDDocument, 0)

            End If
        ElseIf Tab_GeneralInfos.SelectedTab Is Tab_Contact Then
            If m_exc Is Nothing Then
                Exit Sub '----| Eviter les Erreurs avec Validation des Menus
            End If

            If ModeOuverture = SPM_Core.ModeOuverture.creation Then
                If Not m_exc.CMD.IsIDTIERS_CUSTOMERNull Then
                    UsR_Contact1.setByTiers(m_exc.CMD.IDTIERS_CUSTOMER)
                End If
            Else
                UsR_Contact1.setByDocument(m_exc)
            End If
        ElseIf Tab_GeneralInfos.SelectedTab Is Tab_Transitaire Then
            If m_exc Is Nothing Then
                Exit Sub '----| Eviter les Erreurs avec Validation des Menus
            End If

            If Doc.ModeOuverture = SPM_Core.ModeOuverture.creation Then
                If Not m_exc.CMD.IsIDTIERS_CUSTOMERNull Then '----| Eviter les bug car dans Page_Change the CURRENT_BPS est déjà crée !
                    UsR_Transitaire1.SetByTiers(m_exc.CMD.IDTIERS_CUSTOMER)
                End If
            Else
                UsR_Transitaire1.SetByCommande(m_exc.IDDocument, m_exc.CMD.IDTIERS_CUSTOMER)
            End If

        End If
    End Sub

End Class
