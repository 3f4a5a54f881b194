' Fills the rows of the quotation's product grid from the in-memory quotation lines, and answers
' what kind of row or line an index points to. AfficheInfosCommunesLigne copies one
' CLigneDevisClient into one row of a FarPoint sheet and builds that row's sale-UOM combo. It then
' runs the cost, discount, total, customer-currency and margin calculations in a fixed order and
' ends with certifications. AfficheLigneSplit blanks the part number, so IsLigneSplit later
' reports the row as a split row. The Is... helpers read either ranks on Quotation.Lignes or
' marker columns written into the sheet, and OngletExiste finds an extra tab by name.
Imports SPM_Core.Fonctions
Imports TalvoVia
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports FarPoint.Win.Spread

Partial Public Class FRM_QUOTATION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument
    Implements I_Document_InfosAble

#Region "DECLARATIONS"

    'FPS_PN

    'COLONNES DU FPS_PN : 


#End Region


#Region "CONSTANTES"

#End Region

#Region "COMBO BOXES"

#End Region


#Region "PROPRIETES"

#End Region


#Region "ZONE PRODUITS SPREAD : AFFICHAGE"

    ''' <summary>
    ''' Reads the quotation line at IndexLigne in Quotation.Lignes and writes it into row
    ''' IndexSpread of SheetView. Every calculation it triggers receives the sheet's position from
    ''' FPS_PN.Sheets.IndexOf, so SheetView is expected to be one of FPS_PN's sheets.
    ''' </summary>
    Private Sub AfficheInfosCommunesLigne(ByVal IndexLigne As Integer, ByVal IndexSpread As Integer, ByVal SheetView As FarPoint.Win.Spread.SheetView)
        ' Stays Nothing when the line has no UOM list; the quantity formatting near the end checks
        ' this.
        Dim ComboSpreadQuotationSaleUOM As CSpreadCombo = Nothing
        If Not CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).UOM Is Nothing Then
            ' Combo items are built in the same order as the line's UOM array, so a combo position
            ' also indexes UOM directly; the divisibility check further down relies on this.
            Dim UOMArray(CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).UOM.GetUpperBound(0)) As ComboItem

            For i As Integer = 0 To CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).UOM.GetUpperBound(0)
                UOMArray(i).m_ID = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).UOM(i).IDUOM
                UOMArray(i).m_Libelle = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).UOM(i).UOM
            Next
            ComboSpreadQuotationSaleUOM = New CSpreadCombo(UOMArray, -1)
            ' Each render creates a new combo with its own handler, so every row gets a UOM list
            ' specific to its line.
            AddHandler ComboSpreadQuotationSaleUOM.SelectedIndexChanged, AddressOf Me.ComboSpreadQuotationSaleUOM_SelectedIndexChanged
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_SALEUOM).CellType = ComboSpreadQuotationSaleUOM
        End If
        ' The row keeps its index in Quotation.Lignes here, and IsLigneGroupe reads this same
        ' column; a value of -1 there marks a group row.
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value = IndexLigne
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_IDLIGNE).Value = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).IDLigne
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_IDTIERSORIGIN).Value = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).IDTiersOrigine
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_IDPN).Value = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).IDPN
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_IDCOND).Value = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).IDCond
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_IDPURCHASEUOM).Value = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).IDUOMAchat
        ' This column receives RangKitParent, a rank rather than an ID; a nonzero value is what
        ' IsLigneComposant treats as a kit component.
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_IDKITPARENT).Value = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).RangKitParent
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_IDLGNE).Value = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).IDLigneEntree

        SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_KIT).Value = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).Kit
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_SELECTION).Value = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).Selection
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_DESCRIPTION).Value = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).Description
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_TYPEALTERNATE).Value = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).TypeInterchange
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_COND).Value = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).Condition

        ' The check is on whatever combo is currently on the sale-UOM cell. The purchase UOM label
        ' is therefore resolved only when a combo is present, and only among the units that combo
        ' lists.
        If TypeOf (SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_SALEUOM).CellType) Is CSpreadCombo Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_PURCHASEUOM).Value = CType(SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_SALEUOM).CellType, CSpreadCombo).SearchValue(CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).IDUOMAchat)
        End If

        ' All four currency cells use the sale-unit currency combo to turn an ID into its display
        ' value. The two total columns take the sale currency, and the unit-cost and total-cost
        ' columns take the purchase currency.
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_TOTALSALEPRICE_CURRENCY).Value = ComboSpreadQuotationSaleUnitCurr.SearchValue(CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).IDDeviseVente) ' DeviseTotalVente
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).Value = ComboSpreadQuotationSaleUnitCurr.SearchValue(CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).IDDeviseVente) ' DeviseTotalVente

        SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_PURCHASEUNITPRICE_CURRENCY).Value = ComboSpreadQuotationSaleUnitCurr.SearchValue(CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).IDDeviseAchat) ' Units Cost
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_COSTS_CURRENCY).Value = ComboSpreadQuotationSaleUnitCurr.SearchValue(CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).IDDeviseAchat) ' total cost

        ' Must run before Origine is read, because it may adjust the line's origin in place.
        UpdateOriginSiCasParticulier(IndexLigne)
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_ORIGIN).Value = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).Origine
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_REQUISITION_NUMBER).Value = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).RequisitionNumber

        ' Zero is treated as "not set": the cell keeps its previous content instead of showing 0.
        ' The same rule applies to every guarded assignment below.
        If CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).PrixUnitaireAchat <> 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_PURCHASEUNITPRICE).Value = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).PrixUnitaireAchat
        ' The purchase unit cell holds the display value of the unit, while the lead-time cell
        ' holds the raw lead time divided by that unit. For example, if getLeadTimeUnit returns 7
        ' for a lead time of 14, the cell shows 2.
        If CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).DelaisAchat <> 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_PURCHASELEADTIMEUNIT).Value = ComboSpreadQuotationLeadTimeUnit.SearchValue(getLeadTimeUnit(CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).DelaisAchat))
        If CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).DelaisAchat <> 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_PURCHASELEADTIME).Value = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).DelaisAchat / getLeadTimeUnit(CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).DelaisAchat)

        If CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).PrixUnitaireVente <> 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE).Value = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).PrixUnitaireVente 'Prix unitaire de vente

        If CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).DelaisVente <> 0 Then
            ' Unlike the purchase side, the sale unit cell keeps the raw unit value, because the
            ' next line divides by that cell's value.
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_SALELEADTIMEUNIT).Value = getLeadTimeUnit(CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).DelaisVente)
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_SALELEADTIME).Value = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).DelaisVente / SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_SALELEADTIMEUNIT).Value
        End If

        If CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).MOQAchat <> 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_PURCHASEMOQ).Value = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).MOQAchat
        ' Depends on the purchase currency cell being filled earlier in this method. A MOVAchat of
        ' 500 becomes "500", a space, then that cell's value; MLV below follows the same pattern.
        If CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).MOVAchat <> 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_PURCHASEMOV).Value = CStr(CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).MOVAchat) & " " & SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_PURCHASEUNITPRICE_CURRENCY).Value
        If CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).MLVAchat <> 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_PURCHASEMLV).Value = CStr(CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).MLVAchat) & " " & SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_PURCHASEUNITPRICE_CURRENCY).Value

        ' Here the sale currency is stored as the raw ID, unlike the display values written into
        ' the total-price currency cells above.
        If CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).IDDeviseVente <> 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE_CURRENCY).Value = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).IDDeviseVente
        If CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).MOQVente <> 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_SALEMOQ).Value = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).MOQVente

        If CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).MinQte <> 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_SALEMINQTY).Value = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).MinQte
        If CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).MaxQte <> 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_SALEMAXQTY).Value = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).MaxQte

        If CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).Qte <> 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_QTY).Value = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).Qte

        ' This UOM ID is what the quantity-formatting block below looks up in the combo.
        If CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).IDUOMVente <> 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_SALEUOM).Value = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).IDUOMVente
        If CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).IDIncoterm <> 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_INCOTERM).Value = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).IDIncoterm
        If CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).CommAgent <> 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_AGENTMARGIN).Value = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).CommAgent

        If CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).Caracteristiques IsNot Nothing Then
            ' Each characteristic of the line is matched by ID against TabCaracteristiques. The
            ' loop does not stop at the first hit, so if IDs repeat, the last match sets the
            ' column offset.
            For i As Integer = 0 To CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).Caracteristiques.GetUpperBound(0)
                Dim j As Integer = -1
                For J1 As Integer = 0 To TabCaracteristiques.Count - 1
                    If CType(TabCaracteristiques(J1), TalvoVia.CCharacteristic).IDCaracteristique = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).Caracteristiques(i).Caracteristique.IDCaracteristique Then
                        j = J1
                    End If
                Next
                ' Characteristics missing from TabCaracteristiques are skipped. A matched column
                ' is unlocked even when the line has no value for it.
                If j <> -1 Then
                    If Not CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).Caracteristiques(i).Valeur = Nothing Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC + j).Text = CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).Caracteristiques(i).Valeur
                    SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC + j).Locked = False
                End If
            Next
        End If
        ' Cost amounts are computed first and unconditionally; the price steps below run only when
        ' the relevant unit price is nonzero.
        CalculMontantFrais(IndexLigne, IndexSpread, FPS_PN.Sheets.IndexOf(SheetView))

        If CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).PrixUnitaireVente <> 0 Then CalculRemise(IndexSpread, FPS_PN.Sheets.IndexOf(SheetView))

        'le calcul du total du prix facture doit se faire apres le calcul de la remise
        If CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).PrixUnitaireVente <> 0 Then CalculPrixTotal(IndexSpread, FPS_PN.Sheets.IndexOf(SheetView))

        ' Guarded by the line's stored discounted unit price, not by the value CalculRemise has
        ' just computed in the sheet.
        If CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).PrixUnitaireRemise <> 0 Then CalculPrixTotalRemise(IndexSpread, FPS_PN.Sheets.IndexOf(SheetView))
        If CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).PrixUnitaireVente <> 0 Then CalculPrixDeviseClient(IndexSpread, FPS_PN.Sheets.IndexOf(SheetView))
        ' The margin needs a purchase price, so rows without a purchase cost keep whatever margin
        ' the cell already held.
        If CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).PrixUnitaireAchat <> 0 Then CalculMarge(IndexSpread, FPS_PN.Sheets.IndexOf(SheetView))

        ' Applies only when this call built a UOM combo and a sale UOM is set. The quantity then
        ' shows with 0 decimals, or with 2 when the selected UOM is divisible.
        If ComboSpreadQuotationSaleUOM IsNot Nothing AndAlso SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_SALEUOM).Value <> 0 Then
            Dim myNumcell As New FarPoint.Win.Spread.CellType.NumberCellType
            myNumcell.DecimalPlaces = 0
            ' A negative position means the sale UOM ID is not in this line's UOM list, and the
            ' quantity keeps 0 decimals.
            If ComboSpreadQuotationSaleUOM.getIndexFromValue(CType((SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_SALEUOM).Value), Integer)) >= 0 Then
                If CType(Quotation.Lignes(IndexLigne), CLigneDevisClient).UOM(CInt(ComboSpreadQuotationSaleUOM.getIndexFromValue(CType((SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_SALEUOM).Value), Integer)))).Divisible Then myNumcell.DecimalPlaces = 2
            End If
            ' CType to Integer rounds the stored quantity when the UOM is not divisible, and an empty cell becomes 0.
            If myNumcell.DecimalPlaces = 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_QTY).Value = CType((SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_QTY).Value), Integer)
            ' The rounding happens before the cell type is swapped. For example, 2.6 is stored as
            ' 3 under a non-divisible UOM and then shown without decimals.
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_QUOTATION_PN_QTY).CellType = myNumcell
        End If

        ' Certifications are displayed last, once all prices and quantities are in place.
        AfficheCertifications(FPS_PN.Sheets.IndexOf(SheetView), IndexSpread)
    End Sub


    ''' <summary>
    ''' Clearing the part number is what makes IsLigneSplit report this row as a split row; the thin
    ''' top border visually separates it from the row above.
    ''' </summary>
    Private Sub AfficheLigneSplit(ByVal indexLigne As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView)
        SheetView.Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_PN).ResetValue()
        SheetView.Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_DESCRIPTION).ResetValue()
        SheetView.Rows(indexLigne).Border = BordureFineTop
    End Sub


#End Region

#Region "ONGLETS"

    ''' <summary>
    ''' Works on the data model: a line with no parent rank (RangParent = 0) is principal.
    ''' IsLigneInterchange is its exact complement.
    ''' </summary>
    Private Function IsLignePrincipale(ByVal indexLigne As Integer) As Boolean
        Return CType(Quotation.Lignes(indexLigne), CLigneDevisClient).RangParent = 0
    End Function

    ''' <summary>
    ''' Works on the grid instead of the model: a row whose parent-line column holds no value is
    ''' principal.
    ''' </summary>
    Private Function IsLignePrincipale(ByVal indexLigneSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView) As Boolean
        Return SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT).Value = Nothing
    End Function

    Private Function IsLigneInterchange(ByVal indexLigne As Integer) As Boolean
        Return CType(Quotation.Lignes(indexLigne), CLigneDevisClient).RangParent <> 0
    End Function

    Private Function IsLigneInterchange(ByVal indexLigneSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView) As Boolean
        Return SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT).Value <> Nothing
    End Function

    ''' <summary>
    ''' A nonzero RangKitParent means the line belongs to a kit.
    ''' </summary>
    Private Function IsLigneComposant(ByVal indexLigne As Integer) As Boolean
        Return CType(Quotation.Lignes(indexLigne), CLigneDevisClient).RangKitParent <> 0
    End Function

    Private Function IsLigneSplit(ByVal indexLigneSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView) As Boolean
        Return SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Nothing
    End Function

    Private Function IsLigneGroupe(ByVal indexLigneSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView) As Boolean
        Return SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value = -1
    End Function

    ''' <summary>
    ''' Looks for the line whose Rang equals this line's RangParent and returns True only if that
    ''' parent is itself a kit component. For example, RangParent 3 finds the line with Rang 3 and
    ''' checks its RangKitParent. When RangParent is nonzero, a line with that rank must exist.
    ''' </summary>
    Private Function IsLigneInterchangeComposant(ByVal indexLigne As Integer) As Boolean
        ' retourne true si l'interchange dont on veut avoir le prix est egalement un composant
        'recuperation de la ligne ayant rang = RangParent
        Dim LigneParente As Integer
        For LigneParente = 0 To Quotation.Lignes.GetUpperBound(0)
            If CType(Quotation.Lignes(LigneParente), CLigneDevisClient).Rang = CType(Quotation.Lignes(indexLigne), CLigneDevisClient).RangParent Then Exit For
        Next
        ' AndAlso stops evaluation when RangParent is 0, so the parent lookup result is not used
        ' for principal lines.
        Return (CType(Quotation.Lignes(indexLigne), CLigneDevisClient).RangParent <> 0 AndAlso CType(Quotation.Lignes(LigneParente), CLigneDevisClient).RangKitParent <> 0)
    End Function


    ''' <summary>
    ''' Returns the position of the first tab at index 2 or later whose SheetName equals Nom, or -1.
    ''' For example, with sheets named A, B and Parts, "Parts" gives 2, while "A" gives -1 because
    ''' the first two tabs are never compared.
    ''' </summary>
    Private Function OngletExiste(ByVal Nom As String) As Integer
        Dim exist As Boolean
        Dim Index As Integer
        'les deux premiers onglets ne sont pas parcourus
        If FPS_PN.Sheets.Count > 2 Then
            For Index = 2 To FPS_PN.Sheets.Count - 1
                If FPS_PN.Sheets(Index).SheetName = Nom Then
                    exist = True
                    Exit For
                End If
            Next
        End If
        ' With two sheets or fewer, the loop never runs, exist stays False, and the function
        ' returns -1.
        If exist = False Then Index = -1
        Return Index
    End Function
#End Region

End Class
