Imports SPM.TalvoVia
Imports SPM.SPM_Core.Module1
Imports SPM_Core.Module1
Imports DRADEREX_Library
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.CalcEngine
Imports SPM.TalvoVia.Module1
Imports SPM.SPM_Core


Partial Public Class CTabPO
    Inherits System.Windows.Forms.UserControl

    '***************************************************************************************************
    '* VARIABLES GLOBALES
    '***************************************************************************************************

    'Contient l'état de chaque Produit (Inchangé, Modifié ou Supprimé)
    'Commun aux trois onglets (PO, Contact et Compescation)

    'Contient l'état de chaque Contact Suppleant (PO, Contact et Compescation)
    'Contient l'état de chaque commentaire, classé par Ligne
    'Contient les index des lignes du spread

#Region "Declaration Delegates et evenements"
    Public Delegate Sub CellChangedEventHandler(ByVal indexSheetView As Integer, ByVal IDFournisseur As Integer, ByVal indexLignePO As Integer, ByVal rangLigneSplit As Integer, ByVal colonne As Integer, ByVal nouvelleValeur As Object, ByVal Characteristic As Boolean)
    Public Delegate Sub IndexLigneSpreadChangedEventHandler(ByVal indexLigneSpread As Integer, ByVal NbLignes As Integer)
    Public Delegate Sub EditEventHandler(ByVal IDFournisseur As Integer)

    Public Delegate Sub CertificationsChangedEventHandler(ByVal IDFournisseur As Integer, ByVal indexLignePO As Integer, ByVal rangLigneSplit As Integer)
    Public Delegate Sub FraisChangedEventHandler(ByVal IDFournisseur As Integer, ByVal indexLignePO As Integer, ByVal rangLigneSplit As Integer)

    Public Delegate Sub FermerFRMPOInfosEventHandler(ByVal IDPNSupprime As Integer)
