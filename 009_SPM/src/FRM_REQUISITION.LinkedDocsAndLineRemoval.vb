' Loads the deliveries, purchase orders and invoices linked to the requisition from the web
' service into their grid sheets. It also removes a requisition line and copies the form's
' controls back into the Requisition object. Requisition.Lignes, EtatsLignes and EtatsCommentaires
' are parallel arrays, addressed through the hidden index column that each sheet of
' FPS_REQUISITION carries, except sheet 1, which every loop skips. A row whose index cell holds -1
' no longer points to any line. When a line is removed, ranks are renumbered before the arrays are
' compacted, because compaction shifts the position the rank lookup reads.
Imports FarPoint.Win.Spread
Imports VelveVik.FrameWork
Imports TalvoVia
Imports Spm_core
Imports DRADEREX_Wizard
Imports SPMStatus_Library
Partial Public Class FRM_REQUISITION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, I_Document_InfosAble

    'Tableau qui contient l'état de chaque ligne.

#Region "Methodes métiers"
    ''' <summary>
    ''' Runs only when the requisition has a customer order ID. If the call fails, an error dialog
    ''' is shown and the sheet keeps its previous data source.
    ''' </summary>
    Private Sub AfficheExpeditions()
        'Affichage des envois en cours
        If Requisition.IDCmdClient <> 0 Then
            Try
                ' The result is kept on Requisition.Expeditions as well as being bound to the
                ' grid, so both refer to the same data.
                Requisition.Expeditions = webRequisition.getInfosExpeditions(Requisition.IDCmdClient, "REQUISITION_DELIVERY", User.IDUser)
                FPS_DELIVERY_Sheet1.DataSource = Requisition.Expeditions
            Catch ex As Exception
                Dim err As New FRM_Erreur(ressource.GetString("Error_GettingDeliveriesList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
                err.ShowDialog()
                err.Dispose()

            End Try
        End If
    End Sub

    Private Sub AffichePO()
        'Affichage des POs en cours
        Dim setPO As DataSet
        ' If the call throws, setPO stays Nothing, and the check after the Try clears the grid.
        If Requisition.IDCmdClient <> 0 Then
            Try
                setPO = webRequisition.getInfosPO(Requisition.IDCmdClient, "REQUISITION_PO", User.IDUser)
                If Constantes.FPS_COL_REQUISITION_GENPO_STATUS_VISIBLE Then
                    For i As Integer = 0 To setPO.Tables(0).Rows.Count - 1
                        ' Replaces each status code with the resource string of that key. This is
                        ' done only when the status column is configured as visible.
                        setPO.Tables(0).Rows(i).Item("STATUT") = ressource.GetString(setPO.Tables(0).Rows(i).Item("STATUT"))
                    Next
                End If

            Catch ex As Exception
                Dim err As New FRM_Erreur(ressource.GetString("Error_GettingPOList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
                err.ShowDialog()
                err.Dispose()

            End Try
            ' An empty or missing result sets RowCount to 0 instead of binding, so stale rows from
            ' an earlier display are cleared.
            If setPO IsNot Nothing AndAlso setPO.Tables(0).Rows.Count > 0 Then
                FPS_PO_GEN_Sheet1.DataSource = setPO.Tables(0)
            Else
                FPS_PO_GEN_Sheet1.RowCount = 0
            End If
        End If
    End Sub

    Private Sub AfficheInvoice()
        'Affichage des factures en cours
        Dim setInvoice As DataSet
        If Requisition.IDCmdClient <> 0 Then
            Try
                ' Unlike the delivery and PO calls, this call passes only the order ID.
                setInvoice = webRequisition.getInfosInvoice(Requisition.IDCmdClient)
                If Constantes.FPS_COL_REQUISITION_INVOICE_STATUS_VISIBLE Then
                    For i As Integer = 0 To setInvoice.Tables(0).Rows.Count - 1
                        setInvoice.Tables(0).Rows(i).Item("STATUT") = ressource.GetString(setInvoice.Tables(0).Rows(i).Item("STATUT"))
                    Next
                End If

            Catch ex As Exception
                Dim err As New FRM_Erreur(ressource.GetString("Error_GettingPOList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
                err.ShowDialog()
                err.Dispose()

            End Try
            ' Same empty-result handling as the PO grid.
            If setInvoice IsNot Nothing AndAlso setInvoice.Tables(0).Rows.Count > 0 Then
                FPS_Invoice_Sheet1.DataSource = setInvoice.Tables(0)
            Else
                FPS_Invoice_Sheet1.RowCount = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes the line shown at row Ligne. Every live line whose Rang or RangParent is strictly
    ''' greater than the removed line's Rang is decremented and marked Change. For example, removing
    ''' Rang 3 turns a line with Rang 5 and RangParent 4 into Rang 4 and RangParent 3. A line whose
    ''' RangParent equals 3 is left unchanged.
    ''' </summary>
    Private Sub SupprimerLigneReq(ByVal SheetView As FarPoint.Win.Spread.SheetView, _
                                 ByVal Ligne As Integer)

        Dim IndexLigneRequisition As Integer


        IndexLigneRequisition = CInt(SheetView.Cells(Ligne, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value)

        'Gestion des rangs
        'Mise à jour des rangParent dans la Requisition
        For i As Integer = 0 To FPS_REQUISITION.Sheets.Count - 1
            If i <> 1 Then
                For j As Integer = 0 To FPS_REQUISITION.Sheets(i).RowCount - 1
                    ' Rows already marked -1 are skipped, since they no longer index any line.
                    If FPS_REQUISITION.Sheets(i).Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value <> -1 Then
                        If Requisition.Lignes(CInt(FPS_REQUISITION.Sheets(i).Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value)).RangParent > _
                            Requisition.Lignes(IndexLigneRequisition).Rang Then
                            Requisition.Lignes(CInt(FPS_REQUISITION.Sheets(i).Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value)).RangParent -= 1
                            ' Keeps the grid's parent column in step with RangParent.
                            FPS_REQUISITION.Sheets(i).Cells(j, SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Value -= 1
                            EtatsLignes(CInt(FPS_REQUISITION.Sheets(i).Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value)) = Etat.Change
                        End If
                        If Requisition.Lignes(CInt(FPS_REQUISITION.Sheets(i).Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value)).Rang > _
                            Requisition.Lignes(IndexLigneRequisition).Rang Then
                            Requisition.Lignes(CInt(FPS_REQUISITION.Sheets(i).Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value)).Rang -= 1
                            EtatsLignes(CInt(FPS_REQUISITION.Sheets(i).Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value)) = Etat.Change
                        End If
                    End If
                Next
            End If

        Next

        ' One rank is freed, so the rank given to the next new line drops by one.
        RangNouvelleLigne -= 1

        ' A line with m_ID 0 has never been saved. It is removed from the arrays entirely, and the
        ' row's index cell is set to -1. A saved line stays in the arrays with IDPN set to 0 and
        ' marked Change, and its comments are taken out of the grid.
        If Requisition.Lignes(IndexLigneRequisition).m_ID = 0 Then
            'On recherche quelle ligne de tableau est associée à cette ligne de commande
            RetireLignesTableau(SheetView, IndexLigneRequisition)
            ' RetireLignesTableau only lowers indexes greater than the removed one, so this row
            ' still holds the old index until it is marked here.
            SheetView.Cells(Ligne, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value = -1

        Else
            Requisition.Lignes(IndexLigneRequisition).IDPN = 0
            EtatsLignes(IndexLigneRequisition) = Etat.Change
            If Requisition.Lignes(IndexLigneRequisition).Commentaires IsNot Nothing Then
                For i As Integer = 0 To Requisition.Lignes(IndexLigneRequisition).Commentaires.GetUpperBound(0)
                    RetireCommentaireTableau(IndexLigneRequisition, i, False)
                Next
            End If

        End If

        ' Flags the requisition as modified and asks for the comments to be refreshed.
        ChangementRequisition = True
        SetChangement(True)
        RefreshComment = True


    End Sub

    ''' <summary>
    ''' First lowers by one every index cell greater than index, then shifts the three parallel
    ''' arrays left, then shrinks each one. For example, removing index 2 from five lines moves
    ''' index cells 3 and 4 to 2 and 3, moves elements 3 and 4 down to 2 and 3, and leaves each
    ''' array with upper bound 3.
    ''' </summary>
    Private Sub RetireLignesTableau(ByVal SheetView As FarPoint.Win.Spread.SheetView, _
                                   ByVal index As Integer)
        Dim i, j As Integer

        'On enlève à chaque pn lié l'index de la ligne de la commande qui est supprimée
        For i = 0 To FPS_REQUISITION.Sheets.Count - 1

            If i <> 1 Then
                For j = 0 To FPS_REQUISITION.Sheets(i).RowCount - 1
                    If FPS_REQUISITION.Sheets(i).Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value > index Then
                        FPS_REQUISITION.Sheets(i).Cells(j, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value -= 1
                    End If
                Next
            End If
        Next

        'On enlève du tableau la ligne de commande supprimée.
        For i = index + 1 To Requisition.Lignes.GetUpperBound(0)
            Requisition.Lignes(i - 1) = Requisition.Lignes(i)
            EtatsLignes(i - 1) = EtatsLignes(i)
            EtatsCommentaires(i - 1) = EtatsCommentaires(i)
        Next

        ' An array holding a single element becomes Nothing rather than empty. Code that later
        ' calls GetUpperBound on these arrays must check for Nothing first.
        If Requisition.Lignes.GetUpperBound(0) > 0 Then
            ReDim Preserve Requisition.Lignes(Requisition.Lignes.GetUpperBound(0) - 1)
        Else
            Requisition.Lignes = Nothing
        End If
        If EtatsLignes.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsLignes(EtatsLignes.GetUpperBound(0) - 1)
        Else
            EtatsLignes = Nothing
        End If
        If EtatsCommentaires.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsCommentaires(EtatsCommentaires.GetUpperBound(0) - 1)
        Else
            EtatsCommentaires = Nothing
        End If


    End Sub

    ''' <summary>
    ''' Copies the header controls into Requisition. For priority, site and forwarding account,
    ''' SelectedIndex -1 means no choice. For payment delay, payment mode and VAT, index 0 maps to
    ''' ID 0. Currency is copied whatever is selected.
    ''' </summary>
    Private Sub MiseAJourClasseRequisition()
        Requisition.Numero = TBX_NUMBER.Text
        Requisition.Commentaire = RTB_COMMENT.Text
        Requisition.DateCmd = DTP_DATE.Value
        Requisition.DateReceptionCmd = DTP_RECEIPT.Value
        Requisition.Operateur = TBX_USER.Text
        Requisition.RefClient = TBX_CUSTOMER_REF.Text
        Requisition.ExpeditionPartielle = CHB_PARTIAL.Checked
        Requisition.ComExpPartielle = RTB_PARTIAL.Text
        If CBX_PRIORITYLEVEL.SelectedIndex <> -1 Then
            Requisition.IDCriticite = CBX_PRIORITYLEVEL.SelectedValue
        Else
            Requisition.IDCriticite = 0
        End If
        If CBX_PAYMENT_DELAY.SelectedIndex <> 0 Then
            Requisition.IDDelaisPaiement = CBX_PAYMENT_DELAY.SelectedValue
        Else
            Requisition.IDDelaisPaiement = 0
        End If

        Requisition.IDDevise = CBX_CURRENCY.SelectedValue
        If CBX_PAYMENT_MODE.SelectedIndex <> 0 Then
            Requisition.IDModePaiement = CBX_PAYMENT_MODE.SelectedValue
        Else
            Requisition.IDModePaiement = 0
        End If
        If CBX_SITE.SelectedIndex <> -1 Then
            Requisition.IDSite = CBX_SITE.SelectedValue
        Else
            Requisition.IDSite = 0
        End If

        If CBX_VAT.SelectedIndex <> 0 Then
            Requisition.IDTVA = CBX_VAT.SelectedValue
        Else
            Requisition.IDTVA = 0
        End If

        ' Statut des cases de validation ; une réquisition validée ou au-delà garde le sien.
        If Requisition.InfosStatut.IDStatut < TalvoVia.Statut.Requisition.Validée Then
            ' Validated takes precedence over waiting for validation, which takes precedence over
            ' in progress.
            Requisition.InfosStatut.IDStatut = If(CHB_VALIDATED.Checked, TalvoVia.Statut.Requisition.Validée, If(CHB_WAITINGVALIDATION.Checked, TalvoVia.Statut.Requisition.EnAttenteDeValidation, TalvoVia.Statut.Requisition.EnCours))
        End If
        If CBX_FORWARDING_AGENT_ACCOUNT.SelectedIndex <> -1 Then
            ' The account is found by its position in Transitaire.Comptes, so the combo items must
            ' stay in the same order as that list.
            Requisition.Transitaire.IDCompte = Requisition.Transitaire.Comptes(CBX_FORWARDING_AGENT_ACCOUNT.SelectedIndex).IDCompte
        Else
            ' With no selection, the account is cleared only when a forwarding agent exists.
            If Requisition.Transitaire Is Nothing = False Then
                Requisition.Transitaire.IDCompte = 0
            End If

        End If

        ' Commits any pending edit in the binding, so the copy below includes it.
        bind_consigne.EndEdit()
        If Not Requisition.ConsigneExp Is Nothing Then
            ' A full copy is kept in m_dtsConsigneBak. ConsigneExp is then replaced by only its
            ' changed rows, and DataSet.GetChanges returns Nothing when there are no changes.
            m_dtsConsigneBak = CType(Requisition.ConsigneExp.Copy, DTS_cmdclient_consigneexp)
            Requisition.ConsigneExp = CType(Requisition.ConsigneExp.GetChanges, DTS_cmdclient_consigneexp)
        End If
    End Sub

    ''' <summary>
    ''' Passes each context menu, with the same MenuExtender1, to AjouteIcones.
    ''' </summary>
    Private Sub AfficheIcones()
        'Affichage des icones
        AjouteIcones(CTXMNU_REQUISITION, MenuExtender1)
        AjouteIcones(CTXMNU_CONTACT, MenuExtender1)
        AjouteIcones(CTXMNU_COMMENT, MenuExtender1)
        AjouteIcones(CTXMNU_KIT, MenuExtender1)
        AjouteIcones(CTXMNU_DELIVERY, MenuExtender1)
        AjouteIcones(CTXMNU_PO, MenuExtender1)
        AjouteIcones(CTXMNU_INVOICE, MenuExtender1)
    End Sub


    Private Sub ChargementToolTip()

    End Sub

#End Region
End Class
