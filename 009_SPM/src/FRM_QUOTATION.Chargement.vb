Imports TalvoVia
Imports SPM.Module1

''' <summary>
''' Construction, chargement et affichage de l'en-tête du devis, sur le modèle des mêmes fonctions
''' de FRM_REQUISITION (FRM_REQUISITION.Enregistrement.vb).
''' </summary>
Partial Public Class FRM_QUOTATION

    ''' <summary>
    ''' Builds the controls and the empty quotation the window works on.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Quotation = New CQuotation
        FenetresEnfants = New ArrayList
        m_OutilsGestionMenuContextOrigin = New OutilsGraphique.ClassContextMenuOrigin
    End Sub

#Region "Chargement"

    ''' <summary>
    ''' Chargement de la fenêtre : combos et grilles, puis le devis (lu sur le serveur) ou un
    ''' nouveau numéro en création.
    ''' </summary>
    Private Sub FRM_QUOTATION_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DebutAttente()
        ChargementEnCours = True
        InitStyle(Me)
        InitChampsObligatoires()
        AfficheIcones()
        InitErrorProvider()
        InitFormatDateHeure_DTP_Date()
        m_InfosTauxConversion = New CConversionDevise
        TbxT_Customer.initControl(AddressOf FRM_LISTE_CUSTOMER_Closing, True, AddressOf getIDSite)
        ReinitConstantes()

        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.Creation Then
            GetGeneralInfos()
            InitSafetyCaf()
            InitCombos()
            MiseEnFormeSpread()
            AfficheGeneralInfos()
        Else
            InitCombos()
            MiseEnFormeSpread()
            DTP_DATE.Value = Now
            TBX_USER.Text = User.Prenom & " " & User.Nom
            InitDocNumber()
        End If

        LBL_CURRENCY_IAT.Text = CBX_CURRENCY.Text
        LBL_CURRENCY_WT.Text = CBX_CURRENCY.Text
        InitMenus()
        InitModeOuverture()
        UpdateBtnChangeToReq()
        UpdateBtnSendQTN()
        ChargementEnCours = False
        FinAttente(False)
    End Sub

#End Region

#Region "Affichage"

    ''' <summary>
    ''' Remplit l'en-tête depuis Quotation (l'inverse de MiseAJourClasseQuotation), puis les lignes.
    ''' </summary>
    Private Sub AfficheGeneralInfos()
        Text = Text & " -- " & Quotation.Numero & " - " & Quotation.Client
        TBX_NUMBER.Text = Quotation.Numero
        TBX_USER.Text = Quotation.Operateur
        TbxT_Customer.initIdTiers(Quotation.IDClient)
        TBX_CUSTOMER_REF.Text = Quotation.RefClient
        TBX_TRAY.Text = Quotation.Banette
        RTB_COMMENT.Text = Quotation.Commentaire
        If Not Quotation.DateDevis = Nothing Then DTP_DATE.Value = Quotation.DateDevis
        If Not Quotation.m_ExpiryDate = Nothing Then DTP_EXPIRYDATE.Value = Quotation.m_ExpiryDate
        MiseAJourInfosBulle()

        ' Un ID à 0 laisse la combo telle quelle.
        If Not Quotation.IDSite = 0 Then CBX_SITE.SelectedValue = Quotation.IDSite
        If Not Quotation.IDCriticite = 0 Then CBX_PRIORITYLEVEL.SelectedValue = Quotation.IDCriticite
        If Not Quotation.IDDevise = 0 Then CBX_CURRENCY.SelectedValue = Quotation.IDDevise
        If Not Quotation.IDModePaiement = 0 Then CBX_MODE_PAYMENT.SelectedValue = Quotation.IDModePaiement
        If Not Quotation.IDDelaisPaiement = 0 Then CBX_DELAY_PAYMENT.SelectedValue = Quotation.IDDelaisPaiement
        If Not Quotation.IDTVA = 0 Then CBX_VAT.SelectedValue = Quotation.IDTVA
        UpdateTBXStatut()
        CHB_WAITINGVALIDATION.Checked = Quotation.InfosStatut.IDStatut >= Global.TalvoVia.Statut.Quotation.EnAttenteDeValidation
        CHB_VALIDATED.Checked = Quotation.InfosStatut.IDStatut >= Global.TalvoVia.Statut.Quotation.Validée
        GetCustomerInfos()
        updateCbxCurrency()

        FPS_PN_Sheet1.RowCount = 0
        AfficheLignes()
        CalculMontantTotalHT()
    End Sub

#End Region

End Class
