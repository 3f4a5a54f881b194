' Keeps a requisition's line objects in step with edits made in its spreadsheet grid and
' recomputes the prices that depend on them. The CellChanged handler first maps the edited row to
' an entry of Requisition.Lignes through the index column. When the edited value differs, it
' copies the value into that line, marks the line as changed in EtatsLignes and flags the form
' through SetChangement. It then runs the edited column's chain of Calcul routines under
' m_flagCalculEnCours, so the recalculation does not nest. Both stages are skipped while
' ChargementEnCours is set, and the sale-UOM combo handler sets it so it can reformat and round
' the quantity cell without triggering them.
Imports TalvoVia

Partial Public Class FRM_REQUISITION
    Inherits System.Windows.Forms.Form

#Region "GROUPING POPULATE THE ARRAY CONTAINING THE INDEX BY GROUP"

    ''' <summary>
    ''' Handles each committed cell edit in two separate blocks. The model update has no guard
    ''' against nesting, while the recalculation is guarded by m_flagCalculEnCours. If a cell
    ''' written during recalculation raises this event again, its value is still copied into the
    ''' line, but no second recalculation starts.
    ''' </summary>
    Private Sub FPS_REQUISITION_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_REQUISITION_Sheet1.CellChanged
        Dim indexInTabLignes As Integer

        If Not ChargementEnCours Then

            RefreshComment = True 'tjs True - modif buggy sur Purchase Price

            ' A group header row carries no index of its own, so the line index is read from the
            ' row just below it, and edits made on a header land on that next row's line.
            If LigneGroupe(e.Row, Me.FPS_REQUISITION.ActiveSheet) Then
                indexInTabLignes = Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row + 1, Me.SAVE_FPS_COL_REQUISITION_PN_INDEX).Value
            Else
                indexInTabLignes = CInt(Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_REQUISITION_PN_INDEX).Value)
            End If

            ' Each case follows one pattern: compare the line's value with the cell, and only when
            ' they differ convert and store it, set the line's state to Etat.Change and raise the
            ' form's changed flag. Re-entering the same value therefore marks nothing.
            Select Case e.Column
                Case Me.SAVE_FPS_COL_REQUISITION_PN_QTY
                    ' A line whose Origine is Nothing never accepts a quantity edit; the Else
                    ' branch below shows the message and puts the delivered quantity back in the
                    ' cell.
                    If Not Requisition.Lignes(indexInTabLignes).Origine = Nothing Then
                        ' The new quantity is accepted only when it differs from the stored one
                        ' and is not below the delivered quantity. With 10 delivered, 12 is
                        ' stored, while 8 falls to the Else branch, shows the message and puts 10
                        ' back.
                        If Not Requisition.Lignes(indexInTabLignes).Qte = Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value And Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value >= Requisition.Lignes(indexInTabLignes).QteDelivered Then
                            Requisition.Lignes(indexInTabLignes).Qte = CDec(Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value)
                            ' Quantity, sale price and sale UOM edits restamp the line's
                            ' m_ExchangeRateDate with the current time, while the purchase-side
                            ' edits leave it as it is.
                            Requisition.Lignes(indexInTabLignes).m_ExchangeRateDate = Date.Now
                            EtatsLignes(indexInTabLignes) = Etat.Change
                            SetChangement(True)
                        Else
                            ' Reached either when the value is unchanged, which does nothing, or
                            ' when it is below the delivered quantity, which is refused.
                            If Not Requisition.Lignes(indexInTabLignes).Qte = Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value Then
                                MsgBox("Message_IncorrectOrderedQty", "Title_Requisition", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value = Requisition.Lignes(indexInTabLignes).QteDelivered
                            End If
                        End If
                    Else
                        MsgBox("Message_IncorrectOrderedQty", "Title_Requisition", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value = Requisition.Lignes(indexInTabLignes).QteDelivered
                    End If

                Case Me.SAVE_FPS_COL_REQUISITION_PN_SALEMOQ
                    If Not Requisition.Lignes(indexInTabLignes).MOQVente = Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        Requisition.Lignes(indexInTabLignes).MOQVente = CDec(Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value)
                        EtatsLignes(indexInTabLignes) = Etat.Change
                        SetChangement(True)
                    End If

                Case Me.SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE
                    If Not Requisition.Lignes(indexInTabLignes).PrixUnitaireVente = Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        Requisition.Lignes(indexInTabLignes).PrixUnitaireVente = CDec(Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value)
                        Requisition.Lignes(indexInTabLignes).m_ExchangeRateDate = Date.Now
                        EtatsLignes(indexInTabLignes) = Etat.Change
                        SetChangement(True)
                    End If

                Case Me.SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE
                    If Not Requisition.Lignes(indexInTabLignes).PrixUnitaireAchat = Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        Requisition.Lignes(indexInTabLignes).PrixUnitaireAchat = CDec(Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value)
                        EtatsLignes(indexInTabLignes) = Etat.Change
                        SetChangement(True)

                    End If

                Case Me.SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE_CURRENCY
                    If Not Requisition.Lignes(indexInTabLignes).IDDeviseAchat = Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        Requisition.Lignes(indexInTabLignes).IDDeviseAchat = CInt(Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value)
                        EtatsLignes(indexInTabLignes) = Etat.Change
                        SetChangement(True)
                    End If

                Case Me.SAVE_FPS_COL_REQUISITION_PN_SALEMINQTY
                    If Not Requisition.Lignes(indexInTabLignes).MinQte = Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        Requisition.Lignes(indexInTabLignes).MinQte = CDec(Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value)
                        EtatsLignes(indexInTabLignes) = Etat.Change
                        SetChangement(True)
                    End If

                Case Me.SAVE_FPS_COL_REQUISITION_PN_SALEMAXQTY
                    If Not Requisition.Lignes(indexInTabLignes).MaxQte = Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        Requisition.Lignes(indexInTabLignes).MaxQte = CDec(Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value)
                        EtatsLignes(indexInTabLignes) = Etat.Change
                        SetChangement(True)
                    End If

                Case Me.SAVE_FPS_COL_REQUISITION_PN_IDPURCHASEUOM
                    If Not Requisition.Lignes(indexInTabLignes).IDUOMAchat = Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        Requisition.Lignes(indexInTabLignes).IDUOMAchat = CInt(Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value)
                        EtatsLignes(indexInTabLignes) = Etat.Change
                        SetChangement(True)
                    End If

                Case Me.SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE_CURRENCY
                    If Not Requisition.Lignes(indexInTabLignes).IDDeviseVente = Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        Requisition.Lignes(indexInTabLignes).IDDeviseVente = CInt(Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value)
                        EtatsLignes(indexInTabLignes) = Etat.Change
                        SetChangement(True)
                    End If

                Case Me.SAVE_FPS_COL_REQUISITION_PN_DROPSHIPMENT
                    If Not Requisition.Lignes(indexInTabLignes).DropShipment = Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        ' Stored without any conversion, unlike the numeric and ID columns, which
                        ' go through CDec or CInt.
                        Requisition.Lignes(indexInTabLignes).DropShipment = Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value
                        EtatsLignes(indexInTabLignes) = Etat.Change
                        SetChangement(True)
                    End If

                Case Me.SAVE_FPS_COL_REQUISITION_PN_SALELEADTIME, Me.SAVE_FPS_COL_REQUISITION_PN_SALELEADTIMEUNIT
                    ' The lead-time value and its unit column feed DelaisVente as their product,
                    ' so editing either one recomputes it. For example, 3 in the value cell and 7
                    ' in the unit cell store 21.
                    If Not Requisition.Lignes(indexInTabLignes).DelaisVente = Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_REQUISITION_PN_SALELEADTIME).Value * Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_REQUISITION_PN_SALELEADTIMEUNIT).Value Then
                        Requisition.Lignes(indexInTabLignes).DelaisVente = Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_REQUISITION_PN_SALELEADTIME).Value * Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_REQUISITION_PN_SALELEADTIMEUNIT).Value
                        EtatsLignes(indexInTabLignes) = Etat.Change
                        SetChangement(True)
                    End If

                Case Me.SAVE_FPS_COL_REQUISITION_PN_INCOTERM
                    If Not Requisition.Lignes(indexInTabLignes).IDIncoterm = Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        Requisition.Lignes(indexInTabLignes).IDIncoterm = CInt(Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value)
                        EtatsLignes(indexInTabLignes) = Etat.Change
                        SetChangement(True)
                    End If

                Case Me.SAVE_FPS_COL_REQUISITION_PN_DISCOUNT
                    ' The discount cell is applied as a fraction of the sale unit price read from
                    ' the same row. A price of 100 with a discount of 0.15 stores 85 as
                    ' PrixUnitaireRemise, and the discount itself is not kept on the line.
                    If Not Requisition.Lignes(indexInTabLignes).PrixUnitaireRemise = Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE).Value * (1 - Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_REQUISITION_PN_DISCOUNT).Value) Then
                        Requisition.Lignes(indexInTabLignes).PrixUnitaireRemise = CDec(Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE).Value * (1 - Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_REQUISITION_PN_DISCOUNT).Value))
                        EtatsLignes(indexInTabLignes) = Etat.Change
                        SetChangement(True)
                    End If

                Case Me.SAVE_FPS_COL_REQUISITION_PN_AGENTMARGIN
                    If Not Requisition.Lignes(indexInTabLignes).CommAgent = Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_REQUISITION_PN_AGENTMARGIN).Value Then
                        Requisition.Lignes(indexInTabLignes).CommAgent = CDec(Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_REQUISITION_PN_AGENTMARGIN).Value)
                        EtatsLignes(indexInTabLignes) = Etat.Change
                        SetChangement(True)
                    End If

                Case Me.SAVE_FPS_COL_REQUISITION_PN_SALEUOM
                    If Not Requisition.Lignes(indexInTabLignes).IDUOMVente = Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_REQUISITION_PN_SALEUOM).Value Then
                        Requisition.Lignes(indexInTabLignes).IDUOMVente = CInt(Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_REQUISITION_PN_SALEUOM).Value)
                        Requisition.Lignes(indexInTabLignes).m_ExchangeRateDate = Date.Now
                        EtatsLignes(indexInTabLignes) = Etat.Change
                        SetChangement(True)
                    End If

            End Select

            ' Characteristic columns form a block that starts at
            ' SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC and is
            ' FPS_COL_REQUISITION_PN_NBCHARACTERISTIC wide. With a start of 20 and a width of 3,
            ' column 21 maps to TabCaracteristiques(1).
            If Me.FPS_COL_REQUISITION_PN_NBCHARACTERISTIC > 0 Then
                If e.Column >= Me.SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC And e.Column < Me.SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC + Me.FPS_COL_REQUISITION_PN_NBCHARACTERISTIC Then
                    'Caractéristique
                    If Not Requisition.Lignes(indexInTabLignes).Caracteristiques Is Nothing Then
                        Dim intIndex As Integer = -1
                        ' The line's own characteristic array is searched by IDCaracteristique
                        ' rather than by column offset. If no entry matches, intIndex stays -1 and
                        ' the edit is not stored.
                        For intIndexChar As Integer = 0 To Requisition.Lignes(indexInTabLignes).Caracteristiques.GetUpperBound(0)
                            If Requisition.Lignes(indexInTabLignes).Caracteristiques(intIndexChar).Caracteristique.IDCaracteristique = TabCaracteristiques(e.Column - Me.SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC).IDCaracteristique Then
                                intIndex = intIndexChar
                                Exit For
                            End If
                        Next
                        If Not intIndex = -1 Then
                            ' An empty stored value paired with a cell value of True counts as
                            ' already matching, so that case does not mark the line as changed.
                            If Requisition.Lignes(indexInTabLignes).Caracteristiques(intIndex).Valeur = "" AndAlso Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value = True Then
                                'rien à faire
                            Else
                                If Not Requisition.Lignes(indexInTabLignes).Caracteristiques(intIndex).Valeur = Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value Then
                                    ' The value is stored as text whatever the cell type, so a
                                    ' checked box is kept as "True".
                                    Requisition.Lignes(indexInTabLignes).Caracteristiques(intIndex).Valeur = CStr(Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value)
                                    EtatsLignes(indexInTabLignes) = Etat.Change
                                    SetChangement(True)
                                End If
                            End If
                        End If
                    End If
                End If
            End If

        End If

        ' Both stages skip while loading. Setting the flag here stops cell writes made by this
        ' block, such as those at the currency columns, from starting a nested recalculation pass.
        If Not m_flagCalculEnCours And Not ChargementEnCours Then
            m_flagCalculEnCours = True
            Try
                ' Each column runs its own chain of recalculations. The margin and sale-UOM
                ' columns recompute the sale unit price first and then the discounted, total and
                ' customer-currency prices after it.
                Select Case e.Column

                    Case SAVE_FPS_COL_REQUISITION_PN_QTY
                        CalculMarge(e.Row, FPS_REQUISITION.ActiveSheetIndex)
                        CalculPrixTotal(e.Row, FPS_REQUISITION.ActiveSheetIndex)
                        CalculPrixTotalRemise(e.Row, FPS_REQUISITION.ActiveSheetIndex)
                        CalculMontantTotalHT()

                    Case SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE
                        CalculPrixRemise(e.Row, FPS_REQUISITION.ActiveSheetIndex)
                        CalculMarge(e.Row, FPS_REQUISITION.ActiveSheetIndex)
                        CalculPrixTotal(e.Row, FPS_REQUISITION.ActiveSheetIndex)
                        CalculPrixTotalRemise(e.Row, FPS_REQUISITION.ActiveSheetIndex)
                        CalculPrixDeviseClient(e.Row, FPS_REQUISITION.ActiveSheetIndex)
                        CalculMontantTotalHT()

                    ' After a sale currency change, the margin and customer-currency prices are
                    ' redone along with the discounted price. The totals are not recomputed here;
                    ' only their currency labels change.
                    Case SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE_CURRENCY
                        CalculPrixRemise(e.Row, FPS_REQUISITION.ActiveSheetIndex)
                        CalculMarge(e.Row, FPS_REQUISITION.ActiveSheetIndex)
                        CalculPrixDeviseClient(e.Row, FPS_REQUISITION.ActiveSheetIndex)
                        ' The two total-price currency cells take the text currently shown by
                        ' ComboSpreadRequisitionSaleUnitCurr.
                        Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE_CURRENCY).Value = Me.ComboSpreadRequisitionSaleUnitCurr.Text
                        Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).Value = Me.ComboSpreadRequisitionSaleUnitCurr.Text
                        CalculMontantTotalHT()

                    Case SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE
                        CalculMarge(e.Row, FPS_REQUISITION.ActiveSheetIndex)

                    Case SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE_CURRENCY
                        CalculMarge(e.Row, FPS_REQUISITION.ActiveSheetIndex)

                    ' Margin and cost columns have no case in the model update above; they only
                    ' drive recalculation.
                    Case SAVE_FPS_COL_REQUISITION_PN_MARGIN
                        CalculPrixUnitaireVente(e.Row, FPS_REQUISITION.ActiveSheetIndex)
                        CalculPrixRemise(e.Row, FPS_REQUISITION.ActiveSheetIndex)
                        CalculPrixTotal(e.Row, FPS_REQUISITION.ActiveSheetIndex)
                        CalculPrixTotalRemise(e.Row, FPS_REQUISITION.ActiveSheetIndex)
                        CalculPrixDeviseClient(e.Row, FPS_REQUISITION.ActiveSheetIndex)
                        CalculMontantTotalHT()

                    Case SAVE_FPS_COL_REQUISITION_PN_DISCOUNT
                        CalculMarge(e.Row, FPS_REQUISITION.ActiveSheetIndex)
                        CalculPrixTotalRemise(e.Row, FPS_REQUISITION.ActiveSheetIndex)
                        CalculMontantTotalHT()

                    Case SAVE_FPS_COL_REQUISITION_PN_AGENTMARGIN
                        CalculMarge(e.Row, FPS_REQUISITION.ActiveSheetIndex)

                    Case SAVE_FPS_COL_REQUISITION_PN_SALEUOM
                        CalculPrixUnitaireVente(e.Row, FPS_REQUISITION.ActiveSheetIndex)
                        CalculPrixRemise(e.Row, FPS_REQUISITION.ActiveSheetIndex)
                        CalculPrixTotal(e.Row, FPS_REQUISITION.ActiveSheetIndex)
                        CalculPrixTotalRemise(e.Row, FPS_REQUISITION.ActiveSheetIndex)
                        CalculPrixDeviseClient(e.Row, FPS_REQUISITION.ActiveSheetIndex)
                        CalculMontantTotalHT()

                    Case SAVE_FPS_COL_REQUISITION_PN_COSTS
                        CalculMarge(e.Row, FPS_REQUISITION.ActiveSheetIndex)

                End Select

                ' Customer-currency columns form a block starting at
                ' SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY, and each offset selects the
                ' matching entry in Client.Devises. Typing a price there converts it back into the
                ' row's sale currency.
                If e.Column >= SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY AndAlso e.Column < (SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY + FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY) Then
                    ' Converts the typed amount from that customer currency into the row's sale
                    ' unit price currency at the current date, and writes the result into the sale
                    ' unit price cell.
                    Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE).Value = m_InfosTauxConversion.ConversionDevise(CDec(Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, e.Column).Value), Client.Devises(e.Column - SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY), CInt(Me.FPS_REQUISITION.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE_CURRENCY).Value), Date.Now, True)

                    ' These are called directly because m_flagCalculEnCours is still set, so the
                    ' write above cannot start the sale-price chain. In this chain the margin is
                    ' computed last.
                    CalculPrixRemise(e.Row, FPS_REQUISITION.ActiveSheetIndex)
                    CalculPrixTotal(e.Row, FPS_REQUISITION.ActiveSheetIndex)
                    CalculPrixTotalRemise(e.Row, FPS_REQUISITION.ActiveSheetIndex)
                    CalculMarge(e.Row, FPS_REQUISITION.ActiveSheetIndex)
                End If

            Catch ex As Exception
                ' Any error from the calculations is shown under the form's title. The Finally
                ' then clears the flag, so later edits still recalculate.
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                m_flagCalculEnCours = False
            End Try
        End If
    End Sub

