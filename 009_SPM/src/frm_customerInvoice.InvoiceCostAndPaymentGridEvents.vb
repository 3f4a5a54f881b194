' These are the event handlers for the customer invoice form's three grids: invoice lines, global
' costs and payments. Each grid row holds a hidden index column that points to its slot in
' Facture.Lignes, Facture.Frais or Facture.Paiements. Handlers use that index to update the
' invoice object, mark the slot in EtatsLignes, EtatsFrais or EtatsPaiements, set Changement, and
' then recalculate totals. Child forms for costs, cost lists and part numbers are added to
' FenetresEnfants and send their results back through Closing handlers. ChargementEnCours is
' raised during bulk row changes, and the costs cell-change handler ignores edits while it is set.
Imports System.ComponentModel
Imports System.Data
Imports System.Data.SqlClient
Imports TalvoVia.CErreur
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports SPM_Core.Module1
Imports TelteRel.Module1
Imports TalvoVia

Partial Public Class frm_customerInvoice
    Inherits System.Windows.Forms.Form

#Region "Gestion de la grille invoice"
    ''' <summary>
    ''' Handles the selection checkbox. On a group row, the checkbox value spreads to the split rows
    ''' below it; on any other row, only that row is updated. After that, the regular cell-changed
    ''' handler runs, and the total is recalculated with the credit-note variant when m_flagCN is
    ''' set.
    ''' </summary>
    Private Sub updateSelectionClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs)
        Dim i As Integer
        If e.Column = SAVE_FPS_COL_INVOICE_SELECTION Then
            If LigneGroupe(e.Row, FPS_INVOICE_Sheet1) Then
                ' Split rows sit directly under their group row. Example: with a group at row 3,
                ' splits at rows 4 and 5, and row 6 not a split, the loop updates rows 4 and 5 and
                ' stops when LigneSplit(6) is False.
                i = e.Row + 1
                While LigneSplit(i, FPS_INVOICE_Sheet1)
                    ' The checkbox value is read from the group row (e.Row), not from row i, so
                    ' every split line takes the group's state.
                    Facture.Lignes(CType(FPS_INVOICE_Sheet1.Cells(i, SAVE_FPS_COL_INVOICE_INDEX).Value, Integer)).m_SelectionCreditNote = CType(FPS_INVOICE_Sheet1.Cells(e.Row, e.Column).Value, Boolean)
                    If m_flagCN Then
                        ' In credit-note mode, the discounted price is recomputed before the total
                        ' for each affected split row.
                        Call CalculPrixRemise(i, FPS_INVOICE.ActiveSheetIndex)
                        Call CalculPrixTotal(i, FPS_INVOICE.ActiveSheetIndex)
                    End If
                    EtatsLignes(CType(FPS_INVOICE_Sheet1.Cells(i, SAVE_FPS_COL_INVOICE_INDEX).Value, Integer)) = Etat.Change
                    Changement = True
                    ' Leaving the loop at the last row keeps LigneSplit from being asked about a
                    ' row past RowCount - 1.
                    If i <> FPS_INVOICE_Sheet1.RowCount - 1 Then
                        i = i + 1
                    Else : Exit While
                    End If
                End While
            Else
                Facture.Lignes(CType(FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_INDEX).Value, Integer)).m_SelectionCreditNote = CType(FPS_INVOICE_Sheet1.Cells(e.Row, e.Column).Value, Boolean)
                SelectLigneCN(e)
                EtatsLignes(CType(FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_INDEX).Value, Integer)) = Etat.Change
                Changement = True
            End If
        End If

        ' Runs for every checkbox click, even outside the selection column, so the normal
        ' cell-change handling follows any checkbox toggle.
        Call FPS_INVOICE_Sheet1_CellChanged(sender, New SheetViewEventArgs(e.Row, e.Column))
        If Not m_flagCN Then
            CalculMontantTotalHT()
        Else
            CalculMontantTotalHT_CN()
        End If
    End Sub

    ''' <summary>
    ''' Recalculates discount and then total for the clicked row, in credit-note mode only; outside
    ''' it, nothing happens.
    ''' </summary>
    Private Sub SelectLigneCN(ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs)
        If m_flagCN Then
            Call CalculPrixRemise(e.Row, FPS_INVOICE.ActiveSheetIndex)
            Call CalculPrixTotal(e.Row, FPS_INVOICE.ActiveSheetIndex)
        End If
    End Sub

    ''' <summary>
    ''' Checkbox clicks go to the selection logic. Button clicks are routed by column: the costs
    ''' button opens a non-modal cost form, and the certification button opens a modal certificate
    ''' viewer.
    ''' </summary>
    Public Sub FPS_INVOICE_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_INVOICE.ButtonClicked
        If TypeOf e.EditingControl Is FarPoint.Win.FpCheckBox Then
            updateSelectionClick(sender, e)
        End If

        If TypeOf e.EditingControl Is FarPoint.Win.FpButton Then
            Select Case e.Column
                'Affichage de la liste des des couts (HT)
                Case SAVE_FPS_COL_INVOICE_COSTS_BUTTON
                    ' Exchange rates are loaded for the line's exchange-rate date, passed as a
                    ' short date string. The cost form receives them together with the line's
                    ' currency ID and the currency text found from the currency column.
                    Dim dateCommande As Date = Facture.Lignes(CType(FPS_INVOICE.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_INVOICE_INDEX).Value, Integer)).m_ExchangeRateDate
                    Dim exchangeRateTemp As DataTable = Module1.getExchangeRates(dateCommande.ToShortDateString)

                    Dim ofrmCostHT As New FRM_Cost(Facture.Lignes(CType(FPS_INVOICE.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_INVOICE_INDEX).Value, Integer)).IDDevise, ComboSpreadCurrency.SearchValue(CType(FPS_INVOICE.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_INVOICE_CURRENCY).Value, Integer)), exchangeRateTemp)
                    ofrmCostHT.FenetreParent = Me
                    ofrmCostHT.MdiParent = Me.MdiParent
                    ' The row and sheet index are stored on the child form because it is
                    ' non-modal. FRM_Cost_Closing uses them later to find the right row, even if
                    ' the active row or sheet has changed by then.
                    ofrmCostHT.GetSetIndexLigne = e.Row
                    ofrmCostHT.GetSetIndexSheetView = FPS_INVOICE.ActiveSheetIndex
                    ofrmCostHT.Mode = m_ModeOuverture
                    ' Existing costs are passed only when the line already has some.
                    If Facture.Lignes(CType(FPS_INVOICE.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_INVOICE_INDEX).Value, Integer)).Frais IsNot Nothing Then
                        ofrmCostHT.GetSetFrais = Facture.Lignes(CType(FPS_INVOICE.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_INVOICE_INDEX).Value, Integer)).Frais
                    End If
                    ' The Closing handler is attached before the form opens, so the result is
                    ' captured whenever it closes.
                    AddHandler ofrmCostHT.Closing, AddressOf FRM_Cost_Closing
                    If ofrmCostHT.open Then FenetresEnfants.Add(ofrmCostHT)
                    'Affichage de la certifs (WW)
                Case SAVE_FPS_COL_INVOICE_CERTIFICATION_BUTTON
                    Dim certInvoice As CCert = Facture.Lignes(CType(FPS_INVOICE.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_INVOICE_INDEX).Value, Integer)).Certif
                    ' Clicking the button does nothing on lines that have no certificate.
                    If certInvoice Is Nothing Then Exit Sub
                    ' The dialog is modal and is disposed as soon as it closes.
                    Dim ofrmCertifPurch As New frm_certifs(certInvoice, 0, True)
                    ofrmCertifPurch.ShowDialog()
                    ofrmCertifPurch.Dispose()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Only a DialogResult of Yes writes anything back: the total into the costs column, the cost
    ''' array into the invoice line, and the line marked as changed. Any other result discards the
    ''' edits made in the cost form.
    ''' </summary>
    Private Sub FRM_Cost_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim frm As FRM_Cost = CType(sender, Global.SPM.FRM_Cost)
        If frm.DialogResult = Windows.Forms.DialogResult.Yes Then
            ' Uses the sheet index captured when the form opened, not the active sheet.
            FPS_INVOICE.Sheets(frm.GetSetIndexSheetView).Cells(frm.GetSetIndexLigne, SAVE_FPS_COL_INVOICE_COSTS).Value = frm.GetTotalFrais
            Facture.Lignes(CType(FPS_INVOICE.Sheets(frm.GetSetIndexSheetView).Cells(frm.GetSetIndexLigne, SAVE_FPS_COL_INVOICE_INDEX).Value, Integer)).Frais = CType(frm.GetSetFrais, CFrais())
            EtatsLignes(CType(FPS_INVOICE.Sheets(frm.GetSetIndexSheetView).Cells(frm.GetSetIndexLigne, SAVE_FPS_COL_INVOICE_INDEX).Value, Integer)) = Etat.Change
            Changement = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the part-number form in Consultation mode for the IDPN of the active row.
    ''' </summary>
    Private Sub CTXMNU_INVOICE_VIEW_PN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_INVOICE_VIEW_PN.Click
        Dim ofrmPN As New FRM_PN()
        ofrmPN.IDPN = CInt(FPS_INVOICE.ActiveSheet.Cells(FPS_INVOICE.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_INVOICE_IDPN).Value)
        ofrmPN.Mode = SPM_Core.Module1.ModeOuverture.Consultation
        ofrmPN.MdiParent = Me.MdiParent
        ofrmPN.FenetreParent = Me
        If ofrmPN.open() Then FenetresEnfants.Add(ofrmPN)
    End Sub

    Private Sub CTXMNU_INVOICE_REMOVE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_INVOICE_REMOVE.Click
        ' ChargementEnCours stays set while rows are removed, so change handlers that check it
        ' skip the intermediate states.
        ChargementEnCours = True
        RemovePNFacture(FPS_INVOICE.ActiveSheet, True)
        ChargementEnCours = False
    End Sub

    ''' <summary>
    ''' Appends a copy of the active row's invoice line to the end of Facture.Lignes. The
    ''' certificate is copied with Copy, the quantities are cleared, and Rang is set one above the
    ''' source line's.
    ''' </summary>
    Private Sub CTXMNU_INVOICE_DUPLICATE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ChargementEnCours = True
        'Création de la ligne (Dupliquée)
        ReDim Preserve Facture.Lignes(Facture.Lignes.GetUpperBound(0) + 1)
        Dim i As Integer = Facture.Lignes.GetUpperBound(0)
        Dim j As Integer = CType(FPS_INVOICE_Sheet1.Cells(FPS_INVOICE_Sheet1.ActiveRowIndex, SAVE_FPS_COL_INVOICE_INDEX).Value, Integer)

        Facture.Lignes(i) = New CLigneInvoice
        Facture.Lignes(i).BN = Facture.Lignes(j).BN
        If Facture.Lignes(j).Certif IsNot Nothing Then Facture.Lignes(i).Certif = Facture.Lignes(j).Certif.Copy
        Facture.Lignes(i).Condition = Facture.Lignes(j).Condition
        Facture.Lignes(i).DateFab = Facture.Lignes(j).DateFab
        Facture.Lignes(i).DatePeremption = Facture.Lignes(j).DatePeremption
        Facture.Lignes(i).DateSortie = Facture.Lignes(j).DateSortie
        Facture.Lignes(i).Description = Facture.Lignes(j).Description
        Facture.Lignes(i).Frais = Facture.Lignes(j).Frais
        Facture.Lignes(i).IDCommande = Facture.Lignes(j).IDCommande
        Facture.Lignes(i).IDCond = Facture.Lignes(j).IDCond
        Facture.Lignes(i).IDDevise = Facture.Lignes(j).IDDevise
        Facture.Lignes(i).IDLigneMouvement = Facture.Lignes(j).IDLigneMouvement
        Facture.Lignes(i).IDPN = Facture.Lignes(j).IDPN
        Facture.Lignes(i).IDUOM = Facture.Lignes(j).IDUOM
        Facture.Lignes(i).IDUOMBase = Facture.Lignes(j).IDUOMBase
        Facture.Lignes(i).NumeroMouvement = Facture.Lignes(j).NumeroMouvement
        Facture.Lignes(i).PN = Facture.Lignes(j).PN
        Facture.Lignes(i).PrixUnitaire = Facture.Lignes(j).PrixUnitaire
        Facture.Lignes(i).PrixUnitaireRemise = Facture.Lignes(j).PrixUnitaireRemise
        ' The quantities are left empty so they can be entered for the new line.
        Facture.Lignes(i).Qte = Nothing
        Facture.Lignes(i).QteRestante = Nothing
        Facture.Lignes(i).QteTotale = Nothing
        ' The duplicate's Rang is one more than its source line's Rang.
        Facture.Lignes(i).Rang = Facture.Lignes(j).Rang + 1
        Facture.Lignes(i).SN = Facture.Lignes(j).SN
        Facture.Lignes(i).UOM = Facture.Lignes(j).UOM

        ' Displays the new line i in the grid.
        AfficheLignes(True, i, Nothing)
        Changement = True
        ChargementEnCours = False
    End Sub
