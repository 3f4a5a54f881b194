#Region "Imports"

Imports SPM_DBUpdater
Imports System.Web.Services.Protocols
Imports SPM_Core

#End Region ' Imports

Partial Public Class FRM_REQUISITION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, I_Document_InfosAble

#Region "Attribut"

    'La requisition en cours dans cette fenetre
    'Enumeration indiquant si l'utilisateur peut apporter des modifs. Si controlonly, alors aucune modif possible.
    'Flag indiquant si un chargement (affichage des infos) est en cours
    'Flag indiquant si des changements sont en cours dans le document (save/cancel à prevoir)
    'Contient l'etat de chaque ligne de la requisition
    'Flag si l'onglet Forwardin agent a déjà été chargé
    'Flag si l'onglet DeliveryNote a déjà été chargé
    'Flag si l'onglet POGen a déjà été chargé

    'Flag si l'onglet invoice a deja été chargé

    'Contient les références aux fenetres enfants.

    'Flag indiquant si la derniere synchronisation a echoue
    Private m_SynchroEchec As Boolean

#End Region 'Attribut

#Region "Consolidate PO"

    Private Sub btnSaveConsolidate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_CONSOLIDATE.Click
        Dim frmselect As New FRM_SelectPOToComplete
        frmselect.SetIDReq = Requisition.IDCmdClient
        frmselect.SetIDSite = Requisition.IDSite
        frmselect.m_SiteReq = CBX_SITE.Text
        Try
            ' The references are fetched before the dialog opens. If that fails, the dialog is
            ' never shown.
            frmselect.SetRefReq = webRequisition.getReferences(Requisition.IDCmdClient)
        Catch ex As System.Exception
            Dim Ferreur As New FRM_Erreur(ressource.GetString("Error_GettingRequisitionRef"), ex.Message + System.Convert.ToChar(13) + ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
            Ferreur.ShowDialog()
            Ferreur.Dispose()
            frmselect.Dispose()
            Return
        End Try
        If frmselect.ShowDialog() = DialogResult.OK Then
            Dim retour As TalvoVia.CRequisition.SRetourToPO()
            retour = frmselect.GetRetour
            If retour IsNot Nothing Then
                Dim i As Integer
                Dim VarReq As FRM_REQUISITION
                Dim VarPO As FRM_PO
                For i = 0 To retour.GetUpperBound(0)
                    ' A zero id means there is no document of that kind to open.
                    If retour(i).IDRequisition <> 0 Then
                        VarReq = New FRM_REQUISITION
                        VarReq.Mode = SPM_Core.Module1.ModeOuverture.Modification
                        VarReq.IDRequisition = retour(i).IDRequisition
                        VarReq.SetInterSite = retour(i).InterSite
                        VarReq.MdiParent = Me.MdiParent
                        VarReq.open()
                    End If
                    If retour(i).IDPO <> 0 Then
                        VarPO = New FRM_PO(SPM_Core.Module1.ModeOuverture.Modification, retour(i).IDPO)
                        VarPO.MdiParent = Me.MdiParent
                        VarPO.open()
                    End If
                Next
                ' After the results are opened, the button is disabled, this requisition reloads
                ' and the MDI windows are cascaded.
                BTN_CONSOLIDATE.Enabled = False
                RefreshDoc()
                Me.MdiParent.LayoutMdi(MdiLayout.Cascade)
            Else
                ' If the dialog returns OK with no result, this handler is called again. That
                ' reopens the selection dialog and fetches the references anew. The recursion ends
                ' only when the dialog is not OK or a non-empty result comes back.
                btnSaveConsolidate_Click(sender, e)
            End If
        End If
        frmselect.Dispose()
    End Sub

    Private Sub RefreshDoc()
        ' ChargementEnCours stays True while the display is rebuilt, so the reload is not taken as
        ' an edit. SetChangement(False) runs before the flag is cleared.
        ChargementEnCours = True
        GetGeneralInfos()

        AfficheGeneralInfos()
        InitModeOuverture()
        SetChangement(False)
        ChargementEnCours = False
    End Sub

    Private Sub PCT_REFRESH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (Changement) Then
            If MsgBox("Message_NoSavedDocument", "Title_Warning", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.Cancel Then Exit Sub
        End If
        RefreshDoc()
    End Sub

#End Region 'Consolidate PO

#Region "ExchRateDate"

    ''' <summary>
    ''' idxSpread is the row in the spread and idxLigne the index in Requisition.Lignes. They can
    ''' differ because group rows have no requisition line.
    ''' </summary>
    Private Sub UpdateColonneFromDateTauxChange(ByVal idxSpread As Integer, ByVal idxLigne As Integer, ByVal DateTaux As Date)
        Requisition.Lignes(idxLigne).m_ExchangeRateDate = DateTaux
        EtatsLignes(idxLigne) = Module1.Etat.Change
        ' The recalculations write cells, so the loading flag is raised to keep those writes from
        ' counting as user edits. Changement is then set explicitly, and the total is computed
        ' last, after the line values.
        ChargementEnCours = True
        'Calcul du montant de frais
        CalculMontantFrais(idxLigne, idxSpread, FPS_REQUISITION.ActiveSheetIndex)
        'Calcul de la marge
        CalculMarge(idxSpread, FPS_REQUISITION.ActiveSheetIndex)
        'Calcul du prix en devise client
        CalculPrixDeviseClient(idxSpread, FPS_REQUISITION.ActiveSheetIndex)
        'Calcul du total HT
        CalculMontantTotalHT()
        Me.SetChangement(True)
        ChargementEnCours = False
    End Sub

    Private Sub CTXMNU_EXCHRATEDATE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_REQUISITION_EXCHRATEDATE.Click
        Dim frmExchRateDate As FRM_EXCHRATEDATE
        Dim idxspread As Integer = FPS_REQUISITION_Sheet1.GetSelection(0).Row
        ' The spread row is mapped to a requisition line through the index column. Only the first
        ' selection range is used.
        Dim idxLigne As Integer = CType(FPS_REQUISITION_Sheet1.Cells(idxspread, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value, Integer)
        ' For an intersite requisition the dialog always receives False. Otherwise CBool passes
        ' True for any non-zero open mode.
        If Not m_InterSite Then
            frmExchRateDate = New FRM_EXCHRATEDATE(Requisition.Lignes(idxLigne).m_ExchangeRateDate, CBool(Me.ModeOuverture))
        Else
            frmExchRateDate = New FRM_EXCHRATEDATE(Requisition.Lignes(idxLigne).m_ExchangeRateDate, False)
        End If
        Using frmExchRateDate
        ' Nothing is written unless the dialog returns OK and reports a change.
        If (Not frmExchRateDate.ShowDialog() = DialogResult.OK OrElse Not frmExchRateDate.IsChangement) Then Exit Sub
        If (frmExchRateDate.IsApplyToAllLines) Then
            Dim i As Integer
            For i = 0 To FPS_REQUISITION.ActiveSheet.Rows.Count - 1
                ' Group rows have no requisition line, so they are skipped.
                If Not LigneGroupe(i, FPS_REQUISITION.ActiveSheet) Then
                    idxLigne = CType(FPS_REQUISITION.ActiveSheet.Cells(i, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value, Integer)
                    UpdateColonneFromDateTauxChange(i, idxLigne, frmExchRateDate.ExchRateDate)
                End If
            Next
        Else
            ' The assertion runs only in debug builds. A release build applies the date to the
            ' selected row as it is.
            Debug.Assert(Not LigneGroupe(idxspread, FPS_REQUISITION.ActiveSheet))
            UpdateColonneFromDateTauxChange(idxspread, idxLigne, frmExchRateDate.ExchRateDate)
        End If
        End Using
    End Sub

#End Region 'ExchRateDate

#Region "New delivery"

    Private Sub BTN_NEW_DELIVERY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_NEW_DELIVERY.Click
        Dim frmDelivery As FRM_DELIVERY
        ' A work-order requisition builds its delivery note from the work order under the MDI
        ' form. That note is not added to FenetresEnfants.
        If Requisition.m_flagWO Then
            frmDelivery = New FRM_DELIVERY

            frmDelivery.Mode = SPM_Core.Module1.ModeOuverture.Creation
            frmDelivery.IDExpedition = 0
            frmDelivery.MdiParent = m_MDI
            frmDelivery.FenetreParent = m_MDI
            If frmDelivery.open Then
                Dim numWO As String
                numWO = rs_WorkOrder.getNumdocFromId(Requisition.IDKIT_WorkOrder)
                frmDelivery.CreateDNFromWorkOrder(0, numWO, Requisition.IDKIT_WorkOrder, True)
            End If
        Else
            frmDelivery = New FRM_DELIVERY

            frmDelivery.Mode = SPM_Core.Module1.ModeOuverture.Creation
            frmDelivery.IDExpedition = 0
            frmDelivery.MdiParent = Me.MdiParent
            frmDelivery.FenetreParent = Me
            If frmDelivery.open Then
                ' Only on this path is the delivery note recorded as a child window of this
                ' requisition.
                FenetresEnfants.Add(frmDelivery)
                frmDelivery.CreateDNFromRequisition(Requisition.Numero, Requisition.IDCmdClient)
            End If
        End If

    End Sub

#End Region 'New delivery

#Region "Public Function to communicate with SPM's Browser"

    ''' <summary>
    ''' Changement should change only through this method, so the delivery and consolidation buttons
    ''' stay in step with it.
    ''' </summary>
    Private Sub SetChangement(ByVal flagChangement As Boolean)
        Changement = flagChangement
        UpdateBtnCreateDelivery()
        UpdateConsolidation()

    End Sub

    ''' <summary>Creation d'une requisition à partir d'une cotation. Cette methode est appelé par le Browser, d'ou son partage</summary>
    ''' <param name="ExpiryDate"></param>
    ''' <param name="idQuotation"></param>
    ''' <param name="frmParent"></param>
    ''' <remarks></remarks>
    Public Shared Sub CreateRequisitionFromQuotation(ByVal ExpiryDate As Date, ByVal idQuotation As Integer, ByRef frmParent As Form)
        ' AndAlso means the question is asked only for an expired quotation. The expiry instant
        ' itself already counts as expired, and No aborts.
        If Date.Now >= ExpiryDate AndAlso MsgBox("Message_QuotationHasExpired", "Title_Quotation", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.No Then
            Exit Sub
        End If
        Dim frmTransformation = New FRM_Tranformation
        frmTransformation.GetSetTypeDeTransformation = FRM_Tranformation.TypeTransformation.QuotationToRequisition
        If frmTransformation.ShowDialog() = DialogResult.OK Then
            DebutAttente()
            ' The flags are read by position and passed in that order to quotationToRequisition.
            ' Indices 0 to 4 must match the order of the dialog's selection.
            Dim infosSelected() As Boolean = frmTransformation.GetSelectedInfos
            'verification si le merge avec meme sous projet est actif
            Dim flagMergeBefore As Boolean = infosSelected(0)
            Dim flagMergeAfter As Boolean = infosSelected(1)
            Dim flagMergeVatRate As Boolean = infosSelected(2)
            Dim flagMergeIntersite As Boolean = infosSelected(3)
            Dim flagMergeOnlyToCreateNewLine As Boolean = infosSelected(4)

            Dim Retour As TalvoVia.CRequisition.SErreur
            Try
                Retour = webQuotation.quotationToRequisition(idQuotation, User.IDUser, flagMergeBefore, flagMergeAfter, flagMergeVatRate, flagMergeIntersite, flagMergeOnlyToCreateNewLine)
            Catch ex As Exception
                Dim Ferreur As New FRM_Erreur(ressource.GetString("Error_SavingRequisition"), ex.Message + System.Convert.ToChar(13) + ex.StackTrace, ressource.GetString("Title_Quotation"), FRM_Erreur.MessageErreurIcone.Error)
                Ferreur.ShowDialog()
                Ferreur.Dispose()
            End Try
            ' The wait state ends whether or not the call failed, since the Catch only shows the
            ' error.
            FinAttente(False)
            Dim fille As FRM_REQUISITION
            If Retour.IDSessionErr >= 0 Then
                fille = New FRM_REQUISITION()
            Else
                fille = New FRM_REQUISITION(Retour.IDSessionErr)
            End If
            ' A requisition window opens only for a positive requisition id.
            If (Retour.IDCmdClient > 0) Then
                fille.Mode = SPM_Core.Module1.ModeOuverture.Modification
                fille.IDRequisition = Retour.IDCmdClient
                fille.MdiParent = frmParent
                fille.open()
                Dim infos As TalvoVia.Third.CForwardAgent.SForwardingAgent
                infos = webForwardAgent.getDefautInfos(fille.Requisition.IDClient)
                ' The default forwarding agent is shown under the loading flag so it is not
                ' counted as an edit. The tab is then marked as already loaded.
                fille.ChargementEnCours = True
                fille.AfficheInfosTransitaire(infos)
                fille.Requisition.Transitaire = infos
                fille.ChargementEnCours = False
                fille.TABFORWARDINGAGENTDejaActive = True
            End If
        End If
    End Sub

#End Region 'Public Function to communicate with SPM's Browser

#Region "New Document to supply a purchase department"

    ''' <summary>
    ''' Only SoapException is caught and shown. The caller carries on after the message.
    ''' </summary>
    Private Sub Synchroniser(ByVal idlgn As Integer, ByVal flagPrendreRestock As Boolean, Optional ByVal flagReappro As Boolean = False)

        m_SynchroEchec = False
        Try
            webRequisition.SynchronizeQuantityInLinkedPOandIntersiteLinks(idlgn, flagPrendreRestock, flagReappro, User.IDUser)
        Catch ex As SoapException
            m_SynchroEchec = True
            Dim Ferreur As New FRM_Erreur("Erreur dans FRM_REQUISITION:CTXMNU_REQUISITION_SYNCHRONIZE_PO_Click", ex.Message + System.Convert.ToChar(13) + ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
            Ferreur.ShowDialog()
            Ferreur.Dispose()
            Exit Sub
        End Try
    End Sub

    Private Sub CTXMNU_REQUISITION_SYNCHRONIZE_PO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_REQUISITION_SYNCHRONIZE_PO.Click
        Dim idxspread As Integer = FPS_REQUISITION_Sheet1.GetSelection(0).Row
        'index de la ligne par rapport à la requisition
        Dim idxLigne As Integer = CType(FPS_REQUISITION_Sheet1.Cells(idxspread, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value, Integer)
        Dim suffixe As Boolean = False
        'Prendre le idlgn répondant à la ligne choisie pour la requisition dans la base de données
        Dim idlgn As Integer = Requisition.Lignes(idxLigne).m_ID
        Dim flagSynchroPossible As Boolean = False
        Try

            ' The server decides whether the linked orders may be synchronised. On a SOAP error
            ' nothing is synchronised.
            flagSynchroPossible = webRequisition.IsQuantityInPO_Synchronizable((idlgn))
        Catch ex As SoapException
            Dim Ferreur As New FRM_Erreur("Erreur dans FRM_REQUISITION:CTXMNU_REQUISITION_SYNCHRONIZE_PO_Click", ex.Message + System.Convert.ToChar(13) + ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
            Ferreur.ShowDialog()
            Ferreur.Dispose()
            Exit Sub
        End Try

        If Not flagSynchroPossible Then
            MsgBox("MESSAGE_POSTATUSDONOTPERMITSYNCHRONIZATION", "TITLE_SYNCHRONIZATION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else


            Dim qtePOModif As Decimal
            Dim qteReappro As Decimal
            Dim flagqtyAug As Boolean = webRequisition.isSynchroQtyAugmente(idlgn)
            Dim flagPOSent As Boolean = webRequisition.IsPoAlreadySent(idlgn)

            If flagqtyAug Then
                ' qtePOModif and qteReappro start at zero and are set only through this call.
                webRequisition.getQtysToSynchro(idlgn, qtePOModif, qteReappro)

                ' When there is no ordered quantity to modify and the order is not sent, the plain
                ' synchronisation runs without asking.
                If (qtePOModif = 0 AndAlso Not flagPOSent) Then
                    'pas besoin de gérer (la difference)
                    'avec la synchro classique

                    Synchroniser(idlgn, False)
                    suffixe = True

                Else
                    Dim frmSynchroAvecModifFour As New FRM_SynchroAvecModifFour
                    frmSynchroAvecModifFour.SetConfig(flagPOSent, qtePOModif, qteReappro)
                    frmSynchroAvecModifFour.ShowDialog()
                    If frmSynchroAvecModifFour.DialogResult = Windows.Forms.DialogResult.OK Then
                        ' Choice 1 also takes restock (flagPrendreRestock True) and choice 2 does
                        ' not. Any other choice leaves suffixe False, so the cell colour and the
                        ' menu stay as they are.
                        Select Case frmSynchroAvecModifFour.GetChoix
                            Case 1
                                'ajouter à la qté déjà commandée
                                Synchroniser(idlgn, True)
                                suffixe = True

                            Case 2
                                'commander seulement la différence
                                Synchroniser(idlgn, False)
                                suffixe = True

                            Case Else
                                'annuler
                                'rien à faire

                        End Select


                    End If
                End If


            Else
                'qte pas augmenter
                If (flagPOSent) Then
                    Dim frmChoixTypeSynchro As New FRM_ChoixTypeSynchro
                    frmChoixTypeSynchro.ShowDialog()
                    If frmChoixTypeSynchro.DialogResult = Windows.Forms.DialogResult.OK Then

                        Dim retour As Object = frmChoixTypeSynchro.GetChoix
                        ' GetChoix is compared late-bound as an Object. Choices 1 and 2 make the
                        ' same call, and 3 sets flagReappro. Any other value throws out of this
                        ' handler.
                        If retour = 1 Then
                            'cas 1 : Si le BC est envoyé au four, synchro classique (pas de modif des champs de lignes)
                            Synchroniser(idlgn, False)
                            suffixe = True

                        ElseIf retour = 2 Then
                            'cas 2 : Ajout de la totalité de la quantité demandée dans le BC (pas de modif des champs de lignes)
                            Synchroniser(idlgn, False)
                            suffixe = True
                        ElseIf retour = 3 Then
                            'cas 3 : Ajout du reliquat par rapport à la quantité déjà commandée dans le BC (pas de modif des champs de lignes)
                            Synchroniser(idlgn, False, True)
                            suffixe = True
                        Else
                            Throw New Exception("Retour invalide dans CTXMNU_REQUISITION_SYNCHRONIZE_PO_Click de FRM_REQUISITION")
                        End If

                    End If
                Else
                    'cas 4 : synchro classique (pas de modif des champs de lignes)
                    Synchroniser(idlgn, False)
                    suffixe = True

                End If

            End If
            ' suffixe is True only when a synchronisation was requested. Only when it also succeeded
            ' is the quantity cell reset to the default colour and the menu item disabled.
            If suffixe AndAlso Not m_SynchroEchec Then
                FPS_REQUISITION_Sheet1.Cells(idxspread, SAVE_FPS_COL_REQUISITION_PN_QTY).ForeColor = Constantes.K_COLOR_SPREAD_CELLFORECOLOR
                CTXMNU_REQUISITION_SYNCHRONIZE_PO.Enabled = False
            End If
        End If
    End Sub

    Private Sub CTXMNU_REQUISITION_DELETE_PO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_REQUISITION_DELETE_PO.Click
        Dim idxspread As Integer = FPS_REQUISITION_Sheet1.GetSelection(0).Row
        'index de la ligne par rapport à la requisition
        Dim idxLigne As Integer = CType(FPS_REQUISITION_Sheet1.Cells(idxspread, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value, Integer)
        'Prendre le idlgn répondant à la ligne choisie pour la requisition dans la base de données
        Dim idlgn As Integer = Requisition.Lignes(idxLigne).m_ID
        Dim flagDeleteSynchroPossible As Boolean = False

        Try
            ' The server decides whether the link may be deleted. A SOAP error leaves the screen
            ' unchanged.
            flagDeleteSynchroPossible = webRequisition.IsLinkInPO_Deletable((idlgn))
        Catch ex As SoapException
            Dim Ferreur As New FRM_Erreur("Erreur dans FRM_REQUISITION:CTXMNU_REQUISITION_SYNCHRONIZE_PO_Click", ex.Message + System.Convert.ToChar(13) + ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
            Ferreur.ShowDialog()
            Ferreur.Dispose()
            Exit Sub
        End Try


        If Not flagDeleteSynchroPossible Then

            MsgBox("MESSAGE_DELETELINKEDPOISNOTPOSSIBLE", "TITLE_SYNCHRONIZATION", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Else


            Try
                webRequisition.DeleteLinkedPOandIntersiteLinks(idlgn)
            Catch ex As SoapException
                Dim Ferreur As New FRM_Erreur("Erreur dans FRM_REQUISITION:CTXMNU_REQUISITION_SYNCHRONIZE_PO_Click", ex.Message + System.Convert.ToChar(13) + ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
                Ferreur.ShowDialog()
                Ferreur.Dispose()
                Exit Sub
            End Try
            FPS_REQUISITION_Sheet1.Cells(idxspread, SAVE_FPS_COL_REQUISITION_PN_QTY).ForeColor = Constantes.K_COLOR_SPREAD_CELLFORECOLOR

            'Maj IHM
            Me.TABDELIVDejaActive = False
            Me.TABPOGENDejaActive = False
            Me.TABInvoiceDejaActive = False
            Me.AfficheOngletActifDocumentsLies()
            FPS_REQUISITION.ActiveSheet.ActiveRow.ForeColor = Color.Black
            ' The red colour is set after the row is made black, so red is what remains on the
            ' quantity cell of the active row.
            FPS_REQUISITION.ActiveSheet.Cells(FPS_REQUISITION.ActiveSheet.ActiveRow.Index, SAVE_FPS_COL_REQUISITION_PN_QTY).ForeColor = Color.Red
            FPS_REQUISITION.ActiveSheet.SetActiveCell(0, 0)
        End If
    End Sub

#End Region 'New Document to supply a purchase department

#Region "I_MdiDocument"

    ''' <summary>Requis pour l'implémentation de l'interface, ne sert pas pour le Document</summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>NE PAS TOUCHER</remarks>
    Public ReadOnly Property MenuEnable() Implements I_MdiDocument.MenuEnable
        Get
            Return True
        End Get
    End Property

    ''' <summary>Renvoie FALSE si le Document ne doit pas pouvoir être Refresh</summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>NE PAS TOUCHER</remarks>
    Public ReadOnly Property CanBeRefresh() Implements I_MdiDocument.CanBeRefresh
        Get
            ' ControlOnly documents cannot be refreshed.
            Return (ModeOuverture <> SPM_Core.Module1.ModeOuverture.ControlOnly)
        End Get
    End Property

    ''' <summary>Renvoie FALSE si le Document ne doit pas pouvoir être Annuler</summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>NE PAS TOUCHER</remarks>
    Public ReadOnly Property CanBeCancel()
        Get
            Return True
        End Get
    End Property

    ''' <summary>Renvoie FALSE si le Document ne doit pas pouvoir être Imprimé</summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>NE PAS TOUCHER</remarks>
    Public ReadOnly Property CanBePrint() Implements I_MdiDocument.CanBePrint
        Get
            Return True
        End Get
    End Property

    ''' <summary>Rafraichi le Document (couple de Refresh + savoir si new)</summary>
    ''' <remarks>NE PAS TOUCHER</remarks>
    Sub RefreshDocument() Implements I_MdiDocument.RefreshDocument
        ' The refresh runs at once when neither the lines nor the shipping instructions changed.
        ' Otherwise it runs only if the warning is not cancelled.
        If (Not (Changement OrElse isChangementConsigneExp) OrElse MsgBox("Message_NoSavedDocument", "Title_Warning", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) <> DialogResult.Cancel) Then
            RefreshDoc()

        End If
    End Sub

    ''' <summary>Retourne True s'il y a un changement sur la consigne d'expédion de la requisitoin.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function isChangementConsigneExp() As Boolean
        ' A missing shipping-instruction DataSet counts as unchanged. GetChanges returns Nothing
        ' when the DataSet holds no changes.
        If Requisition.ConsigneExp Is Nothing Then Return False
        Return Not Requisition.ConsigneExp.GetChanges Is Nothing
    End Function


    ''' <summary>Propose l'enregistrement s'il y a eu un changement</summary>
    ''' <remarks>NE PAS TOUCHER</remarks>
    Sub SaveDocument() Implements I_MdiDocument.SaveDocument

        ' Changes to the shipping instructions alone also trigger the save question.
        If (Changement OrElse isChangementConsigneExp) Then
            If (MessageBox.Show(ressource.GetString("Question_Save"), ressource.GetString("Title_Requisition"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes) Then
                EnregistreRequisition(True)
            End If
        End If
    End Sub

    Public Sub UpdateTraceInfoEnvoie(ByVal InfosEnvoi As TalvoVia.CCmdClient.SEnvoi)
        webRequisition.setPrintTraceInfo(Requisition.IDCmdClient, InfosEnvoi)
    End Sub

    Sub CancelDocument() Implements I_MdiDocument.CancelDocument
        ' Demander confirmation
        If MessageBox.Show(ressource.GetString("Question_CancelRequisition"), ressource.GetString("Title_Requisition"), MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        ' Annuler les changements en cours
        AnnuleChangements()
        'Selon le Mode (création / modification) on annule ou supprime 

        'Si on annule
        If Not Requisition.m_flagIntersite Then
            ' A requisition that is not in the database is only closed, once its edits are undone.
            If IsExisteBase() Then
                Try
                    Dim cmdThatUseThisReq As Generic.IList(Of String) = rs_Requisition.getWorkOrdersUsedByLines(Requisition.IDCmdClient)
                    If cmdThatUseThisReq.Count > 0 Then
                        Dim WOs As String = ""
                        For Each workOrder In cmdThatUseThisReq
                            WOs += "- " & workOrder & vbCrLf
                        Next
                        Dim str As String
                        str = GetLocalStr("Warning_ReqUseThisWorkOrder").Replace("[WO]", WOs)
                        ' Any answer other than Yes aborts without cancelling or closing the
                        ' window.
                        If MessageBox.Show(str, GetLocalStr("Title_Requisition"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information) <> DialogResult.Yes Then
                            Exit Sub
                        End If
                    End If
                    Dim retour As TalvoVia.CRequisition.SErreur() = CType(webRequisition.Cancel(Requisition.IDCmdClient, [User].IDUser), TalvoVia.CRequisition.SErreur())
                    'Fermer la fenetre
                    DialogResult = Windows.Forms.DialogResult.Yes
                Catch ex As SoapException
                    Dim FerreurCancel As New FRM_Erreur(ressource.GetString("Error_SavingRequisition"), ex.Message + System.Convert.ToChar(13) + ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
                    FerreurCancel.ShowDialog()
                    FerreurCancel.Dispose()
                End Try
            End If
            ' The window closes on every non-intersite path that reaches this point, including
            ' after a server error has been shown.
            Me.Close()
        Else
            MessageBox.Show(GetLocalStr("Req_CancelImpossible"), "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End If

    End Sub


    ''' <summary>Ferme le Document</summary>
    ''' <remarks>NE PAS TOUCHER</remarks>
    Sub CloseDocument() Implements I_MdiDocument.CloseDocument
        Me.Close()
    End Sub

    ''' <summary>Retourne True s'il y a eu au moins un changement dans le document depuis la dernière ouverture/sauvegarde</summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>NE PAS TOUCHER</remarks>
    Public ReadOnly Property IsChangement()
        Get
            Return Changement
        End Get
    End Property

    Private Sub initPoStatus()

        ' In ControlOnly mode the button is hidden. Otherwise it follows the CONSULTER right of
        ' the Category_POStatus row, and keeps its current visibility if no such row exists.
        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.ControlOnly Then


            Dim i As Integer
            For i = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                Dim Rw As DataRow = DroitsUtilisateur.Tables("CATEGORIES").Rows(i)
                Select Case DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("LIBELLE")
                    Case "Category_POStatus"
                        btn_POStatus.Visible = CType(DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("CONSULTER"), Boolean)
                End Select
            Next i


        Else
            btn_POStatus.Visible = False
        End If


    End Sub


    Private Sub btn_POStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_POStatus.Click
        Dim dsClient As System.Data.DataSet
        Dim frmPOStatus As FRM_POStatus
        dsClient = webRequisition.getClientFromSelectedReq(Requisition.Numero)
        frmPOStatus = New FRM_POStatus()
        frmPOStatus.MdiParent = MdiParent
        frmPOStatus.Show()

        ' Only the first row of the first table is read, so the lookup must return at least one
        ' client row. The form is already shown when the client is set.
        frmPOStatus.setClient(dsClient.Tables(0).Rows(0)("idtiers"), dsClient.Tables(0).Rows(0)("code"), dsClient.Tables(0).Rows(0)("nom"))
        frmPOStatus.setReq(Requisition.Numero)

    End Sub

#End Region ' I_MdiDocument

#Region "I_Document_InfosAble"

#End Region ' I_Document_InfosAble

#Region "Themes"

    Private Sub GetIsResaExist()
        Requisition.isResa = Convert.ToBoolean(webRequisition.getIsResaExist(Requisition.IDCmdClient))
    End Sub

#End Region 'Themes

#Region "Renumerotation des lignes"

    ''' <summary>
    ''' Retourne le nr item pour l'idx spread passé en parametre
    ''' </summary>
    ''' <param name="idxSpread"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetNrItem(ByVal idxSpread) As Integer
        Dim shtSpread As FarPoint.Win.Spread.SheetView = FPS_REQUISITION.Sheets(0)
        ' A row outside the first sheet's range gives item 0 instead of failing. Only Sheets(0) is
        ' read here.
        If (idxSpread < 0 OrElse idxSpread >= shtSpread.RowCount) Then Return 0
        Dim idxLigne As Object = shtSpread.Cells(CInt(idxSpread), SAVE_FPS_COL_REQUISITION_PN_INDEX).Value
        ' An index of -1 marks a newly added row that has no requisition line yet. The item number
        ' is then taken from the line of the next row.
        If (idxLigne = -1) Then
            '-> le cas de la ligne ajoutée et on doit aller voir ligne suivante
            idxLigne = shtSpread.Cells(CInt(idxSpread + 1), SAVE_FPS_COL_REQUISITION_PN_INDEX).Value
        End If
        Return Requisition.Lignes(CInt(idxLigne)).m_Item
    End Function

    Private Function RenumeroItemSince(ByVal val As FRM_REQUISITION.ValeurpourNrItem, Optional ByVal flagAfficheNrItem As Boolean = False)
        ' The stored first new row index and last item number are passed to the integer overload.
        Return RenumeroItemSince(val.m_IndexPremierNouvelleLigne, val.m_NrItemDernireLigne, flagAfficheNrItem)
    End Function

    ''' <summary>
    ''' This function give the new numberItem for the idx spread given by idxspread, according to the Nr Item given nr to line Nr item-1 in parameter
    ''' </summary>
    ''' <param name="idxspread">The line position in the spread</param>
    ''' <param name="NrItem">The number Item we wish to give to the line at idxspread position</param>
    ''' <remarks>
    '''   Because this is possible that the item in idxspread will be a end line (invoice line by example) we don't want to it a number Item.
    '''   If the idxspread line doesn't be a numbered Item (end line), this function will give the new item to the next line in this case.
    ''' </remarks>
    Private Function RenumeroItemSince(ByVal idxspread As Integer, ByVal NrItem As Integer, Optional ByVal flagAfficheNrItem As Boolean = False) As Integer
        Dim cpt As Integer = 0
        Do
            'RenumeroItem return -1 when not possible or the Nr Item, if the line selected isn't a numerotable line, the function go to the next line
            idxspread = RenumeroItem(idxspread, NrItem)
            NrItem = NrItem + 1
            cpt += 1
        Loop While idxspread > 0 'equal 0 after changes, in case where the next line is a end line, else return the line position in the spread (the next line not numerizeble)
        If flagAfficheNrItem Then
            'cas où il faut l'affichage de la renumeratation.
            AfficheNrItemDansTab()
        End If
        Return cpt
    End Function

    Private Sub AfficheNrItemDansTab()
        ' Sheet 1 is skipped; every other sheet shows the item numbers.
        For i = 0 To FPS_REQUISITION.Sheets.Count - 1
            If i <> 1 Then AfficheNumeroItem(FPS_REQUISITION.Sheets(i))
        Next
    End Sub

#End Region 'Renumerotation des Lignes

    Public Sub PrintDocument() Implements I_MdiDocument.PrintDocument
        PCT_PRINT_Click(Nothing, Nothing)
    End Sub


    ''' <summary>
    ''' Fields, colour and context menus of the window in its opening mode.
    ''' </summary>
    Private Sub InitModeOuverture()
        AppliqueModeOuverture(Me, ModeOuverture)
        AppliqueModeLignes(FPS_REQUISITION_Sheet1, ModeOuverture, eCategories.Category_Requisition)
    End Sub

End Class