#End Region


#Region " POPULATE SPREAD UOM "

    ''' <summary>
    ''' Reformats the active row's quantity cell after a sale UOM choice, using two decimals when
    ''' the chosen unit is divisible and whole numbers otherwise. The handler does nothing while a
    ''' load is already in progress.
    ''' </summary>
    Private Sub ComboSpreadRequisitionSaleUOM_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not ChargementEnCours Then
            ' ChargementEnCours is raised so the quantity write below skips both stages of the
            ' CellChanged handler. The Finally lowers it again even if a lookup fails.
            ChargementEnCours = True
            Try
            Dim indexInTabLignes As Integer = CInt(Me.FPS_REQUISITION.ActiveSheet.Cells(Me.FPS_REQUISITION.ActiveSheet.ActiveRowIndex, Me.SAVE_FPS_COL_REQUISITION_PN_INDEX).Value)
            Dim Cell_Qty As New FarPoint.Win.Spread.CellType.NumberCellType
            ' The cell's CSpreadCombo turns the stored UOM ID into a position in the line's UOM
            ' list, and the Divisible flag of that entry decides the format.
            If Requisition.Lignes(indexInTabLignes).UOM(CType(Me.FPS_REQUISITION.ActiveSheet.Cells(Me.FPS_REQUISITION.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_SALEUOM).CellType, CSpreadCombo).getIndexFromValue(CType(Me.FPS_REQUISITION.ActiveSheet.Cells(Me.FPS_REQUISITION.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_SALEUOM).Value, Integer))).Divisible = True Then
                Cell_Qty.DecimalPlaces = 2
            Else
                Cell_Qty.DecimalPlaces = 0
                ' CInt rounds to the nearest integer, with halves going to the even number: 2.6
                ' becomes 3, and 2.5 becomes 2. With ChargementEnCours set, this write does not
                ' update the line's Qte, so it is copied to the line explicitly.
                Me.FPS_REQUISITION.ActiveSheet.Cells(Me.FPS_REQUISITION.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_QTY).Value = CInt(Me.FPS_REQUISITION.ActiveSheet.Cells(Me.FPS_REQUISITION.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_QTY).Value)
                Requisition.Lignes(indexInTabLignes).Qte = CDec(Me.FPS_REQUISITION.ActiveSheet.Cells(Me.FPS_REQUISITION.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_QTY).Value)
            End If
            ' The new NumberCellType replaces the cell's type in both branches, after any rounding
            ' of the value.
            Me.FPS_REQUISITION.ActiveSheet.Cells(Me.FPS_REQUISITION.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_QTY).CellType = Cell_Qty
            Finally
            ChargementEnCours = False
            End Try
        End If
    End Sub

#End Region

End Class