#End Region

    '********************************************************************************************
    '* Rend tous les BooleenChangement → False
    '********************************************************************************************
    Private Sub ReinitBooleensChangement()

        ' Goes through SetChangement so the RF, reminder and send buttons are refreshed too;
        ' assigning Changement directly would leave them stale.
        SetChangement(False)
        ChangementCoordLiv = False
        ChangementCoordFact = False
        ChangementContact = False
        ChangementPO = False
        ChangementCommentaires = False

    End Sub

    '********************************************************************************************
    '* Rend tous les Onglets non actifs
    '********************************************************************************************
    Private Sub ReinitEtatsOnglets()

        TABCONTACTDejaActive = False
        TABDELIVERYDejaActive = False
        TABINVOICINGDejaActive = False

    End Sub

    '********************************************************************************************
    '* Rend tous les Etats → Inchange
    '********************************************************************************************
    Private Sub ReinitEtats()
        Dim i, j, k As Integer
        Dim EtatsComm() As Etat

        ' Line states are dropped rather than set to Inchange; they are rebuilt when the lines are
        ' next loaded.
        EtatsLignes = Nothing

        ' Contact states are rebuilt only if they were already allocated, resized without Preserve
        ' to the PO's current contact count.
        If (Not EtatsContacts Is Nothing) Then
            ReDim EtatsContacts(PO.Contact.GetUpperBound(0))

            For i = 0 To PO.Contact.GetUpperBound(0)
                EtatsContacts(i) = Etat.Inchange
            Next i
        End If

        '**********************************************
        If (Not EtatsCommentaires Is Nothing) Then
            ReDim Preserve EtatsCommentaires(PO.Lignes.GetUpperBound(0))

            For i = 0 To PO.Lignes.GetUpperBound(0)
                If (Not EtatsCommentaires(i) Is Nothing) Then
                    ReDim EtatsComm(PO.Lignes(i).Commentaires.GetUpperBound(0))
                    EtatsCommentaires(i) = EtatsComm

                    For k = 0 To PO.Lignes(i).Commentaires.GetUpperBound(0)
                        EtatsCommentaires(i)(k) = Etat.Inchange
                    Next k

                End If
            Next i

        End If

    End Sub

    '********************************************************************************************
    '* Sauvegarde les index d'une page du spread considéré
    '********************************************************************************************
    Private Sub SaveIndex()
        Dim i, k, NB, IndexCom As Integer

        '--- ON SAUVEGARDE LES INDEX DE LIGNE ---
        ReDim IndexLigne(0 To FPS_PO_Sheet1.RowCount - 1)
        ' Keeps each row's index column so RestaurationIndex can write it back row by row.
        For i = 0 To FPS_PO_Sheet1.RowCount - 1
            IndexLigne(i) = FPS_PO_Sheet1.Cells(i, SAVE_FPS_COL_PO_PN_INDEX).Value
        Next i

        '--- ON SAUVEGARDE LES INDEX DE CONTACT ---
        ReDim IndexContact(0 To FPS_CONTACT_Sheet1.RowCount - 1)
        For i = 0 To FPS_CONTACT_Sheet1.RowCount - 1
            IndexContact(i) = FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_PO_CONTACT_INDEX).Value
        Next i

        '--- ON SAUVEGARDE LES INDEX DE COMMENTAIRE ---
        NB = -1
        IndexCom = -1
        For i = 0 To FPS_PO_Sheet2.RowCount - 1
            If (Not FPS_PO_Sheet2.Cells(i, Constantes.FPS_COL_PO_COMMENT_INDEXLIGNE).Text = "") Then
                NB = NB + 1
                ' Preserve keeps the comment arrays of earlier lines; the new slot stays Nothing
                ' until its first comment row.
                ReDim Preserve IndexCommentaires(0 To NB)
            Else
                IndexCom = IndexCom + 1
                ' The sheet must start with a header row, otherwise NB is still -1 here and the
                ' index is out of range.
                ReDim Preserve IndexCommentaires(NB)(0 To IndexCom)
                IndexCommentaires(NB)(IndexCom) = CType(FPS_PO_Sheet2.Cells(i, Constantes.FPS_COL_PO_COMMENT_INDEXCOM).Value, Integer)
            End If
        Next i

    End Sub

    '********************************************************************************************
    '* Sauvegarde les Etats d'une page du spread considéré
    '********************************************************************************************
    Private Sub SaveEtats()

        If (Not EtatsLignes Is Nothing) Then EtatsLignesSave = CType(EtatsLignes.Clone, Etat())

        If (Not EtatsContacts Is Nothing) Then
            EtatsContactsSave = CType(EtatsContacts.Clone, Etat())
        End If

        If (Not EtatsCommentaires Is Nothing) Then
            ' Both the outer array and the inner per-line arrays are copied, so later edits to
            ' EtatsCommentaires(i)(k) do not show in the saved copy.
            EtatsCommentairesSave = CopieEtatsCommentaires(EtatsCommentaires)
        End If

    End Sub

    '********************************************************************************************
    '* Restauration des etats de ligne et de Contact
    '********************************************************************************************
    Private Sub RestaurationEtats()

        If (Not EtatsLignesSave Is Nothing) Then EtatsLignes = CType(EtatsLignesSave.Clone, Etat())

        If (Not EtatsContactsSave Is Nothing) Then
            EtatsContacts = CType(EtatsContactsSave.Clone, Etat())
        End If

        If (Not EtatsCommentairesSave Is Nothing) Then
            EtatsCommentaires = CopieEtatsCommentaires(EtatsCommentairesSave)
        End If

    End Sub

    '********************************************************************************************
    '* Restauration des index de ligne et de contact
    '********************************************************************************************
    Private Sub RestaurationIndex()
        Dim i, NB, IndexCom As Integer

        '--- ON RESTAURE LES INDEX DE LIGNE ---
        For i = 0 To FPS_PO_Sheet1.RowCount - 1
            FPS_PO_Sheet1.Cells(i, SAVE_FPS_COL_PO_PN_INDEX).Value = IndexLigne(i)
        Next i

        '--- ON RESTAURE LES INDEX DE CONTACT ---
        For i = 0 To FPS_CONTACT_Sheet1.RowCount - 1
            FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_PO_CONTACT_INDEX).Value = IndexContact(i)
        Next i

        '--- ON RESTAURE LES INDEX DE COMMENTAIRE ---
        NB = -1
        IndexCom = -1
        For i = 0 To FPS_PO_Sheet2.RowCount - 1
            If (Not FPS_PO_Sheet2.Cells(i, Constantes.FPS_COL_PO_COMMENT_INDEXLIGNE).Text = "") Then
                NB = NB + 1
            Else
                IndexCom = IndexCom + 1
                FPS_PO_Sheet2.Cells(i, Constantes.FPS_COL_PO_COMMENT_INDEXCOM).Value = CType(IndexCommentaires(NB)(IndexCom), Integer)
            End If
        Next i

    End Sub


