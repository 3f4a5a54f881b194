Imports TalvoVia
Imports SPM.Module1

''' <summary>
''' Numéro, adresse de livraison et création depuis une demande de réparation, sur le modèle des
''' mêmes fonctions de FRM_ExcFour.
''' </summary>
Partial Public Class FRM_RepairOrder

#Region "Chargement"

    ''' <summary>
    ''' Lecture d'une commande existante (appelée par CDocMDI.open avant l'affichage).
    ''' </summary>
    Protected Overrides Sub loadDocument(ByVal id As Integer)
        Doc.ChargementEnCours = True
        m_ro = rs_RepairCmdFour.loadDocument(id, Module1.User.IDUser)
        TBX_NUMBER.Text = m_ro.CMD.NUMDOC
    End Sub

    ''' <summary>
    ''' Branche les listes et la commande (lue par loadDocument ou construite par CreateRO_From*),
    ''' sur le modèle de FRM_ExcFour_Load.
    ''' </summary>
    Private Sub FRM_RepairOrder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Doc.ChargementEnCours = True
        m_validator = New CTextBoxDecimalValidator
        m_calcul = New CCalculPrix

        Bind_Site.DataSource = rs_RepairReq.getListeSites(User.IDUser)
        Bind_Condition.DataSource = DonneesStandard
        Bind_PriorityLevel.DataSource = DonneesStandard
        Bind_DeviseV.DataSource = DonneesStandard
        Bind_Currency.DataSource = DonneesStandard
        Bind_Incoterms.DataSource = DonneesStandard.Incoterms
        Bind_Incoterms.Sort = "libelle asc"
        Bind_TVA.DataSource = DonneesStandard
        Bind_RepairType.DataSource = DonneesStandard
        Bind_testSit.DataSource = DonneesStandard.Depots

        If m_ro IsNot Nothing Then
            If m_ro.Ligne IsNot Nothing Then Bind_Line.DataSource = m_ro.Line
            Bind_cmd.DataSource = m_ro.CMD
            Bind_Line.ResetBindings(False)
            Bind_cmd.ResetBindings(False)

            InitModeOuverture()
            initValidator()
            initRefShopField()
            initWarrantyPeriod()
            tbx_certif.Certif = m_ro.Certif

            Bind_Calcul.DataSource = m_calcul
            m_calcul.setFransManager(m_ro.FraisManager)
            m_calcul.setChargementEnCours(False)
            m_calcul.Qty = 1
            If ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation AndAlso m_ro.CMD.IsNUMDOCNull Then initDocNumber()
            updateDeliveryAddress()
        End If
        Doc.ChargementEnCours = False
    End Sub

#End Region

    ''' <summary>
    ''' Valide les saisies en cours des liaisons de la commande et de la ligne.
    ''' </summary>
    Public Sub endEdit()
        Bind_cmd.EndEdit()
        Bind_Line.EndEdit()
    End Sub

    ''' <summary>
    ''' En création : réserve le prochain numéro du format "BD_RepairRO" du site. Sinon affiche le
    ''' numéro de la commande, qui ne peut plus être tiré.
    ''' </summary>
    Private Sub initDocNumber()
        If ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation Then
            Dim ds As DataSet = webDocType.getFormatSubTypeDoc("ORD", "BD_RepairRO", CBX_SITE.SelectedValue)
            ' Sans format pour le site, la commande reste sans numéro ni format.
            If ds.Tables(0).Rows.Count = 0 Then Exit Sub
            m_ro.CMD.IDFORMAT = CInt(ds.Tables(0).Rows(0).Item("IDFORMAT"))
            TBX_NUMBER.Text = webDocType.getNextDocNumber(m_ro.CMD.IDFORMAT, False)
            m_ro.CMD.NUMDOC = TBX_NUMBER.Text
        Else
            If Not m_ro.CMD.IsIDNUMDOCNull Then TBX_NUMBER.Text = m_ro.CMD.NUMDOC
            Me.BTN_NUMBER.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Livraison directe au client : l'adresse enregistrée de la commande ; sinon le site de la commande.
    ''' </summary>
    Private Sub updateDeliveryAddress()
        If Me.chk_DSToCustomer.Checked AndAlso Not m_ro.CMD.IsIDNull Then
            UsR_DeliveryAddress1.setByCommande(m_ro.IDDocument)
        Else
            UsR_DeliveryAddress1.setByTiers(m_ro.CMD.IDSITE)
        End If
    End Sub

    ''' <summary>
    ''' Nouvelle commande de réparation construite par le serveur depuis la demande idReq
    ''' (RSRepairCmdFour.getROFromRepReq).
    ''' </summary>
    Public Sub CreateRO_FromRepReq(ByVal idReq As Integer)
        m_ro = rs_RepairCmdFour.getROFromRepReq(idReq)
        m_idRRQ = idReq
        CreateRO_FromDoc()
    End Sub

    ''' <summary>
    ''' Nouvelle commande de réparation construite par le serveur depuis l'échange client idExc
    ''' (RSRepairCmdFour.getROFromExc).
    ''' </summary>
    Public Sub CreateRO_FromExcClient(ByVal idExc As Integer)
        m_ro = rs_RepairCmdFour.getROFromExc(idExc)
        CreateRO_FromDoc()
    End Sub

    Private Sub CreateRO_FromDoc()
        ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation
        TBX_NUMBER.Text = m_ro.CMD.NUMDOC
        ' L'utilisateur courant est l'auteur du document créé.
        m_ro.CMD.IDUSER_DOC = Module1.User.IDUser
        ' Les liaisons se font au chargement de la fenêtre (FRM_RepairOrder_Load).
    End Sub

End Class
