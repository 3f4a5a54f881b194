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
        If Not m_ro.CMD.IsNUMDOCNull Then TBX_NUMBER.Text = m_ro.CMD.NUMDOC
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
        Bind_RepairType.DataSource = DonneesStandard.RepairTypes
        Bind_testSit.DataSource = DonneesStandard.Depots

        If m_ro Is Nothing Then m_ro = New CRepairCmdFour
        ' Les sélecteurs de dates et la case de livraison directe demandent une valeur : une commande qui
        ' n'en a pas encore est datée du jour et n'est pas livrée directement.
        If m_ro.CMD.IsDATECMDNull Then m_ro.CMD.DATECMD = Date.Today
        If m_ro.CMD.IsDATELIMITENull Then m_ro.CMD.DATELIMITE = Date.Today
        If m_ro.CMD.IsDATEECHEANCENull Then m_ro.CMD.DATEECHEANCE = Date.Today
        If m_ro.CMD.IsDSToCustomerNull Then m_ro.CMD.DSToCustomer = False
        ' Une commande nouvelle part du premier site de la liste, dans la devise par défaut (comme la demande).
        If m_ro.CMD.IsIDSITENull Then m_ro.CMD.IDSITE = CInt(CBX_SITE.SelectedValue)
        If m_ro.CMD.IsIDDEVISENull Then m_ro.CMD.IDDEVISE = GetIDDeviseDefaut()
        ' Its priority is the one shown, as the exchange order's: Mono's combo loses its selection when its list is set,
        ' .NET keeps the list's position.
        If m_ro.CMD.IsIDCRITICITENull Then CBX_PRIORITYLEVEL.SelectedIndex = Bind_PriorityLevel.Position
        If m_ro.CMD.IsIDCRITICITENull Then m_ro.CMD.IDCRITICITE = CInt(CBX_PRIORITYLEVEL.SelectedValue)
        If m_ro.Ligne IsNot Nothing AndAlso m_ro.Line.IsEXCHANGERATEDATENull Then m_ro.Line.EXCHANGERATEDATE = Date.Today
        TBT_RepairShop.initControl(AddressOf repairShopChanged, True, Nothing)
        If Not m_ro.CMD.IsIDTIERS_REPAIRSHOPNull Then TBT_RepairShop.initIdTiers(m_ro.CMD.IDTIERS_REPAIRSHOP)
        If m_ro IsNot Nothing Then
            If m_ro.Ligne IsNot Nothing Then Bind_Line.DataSource = m_ro.Line.Table
            Bind_cmd.DataSource = m_ro.CMD.Table
            Bind_Line.ResetBindings(False)
            Bind_cmd.ResetBindings(False)

            InitModeOuverture()
            initValidator()
            initRefShopField()
            initWarrantyPeriod()
            tbx_certif.Certif = m_ro.Certif

            Bind_Calcul.DataSource = m_calcul
            m_calcul.setFransManager(m_ro.FraisManager)
            If Not m_ro.CMD.IsIDTIERS_REPAIRSHOPNull Then m_calcul.IdClient = m_ro.CMD.IDTIERS_REPAIRSHOP
            m_calcul.setChargementEnCours(False)
            If ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation AndAlso m_ro.CMD.IsNUMDOCNull Then initDocNumber()
            updateDeliveryAddress()
            initStatut(CType(m_ro.CMD.IDSTATUT, Statut.RO))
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
            ' Sans format pour le site, un ancien numéro est effacé et aucun n'est tiré.
            If ds.Tables(0).Rows.Count = 0 Then
                TBX_NUMBER.Text = ""
                m_ro.CMD.SetNUMDOCNull()
                Exit Sub
            End If
            m_ro.CMD.IDFORMAT = CInt(ds.Tables(0).Rows(0).Item("IDFORMAT"))
            TBX_NUMBER.Text = webDocType.getNextDocNumber(m_ro.CMD.IDFORMAT, False)
            m_ro.CMD.NUMDOC = TBX_NUMBER.Text
        Else
            If Not m_ro.CMD.IsNUMDOCNull Then TBX_NUMBER.Text = m_ro.CMD.NUMDOC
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
            Return m_ro.isModified OrElse UsR_Transitaire1.isModified
        End Get
    End Property

    ''' <summary>
    ''' Une commande part vers un atelier de réparation, pour une référence.
    ''' </summary>
    Protected Overrides Function verifChampsObligatoires() As eResultatValidation
        errorProvider.Clear()
        Dim ok As Boolean = True
        If m_ro.CMD.IsIDTIERS_REPAIRSHOPNull OrElse m_ro.CMD.IDTIERS_REPAIRSHOP = 0 Then
            errorProvider.SetError(TBT_RepairShop, GetLocalStr("Various_FieldCompulsory"))
            ok = False
        End If
        If m_ro.Ligne Is Nothing Then
            errorProvider.SetError(btn_choosepn, GetLocalStr("Various_FieldCompulsory"))
            ok = False
        End If
        If ok Then Return eResultatValidation.Ok
        Return eResultatValidation.NotOk
    End Function

    Public Overrides Function getNumdoc() As String
        If m_ro.CMD.IsNUMDOCNull Then Return ""
        Return m_ro.CMD.NUMDOC
    End Function

    Public Overrides Function getIdFormat() As Integer
        Return CInt(m_ro.CMD.IDFORMAT)
    End Function

    Public Overrides Function getTitleHeader() As String
        Return GetLocalStr("Title_RepairOrder")
    End Function

    ''' <summary>
    ''' Type lu par MDI.ExectuteRequest sur chaque fenêtre ouverte (un reçu ou une livraison enregistrés rafraîchissent leur commande).
    ''' </summary>
    Public Overrides ReadOnly Property DocType() As CDeleteDoc_Infos.eTypeDocument
        Get
            Return CDeleteDoc_Infos.eTypeDocument.RO
        End Get
    End Property

    ''' <summary>
    ''' Envoi au serveur des parties modifiées de la commande (sur le modèle de save de FRM_RepairReq),
    ''' puis reprise des identifiants qu'il a donnés.
    ''' </summary>
    Protected Overrides Function save() As Boolean
        DebutAttente()
        Me.Validate()
        ' Le prix unitaire (main-d'oeuvre + pièces) est écrit par le code dans une boîte en lecture seule que le
        ' focus ne quitte jamais : sa valeur est poussée dans la ligne ici (l'EndEdit de Mono ne relit pas les boîtes).
        ' Une boîte vide (commande faite d'une demande sans prix) laisse la ligne telle quelle, comme .NET.
        If m_ro.Ligne IsNot Nothing AndAlso PRIXUNITATextBox.Text <> "" Then PRIXUNITATextBox.DataBindings("Text").WriteValue()
        endEdit()
        If verifChampsObligatoires() <> eResultatValidation.Ok Then
            FinAttente(False)
            Return False
        End If
        Dim ro2 As CRepairCmdFour = m_ro.Clone
        ro2.FraisManager = m_ro.FraisManager.getObjectToSave
        m_ro.CMD.COMMENTAIRE = RTB_Comment.Text
        If ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation Then
            m_ro.CMD.IDUSER_DOC = User.IDUser
            If m_ro.CMD.RowState <> DataRowState.Added Then
                m_ro.Dataset.AcceptChanges()
                m_ro.CMD.SetAdded()
            End If
        End If
        ro2.Dataset = CType(m_ro.Dataset.GetChanges(), DTS_rep_cmdfour)
        ro2.Contacts = UsR_Contact1.getData.GetChanges
        If m_ro.Ligne IsNot Nothing Then ro2.Ligne = CType(m_ro.Ligne.GetChanges, DTS_rep_lgncmdfour)

        Dim ret As CSaveReturn
        Try
            ret = rs_RepairCmdFour.save(ro2, User.IDUser)
        Catch
            FinAttente(False)
            Throw
        End Try
        m_ro.IDDocument = PeldeRex.CIDAffecter.ReAffect(m_ro.Dataset.TBL_REP_CMDFOUR, m_ro.IDDocument, ret.idCmd)
        Me.Id = m_ro.IDDocument
        m_ro.CMD.ID = m_ro.IDDocument
        If m_ro.Ligne IsNot Nothing Then PeldeRex.CIDAffecter.ReAffect(m_ro.Ligne.TBL_REP_LGNCMDFOUR, ret.idLgns, m_ro.SpiderGridIds.IdLignes)
        ModeOuverture = SPM_Core.Module1.ModeOuverture.Modification
        TBT_RepairShop.ReadOnly = True
        BTN_NUMBER.Enabled = False
        ' La demande liée suit l'état enregistré de la commande. Son rechargement déplace le focus, et la
        ' boîte quittée repousse sa valeur dans la ligne : les modifications sont acceptées après.
        If m_idRRQ > 0 Then
            m_MDI.ExectuteRequest(Me, New CRequestObject(m_idRRQ, CDeleteDoc_Infos.eTypeDocument.RRQ, eRequestType.refresh, CDeleteDoc_Infos.eTypeDocument.RO, m_ro.CMD.NUMDOC))
        End If
        m_ro.acceptChanges()
        UsR_Transitaire1.reinitModified()
        FinAttente(False)
        Return True
    End Function

    ''' <summary>
    ''' L'atelier choisi est celui de la commande (comme repairStationChanged de la demande).
    ''' </summary>
    Private Sub repairShopChanged(ByVal idTiers As Integer)
        m_ro.CMD.IDTIERS_REPAIRSHOP = idTiers
        m_calcul.IdClient = idTiers
        updateRepairAddress()
    End Sub

    ''' <summary>
    ''' Une nouvelle commande sans ligne prend sa référence dans la liste des PN du site (comme la demande).
    ''' </summary>
    Private Sub choosePN()
        Dim frm As New FRM_Liste(New FRM_Liste.Liste With {.TypeListe = FRM_Liste.TypeListe.ListePN}, True, FarPoint.Win.Spread.OperationMode.SingleSelect, True, Nothing, True, CInt(CBX_SITE.SelectedValue), False, True)
        frm.MdiParent = m_MDI
        frm.FenetreParent = Me
        AddHandler frm.BoutonSelectClick, AddressOf FRM_LISTE_PN_Select
        frm.Open()
    End Sub

    Private Sub FRM_LISTE_PN_Select(ByVal sender As Object)
        Dim selection As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        If selection Is Nothing OrElse selection.Count = 0 Then Exit Sub
        m_ro.Ligne = New DTS_rep_lgncmdfour
        Dim line As DTS_rep_lgncmdfour.TBL_REP_LGNCMDFOURRow = m_ro.Ligne.TBL_REP_LGNCMDFOUR.NewTBL_REP_LGNCMDFOURRow
        line.IDREF = CInt(selection(0)(0))
        line.pn = CStr(selection(0)(2))
        line.DESCRIPTION = CStr(selection(0)(3))
        line.QTYTOREPAIR = 1
        line.EXCHANGERATEDATE = Date.Today
        m_ro.Ligne.TBL_REP_LGNCMDFOUR.AddTBL_REP_LGNCMDFOURRow(line)
        Bind_Line.DataSource = m_ro.Line.Table
        Bind_Line.ResetBindings(False)
    End Sub

#End Region

End Class