#Region "Proprietes"
    '-------------------------------------------------------------------
    '- PROPRIETE: cette variable correspond au mode du formulaire -
    '-------------------------------------------------------------------
    Public Property Mode() As Integer
        Set(ByVal value As Integer)
            ModeOuverture = CType(value, SPM_Core.Module1.ModeOuverture)
        End Set
        Get
            Return CType(ModeOuverture, Integer)
        End Get
    End Property
    '-------------------------------------------------------------------
    '- PROPRIETE: cette variable correspond à la PO -
    '-------------------------------------------------------------------
    Public Property GetSetPO() As TalvoVia.CPO
        Set(ByVal value As TalvoVia.CPO)
            'ON REMPLIT ETAT DES CONTACTS SI ON AJOUTE DES AMBASSADEURS
            If (Not value.Contact Is Nothing) Then
                ' Every incoming contact is marked Change so it is written on the next save. If
                ' value.Contact is Nothing, the previous states are kept.
                ReDim EtatsContacts(value.Contact.GetUpperBound(0))
                Dim k As Integer
                For k = 0 To value.Contact.GetUpperBound(0)
                    EtatsContacts(k) = Etat.Change
                Next
            End If
            'FIN ON REMPLIT ETAT DES CONTACTS SI ON AJOUTE DES AMBASSADEURS

            PO = value
        End Set
        Get
            Return PO
        End Get
    End Property
    '-------------------------------------------------------------------
    '- PROPRIETE: cette variable correspond au changement de la PO -
    '-------------------------------------------------------------------
    Public Property GetSetChangementPO() As Boolean
        Set(ByVal value As Boolean)
            ' Sets Changement directly, bypassing SetChangement, so the RF, reminder and send
            ' buttons are not refreshed here.
            ChangementPO = value
            Changement = value
        End Set
        Get
            Return ChangementPO
        End Get
    End Property
    '-------------------------------------------------------------------
    '- WRITEONLY: cette variable correspond à l'id de la PO -
    '-------------------------------------------------------------------
    Public WriteOnly Property SetIDPO() As Integer
        Set(ByVal value As Integer)
            PO.IDPO = value
        End Set
    End Property
    '-------------------------------------------------------------------
    '- GET ONLY: cette variable retourne si il y a un changement -
    '-------------------------------------------------------------------
    Public ReadOnly Property GetChangement() As Integer
        Get
            ' CInt of a Boolean in VB gives -1 for True and 0 for False, not 1.
            Return CInt(Changement)
        End Get
    End Property
    '-------------------------------------------------------------------
    '- PROPRIÉTÉ: cette variable définit si il faut rafraichir les données -
    '-------------------------------------------------------------------
    Public Property GetSetRefreshNeeded() As Boolean
        Set(ByVal value As Boolean)
            'Reinit
            RefreshNeeded = value
            ' Clearing the "already active" flags makes each tab count as never opened again.
            ' Setting False restores nothing.
            If RefreshNeeded = True Then
                ReinitEtatsOnglets()
                RefreshComment = True
            End If
        End Set
        Get
            Return RefreshNeeded
        End Get
    End Property
    '-------------------------------------------------------------------
    '- PROPRIETE: cette variable correspond à la fenêtre parente -
    '-------------------------------------------------------------------
    Public Property FenetreParent() As Windows.Forms.Form
        Set(ByVal value As Windows.Forms.Form)
            ' Throws InvalidCastException if the form is not an FRM_PO; Nothing is accepted.
            FenParent = CType(value, FRM_PO)
        End Set
        Get
            Return FenParent
        End Get
    End Property

    '--------------------------------------------------------------------
    '- WRITEONLY: cette variable correspond à si le chargement est en cours -
    WriteOnly Property SetChargementEnCours() As Object
        Set(ByVal Value As Object)
            ' A Nothing value converts to False.
            ChargementEnCours = CType(Value, Boolean)
        End Set
    End Property
    '--------------------------------------------------------------------
    '- WRITEONLY: Cette variable correspond a si le RF est inter-site ou non -
    WriteOnly Property SetInterSite() As Object
        Set(ByVal Value As Object)
            InterSite = CType(Value, Boolean)
        End Set
    End Property
