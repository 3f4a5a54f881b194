Option Strict Off
Option Explicit On

Imports SPM.Module1
Imports System.ComponentModel
Imports System.Web.Services.Protocols
Imports SPM_Core
Imports FarPoint.Win.Spread.FpSpread
Imports FarPoint.Win.Spread

Partial Public Class FRM_DELIVERY
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

#Region "Declarations"


    'Variables Databinding

    'TABLEAUX DE FLAGS POUR ETAT DES LIGNES

    'Variables pour la REQUISITION
#End Region

#Region "Create New Doc"
    Public Sub CreateDNFromExchangeOrder(ByVal numero As String, ByVal idExc_CmdFour As Integer)

        Dim Index, Rang As Integer

        ' While this flag is True, the type and site change handlers return at once, so the combo
        ' selections below don't wipe the lines or renumber the document. The Catch swallows
        ' errors, so the flag is always cleared at 142.
        ChargementEnCours = True
        Me.setDNType(DeliveryType.ExchangeOrder, True)
        Me.tbx_EONumber.Text = numero
        Me.Expedition.m_idExc_CmdFour = idExc_CmdFour


        Try
            If Not Me.Expedition.Lignes Is Nothing Then
                For Index = 0 To Me.FPS_DELIVERY_Sheet1.RowCount - 1
                    If Not Me.LigneGroupe(Index, Me.FPS_DELIVERY_Sheet1) Then
                        Me.SupprimerLigneExpedition(Me.FPS_DELIVERY_Sheet1, Index)
                    End If

                Next
            End If

            ' The grid is emptied before the new lines are shown, whatever the deletion loop left
            ' behind.
            Me.FPS_DELIVERY_Sheet1.RowCount = 0

            'On commence par initialiser les autres variables
            Me.InitConstantes()

            Dim updtNewLines As TalvoVia.CLigneDelivery()
            updtNewLines = webDelivery.getInfosLignesFromExchangeOrder(Me.Expedition.m_idExc_CmdFour, "DELIVERY_PN", User.IDUser)
            If Not updtNewLines Is Nothing Then
                If Me.Expedition.Lignes Is Nothing Then
                    Rang = 0
                Else
                    ' New lines go after any existing ones. Example: 3 existing lines (upper bound
                    ' 2) give Rang = 3; 4 new lines (upper bound 3) resize to upper bound 6 and
                    ' copy in at index 3.
                    Rang = Me.Expedition.Lignes.GetUpperBound(0) + 1
                End If
                ReDim Preserve Me.Expedition.Lignes(Rang + updtNewLines.GetUpperBound(0))
                updtNewLines.CopyTo(Me.Expedition.Lignes, Rang)
                updtNewLines = Nothing
                Me.AfficheLignes(True, 0, -1, Nothing)
            End If

            Me.GetExchangeOrderInfos()

            ' Commande is read only after GetExchangeOrderInfos has run.
            Me.Expedition.IDTransitaire = Me.Commande.idTransitaire
            Me.CBX_FORWARDAGENT.SelectedValue = Me.Expedition.IDTransitaire

            Me.Expedition.IDCriticite = Me.Commande.IDCriticite
            If Me.Expedition.IDCriticite <> 0 Then
                ' Each item is selected in turn until its value matches. If none matches, the last
                ' item stays selected.
                For Each value In CBX_PRIORITYLEVEL.Items
                    CBX_PRIORITYLEVEL.SelectedItem = value
                    If Me.CBX_PRIORITYLEVEL.SelectedValue = Me.Expedition.IDCriticite Then
                        Exit For
                    End If
                Next
            End If

            Me.Expedition.IDSite = Me.Commande.IDSite
            If Me.Expedition.IDSite <> 0 Then
                For Each value In CBX_SITE.Items
                    CBX_SITE.SelectedItem = value
                    If CBX_SITE.SelectedValue = Me.Expedition.IDSite Then
                        Exit For
                    End If
                Next
            End If

            Me.UpdateMenuContextAdd()
        Catch ex As Exception
            Dim erreur As New FRM_Erreur(ressource.GetString("Error_GettingDeliveryInfo"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_Receipt"), FRM_Erreur.MessageErreurIcone.Error)
            erreur.ShowDialog()
            erreur.Dispose()
        End Try

        ChargementEnCours = False

        Me.Changement = True
    End Sub

    Public Sub CreateDNFromRepairOrder(ByVal numero As String, ByVal idRep_CmdFour As Integer)

        Dim Index, Rang As Integer

        ChargementEnCours = True
        Me.setDNType(DeliveryType.RepairOrder, True)
        Me.TBX_RONumber.Text = numero
        Me.Expedition.m_idRep_CmdFour = idRep_CmdFour


        Try
            If Not Me.Expedition.Lignes Is Nothing Then
                For Index = 0 To Me.FPS_DELIVERY_Sheet1.RowCount - 1
                    If Not Me.LigneGroupe(Index, Me.FPS_DELIVERY_Sheet1) Then
                        Me.SupprimerLigneExpedition(Me.FPS_DELIVERY_Sheet1, Index)
                    End If

                Next
            End If

            ' The grid is emptied before the new lines are shown, whatever the deletion loop left
            ' behind.
            Me.FPS_DELIVERY_Sheet1.RowCount = 0

            'On commence par initialiser les autres variables
            Me.InitConstantes()
            Dim updtNewLines As TalvoVia.CLigneDelivery()
            updtNewLines = webDelivery.getInfosLignesFromRepairOrder(Me.Expedition.m_idRep_CmdFour, "DELIVERY_PN", User.IDUser)
            If Not updtNewLines Is Nothing Then
                If Me.Expedition.Lignes Is Nothing Then
                    Rang = 0
                Else
                    Rang = Me.Expedition.Lignes.GetUpperBound(0) + 1
                End If
                ReDim Preserve Me.Expedition.Lignes(Rang + updtNewLines.GetUpperBound(0))
                updtNewLines.CopyTo(Me.Expedition.Lignes, Rang)
                updtNewLines = Nothing
                Me.AfficheLignes(True, 0, -1, Nothing)
            End If

            Me.GetRepairOrderInfos()

            ' Commande is read only after GetRepairOrderInfos has run.
            Me.Expedition.IDTransitaire = Me.Commande.idTransitaire
            Me.CBX_FORWARDAGENT.SelectedValue = Me.Expedition.IDTransitaire

            Me.Expedition.IDCriticite = Me.Commande.IDCriticite
            If Me.Expedition.IDCriticite <> 0 Then
                For Each value In CBX_PRIORITYLEVEL.Items
                    CBX_PRIORITYLEVEL.SelectedItem = value
                    If Me.CBX_PRIORITYLEVEL.SelectedValue = Me.Expedition.IDCriticite Then
                        Exit For
                    End If
                Next
            End If

            Me.Expedition.IDSite = Me.Commande.IDSite
            If Me.Expedition.IDSite <> 0 Then
                For Each value In CBX_SITE.Items
                    CBX_SITE.SelectedItem = value
                    If CBX_SITE.SelectedValue = Me.Expedition.IDSite Then
                        ' On this path InitDocNumber runs only when a site item matches
                        ' Commande.IDSite.
                        Me.InitDocNumber()
                        Exit For
                    End If
                Next
            End If

            Me.UpdateMenuContextAdd()
        Catch ex As Exception
            Dim erreur As New FRM_Erreur(ressource.GetString("Error_GettingDeliveryInfo"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_Receipt"), FRM_Erreur.MessageErreurIcone.Error)
            erreur.ShowDialog()
            erreur.Dispose()
        End Try

        ChargementEnCours = False

        Me.Changement = True
    End Sub

    Public Sub CreateDNFromRequisition(ByVal numero As String, ByVal idCmdClient As Integer)

        Dim Index, Rang As Integer

        ChargementEnCours = True
        Me.TBX_ORDER.Text = numero
        Me.Expedition.IDCmdClient = idCmdClient

        Try
            If Not Me.Expedition.Lignes Is Nothing Then
                For Index = 0 To Me.FPS_DELIVERY_Sheet1.RowCount - 1
                    If Not Me.LigneGroupe(Index, Me.FPS_DELIVERY_Sheet1) Then
                        Me.SupprimerLigneExpedition(Me.FPS_DELIVERY_Sheet1, Index)
                    End If

                Next
            End If

            ' The grid is emptied before the new lines are shown, whatever the deletion loop left
            ' behind.
            Me.FPS_DELIVERY_Sheet1.RowCount = 0

            'On commence par initialiser les autres variables
            Me.InitConstantes()

            Dim updtNewLines As TalvoVia.CLigneDelivery()
            updtNewLines = webDelivery.getInfosLignesRese(Me.Expedition.IDCmdClient, "DELIVERY_PN", User.IDUser)
            If Not updtNewLines Is Nothing Then
                If Me.Expedition.Lignes Is Nothing Then
                    Rang = 0
                Else
                    Rang = Me.Expedition.Lignes.GetUpperBound(0) + 1
                End If
                ReDim Preserve Me.Expedition.Lignes(Rang + updtNewLines.GetUpperBound(0))
                updtNewLines.CopyTo(Me.Expedition.Lignes, Rang)
                updtNewLines = Nothing
                Me.AfficheLignes(True, 0, -1, Nothing)
            End If

            Me.GetRequisitionInfos()

            ' Commande is read only after GetRequisitionInfos has run.
            Me.Expedition.IDTransitaire = Me.Commande.idTransitaire
            Me.CBX_FORWARDAGENT.SelectedValue = Me.Expedition.IDTransitaire

            Me.Expedition.IDCriticite = Me.Commande.IDCriticite
            If Me.Expedition.IDCriticite <> 0 Then
                For Each value In CBX_PRIORITYLEVEL.Items
                    CBX_PRIORITYLEVEL.SelectedItem = value
                    If Me.CBX_PRIORITYLEVEL.SelectedValue = Me.Expedition.IDCriticite Then
                        Exit For
                    End If
                Next
            End If

            Me.Expedition.IDSite = Me.Commande.IDSite
            If Me.Expedition.IDSite <> 0 Then
                For Each value In CBX_SITE.Items
                    CBX_SITE.SelectedItem = value
                    If CBX_SITE.SelectedValue = Me.Expedition.IDSite Then
                        Exit For
                    End If
                Next
            End If

            'On annule la reservation potentielle sur l'ancienne date (ou sur la date = '01Jan1970' si elle existe.
            Module1.webDocType.tryToAnnuleResa(Me.Expedition.IDFormat, Me.TBX_DELIVERY_NOTE.Text, 0)


            Me.InitDocNumber()

            Me.TBX_CUSTOMER.Text = Me.Commande.Client
            Me.TBX_CUSTOMERREF.Text = Me.Commande.RefClient
            Me.CHB_PARTIAL.Checked = Me.Commande.ExpeditionPartielle
            Me.RTB_PARTIAL.Text = Me.Commande.ComExpPartielle
            Me.UpdateMenuContextAdd()
        Catch ex As Exception
            Dim erreur As New FRM_Erreur(ressource.GetString("Error_GettingDeliveryInfo"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_Delivery"), FRM_Erreur.MessageErreurIcone.Error)
            erreur.ShowDialog()
            erreur.Dispose()
        End Try

        ChargementEnCours = False

        Me.SetFlagChangement(True)

        ' Checked after loading ends, so the notice shows even if loading failed in the Try block.
        If Not Me.Commande.Eligible Then
            System.Windows.Forms.MessageBox.Show(Module1.GetLocalStr("DN_REQNOTELIGIBLE"), "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If

    End Sub
#End Region

#Region "Fermeture de fenetre"    
    Private Sub FRM_LISTE_REQUISITION_Closing(ByVal sender As Object, ByVal e As FormClosingEventArgs)

        With CType(sender, FRM_NewList)
            If .DialogResult = Windows.Forms.DialogResult.OK Then

                ' TESTER SI LE CLIENT EST BLOQUE, SI C EST LE CAS ON ARRETE TOUT
                Dim Ligne As TalvoVia.dts_listeCmdClient.TBL_VLIST_CMDCLIENTRow = CType(CType(sender, FRM_NewList).SelectedRow, TalvoVia.dts_listeCmdClient.TBL_VLIST_CMDCLIENTRow)
                Dim idClient As Integer = CInt(Module1.webFreeRequest.ExecuteRequest("select idclient from cmdclient where idcmdclient = " + CStr(Ligne.IDCMDCLIENT)).Tables(0).Rows(0).Item("idclient"))

                ' A locked customer stops here, before any delivery lines are loaded.
                If SPM_Core.Module1.rs_Customer.isCustomerLocked(idClient) Then
                    FRM_CUSTOMER.ShowLockedMessage()
                    Exit Sub
                End If
                'FIN DE TEST

                Me.CreateDNFromRequisition(Ligne.NUMDOC, Ligne.IDCMDCLIENT)

            End If
        End With

    End Sub
    Private Sub FRM_SELECT_STORE_Closing(ByVal sender As Object, ByVal e As CancelEventArgs)

        With CType(sender, FRM_Liste)
            Dim alSelectedID As System.Collections.ArrayList = .GetSelectedID

            If Not alSelectedID Is Nothing Then

                ChargementEnCours = True

                ' Only the first selected entry is used. Its items 2 and 3 fill the store and
                ' location cells.
                Me.FPS_DELIVERY_Sheet1.Cells(Me.FPS_DELIVERY_Sheet1.ActiveRowIndex, Me.SAVE_FPS_COL_DELIVERY_STORE).Value = alSelectedID(0)(2)
                Me.FPS_DELIVERY_Sheet1.Cells(Me.FPS_DELIVERY_Sheet1.ActiveRowIndex, Me.SAVE_FPS_COL_DELIVERY_LOCATION).Value = alSelectedID(0)(3)

                'On passe la ligne au statut "Change"
                EtatsLignes(Me.FPS_DELIVERY_Sheet1.Cells(Me.FPS_DELIVERY_Sheet1.ActiveRowIndex, Me.SAVE_FPS_COL_DELIVERY_INDEX).Value) = Etat.Change

                ChargementEnCours = False

                Me.SetFlagChangement(True)

            End If
        End With
    End Sub
    Private Sub FRM_INSPECTIONLIST_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        With CType(sender, FRM_INSPECTIONLIST)
            If .DialogResult = Windows.Forms.DialogResult.OK Then

                Dim currentRow As Integer = .IndexLigne
                Dim inspection As TalvoVia.CInspectionList = .getSetInspectionList

                'TEST POUR ENVOYER LES MAILS SI NECESSAIRE
                If Expedition.Lignes(Me.FPS_DELIVERY_Sheet1.Cells(currentRow, SAVE_FPS_COL_DELIVERY_INDEX).Value).InspectionList Is Nothing OrElse Not (Expedition.Lignes(Me.FPS_DELIVERY_Sheet1.Cells(currentRow, SAVE_FPS_COL_DELIVERY_INDEX).Value).InspectionList.Discrepancy.IDNumDoc = inspection.Discrepancy.IDNumDoc) OrElse Not (inspection.Discrepancy.Numero = Nothing OrElse inspection.Discrepancy.IDNumDoc <> Nothing) Then
                    ChangementDiscrepancy = True
                End If


                Expedition.Lignes(Me.FPS_DELIVERY_Sheet1.Cells(currentRow, SAVE_FPS_COL_DELIVERY_INDEX).Value).InspectionList = CType(.getSetInspectionList, TalvoVia.CInspectionList)
                ' The grid shows the discrepancy number of the list just stored.
                Me.FPS_DELIVERY_Sheet1.Cells(currentRow, SAVE_FPS_COL_DELIVERY_DISCREPANCY).Value = Expedition.Lignes(Me.FPS_DELIVERY_Sheet1.Cells(currentRow, SAVE_FPS_COL_DELIVERY_INDEX).Value).InspectionList.Discrepancy.Numero
                'On passe la ligne au statut "Change"
                Me.EtatsLignes(Me.FPS_DELIVERY_Sheet1.Cells(currentRow, SAVE_FPS_COL_DELIVERY_INDEX).Value) = Etat.Change
                Me.SetFlagChangement(True)
            End If
        End With
    End Sub
    Private Sub TAB_DELIVERY_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAB_DELIVERY.SelectedIndexChanged

        Select Case TAB_DELIVERY.SelectedTab.Name
            Case "TAB_PACKAGES"
                ' Packages are loaded once per form, and only for a delivery that already has an
                ' IDExpedition.
                If Me.TABPACKAGEDejaActive = False And Me.Expedition.IDExpedition <> 0 Then
                    Me.AfficheInfosColis()

                    Me.TABPACKAGEDejaActive = True
                End If
        End Select

    End Sub

    Private Sub FRM_Certif_Closing(ByVal sender As Object, ByVal e As CancelEventArgs)

    End Sub
#End Region

#Region "Impression"   
    Private Sub PCT_PRINT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As FRM_ChoixImpression
        frm = New FRM_ChoixImpression(GetLocalStr("Title_visualInspectionList"), GetLocalStr("Title_DeliveryNote"))

        frm.ShowDialog()

        ' Choice 1 prints the inspection checklist. Any other value prints the delivery note.
        If frm.GetChoix = 1 Then
            Impression("CheckListExpe", "Title_FinalCheckList", "getPrintInfosCheckList")
        Else
            Me.ImpressionBordereau()
        End If


    End Sub
#End Region

#Region "GRDDELIVERY"

    Private Sub UpdateMenuContextAdd()
        ' This relies on DeliveryType ordering: every type above Sale may add lines, but Sale may
        ' add lines only once an RO number is present.
        If CTXMNU_DELIVERY_ADD.Visible = True AndAlso (CBX_DELIVERYTYPE.SelectedValue > DeliveryType.Sale OrElse (CBX_DELIVERYTYPE.SelectedValue = DeliveryType.Sale AndAlso TBX_RONumber.Text <> "")) Then
            CTXMNU_DELIVERY_ADD.Enabled = True
        Else
            CTXMNU_DELIVERY_ADD.Enabled = False
        End If

        ' 26.02.2013 Dans le cas ou il s'agit d'un bundle, on désactive tout pour éviter les erreurs
        If Expedition.m_idKit_WorkOrder > 0 Then
            CTXMNU_DELIVERY_ADD.Enabled = False
            CTXMNU_DELIVERY_DUPLICATE.Enabled = False
            FPS_DELIVERY_Sheet1.Columns(SAVE_FPS_COL_DELIVERY_DELIVEREDQTY).Locked = True
        End If
    End Sub

    Private Sub CBX_DELIVERYTYPE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_DELIVERYTYPE.SelectedIndexChanged

        'TEST POUR NE PAS r2initilaiser le type si l'on charge la fenetre
        If Not Me.ChargementEnCours Then
            Dim Sale As Boolean = (CBX_DELIVERYTYPE.SelectedValue = DeliveryType.Sale)

            'si l'on essay de réinitialiserle type avec le meme
            If (CBX_DELIVERYTYPE.SelectedValue = Expedition.IDTypeSortie) Then
                Exit Sub
            End If

            'Message de confirmation
            'Si il y a des lignes alors on confirme avec le bouton annuler de la fenetre de message qu'on veut effacer les ligne de la delivery note.
            If Not Expedition.Lignes Is Nothing Then

                ' "And" evaluates both sides, so the box is shown whenever Lignes is not Nothing,
                ' even if it is empty. Cancel reverts only when there are lines. Reverting
                ' re-enters this handler, which then leaves at the same-type test.
                If Module1.MsgBox("Message_DeleteLgnExp", "Title_Warning", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Cancel And Expedition.Lignes.Length > 0 Then
                    'Si l'utilisateur a cliqué sur annuler alors on rétablit le type dans la fenetre.
                    Me.CBX_DELIVERYTYPE.SelectedValue = Expedition.IDTypeSortie
                    Exit Sub
                End If

            End If

            TBX_ORDER.Enabled = Sale
            BTN_ORDER.Enabled = Sale
            CBX_SITE.Enabled = Not Sale

            UpdateMenuContextAdd()

            If CTXMNU_DELIVERY_VIEW.Visible Then CTXMNU_DELIVERY_VIEW.Enabled = False

            If CTXMNU_DELIVERY_DUPLICATE.Visible = True Then CTXMNU_DELIVERY_DUPLICATE.Enabled = False


            ' Customer order data is dropped only when moving from a stored type of 1 to a
            ' non-sale selection, or from any other stored type to sale. Other switches keep the
            ' lines.
            If (Expedition.IDTypeSortie = 1 And CBX_DELIVERYTYPE.SelectedValue <> DeliveryType.Sale) Or (Expedition.IDTypeSortie <> 1 And CBX_DELIVERYTYPE.SelectedValue = DeliveryType.Sale) Then

                'On efface les informations liées a la commandes client.
                Expedition.NumCmdClient = Nothing
                Expedition.IDCmdClient = 0
                Expedition.Lignes = Nothing
                Me.EtatsLignes = Nothing
                Me.FPS_DELIVERY_Sheet1.RowCount = 0
                Me.TBX_ORDER.Text = Nothing
                Me.TBX_CUSTOMER.Text = Nothing

            End If

            Me.SetFlagChangement(True)

            ' Any type id not listed falls back to Standard.
            Select Case CInt(CBX_DELIVERYTYPE.SelectedValue)
                Case DonneesStandard.Constantes.Delivery_Type_idSale

                    Me.setDNType(DeliveryType.Sale, False)
                Case DonneesStandard.Constantes.Delivery_Type_idRepairOrder

                    Me.setDNType(DeliveryType.RepairOrder, False)
                Case DonneesStandard.Constantes.Delivery_Type_idRepairReq

                    Me.setDNType(DeliveryType.RepairRequisition, False)
                Case DonneesStandard.Constantes.Delivery_Type_idExcClient

                    Me.setDNType(DeliveryType.ExcClient, False)
                Case DonneesStandard.Constantes.Delivery_Type_idExcFour

                    Me.setDNType(DeliveryType.ExchangeOrder, False)
                Case DonneesStandard.Constantes.Delivery_Type_idWorkOrder
                    Me.setDNType(DeliveryType.WorkOrder, False)

                Case Else
                    Me.setDNType(DeliveryType.Standard, False)

            End Select
        End If
    End Sub

    Private Sub CBX_SITE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_SITE.SelectedIndexChanged


        'On evite de lancer lévènement lors du chargement de la fenetre
        If Not Me.ChargementEnCours Then

            'On annule la reservation potentielle sur l'ancienne date (ou 01/01/1970 si plusieurs liaisons existants déjà)
            Module1.webDocType.tryToAnnuleResa(Me.Expedition.IDFormat, Me.TBX_DELIVERY_NOTE.Text, 0)


            Me.InitDocNumber()

            ' New line numbering restarts at 1 after a site change.
            Me.RangNouvelleLigne = 1

            ' For any selected type other than 1, a site change discards all lines. Type 1 keeps
            ' them.
            If Not CBX_DELIVERYTYPE.SelectedValue = 1 Then

                Expedition.Lignes = Nothing
                Me.EtatsLignes = Nothing
                Me.FPS_DELIVERY_Sheet1.RowCount = 0

            End If

            Me.SetFlagChangement(True)
        End If
    End Sub
#End Region

#Region "Packing Slip"
    Private Sub PCT_PRINT_PACKING_SLIP_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
#End Region

#Region "On Sort"
    ''' <summary>
    ''' Header clicks never reorder rows.
    ''' </summary>
    Private Sub FPS_DELIVERY_AutoSortingColumn(ByVal sender As Object, ByVal e As AutoSortingColumnEventArgs) Handles FPS_DELIVERY.AutoSortingColumn
        ' Cancel Sort from Spread control
        e.Cancel = True

    End Sub
#End Region

End Class
