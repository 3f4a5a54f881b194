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
        Bind_RepairType.DataSource = DonneesStandard
        initCbxChoixClient()
        initValidator()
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
        m_calcul.Qty = 1
        setFrais()

        RTB_Comment.Text = If(m_req.CMD.IsCOMMENTAIRENull, "", m_req.CMD.COMMENTAIRE)
        initStatut(CType(m_req.CMD.IDSTATUT, Statut.RRQ))
        setCertifs()
        setTitle()
        initCbxSite()
        initBtnViewRO()
        Doc.ChargementEnCours = chargement
    End Sub

End Class
