' Builds a delivery note from an exchange order, a repair order or a customer requisition, and
' handles the form's grid, combo, menu and package events. The three CreateDN methods follow the
' same path. They raise ChargementEnCours and clear the current lines and grid. They fetch the
' order's lines from webDelivery and append them to Expedition.Lignes, draw them with
' AfficheLignes, and copy header data from Commande into the combos. Lines and packages are tied
' to grid rows through hidden index columns, and EtatsLignes and EtatsColis hold each one's state
' at the same index. The ChargementEnCours and ModificationEnCours flags keep event handlers from
' reacting to cells and combos the code itself writes. Child forms opened from here return their
' results through Closing handlers that write into the active line or package.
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

        ' Raised before setDNType and the combo changes so that
        ' CBX_DELIVERYTYPE_SelectedIndexChanged and CBX_SITE_SelectedIndexChanged exit early
        ' instead of clearing lines or rebuilding the document number. It is lowered after the Try
        ' block, which the Catch does not rethrow from, so a failed load still leaves the form
        ' responsive.
        ChargementEnCours = True
        Me.setDNType(DeliveryType.ExchangeOrder, True)
        Me.tbx_EONumber.Text = numero
        ' Stored before the Try because the web call below reads the order id back from
        ' Expedition.
        Me.Expedition.m_idExc_CmdFour = idExc_CmdFour


        Try
            ' Each grid row that is not a group line is passed to SupprimerLigneExpedition; the
            ' guard skips the loop when no lines have been loaded yet.
            If Not Me.Expedition.Lignes Is Nothing Then
                For Index = 0 To Me.FPS_DELIVERY_Sheet1.RowCount - 1
                    If Not Me.LigneGroupe(Index, Me.FPS_DELIVERY_Sheet1) Then
                        Me.SupprimerLigneExpedition(Me.FPS_DELIVERY_Sheet1, Index)
                    End If

                Next
            End If

            ' The grid is emptied so that AfficheLignes redraws it only from Expedition.Lignes.
            Me.FPS_DELIVERY_Sheet1.RowCount = 0

            'On commence par initialiser les autres variables
            Me.InitConstantes()

            Dim updtNewLines As TalvoVia.CLigneDelivery()
            ' The lines of the exchange order are fetched by its id together with the current
            ' user's id; a Nothing result leaves the line array and grid as they are.
            updtNewLines = webDelivery.getInfosLignesFromExchangeOrder(Me.Expedition.m_idExc_CmdFour, "DELIVERY_PN", User.IDUser)
            If Not updtNewLines Is Nothing Then
                If Me.Expedition.Lignes Is Nothing Then
                    Rang = 0
                Else
                    ' Rang is the first free slot after any lines kept above: with three kept
                    ' lines (upper bound 2) Rang is 3, and with none it is 0.
                    Rang = Me.Expedition.Lignes.GetUpperBound(0) + 1
                End If
                ' Grows the array to hold kept and new lines together: with Rang 3 and two new
                ' lines (upper bound 1) the new upper bound is 4, and CopyTo fills slots 3 and 4.
                ReDim Preserve Me.Expedition.Lignes(Rang + updtNewLines.GetUpperBound(0))
                updtNewLines.CopyTo(Me.Expedition.Lignes, Rang)
                updtNewLines = Nothing
                ' Draws the lines starting from index 0, so kept and new lines are all shown; the
                ' add and duplicate paths pass the first new index instead.
                Me.AfficheLignes(True, 0, -1, Nothing)
            End If

            ' Fills Commande, which every following step reads, so it must run before the
            ' forwarding agent, priority and site are copied.
            Me.GetExchangeOrderInfos()

            Me.Expedition.IDTransitaire = Me.Commande.idTransitaire
            Me.CBX_FORWARDAGENT.SelectedValue = Me.Expedition.IDTransitaire

            Me.Expedition.IDCriticite = Me.Commande.IDCriticite
            ' A priority of 0 means none, and the combo is left as it is.
            If Me.Expedition.IDCriticite <> 0 Then
                ' Items are selected one by one until SelectedValue equals the wanted id; if no
                ' item matches, the last item stays selected.
                For Each value In CBX_PRIORITYLEVEL.Items
                    CBX_PRIORITYLEVEL.SelectedItem = value
                    If Me.CBX_PRIORITYLEVEL.SelectedValue = Me.Expedition.IDCriticite Then
                        Exit For
                    End If
                Next
            End If

            Me.Expedition.IDSite = Me.Commande.IDSite
            ' Same search as for the priority; because ChargementEnCours is still True, each trial
            ' selection does not trigger the site handler's reset of lines and document number.
            If Me.Expedition.IDSite <> 0 Then
                For Each value In CBX_SITE.Items
                    CBX_SITE.SelectedItem = value
                    If CBX_SITE.SelectedValue = Me.Expedition.IDSite Then
                        Exit For
                    End If
                Next
            End If

            ' Refreshes the add menu for the delivery type just set and for a possible bundle.
            Me.UpdateMenuContextAdd()
        Catch ex As Exception
            ' Any failure in the load is reported with its message and stack trace; the form keeps
            ' whatever was loaded before the error.
            Dim erreur As New FRM_Erreur(ressource.GetString("Error_GettingDeliveryInfo"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_Receipt"), FRM_Erreur.MessageErreurIcone.Error)
            erreur.ShowDialog()
            erreur.Dispose()
        End Try

        ChargementEnCours = False

        ' Marks the form as modified by setting Changement directly, whereas the requisition path
        ' goes through SetFlagChangement.
        Me.Changement = True
    End Sub

    ''' <summary>
    ''' Follows the exchange-order path, with the repair order id, getInfosLignesFromRepairOrder and
    ''' GetRepairOrderInfos. Unlike that path, it also initialises the document number when the
    ''' order's site is found in the site combo.
    ''' </summary>
    Public Sub CreateDNFromRepairOrder(ByVal numero As String, ByVal idRep_CmdFour As Integer)

        Dim Index, Rang As Integer

        ChargementEnCours = True
        ' The second argument is True in all creation paths and False when the user changes the
        ' type in the combo.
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

            Me.FPS_DELIVERY_Sheet1.RowCount = 0

            'On commence par initialiser les autres variables
            Me.InitConstantes()
            Dim updtNewLines As TalvoVia.CLigneDelivery()
            ' Fetched by the repair order id stored on Expedition just before the Try.
            updtNewLines = webDelivery.getInfosLignesFromRepairOrder(Me.Expedition.m_idRep_CmdFour, "DELIVERY_PN", User.IDUser)
            If Not updtNewLines Is Nothing Then
                If Me.Expedition.Lignes Is Nothing Then
                    Rang = 0
                Else
                    ' As in the exchange-order path, new lines are appended after any kept ones.
                    Rang = Me.Expedition.Lignes.GetUpperBound(0) + 1
                End If
                ReDim Preserve Me.Expedition.Lignes(Rang + updtNewLines.GetUpperBound(0))
                updtNewLines.CopyTo(Me.Expedition.Lignes, Rang)
                updtNewLines = Nothing
                Me.AfficheLignes(True, 0, -1, Nothing)
            End If

            Me.GetRepairOrderInfos()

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
                        ' The number is initialised only once a matching site is selected, so it
                        ' is built for that site; when IDSite is 0 or not among the items, no
                        ' number is initialised here.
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

    ''' <summary>
    ''' Loads a customer requisition. Unlike the order paths, it calls no setDNType, so the delivery
    ''' type stays as already selected. It also cancels the pending reservation on the current
    ''' number and builds a new one, and fills the customer and partial-delivery fields.
    ''' </summary>
    Public Sub CreateDNFromRequisition(ByVal numero As String, ByVal idCmdClient As Integer)

        Dim Index, Rang As Integer

        ChargementEnCours = True
        Me.TBX_ORDER.Text = numero
        ' The customer order id is stored first because getInfosLignesRese reads it from
        ' Expedition.
        Me.Expedition.IDCmdClient = idCmdClient

        Try
            If Not Me.Expedition.Lignes Is Nothing Then
                For Index = 0 To Me.FPS_DELIVERY_Sheet1.RowCount - 1
                    If Not Me.LigneGroupe(Index, Me.FPS_DELIVERY_Sheet1) Then
                        Me.SupprimerLigneExpedition(Me.FPS_DELIVERY_Sheet1, Index)
                    End If

                Next
            End If

            Me.FPS_DELIVERY_Sheet1.RowCount = 0

            'On commence par initialiser les autres variables
            Me.InitConstantes()

            Dim updtNewLines As TalvoVia.CLigneDelivery()
            ' Lines of the requisition are fetched by customer order id and user id.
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

            ' Fills Commande, from which the transit agent, priority, site, customer and
            ' partial-delivery fields below are copied.
            Me.GetRequisitionInfos()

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


            ' Called after tryToAnnuleResa has used the current text of TBX_DELIVERY_NOTE, so the
            ' old number's reservation is cancelled before it is replaced.
            Me.InitDocNumber()

            Me.TBX_CUSTOMER.Text = Me.Commande.Client
            Me.TBX_CUSTOMERREF.Text = Me.Commande.RefClient
            ' The partial-delivery check box and its comment come from the order as they stand, so
            ' a requisition that refuses partial deliveries shows unchecked.
            Me.CHB_PARTIAL.Checked = Me.Commande.ExpeditionPartielle
            Me.RTB_PARTIAL.Text = Me.Commande.ComExpPartielle
            Me.UpdateMenuContextAdd()
        Catch ex As Exception
            Dim erreur As New FRM_Erreur(ressource.GetString("Error_GettingDeliveryInfo"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_Delivery"), FRM_Erreur.MessageErreurIcone.Error)
            erreur.ShowDialog()
            erreur.Dispose()
        End Try

        ChargementEnCours = False

        ' Goes through SetFlagChangement after the load flag is lowered.
        Me.SetFlagChangement(True)

        ' Only informs the user; the loaded lines and header stay in place whatever the answer.
        If Not Me.Commande.Eligible Then
            System.Windows.Forms.MessageBox.Show(Module1.GetLocalStr("DN_REQNOTELIGIBLE"), "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If

    End Sub
#End Region

#Region "Fermeture de fenetre"    
    ''' <summary>
    ''' Runs when the requisition list closes. Only an OK result goes on: the selected row's
    ''' customer is looked up, and a locked customer stops the process before any line is loaded.
    ''' </summary>
    Private Sub FRM_LISTE_REQUISITION_Closing(ByVal sender As Object, ByVal e As FormClosingEventArgs)

        With CType(sender, FRM_NewList)
            If .DialogResult = Windows.Forms.DialogResult.OK Then

                ' TESTER SI LE CLIENT EST BLOQUE, SI C EST LE CAS ON ARRETE TOUT
                Dim Ligne As TalvoVia.dts_listeCmdClient.TBL_VLIST_CMDCLIENTRow = CType(CType(sender, FRM_NewList).SelectedRow, TalvoVia.dts_listeCmdClient.TBL_VLIST_CMDCLIENTRow)
                ' Reads the idclient column of the first row that the free request returns for the
                ' selected order id.
                Dim idClient As Integer = CInt(Module1.webFreeRequest.ExecuteRequest("select idclient from cmdclient where idcmdclient = " + CStr(Ligne.IDCMDCLIENT)).Tables(0).Rows(0).Item("idclient"))

                ' A locked customer only gets the locked message; CreateDNFromRequisition is not
                ' called.
                If SPM_Core.Module1.rs_Customer.isCustomerLocked(idClient) Then
                    FRM_CUSTOMER.ShowLockedMessage()
                    Exit Sub
                End If
                'FIN DE TEST

                Me.CreateDNFromRequisition(Ligne.NUMDOC, Ligne.IDCMDCLIENT)

            End If
        End With

    End Sub
    ''' <summary>
    ''' Runs when the store picker closes. The first selected entry gives the store and location of
    ''' the active grid row, and the line is marked as changed.
    ''' </summary>
    Private Sub FRM_SELECT_STORE_Closing(ByVal sender As Object, ByVal e As CancelEventArgs)

        With CType(sender, FRM_Liste)
            Dim alSelectedID As System.Collections.ArrayList = .GetSelectedID

            If Not alSelectedID Is Nothing Then

                ' Raised so that handlers testing ChargementEnCours ignore the two cell writes
                ' below.
                ChargementEnCours = True

                ' Items 2 and 3 of the first selected entry are read late-bound, which Option
                ' Strict Off allows.
                Me.FPS_DELIVERY_Sheet1.Cells(Me.FPS_DELIVERY_Sheet1.ActiveRowIndex, Me.SAVE_FPS_COL_DELIVERY_STORE).Value = alSelectedID(0)(2)
                Me.FPS_DELIVERY_Sheet1.Cells(Me.FPS_DELIVERY_Sheet1.ActiveRowIndex, Me.SAVE_FPS_COL_DELIVERY_LOCATION).Value = alSelectedID(0)(3)

                'On passe la ligne au statut "Change"
                EtatsLignes(Me.FPS_DELIVERY_Sheet1.Cells(Me.FPS_DELIVERY_Sheet1.ActiveRowIndex, Me.SAVE_FPS_COL_DELIVERY_INDEX).Value) = Etat.Change

                ' Lowered before SetFlagChangement so the modification is recorded as a user
                ' change.
                ChargementEnCours = False

                Me.SetFlagChangement(True)

            End If
        End With
    End Sub
    ''' <summary>
    ''' Stores the inspection list edited in FRM_INSPECTIONLIST on the delivery line it was opened
    ''' for. IndexLigne is the grid row set by FPS_DELIVERY_ButtonClicked, converted here to the
    ''' line index through the hidden index column.
    ''' </summary>
    Private Sub FRM_INSPECTIONLIST_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        With CType(sender, FRM_INSPECTIONLIST)
            If .DialogResult = Windows.Forms.DialogResult.OK Then

                Dim currentRow As Integer = .IndexLigne
                Dim inspection As TalvoVia.CInspectionList = .getSetInspectionList

                'TEST POUR ENVOYER LES MAILS SI NECESSAIRE
                If Expedition.Lignes(Me.FPS_DELIVERY_Sheet1.Cells(currentRow, SAVE_FPS_COL_DELIVERY_INDEX).Value).InspectionList Is Nothing OrElse Not (Expedition.Lignes(Me.FPS_DELIVERY_Sheet1.Cells(currentRow, SAVE_FPS_COL_DELIVERY_INDEX).Value).InspectionList.Discrepancy.IDNumDoc = inspection.Discrepancy.IDNumDoc) OrElse Not (inspection.Discrepancy.Numero = Nothing OrElse inspection.Discrepancy.IDNumDoc <> Nothing) Then
                    ' Reached when the line had no inspection list before, when the discrepancy
                    ' document id has changed, or when the new discrepancy has a number but no
                    ' document id.
                    ChangementDiscrepancy = True
                End If


                ' The dialog's list replaces the line's one, and the grid's discrepancy cell shows
                ' its number.
                Expedition.Lignes(Me.FPS_DELIVERY_Sheet1.Cells(currentRow, SAVE_FPS_COL_DELIVERY_INDEX).Value).InspectionList = CType(.getSetInspectionList, TalvoVia.CInspectionList)
                Me.FPS_DELIVERY_Sheet1.Cells(currentRow, SAVE_FPS_COL_DELIVERY_DISCREPANCY).Value = Expedition.Lignes(Me.FPS_DELIVERY_Sheet1.Cells(currentRow, SAVE_FPS_COL_DELIVERY_INDEX).Value).InspectionList.Discrepancy.Numero
                'On passe la ligne au statut "Change"
                Me.EtatsLignes(Me.FPS_DELIVERY_Sheet1.Cells(currentRow, SAVE_FPS_COL_DELIVERY_INDEX).Value) = Etat.Change
                Me.SetFlagChangement(True)
            End If
        End With
    End Sub
    ''' <summary>
    ''' The packages tab is filled only the first time it is shown, and only for a delivery already
    ''' saved (IDExpedition not 0). A new delivery keeps an empty package grid until it has been
    ''' saved.
    ''' </summary>
    Private Sub TAB_DELIVERY_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAB_DELIVERY.SelectedIndexChanged

        Select Case TAB_DELIVERY.SelectedTab.Name
            Case "TAB_PACKAGES"
                ' TABPACKAGEDejaActive stays False until AfficheInfosColis has run once, so later
                ' visits to the tab keep edits already made in the grid.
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
    ''' <summary>
    ''' Asks which document to print: choice 1 prints the final check list through Impression. Any
    ''' other value returned by GetChoix prints the delivery note.
    ''' </summary>
    Private Sub PCT_PRINT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As FRM_ChoixImpression
        frm = New FRM_ChoixImpression(GetLocalStr("Title_visualInspectionList"), GetLocalStr("Title_DeliveryNote"))

        frm.ShowDialog()

        If frm.GetChoix = 1 Then
            Impression("CheckListExpe", "Title_FinalCheckList", "getPrintInfosCheckList")
        Else
            Me.ImpressionBordereau()
        End If


    End Sub
#End Region

#Region "GRDDELIVERY"

    ''' <summary>
    ''' The add menu is enabled only when it is visible and the type value is above Sale, or the
    ''' type is Sale and a repair order number is filled in. For example, a Sale delivery with an
    ''' empty repair order box gets the menu disabled.
    ''' </summary>
    Private Sub UpdateMenuContextAdd()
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

    ''' <summary>
    ''' Handles a user change of delivery type. It is ignored while loading and when the type does
    ''' not change. Lines are cleared when switching between sale and non-sale, the order fields and
    ''' site combo are enabled to match, and setDNType is applied for the new type.
    ''' </summary>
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

                ' And does not short-circuit, so the message box is shown whenever the line array
                ' exists, but Cancel only reverts the type when the array holds at least one line.
                If Module1.MsgBox("Message_DeleteLgnExp", "Title_Warning", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Cancel And Expedition.Lignes.Length > 0 Then
                    'Si l'utilisateur a cliqué sur annuler alors on rétablit le type dans la fenetre.
                    Me.CBX_DELIVERYTYPE.SelectedValue = Expedition.IDTypeSortie
                    Exit Sub
                End If

            End If

            ' Only a sale delivery lets the user pick a customer order; other types choose the
            ' site instead.
            TBX_ORDER.Enabled = Sale
            BTN_ORDER.Enabled = Sale
            CBX_SITE.Enabled = Not Sale

            UpdateMenuContextAdd()

            ' View and duplicate are disabled after a type change, since the active line may have
            ' been cleared.
            If CTXMNU_DELIVERY_VIEW.Visible Then CTXMNU_DELIVERY_VIEW.Enabled = False

            If CTXMNU_DELIVERY_DUPLICATE.Visible = True Then CTXMNU_DELIVERY_DUPLICATE.Enabled = False


            ' IDTypeSortie 1 is compared with Sale on the combo, so data is cleared only on a
            ' switch between sale and non-sale. For example, going from sale to repair order
            ' clears the customer order, lines and grid, while going from repair order to exchange
            ' order keeps them.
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

            ' Maps each stored type id to its DeliveryType; any id not listed falls back to
            ' Standard.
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

    ''' <summary>
    ''' Handles a user change of site. The reservation on the current document number is cancelled
    ''' and a new number is built. New line ranks restart at 1, and for every type except value 1
    ''' the lines, their states and the grid are cleared.
    ''' </summary>
    Private Sub CBX_SITE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_SITE.SelectedIndexChanged


        'On evite de lancer lévènement lors du chargement de la fenetre
        If Not Me.ChargementEnCours Then

            'On annule la reservation potentielle sur l'ancienne date (ou 01/01/1970 si plusieurs liaisons existants déjà)
            Module1.webDocType.tryToAnnuleResa(Me.Expedition.IDFormat, Me.TBX_DELIVERY_NOTE.Text, 0)


            Me.InitDocNumber()

            Me.RangNouvelleLigne = 1

            ' With type value 1 the lines stay; with any other type they are dropped along with
            ' their states.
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
    ''' Rows must keep their order because group and split lines are recognised by position;
    ''' FPS_DELIVERY_ButtonClicked walks the rows under a group row to reach its split lines.
    ''' </summary>
    Private Sub FPS_DELIVERY_AutoSortingColumn(ByVal sender As Object, ByVal e As AutoSortingColumnEventArgs) Handles FPS_DELIVERY.AutoSortingColumn
        ' Cancel Sort from Spread control
        e.Cancel = True

    End Sub
#End Region


#Region "Lignes"
    ''' <summary>
    ''' Opens the active line's part read-only, as a child of the same MDI parent; the window is
    ''' tracked in FenetresEnfants only when open returns True.
    ''' </summary>
    Private Sub CTXMNU_DELIVERY_VIEW_PN_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CTXMNU_DELIVERY_VIEW_PN.Click
        Dim newWindow As New FRM_PN()
        newWindow.IDPN = Me.FPS_DELIVERY_Sheet1.Cells(FPS_DELIVERY_Sheet1.ActiveRowIndex, SAVE_FPS_COL_DELIVERY_IDPN).Value
        newWindow.Mode = SPM_Core.Module1.ModeOuverture.Consultation
        newWindow.MdiParent = MdiParent
        newWindow.FenetreParent = Me
        If newWindow.open Then FenetresEnfants.Add(newWindow)
    End Sub

    ''' <summary>
    ''' Opens the stock of the active line's part on this site; the stock line picked there comes
    ''' back through AjouteInfosPN for the line kept in GetSetIndexLigneSpread.
    ''' </summary>
    Private Sub CTXMNU_DELIVERY_PNINFOS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CTXMNU_DELIVERY_PNINFOS.Click
        ' No active row (index -1) means no part to look up.
        If FPS_DELIVERY_Sheet1.ActiveRowIndex < 0 Then Exit Sub
        Dim frmInfos As New FRM_DeliveryInfos
        frmInfos.SetIDPN = CInt(FPS_DELIVERY_Sheet1.Cells(FPS_DELIVERY_Sheet1.ActiveRowIndex, SAVE_FPS_COL_DELIVERY_IDPN).Value)
        ' The stock shown is limited to the site selected in the combo.
        frmInfos.SetIDSite = CInt(CBX_SITE.SelectedValue)
        frmInfos.GetSetIndexLigneSpread = FPS_DELIVERY_Sheet1.ActiveRowIndex
        frmInfos.Mode = ModeOuverture
        frmInfos.MdiParent = MdiParent
        frmInfos.FenetreParent = Me
        If frmInfos.open() Then FenetresEnfants.Add(frmInfos)
    End Sub

    ''' <summary>
    ''' Parts picked in the site's part list come back as new lines to be served from stock
    ''' (through CTXMNU_DELIVERY_PNINFOS). Each entry is reference id, description id, part
    ''' number and description.
    ''' </summary>
    Private Sub CTXMNU_DELIVERY_ADD_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CTXMNU_DELIVERY_ADD.Click
        ' The part list is filtered on the selected site and allows extended selection, so several
        ' parts can be added at once.
        Dim Liste As New FRM_Liste(New FRM_Liste.Liste With {.TypeListe = FRM_Liste.TypeListe.ListePN}, True, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, CBX_SITE.SelectedValue, True, False, False)
        Liste.MdiParent = Me.MdiParent
        Liste.FenetreParent = Me
        ' The selection comes back through FRM_SELECT_PN_Closing when the list closes.
        AddHandler Liste.Closing, AddressOf FRM_SELECT_PN_Closing
        If Liste.Open Then
            FenetresEnfants.Add(Liste)
        End If
    End Sub

    ''' <summary>
    ''' Appends one line per picked part after the existing lines, then draws only the new ones.
    ''' </summary>
    Private Sub FRM_SELECT_PN_Closing(ByVal sender As Object, ByVal e As CancelEventArgs)
        Dim selected As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        ' A cancelled or empty selection adds nothing.
        If selected Is Nothing OrElse selected.Count = 0 Then Exit Sub

        ChargementEnCours = True
        Dim premier As Integer = 0
        ' New lines go after the current ones: with four lines (upper bound 3) and two parts
        ' picked, premier is 4 and the array grows to upper bound 5.
        If Expedition.Lignes IsNot Nothing Then premier = Expedition.Lignes.GetUpperBound(0) + 1
        ReDim Preserve Expedition.Lignes(premier + selected.Count - 1)
        For i As Integer = 0 To selected.Count - 1
            ' Each part is fetched by its reference id (item 0 of the entry) in its own
            ' one-element call, and the first returned line is used.
            Dim ligne As TalvoVia.CLigneDelivery = webDelivery.getPNInfos(New Integer() {CInt(selected(i)(0))})(0)
            ' RangNouvelleLigne gives each added line the next rank; it goes back to 1 when the
            ' site changes.
            ligne.Rang = RangNouvelleLigne
            RangNouvelleLigne += 1
            Expedition.Lignes(premier + i) = ligne
        Next
        ' Drawing starts at premier so the existing rows are not redrawn.
        AfficheLignes(True, premier, -1, Nothing)
        ChargementEnCours = False
        SetFlagChangement(True)
    End Sub

    ''' <summary>
    ''' Adds a copy of the active line right after it: same part, order link, units and price, but
    ''' no stock line, so nothing is shipped until a stock line is picked for it. A split line
    ''' keeps what remains to ship.
    ''' </summary>
    Private Sub CTXMNU_DELIVERY_DUPLICATE_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CTXMNU_DELIVERY_DUPLICATE.Click
        ChargementEnCours = True

        ' The array grows by one before the source is read; ub is the new slot at the end of the
        ' array, whatever the grid position of the source row.
        ReDim Preserve Expedition.Lignes(Expedition.Lignes.GetUpperBound(0) + 1)
        Dim ub As Integer = Expedition.Lignes.GetUpperBound(0)
        ' The hidden index column turns the active grid row into the source's index in
        ' Expedition.Lignes.
        Dim ir As Integer = FPS_DELIVERY_Sheet1.Cells(FPS_DELIVERY_Sheet1.ActiveRowIndex, SAVE_FPS_COL_DELIVERY_INDEX).Value
        Dim source As TalvoVia.CLigneDelivery = Expedition.Lignes(ir)

        Expedition.Lignes(ub) = New TalvoVia.CLigneDelivery
        With Expedition.Lignes(ub)
            .IDPN = source.IDPN
            .PN = source.PN
            .Description = source.Description
            .Serialise = source.Serialise
            .IDUOMExpedition = source.IDUOMExpedition
            .IDUOMCommande = source.IDUOMCommande
            .IDUOMBase = source.IDUOMBase
            .UOM = source.UOM
            .UnitCanBeCombined = source.UnitCanBeCombined
            .ConditionCommandee = source.ConditionCommandee
            .IDLigneCmdClient = source.IDLigneCmdClient
            .m_idRep_LgnCmdFour = source.m_idRep_LgnCmdFour
            .m_idRep_LgnCmdClient = source.m_idRep_LgnCmdClient
            .m_idExc_LgnCmdClient = source.m_idExc_LgnCmdClient
            .m_idExc_LgnCmdFour = source.m_idExc_LgnCmdFour
            .PrixUnitaire = source.PrixUnitaire
            .Devise = source.Devise
            .Rang = source.Rang + 1
            .RangParent = source.RangParent
            ' Quantities are copied only when the active row is a split line; otherwise the copy
            ' keeps the defaults of a new CLigneDelivery.
            If LigneSplit(FPS_DELIVERY_Sheet1.ActiveRowIndex, FPS_DELIVERY_Sheet1) Then
                .QteRestante = source.QteRestante
                .QteCommandee = source.QteCommandee
                .QteMax = source.QteMax
            End If
            ' Shipped quantity is zero and the line starts unticked, so the copy ships nothing
            ' until it is filled in.
            .QteExpediee = 0
            .Selection = False
        End With

        ' Draws from the new slot only, leaving the rows already shown untouched.
        AfficheLignes(True, ub, -1, Nothing)
        ChargementEnCours = False
        SetFlagChangement(True)
    End Sub

    ''' <summary>
    ''' Ticking a group line ticks the split lines under it; the discrepancy button opens the
    ''' inspection list of the line (FRM_INSPECTIONLIST_Closing stores it) and the certification
    ''' button its certificates.
    ''' </summary>
    Private Sub FPS_DELIVERY_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_DELIVERY.ButtonClicked
        ' The index column maps the clicked grid row to its line in Expedition.Lignes and
        ' EtatsLignes.
        Dim indexLigne As Integer = CInt(FPS_DELIVERY_Sheet1.Cells(e.Row, SAVE_FPS_COL_DELIVERY_INDEX).Value)

        If TypeOf (e.EditingControl) Is FarPoint.Win.FpCheckBox Then
            If e.Column = SAVE_FPS_COL_DELIVERY_SELECTION Then
                Dim valeur As Boolean = CBool(FPS_DELIVERY_Sheet1.Cells(e.Row, e.Column).Value)
                ' For a group row, the rows directly below it are updated while they are split
                ' lines, and the group's own line is left as it is. For example, with a group on
                ' row 2, split lines on rows 3 and 4 and a plain line on row 5, only rows 3 and 4
                ' change.
                If LigneGroupe(e.Row, FPS_DELIVERY_Sheet1) Then
                    Dim ir As Integer = e.Row + 1
                    While ir <= FPS_DELIVERY_Sheet1.RowCount - 1 AndAlso LigneSplit(ir, FPS_DELIVERY_Sheet1)
                        Expedition.Lignes(CInt(FPS_DELIVERY_Sheet1.Cells(ir, SAVE_FPS_COL_DELIVERY_INDEX).Value)).Selection = valeur
                        EtatsLignes(CInt(FPS_DELIVERY_Sheet1.Cells(ir, SAVE_FPS_COL_DELIVERY_INDEX).Value)) = Etat.Change
                        ir += 1
                    End While
                Else
                    Expedition.Lignes(indexLigne).Selection = valeur
                    EtatsLignes(indexLigne) = Etat.Change
                End If
                SetFlagChangement(True)
            End If

        ElseIf TypeOf (e.EditingControl) Is FarPoint.Win.FpButton Then
            Select Case e.Column
                Case SAVE_FPS_COL_DELIVERY_DISCREPANCY_BUTTON
                    ' Opened for the selected site and the line's part number; IndexLigne receives
                    ' the grid row, which FRM_INSPECTIONLIST_Closing turns back into a line index.
                    Dim FormInspectionList As New FRM_INSPECTIONLIST("E"c, CBX_SITE.SelectedValue, False, Expedition.Lignes(indexLigne).PN)
                    FormInspectionList.Mode = ModeOuverture
                    FormInspectionList.MdiParent = MdiParent
                    FormInspectionList.FenetreParent = Me
                    FormInspectionList.IndexLigne = e.Row
                    ' A line without an inspection list gets an empty one, so the dialog always
                    ' has a list to edit.
                    If Expedition.Lignes(indexLigne).InspectionList Is Nothing Then
                        FormInspectionList.getSetInspectionList = New TalvoVia.CInspectionList
                    Else
                        FormInspectionList.getSetInspectionList = Expedition.Lignes(indexLigne).InspectionList
                    End If
                    AddHandler FormInspectionList.Closing, AddressOf FRM_INSPECTIONLIST_Closing
                    If FormInspectionList.open Then
                        FenetresEnfants.Add(FormInspectionList)
                    End If

                Case SAVE_FPS_COL_DELIVERY_CERTIFICATION_BUTTON
                    Dim CertForm As New frm_certifs(Expedition.Lignes(indexLigne).Certif, ModeOuverture, True)
                    ' Certificates are kept only when the dialog returns OK and the form is not in
                    ' consultation mode; the dialog is disposed in every case.
                    If CertForm.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso ModeOuverture <> SPM_Core.Module1.ModeOuverture.Consultation Then
                        Expedition.Lignes(indexLigne).Certif = CertForm.Certif
                        EtatsLignes(indexLigne) = Etat.Change
                        SetFlagChangement(True)
                    End If
                    CertForm.Dispose()
            End Select
        End If
    End Sub
#End Region

#Region "Colis"
    ''' <summary>
    ''' A right click on a row that is not selected selects only that row. SelectionChanged is then
    ''' called directly so the package menu is enabled before the context menu opens.
    ''' </summary>
    Private Sub FPS_PACKAGES_CellClick(ByVal sender As Object, ByVal e As CellClickEventArgs) Handles FPS_PACKAGES.CellClick
        If e.ColumnHeader = False And e.RowHeader = False And e.Button = Windows.Forms.MouseButtons.Right Then
            If FPS_PACKAGES_Sheet1.IsSelected(e.Row, -1) = False Then
                FPS_PACKAGES_Sheet1.ClearSelection()
                FPS_PACKAGES_Sheet1.ActiveRowIndex = e.Row
                FPS_PACKAGES_Sheet1.AddSelection(e.Row, -1, 1, -1)
                Me.FPS_PACKAGES_SelectionChanged(sender, New SelectionChangedEventArgs(e.View, FPS_PACKAGES_Sheet1.GetSelection(0)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Packages are kept on a saved delivery, so New and Delete stay off while it is created.
    ''' </summary>
    Private Sub FPS_PACKAGES_SelectionChanged(ByVal sender As Object, ByVal e As SelectionChangedEventArgs) Handles FPS_PACKAGES.SelectionChanged
        If CTXMNU_PACKAGE_NEW.Visible Then
            CTXMNU_PACKAGE_NEW.Enabled = ModeOuverture <> SPM_Core.Module1.ModeOuverture.Creation
        End If
        If CTXMNU_PACKAGE_DELETE.Visible Then
            CTXMNU_PACKAGE_DELETE.Enabled = ModeOuverture <> SPM_Core.Module1.ModeOuverture.Creation
        End If
    End Sub

    ''' <summary>
    ''' Copies the edited cell into its package (found through the index column) and recomputes
    ''' volume and density; the flag keeps the cells written by the computation from coming back
    ''' here.
    ''' </summary>
    Private Sub FPS_PACKAGES_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_PACKAGES_Sheet1.CellChanged
        ' Cells written during loading are not copied back into packages.
        If ChargementEnCours Then Exit Sub
        ' The index column holds the package's position in Expedition.Colis and EtatsColis, not
        ' its displayed number.
        Dim IDColis As Integer = FPS_PACKAGES_Sheet1.Cells(e.Row, FPS_COL_DELIVERY_PACKAGE_INDEX).Value
        Dim valeur As Object = FPS_PACKAGES_Sheet1.Cells(e.Row, e.Column).Value
        Dim colis As TalvoVia.CPackage = Expedition.Colis(IDColis)
        Dim change As Boolean = True

        Select Case e.Column
            Case FPS_COL_DELIVERY_PACKAGE_LENGTH
                colis.Longueur = CDec(valeur)
            Case FPS_COL_DELIVERY_PACKAGE_WIDTH
                colis.Largeur = CDec(valeur)
            Case FPS_COL_DELIVERY_PACKAGE_HEIGHT
                colis.Hauteur = CDec(valeur)
            Case FPS_COL_DELIVERY_PACKAGE_WEIGHT
                colis.Poids = CDec(valeur)
            Case FPS_COL_DELIVERY_PACKAGE_DIM_UNIT
                colis.IDUniteDimension = CInt(valeur)
            Case FPS_COL_DELIVERY_PACKAGE_WEIGHT_UNIT
                colis.IDUnitePoids = CInt(valeur)
            Case FPS_COL_DELIVERY_PACKAGE_PRICE
                colis.PrixTransporteur = CDec(valeur)
            Case FPS_COL_DELIVERY_PACKAGE_CURRENCY
                colis.IDDevise = CInt(valeur)
            Case FPS_COL_DELIVERY_PACKAGE_NOTE
                colis.Commentaire = CStr(valeur)
            ' Other columns, such as the computed volume and density, change no package field and
            ' do not mark it as changed.
            Case Else
                change = False
        End Select
        If change Then
            EtatsColis(IDColis) = Etat.Change
            SetFlagChangement(True)
        End If

        ' CalculVolume and CalculMasseVolumique write cells that raise CellChanged again. The flag
        ' lets those nested calls store their values without starting another computation.
        If Not ModificationEnCours Then
            ModificationEnCours = True
            Select Case e.Column
                Case FPS_COL_DELIVERY_PACKAGE_LENGTH, FPS_COL_DELIVERY_PACKAGE_WIDTH, FPS_COL_DELIVERY_PACKAGE_HEIGHT
                    CalculVolume(e.Row)
                    CalculMasseVolumique(e.Row)
                Case FPS_COL_DELIVERY_PACKAGE_DIM_UNIT
                    CalculMasseVolumique(e.Row)
                    ' The volume unit text is the dimension unit's text followed by "3", so a unit
                    ' shown as Cm gives Cm3.
                    FPS_PACKAGES_Sheet1.Cells(e.Row, FPS_COL_DELIVERY_PACKAGE_VOLUME_UNIT).Text = ComboUniteDimension.SearchValue(CInt(valeur)) & "3"
                Case FPS_COL_DELIVERY_PACKAGE_WEIGHT_UNIT
                    CalculMasseVolumique(e.Row)
                    FPS_PACKAGES_Sheet1.Cells(e.Row, FPS_COL_DELIVERY_PACKAGE_VOLUMEWEIGHT_UNIT).Text = ComboUnitePoids.SearchValue(CInt(valeur))
            End Select
            ModificationEnCours = False
        End If
    End Sub

    Private Sub CTXMNU_PACKAGE_NEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_PACKAGE_NEW.Click
        ChargementEnCours = True

        ' The row is added first, so iMaxKey is the new row count: with two packages, the new
        ' package gets number 3 and index 2, which assumes Expedition.Colis has one slot per grid
        ' row.
        FPS_PACKAGES_Sheet1.RowCount += 1
        Dim iMaxKey As Integer = FPS_PACKAGES_Sheet1.RowCount
        If Expedition.Colis Is Nothing Then
            ReDim Expedition.Colis(0)
        Else
            ReDim Preserve Expedition.Colis(Expedition.Colis.GetUpperBound(0) + 1)
        End If
        ' EtatsColis is resized to match Expedition.Colis so both keep the same indexes.
        ReDim Preserve EtatsColis(Expedition.Colis.GetUpperBound(0))

        Expedition.Colis(iMaxKey - 1) = New TalvoVia.CPackage
        Expedition.Colis(iMaxKey - 1).Numero = iMaxKey
        EtatsColis(iMaxKey - 1) = Etat.Change

        FPS_PACKAGES_Sheet1.Cells(iMaxKey - 1, FPS_COL_DELIVERY_PACKAGE_NUMBER).Value = iMaxKey
        FPS_PACKAGES_Sheet1.Cells(iMaxKey - 1, FPS_COL_DELIVERY_PACKAGE_INDEX).Value = iMaxKey - 1

        ' Cleared before the default units are written, so CellChanged stores them in the package
        ' and fills the unit cells.
        ChargementEnCours = False
        SetFlagChangement(True)

        FPS_PACKAGES_Sheet1.Cells(iMaxKey - 1, FPS_COL_DELIVERY_PACKAGE_DIM_UNIT).Value = 1 'Cm
        FPS_PACKAGES_Sheet1.Cells(iMaxKey - 1, FPS_COL_DELIVERY_PACKAGE_WEIGHT_UNIT).Value = 2 'Kg
    End Sub

    ''' <summary>
    ''' Asks for confirmation, naming the package when a single row is selected. It then calls
    ''' SupprimerColis for each selected row and removes the rows from the grid.
    ''' </summary>
    Private Sub CTXMNU_PACKAGE_DELETE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_PACKAGE_DELETE.Click
        Dim sMessage As String
        Dim iNbRowsSelected As Integer = 0

        ' Rows are counted over all selection ranges: one range of three rows gives 3, and the
        ' general question is used.
        For i As Integer = 0 To FPS_PACKAGES_Sheet1.GetSelections.GetUpperBound(0)
            iNbRowsSelected += FPS_PACKAGES_Sheet1.GetSelection(i).RowCount
        Next i
        If iNbRowsSelected > 1 Then
            sMessage = ressource.GetString("Question_DeleteSelectedItems")
        Else
            sMessage = ressource.GetString("Question_DeletePackage") & " " & FPS_PACKAGES_Sheet1.Cells(FPS_PACKAGES_Sheet1.ActiveRowIndex, FPS_COL_DELIVERY_PACKAGE_NUMBER).Value & " ?"
        End If

        If MessageBox.Show(sMessage, ressource.GetString("Title_Delivery"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Dim liste As New ArrayList
            For i As Integer = 0 To FPS_PACKAGES_Sheet1.GetSelections.Length - 1
                For row As Integer = FPS_PACKAGES_Sheet1.GetSelection(i).Row To (FPS_PACKAGES_Sheet1.GetSelection(i).Row + FPS_PACKAGES_Sheet1.GetSelection(i).RowCount - 1)
                    ' SupprimerColis receives the package index from the hidden column before the
                    ' rows are removed, while the cells are still readable.
                    SupprimerColis(FPS_PACKAGES_Sheet1.Cells(row, FPS_COL_DELIVERY_PACKAGE_INDEX).Value)
                    liste.Add(row)
                Next row
            Next i
            ' Rows go from the highest index down so the indexes left in the list stay valid.
            liste.Sort()
            For i As Integer = liste.Count - 1 To 0 Step -1
                FPS_PACKAGES_Sheet1.Rows(CType(liste.Item(i), Integer)).Remove()
            Next i
            FPS_PACKAGES_Sheet1.ClearSelection()

            ' Nothing stays selected after the removal, so delete is disabled; new is enabled
            ' again once the grid is empty.
            If CTXMNU_PACKAGE_DELETE.Visible Then CTXMNU_PACKAGE_DELETE.Enabled = False
            If FPS_PACKAGES_Sheet1.RowCount = 0 AndAlso CTXMNU_PACKAGE_NEW.Visible Then CTXMNU_PACKAGE_NEW.Enabled = True
            If liste.Count > 0 Then SetFlagChangement(True)
        End If
    End Sub
#End Region
End Class
