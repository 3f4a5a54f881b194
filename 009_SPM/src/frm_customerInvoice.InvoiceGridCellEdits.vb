' Reacts to edits in the invoice grid by copying each edited cell back into its invoice line,
' keeping split rows and their group row in step, then recomputing row and invoice totals. Control
' enters through the CellChanged handler. The line index is read from a hidden index column, and
' the edited column picks a branch that updates Facture.Lignes, EtatsLignes and Changement. A
' second stage, at the exit label, recalculates prices. ChargementEnCours is raised while the
' handler writes other cells, so the events those writes fire skip both stages, and
' m_flagCalculEnCours stops the recalculation stage from nesting.
Imports TalvoVia
Imports System.Math
Imports VelveVik

Partial Public Class frm_customerInvoice
    Inherits Form

    '***********************************************************************************
    '*** ANALYSE : CellChanged
    '*** Spread Invoice
    '*** Modification des valeurs
    '***********************************************************************************
    Private Sub FPS_INVOICE_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_INVOICE_Sheet1.CellChanged

        ' indice is the position in Facture.Lignes, not the grid row, so every read and write of
        ' the model goes through it.
        Dim indice As Integer

        ' ChargementEnCours is true during loading and while this handler writes cells itself; the
        ' recalculation stage at the exit label tests the same flag.
        If Not ChargementEnCours Then
            ' A group row has no index of its own and borrows the one stored in the row just below
            ' it.
            If LigneGroupe(e.Row, FPS_INVOICE.ActiveSheet) Then
                indice = CInt(FPS_INVOICE.ActiveSheet.Cells(e.Row + 1, SAVE_FPS_COL_INVOICE_INDEX).Value)
            Else
                indice = CInt(FPS_INVOICE.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_INVOICE_INDEX).Value)
            End If

            ' Each branch first compares the grid value with the stored value, so an event that
            ' leaves the value unchanged does not mark the line as changed.
            Select Case e.Column
                Case SAVE_FPS_COL_INVOICE_QTY

                    ' In invoice mode a new quantity is applied as a delta against the stored
                    ' quantity, and that delta is carried up to the group row.
                    If Not m_flagCN Then
                        If Facture.Lignes(indice).Qte <> FPS_INVOICE.ActiveSheet.Cells(e.Row, e.Column).Value Then

                            Dim line As Integer

                            ' si la ligne impacte une ligne groupe au dessus d'elle
                            If Me.LigneSplit(e.Row, Me.FPS_INVOICE_Sheet1) Then

                                ' on cherche vers le haut la ligne groupe qui a été impactée
                                line = e.Row - 1
                                ' Walks up through consecutive split rows and stops at the first
                                ' non-split row, which is the group row. If rows 5 and 6 are split
                                ' and row 6 is edited, line goes to 5, then 4, and stops at 4.
                                Do While Me.LigneSplit(line, Me.FPS_INVOICE_Sheet1)
                                    line -= 1
                                Loop
                            Else
                                ' A row that is not split is its own target, so every e.Row <>
                                ' line block below is skipped for it.
                                line = e.Row
                            End If

                            Dim indexUOM As Integer
                            Dim ValueUOM As Decimal
                            ' va chercher l'index du UOM dans lequel était saisie la quantité, et garde dans ValueUOM la valeur de cette unité
                            If TypeOf Me.FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_UOM).CellType Is CSpreadCombo Then

                                ' The combo holds an IDUOM; getIndexFromValue maps it to a
                                ' position in the line's UOM array, whose Valeur is the factor
                                ' used to convert into the master unit.
                                indexUOM = CType(CType(Me.FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_UOM).CellType, CSpreadCombo).getIndexFromValue(CInt(Me.FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_UOM).Value)), Integer)
                                ValueUOM = Facture.Lignes(indice).UOM(indexUOM).Valeur
                            Else
                                ' Without a UOM combo, a non-split row jumps straight to
                                ' recalculation and the model is not updated.
                                If Not LigneSplit(e.Row, FPS_INVOICE_Sheet1) Then
                                    GoTo FPS_INVOICE_Sheet1_CellChanged_exit
                                End If
                            End If

                            ' Raised so that the cell writes below, which raise CellChanged again,
                            ' are ignored by both stages of the nested call.
                            ChargementEnCours = True

                            ' stocké en quantité non divisible (= unité de la ligne master)
                            If e.Row <> line Then
                                ' Converts the change to master units before adding it to the
                                ' group. If the stored Qte is 24, the new cell value is 36 and
                                ' ValueUOM is 12, the group row gains (36 - 24) / 12 = 1.
                                FPS_INVOICE_Sheet1.Cells(line, Me.SAVE_FPS_COL_INVOICE_QTY).Value += (FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_QTY).Value - Facture.Lignes(indice).Qte) / ValueUOM
                            End If

                            If e.Row <> line Then
                                ' The row's old remaining quantity is taken off the group first,
                                ' so the group can hold the sum of its rows' new values once the
                                ' row is recomputed.
                                FPS_INVOICE_Sheet1.Cells(line, Me.SAVE_FPS_COL_INVOICE_REMAININGQTY).Value -= FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_REMAININGQTY).Value
                            End If
                            ' Remaining is the cell type's MaximumValue minus the quantity in
                            ' master units, with a floor of zero. With a maximum of 10, a quantity
                            ' of 36 and a factor of 12, this gives 10 - 3 = 7.
                            FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_REMAININGQTY).Value = Math.Max(CType(FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_REMAININGQTY).CellType, FarPoint.Win.Spread.CellType.NumberCellType).MaximumValue - (FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_QTY).Value / ValueUOM), 0)
                            If e.Row <> line Then
                                ' Adds the recomputed remaining quantity back to the group, which
                                ' completes the swap of old value for new.
                                FPS_INVOICE_Sheet1.Cells(line, Me.SAVE_FPS_COL_INVOICE_REMAININGQTY).Value += FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_REMAININGQTY).Value
                            End If

                            ' Must be lowered before ReComputeQtyForLgnGr and the exit label, or
                            ' the recalculation stage would be skipped.
                            ChargementEnCours = False

                            Facture.Lignes(indice).QteRestante = CType(FPS_INVOICE.Sheets(0).Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_CN_REMAININGQTY).Value, Decimal)
                            ' Qte is overwritten only now because the delta at the group row
                            ' needed the previous stored value.
                            Facture.Lignes(indice).Qte = CType(FPS_INVOICE.ActiveSheet.Cells(e.Row, e.Column).Value, Decimal)
                            ' Under DateOfLine pricing, an edit restamps the line's exchange-rate
                            ' date to now; the currency branch passes this date to
                            ' ConversionDevise.
                            If Me.Facture.m_ExchangeRateDateOption = PricingDateOption.DateOfLine Then Facture.Lignes(indice).m_ExchangeRateDate = Date.Now
                            ' Etat.Change marks this line as modified, and Changement marks the
                            ' form as having unsaved edits.
                            EtatsLignes(indice) = Etat.Change

                            ' Receives the group row, or the edited row itself when it is not
                            ' split, once all its cells hold their final values.
                            ReComputeQtyForLgnGr(line)
                            Changement = True
                        End If
                    Else
                        ' In credit-note mode the entered quantity replaces the old one instead of
                        ' adding a delta.
                        If Facture.Lignes(indice).Qte <> FPS_INVOICE.ActiveSheet.Cells(e.Row, e.Column).Value Then

                            ' si la ligne impacte une ligne groupe au dessus d'elle
                            If LigneGroupe(e.Row, FPS_INVOICE_Sheet1) Then Exit Sub

                            Dim line As Integer
                            If Me.LigneSplit(e.Row, Me.FPS_INVOICE_Sheet1) Then

                                ' on cherche vers le haut la ligne groupe qui a été impactée
                                line = e.Row - 1
                                Do While Me.LigneSplit(line, Me.FPS_INVOICE_Sheet1)
                                    line -= 1
                                Loop
                            Else
                                line = e.Row
                            End If

                            ' en mode CN, la quantité est forcé dans l'uom de la ligne
                            Dim indexUOM As Integer
                            Dim ValueUOM As Decimal
                            ' va chercher l'index du UOM dans lequel était saisie la quantité, et garde dans ValueUOM la valeur de cette unité
                            If TypeOf Me.FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_UOM).CellType Is CSpreadCombo Then

                                indexUOM = CType(CType(Me.FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_UOM).CellType, CSpreadCombo).getIndexFromValue(CInt(Me.FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_UOM).Value)), Integer)
                                ValueUOM = Facture.Lignes(indice).UOM(indexUOM).Valeur
                            Else
                                ' Unlike invoice mode, a row without a UOM combo leaves the
                                ' handler entirely, and recalculation is skipped.
                                Exit Sub
                            End If

                            ChargementEnCours = True

                            ' en mode CN, remise en quantité de la ligne master sans cumul
                            If e.Row <> line Then
                                ' Removes the row's old contribution, in master units, from the
                                ' group quantity and remaining quantity. With an old Qte of 24 and
                                ' a factor of 12, the group loses 2 from each.
                                FPS_INVOICE_Sheet1.Cells(line, Me.SAVE_FPS_COL_INVOICE_QTY).Value -= (Facture.Lignes(indice).Qte / ValueUOM)
                                FPS_INVOICE_Sheet1.Cells(line, Me.SAVE_FPS_COL_INVOICE_REMAININGQTY).Value -= (Facture.Lignes(indice).Qte / ValueUOM)
                            End If

                            ' en mode CN, la valeur saisi remplace la quantité sans cumul
                            ' cad qu'on ne fait que la soustraction en mode CN
                            Dim valueTempCN As Decimal = CDec(FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_QTY).Value)
                            ' Remaining becomes the invoiced quantity plus the new quantity in
                            ' master units. With 5 invoiced, 24 entered and a factor of 12, this
                            ' gives 5 + 2 = 7.
                            FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_REMAININGQTY).Value = FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_INVOICEDQTY).Value + (valueTempCN / ValueUOM)
                            If e.Row <> line Then
                                ' Adds the new contribution, so the group ends at its old total
                                ' minus the old row value plus the new one.
                                FPS_INVOICE_Sheet1.Cells(line, Me.SAVE_FPS_COL_INVOICE_QTY).Value += (valueTempCN / ValueUOM)
                                FPS_INVOICE_Sheet1.Cells(line, Me.SAVE_FPS_COL_INVOICE_REMAININGQTY).Value += (valueTempCN / ValueUOM)
                            End If

                            ChargementEnCours = False

                            Facture.Lignes(indice).Qte = valueTempCN
                            If Me.Facture.m_ExchangeRateDateOption = PricingDateOption.DateOfLine Then Facture.Lignes(indice).m_ExchangeRateDate = Date.Now
                            EtatsLignes(indice) = Etat.Change

                            ReComputeQtyForLgnGr(line)

                            ' Credit-note totals are recomputed here, and again at the exit label
                            ' when its guards allow.
                            CalculMontantTotalHT_CN()
                            Changement = True
                        End If
                    End If

                Case SAVE_FPS_COL_INVOICE_UNITPRICE

                    ' The price is copied as entered; the discounted price and the total are
                    ' refreshed later, in the recalculation stage.
                    If Facture.Lignes(indice).PrixUnitaire <> FPS_INVOICE.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        Facture.Lignes(indice).PrixUnitaire = CType(FPS_INVOICE.ActiveSheet.Cells(e.Row, e.Column).Value, Decimal)
                        EtatsLignes(indice) = Etat.Change
                        If Me.Facture.m_ExchangeRateDateOption = PricingDateOption.DateOfLine Then Facture.Lignes(indice).m_ExchangeRateDate = Date.Now
                        Changement = True
                    End If

                    '********** Traitement sur la devise *****************
                Case SAVE_FPS_COL_INVOICE_CURRENCY
                    ' The costs cell is converted from the old currency to the new one at the
                    ' line's exchange-rate date. The old IDDevise is still needed for this, so it
                    ' is replaced only afterwards.
                    If Facture.Lignes(indice).IDDevise <> FPS_INVOICE.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        Dim montant As Decimal = CType(FPS_INVOICE.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_COSTS).Value, Decimal)
                        Dim oldDevise As Integer = Facture.Lignes(indice).IDDevise
                        Dim newDevise As Integer = CType(FPS_INVOICE.ActiveSheet.Cells(e.Row, e.Column).Value, Integer)
                        montant = m_InfosTauxConversion.ConversionDevise(montant, oldDevise, newDevise, Facture.Lignes(indice).m_ExchangeRateDate, True)

                        FPS_INVOICE.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_COSTS).Value = montant
                        Facture.Lignes(indice).IDDevise = CType(FPS_INVOICE.ActiveSheet.Cells(e.Row, e.Column).Value, Integer)
                        EtatsLignes(indice) = Etat.Change
                        Changement = True
                    End If
                Case SAVE_FPS_COL_INVOICE_UOM
                    ' At this point the cell already holds the new IDUOM, while
                    ' Facture.Lignes(indice).IDUOM still holds the old one.
                    If Facture.Lignes(indice).IDUOM <> FPS_INVOICE.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        Dim line As Integer
                        If LigneSplit(e.Row, FPS_INVOICE_Sheet1) Then

                            ' on cherche vers le haut la ligne groupe qui a été impactée
                            line = e.Row - 1
                            Do While LigneSplit(line, FPS_INVOICE_Sheet1)
                                line -= 1
                            Loop
                        Else
                            line = e.Row
                        End If

                        Dim ValueUOMActuelle As Decimal
                        Dim indexUOM As Integer
                        ' va chercher l'index du UOM dans lequel était saisie la quantité
                        If TypeOf Me.FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_UOM).CellType Is CSpreadCombo Then

                            ' ValueUOMActuelle is the factor of the newly chosen unit; without a
                            ' combo it stays at zero.
                            indexUOM = CType(CType(Me.FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_UOM).CellType, CSpreadCombo).getIndexFromValue(CInt(Me.FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_UOM).Value)), Integer)
                            ValueUOMActuelle = Facture.Lignes(indice).UOM(indexUOM).Valeur
                        End If

                        Dim ValueUOMProd As Decimal
                        ' Finds the factor of the previous unit by matching the old IDUOM in the
                        ' UOM array; if nothing matches, ValueUOMProd stays at zero.
                        For i As Integer = 0 To Facture.Lignes(indice).UOM.GetUpperBound(0)

                            If Facture.Lignes(indice).UOM(i).IDUOM = Facture.Lignes(indice).IDUOM Then
                                ValueUOMProd = Facture.Lignes(indice).UOM(i).Valeur
                                Exit For
                            End If
                        Next

                        Dim UOMDivisble As New FarPoint.Win.Spread.CellType.NumberCellType
                        ' A divisible unit allows two decimal places. A non-divisible one rounds
                        ' the quantity with CInt, which rounds halves to even, so 2.5 becomes 2.
                        If Facture.Lignes(indice).UOM(CType(CType(FPS_INVOICE_Sheet1.Cells(e.Row, e.Column).CellType, CSpreadCombo).getIndexFromValue(CInt(FPS_INVOICE_Sheet1.Cells(e.Row, e.Column).Value)), Integer)).Divisible Then

                            UOMDivisble.DecimalPlaces = 2
                        Else

                            UOMDivisble.DecimalPlaces = 0
                            FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_QTY).Value = CInt(FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_QTY).Value)
                        End If
                        ' A new NumberCellType replaces the quantity cell's type each time, so
                        ' settings other than DecimalPlaces are reset to their defaults.
                        FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_QTY).CellType = UOMDivisble

                        ChargementEnCours = True

                        ' stocké en quantité non divisible (= unité de la ligne master)
                        If e.Row <> line Then
                            ' The group gains the new quantity in the new unit minus the old
                            ' quantity in the old unit, whose factor is looked up through the old
                            ' IDUOM. An old Qte of 24 at factor 12 is 2; 24 at the new factor 6 is
                            ' 4, so the group gains 2.
                            FPS_INVOICE_Sheet1.Cells(line, Me.SAVE_FPS_COL_INVOICE_QTY).Value += ((FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_QTY).Value / ValueUOMActuelle) - (Facture.Lignes(indice).Qte / Facture.Lignes(indice).UOM(CType(CType(FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_UOM).CellType, CSpreadCombo).getIndexFromValue(Facture.Lignes(indice).IDUOM), Integer)).Valeur))
                        End If
                        If e.Row <> line Then
                            FPS_INVOICE_Sheet1.Cells(line, Me.SAVE_FPS_COL_INVOICE_REMAININGQTY).Value -= FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_REMAININGQTY).Value
                        End If
                        ' Same remaining-quantity rule as in the quantity branch, but using the
                        ' factor of the new unit.
                        FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_REMAININGQTY).Value = Math.Max(CType(FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_REMAININGQTY).CellType, FarPoint.Win.Spread.CellType.NumberCellType).MaximumValue - (FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_QTY).Value / ValueUOMActuelle), 0)
                        If e.Row <> line Then
                            FPS_INVOICE_Sheet1.Cells(line, Me.SAVE_FPS_COL_INVOICE_REMAININGQTY).Value += FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_REMAININGQTY).Value
                        End If

                        ChargementEnCours = False
                        ' Rescales the price from the old unit to the new one. A unit worth 12 is
                        ' a twelfth of the base unit, so 120 per unit worth 12 becomes 240 per
                        ' unit worth 6. ValueUOMProd was read from the old IDUOM, so this must run
                        ' before IDUOM is replaced.
                        FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_UNITPRICE).Value = (FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_UNITPRICE).Value * (ValueUOMProd)) / ValueUOMActuelle
                        ' The model takes the rescaled price and the new unit only after the grid
                        ' is updated, so the lookups above still see the old IDUOM.
                        Facture.Lignes(indice).PrixUnitaire = CType(FPS_INVOICE_Sheet1.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_UNITPRICE).Value, Decimal)
                        Facture.Lignes(indice).IDUOM = CType(FPS_INVOICE.ActiveSheet.Cells(e.Row, e.Column).Value, Integer)
                        If Me.Facture.m_ExchangeRateDateOption = PricingDateOption.DateOfLine Then Facture.Lignes(indice).m_ExchangeRateDate = Date.Now
                        EtatsLignes(indice) = Etat.Change
                        Changement = True
                    End If
                Case SAVE_FPS_COL_INVOICE_DISCOUNT

                    ' Discounted price = unit price × (1 - |discount|), so the discount is a
                    ' fraction and its sign is ignored. A price of 200 with 0.15 or -0.15 gives
                    ' 170.
                    If Facture.Lignes(indice).PrixUnitaireRemise <> FPS_INVOICE.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_UNITPRICE).Value * (1 - System.Math.Abs(FPS_INVOICE.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_DISCOUNT).Value)) Then

                        Facture.Lignes(indice).PrixUnitaireRemise = CDec(FPS_INVOICE.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_UNITPRICE).Value * (1 - System.Math.Abs(FPS_INVOICE.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_DISCOUNT).Value)))
                        EtatsLignes(indice) = Etat.Change
                        Changement = True
                    End If


                ' The credit-note remaining column acts only in credit-note mode and only on rows
                ' that are not group rows.
                Case SAVE_FPS_COL_INVOICE_CN_REMAININGQTY

                    If m_flagCN Then
                        If Not Me.LigneGroupe(e.Row, FPS_INVOICE.Sheets(0)) Then
                            ' Quantity = -(invoiced - remaining). With 10 invoiced and 7
                            ' remaining, -3 is written to both the line and the credit-note
                            ' quantity cell.
                            Dim Qty_TempCN As Decimal = Decimal.Negate(CDec(FPS_INVOICE.Sheets(0).Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_CN_INVOICEDQTY).Value) - CDec(FPS_INVOICE.Sheets(0).Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_CN_REMAININGQTY).Value))
                            Facture.Lignes(indice).Qte = Qty_TempCN
                            FPS_INVOICE.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_CN_QTY).Value = Qty_TempCN
                            EtatsLignes(indice) = Etat.Change
                            Changement = True
                        End If
                    End If
            End Select
        End If