#End Region

#Region "Gestion des frais"
    ''' <summary>
    ''' Opens the cost list with extended selection, so several costs can be chosen at once. The
    ''' chosen costs come back through FRM_LISTE_COSTS_Closing.
    ''' </summary>
    Private Sub CTXMNU_COSTS_ADD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_COSTS_ADD.Click
        Dim frmListeFrais As New FRM_Liste(New FRM_Liste.Liste With {.TypeListe = FRM_Liste.TypeListe.ListeFrais},
                                                             True, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1, True, False, False)

        frmListeFrais.MdiParent = Me.MdiParent
        frmListeFrais.FenetreParent = Me
        AddHandler frmListeFrais.Closing, AddressOf FRM_LISTE_COSTS_Closing
        If frmListeFrais.Open Then FenetresEnfants.Add(frmListeFrais)
    End Sub

    Private Sub CTXMNU_COSTS_REMOVE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_COSTS_REMOVE.Click
        Dim msg As String
        Dim select_length As Integer = 0

        ' Adds up the rows in all selection ranges to choose the confirmation text. Example:
        ' ranges of 2 rows and 1 row give 3, which selects the plural message.
        For i = 0 To FPS_COSTS_Sheet1.GetSelections().GetUpperBound(0)
            select_length += FPS_COSTS_Sheet1.GetSelection(i).RowCount
        Next

        If select_length > 1 Then
            msg = ressource.GetString("Question_RemoveSelectedItems")
        Else
            ' For a single row, the message names the cost on the active row.
            msg = ressource.GetString("Question_RemoveCost") & " " & FPS_COSTS_Sheet1.Cells(FPS_COSTS_Sheet1.ActiveRowIndex, FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_COST).Value & " ?"
        End If

        ' The default button is No (Button2), so pressing Enter does not delete.
        If MessageBox.Show(msg, ressource.GetString("Title_Cost"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            Dim everyIndex As New ArrayList
            ' Each cost is removed from the invoice through its hidden index while the grid rows
            ' are still in place, and the row positions are collected for deletion afterwards.
            For j = 0 To FPS_COSTS_Sheet1.GetSelections().Length - 1
                For i As Integer = FPS_COSTS_Sheet1.GetSelection(j).Row To FPS_COSTS_Sheet1.GetSelection(j).Row + FPS_COSTS_Sheet1.GetSelection(j).RowCount - 1
                    SupprimerFrais(CType(FPS_COSTS_Sheet1.Cells(i, FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_INDEX).Value, Integer))
                    everyIndex.Add(i)
                Next
            Next

            ' Rows are deleted from the highest position to the lowest so earlier deletions do not
            ' shift the rows still waiting. Example: for rows 2 and 5, deleting 5 first keeps row
            ' 2 valid; deleting 2 first would move row 5 to row 4.
            everyIndex.Sort()
            For j As Integer = everyIndex.Count - 1 To 0 Step -1
                FPS_COSTS_Sheet1.Rows.Remove(CInt(everyIndex(j)), 1)
            Next
            FPS_COSTS_Sheet1.ClearSelection()
            ' The selection has just been cleared, so remove is disabled until a new selection is
            ' made.
            If CTXMNU_COSTS_REMOVE.Visible Then CTXMNU_COSTS_REMOVE.Enabled = False
            Changement = True
            CalculMontantTotalHT()
        End If
    End Sub

    ''' <summary>
    ''' Each selected entry carries the cost ID at position 0 and its label at position 1. A cost is
    ''' added only if its ID is not already in the IDCOST column, so each cost appears at most once.
    ''' If nothing is returned, nothing is added.
    ''' </summary>
    Private Sub FRM_LISTE_COSTS_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim F As ArrayList = CType(sender, FRM_Liste).GetSelectedID

        If Not F Is Nothing Then
            For i As Integer = 0 To F.Count - 1
                Dim isInThis As Boolean = False
                For j As Integer = 0 To FPS_COSTS_Sheet1.RowCount - 1
                    If FPS_COSTS_Sheet1.Cells(j, FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_IDCOST).Value = F(i)(0) Then
                        isInThis = True
                        Exit For
                    End If
                Next
                If Not isInThis Then
                    AjouterFrais(CInt(F(i)(0)), CStr(F(i)(1)))
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Header clicks are ignored. Right-clicking a row that is not selected replaces the selection
    ''' with that whole row (-1 means all columns), so the context menu acts on the clicked row.
    ''' Right-clicking inside an existing selection keeps it as it is.
    ''' </summary>
    Private Sub FPS_COSTS_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_COSTS.CellClick
        If Not (e.ColumnHeader Or e.RowHeader) Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                If Not FPS_COSTS_Sheet1.IsSelected(e.Row, -1) Then
                    FPS_COSTS_Sheet1.ClearSelection()
                    FPS_COSTS_Sheet1.ActiveRowIndex = e.Row
                    FPS_COSTS_Sheet1.AddSelection(e.Row, -1, 1, -1)
                    ' The selection-changed handler is called directly so the remove menu item's
                    ' enabled state is updated for the new selection.
                    FPS_COSTS_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, FPS_COSTS_Sheet1.GetSelection(0)))
                End If
            End If
            'Cela fera gérer le pb, que rien n'est selectionné
            'dans le FPS_costs_selectionChanged
        End If
    End Sub

    ''' <summary>
    ''' Enables remove in every mode except Lecture. The menu item is only changed while it is
    ''' visible.
    ''' </summary>
    Private Sub FPS_COSTS_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_COSTS.SelectionChanged
        Select Case m_ModeOuverture
            Case Is = SPM_Core.Module1.ModeOuverture.Lecture
                If CTXMNU_COSTS_REMOVE.Visible Then CTXMNU_COSTS_REMOVE.Enabled = False
            Case Else
                If CTXMNU_COSTS_REMOVE.Visible Then CTXMNU_COSTS_REMOVE.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' While not loading, copies edits in the value or currency column into Facture.Frais at the
    ''' row's index. The cost is marked changed and totals are recalculated only when the new cell
    ''' value differs from the stored one.
    ''' </summary>
    Private Sub FPS_COSTS_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_COSTS_Sheet1.CellChanged
        If Not ChargementEnCours Then
            Dim index As Integer = CType(FPS_COSTS.ActiveSheet.Cells(e.Row, FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_INDEX).Value, Integer)

            Select Case CType(e.Column, Integer)
                Case FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_VALUE
                    If Facture.Frais(index).Valeur <> FPS_COSTS.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        Facture.Frais(index).Valeur = CType(FPS_COSTS.ActiveSheet.Cells(e.Row, e.Column).Value, Decimal)
                        EtatsFrais(index) = Module1.Etat.Change
                        CalculMontantTotalHT()
                        Changement = True
                    End If

                Case FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_CURRENCY
                    If Facture.Frais(index).IDDevise <> FPS_COSTS.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        Facture.Frais(index).IDDevise = CType(FPS_COSTS.ActiveSheet.Cells(e.Row, e.Column).Value, Integer)
                        EtatsFrais(index) = Module1.Etat.Change
                        CalculMontantTotalHT()
                        Changement = True
                    End If

            End Select
        End If
    End Sub

#End Region

#Region "Gestion des paiements"
    ''' <summary>
    ''' Adds a payment row. Facture.Paiements is created if it is Nothing, or grown by one slot
    ''' otherwise, and the new slot gets a fresh CPaiement. The row starts with the current date,
    ''' the due total, and the form's currency and payment mode.
    ''' </summary>
    Private Sub CTXMNU_PAYMENT_ADD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_PAYMENT_ADD.Click
        FPS_PAYMENT_Sheet1.RowCount += 1

        If Facture.Paiements Is Nothing Then
            ReDim Facture.Paiements(0)
        Else
            ReDim Preserve Facture.Paiements(Facture.Paiements.GetUpperBound(0) + 1)
        End If

        ' EtatsPaiements is kept at the same upper bound as Facture.Paiements, so one index serves
        ' both arrays.
        ReDim Preserve EtatsPaiements(Facture.Paiements.GetUpperBound(0))
        Dim index As Integer = Facture.Paiements.GetUpperBound(0)

        Facture.Paiements(index) = New CPaiement

        ' The hidden index links the grid row to its array slot, so rows can later be removed
        ' without renumbering the array.
        FPS_PAYMENT_Sheet1.Cells(FPS_PAYMENT_Sheet1.RowCount - 1, FPS_COL_CUSTOMERINVOICE_PAYMENT_INDEX).Value = index
        FPS_PAYMENT_Sheet1.Cells(FPS_PAYMENT_Sheet1.RowCount - 1, FPS_COL_CUSTOMERINVOICE_PAYMENT_DATE).Value = DateTime.Now
        ' Spaces are removed before parsing the due total. Example: "1 250,00" becomes "1250,00"
        ' and is parsed with the current culture. An empty total leaves the amount blank.
        If TBX_DUETOTAL_IT.Text <> "" Then FPS_PAYMENT_Sheet1.Cells(FPS_PAYMENT_Sheet1.RowCount - 1, FPS_COL_CUSTOMERINVOICE_PAYMENT_VALUE).Value = Decimal.Parse(TBX_DUETOTAL_IT.Text.Replace(" ", ""))
        FPS_PAYMENT_Sheet1.Cells(FPS_PAYMENT_Sheet1.RowCount - 1, FPS_COL_CUSTOMERINVOICE_PAYMENT_CURRENCY).Value = CBX_CURRENCY.Text
        FPS_PAYMENT_Sheet1.Cells(FPS_PAYMENT_Sheet1.RowCount - 1, FPS_COL_CUSTOMERINVOICE_PAYMENT_MODE).Value = CBX_PAYMENTMODE.SelectedValue
        Changement = True
    End Sub

    ''' <summary>
    ''' Works the same way as cost removal, but for payments. It deletes from the model first, then
    ''' removes grid rows in reverse order, and finally recalculates the amount paid including tax.
    ''' </summary>
    Private Sub CTXMNU_PAYMENT_REMOVE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_PAYMENT_REMOVE.Click
        Dim msg As String
        Dim select_length As Integer = 0

        For i = 0 To FPS_PAYMENT_Sheet1.GetSelections().GetUpperBound(0)
            select_length += FPS_PAYMENT_Sheet1.GetSelection(i).RowCount
        Next

        If select_length > 1 Then
            msg = ressource.GetString("Question_RemoveSelectedItems")
        Else
            msg = ressource.GetString("Question_RemovePayment") & " " & FPS_PAYMENT_Sheet1.Cells(FPS_PAYMENT_Sheet1.ActiveRowIndex, FPS_COL_CUSTOMERINVOICE_PAYMENT_DATE).Value & " ?"
        End If

        If MessageBox.Show(msg, ressource.GetString("Title_Payment"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            Dim everyIndex As New ArrayList

            For j = 0 To FPS_PAYMENT_Sheet1.GetSelections().Length - 1
                For i As Integer = FPS_PAYMENT_Sheet1.GetSelection(j).Row To FPS_PAYMENT_Sheet1.GetSelection(j).Row + FPS_PAYMENT_Sheet1.GetSelection(j).RowCount - 1
                    SupprimerPaiement(CType(FPS_PAYMENT_Sheet1.Cells(i, FPS_COL_CUSTOMERINVOICE_PAYMENT_INDEX).Value, Integer))
                    everyIndex.Add(i)
                Next
            Next

            ' Sorting and then deleting in reverse order keeps the remaining row positions valid
            ' while rows are removed.
            everyIndex.Sort()
            For j As Integer = everyIndex.Count - 1 To 0 Step -1
                FPS_PAYMENT_Sheet1.Rows.Remove(CInt(everyIndex(j)), 1)
            Next
            FPS_PAYMENT_Sheet1.ClearSelection()
            If CTXMNU_PAYMENT_REMOVE.Visible Then CTXMNU_PAYMENT_REMOVE.Enabled = False
            Changement = True
            CalculMontantPayeTTC()
        End If
    End Sub

    ''' <summary>
    ''' Right-click behaviour matches the costs grid: a right-click on an unselected row replaces
    ''' the selection with that row, and a click inside an existing selection keeps it.
    ''' </summary>
    Private Sub FPS_PAYMENT_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_PAYMENT.CellClick
        If Not (e.ColumnHeader Or e.RowHeader) Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                If Not FPS_PAYMENT_Sheet1.IsSelected(e.Row, -1) Or (e.ColumnHeader And e.RowHeader) Then
                    FPS_PAYMENT_Sheet1.ClearSelection()
                    FPS_PAYMENT_Sheet1.ActiveRowIndex = e.Row
                    FPS_PAYMENT_Sheet1.AddSelection(e.Row, -1, 1, -1)
                    FPS_PAYMENT_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, FPS_PAYMENT_Sheet1.GetSelection(0)))
                End If
            End If
            'Cela fera gérer le pb, que rien n'est selectionné
            'dans le FPS_Payment_selectionChanged
        End If
    End Sub

    ''' <summary>
    ''' The same rule as the costs grid: remove is enabled in every mode except Lecture, and only
    ''' while the item is visible.
    ''' </summary>
    Private Sub FPS_PAYMENT_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_PAYMENT.SelectionChanged
        Select Case m_ModeOuverture
            Case Is = SPM_Core.Module1.ModeOuverture.Lecture
                If CTXMNU_PAYMENT_REMOVE.Visible Then CTXMNU_PAYMENT_REMOVE.Enabled = False
            Case Else
                If CTXMNU_PAYMENT_REMOVE.Visible Then CTXMNU_PAYMENT_REMOVE.Enabled = True
        End Select
    End Sub
#End Region

End Class
