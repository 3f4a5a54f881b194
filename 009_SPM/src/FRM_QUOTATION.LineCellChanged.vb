' Pushes edits made in the quotation product grid into the quotation's line objects, then
' recalculates the dependent prices, margins and totals in the grid. Both handlers rely on two
' form flags: ChargementEnCours, which blocks all processing while the grid is being filled or
' written to programmatically, and m_flagCalculEnCours, which stops the recalculation block from
' re-entering itself. Each changed line is found through the hidden index column, its state in
' EtatsLignes is set to Etat.Change, and SetChangement is called. The sale unit-of-measure handler
' rounds the quantity itself, because it suppresses the cell-change handler while it writes.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class FRM_QUOTATION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument
    Implements I_Document_InfosAble

#Region "Declarations Variables"

#Region "Objets SPM"
#End Region

#Region "Variables SPM"
#End Region

#Region "Contrôles"
#End Region

#Region "Positions Colonnes Grille"

#Region "Colonnes Grille Produits"
#End Region

#End Region

#Region "Infos Grille"
#End Region


#End Region

#Region "Evènements Tableau de devis de vente"
    ''' <summary>
    ''' Runs in two stages. First it copies the edited cell into the matching CLigneDevisClient
    ''' property, but only when the values differ, so re-entering a value the line already holds
    ''' does not flag the line as changed. Then it recalculates the dependent cells for that column.
    ''' Only ChargementEnCours guards the first stage, so cells written during the second stage
    ''' still update the line object if they raise CellChanged.
    ''' </summary>
    Private Sub FPS_PN_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_PN_Sheet1.CellChanged
        If Not ChargementEnCours Then

            'modif. du référence client (ou g²n²rique) ou ligne de devis produit
            Dim index As Integer
            ' Set on every edit outside loading, including edits to columns that no case below
            ' handles.
            Me.RefreshComment = True
            ' A group row has no index of its own. Its edits apply to the line in the row directly
            ' below it, so a group row must always be followed by a product row.
            If Me.IsLigneGroupe(e.Row, Me.FPS_PN.ActiveSheet) Then
                index = CInt(Me.FPS_PN.ActiveSheet.Cells(e.Row + 1, Me.SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)
            Else
                index = CInt(Me.FPS_PN.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)
            End If
            Select Case e.Column
                Case Me.SAVE_FPS_COL_QUOTATION_PN_QTY
                    ' The cell value is compared as an Object before it is converted. The same
                    ' compare-then-assign pattern repeats in every case below.
                    If CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).Qte <> Me.FPS_PN.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).Qte = CType(Me.FPS_PN.ActiveSheet.Cells(e.Row, e.Column).Value, Decimal)
                        ' The quantity, sale unit price and sale UOM cases also stamp
                        ' m_ExchangeRateDate with the current time. The other cases leave it
                        ' unchanged.
                        CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).m_ExchangeRateDate = System.DateTime.Now
                        ' Marks only this line as modified, and SetChangement flags the document
                        ' as a whole.
                        Me.EtatsLignes(index) = Etat.Change
                        SetChangement()
                    End If

                Case Me.SAVE_FPS_COL_QUOTATION_PN_SALEMOQ
                    If CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).MOQVente <> Me.FPS_PN.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).MOQVente = CType(Me.FPS_PN.ActiveSheet.Cells(e.Row, e.Column).Value, Decimal)
                        Me.EtatsLignes(index) = Etat.Change
                        SetChangement()
                    End If

                Case Me.SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE
                    If CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).PrixUnitaireVente <> Me.FPS_PN.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).PrixUnitaireVente = CType(Me.FPS_PN.ActiveSheet.Cells(e.Row, e.Column).Value, Decimal)

                        CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).m_ExchangeRateDate = System.DateTime.Now
                        Me.EtatsLignes(index) = Etat.Change
                        SetChangement()
                    End If

                Case Me.SAVE_FPS_COL_QUOTATION_PN_PURCHASEUNITPRICE
                    If CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).PrixUnitaireAchat <> Me.FPS_PN.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).PrixUnitaireAchat = CType(Me.FPS_PN.ActiveSheet.Cells(e.Row, e.Column).Value, Decimal)
                        Me.EtatsLignes(index) = Etat.Change
                        SetChangement()
                    End If

                ' Currency, UOM and incoterm columns hold integer identifiers from their combo
                ' cells, so they are converted to Integer rather than Decimal.
                Case Me.SAVE_FPS_COL_QUOTATION_PN_PURCHASEUNITPRICE_CURRENCY
                    If CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).IDDeviseAchat <> Me.FPS_PN.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).IDDeviseAchat = CType(Me.FPS_PN.ActiveSheet.Cells(e.Row, e.Column).Value, Integer)
                        Me.EtatsLignes(index) = Etat.Change
                        SetChangement()
                    End If

                Case Me.SAVE_FPS_COL_QUOTATION_PN_SALEMINQTY
                    If CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).MinQte <> Me.FPS_PN.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).MinQte = CType(Me.FPS_PN.ActiveSheet.Cells(e.Row, e.Column).Value, Decimal)
                        Me.EtatsLignes(index) = Etat.Change
                        SetChangement()
                    End If

                Case Me.SAVE_FPS_COL_QUOTATION_PN_SALEMAXQTY
                    If CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).MaxQte <> Me.FPS_PN.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).MaxQte = CType(Me.FPS_PN.ActiveSheet.Cells(e.Row, e.Column).Value, Decimal)
                        Me.EtatsLignes(index) = Etat.Change
                        SetChangement()
                    End If

                Case Me.SAVE_FPS_COL_QUOTATION_PN_IDPURCHASEUOM
                    If CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).IDUOMAchat <> Me.FPS_PN.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).IDUOMAchat = CType(Me.FPS_PN.ActiveSheet.Cells(e.Row, e.Column).Value, Integer)
                        Me.EtatsLignes(index) = Etat.Change
                        SetChangement()
                    End If

                Case Me.SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE_CURRENCY
                    If CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).IDDeviseVente <> Me.FPS_PN.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).IDDeviseVente = CType(Me.FPS_PN.ActiveSheet.Cells(e.Row, e.Column).Value, Integer)
                        Me.EtatsLignes(index) = Etat.Change
                        SetChangement()
                    End If

                ' Either column recomputes the stored lead time as value multiplied by unit value,
                ' rounded by CInt. For example, a lead time of 3 with a unit value of 7 stores 21.
                Case Me.SAVE_FPS_COL_QUOTATION_PN_SALELEADTIME, Me.SAVE_FPS_COL_QUOTATION_PN_SALELEADTIMEUNIT
                    If CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).DelaisVente <> Me.FPS_PN.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_QUOTATION_PN_SALELEADTIME).Value * Me.FPS_PN.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_QUOTATION_PN_SALELEADTIMEUNIT).Value Then
                        CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).DelaisVente = CInt(Me.FPS_PN.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_QUOTATION_PN_SALELEADTIME).Value * Me.FPS_PN.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_QUOTATION_PN_SALELEADTIMEUNIT).Value)
                        Me.EtatsLignes(index) = Etat.Change
                        SetChangement()
                    End If

                Case Me.SAVE_FPS_COL_QUOTATION_PN_INCOTERM
                    If CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).IDIncoterm <> Me.FPS_PN.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).IDIncoterm = CType(Me.FPS_PN.ActiveSheet.Cells(e.Row, e.Column).Value, Integer)
                        Me.EtatsLignes(index) = Etat.Change
                        SetChangement()
                    End If

                ' The line keeps the discounted unit price, not the rate itself, so the cell is
                ' read as a fraction. A sale price of 100 with a discount of 0.15 stores 100 × (1
                ' − 0.15) = 85.
                Case Me.SAVE_FPS_COL_QUOTATION_PN_DISCOUNT
                    If CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).PrixUnitaireRemise <> Me.FPS_PN.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE).Value * (1 - Me.FPS_PN.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_QUOTATION_PN_DISCOUNT).Value) Then
                        CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).PrixUnitaireRemise = CDec(Me.FPS_PN.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE).Value * (1 - Me.FPS_PN.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_QUOTATION_PN_DISCOUNT).Value))
                        Me.EtatsLignes(index) = Etat.Change
                        SetChangement()
                    End If

                Case Me.SAVE_FPS_COL_QUOTATION_PN_AGENTMARGIN
                    If CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).CommAgent <> Me.FPS_PN.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_QUOTATION_PN_AGENTMARGIN).Value Then
                        CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).CommAgent = CDec(Me.FPS_PN.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_QUOTATION_PN_AGENTMARGIN).Value)
                        Me.EtatsLignes(index) = Etat.Change
                        SetChangement()
                    End If

                Case Me.SAVE_FPS_COL_QUOTATION_PN_SALEUOM
                    If CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).IDUOMVente <> Me.FPS_PN.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_QUOTATION_PN_SALEUOM).Value Then
                        CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).IDUOMVente = CInt(Me.FPS_PN.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_QUOTATION_PN_SALEUOM).Value)
                        CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).m_ExchangeRateDate = System.DateTime.Now
                        Me.EtatsLignes(index) = Etat.Change
                        SetChangement()
                    End If
            End Select

            ' Characteristic columns form a contiguous block. The offset of the edited column
            ' within that block selects the entry in TabCaracteristiques.
            If (Me.FPS_COL_QUOTATION_PN_NBCHARACTERISTIC > 0) Then
                If ((e.Column >= Me.SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC) AndAlso (e.Column < Me.SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC + Me.FPS_COL_QUOTATION_PN_NBCHARACTERISTIC)) Then
                    If ((CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).Caracteristiques IsNot Nothing)) Then
                        Dim indexCarac As Integer = -1
                        ' Searches the line's characteristics by ID rather than by position,
                        ' because the line's array need not follow the column order. If no
                        ' characteristic matches, indexCarac stays −1 and the edit is ignored.
                        For indexLigneCarac As Integer = 0 To CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).Caracteristiques.GetUpperBound(0)
                            If CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).Caracteristiques(indexLigneCarac).Caracteristique.IDCaracteristique = CType(Me.TabCaracteristiques(e.Column - Me.SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC), TalvoVia.CCharacteristic).IDCaracteristique Then
                                indexCarac = indexLigneCarac
                                Exit For
                            End If
                        Next

                        If Not indexCarac = -1 Then
                            ' A cell value of −1 against a line with no value counts as no change,
                            ' so an empty characteristic is not flagged as modified.
                            If CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).Caracteristiques(indexCarac).Valeur = Nothing AndAlso Me.FPS_PN.ActiveSheet.Cells(e.Row, e.Column).Value = -1 Then
                                ' rien
                            ElseIf Not CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).Caracteristiques(indexCarac).Valeur = Me.FPS_PN.ActiveSheet.Cells(e.Row, e.Column).Value Then
                                ' The characteristic value is always stored as a string, whatever
                                ' the cell type.
                                CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).Caracteristiques(indexCarac).Valeur = CStr(Me.FPS_PN.ActiveSheet.Cells(e.Row, e.Column).Value)
                                Me.EtatsLignes(index) = Etat.Change
                                SetChangement()
                            End If
                        End If
                    End If
                End If
            End If

        End If

        ' While this block runs, the flag is set, so any CellChanged raised by the Calcul methods
        ' writing cells skips the recalculation. Only the outer edit drives the chain.
        If Not Me.m_flagCalculEnCours And Not Me.ChargementEnCours Then
            Me.m_flagCalculEnCours = True
            Try
                ' The order within each case matters: unit-level values, such as the discounted
                ' price or the sale price derived from the margin, are computed before line
                ' totals, and CalculMontantTotalHT comes last to sum the updated totals.
                Select Case e.Column
                    Case Me.SAVE_FPS_COL_QUOTATION_PN_QTY
                        CalculMarge(e.Row, Me.FPS_PN.ActiveSheetIndex)
                        CalculPrixTotal(e.Row, Me.FPS_PN.ActiveSheetIndex)
                        CalculPrixTotalRemise(e.Row, Me.FPS_PN.ActiveSheetIndex)
                        CalculMontantTotalHT()

                    Case Me.SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE
                        CalculPrixRemise(e.Row, Me.FPS_PN.ActiveSheetIndex)
                        CalculMarge(e.Row, Me.FPS_PN.ActiveSheetIndex)
                        CalculPrixTotal(e.Row, Me.FPS_PN.ActiveSheetIndex)
                        CalculPrixTotalRemise(e.Row, Me.FPS_PN.ActiveSheetIndex)
                        CalculPrixDeviseClient(e.Row, Me.FPS_PN.ActiveSheetIndex)
                        CalculMontantTotalHT()

                    ' After a change of sale currency, the prices are recomputed and the combo's
                    ' currency text is copied into both total-price currency cells, so their
                    ' labels match the new unit currency.
                    Case Me.SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE_CURRENCY
                        CalculPrixRemise(e.Row, Me.FPS_PN.ActiveSheetIndex)
                        CalculMarge(e.Row, Me.FPS_PN.ActiveSheetIndex)
                        CalculPrixDeviseClient(e.Row, Me.FPS_PN.ActiveSheetIndex)
                        Me.FPS_PN.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_QUOTATION_PN_TOTALSALEPRICE_CURRENCY).Value = Me.ComboSpreadQuotationSaleUnitCurr.Text
                        Me.FPS_PN.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).Value = Me.ComboSpreadQuotationSaleUnitCurr.Text
                        CalculMontantTotalHT()

                    ' Purchase-side changes affect only the margin, not the sale prices or totals.
                    Case Me.SAVE_FPS_COL_QUOTATION_PN_PURCHASEUNITPRICE
                        CalculMarge(e.Row, Me.FPS_PN.ActiveSheetIndex)

                    Case Me.SAVE_FPS_COL_QUOTATION_PN_PURCHASEUNITPRICE_CURRENCY
                        CalculMarge(e.Row, Me.FPS_PN.ActiveSheetIndex)

                    ' Editing the margin works backwards: the sale unit price is derived from it
                    ' first, and then everything that depends on the sale price is rebuilt.
                    Case Me.SAVE_FPS_COL_QUOTATION_PN_MARGIN
                        CalculPrixUnitaireVente(e.Row, Me.FPS_PN.ActiveSheetIndex)
                        CalculPrixRemise(e.Row, Me.FPS_PN.ActiveSheetIndex)
                        CalculPrixTotal(e.Row, Me.FPS_PN.ActiveSheetIndex)
                        CalculPrixTotalRemise(e.Row, Me.FPS_PN.ActiveSheetIndex)
                        CalculPrixDeviseClient(e.Row, Me.FPS_PN.ActiveSheetIndex)
                        CalculMontantTotalHT()

                    Case Me.SAVE_FPS_COL_QUOTATION_PN_DISCOUNT
                        CalculMarge(e.Row, Me.FPS_PN.ActiveSheetIndex)
                        CalculPrixTotalRemise(e.Row, Me.FPS_PN.ActiveSheetIndex)
                        CalculMontantTotalHT()

                    Case Me.SAVE_FPS_COL_QUOTATION_PN_AGENTMARGIN
                        CalculMarge(e.Row, Me.FPS_PN.ActiveSheetIndex)

                    ' A new sale UOM rebuilds the unit sale price and every total that depends on
                    ' it, in the same order as a margin edit.
                    Case Me.SAVE_FPS_COL_QUOTATION_PN_SALEUOM
                        CalculPrixUnitaireVente(e.Row, Me.FPS_PN.ActiveSheetIndex)
                        CalculPrixRemise(e.Row, Me.FPS_PN.ActiveSheetIndex)
                        CalculPrixTotal(e.Row, Me.FPS_PN.ActiveSheetIndex)
                        CalculPrixTotalRemise(e.Row, Me.FPS_PN.ActiveSheetIndex)
                        CalculPrixDeviseClient(e.Row, Me.FPS_PN.ActiveSheetIndex)
                        CalculMontantTotalHT()

                    ' A cost edit changes only the margin. No line property is written for this
                    ' column above.
                    Case Me.SAVE_FPS_COL_QUOTATION_PN_COSTS
                        CalculMarge(e.Row, Me.FPS_PN.ActiveSheetIndex)
                End Select

                ' Customer-currency columns are laid out in the order of Client.Devises. Column
                ' CUSTOMERCURRENCY + 1, for example, converts from Client.Devises(1).
                If Me.FPS_COL_QUOTATION_PN_NBCUSTOMERCURRENCY > 0 Then
                    If e.Column >= Me.SAVE_FPS_COL_QUOTATION_PN_CUSTOMERCURRENCY And e.Column < Me.SAVE_FPS_COL_QUOTATION_PN_CUSTOMERCURRENCY + Me.FPS_COL_QUOTATION_PN_NBCUSTOMERCURRENCY Then
                        ' An amount typed in a customer currency is converted into the line's sale
                        ' currency at the current date and written as the sale unit price. The
                        ' dependent values are then recalculated here, because the flag blocks
                        ' that stage in any nested call.
                        Me.FPS_PN.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE).Value = Me.m_InfosTauxConversion.ConversionDevise(CDec(Me.FPS_PN.ActiveSheet.Cells(e.Row, e.Column).Value), Me.Client.Devises(e.Column - Me.SAVE_FPS_COL_QUOTATION_PN_CUSTOMERCURRENCY), CInt(Me.FPS_PN.ActiveSheet.Cells(e.Row, Me.SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE_CURRENCY).Value), System.DateTime.Now, True)
                        CalculPrixRemise(e.Row, Me.FPS_PN.ActiveSheetIndex)
                        CalculPrixTotal(e.Row, Me.FPS_PN.ActiveSheetIndex)
                        CalculPrixTotalRemise(e.Row, Me.FPS_PN.ActiveSheetIndex)
                        CalculMarge(e.Row, Me.FPS_PN.ActiveSheetIndex)
                        CalculMontantTotalHT()
                    End If
                End If
            Catch ex As Exception
            Finally
                ' Cleared in Finally, so an exception during a calculation cannot leave
                ' recalculation disabled for later edits.
                Me.m_flagCalculEnCours = False
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Applies a sale UOM choice on the active row. It sets the quantity cell's decimal places from
    ''' the UOM's Divisible property and, for a non-divisible UOM, rounds the quantity to a whole
    ''' number and updates the line and the totals.
    ''' </summary>
    Private Sub ComboSpreadQuotationSaleUOM_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Not Me.ChargementEnCours Then
            ' Suppresses CellChanged for the cell writes below. The line and the totals are
            ' therefore updated here directly when the quantity is rounded.
            Me.ChargementEnCours = True
            Try
                Dim index As Integer
                ' Works on the active row, not on a row passed by the event, so the UOM combo must
                ' belong to the row that currently has focus.
                index = CInt(Me.FPS_PN.ActiveSheet.Cells(Me.FPS_PN.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)
                Dim ctNumberInt As New FarPoint.Win.Spread.CellType.NumberCellType
                ' The combo's item position is used directly as an index into the line's UOM list.
                ' This assumes the combo items are in the same order as that list.
                If CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).UOM(CInt(CType(Me.FPS_PN.ActiveSheet.Cells(Me.FPS_PN.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_QUOTATION_PN_SALEUOM).CellType, CSpreadCombo).getIndexFromValue(CInt(Me.FPS_PN.ActiveSheet.Cells(Me.FPS_PN.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_QUOTATION_PN_SALEUOM).Value)))).Divisible = True Then
                    ctNumberInt.DecimalPlaces = 2
                Else
                    ' For a non-divisible UOM, CInt rounds the quantity to the nearest whole
                    ' number: 2.6 becomes 3, and 2.5 becomes 2 under VB's round-half-to-even rule.
                    ctNumberInt.DecimalPlaces = 0
                    Me.FPS_PN.ActiveSheet.Cells(Me.FPS_PN.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_QUOTATION_PN_QTY).Value = CInt(Me.FPS_PN.ActiveSheet.Cells(Me.FPS_PN.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_QUOTATION_PN_QTY).Value)
                    CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).Qte = CDec(Me.FPS_PN.ActiveSheet.Cells(Me.FPS_PN.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_QUOTATION_PN_QTY).Value)
                    CType(Me.Quotation.Lignes(index), TalvoVia.CLigneDevisClient).m_ExchangeRateDate = System.DateTime.Now
                    Me.EtatsLignes(index) = Etat.Change
                    SetChangement()
                    ' The same chain that a quantity edit triggers in the cell-change handler, run
                    ' here because that handler is suppressed.
                    CalculMarge(Me.FPS_PN.ActiveSheet.ActiveRowIndex, Me.FPS_PN.ActiveSheetIndex)
                    CalculPrixTotal(Me.FPS_PN.ActiveSheet.ActiveRowIndex, Me.FPS_PN.ActiveSheetIndex)
                    CalculPrixTotalRemise(Me.FPS_PN.ActiveSheet.ActiveRowIndex, Me.FPS_PN.ActiveSheetIndex)
                    CalculMontantTotalHT()
                End If
                ' The new cell type is applied in both branches, so a divisible UOM restores two
                ' decimal places.
                Me.FPS_PN.ActiveSheet.Cells(Me.FPS_PN.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_QUOTATION_PN_QTY).CellType = ctNumberInt
            Finally
                ' Reset to False rather than to an earlier value, which is correct because this
                ' code only runs when the flag was False on entry.
                Me.ChargementEnCours = False
            End Try
        End If
    End Sub
#End Region

End Class