#End Region

#Region "Menu contextuel Spread PO"
    Public Sub modify()

        ' The mode must be set before InitMenus and InitModeOuverture, which both depend on it.
        ModeOuverture = SPM_Core.Module1.ModeOuverture.Modification
        Call InitMenus()
        Call InitModeOuverture()

    End Sub

#End Region

    Public Sub RefreshDoc()
        ' A document opened for consultation is never reloaded.
        If ModeOuverture = SPM_Core.Module1.ModeOuverture.Consultation Then
            Return
        End If

        ' Cancel keeps the unsaved edits and skips the reload.
        If Changement Then
            If MsgBox("Message_NoSavedDocument", "Title_Warning", Windows.Forms.MessageBoxButtons.OKCancel, Windows.Forms.MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        ' The loading flag keeps handlers such as CHB_CLOSEDATE_CheckedChanged from marking the PO
        ' dirty while controls are refilled.
        ChargementEnCours = True
        GetGeneralInfos()
        AfficheGeneralInfos(False)
        InitModeOuverture()
        ' Cleared after display so any flag raised while filling the controls is discarded.
        SetChangement(False)
        ChargementEnCours = False
    End Sub

    '-----------------------------------------------------------------------------------
    '- Evénement click du menu CTXMNU_PO_PNCOPY - [Copy]
    '- Permet de copier la reférence produit des lignes selectioné
    '-----------------------------------------------------------------------------------
    Private Sub CTXMNU_PO_PNCOPY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i, j As Integer
        Dim re As String = ""
        Dim isGroup As Boolean
        Dim PN As String
        For i = 0 To FPS_PO.ActiveSheet.GetSelections.Length - 1
            With FPS_PO.ActiveSheet.GetSelection(i)
                For j = .Row To .Row + .RowCount - 1
                    isGroup = LigneGroupe(j, FPS_PO.ActiveSheet)
                    ' Group rows and plain rows are copied; split rows under a group are skipped
                    ' so each part number appears once.
                    If isGroup OrElse (Not isGroup And Not LigneSplit(j, FPS_PO.ActiveSheet)) Then
                        PN = FPS_PO.ActiveSheet.Cells(j, SAVE_FPS_COL_PO_PN_PN).Value
                        PN = PN.TrimStart(" ")
                        ' Part numbers are joined with CRLF, one per line.
                        If re <> "" Then re += Chr(13) & Chr(10)
                        re += PN
                    End If
                Next
            End With
        Next
        If re <> "" Then
            ' True keeps the text on the clipboard after the application exits.
            Clipboard.SetDataObject(re, True)
        End If
    End Sub

    Private Sub UpdateBtnCreateRF_and_Reminder()
        ' Creating an RF needs no unsaved changes, a visible button and a Meeting or
        ' PartialMeeting status.
        If Changement = False AndAlso BTN_NEW_RF.Visible = True AndAlso (PO.InfosStatut.IDStatut = eStatutPO.Meeting Or PO.InfosStatut.IDStatut = eStatutPO.PartialMeeting) Then
            BTN_NEW_RF.Enabled = True
        Else
            BTN_NEW_RF.Enabled = False
        End If

        ' The reminder button also needs the view right on reminders; a hidden button always stays
        ' disabled.
        If Changement = False AndAlso BTN_REMINDER.Visible AndAlso GetUserRights(eCategories.Category_PO, eRights.Right_Reminder).R_View Then
            BTN_REMINDER.Enabled = True
        Else
            BTN_REMINDER.Enabled = False
        End If
    End Sub
    '-----------------------------------------------------------------------------------
    '- Mutateur
    '- Permet de savoir si il y a eu un changement ou non dans l'affichage 
    '-----------------------------------------------------------------------------------
    Private Sub SetChangement(ByVal flagChangement As Boolean)
        ' Single point that keeps the dirty flag and the dependent buttons in step.
        Changement = flagChangement
        UpdateBtnCreateRF_and_Reminder()
        UpdateBtnSendPO()
    End Sub
    '-----------------------------------------------------------------------------------
    '- Evénement click du Boutton BTN_RF - [Créer un RF]
    '- Permet d'ouvrir la fenetre de la réception avec le meme numero de PO 
    '-----------------------------------------------------------------------------------
    Private Sub BTN_RF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_NEW_RF.Click
        Dim frm As New FRM_RECEIPT
        frm.Mode = SPM_Core.Module1.ModeOuverture.Creation
        frm.IDReception = 0
        ' Parent must be a Form here and an FRM_PO below, otherwise the casts throw.
        frm.MdiParent = CType(Parent, System.Windows.Forms.Form).MdiParent
        frm.FenetreParent = CType(Parent, System.Windows.Forms.Form)

        ' The RF is filled from the PO only after the receipt form opened.
        If frm.open Then
            CType(Parent, FRM_PO).AddChildrenForm(frm)
            frm.CreateRF_FromPO(PO.Numero, PO.IDPO)
        End If
    End Sub

    '-----------------------------------------------------------------------------------
    '- Evénement click du Boutton BTN_SAVE - [Enregistre la PO]
    '- Renvoi A: sub EnregistrePO()
    '-----------------------------------------------------------------------------------
    Public Sub Save()
        ' Without unsaved changes nothing is asked or saved.
        If changement = True Then
            If System.Windows.Forms.MessageBox.Show(ressource.GetString("Question_Save"), ressource.GetString("Title_PO"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                EnregistrePO(True)
                ' Quantities are checked only after the save.
                checkQtys()
            End If
        End If
    End Sub

    Private Sub BTN_SAVE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        save()
    End Sub

    Public Sub cancel()
        ' Relies on the status values being ordered; any status before Sent returns without a
        ' message.
        If (Me.PO.InfosStatut.IDStatut < eStatutPO.Sent) Then Exit Sub

        ' Inter-site orders cannot be cancelled from here.
        If (Me.PO.m_intersite) Then
            System.Windows.Forms.MessageBox.Show(GetLocalStr("PO_CancelImpossible"), "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        If (System.Windows.Forms.MessageBox.Show(ressource.GetString("Question_CancelPO"), ressource.GetString("Title_PO"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
            ' The status is only changed in memory; the cancellation is stored by the next save.
            ' The buttons are refreshed through SetChangement.
            PO.InfosStatut.IDStatut = eStatutPO.Canceled
            UpdateTBXStatut()
            ChangementPO = True
            SetChangement(True)
        End If

    End Sub

    Private Sub CTXMNU_PO_VIEW_Requisition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim numDoc As String
        Dim idReq As Integer

        numDoc = FPS_PO.ActiveSheet.Cells(FPS_PO.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_PO_PN_REQNUMBER).Value
        idReq = webRequisition.getIdByNumdoc(numDoc)

        ' An id of 0 or less means no requisition was found and nothing opens.
        If idReq > 0 Then
            Dim frm As New FRM_REQUISITION
            frm.IDRequisition = idReq
            frm.MdiParent = CType(Parent, System.Windows.Forms.Form).MdiParent
            frm.open()
        End If
    End Sub

    '-----------------------------------------------------------------------------------
    '- Evénement click du Boutton BTN_CLOSEDATE - [Permet de cocher une date à cloturer avant une date]
    '- Renvoi A: sub SetChangement()
    '-----------------------------------------------------------------------------------
    Private Sub CHB_CLOSEDATE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Ignored while loading so setting the box from the PO does not count as a user change.
        If ChargementEnCours Then Exit Sub
        ' Checking starts the picker at the current time.
        If CHB_CLOSEDATE.Checked = True Then
            DTP_TOCLOSEBEFORE.Value = Now
            DTP_TOCLOSEBEFORE.Visible = True
            DTP_TOCLOSEBEFORE.Enabled = True
        Else
            DTP_TOCLOSEBEFORE.Visible = False
            DTP_TOCLOSEBEFORE.Enabled = False
        End If
        ' Written in both branches, so unchecking still stores the hidden picker's value.
        PO.DateACloturerAvant = DTP_TOCLOSEBEFORE.Value
        ChangementPO = True
        SetChangement(True)
    End Sub

    '-----------------------------------------------------------------------------------
    '- Evénement click du Boutton BTN_REMINDER - Ouvre la fenetre des reminders.
    '-----------------------------------------------------------------------------------
    Private Sub BTN_REMINDER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New FRM_REMINDER
        frm.initByPO(Me.PO.IDPO, Me.PO.Numero)
        frm.MdiParent = m_MDI
        frm.Show()
    End Sub

    ''' <summary>
    ''' Returns spread row indexes to change: a group row is replaced by the split rows that follow
    ''' it, up to the first non-split row; the group row itself is not returned. A row selected
    ''' twice, or selected with its group, appears twice.
    ''' </summary>
    Private Function getIndexSpreadFromSelection() As List(Of Integer)
        Dim selindex As Integer
        Dim j As Integer
        Dim isGroup As Boolean
        Dim re As New List(Of Integer)
        Dim realIdxBegin As Integer 'Index reel de la ligne Groupée  (SAVE_FPS_COL_PO_PN_INDEX)
        Dim k As Integer
        For selindex = 0 To FPS_PO.ActiveSheet.GetSelections.Length - 1
            With FPS_PO.ActiveSheet.GetSelection(selindex)
                For j = .Row To .Row + .RowCount - 1
                    isGroup = LigneGroupe(j, FPS_PO.ActiveSheet)
                    If (isGroup) Then 'si c'est une ligne groupee
                        'Recuperation du vrai index
                        realIdxBegin = FPS_PO.ActiveSheet.Cells(j, SAVE_FPS_COL_PO_PN_INDEX).Value
                        For k = j + 1 To FPS_PO.ActiveSheet.RowCount - 1
                            If (Not LigneSplit(k, FPS_PO.ActiveSheet)) Then
                                Exit For
                            End If
                            re.Add(k)
                        Next
                    Else
                        re.Add(j)
                    End If
                Next
            End With
        Next
        Return re
    End Function


    Private Sub ctx_changeDeliveryDate_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim changeForm As New frm_newCalendar()
        Dim indexToChange As List(Of Integer) = getIndexSpreadFromSelection()
        ' Nothing selected, nothing to do.
        If indexToChange.Count <= 0 Then Exit Sub 'Aucun element sélection on s'en va

        Dim d As Date = PO.DateACloturerAvant


        ' An unset date equals the Date default, so the dialog starts at today instead.
        If d = Nothing Then
            changeForm.setDate(Date.Now)
        Else
            changeForm.setDate(d)
        End If
        If changeForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim i As Integer
            For Each i In indexToChange
                ' Only the spread cells are written here.
                FPS_PO.ActiveSheet.Cells(i, SAVE_FPS_COL_PO_PN_LEADTIMEDATE).Value = changeForm.getDate()
            Next
        Else
            Exit Sub
        End If
    End Sub

    Private Sub ctx_changeCurrency_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Always works on Sheet1's active row, whatever sheet is active in the spread.
        Dim indexPO As Integer = FPS_PO_Sheet1.Cells(FPS_PO_Sheet1.ActiveRowIndex, SAVE_FPS_COL_PO_PN_INDEX).Value
        Dim idc As Integer = FPS_PO_Sheet1.Cells(FPS_PO_Sheet1.ActiveRowIndex, SAVE_FPS_COL_PO_PN_IDCURRENCY).Value
        Dim popination As New frm_changeCurrency(idc)
        If popination.ShowDialog() = DialogResult.OK Then
            ' Id and label columns are written together so the displayed currency matches the
            ' stored id.
            FPS_PO_Sheet1.Cells(FPS_PO_Sheet1.ActiveRowIndex, SAVE_FPS_COL_PO_PN_IDCURRENCY).Value = popination.getID()
            FPS_PO_Sheet1.Cells(FPS_PO_Sheet1.ActiveRowIndex, SAVE_FPS_COL_PO_PN_CURRENCY).Value = DonneesStandard.getLibelleFromId(CDonneeStandard.eTypeDonneeStandard.Devise, popination.getID())
        End If

    End Sub

    ''' <summary>
    ''' Builds the controls and the empty record the window works on.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        PO = New TalvoVia.CPO
    End Sub


    ''' <summary>
    ''' Fields, colour and context menus of the window in its opening mode.
    ''' </summary>
    Private Sub InitModeOuverture()
        AppliqueModeOuverture(Me, ModeOuverture)
        AppliqueModeLignes(FPS_PO_Sheet1, ModeOuverture, eCategories.Category_PO)
    End Sub


    ''' <summary>
    ''' The context menus as the user's rights on this kind of document allow.
    ''' </summary>
    Private Sub InitMenus()
        AppliqueDroitsMenus(Me, eCategories.Category_PO)
    End Sub


    ''' <summary>
    ''' Prepares the tab when it is shown (also called directly by CTabGlobalPO for the tab it has
    ''' just filled): the opening mode from the user's rights on POs, the mandatory fields, the
    ''' menus, the grid layout and combo columns, then the edit access.
    ''' </summary>
    Public Sub CTabPO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DebutAttente()
        ChargementEnCours = True

        InitStyle(Me)
        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.Creation AndAlso DroitsUtilisateur IsNot Nothing Then
            For Each row As DataRow In DroitsUtilisateur.Tables("CATEGORIES").Rows
                If CStr(row.Item("LIBELLE")) = "Category_PO" Then
                    If CBool(row.Item("MODIFIER")) Then
                        ModeOuverture = SPM_Core.Module1.ModeOuverture.Modification
                    Else
                        ModeOuverture = SPM_Core.Module1.ModeOuverture.Consultation
                    End If
                End If
            Next
        End If

        InitChampsObligatoires()
        InitMenuExtender(MenuExtender1)
        InitCombos()
        MiseEnFormeSpread()
        InitComboSpread(FPS_PO_Sheet1)
        If PO.IDPO <> 0 Then
            GetGeneralInfos()
            AfficheGeneralInfos(False)
        ElseIf ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation Then
            DTP_DATE.Value = Now
            TBX_USER.Text = User.Prenom & " " & User.Nom
            PO.InfosStatut.IDStatut = TalvoVia.Statut.PO.EnCours
            InitDocNumber()
        End If
        InitMenus()
        InitModeOuverture()

        ChargementEnCours = False
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' The header lists (sites of the user and of this PO, priorities, currencies with the default
    ''' one, payment delays and modes and VAT with an empty first entry) and the status labels.
    ''' </summary>
    Private Sub InitCombos()
        Try
            CBX_SITE.DisplayMember = "NOM"
            CBX_SITE.ValueMember = "IDTIERS"
            CBX_SITE.DataSource = webPO.getListeSites(User.IDUser, PO.IDPO).Tables(0)
            Dim ds As DataSet = DonneesStandard.getListeSimple(RSCache.TypeListeSimple.PRIORITE)
            CBX_PRIORITYLEVEL.DisplayMember = ds.Tables(0).Columns(1).ColumnName
            CBX_PRIORITYLEVEL.ValueMember = ds.Tables(0).Columns(0).ColumnName
            CBX_PRIORITYLEVEL.DataSource = ds.Tables(0)
            ds = DonneesStandard.getListeCacheSimple(RSCache.TypeCacheSimple.Devise)
            CBX_CURRENCY.DisplayMember = ds.Tables(0).Columns(1).ColumnName
            CBX_CURRENCY.ValueMember = ds.Tables(0).Columns(0).ColumnName
            CBX_CURRENCY.DataSource = ds.Tables(0)
            CBX_CURRENCY.SelectedValue = GetIDDeviseDefaut()
            For Each cbx As KeyValuePair(Of ComboBox, RSCache.TypeListeSimple) In {New KeyValuePair(Of ComboBox, RSCache.TypeListeSimple)(CBX_PAYMENT_DELAY, RSCache.TypeListeSimple.DELAIS_DE_PAIEMENT), _
                    New KeyValuePair(Of ComboBox, RSCache.TypeListeSimple)(CBX_PAYMENT_MODE, RSCache.TypeListeSimple.MODE_DE_PAIEMENT), _
                    New KeyValuePair(Of ComboBox, RSCache.TypeListeSimple)(CBX_VAT, RSCache.TypeListeSimple.Tva)}
                cbx.Key.DisplayMember = "Libelle"
                cbx.Key.ValueMember = "ID"
                cbx.Key.DataSource = FillStructureCombo("ID", "LIBELLE", DonneesStandard.getListeSimple(cbx.Value).Tables(0))
            Next
            ComboSpreadStatus = New CSpreadCombo(DonneesStandard.getListeStatus(RSCache.TypeStatut.PO), -1)
        Catch ex As System.Web.Services.Protocols.SoapException
            Dim ErrorForm As New FRM_Erreur(ressource.GetString("Error_GettingPOInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PO"), FRM_Erreur.MessageErreurIcone.Error)
            ErrorForm.ShowDialog()
            ErrorForm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Gives a new PO the next number of the PO format of the chosen site, as FRM_RFQ does; the
    ''' save writes its NUMDOC row with that format.
    ''' </summary>
    Private Sub InitDocNumber()
        Dim DT As DataTable = webDocType.getFormatSubTypeDoc("ORD", "BD_PO", CBX_SITE.SelectedValue).Tables(0)
        If DT.Rows.Count = 0 Then Exit Sub
        PO.IDFormat = CInt(DT.Rows(0)("IDFORMAT"))
        PO.Numero = webDocType.getNextDocNumber(PO.IDFormat, False)
        TBX_NUMBER.Text = PO.Numero
    End Sub

    ''' <summary>
    ''' Shows the translated label of the PO's current status.
    ''' </summary>
    Private Sub UpdateTBXStatut()
        If PO.InfosStatut.IDStatut = 0 OrElse ComboSpreadStatus Is Nothing Then
            TBX_STATUS.Text = ""
        Else
            TBX_STATUS.Text = ressource.GetString(ComboSpreadStatus.SearchValue(PO.InfosStatut.IDStatut))
        End If
    End Sub

    ''' <summary>
    ''' The two validation boxes follow the PO status (TalvoVia.Statut.PO): waiting for
    ''' validation from that status on, validated from Validée on. Only the next step can be
    ''' ticked or unticked; loading flags keep the change handlers quiet.
    ''' </summary>
    Private Sub MiseAJourStatus()
        Dim s As Integer = PO.InfosStatut.IDStatut
        Dim Chargement As Boolean = ChargementEnCours
        ChargementEnCours = True
        Try
            CHB_WAITINGVALIDATION.Checked = (s >= TalvoVia.Statut.PO.EnAttenteDeValidation)
            CHB_VALIDATED.Checked = (s >= TalvoVia.Statut.PO.Validée)
            CHB_WAITINGVALIDATION.Enabled = (s <= TalvoVia.Statut.PO.EnAttenteDeValidation) AndAlso ModeOuverture <> SPM_Core.Module1.ModeOuverture.Consultation
            CHB_VALIDATED.Enabled = (s = TalvoVia.Statut.PO.EnAttenteDeValidation OrElse s = TalvoVia.Statut.PO.Validée) AndAlso ModeOuverture <> SPM_Core.Module1.ModeOuverture.Consultation
        Finally
            ChargementEnCours = Chargement
        End Try
    End Sub
End Class
