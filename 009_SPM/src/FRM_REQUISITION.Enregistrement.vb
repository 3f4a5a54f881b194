Imports FarPoint.Win.Spread
Imports TalvoVia
Imports SPM.Module1

''' <summary>
''' Affichage de l'en-tête, enregistrement et boutons de la réquisition, sur le modèle des mêmes
''' fonctions de FRM_QUOTATION et CTabPO.
''' </summary>
Partial Public Class FRM_REQUISITION

    ''' <summary>
    ''' Fenêtre ouverte après la transformation d'un devis qui a laissé une session d'erreurs
    ''' (IDSessionErr négatif).
    ''' </summary>
    Public Sub New(ByVal IDSessionErr As Integer)
        Me.New()
        IDSessionErreur = IDSessionErr
    End Sub

#Region "Chargement"

    ''' <summary>
    ''' Chargement de la fenêtre, sur le modèle de FRM_RFQ_Load : droits, combos et grilles, puis la
    ''' réquisition (lue sur le serveur) ou un nouveau numéro en création. Branche aussi les
    ''' gestionnaires de fermeture et d'activation de la fenêtre.
    ''' </summary>
    Private Sub FRM_REQUISITION_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DebutAttente()
        ChargementEnCours = True
        InitStyle(Me)
        AddHandler Me.Activated, AddressOf FRM_REQUISITION_Activated
        AddHandler Me.Closing, AddressOf FRM_REQUISITION_Closing
        AddHandler Me.FormClosing, AddressOf FRM_REQUISITION_FormClosing

        ' Sans le droit de modifier les réquisitions, un document existant s'ouvre en consultation.
        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.Creation Then
            For i As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("LIBELLE") = "Category_Requisition" AndAlso Not DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("MODIFIER") Then
                    ModeOuverture = SPM_Core.Module1.ModeOuverture.Consultation
                End If
            Next
        End If

        InitChampsObligatoires()
        InitMenuExtender(MenuExtender1)
        AfficheIcones()
        ChargementToolTip()
        InitErrorProvider()
        InitFormatDateHeure_DTP_Date()
        m_InfosTauxConversion = New CConversionDevise
        TBX_CUSTOMER.initControl(AddressOf FRM_LISTE_CUSTOMER_Closing, True, AddressOf getIDSite)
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
            Requisition.InfosStatut.IDStatut = TalvoVia.Statut.Requisition.EnCours
            ' La devise de l'en-tête, que getInfosQteStock donne aux lignes ajoutées avant l'enregistrement.
            Requisition.IDDevise = CBX_CURRENCY.SelectedValue
            InitDocNumber()
        End If

        InitMenus()
        InitModeOuverture()
        InitBtnConsolidation()
        UpdateBtnCreateDelivery()
        ChargementEnCours = False
        FinAttente(False)

        ' Ouverte après la transformation d'un devis dont des lignes n'ont pu passer (New(IDSessionErr)).
        If IDSessionErreur < 0 Then
            Dim info As New FRM_InfoErreur(ressource.GetString("Title_Requisition"), ressource.GetString("Error_SavingRequisition"), -IDSessionErreur, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.RequisitionLigne, True)
            info.ShowDialog()
            info.Dispose()
        End If
    End Sub

#End Region

#Region "Affichage"

    ''' <summary>
    ''' Remplit l'en-tête depuis Requisition (l'inverse de MiseAJourClasseRequisition), puis les lignes.
    ''' </summary>
    Private Sub AfficheGeneralInfos()
        Text = Text & " -- " & Requisition.Numero & " - " & Requisition.Client
        TBX_NUMBER.Text = Requisition.Numero
        TBX_USER.Text = Requisition.Operateur
        TBX_CUSTOMER.Text = Requisition.Client
        TBX_CUSTOMER_REF.Text = Requisition.RefClient
        TBX_TRAY.Text = Requisition.Banette
        RTB_COMMENT.Text = Requisition.Commentaire
        DTP_DATE.Value = Requisition.DateCmd
        ' Sans date de réception, le sélecteur garde sa valeur.
        If Not Requisition.DateReceptionCmd = Nothing Then DTP_RECEIPT.Value = Requisition.DateReceptionCmd
        CHB_PARTIAL.Checked = Requisition.ExpeditionPartielle
        RTB_PARTIAL.Text = Requisition.ComExpPartielle
        MiseAJourInfosBulle()

        ' Un ID à 0 laisse la combo telle quelle.
        If Not Requisition.IDSite = 0 Then CBX_SITE.SelectedValue = Requisition.IDSite
        If Not Requisition.IDCriticite = 0 Then CBX_PRIORITYLEVEL.SelectedValue = Requisition.IDCriticite
        If Not Requisition.IDDevise = 0 Then CBX_CURRENCY.SelectedValue = Requisition.IDDevise
        If Not Requisition.IDModePaiement = 0 Then CBX_PAYMENT_MODE.SelectedValue = Requisition.IDModePaiement
        If Not Requisition.IDDelaisPaiement = 0 Then CBX_PAYMENT_DELAY.SelectedValue = Requisition.IDDelaisPaiement
        If Not Requisition.IDTVA = 0 Then CBX_VAT.SelectedValue = Requisition.IDTVA
        If Not Requisition.InfosStatut.IDStatut = 0 Then
            TBX_STATUS.Text = ressource.GetString(ComboSpreadStatus.SearchValue(Requisition.InfosStatut.IDStatut))
        End If
        CHB_WAITINGVALIDATION.Checked = Requisition.InfosStatut.IDStatut >= TalvoVia.Statut.Requisition.EnAttenteDeValidation
        CHB_VALIDATED.Checked = Requisition.InfosStatut.IDStatut >= TalvoVia.Statut.Requisition.Validée
        updateCbxCurrency()

        ' Les lignes en dernier, après l'en-tête et les combos. Au rechargement, les feuilles
        ' ajoutées après les deux premières (kits) sont retirées de la dernière à la troisième.
        FPS_REQUISITION_Sheet1.RowCount = 0
        For i As Integer = FPS_REQUISITION.Sheets.Count - 1 To 2 Step -1
            FPS_REQUISITION.Sheets.RemoveAt(i)
        Next
        AfficheLignes(False, 0, Nothing)
        CalculMontantTotalHT()
    End Sub

    Private Sub InitSafetyCaf()
        ' Sans client, les infos de conversion gardent leur client précédent.
        If Requisition.IDClient <> 0 Then
            m_InfosTauxConversion.SetIdClient(Requisition.IDClient)
        End If
    End Sub

    Private Function GetRessourceCasParticulierFromType(ByVal type As CLigneCmdClient.TypeCasParticulier) As String
        Select Case type
            Case CLigneCmdClient.TypeCasParticulier.ALTERNATE
                Return Module1.GetLocalStr("Status_ALTERNATE")
            Case Else
                ' En version release, un type inattendu rend Nothing.
                Debug.Assert(False)
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' La ligne de grille idxGrid ne désigne plus de ligne de réquisition (sa ligne est reprise par
    ''' la ligne principale) : elle sera retirée de la grille seulement, comme dans TransformSplitToMain.
    ''' </summary>
    Private Sub InitLigneReq(ByVal idxGrid As Integer, ByRef SheetView As SheetView)
        SheetView.Cells(idxGrid, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value = -1
    End Sub

#End Region

#Region "Boutons"

    ''' <summary>
    ''' La consolidation lit la réquisition en base : seulement sur une réquisition enregistrée et
    ''' sans changement en attente, hors consultation.
    ''' </summary>
    Private Sub UpdateConsolidation()
        BTN_CONSOLIDATE.Enabled = (Requisition.IDCmdClient <> 0 AndAlso Not Changement AndAlso ModeOuverture <> SPM_Core.Module1.ModeOuverture.Consultation)
    End Sub

    ''' <summary>
    ''' Le bon de livraison se crée depuis la réquisition enregistrée (CreateDNFromRequisition).
    ''' </summary>
    Private Sub UpdateBtnCreateDelivery()
        BTN_NEW_DELIVERY.Enabled = (Requisition.IDCmdClient <> 0 AndAlso Not Changement AndAlso ModeOuverture <> SPM_Core.Module1.ModeOuverture.Consultation)
    End Sub

#End Region

#Region "Enregistrement"

    ''' <summary>
    ''' Enregistre la réquisition et ses lignes. Avec EnregistrementProvisoire, la fenêtre reste
    ''' ouverte et se recharge depuis le serveur.
    ''' </summary>
    ''' <returns>True si pas d'erreur False sinon</returns>
    Private Function EnregistreRequisition(ByVal EnregistrementProvisoire As Boolean) As Boolean
        Dim Sauvegarde As Boolean = True
        ChargementEnCours = True
        CLastDocumentsManager.getInstance.addDocuments(Requisition.Numero, TypeDocument.REQUISITION)

        If EnregistrementProvisoire AndAlso FPS_REQUISITION_Sheet2.RowCount = 0 AndAlso RefreshComment Then
            ' Une feuille de commentaires vide est remplie avant l'enregistrement.
            AfficheCommentaires(False)
        End If

        If VerifChampsObligatoires() AndAlso validConsigne() Then
            DebutAttente()
            MiseAJourClasseRequisition()
            ' Copie, index et états pris avant RetireElementsInchanges, pour tout remettre si
            ' l'enregistrement échoue.
            RequisitionSave = CopyObject(Requisition)
            SaveIndex()
            SaveEtats()
            RetireElementsInchanges()

            If EnregistreCommande() Then
                ModeOuverture = SPM_Core.Module1.ModeOuverture.Modification
                If EnregistrementProvisoire Then
                    ReinitBooleensChangement()
                    ReinitEtats()
                    ReinitEtatsOnglets()
                    GetGeneralInfos()
                    AfficheGeneralInfos()
                    InitModeOuverture()
                    RefreshComment = True
                End If
            Else
                Requisition = RequisitionSave
                ' MiseAJourClasseRequisition n'a gardé que les changements des consignes.
                Requisition.ConsigneExp = m_dtsConsigneBak
                RestaurationEtats()
                RestaurationIndex()
                Sauvegarde = False
            End If
            FinAttente(False)
        Else
            Sauvegarde = False
        End If

        ChargementEnCours = False
        If Sauvegarde Then SetChangement(False)
        Return Sauvegarde
    End Function

    ''' <summary>
    ''' Envoi au serveur (SaveNew ou SaveModified). Le dernier élément du retour est celui de
    ''' l'en-tête ; un IDCmdClient à 0 veut dire un numéro de document déjà pris ; un IDSessionErr
    ''' non nul désigne la session des erreurs des lignes.
    ''' </summary>
    Private Function EnregistreCommande() As Boolean
        Dim retours() As CRequisition.SErreur
        Dim IDStatut As Integer
        Try
            If Requisition.IDCmdClient = 0 Then
                retours = webRequisition.SaveNew(Requisition, Requisition.IDNumDoc, IDStatut, User.IDUser)
            Else
                retours = webRequisition.SaveModified(Requisition, Requisition.IDNumDoc, IDStatut, User.IDUser)
            End If
        Catch ex As Exception
            Dim FRM As New FRM_Erreur(ressource.GetString("Error_SavingRequisition"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
            FRM.ShowDialog()
            FRM.Dispose()
            Return False
        End Try

        Dim entete As CRequisition.SErreur = retours(retours.GetUpperBound(0))
        If entete.IDCmdClient = 0 Then
            Dim FRM4 As New FRM_InfoErreur(ressource.GetString("Title_Requisition"), ressource.GetString("Error_NumDocUsed"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.Requisition, False)
            FRM4.ShowDialog()
            FRM4.Dispose()
            Return False
        End If
        Requisition.IDCmdClient = entete.IDCmdClient
        Requisition.InfosStatut.IDStatut = IDStatut

        For Each retour As CRequisition.SErreur In retours
            If retour.IDSessionErr <> 0 Then
                Dim info As New FRM_InfoErreur(ressource.GetString("Title_Requisition"), ressource.GetString("Error_SavingRequisition"), Math.Abs(retour.IDSessionErr), FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.RequisitionLigne, True)
                info.ShowDialog()
                info.Dispose()
            End If
        Next
        Return True
    End Function

#End Region

End Class
