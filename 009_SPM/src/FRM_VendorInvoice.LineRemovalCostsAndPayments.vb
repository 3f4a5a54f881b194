' Removes invoice lines from the invoice spread sheets, and fills and edits the cost and payment
' grids of the vendor invoice form. Invoice rows come in three kinds, told apart by cell contents:
' group rows whose index cell is -1, split rows whose PN cell is empty and which sit below a group
' row, and ordinary rows. RemovePNFacture sorts the selected rows into two lists: rows whose
' invoice lines go through SupprimerLigneFacture, and spread rows to delete. Each grid row's index
' cell points into the Facture arrays, and the parallel Etats arrays record per item whether it
' changed.
Imports System.Data.SqlClient
Imports TalvoVia.CFrais
Imports SPM.Constantes
Imports SPM.Module1
Imports TalvoVia

Partial Public Class FRM_VendorInvoice
    Inherits System.Windows.Forms.Form

#Region "CODE UTILISATEUR"

#Region "SUPPRESSION PN FACTURE"

    'PN INVOICE
    Private Sub RemovePNFacture(ByVal SheetView As FarPoint.Win.Spread.SheetView, Optional ByVal Question As Boolean = True)

        ' Stays Nothing when Question is False, because the message is only built and shown when a
        ' confirmation is asked for.
        Dim sQuestion As String = Nothing
        Dim NumberRowsSelected As Integer = 0
        ' Adds up the row counts of every selection block, so two blocks of 1 and 3 rows give 4
        ' and choose the generic multi-item message.
        For i As Integer = 0 To SheetView.GetSelections.GetUpperBound(0)
            NumberRowsSelected += SheetView.GetSelection(i).RowCount

        Next

        If Question = True Then
            If NumberRowsSelected > 1 Then

                sQuestion = ressource.GetString("Question_RemoveSelectedItems")
            Else
                ' With a single row, a split row gets the detailed message naming PN, order and
                ' receipt, while an ordinary row only names its PN.
                If LigneSplit(SheetView.ActiveRowIndex, SheetView) Then
                    Dim PN As String
                    Dim OrderNumber As String = CStr(SheetView.Cells(SheetView.ActiveRowIndex, SAVE_FPS_COL_INVOICE_ORDERNUMBER).Value)
                    Dim ReceiptNumber As String = CStr(SheetView.Cells(SheetView.ActiveRowIndex, SAVE_FPS_COL_INVOICE_RECEIPTNUMBER).Value)

                    Dim indexInitial As Integer = SheetView.ActiveRowIndex
                    ' Walks upward past every split row until it reaches the row that still holds
                    ' the PN, which is the row above the split block.
                    While LigneSplit(indexInitial, SheetView)
                        indexInitial -= 1
                    End While

                    PN = CStr(SheetView.Cells(indexInitial, SAVE_FPS_COL_INVOICE_PN).Value)

                    ' %1 becomes a line break and %2 to %3 to %4 take the PN, order number and
                    ' receipt number, so the resource text must contain those markers.
                    sQuestion = ressource.GetString("Question_RemoveInvoiceLine").Replace("%1", ControlChars.NewLine).Replace("%2", PN).Replace("%3", OrderNumber).Replace("%4", ReceiptNumber)
                Else
                    Dim PN As String = CStr(SheetView.Cells(SheetView.ActiveRowIndex, SAVE_FPS_COL_INVOICE_PN).Value)
                    ' Replaces every % in the resource text with the PN, matching
                    ' case-insensitively.
                    sQuestion = Replace(ressource.GetString("Question_RemovePNInvoice"), "%", PN, 1, -1, CompareMethod.Text)
                End If
            End If
        End If

        ' The No button is the default, so pressing Enter cancels; any answer other than Yes
        ' leaves the sheet untouched.
        If Question = True AndAlso MessageBox.Show(sQuestion, ressource.GetString("Title_Invoice"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        Dim Ligne, IDPN, SplitMain As Integer
        Suppression = True
        ' LignesASupprimer holds spread rows to delete; LignesARetirer holds rows whose invoice
        ' lines are also dropped from the invoice data. Both are kept free of duplicates because
        ' selection blocks can overlap.
        Dim LignesASupprimer As New ArrayList
        Dim LignesARetirer As New ArrayList
        For z As Integer = 0 To SheetView.GetSelections.Length - 1
            For l As Integer = SheetView.GetSelection(z).Row To SheetView.GetSelection(z).Row + SheetView.GetSelection(z).RowCount - 1
                ' Rows already queued as part of an earlier group are skipped, so a group and its
                ' splits are handled once.
                If Not LignesASupprimer.Contains(l) Then
                    ' A selected group row takes its whole split block with it: the group row is
                    ' only deleted from the sheet, while each split row below it is also dropped
                    ' from the invoice.
                    If LigneGroupe(l, SheetView) Then
                        If Not LignesASupprimer.Contains(l) Then LignesASupprimer.Add(l)
                        Dim i As Integer = l + 1
                        Do While LigneSplit(i, SheetView)
                            If Not LignesARetirer.Contains(i) Then LignesARetirer.Add(i)
                            If Not LignesASupprimer.Contains(i) Then LignesASupprimer.Add(i)
                            ' Stops at the last sheet row so LigneSplit is never asked for a row
                            ' past the end.
                            If Not i = SheetView.RowCount - 1 Then i += 1 Else Exit Do
                        Loop
                    Else
                        ' A selected split row only removes part of its group, so the remaining
                        ' splits decide whether the group shrinks, collapses into one line or
                        ' disappears.
                        If LigneSplit(l, SheetView) Then
                            Dim Main As Integer = l
                            'Cas où l appartient à un groupe de lignes non visible (split of split)
                            Do While Not LigneGroupe(Main, SheetView)
                                Main -= 1
                            Loop

                            'Supprimer externe sauf
                            'Fusionner externe
                            Dim j As Integer = Main + 1
                            ' LignesASupprimerGroupe collects the unselected splits that stay,
                            ' while LignesASauvegardeGroupe collects the selected splits being
                            ' removed.
                            Dim LignesASupprimerGroupe As New ArrayList
                            Dim LignesASauvegardeGroupe As New ArrayList
                            Do While LigneSplit(j, SheetView)
                                If SheetView.IsSelected(j, -1) Then
                                    LignesASauvegardeGroupe.Add(j)
                                Else
                                    LignesASupprimerGroupe.Add(j)
                                End If

                                If j <> SheetView.RowCount - 1 Then
                                    j += 1
                                Else
                                    Exit Do
                                End If
                            Loop
                            ' With two or more splits left, the selected splits are removed and
                            ' their quantities are taken off the group row.
                            If LignesASupprimerGroupe.Count > 1 Then
                                For k As Integer = 0 To LignesASauvegardeGroupe.Count - 1
                                    If Not LignesARetirer.Contains(LignesASauvegardeGroupe.Item(k)) Then LignesARetirer.Add(LignesASauvegardeGroupe.Item(k))
                                    If Not LignesASupprimer.Contains(LignesASauvegardeGroupe.Item(k)) Then LignesASupprimer.Add(LignesASauvegardeGroupe.Item(k))
                                    ' Subtracts the split's invoiced quantity from the group row;
                                    ' the next line does the same for the remaining quantity.
                                    SheetView.Cells(Main, SAVE_FPS_COL_INVOICE_INVOICEDQTY).Value -= SheetView.Cells(CInt(LignesASauvegardeGroupe.Item(k)), SAVE_FPS_COL_INVOICE_INVOICEDQTY).Value
                                    SheetView.Cells(Main, SAVE_FPS_COL_INVOICE_REMAININGQTY).Value -= SheetView.Cells(CInt(LignesASauvegardeGroupe.Item(k)), SAVE_FPS_COL_INVOICE_REMAININGQTY).Value
                                    ' The split's quantity is scaled by the Valeur of the UOM
                                    ' entry matching its line's IDUOM, so a split quantity of 2
                                    ' with a Valeur of 12 lowers the group quantity by 24.
                                    SheetView.Cells(Main, SAVE_FPS_COL_INVOICE_QTY).Value -= SheetView.Cells(CInt(LignesASauvegardeGroupe.Item(k)), SAVE_FPS_COL_INVOICE_QTY).Value * Facture.Lignes(SheetView.Cells(CInt(LignesASauvegardeGroupe.Item(k)), SAVE_FPS_COL_INVOICE_INDEX).Value).UOM(CType(SheetView.Cells(CInt(LignesASauvegardeGroupe.Item(k)), SAVE_FPS_COL_INVOICE_UOM).CellType, CSpreadCombo).getIndexFromValue(Facture.Lignes(SheetView.Cells(CInt(LignesASauvegardeGroupe.Item(k)), SAVE_FPS_COL_INVOICE_INDEX).Value).IDUOM)).Valeur
                                Next
                                SheetView.RemoveSpanCell(Main + 1, SAVE_FPS_COL_INVOICE_PN) 'si erreur 22 c'est le numéro de colonne PN (probleme avec colonne invoicing qui n'existe pas)
                                ' Re-creates the PN span from the first remaining split down to
                                ' the last remaining split, covering all rows between those two
                                ' indexes.
                                SheetView.AddSpanCell(LignesASupprimerGroupe(0), SAVE_FPS_COL_INVOICE_PN, LignesASupprimerGroupe.Item(LignesASupprimerGroupe.Count - 1) - LignesASupprimerGroupe.Item(0) + 1, K_COLSPAN)

                            ElseIf LignesASupprimerGroupe.Count = 1 Then 'si il n'y a plus qu'une ligne on transforme split en main
                                ' One split left: it is merged into the group row. The two lists
                                ' are passed in the order LignesASupprimer, LignesARetirer, which
                                ' the callee receives under the opposite parameter names.
                                TransformSplitToMain(LignesASupprimerGroupe(0), Main, SheetView, LignesASupprimer, LignesARetirer)
                            Else
                                ' No split left unselected: the group row is deleted from the
                                ' sheet and every split below it is dropped from both sheet and
                                ' invoice.
                                If Not LignesASupprimer.Contains(Main) Then LignesASupprimer.Add(Main)
                                Dim k As Integer = Main + 1
                                Do While LigneSplit(k, SheetView)
                                    If Not LignesARetirer.Contains(k) Then LignesARetirer.Add(k)
                                    If Not LignesASupprimer.Contains(k) Then LignesASupprimer.Add(k)
                                    If Not k = SheetView.RowCount - 1 Then k += 1 Else Exit Do
                                Loop
                            End If
                        Else
                            ' An ordinary row is dropped from the invoice and the sheet, together
                            ' with any split rows directly below it.
                            If Not LignesARetirer.Contains(l) Then LignesARetirer.Add(l)
                            If Not LignesASupprimer.Contains(l) Then LignesASupprimer.Add(l)
                            ' On the last row there is nothing below to check, so the split scan
                            ' is skipped.
                            If Not l = SheetView.RowCount - 1 Then
                                Dim i As Integer = l + 1
                                Do While LigneSplit(i, SheetView)
                                    If Not LignesARetirer.Contains(i) Then LignesARetirer.Add(i)
                                    If Not LignesASupprimer.Contains(i) Then LignesASupprimer.Add(i)
                                    If Not i = SheetView.RowCount - 1 Then i += 1 Else Exit Do
                                Loop
                            End If
                        End If
                    End If
                End If
            Next
        Next

        ' Invoice lines are dropped before any spread row is deleted, because
        ' SupprimerLigneFacture reads each row's index cell at its current position.
        LignesARetirer.Sort()
        For k As Integer = 0 To LignesARetirer.Count - 1
            IDPN = Facture.Lignes(SheetView.Cells(CInt(LignesARetirer.Item(k)), SAVE_FPS_COL_INVOICE_INDEX).Value).IDPN
            SupprimerLigneFacture(SheetView, LignesARetirer.Item(k))
        Next

        LignesASupprimer.Sort()
        ' Deleting from the highest row down keeps the positions of the rows still queued valid;
        ' deleting top-down would shift them.
        For k As Integer = LignesASupprimer.Count - 1 To 0 Step -1 'les lignes sont triées
            SheetView.Rows.Remove(LignesASupprimer(k), 1)
        Next

        ' Clearing the selection and disabling the view and remove menu items prevents acting on
        ' rows that no longer exist.
        SheetView.ClearSelection()

        If CTXMNU_INVOICE_VIEW.Visible Then CTXMNU_INVOICE_VIEW.Enabled = False
        If CTXMNU_INVOICE_REMOVE.Visible Then CTXMNU_INVOICE_REMOVE.Enabled = False
        ' Recomputes the untaxed total from what is left in the grids.
        CalculMontantTotalHT()

        Changement = True

    End Sub

    ''' <summary>
    ''' Copies the remaining split row onto the main row, except the PN span, making the main row an ordinary line.
    ''' </summary>
    Private Sub TransformSplitToMain(ByVal IndexLigneSplit As Integer, ByVal IndexLignePrincipale As Integer, ByVal SheetView As FarPoint.Win.Spread.SheetView, ByRef LignesARetirer As ArrayList, ByRef LignesASupprimer As ArrayList)
        'on transforme la ligne en ligne principale (on ajoute la partie merge et on creer la colonne invoicing
        SheetView.MoveRange(IndexLigneSplit, 0, IndexLignePrincipale, 0, 1, SAVE_FPS_COL_INVOICE_PN, False)
        ' Moves every column after the split row's PN span to the main row. With the PN column at
        ' 3 and a span of 2, columns 5 to the last are moved, so the main row keeps its own PN
        ' cells.
        SheetView.MoveRange(IndexLigneSplit, SAVE_FPS_COL_INVOICE_PN + SheetView.Cells(IndexLigneSplit, SAVE_FPS_COL_INVOICE_PN).ColumnSpan, IndexLignePrincipale, SAVE_FPS_COL_INVOICE_PN + SheetView.Cells(IndexLigneSplit, SAVE_FPS_COL_INVOICE_PN).ColumnSpan, 1, SheetView.ColumnCount - (SAVE_FPS_COL_INVOICE_PN + SheetView.Cells(IndexLigneSplit, SAVE_FPS_COL_INVOICE_PN).ColumnSpan), False)
        ' Sets the emptied split row's index cell to -1 so it no longer points at an invoice line.
        SheetView.Cells(IndexLigneSplit, SAVE_FPS_COL_INVOICE_INDEX).Value = -1
        'on retire toutes les lignes splits sauf ligne Principale
        Dim i As Integer = IndexLignePrincipale + 1
        ' The If guard ends the scan at the sheet's last row, where LigneSplit would read past the
        ' end.
        Do While If(i = SheetView.RowCount, False, LigneSplit(i, SheetView))
            ' Every other split of the group is queued in both lists; the merged split is handled
            ' after the loop.
            If i <> IndexLigneSplit Then
                If Not LignesASupprimer.Contains(i) Then LignesASupprimer.Add(i)
                If Not LignesARetirer.Contains(i) Then LignesARetirer.Add(i)
            End If
            i += 1
        Loop

        ' The merged split row goes only into the list received as the fourth parameter, which the
        ' caller fills with its sheet-deletion list.
        If Not LignesARetirer.Contains(IndexLigneSplit) Then LignesARetirer.Add(IndexLigneSplit)
        ' Unlocks the quantity, UOM, price, currency, discount and certification cells, since the
        ' main row is now edited directly as a normal line.
        SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_INVOICE_QTY).Locked = False
        SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_INVOICE_UOM).Locked = False
        SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_INVOICE_UNITPRICE).Locked = False
        SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_INVOICE_CURRENCY).Locked = False
        SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_INVOICE_DISCOUNT).Locked = False
        SheetView.Cells(IndexLignePrincipale, SAVE_FPS_COL_INVOICE_CERTIFICATION_BUTTON).Locked = False
        ' Clears the row header button picture of the main row, which no longer heads a split
        ' group.
        CType(SheetView.RowHeader.Cells(IndexLignePrincipale, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture = Nothing

    End Sub

    ''' <summary>
    ''' Drops one invoice line: renumbers the lines ranked after it, then either removes an unsaved
    ''' line outright or clears the PN of a saved one.
    ''' </summary>
    Private Sub SupprimerLigneFacture(ByVal SheetView As FarPoint.Win.Spread.SheetView, ByVal Ligne As Integer)

        ' Index of the line inside Facture.Lignes, read from the row's index cell.
        Dim IndexLigne As Integer = CInt(SheetView.Cells(Ligne, SAVE_FPS_COL_INVOICE_INDEX).Value)
        For i As Integer = 0 To FPS_INVOICE.Sheets.Count - 1
            ' Sheet 1 is left out of the renumbering scan. Every other sheet of FPS_INVOICE is
            ' scanned.
            If i <> 1 Then
                'recuperer index et PN
                For j As Integer = 0 To FPS_INVOICE.Sheets(i).RowCount - 1
                    ' Rows with index -1, such as group rows, have no invoice line and are
                    ' skipped.
                    If FPS_INVOICE.Sheets(i).Cells(j, SAVE_FPS_COL_INVOICE_INDEX).Value <> -1 Then
                        ' Lines ranked after the removed one move up by one. Removing rank 3 from
                        ' ranks 1 to 5 turns 4 and 5 into 3 and 4, and each is flagged changed.
                        If Facture.Lignes(CInt(FPS_INVOICE.Sheets(i).Cells(j, SAVE_FPS_COL_INVOICE_INDEX).Value)).Rang > Facture.Lignes(IndexLigne).Rang Then
                            Facture.Lignes(CInt(FPS_INVOICE.Sheets(i).Cells(j, SAVE_FPS_COL_INVOICE_INDEX).Value)).Rang -= 1
                            EtatsLignes(CInt(FPS_INVOICE.Sheets(i).Cells(j, SAVE_FPS_COL_INVOICE_INDEX).Value)) = Etat.Change
                        End If
                    End If
                Next
            End If
        Next
        ' The next free rank shrinks by one so a line added later does not leave a gap.
        RangNouvelleLigne -= 1

        ' IDLigne 0 means the line was never saved: it is removed from the arrays and its row's
        ' index cell is set to -1 so the row no longer points at it.
        If Facture.Lignes(IndexLigne).IDLigne = 0 Then
            RetireLignesTableau(SheetView, IndexLigne)
            SheetView.Cells(Ligne, SAVE_FPS_COL_INVOICE_INDEX).Value = -1
        Else
            'Supprimer le pn
            Facture.Lignes(IndexLigne).IDPN = 0
            EtatsLignes(IndexLigne) = Etat.Change
        End If

        Changement = True
    End Sub

#End Region

#Region "Frais"

    ''' <summary>
    ''' Loads the invoice's costs into the costs grid, one row per cost in array order, and marks
    ''' every cost unchanged.
    ''' </summary>
    Private Sub AfficheFrais()
        If Facture.Frais Is Nothing = False Then
            ' Sizes EtatsFrais to exactly one state per cost.
            ReDim Preserve EtatsFrais(Facture.Frais.GetUpperBound(0))

            For i As Integer = 0 To Facture.Frais.GetUpperBound(0)
                EtatsFrais(i) = Etat.Inchange
                ' Cell writes use i as the row, so the grid must be empty on entry for rows and
                ' costs to line up.
                FPS_COSTS_Sheet1.RowCount += 1
                FPS_COSTS_Sheet1.Cells(i, FPS_COL_VENDORINVOICE_GLOBALCOSTS_INDEX).Value = i
                FPS_COSTS_Sheet1.Cells(i, FPS_COL_VENDORINVOICE_GLOBALCOSTS_IDCOST).Value = Facture.Frais(i).IDFrais
                FPS_COSTS_Sheet1.Cells(i, FPS_COL_VENDORINVOICE_GLOBALCOSTS_COST).Value = Facture.Frais(i).Frais
                FPS_COSTS_Sheet1.Cells(i, FPS_COL_VENDORINVOICE_GLOBALCOSTS_VALUE).Value = Facture.Frais(i).Valeur
                FPS_COSTS_Sheet1.Cells(i, FPS_COL_VENDORINVOICE_GLOBALCOSTS_CURRENCY).Value = Facture.Frais(i).IDDevise

                Dim GCT As New FarPoint.Win.Spread.CellType.GeneralCellType
                If Facture.Lignes Is Nothing = False AndAlso Facture.Lignes(0).Frais Is Nothing = False Then
                    'imprime coche allocation
                    For j As Integer = 0 To Facture.Lignes(0).Frais.GetUpperBound(0)
                        If Facture.Lignes(0).Frais(j).IDFrais = Facture.Frais(i).IDFrais Then
                            ' A cost whose IDFrais appears in that line's costs gets the centered
                            ' allocation image; otherwise the cell keeps an empty general cell
                            ' type.
                            GCT.BackgroundImage = New FarPoint.Win.Picture(CType(images.GetObject("Allocation"), System.Drawing.Image))
                            GCT.BackgroundImage.AlignHorz = FarPoint.Win.HorizontalAlignment.Center
                        End If
                    Next
                End If
                FPS_COSTS_Sheet1.Cells(i, FPS_COL_VENDORINVOICE_GLOBALCOSTS_ALLOCATION).CellType = GCT
            Next

            ' Totals are recomputed only when costs exist.
            CalculMontantTotalHT()
        End If

    End Sub

    ''' <summary>
    ''' Appends a new cost with the given ID and label to Facture.Frais and to the grid, flagged as
    ''' changed.
    ''' </summary>
    Private Sub AjouterFrais(ByVal IDFrais As Integer, ByVal libelleFrais As String)

        If Facture.Frais Is Nothing Then
            ' The first cost creates a one-element array; later costs grow it by one while keeping
            ' existing entries.
            ReDim Facture.Frais(0)
        Else
            ReDim Preserve Facture.Frais(Facture.Frais.GetUpperBound(0) + 1)
        End If

        Dim indexFrais As Integer = Facture.Frais.GetUpperBound(0)
        Facture.Frais(indexFrais) = New CFrais
        Facture.Frais(indexFrais).IDFrais = IDFrais
        Facture.Frais(indexFrais).Frais = libelleFrais

        ' Keeps EtatsFrais the same length as Facture.Frais so the two stay aligned by index.
        ReDim Preserve EtatsFrais(Facture.Frais.GetUpperBound(0))
        EtatsFrais(Facture.Frais.GetUpperBound(0)) = Etat.Change

        Dim CurrentRow As Integer = FPS_COSTS_Sheet1.RowCount
        FPS_COSTS_Sheet1.RowCount += 1
        ' The index cell links the new grid row to its slot in Facture.Frais; value and currency
        ' stay empty for the user to fill in.
        FPS_COSTS_Sheet1.Cells(CurrentRow, FPS_COL_VENDORINVOICE_GLOBALCOSTS_INDEX).Value = Facture.Frais.GetUpperBound(0)
        FPS_COSTS_Sheet1.Cells(CurrentRow, FPS_COL_VENDORINVOICE_GLOBALCOSTS_IDCOST).Value = Facture.Frais(indexFrais).IDFrais
        FPS_COSTS_Sheet1.Cells(CurrentRow, FPS_COL_VENDORINVOICE_GLOBALCOSTS_COST).Value = Facture.Frais(indexFrais).Frais
        FPS_COSTS_Sheet1.Cells(CurrentRow, FPS_COL_VENDORINVOICE_GLOBALCOSTS_ALLOCATION).CellType = New FarPoint.Win.Spread.CellType.GeneralCellType

        Changement = True
    End Sub

    ''' <summary>
    ''' The allocation must be removed first, since it matches lines by the cost's IDFrais, which is
    ''' cleared below for saved costs.
    ''' </summary>
    Private Sub SupprimerFrais(ByVal index As Integer) 'Index = Index du frais dans tablau
        ' remove allocation button if needed
        RemoveRepartitionFrais(index)


        ' IDFraisLigne 0 means the cost was never saved and is removed outright; a saved cost
        ' keeps its slot with IDFrais set to 0 and is flagged changed.
        If Facture.Frais(index).IDFraisLigne = 0 Then
            RetireFraisTableau(index)
        Else
            'Supprimer le frais
            Facture.Frais(index).IDFrais = 0
            EtatsFrais(index) = Etat.Change
            Changement = True
        End If
    End Sub

    Private Sub RemoveRepartitionFrais(ByVal IndexFrais As Integer)
        ' Cycle throught one line to find match between the line's frais IDFrais and the allocation button's frais IDFrais. 
        ' Keep a log of the index. Then, move the items in front of that index left one by one.
        'Then resize the array by `upperbound -1`.


        If Facture.Lignes Is Nothing = False Then


            ' Visits every sheet except sheet 1 and every row that points at an invoice line,
            ' skipping group rows and rows marked -1.
            For s As Integer = 0 To FPS_INVOICE.Sheets.Count - 1
            If s <> 1 Then
            For i As Integer = 0 To FPS_INVOICE.Sheets(s).RowCount - 1

                If LigneGroupe(i, FPS_INVOICE.Sheets(s)) = False AndAlso FPS_INVOICE.Sheets(s).Cells(i, SAVE_FPS_COL_INVOICE_INDEX).Value <> -1 Then
                    Dim IndexLigne As Integer = CInt(FPS_INVOICE.Sheets(s).Cells(i, SAVE_FPS_COL_INVOICE_INDEX).Value)

                    If Facture.Lignes(IndexLigne).Frais Is Nothing = False Then

                        For j As Integer = 0 To Facture.Lignes(IndexLigne).Frais.GetUpperBound(0)
                            ' Only the first entry with the cost's IDFrais is removed from each
                            ' line, because Exit For leaves the scan after one match.
                            If Facture.Lignes(IndexLigne).Frais(j).IDFrais = Facture.Frais(IndexFrais).IDFrais Then
                                ' Shifts the later entries left over the match. Removing B from
                                ' [A, B, C] gives [A, C, C], and the shrink below leaves [A, C].
                                For k As Integer = j + 1 To Facture.Lignes(IndexLigne).Frais.GetUpperBound(0)
                                    Facture.Lignes(IndexLigne).Frais(k - 1) = Facture.Lignes(IndexLigne).Frais(k)
                                Next

                                ' A line whose only cost was removed gets Nothing instead of an
                                ' empty array, which other code checks with Is Nothing.
                                If Facture.Lignes(IndexLigne).Frais.GetUpperBound(0) > 0 Then
                                    ReDim Preserve Facture.Lignes(IndexLigne).Frais(Facture.Lignes(IndexLigne).Frais.GetUpperBound(0) - 1)
                                Else
                                    Facture.Lignes(IndexLigne).Frais = Nothing
                                End If
                                EtatsLignes(IndexLigne) = Etat.Change
                                Changement = True


                                ' Recomputes the line's cost amount for its row and sheet right
                                ' after its cost list changes.
                                CalculMontantFrais(IndexLigne, i, s)

                                Exit For
                            End If


                        Next
                    End If
                End If

            Next
            End If
            Next

        End If

    End Sub

#End Region

#Region "PAIEMENTS"

    ''' <summary>
    ''' Loads the invoice's payments into the payment grid in array order, marks each unchanged,
    ''' then recomputes the paid total.
    ''' </summary>
    Private Sub AffichePaiements()
        If Facture.Paiements Is Nothing = False Then
            ReDim Preserve EtatsPaiements(Facture.Paiements.GetUpperBound(0))

            For i As Integer = 0 To Facture.Paiements.GetUpperBound(0)
                EtatsPaiements(i) = Etat.Inchange
                ' As with costs, row i is written after each growth, so the grid must start empty.
                FPS_PAYMENT_Sheet1.RowCount += 1
                FPS_PAYMENT_Sheet1.Cells(i, FPS_COL_VENDORINVOICE_PAYMENT_INDEX).Value = i
                FPS_PAYMENT_Sheet1.Cells(i, FPS_COL_VENDORINVOICE_PAYMENT_IDPAYMENT).Value = Facture.Paiements(i).IDPaiement
                FPS_PAYMENT_Sheet1.Cells(i, FPS_COL_VENDORINVOICE_PAYMENT_DATE).Value = Facture.Paiements(i).DatePaiement
                FPS_PAYMENT_Sheet1.Cells(i, FPS_COL_VENDORINVOICE_PAYMENT_VALUE).Value = Facture.Paiements(i).Montant
                ' The currency shown is the form's currency combo text, not a value stored on the
                ' payment.
                FPS_PAYMENT_Sheet1.Cells(i, FPS_COL_VENDORINVOICE_PAYMENT_CURRENCY).Value = CBX_CURRENCY.Text
                FPS_PAYMENT_Sheet1.Cells(i, FPS_COL_VENDORINVOICE_PAYMENT_MODE).Value = Facture.Paiements(i).IDModePaiement
                FPS_PAYMENT_Sheet1.Cells(i, FPS_COL_VENDORINVOICE_PAYMENT_REFERENCE).Value = Facture.Paiements(i).Reference
                FPS_PAYMENT_Sheet1.Cells(i, FPS_COL_VENDORINVOICE_PAYMENT_BANK).Value = Facture.Paiements(i).Banque
                FPS_PAYMENT_Sheet1.Cells(i, FPS_COL_VENDORINVOICE_PAYMENT_ACCOUNT).Value = Facture.Paiements(i).Compte
                ' A rate of 0 leaves the rate cell blank instead of showing 0.
                If Facture.Paiements(i).Taux <> 0 Then FPS_PAYMENT_Sheet1.Cells(i, FPS_COL_VENDORINVOICE_PAYMENT_RATE).Value = Facture.Paiements(i).Taux
                FPS_PAYMENT_Sheet1.Cells(i, FPS_COL_VENDORINVOICE_PAYMENT_NOTE).Value = Facture.Paiements(i).Remarque
            Next
            CalculMontantPayeTTC()
        End If
    End Sub

#End Region

#End Region


    ''' <summary>
    ''' A row counts as split when its PN cell has no value; the PN is shown only on the row above a
    ''' split block, through a span.
    ''' </summary>
    Private Function LigneSplit(ByVal indexLigneSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView) As Boolean
        'Fonction qui retourne True si une ligne est Splittée
        Return SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_INVOICE_PN).Value = Nothing
    End Function

    ''' <summary>
    ''' A row counts as a group row when its index cell holds -1. TransformSplitToMain and
    ''' SupprimerLigneFacture also write -1 into rows they detach, so those rows read as group rows
    ''' afterward.
    ''' </summary>
    Private Function LigneGroupe(ByVal indexLigneSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView) As Boolean
        'Fonction qui retourne True si l'index d'une ligne Spread=-1 (groupe)
        Return SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_INVOICE_INDEX).Value = -1
    End Function

End Class
