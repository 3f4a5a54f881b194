' Keeps the vendor invoice grid and the Facture line objects in step as cells are edited.
' FPS_INVOICE_Sheet1_CellChanged maps an edited row to its line through the index column. It
' copies the new quantity, price, currency, unit or discount into that line, marks the line in
' EtatsLignes and sets Changement, then recalculates the row's prices and the invoice total. Rows
' split from an order sit under a group row, whose quantity and remaining quantity are moved by
' each split row's change. ChargementEnCours and ModificationEnCours are shared flags that keep
' the handler's own cell writes from re-running its work. updateSelectionClick spreads a checkbox
' click to the lines, then reuses CellChanged for the totals.
Imports System.Windows.Forms
Imports System.Linq
Imports System.Data.SqlClient

Partial Public Class FRM_VendorInvoice
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument


#Region "Callback"




    ''' <summary>
    ''' Runs for every cell change on the invoice sheet. It first updates the Facture line, and any
    ''' group row, for the edited column, and then recalculates prices and totals unless a
    ''' recalculation is already running.
    ''' </summary>
    Private Sub FPS_INVOICE_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_INVOICE_Sheet1.CellChanged

        Dim i As Integer
        Dim i_MainRow As Integer
        Dim i_GroupRow As Integer

        Dim d_Co As Decimal
        Dim d_Cn As Decimal

        Dim QteInvoiced As Decimal

        ' Before writing to cells, the branches below set ChargementEnCours, so any CellChanged
        ' raised by those writes ends here instead of adjusting group totals a second time.
        If ChargementEnCours = True Then Exit Sub

        ' For a group row, the line index is read from the row just below it, so the edit is
        ' applied to that row's line.
        If LigneGroupe(e.Row, FPS_INVOICE.ActiveSheet) = True Then
            i_MainRow = FPS_INVOICE.ActiveSheet.Cells(e.Row + 1, SAVE_FPS_COL_INVOICE_INDEX).Value
        Else
            i_MainRow = FPS_INVOICE.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_INVOICE_INDEX).Value
        End If

        'Sélection checkBox Ligne
        If e.Column <> SAVE_FPS_COL_INVOICE_SELECTION Then
            ' Any edit other than to the checkbox itself ticks the row, so the edited line is
            ' selected for the credit note.
            FPS_INVOICE.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_INVOICE_SELECTION).Value = 1
            Facture.Lignes(i_MainRow).m_SelectionCreditNote = FPS_INVOICE.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_INVOICE_SELECTION).Value
            EtatsLignes(i_MainRow) = Etat.Change
        End If

        Select Case e.Column

            Case SAVE_FPS_COL_INVOICE_QTY

                ' Invoice mode. Nothing happens unless the cell quantity differs from the line's
                ' stored quantity.
                If m_flagCN = False Then

                    If Facture.Lignes(i_MainRow).Qte <> FPS_INVOICE.ActiveSheet.Cells(e.Row, e.Column).Value Then

                        '---------------------------------------------------------------------------------------------
                        If LigneSplit(e.Row, FPS_INVOICE_Sheet1) = True Then
                            ' Walks up past consecutive split rows to reach the group row above
                            ' them. An unsplit row is its own group row, and that turns off every
                            ' group-row update below.
                            i_GroupRow = e.Row - 1
                            While LigneSplit(i_GroupRow, FPS_INVOICE_Sheet1) = True
                                i_GroupRow -= 1
                            End While
                        Else
                            i_GroupRow = e.Row
                        End If
                        '---------------------------------------------------------------------------------------------

                        If TypeOf (FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_UOM).CellType) Is CSpreadCombo Then
                            ' The combo's selected position indexes the line's UOM array. Its
                            ' Valeur divides the row quantity before it is added to the group row.
                            Dim combo As CSpreadCombo = FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_UOM).CellType
                            Dim currentidCurrency As Integer = combo.getIndexFromValue(FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_UOM).Value)
                            d_Co = Facture.Lignes(i_MainRow).UOM(currentidCurrency).Valeur
                        Else
                            ' Without a unit combo the quantity is taken as already in the
                            ' line's unit.
                            d_Co = 1
                        End If

                        '---------------------------------------------------------------------------------------------
                        ChargementEnCours = True

                        ' The group quantity moves by the change in this row's quantity, divided
                        ' by d_Co: old 4, new 10 and d_Co 2 add 3 to the group row.
                        If e.Row <> i_GroupRow Then FPS_INVOICE_Sheet1.Cells(i_GroupRow, SAVE_FPS_COL_INVOICE_QTY).Value += (FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_QTY).Value - Facture.Lignes(i_MainRow).Qte) / d_Co
                        ' The row's old remaining quantity is taken out of the group's remaining,
                        ' recomputed on the next line, then added back, so the group row tracks
                        ' the new value.
                        If e.Row <> i_GroupRow Then FPS_INVOICE_Sheet1.Cells(i_GroupRow, SAVE_FPS_COL_INVOICE_REMAININGQTY).Value -= FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_REMAININGQTY).Value
                        ' Remaining is the MaximumValue of the remaining cell's number type, less
                        ' the scaled quantity, and never below zero: a maximum of 10 with quantity
                        ' 4 and d_Co 2 gives 8, while quantity 30 gives 0.
                        FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_REMAININGQTY).Value = Math.Max((CType(FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_REMAININGQTY).CellType, FarPoint.Win.Spread.CellType.NumberCellType).MaximumValue - (FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_QTY).Value / d_Co)), 0)
                        If e.Row <> i_GroupRow Then FPS_INVOICE_Sheet1.Cells(i_GroupRow, SAVE_FPS_COL_INVOICE_REMAININGQTY).Value += FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_REMAININGQTY).Value
                        ChargementEnCours = False

                        ' The model is written only after the grid is adjusted, and
                        ' ReComputeQtyForLgnGr then works from the group row.
                        Facture.Lignes(i_MainRow).QteRestante = FPS_INVOICE.Sheets(0).Cells(e.Row, SAVE_FPS_COL_INVOICE_REMAININGQTY).Value
                        Facture.Lignes(i_MainRow).Qte = FPS_INVOICE.ActiveSheet.Cells(e.Row, e.Column).Value

                        EtatsLignes(i_MainRow) = Etat.Change

                        ReComputeQtyForLgnGr(i_GroupRow)
                        Changement = True

                    End If
                Else
                    ' Credit note mode. The remaining quantity comes from the invoiced quantity
                    ' cell instead of a cell maximum.
                    If Facture.Lignes(i_MainRow).Qte <> FPS_INVOICE.ActiveSheet.Cells(e.Row, e.Column).Value Then

                        '---------------------------------------------------------------------------------------------
                        If LigneSplit(e.Row, FPS_INVOICE_Sheet1) = True Then
                            i_GroupRow = e.Row - 1
                            While LigneSplit(i_GroupRow, FPS_INVOICE_Sheet1) = True
                                i_GroupRow -= 1
                            End While
                        Else
                            i_GroupRow = e.Row
                        End If
                        '---------------------------------------------------------------------------------------------

                        If TypeOf (FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_UOM).CellType) Is CSpreadCombo Then
                            Dim combo As CSpreadCombo = FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_UOM).CellType
                            Dim currentidCurrency As Integer = combo.getIndexFromValue(FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_UOM).Value)
                            d_Cn = Facture.Lignes(i_MainRow).UOM(currentidCurrency).Valeur
                        Else
                            d_Cn = 1
                        End If

                        '---------------------------------------------------------------------------------------------
                        ChargementEnCours = True

                        ' The line's old quantity is removed from the group row's quantity and
                        ' remaining here. The new quantity is added back further down, both
                        ' divided by d_Cn.
                        If e.Row <> i_GroupRow Then FPS_INVOICE_Sheet1.Cells(i_GroupRow, SAVE_FPS_COL_INVOICE_QTY).Value -= Facture.Lignes(i_MainRow).Qte / d_Cn
                        If e.Row <> i_GroupRow Then FPS_INVOICE_Sheet1.Cells(i_GroupRow, SAVE_FPS_COL_INVOICE_REMAININGQTY).Value -= Facture.Lignes(i_MainRow).Qte / d_Cn

                        QteInvoiced = FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_QTY).Value
                        ' A credit quantity entered as a negative number lowers the remaining:
                        ' invoiced 10 with quantity -3 leaves 7.
                        FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_REMAININGQTY).Value = FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_INVOICEDQTY).Value + QteInvoiced
                        If e.Row <> i_GroupRow Then FPS_INVOICE_Sheet1.Cells(i_GroupRow, SAVE_FPS_COL_INVOICE_QTY).Value += QteInvoiced / d_Cn
                        If e.Row <> i_GroupRow Then FPS_INVOICE_Sheet1.Cells(i_GroupRow, SAVE_FPS_COL_INVOICE_REMAININGQTY).Value += QteInvoiced / d_Cn
                        ChargementEnCours = False

                        Facture.Lignes(i_MainRow).Qte = QteInvoiced
                        ' With the GIVEN exchange-rate date option, the credited line is stamped
                        ' with the current time as its rate date.
                        If Facture.m_ExchangeRateDateOption = EnumExchangeRateDateoption.GIVEN Then
                            Facture.Lignes(i_MainRow).m_ExchangeRateDate = DateTime.Now
                        End If
                        EtatsLignes(i_MainRow) = Etat.Change

                        Changement = True

                    End If
                End If

            Case SAVE_FPS_COL_INVOICE_UNITPRICE

                ' Comparing first keeps unchanged values from marking the line as changed. The
                ' currency case below follows the same pattern.
                If Facture.Lignes(i_MainRow).PrixUnitaire <> FPS_INVOICE.ActiveSheet.Cells(e.Row, e.Column).Value Then

                    Facture.Lignes(i_MainRow).PrixUnitaire = CType(FPS_INVOICE.ActiveSheet.Cells(e.Row, e.Column).Value, Decimal)
                    EtatsLignes(i_MainRow) = Etat.Change
                    Changement = True
                End If

            Case SAVE_FPS_COL_INVOICE_CURRENCY

                If Facture.Lignes(i_MainRow).IDDevise <> FPS_INVOICE.ActiveSheet.Cells(e.Row, e.Column).Value Then

                    Facture.Lignes(i_MainRow).IDDevise = CType(FPS_INVOICE.ActiveSheet.Cells(e.Row, e.Column).Value, Integer)
                    EtatsLignes(i_MainRow) = Etat.Change
                    Changement = True
                End If

            Case SAVE_FPS_COL_INVOICE_UOM

                ' Changing the unit rescales the group row, the quantity cell's precision and the
                ' unit price.
                If Facture.Lignes(i_MainRow).IDUOM <> FPS_INVOICE.ActiveSheet.Cells(e.Row, e.Column).Value Then

                    '---------------------------------------------------------------------------------------------
                    If LigneSplit(e.Row, FPS_INVOICE_Sheet1) = True Then
                        i_GroupRow = e.Row - 1
                        While LigneSplit(i_GroupRow, FPS_INVOICE_Sheet1) = True
                            i_GroupRow -= 1
                        End While
                    Else
                        i_GroupRow = e.Row
                    End If
                    '---------------------------------------------------------------------------------------------

                    If TypeOf (FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_UOM).CellType) Is CSpreadCombo Then
                        ' d_Co is the factor of the newly chosen unit, taken from the combo's
                        ' selected position.
                        Dim combo As CSpreadCombo = FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_UOM).CellType
                        Dim currentidCurrency As Integer = combo.getIndexFromValue(FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_UOM).Value)
                        d_Co = Facture.Lignes(i_MainRow).UOM(currentidCurrency).Valeur
                    End If

                    ' d_Cn is the factor of the line's previous unit, found by matching IDUOM. The
                    ' line still holds the old unit here because IDUOM is only replaced after the
                    ' conversion.
                    For i = 0 To Facture.Lignes(i_MainRow).UOM.GetUpperBound(0)
                        If Facture.Lignes(i_MainRow).UOM(i).IDUOM = Facture.Lignes(i_MainRow).IDUOM Then
                            d_Cn = Facture.Lignes(i_MainRow).UOM(i).Valeur
                            Exit For
                        End If
                    Next i

                    ' The quantity cell gets a fresh number type with two decimals for a divisible
                    ' unit and none otherwise. In the second case the value is converted by CType
                    ' to Integer, which rounds halves to even, so 2.5 becomes 2 and 3.5 becomes 4.
                    Dim decimalCELL As New FarPoint.Win.Spread.CellType.NumberCellType
                    If Facture.Lignes(i_MainRow).UOM(CType(CType(FPS_INVOICE_Sheet1.Cells(e.Row, e.Column).CellType, CSpreadCombo).getIndexFromValue(FPS_INVOICE_Sheet1.Cells(e.Row, e.Column).Value), Integer)).Divisible = True Then

                        decimalCELL.DecimalPlaces = 2

                    Else
                        decimalCELL.DecimalPlaces = 0
                        FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_QTY).Value = CType(FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_QTY).Value, Integer)
                    End If

                    FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_QTY).CellType = decimalCELL

                    '---------------------------------------------------------------------------------------------
                    ChargementEnCours = True

                    ' The group row gains the quantity in the new unit and loses it in the old
                    ' one. The old factor is found through the combo index of the line's
                    ' still-unchanged IDUOM.
                    If e.Row <> i_GroupRow Then FPS_INVOICE_Sheet1.Cells(i_GroupRow, SAVE_FPS_COL_INVOICE_QTY).Value += (FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_QTY).Value / d_Co) - (Facture.Lignes(i_MainRow).Qte / Facture.Lignes(i_MainRow).UOM(CType(CType(FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_UOM).CellType, CSpreadCombo).getIndexFromValue(Facture.Lignes(i_MainRow).IDUOM), Integer)).Valeur)
                    If e.Row <> i_GroupRow Then FPS_INVOICE_Sheet1.Cells(i_GroupRow, SAVE_FPS_COL_INVOICE_REMAININGQTY).Value -= FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_REMAININGQTY).Value
                    ' Same remaining rule as in the quantity branch, now scaled by the new unit's
                    ' factor.
                    FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_REMAININGQTY).Value = Math.Max((CType(FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_REMAININGQTY).CellType, FarPoint.Win.Spread.CellType.NumberCellType).MaximumValue - (FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_QTY).Value / d_Co)), 0)
                    If e.Row <> i_GroupRow Then FPS_INVOICE_Sheet1.Cells(i_GroupRow, SAVE_FPS_COL_INVOICE_REMAININGQTY).Value += FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_REMAININGQTY).Value
                    ChargementEnCours = False

                    ' The price per old unit is rescaled by d_Cn / d_Co: a price of 60 with d_Cn 1
                    ' and d_Co 12 becomes 5.
                    FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_UNITPRICE).Value = FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_UNITPRICE).Value * d_Cn / d_Co
                    Facture.Lignes(i_MainRow).PrixUnitaire = FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_UNITPRICE).Value
                    Facture.Lignes(i_MainRow).IDUOM = FPS_INVOICE.ActiveSheet.Cells(e.Row, e.Column).Value
                    EtatsLignes(i_MainRow) = Etat.Change

                    Changement = True

                End If

            Case SAVE_FPS_COL_INVOICE_DISCOUNT

                ' The discounted price is unit price × (1 − discount), so the discount cell holds
                ' a fraction: a price of 50 with 0.1 gives 45.
                If Facture.Lignes(i_MainRow).PrixUnitaireRemise <> (FPS_INVOICE.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_INVOICE_UNITPRICE).Value * (1 - FPS_INVOICE.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_INVOICE_DISCOUNT).Value)) Then

                    Facture.Lignes(i_MainRow).PrixUnitaireRemise = FPS_INVOICE.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_INVOICE_UNITPRICE).Value * (1 - FPS_INVOICE.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_INVOICE_DISCOUNT).Value)
                    EtatsLignes(i_MainRow) = Etat.Change
                    Changement = True
                End If

            Case SAVE_FPS_COL_INVOICE_REMAININGQTY

                ' Only credit notes let the remaining quantity set the quantity, as the negative
                ' of invoiced minus remaining: invoiced 10 and remaining 7 give -3.
                If m_flagCN = True Then

                    Dim QtyOrdered As Decimal = FPS_INVOICE.Sheets(0).Cells(e.Row, SAVE_FPS_COL_INVOICE_INVOICEDQTY).Value
                    Dim QtyRemaining As Decimal = FPS_INVOICE.Sheets(0).Cells(e.Row, SAVE_FPS_COL_INVOICE_REMAININGQTY).Value
                    Dim QtyFinal As Decimal = -(QtyOrdered - QtyRemaining)

                    Facture.Lignes(i_MainRow).Qte = QtyFinal
                    FPS_INVOICE.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_INVOICE_QTY).Value = QtyFinal
                    EtatsLignes(i_MainRow) = Etat.Change
                    Changement = True

                End If

        End Select

        'Calculs automatiques des valeurs
        If ModificationEnCours = False And ChargementEnCours = False Then

            ' While set, this flag stops the cell writes made by the Calc methods from starting
            ' another round of recalculation.
            ModificationEnCours = True

            Try

                ' Each column refreshes only the row values that depend on it. The discounted
                ' price is computed before the total, which uses it.
                Select Case e.Column

                    Case SAVE_FPS_COL_INVOICE_QTY

                        CalculPrixTotal(e.Row, FPS_INVOICE.ActiveSheetIndex)

                    Case SAVE_FPS_COL_INVOICE_UNITPRICE

                        CalculPrixRemise(e.Row, FPS_INVOICE.ActiveSheetIndex)
                        CalculPrixTotal(e.Row, FPS_INVOICE.ActiveSheetIndex)

                    Case SAVE_FPS_COL_INVOICE_CURRENCY

                        CalculPrixRemise(e.Row, FPS_INVOICE.ActiveSheetIndex)
                        ' A currency change copies the ComboSpreadCurrency text into the row's
                        ' total-price and costs currency cells.
                        FPS_INVOICE.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_INVOICE_TOTALPRICE_CURRENCY).Value = ComboSpreadCurrency.Text
                        FPS_INVOICE.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_INVOICE_COSTS_CURRENCY).Value = ComboSpreadCurrency.Text

                    Case SAVE_FPS_COL_INVOICE_DISCOUNT

                        CalculPrixRemise(e.Row, FPS_INVOICE.ActiveSheetIndex)
                        CalculPrixTotal(e.Row, FPS_INVOICE.ActiveSheetIndex)

                    Case SAVE_FPS_COL_INVOICE_COSTS

                        CalculPrixTotal(e.Row, FPS_INVOICE.ActiveSheetIndex)

                End Select

                ' The invoice total is recomputed after each handled edit, using the credit note
                ' variant when m_flagCN is set.
                If m_flagCN = False Then
                    CalculMontantTotalHT()
                Else
                    CalculMontantTotalHT_CN()
                End If

            Catch ex As Exception

            Finally
                ' Clearing the flag in Finally lets later edits recalculate even after an
                ' exception, which the Catch above leaves without further action.
                ModificationEnCours = False
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Handles an editor notification. A click on the selection column of a group row sets every
    ''' split row under it, while a click on any other row sets only that row's line.
    ''' </summary>
    Private Sub updateSelectionClick(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs)
        If e.Column = SAVE_FPS_COL_INVOICE_SELECTION Then
            If LigneGroupe(e.Row, FPS_INVOICE_Sheet1) = True Then
                ' Selection / deselection all grouped rows (belonging to an order)
                Dim i As Integer = e.Row + 1
                ' Gives each split row's line the group checkbox's value, stopping at the first
                ' row that is not split or at the sheet's last row.
                While LigneSplit(i, FPS_INVOICE_Sheet1) = True

                    Facture.Lignes(FPS_INVOICE_Sheet1.Cells(i, SAVE_FPS_COL_INVOICE_INDEX).Value).m_SelectionCreditNote = FPS_INVOICE_Sheet1.Cells(e.Row, e.Column).Value
                    EtatsLignes(FPS_INVOICE_Sheet1.Cells(i, SAVE_FPS_COL_INVOICE_INDEX).Value) = Etat.Change
                    Changement = True

                    ' Testing for the last row before incrementing keeps i inside the sheet.
                    If i <> FPS_INVOICE_Sheet1.RowCount - 1 Then
                        i += 1
                    Else
                        Exit While
                    End If

                End While
            Else
                ' A plain row copies its own checkbox into its line.
                Facture.Lignes(FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_INDEX).Value).m_SelectionCreditNote = FPS_INVOICE_Sheet1.Cells(e.Row, e.Column).Value
                EtatsLignes(FPS_INVOICE_Sheet1.Cells(e.Row, SAVE_FPS_COL_INVOICE_INDEX).Value) = Etat.Change
                Changement = True
            End If

        End If

        ' CellChanged is run for the same cell to trigger the guarded price and total
        ' recalculation. For the selection column it skips the auto-tick and every column case.
        Call FPS_INVOICE_Sheet1_CellChanged(sender, New FarPoint.Win.Spread.SheetViewEventArgs(e.Row, e.Column))
        If m_flagCN = False Then
            CalculMontantTotalHT()
        Else
            CalculMontantTotalHT_CN()
        End If

    End Sub

#End Region

End Class
