''' <summary>
''' Site, lecture et affichage de la demande de réparation (sur le modèle de FRM_ExcFour et FRM_ExcClient).
''' </summary>
Partial Public Class FRM_RepairReq

    ''' <summary>
    ''' Le site de la demande ne se choisit qu'en création (comme initCbxSite de FRM_ExcFour).
    ''' </summary>
    Private Sub initCbxSite()
        UsR_General1.CBX_SITE.Enabled = (Doc.ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation)
    End Sub

    ''' <summary>
    ''' Lecture d'une demande existante (appelée par CDocMDI.open avant l'affichage, et après une
    ''' clôture par CancelDocument).
    ''' </summary>
    Protected Overrides Sub loadDocument(ByVal id As Integer)
        m_req = rs_RepairReq.loadDocument(id, Module1.User.IDUser)
        ' Déjà affichée (rechargement) : les liaisons suivent le nouvel objet.
        If Visible Then AfficheDocument()
    End Sub

    ''' <summary>
    ''' Chargement de la fenêtre, sur le modèle de FRM_ExcClient_Load : une nouvelle demande en
    ''' création, sinon celle lue par loadDocument.
    ''' </summary>
    Private Sub FRM_RepairReq_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Doc.ChargementEnCours = True
        m_validator = New CTextBoxDecimalValidator
        m_calcul = New CCalculPrix
        If m_req Is Nothing Then m_req = New CRepairReq

        Bind_Conditions.DataSource = DonneesStandard
        Bind_Incoterms.DataSource = DonneesStandard.Incoterms
        Bind_Incoterms.Sort = "libelle asc"
        Bind_TVA.DataSource = DonneesStandard
        Bind_DeviseV.DataSource = DonneesStandard
        Bind_DevisesA.DataSource = DonneesStandard
        Bind_UOM.DataSource = DonneesStandard
        Bind_RepairType.DataSource = DonneesStandard.RepairTypes
        initCbxChoixClient()
        initValidator()
        ' Ready before AfficheDocument shows the line's repair station.
        tbx_repairStation.initControl(AddressOf repairStationChanged, True, Nothing)
        AfficheDocument()
        InitModeOuverture()
        Doc.ChargementEnCours = False
    End Sub

    Private Sub AfficheDocument()
        Dim chargement As Boolean = Doc.ChargementEnCours
        Doc.ChargementEnCours = True
        UsR_General1.setReq(m_req, Me)
        If m_req.Ligne IsNot Nothing Then Bind_Line.DataSource = m_req.Line.Table
        Bind_Cmd.DataSource = m_req.CMD.Table
        Bind_Line.ResetBindings(False)
        Bind_Cmd.ResetBindings(False)

        Bind_Calcul.DataSource = m_calcul
        m_calcul.setFransManager(m_req.FraisManager)
        If Not m_req.CMD.IsIDCLIENTNull Then m_calcul.IdClient = m_req.CMD.IDCLIENT
        m_calcul.setChargementEnCours(False)
        setFrais()
        If m_req.Ligne IsNot Nothing AndAlso Not m_req.Line.IsIDREPAIRSTATIONNull Then tbx_repairStation.initIdTiers(m_req.Line.IDREPAIRSTATION)

        RTB_Comment.Text = If(m_req.CMD.IsCOMMENTAIRENull, "", m_req.CMD.COMMENTAIRE)
        initStatut(CType(m_req.CMD.IDSTATUT, Statut.RRQ))
        setCertifs()
        setTitle()
        initCbxSite()
        initBtnViewRO()
        Doc.ChargementEnCours = chargement
    End Sub

#Region "Membres du document (CDocMDI)"

    Protected Overrides Sub InitModeOuverture()
        If ModeOuverture = SPM_Core.Module1.ModeOuverture.Consultation Then InhibeRecursifChamps(Me, False)
    End Sub

    ''' <summary>
    ''' Les saisies en cours sont poussées dans les lignes avant la comparaison (comme showSaveMessage).
    ''' </summary>
    Public Overrides ReadOnly Property Modified() As Boolean
        Get
            endEdit()
            Return m_req.isModified OrElse UsR_Transitaire1.isModified
        End Get
    End Property

    ''' <summary>
    ''' Les champs obligatoires sont ceux de la ligne (verifLine), marqués par errorProvider.
    ''' </summary>
    Protected Overrides Function verifChampsObligatoires() As eResultatValidation
        resetErrorProvider()
        Return verifLine()
    End Function

    Public Overrides Function getNumdoc() As String
        If m_req.CMD.IsNUMDOCNull Then Return ""
        Return m_req.CMD.NUMDOC
    End Function

    Public Overrides Function getIdFormat() As Integer
        Return m_req.CMD.IDFORMAT
    End Function

    Public Overrides Function getTitleHeader() As String
        Return GetLocalStr("Title_RepairRequisition")
    End Function

    ''' <summary>
    ''' Une demande sans ligne prend sa référence dans la liste des PN du site (comme l'ajout de PN
    ''' des devis) ; la ligne créée est à réparer en une pièce, au taux du jour.
    ''' </summary>
    Private Sub choosePN()
        Dim frm As New FRM_Liste(New FRM_Liste.Liste With {.TypeListe = FRM_Liste.TypeListe.ListePN}, True, FarPoint.Win.Spread.OperationMode.SingleSelect, True, Nothing, True, CInt(UsR_General1.CBX_SITE.SelectedValue), False, True)
        frm.MdiParent = m_MDI
        frm.FenetreParent = Me
        AddHandler frm.BoutonSelectClick, AddressOf FRM_LISTE_PN_Select
        frm.Open()
    End Sub

    Private Sub FRM_LISTE_PN_Select(ByVal sender As Object)
        Dim selection As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        If selection Is Nothing OrElse selection.Count = 0 Then Exit Sub
        m_req.Ligne = New DTS_rep_lgncmdclient
        Dim line As DTS_rep_lgncmdclient.TBL_REP_LGNCMDCLIENTRow = m_req.Ligne.TBL_REP_LGNCMDCLIENT.NewTBL_REP_LGNCMDCLIENTRow
        line.IDREF = CInt(selection(0)(0))
        line.PN = CStr(selection(0)(2))
        line.DESCRIPTION = CStr(selection(0)(3))
        line.QTYTOREPAIR = 1
        line.EXCHANGERATEDATE = Date.Today
        m_req.Ligne.TBL_REP_LGNCMDCLIENT.AddTBL_REP_LGNCMDCLIENTRow(line)
        Bind_Line.DataSource = m_req.Line.Table
        Bind_Line.ResetBindings(False)
    End Sub

    ''' <summary>
    ''' La station de réparation choisie est celle de la ligne (comme repairStationChanged de FRM_ExcClient).
    ''' </summary>
    Private Sub repairStationChanged(ByVal idTiers As Integer)
        If m_req.Ligne Is Nothing Then Exit Sub
        m_req.Line.IDREPAIRSTATION = idTiers
        updateRepairAddress()
    End Sub

#End Region

End Class
