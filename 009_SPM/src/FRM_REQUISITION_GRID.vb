' Fills one row of a requisition grid sheet from one line of the form's Requisition, then
' classifies lines through small predicates. The row fill copies identifiers, descriptions,
' prices, lead times and quantities into cells, sets per-row cell types and locks, and then calls
' the form's cost, discount, total, customer-currency and margin calculations, which read those
' cells. It shares form state: Requisition.Lignes, TabCaracteristiques, the currency and lead-time
' combos, the m_InterSite flag, and context-menu items that it enables or disables for the row
' being shown. The predicates test whether a line is selected and of supplier or broker origin,
' whether its open quantity disagrees with what is expected on purchase order plus booked, and
' whether it has a parent or a kit parent.
Imports SPM.SPM_SpreadColBinder

Imports TalvoVia

Partial Public Class FRM_REQUISITION
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' IndexLigne indexes Requisition.Lignes while IndexSpread is the row in SheetView, and the two
    ''' can differ. The sheet index passed to the calculation routines comes from
    ''' FPS_REQUISITION.Sheets.IndexOf(SheetView), so SheetView must be one of that control's
    ''' sheets.
    ''' </summary>
    Private Sub AfficheInfosCommunesLigne(ByVal IndexLigne As Integer, ByVal IndexSpread As Integer, ByVal SheetView As FarPoint.Win.Spread.SheetView)
        ' Stays Nothing when the line has no UOM list, and in that case the quantity formatting
        ' block near the end is skipped.
        Dim comboSpreadSaleUOM As CSpreadCombo = Nothing
        'GetCSpreadCombo des unités
        If (Me.Requisition.Lignes(IndexLigne).UOM IsNot Nothing) Then
            ' A VB array is declared with its upper bound, so a UOM list of 3 entries gives bound
            ' 2 and an array of 3 items, one per unit, in the same order as the UOM list.
            Dim ArrayOfComboItem(Me.Requisition.Lignes(IndexLigne).UOM.GetUpperBound(0)) As ComboItem
            For j As Integer = 0 To Me.Requisition.Lignes(IndexLigne).UOM.GetUpperBound(0)
                ArrayOfComboItem(j).m_ID = Me.Requisition.Lignes(IndexLigne).UOM(j).IDUOM
                ArrayOfComboItem(j).m_Libelle = Me.Requisition.Lignes(IndexLigne).UOM(j).UOM
            Next
            comboSpreadSaleUOM = New CSpreadCombo(ArrayOfComboItem, -1)
            ' A new combo and a new handler are created on each call, so each row gets its own
            ' sale unit list.
            AddHandler comboSpreadSaleUOM.SelectedIndexChanged, AddressOf ComboSpreadRequisitionSaleUOM_SelectedIndexChanged
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_SALEUOM).CellType = comboSpreadSaleUOM
        End If

        ' Storing the Lignes index in the row lets later code map a grid row back to its
        ' requisition line.
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value = IndexLigne
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_IDLIGNE).Value = Me.Requisition.Lignes(IndexLigne).m_ID
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_IDTIERSORIGIN).Value = Me.Requisition.Lignes(IndexLigne).IDTiersOrigine
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_IDPN).Value = Me.Requisition.Lignes(IndexLigne).IDPN
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_IDCOND).Value = Me.Requisition.Lignes(IndexLigne).IDCond
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_IDPURCHASEUOM).Value = Me.Requisition.Lignes(IndexLigne).IDUOMAchat
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_IDKITPARENT).Value = Me.Requisition.Lignes(IndexLigne).RangKitParent
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_LIENLGNPO).Value = Me.Requisition.Lignes(IndexLigne).LienLgnPO
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_IDLGNE).Value = Me.Requisition.Lignes(IndexLigne).IDLigneEntreeForcee
      
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_KIT).Value = Me.Requisition.Lignes(IndexLigne).Kit
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_SELECTION).Value = Me.Requisition.Lignes(IndexLigne).Selection
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_DESCRIPTION).Value = Me.Requisition.Lignes(IndexLigne).Description
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_TYPEALTERNATE).Value = Me.Requisition.Lignes(IndexLigne).TypeInterchange
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_COND).Value = Me.Requisition.Lignes(IndexLigne).Condition

        ' The purchase unit is shown as text by looking up IDUOMAchat in the sale unit combo, so
        ' this only happens when that cell has a CSpreadCombo, either set above or already
        ' present.
        If TypeOf (SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_SALEUOM).CellType) Is CSpreadCombo Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_PURCHASEUOM).Value = CType(SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_SALEUOM).CellType, CSpreadCombo).SearchValue(Me.Requisition.Lignes(IndexLigne).IDUOMAchat)
        End If
        ' All four currency cells are resolved through the same sale unit currency combo: totals
        ' use the sale currency, while the purchase price and costs use the purchase currency.
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE_CURRENCY).Value = ComboSpreadRequisitionSaleUnitCurr.SearchValue(Me.Requisition.Lignes(IndexLigne).IDDeviseVente)
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).Value = ComboSpreadRequisitionSaleUnitCurr.SearchValue(Me.Requisition.Lignes(IndexLigne).IDDeviseVente)
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE_CURRENCY).Value = ComboSpreadRequisitionSaleUnitCurr.SearchValue(Me.Requisition.Lignes(IndexLigne).IDDeviseAchat)
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_COSTS_CURRENCY).Value = ComboSpreadRequisitionSaleUnitCurr.SearchValue(Me.Requisition.Lignes(IndexLigne).IDDeviseAchat)

        ' Runs before Origine is copied below, so any change this makes to the line is what the
        ' Origin cell shows.
        If (Me.Requisition.Lignes(IndexLigne).m_CasParticulier = CLigneCmdClient.TypeCasParticulier.GeneriqueInterDivision) Then
            Me.UpdateOriginSiCasParticulier(IndexLigne)
        End If
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_ORIGIN).Value = Me.Requisition.Lignes(IndexLigne).Origine
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_DROPSHIPMENT).Value = Me.Requisition.Lignes(IndexLigne).DropShipment
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_QUOTATION_NUMBER).Value = Me.Requisition.Lignes(IndexLigne).QuotationNumber

        ' Zero values are not written here or in the checks that follow, so such cells keep
        ' whatever the row already held.
        If (Me.Requisition.Lignes(IndexLigne).PrixUnitaireAchat <> 0) Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE).Value = Me.Requisition.Lignes(IndexLigne).PrixUnitaireAchat
        End If
        ' getLeadTimeUnit gives a divisor for the stored lead time. The unit cell shows the combo
        ' text for it, and the lead time cell shows the quotient; for example, if it returned 7
        ' for a DelaisAchat of 14, the cell would show 2.
        If (Me.Requisition.Lignes(IndexLigne).DelaisAchat <> 0) Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIMEUNIT).Value = ComboSpreadRequisitionLeadTimeUnit.SearchValue(getLeadTimeUnit((Me.Requisition.Lignes(IndexLigne).DelaisAchat)))
        End If
        If (Me.Requisition.Lignes(IndexLigne).DelaisAchat <> 0) Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIME).Value = (Me.Requisition.Lignes(IndexLigne).DelaisAchat / getLeadTimeUnit((Me.Requisition.Lignes(IndexLigne).DelaisAchat)))
        End If
        If (Me.Requisition.Lignes(IndexLigne).PrixUnitaireVente <> 0) Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE).Value = Me.Requisition.Lignes(IndexLigne).PrixUnitaireVente
        End If
        If (Me.Requisition.Lignes(IndexLigne).DelaisVente <> 0) Then
            ' Unlike the purchase side, the sale unit cell gets the raw divisor, and the next step
            ' divides by this cell's value, so this assignment must come first.
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_SALELEADTIMEUNIT).Value = getLeadTimeUnit((Me.Requisition.Lignes(IndexLigne).DelaisVente))
        End If
        If (Me.Requisition.Lignes(IndexLigne).DelaisVente <> 0) Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_SALELEADTIME).Value = Me.Requisition.Lignes(IndexLigne).DelaisVente / SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_SALELEADTIMEUNIT).Value
        End If
        If (Me.Requisition.Lignes(IndexLigne).MOQAchat <> 0) Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOQ).Value = Me.Requisition.Lignes(IndexLigne).MOQAchat
        End If
        If (Me.Requisition.Lignes(IndexLigne).MOVAchat <> 0) Then
            ' Appends the purchase currency text written above, giving a string such as the
            ' amount, a space and the currency, so the currency cell must be filled before this
            ' line.
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOV).Value = Me.Requisition.Lignes(IndexLigne).MOVAchat & " " & SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE_CURRENCY).Value
        End If
        If (Me.Requisition.Lignes(IndexLigne).MLVAchat <> 0) Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_PURCHASEMLV).Value = Me.Requisition.Lignes(IndexLigne).MLVAchat & " " & SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE_CURRENCY).Value
        End If
        If (Me.Requisition.Lignes(IndexLigne).IDDeviseVente <> 0) Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE_CURRENCY).Value = Me.Requisition.Lignes(IndexLigne).IDDeviseVente
        If (Me.Requisition.Lignes(IndexLigne).MOQVente <> 0) Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_SALEMOQ).Value = Me.Requisition.Lignes(IndexLigne).MOQVente
        If (Me.Requisition.Lignes(IndexLigne).MinQte <> 0) Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_SALEMINQTY).Value = Me.Requisition.Lignes(IndexLigne).MinQte
        If (Me.Requisition.Lignes(IndexLigne).MaxQte <> 0) Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_SALEMAXQTY).Value = Me.Requisition.Lignes(IndexLigne).MaxQte

        If (Me.Requisition.Lignes(IndexLigne).Qte <> 0) Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_QTY).Value = Me.Requisition.Lignes(IndexLigne).Qte
        End If
        If (Me.Requisition.Lignes(IndexLigne).QteShipped <> 0) Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_QTY_SHIPPED).Value = Me.Requisition.Lignes(IndexLigne).QteShipped
        If (Me.Requisition.Lignes(IndexLigne).QteDelivered <> 0) Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_QTY_DELIVERED).Value = Me.Requisition.Lignes(IndexLigne).QteDelivered
        If Me.Requisition.Lignes(IndexLigne).m_QteBookedToDeliver <> 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_QTY_BOOKEDTODELIVER).Value = Me.Requisition.Lignes(IndexLigne).m_QteBookedToDeliver
        If Me.Requisition.Lignes(IndexLigne).m_qtePrepared <> 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_QTY_PREPARED).Value = Me.Requisition.Lignes(IndexLigne).m_qtePrepared

        Dim itemLigne As CLigneRequisition = Me.Requisition.Lignes(IndexLigne)
        ' Colors the quantity green once shipments cover the order, e.g. Qte 10 with QteShipped
        ' 10; a line with Qte 0 is never colored.
        If (itemLigne.QteShipped >= itemLigne.Qte And itemLigne.Qte > 0) Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_QTY).ForeColor = Color.Green
        End If
        ' The menu item is form-wide, so its state reflects the last row displayed; it is enabled
        ' only when nothing has been delivered, shipped or booked to deliver.
        If (itemLigne.QteDelivered = 0 And itemLigne.QteShipped = 0 And itemLigne.m_QteBookedToDeliver = 0) Then CTXMNU_REQUISITION_DELETE_PO.Enabled = True Else CTXMNU_REQUISITION_DELETE_PO.Enabled = False
        itemLigne = Nothing
        If (Me.Requisition.Lignes(IndexLigne).IDUOMVente <> 0) Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_SALEUOM).Value = Me.Requisition.Lignes(IndexLigne).IDUOMVente
        If (Me.Requisition.Lignes(IndexLigne).IDIncoterm <> 0) Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_INCOTERM).Value = Me.Requisition.Lignes(IndexLigne).IDIncoterm
        If (Me.Requisition.Lignes(IndexLigne).CommAgent <> 0) Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_AGENTMARGIN).Value = Me.Requisition.Lignes(IndexLigne).CommAgent
        ' Inter-site requisitions keep quantity and certification fixed on every row.
        If (m_InterSite) Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_QTY).Locked = True
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION_BUTTON).Locked = True
        End If

        ' Characteristic columns start at SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC and are
        ' offset by the characteristic's position in TabCaracteristiques, e.g. a match at position
        ' 2 lands in that column + 2. The inner loop keeps the last match, and characteristics not
        ' found there are skipped.
        Dim indexCarac As Integer
        If (Me.Requisition.Lignes(IndexLigne).Caracteristiques IsNot Nothing) Then
            For i As Integer = 0 To Me.Requisition.Lignes(IndexLigne).Caracteristiques.GetUpperBound(0)
                indexCarac = -1
                For j As Integer = 0 To (Me.TabCaracteristiques.Count - 1)
                    If CType(Me.TabCaracteristiques(j), CCharacteristic).IDCaracteristique = Me.Requisition.Lignes(IndexLigne).Caracteristiques(i).Caracteristique.IDCaracteristique Then indexCarac = j
                Next
                If (indexCarac <> -1) Then
                    ' In VB, comparing a string with Nothing treats Nothing as an empty string, so
                    ' empty values are not written, but the cell is still unlocked for editing.
                    If (Me.Requisition.Lignes(IndexLigne).Caracteristiques(i).Valeur <> Nothing) Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC + indexCarac).Text = Me.Requisition.Lignes(IndexLigne).Caracteristiques(i).Valeur
                    SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC + indexCarac).Locked = False
                End If
            Next i
        End If

        ' The calculations run after every source cell is filled. Costs are always computed, while
        ' the others run only when the price they depend on is nonzero.
        Me.CalculMontantFrais(IndexLigne, IndexSpread, Me.FPS_REQUISITION.Sheets.IndexOf(SheetView))
        If (Me.Requisition.Lignes(IndexLigne).PrixUnitaireVente <> 0) Then Me.CalculRemise(IndexSpread, Me.FPS_REQUISITION.Sheets.IndexOf(SheetView))
        If (Me.Requisition.Lignes(IndexLigne).PrixUnitaireVente <> 0) Then Me.CalculPrixTotal(IndexSpread, Me.FPS_REQUISITION.Sheets.IndexOf(SheetView))
        If (Me.Requisition.Lignes(IndexLigne).PrixUnitaireRemise <> 0) Then Me.CalculPrixTotalRemise(IndexSpread, Me.FPS_REQUISITION.Sheets.IndexOf(SheetView))
        If (Me.Requisition.Lignes(IndexLigne).PrixUnitaireVente <> 0) Then Me.CalculPrixDeviseClient(IndexSpread, Me.FPS_REQUISITION.Sheets.IndexOf(SheetView))
        If (Me.Requisition.Lignes(IndexLigne).PrixUnitaireAchat <> 0) Then Me.CalculMarge(IndexSpread, Me.FPS_REQUISITION.Sheets.IndexOf(SheetView))
        ' Quantity formatting follows the chosen sale unit: a divisible unit gets 2 decimals, and
        ' any other unit gets 0 decimals with the quantity converted to an integer.
        If (Not comboSpreadSaleUOM Is Nothing AndAlso SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_SALEUOM).Value <> 0) Then
            Dim itemCellType As New FarPoint.Win.Spread.CellType.NumberCellType
            ' getIndexFromValue maps the unit ID in the cell back to a position, which indexes UOM
            ' because the combo items were built in the same order.
            If (Me.Requisition.Lignes(IndexLigne).UOM(CInt(comboSpreadSaleUOM.getIndexFromValue(CInt(SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_SALEUOM).Value)))).Divisible) Then
                itemCellType.DecimalPlaces = 2
            Else
                itemCellType.DecimalPlaces = 0
                ' CInt rounds to the nearest integer with ties to even, so 2.5 becomes 2 and 3.5
                ' becomes 4.
                SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_QTY).Value = CInt(SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_QTY).Value)
            End If

            ' One NumberCellType instance is shared by all five quantity cells of the row.
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_QTY).CellType = itemCellType
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_QTY_DELIVERED).CellType = itemCellType
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_QTY_SHIPPED).CellType = itemCellType
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_QTY_BOOKEDTODELIVER).CellType = itemCellType
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_QTY_PREPARED).CellType = itemCellType
        End If
        Me.AfficheCertifications(Me.FPS_REQUISITION.Sheets.IndexOf(SheetView), IndexSpread)
        ' Rows linked to a purchase order line keep the certification button locked even after
        ' certifications are displayed.
        If (SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_LIENLGNPO).Value = True) Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION_BUTTON).Locked = True

        ' Comes after the green coloring, so a desynchronized supplier line shows the mismatch
        ' color instead; the synchronize menu item is form-wide like the delete item.
        If Me.IsLigneFournisseurEtDesynchro(IndexLigne) Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_QTY).ForeColor = CType(Constantes.K_COLOR_SPREAD_QTELGNCMDCLIENTNOTSAMEASQTEPO, Color)
            CTXMNU_REQUISITION_SYNCHRONIZE_PO.Enabled = True
        Else
            CTXMNU_REQUISITION_SYNCHRONIZE_PO.Enabled = False
        End If
        If SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_LIENLGNPO).Value = True Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_REQUISITION_PN_DROPSHIPMENT).Locked = True
    End Sub
    ''' <summary>
    ''' Returns True at the first desynchronized line, and False when there is no requisition, no
    ''' lines, or no mismatch.
    ''' </summary>
    Private Function IsOneLineFournisseurEtDesynchro() As Boolean
        IsOneLineFournisseurEtDesynchro = False

        If Me.Requisition Is Nothing OrElse Me.Requisition.Lignes Is Nothing Then Exit Function

        For i As Integer = 0 To Me.Requisition.Lignes.GetUpperBound(0)
            If Me.IsLigneFournisseurEtDesynchro(i) Then Return True
        Next
    End Function

    ''' <summary>
    ''' A line counts only when it is selected and its origin is Supplier or Broker.
    ''' </summary>
    Private Function IsLigneFournisseur(ByVal idxline As Integer) As Boolean
        Dim itemLigne As CLigneRequisition
        itemLigne = Me.Requisition.Lignes(idxline)

        If itemLigne.Selection = False Then Return False

        If itemLigne.m_TypeOrigine = CLigneCmdClient.TypeOrigine.Supplier OrElse _
           itemLigne.m_TypeOrigine = CLigneCmdClient.TypeOrigine.Broker Then
            Return True
        End If

        itemLigne = Nothing
        Return False
    End Function
    ''' <summary>
    ''' Same test as IsLigneFournisseur, plus a quantity check: for example, Qte 10, QteDelivered 2
    ''' and QteShipped 3 leave 5 open, and with 3 to receive in the PO plus 1 booked (4), the line
    ''' is reported as out of sync.
    ''' </summary>
    Private Function IsLigneFournisseurEtDesynchro(ByVal idxline As Integer) As Boolean
        Dim itemLigne As CLigneRequisition
        itemLigne = Me.Requisition.Lignes(idxline)

        If itemLigne.Selection = False Then Return False

        If itemLigne.m_TypeOrigine = CLigneCmdClient.TypeOrigine.Supplier OrElse _
           itemLigne.m_TypeOrigine = CLigneCmdClient.TypeOrigine.Broker Then
            If itemLigne.Qte - itemLigne.QteDelivered - itemLigne.QteShipped <> (itemLigne.m_QteToReceiveInPo + itemLigne.m_QteBookedToDeliver) Then

                Return True
            End If
        End If

        itemLigne = Nothing
        Return False
    End Function

    ''' <summary>
    ''' Here indexLigne is a sheet row, not a Lignes index. Selection, part number and description
    ''' are cleared, the selection cell becomes a locked text cell so it cannot be ticked, and a
    ''' thin top border marks the row off. Drop shipment is set only when the requisition flag is
    ''' True, and otherwise it is left as it was.
    ''' </summary>
    Private Sub AfficheLigneSplit(ByVal indexLigne As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView)
        SheetView.Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_SELECTION).ResetValue()
        SheetView.Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_PN).ResetValue()
        SheetView.Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_DESCRIPTION).ResetValue()
        If Me.Requisition.m_flgAUTODS = True Then SheetView.Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_DROPSHIPMENT).Value = Me.Requisition.m_flgAUTODS

        SheetView.Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_SELECTION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        SheetView.Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_SELECTION).Locked = True
        SheetView.Rows(indexLigne).Border = BordureFineTop
    End Sub

    ''' <summary>
    ''' Checks the data: a line with RangParent 0 is a main line, and LigneInterchange is its
    ''' complement.
    ''' </summary>
    Private Function LignePrincipale(ByVal indexLigne As Integer) As Boolean
        Return Me.Requisition.Lignes(indexLigne).RangParent = 0
    End Function
    ''' <summary>
    ''' Checks the grid instead: a row whose parent line ID cell is empty is a main row, and the
    ''' sheet overload of LigneInterchange tests the opposite.
    ''' </summary>
    Private Function LignePrincipale(ByVal indexLigneSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView) As Boolean
        Return SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Value = Nothing
    End Function

    Private Function LigneInterchange(ByVal indexLigne As Integer) As Boolean
        Return Me.Requisition.Lignes(indexLigne).RangParent <> 0
    End Function
    Private Function LigneInterchange(ByVal indexLigneSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView) As Boolean
        Return SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Value <> Nothing
    End Function

    ''' <summary>
    ''' A line is a kit component when RangKitParent is nonzero, the same value the row fill writes
    ''' to the kit parent column.
    ''' </summary>
    Private Function LigneComposant(ByVal indexLigne As Integer) As Boolean
        Return Me.Requisition.Lignes(indexLigne).RangKitParent <> 0
    End Function

End Class