' Reached by falling through or by the GoTo; the recalculation stage runs only when no calculation
' and no guarded write is in progress.
FPS_INVOICE_Sheet1_CellChanged_exit:

        If Not m_flagCalculEnCours And Not ChargementEnCours Then
            ' Set before calculating, because the calculations write cells, and the events those
            ' writes raise must skip this stage.
            m_flagCalculEnCours = True

            Try

                ' Columns with no case here still reach the invoice total recomputation below.
                Select Case e.Column

                    Case SAVE_FPS_COL_INVOICE_QTY
                        CalculPrixTotal(e.Row, FPS_INVOICE.ActiveSheetIndex)
                        Exit Select

                    Case SAVE_FPS_COL_INVOICE_REMAININGQTY
                        CalculPrixTotal(e.Row, FPS_INVOICE.ActiveSheetIndex)
                        Exit Select

                    Case SAVE_FPS_COL_INVOICE_UNITPRICE
                        ' For price and discount edits, the discounted price is recomputed before
                        ' the row total.
                        CalculPrixRemise(e.Row, FPS_INVOICE.ActiveSheetIndex)
                        CalculPrixTotal(e.Row, FPS_INVOICE.ActiveSheetIndex)

                    Case SAVE_FPS_COL_INVOICE_CURRENCY
                        CalculPrixRemise(e.Row, FPS_INVOICE.ActiveSheetIndex)
                        ' A currency change refreshes the discounted price and the currency
                        ' labels, but not the row total.
                        FPS_INVOICE.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_TOTALPRICE_CURRENCY).Value = ComboSpreadCurrency.Text
                        FPS_INVOICE.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_INVOICE_COSTS_CURRENCY).Value = ComboSpreadCurrency.Text
                    Case SAVE_FPS_COL_INVOICE_DISCOUNT
                        CalculPrixRemise(e.Row, FPS_INVOICE.ActiveSheetIndex)
                        CalculPrixTotal(e.Row, FPS_INVOICE.ActiveSheetIndex)

                    Case SAVE_FPS_COL_INVOICE_COSTS
                        CalculPrixTotal(e.Row, FPS_INVOICE.ActiveSheetIndex)

                End Select

                ' The invoice total is recomputed after any edit that gets this far, using the
                ' credit-note variant in credit-note mode.
                If Not m_flagCN Then
                    CalculMontantTotalHT()
                Else
                    CalculMontantTotalHT_CN()
                End If

            Catch ex As Exception

            Finally
                ' Cleared in Finally so that later edits can recalculate again, even after a
                ' calculation throws; the catch discards the exception and the edit stays.
                m_flagCalculEnCours = False
            End Try
        End If

    End Sub

End Class
