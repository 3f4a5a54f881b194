' Removes invoice lines from the invoice grid and manages the invoice's global costs and payments,
' keeping the grid rows, the Facture object arrays and the parallel Etats* state arrays in step. A
' grid row with an index of -1 heads a group of split rows, which follow it with an empty PN cell;
' LigneGroupe and LigneSplit classify rows this way, and every removal walk depends on them. Rows
' that were never saved are dropped outright through the Retire* helpers. Saved ones are kept and
' flagged with Etat.Change, with a key field zeroed (IDPN, IDFrais or DatePaiement) so that a
' later save can act on them. Every change sets Changement.
Imports TalvoVia


Imports SPM_DBUpdater

Partial Public Class frm_customerInvoice
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument


    ''' <summary>
    ''' Deletes the selected rows of the given invoice sheet, optionally after a Yes/No prompt. It
    ''' first collects the affected rows into two lists and only then touches the grid, so row
    ''' numbers stay valid during the whole analysis.
    ''' </summary>
    Private Sub RemovePNFacture(ByVal SheetView As FarPoint.Win.Spread.SheetView, Optional ByVal Question As Boolean = True)
        Dim QuestionSuppression As String
        Dim NumDDP As String
        Dim NumCommande As String
        Dim PN As String

        Dim i As Integer = 0
        Dim j As Integer

        ' j ends up as the total number of selected rows across all selection ranges; it decides
        ' which prompt text is used and whether anything is done.
        For i = 0 To SheetView.GetSelections.GetUpperBound(0)
            j += SheetView.GetSelection(i).RowCount
        Next
        If Question And j > 0 Then
            If j > 1 Then
                QuestionSuppression = ressource.GetString("Question_RemoveSelectedItems")
            ElseIf j = 1 Then
                ' A single split row is described by its own order and delivery numbers, plus the
                ' PN of the nearest row above that has a PN.
                If LigneSplit(SheetView.GetSelection(0).Row, SheetView) Then
                    NumCommande = CStr(SheetView.Cells.Item(SheetView.GetSelection(0).Row, SAVE_FPS_COL_INVOICE_ORDERNUMBER).Value)
                    NumDDP = CStr(SheetView.Cells.Item(SheetView.GetSelection(0).Row, SAVE_FPS_COL_INVOICE_DELIVERYNUMBER).Value)
                    Dim k As Integer = SheetView.GetSelection(0).Row
                    While LigneSplit(k, SheetView)
                        k -= 1
                    End While
                    PN = CStr(SheetView.Cells.Item(k, SAVE_FPS_COL_INVOICE_PN).Value)
                    ' Placeholders in the resource text: %1 becomes a line break, %2 the PN, %3
                    ' the order number and %4 the delivery number.
                    QuestionSuppression = ressource.GetString("Question_RemoveInvoiceLine").Replace("%1", vbNewLine).Replace("%2", PN).Replace("%3", NumCommande).Replace("%4", NumDDP)
                Else
                    PN = CStr(SheetView.Cells.Item(SheetView.GetSelection(0).Row, SAVE_FPS_COL_INVOICE_PN).Value)
                    ' Count -1 replaces every "%" in the message, matched with text comparison.
                    QuestionSuppression = Replace(ressource.GetString("Question_RemovePNInvoice"), "%", PN, 1, -1, CompareMethod.Text)
                End If
            End If
        End If
        ' With nothing selected, only the Suppression flag is set and no row is touched.
        If j = 0 Then
            Suppression = True
        End If
        ' The prompt defaults to No. When Question is False the OrElse short-circuits, so the
        ' message text is never read.
        If j > 0 AndAlso (Not Question OrElse MessageBox.Show(QuestionSuppression, ressource.GetString("Title_Invoice"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes) Then
            Dim i2, j2 As Integer
            Dim key1 As Integer
            Dim LignesARetirer As ArrayList
            Dim LignesASupprimer As ArrayList
            Dim y As Integer
            Dim k3 As Integer
            Dim l2 As Integer
            Dim k2 As Integer

            ' LignesARetirer holds rows whose invoice lines go through SupprimerLigneFacture;
            ' LignesASupprimer holds grid rows to delete. A row may be in both lists, or only in
            ' the second, for example a group header.
            Suppression = True
            LignesASupprimer = New ArrayList
            LignesARetirer = New ArrayList

            'Dans cette boucle on retire les principales et on choisit les unsplitées à supprimer
            For i2 = 0 To SheetView.GetSelections.Length - 1
                For j2 = SheetView.GetSelection(i2).Row To SheetView.GetSelection(i2).Row + SheetView.GetSelection(i2).RowCount - 1
                    ' Skipping rows already queued keeps a group from being handled again when
                    ' several of its split rows are selected.
                    If Not LignesASupprimer.Contains(j2) Then
                        ' Selecting a group header removes the header and every split row that
                        ' follows it, stopping at the last grid row.
                        If LigneGroupe(j2, SheetView) Then
                            If Not LignesASupprimer.Contains(j2) Then
                                LignesASupprimer.Add(j2)
                            End If
                            k2 = j2 + 1

                            Do While LigneSplit(k2, SheetView)

                                If Not LignesARetirer.Contains(k2) Then
                                    LignesARetirer.Add(k2)
                                End If
                                If Not LignesASupprimer.Contains(k2) Then
                                    LignesASupprimer.Add(k2)
                                End If


                                If k2 <> SheetView.RowCount - 1 Then
                                    k2 = k2 + 1
                                Else
                                    Exit Do
                                End If
                            Loop
                        Else


                            ' A selected split row: find its group header i3 above it, then sort
                            ' the group's split rows into selected (facturesMere) and unselected
                            ' (Factures).
                            If LigneSplit(j2, SheetView) Then
                                'si la ligne principale n'est pas choisie pour suppression, 
                                'on supprime la derniere ligne non split de qte ou on met la 
                                'principale a 0 au lieu de split à 0

                                Dim i3 As Integer = j2
                                Do While Not LigneGroupe(i3, SheetView)
                                    i3 -= 1
                                Loop

                                Dim Factures As ArrayList
                                Dim facturesMere As ArrayList

                                facturesMere = New ArrayList
                                Factures = New ArrayList

                                k3 = i3 + 1
                                Do While LigneSplit(k3, SheetView)
                                    If SheetView.IsSelected(k3, -1) Then
                                        facturesMere.Add(k3)
                                    Else
                                        Factures.Add(k3)
                                    End If
                                    If k3 <> SheetView.RowCount - 1 Then
                                        k3 = k3 + 1
                                    Else
                                        Exit Do
                                    End If
                                Loop

                                ' More than one split row survives: the selected splits are
                                ' removed and their quantities are subtracted from the header's
                                ' totals.
                                If Factures.Count > 1 Then
                                    For l2 = 0 To facturesMere.Count - 1

                                        If Not LignesARetirer.Contains(facturesMere(l2)) Then
                                            LignesARetirer.Add(facturesMere(l2))
                                        End If

                                        If Not LignesASupprimer.Contains(facturesMere(l2)) Then
                                            LignesASupprimer.Add(facturesMere(l2))
                                        End If

                                        SheetView.Cells.Item(i3, SAVE_FPS_COL_INVOICE_INVOICEDQTY).Value -= SheetView.Cells.Item(facturesMere(l2), SAVE_FPS_COL_INVOICE_INVOICEDQTY).Value
                                        SheetView.Cells.Item(i3, SAVE_FPS_COL_INVOICE_REMAININGQTY).Value -= SheetView.Cells.Item(facturesMere(l2), SAVE_FPS_COL_INVOICE_REMAININGQTY).Value
                                        ' Quantity is subtracted in base units, that is the split
                                        ' quantity times the Valeur of its UOM; for example 2 of a
                                        ' UOM worth 12 lowers the header quantity by 24.
                                        SheetView.Cells.Item(i3, SAVE_FPS_COL_INVOICE_QTY).Value -= SheetView.Cells.Item(facturesMere(l2), SAVE_FPS_COL_INVOICE_QTY).Value * Facture.Lignes(SheetView.Cells.Item(facturesMere(l2), SAVE_FPS_COL_INVOICE_INDEX).Value).UOM(CType(SheetView.Cells.Item(facturesMere(l2), SAVE_FPS_COL_INVOICE_UOM).CellType, CSpreadCombo).getIndexFromValue(Facture.Lignes(SheetView.Cells.Item(facturesMere(l2), SAVE_FPS_COL_INVOICE_INDEX).Value).IDUOM)).Valeur

                                    Next l2
                                    ' The PN span is moved onto the survivors. For example, with a
                                    ' header at row 10, splits at 11–14 and 11–12 selected, the
                                    ' span leaves row 11 and covers rows 13–14.
                                    SheetView.RemoveSpanCell(i3 + 1, SAVE_FPS_COL_INVOICE_PN)

                                    SheetView.AddSpanCell(Factures(0), SAVE_FPS_COL_INVOICE_PN, (Factures(Factures.Count - 1) - Factures(0)) + 1, K_COLSPAN)

                                ElseIf Factures.Count = 1 Then
                                    ' Exactly one split survives, so it is merged into the header
                                    ' row and all other split rows of the group are queued.
                                    TransformSplitToMain(Factures(0), i3, SheetView, LignesASupprimer, LignesARetirer)
                                Else
                                    ' No unselected split remains, so the whole group, header
                                    ' included, is removed.
                                    If Not LignesASupprimer.Contains(i3) Then
                                        LignesASupprimer.Add(i3)
                                    End If


                                    k3 = i3 + 1
                                    Do While LigneSplit(k3, SheetView)
                                        If Not LignesARetirer.Contains(k3) Then
                                            LignesARetirer.Add(k3)
                                        End If
                                        If Not LignesASupprimer.Contains(k3) Then
                                            LignesASupprimer.Add(k3)
                                        End If


                                        If k3 <> SheetView.RowCount - 1 Then
                                            k3 = k3 + 1
                                        Else
                                            Exit Do
                                        End If
                                    Loop
                                End If
                            Else

                                ' An ordinary row is removed together with any split rows directly
                                ' below it.
                                If Not LignesARetirer.Contains(j2) Then
                                    LignesARetirer.Add(j2)
                                End If


                                If Not LignesASupprimer.Contains(j2) Then
                                    LignesASupprimer.Add(j2)
                                End If


                                If j2 <> SheetView.RowCount - 1 Then
                                    y = j2 + 1
                                    Do While LigneSplit(y, SheetView)

                                        If Not LignesARetirer.Contains(y) Then
                                            LignesARetirer.Add(y)
                                        End If

                                        If Not LignesASupprimer.Contains(y) Then
                                            LignesASupprimer.Add(y)
                                        End If


                                        If y <> SheetView.RowCount - 1 Then
                                            y = y + 1
                                        Else
                                            Exit Do
                                        End If
                                    Loop
                                End If
                            End If
                        End If
                    End If
                Next j2

            Next i2


            ' Invoice lines are processed before any grid row is deleted, because
            ' SupprimerLigneFacture reads the index cell at each listed row number.
            LignesARetirer.Sort()

            For i2 = 0 To LignesARetirer.Count - 1
                key1 = CInt(Facture.Lignes(SheetView.Cells.Item(LignesARetirer(i2), SAVE_FPS_COL_INVOICE_INDEX).Value).IDPN)
                SupprimerLigneFacture(SheetView, LignesARetirer(i2))
            Next i2

            LignesASupprimer.Sort()

            ' Rows are deleted from the highest number down so that the row numbers still waiting
            ' in the list do not shift.
            For i2 = LignesASupprimer.Count - 1 To 0 Step -1
                SheetView.Rows.Remove(LignesASupprimer.Item(i2), 1)
            Next i2

            ' With the selection cleared, the View and Remove context items are disabled until
            ' something is selected again.
            SheetView.ClearSelection()
            If CTXMNU_INVOICE_VIEW.Visible Then
                CTXMNU_INVOICE_VIEW.Enabled = False
            End If
            If CTXMNU_INVOICE_REMOVE.Visible Then
                CTXMNU_INVOICE_REMOVE.Enabled = False
            End If

            CalculMontantTotalHT()

            Changement = True

        End If


    End Sub

    ''' <summary>
    ''' Turns a group with one surviving split into a plain row. The split's cells are moved onto
    ''' the header row, the split row is marked -1, and the other split rows of the group are queued
    ''' in both lists.
    ''' </summary>
    Private Sub TransformSplitToMain(ByVal IndexLigneSplit As Integer, ByVal IndexLignePrincipale As Integer, ByVal SheetView As FarPoint.Win.Spread.SheetView, ByRef LignesARetirer As ArrayList, ByRef LignesASupprimer As ArrayList)
        ' First the columns before PN are moved, then the columns after the split's PN span; the
        ' PN cell itself is left as it is.
        SheetView.MoveRange(IndexLigneSplit, 0, IndexLignePrincipale, 0, 1, SAVE_FPS_COL_INVOICE_PN, False)
        SheetView.MoveRange(IndexLigneSplit, SAVE_FPS_COL_INVOICE_PN + SheetView.Cells(IndexLigneSplit, SAVE_FPS_COL_INVOICE_PN).ColumnSpan, IndexLignePrincipale, SAVE_FPS_COL_INVOICE_PN + SheetView.Cells(IndexLigneSplit, SAVE_FPS_COL_INVOICE_PN).ColumnSpan, 1, SheetView.ColumnCount - (SAVE_FPS_COL_INVOICE_PN + SheetView.Cells(IndexLigneSplit, SAVE_FPS_COL_INVOICE_PN).ColumnSpan), False)
        ' Marking the old split row -1 detaches it from any invoice line once its values have
        ' moved to the header row.
        SheetView.Cells.Item(IndexLigneSplit, SAVE_FPS_COL_INVOICE_INDEX).Value = -1
        Dim j As Integer = IndexLignePrincipale + 1

        ' The walk stops at the end of the grid or at the first row that has a PN, which ends the
        ' group.
        Do While (j <> SheetView.RowCount) AndAlso (LigneSplit(j, SheetView))
            If j <> IndexLigneSplit Then
                If Not LignesASupprimer.Contains(j) Then
                    LignesASupprimer.Add(j)
                End If
                If Not LignesARetirer.Contains(j) Then
                    LignesARetirer.Add(j)
                End If

            End If
            j = j + 1
        Loop
        ' The caller passes its grid-deletion list in this position, so the old split row is only
        ' deleted from the grid and is never sent to SupprimerLigneFacture.
        If Not LignesARetirer.Contains(IndexLigneSplit) Then
            LignesARetirer.Add(IndexLigneSplit)
        End If

        ' The header row is now an ordinary line, so its editable cells are unlocked and the
        ' row-header button picture is cleared.
        SheetView.Cells.Item(IndexLignePrincipale, SAVE_FPS_COL_INVOICE_QTY).Locked = False
        SheetView.Cells.Item(IndexLignePrincipale, SAVE_FPS_COL_INVOICE_UOM).Locked = False
        SheetView.Cells.Item(IndexLignePrincipale, SAVE_FPS_COL_INVOICE_UNITPRICE).Locked = False
        SheetView.Cells.Item(IndexLignePrincipale, SAVE_FPS_COL_INVOICE_CURRENCY).Locked = False
        SheetView.Cells.Item(IndexLignePrincipale, SAVE_FPS_COL_INVOICE_DISCOUNT).Locked = False
        SheetView.Cells.Item(IndexLignePrincipale, SAVE_FPS_COL_INVOICE_CERTIFICATION_BUTTON).Locked = False
        CType(SheetView.RowHeader.Cells(IndexLignePrincipale, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture = Nothing

    End Sub

    ''' <summary>
    ''' Removes the invoice line behind one grid row and closes the gap in the line ranks (Rang)
    ''' across the invoice sheets.
    ''' </summary>
    Private Sub SupprimerLigneFacture(ByVal SheetView As FarPoint.Win.Spread.SheetView, ByVal Ligne As Integer)
        Dim j As Integer
        Dim k As Integer
        Dim IndexLigne As Integer

        IndexLigne = CInt(SheetView.Cells.Item(Ligne, SAVE_FPS_COL_INVOICE_INDEX).Value)

        'Modification de l'index des lignes
        For j = 0 To FPS_INVOICE.Sheets.Count - 1
            ' Sheet 1 is skipped. Rows with index -1 have no invoice line and are skipped as well.
            If j <> 1 Then
                For k = 0 To FPS_INVOICE.Sheets(j).RowCount - 1
                    ' Every line ranked after the removed one moves up by one; removing rank 2
                    ' from ranks 1–4 turns 3 into 2 and 4 into 3.
                    If FPS_INVOICE.Sheets(j).Cells(k, SAVE_FPS_COL_INVOICE_INDEX).Value <> -1 AndAlso Facture.Lignes(FPS_INVOICE.Sheets(j).Cells(k, SAVE_FPS_COL_INVOICE_INDEX).Value).Rang > Facture.Lignes(IndexLigne).Rang Then
                        Facture.Lignes(FPS_INVOICE.Sheets(j).Cells(k, SAVE_FPS_COL_INVOICE_INDEX).Value).Rang -= 1
                        EtatsLignes(FPS_INVOICE.Sheets(j).Cells(k, SAVE_FPS_COL_INVOICE_INDEX).Value) = Etat.Change
                    End If
                Next k
            End If
        Next j
        RangNouvelleLigne -= 1

        ' A line with IDLigne 0 was never saved and is dropped from the tables. A saved line keeps
        ' its slot, gets IDPN = 0 and is marked changed.
        If Facture.Lignes(IndexLigne).IDLigne = 0 Then
            RetireLignesTableau(SheetView, IndexLigne)
            SheetView.Cells.Item(Ligne, SAVE_FPS_COL_INVOICE_INDEX).Value = -1
        Else
            Facture.Lignes(IndexLigne).IDPN = 0
            EtatsLignes(IndexLigne) = Etat.Change
        End If

        Changement = True

    End Sub


    ''' <summary>
    ''' Fills the costs sheet from Facture.Frais and refreshes the pre-tax total. Cost i is written
    ''' to row i, so the sheet is expected to start with no rows.
    ''' </summary>
    Private Sub AfficheFrais()
        Dim i As Integer

        If Not Facture.Frais Is Nothing Then
            For i = 0 To Facture.Frais.GetUpperBound(0)
                FPS_COSTS_Sheet1.RowCount += 1
                FPS_COSTS_Sheet1.Cells.Item(i, FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_INDEX).Value = i
                FPS_COSTS_Sheet1.Cells.Item(i, FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_IDCOST).Value = Facture.Frais(i).IDFrais
                FPS_COSTS_Sheet1.Cells.Item(i, FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_COST).Value = Facture.Frais(i).Frais
                FPS_COSTS_Sheet1.Cells.Item(i, FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_VALUE).Value = Facture.Frais(i).Valeur
                FPS_COSTS_Sheet1.Cells.Item(i, FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_CURRENCY).Value = Facture.Frais(i).IDDevise

            Next i
            CalculMontantTotalHT()
        End If
    End Sub

    ''' <summary>
    ''' Adds a new global cost with the given ID and label. It grows Facture.Frais by one and
    ''' appends a matching costs-sheet row whose index cell points to the new array slot.
    ''' </summary>
    Private Sub AjouterFrais(ByVal IDFrais As Integer, ByVal libelleFrais As String)
        Dim Index As Integer
        Dim LigneFpsCouts As Integer

        If Facture.Frais Is Nothing Then
            ReDim Facture.Frais(0)
        Else
            ReDim Preserve Facture.Frais(Facture.Frais.GetUpperBound(0) + 1)
        End If

        Index = Facture.Frais.GetUpperBound(0)
        Facture.Frais(Index) = New CFrais
        Facture.Frais(Index).IDFrais = IDFrais
        Facture.Frais(Index).Frais = libelleFrais
        ' EtatsFrais is grown in step with Facture.Frais, so both arrays share the same indexes. A
        ' new cost starts as Etat.Change.
        ReDim Preserve EtatsFrais(Facture.Frais.GetUpperBound(0))
        EtatsFrais(Facture.Frais.GetUpperBound(0)) = Etat.Change

        ' The new row goes after the existing rows; its value and currency cells are left empty.
        LigneFpsCouts = FPS_COSTS_Sheet1.RowCount

        FPS_COSTS_Sheet1.RowCount += 1

        FPS_COSTS_Sheet1.Cells.Item(LigneFpsCouts, FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_INDEX).Value = Facture.Frais.GetUpperBound(0)
        FPS_COSTS_Sheet1.Cells.Item(LigneFpsCouts, FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_IDCOST).Value = Facture.Frais(Index).IDFrais
        FPS_COSTS_Sheet1.Cells.Item(LigneFpsCouts, FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_COST).Value = Facture.Frais(Index).Frais

        Changement = True


    End Sub

    ''' <summary>
    ''' RemoveRepartitionFrais must run first, because it matches line costs on
    ''' Facture.Frais(index).IDFrais, which the saved-cost branch sets to 0.
    ''' </summary>
    Private Sub SupprimerFrais(ByVal index As Integer)
        '' Supprimer la repartition des frais globaux dans les lignes
        RemoveRepartitionFrais(index)
        '' Dans le cas d'une ligne ajoutée puis supprimée depuis le dernier enregistrement
        If Facture.Frais(index).IDFraisLigne = 0 Then
            RetireFraisTableau(index)


        Else
            ' A saved cost is kept with IDFrais = 0 and flagged changed.
            Facture.Frais(index).IDFrais = 0
            EtatsFrais(index) = Etat.Change
            Changement = True

        End If

    End Sub

    ''' <summary>
    ''' Removes a global cost from every non-header row of the first invoice sheet. It deletes the
    ''' first entry whose IDFrais matches from each line's own Frais array, then recomputes that
    ''' line's cost amount.
    ''' </summary>
    Private Sub RemoveRepartitionFrais(ByVal IndexFrais As Integer)
        Dim IndexLigne As Integer
        Dim i As Integer
        Dim FraisMax As Integer
        Dim autreFrais As Integer

        If Not Facture.Lignes Is Nothing Then
            For i = 0 To FPS_INVOICE_Sheet1.RowCount - 1
                If Not LigneGroupe(i, FPS_INVOICE_Sheet1) Then
                    IndexLigne = CInt(FPS_INVOICE_Sheet1.Cells.Item(i, SAVE_FPS_COL_INVOICE_INDEX).Value)

                    If Not Facture.Lignes(IndexLigne).Frais Is Nothing Then

                        For FraisMax = 0 To Facture.Lignes(IndexLigne).Frais.GetUpperBound(0)
                            If Facture.Lignes(IndexLigne).Frais(FraisMax).IDFrais = Facture.Frais(IndexFrais).IDFrais Then
                                'le frais à supprimer est stocké et on va complementer l'index de tous les frais
                                'de index+1 vers...
                                For autreFrais = FraisMax + 1 To Facture.Lignes(IndexLigne).Frais.GetUpperBound(0)
                                    ' Later entries shift down by one slot; for example [A,B,C]
                                    ' minus B becomes [A,C,C], and the ReDim below trims it to
                                    ' [A,C].
                                    Facture.Lignes(IndexLigne).Frais(autreFrais - 1) = Facture.Lignes(IndexLigne).Frais(autreFrais)
                                Next autreFrais
                                'si unique frais du tableau avant suppression
                                If Facture.Lignes(IndexLigne).Frais.GetUpperBound(0) > 0 Then


                                    ' The upper bound is tested before trimming, so 0 means the
                                    ' removed entry was the only one and the array is set to
                                    ' Nothing.
                                    ReDim Preserve Facture.Lignes(IndexLigne).Frais(Facture.Lignes(IndexLigne).Frais.GetUpperBound(0) - 1)

                                Else
                                    Facture.Lignes(IndexLigne).Frais = Nothing

                                End If
                                EtatsLignes(IndexLigne) = Etat.Change
                                Changement = True

                                ' After one match the line's costs are recomputed and the search
                                ' stops, so at most one entry per line is removed.
                                CalculMontantFrais(IndexLigne, i, 0)
                                Exit For
                            End If
                        Next FraisMax
                    End If
                End If
            Next i

        End If

    End Sub

    ''' <summary>
    ''' Fills the payments sheet from Facture.Paiements, resets every payment state to Etat.Inchange
    ''' and then refreshes the paid total. Payment i goes to row i, so the sheet must start empty.
    ''' </summary>
    Private Sub AffichePaiements()
        Dim i As Integer

        If Not Facture.Paiements Is Nothing Then
            ReDim Preserve EtatsPaiements(Facture.Paiements.GetUpperBound(0))
            For i = 0 To Facture.Paiements.GetUpperBound(0)
                EtatsPaiements(i) = Etat.Inchange
                FPS_PAYMENT_Sheet1.RowCount += 1

                FPS_PAYMENT_Sheet1.Cells.Item(i, FPS_COL_CUSTOMERINVOICE_PAYMENT_INDEX).Value = i
                FPS_PAYMENT_Sheet1.Cells.Item(i, FPS_COL_CUSTOMERINVOICE_PAYMENT_IDPAYMENT).Value = Facture.Paiements(i).IDPaiement
                FPS_PAYMENT_Sheet1.Cells.Item(i, FPS_COL_CUSTOMERINVOICE_PAYMENT_DATE).Value = Facture.Paiements(i).DatePaiement
                FPS_PAYMENT_Sheet1.Cells.Item(i, FPS_COL_CUSTOMERINVOICE_PAYMENT_VALUE).Value = Facture.Paiements(i).Montant
                ' Each row shows the invoice's currency from CBX_CURRENCY, not a currency stored
                ' on the payment.
                FPS_PAYMENT_Sheet1.Cells.Item(i, FPS_COL_CUSTOMERINVOICE_PAYMENT_CURRENCY).Value = CBX_CURRENCY.Text
                FPS_PAYMENT_Sheet1.Cells.Item(i, FPS_COL_CUSTOMERINVOICE_PAYMENT_MODE).Value = Facture.Paiements(i).IDModePaiement
                FPS_PAYMENT_Sheet1.Cells.Item(i, FPS_COL_CUSTOMERINVOICE_PAYMENT_REFERENCE).Value = Facture.Paiements(i).Reference
                FPS_PAYMENT_Sheet1.Cells.Item(i, FPS_COL_CUSTOMERINVOICE_PAYMENT_BANK).Value = Facture.Paiements(i).Banque
                FPS_PAYMENT_Sheet1.Cells.Item(i, FPS_COL_CUSTOMERINVOICE_PAYMENT_ACCOUNT).Value = Facture.Paiements(i).Compte
                ' A rate of 0 leaves the rate cell empty.
                If Facture.Paiements(i).Taux <> 0 Then
                    FPS_PAYMENT_Sheet1.Cells.Item(i, FPS_COL_CUSTOMERINVOICE_PAYMENT_RATE).Value = Facture.Paiements(i).Taux
                End If
                FPS_PAYMENT_Sheet1.Cells.Item(i, FPS_COL_CUSTOMERINVOICE_PAYMENT_NOTE).Value = Facture.Paiements(i).Remarque


            Next i
            CalculMontantPayeTTC()
        End If
    End Sub

    ''' <summary>
    ''' An unsaved payment (IDPaiement 0) is dropped from the tables. A saved one keeps its slot,
    ''' has its date cleared and is flagged changed.
    ''' </summary>
    Private Sub SupprimerPaiement(ByVal index As Integer)


        '' Dans le cas d'une ligne ajoutée puis supprimée depuis le dernier enregistrement
        If Facture.Paiements(index).IDPaiement = 0 Then
            RetirePaiementTableau(index)


        Else
            Facture.Paiements(index).DatePaiement = Nothing
            EtatsPaiements(index) = Etat.Change
            Changement = True

        End If

    End Sub



    ''' <summary>
    ''' True when the PN cell is unset or empty, which is how split rows below a group header are
    ''' recognised.
    ''' </summary>
    Private Function LigneSplit(ByVal indexLigneSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView) As Boolean
        'Fonction qui retourne True si une ligne est Splittée
        Return SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_INVOICE_PN).Value = Nothing
    End Function

    ''' <summary>
    ''' True when the row's index cell is -1. This covers group headers, and also rows that
    ''' SupprimerLigneFacture or TransformSplitToMain have detached from their invoice line.
    ''' </summary>
    Private Function LigneGroupe(ByVal indexLigneSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView) As Boolean
        'Fonction qui retourne True si l'index d'une ligne Spread=-1 (groupe)
        Return SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_INVOICE_INDEX).Value = -1
    End Function

End Class
