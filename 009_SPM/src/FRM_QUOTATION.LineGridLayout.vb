' Builds the column layout of the quotation line grid on the given sheet. A single method fills an
' array of SpreadColumn descriptors, one per column-index constant, each with header text, width,
' visibility, cell type, alignment and lock state. It then collects header merge groups, but only
' for groups whose visibility flags show a secondary column. The descriptors and merges go to
' InitSpreadDevisEtCommande, after which the method sets header row and column spans and frozen
' columns. It reads form-level state (TabCaracteristiques, Client.Devises, PriceCell, ressource,
' FPS_PN), so those must be loaded before the call.
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient

Imports FarPoint.CalcEngine
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Imports AMS.TOOLS

Partial Public Class FRM_QUOTATION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument
    Implements I_Document_InfosAble

#Region "Mise en forme spread quotation"

    Private Sub MiseEnFormeSpreadQuotation(ByVal SheetView As SheetView)
        Dim i As Integer
        ' The upper bound is 46 plus one slot per customer currency and one per characteristic, so
        ' the array holds 47 + both counts; with 2 currencies and 3 characteristics the bound is
        ' 51 and there are 52 slots. Every SAVE_FPS_COL_* index used below must fall inside it, so
        ' adding a fixed column means raising 46.
        Dim TabSpreadQuotationCol(46 + FPS_COL_QUOTATION_PN_NBCUSTOMERCURRENCY + FPS_COL_QUOTATION_PN_NBCHARACTERISTIC) As SpreadColumn
        Dim ButtonCellType As ButtonCellType
        ' One NumberCellType with zero decimals is created for the purchase lead time and assigned
        ' again to the sale lead time. Both columns share this instance, and the sale column
        ' relies on the purchase block having run first, since NCT is Nothing until then.
        Dim NCT As NumberCellType

        ' Colonnes cachées
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_INDEX)
            ' Identifier columns are declared with Visible = False and a NumberCellType, so their
            ' cells can hold numeric values per row without being shown.
            .HeaderText = "INDEX"
            .Width = FPS_COLWIDTH_ID
            .Visible = False
            .CellType = New NumberCellType
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_IDLIGNE)
            .HeaderText = "IDLIGNE"
            .Width = FPS_COLWIDTH_ID
            .Visible = False
            .CellType = New NumberCellType
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT)
            .HeaderText = "IDLIGNEPARENT"
            .Width = FPS_COLWIDTH_ID
            .Visible = False
            .CellType = New NumberCellType
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_IDPN)
            .HeaderText = "IDPN"
            .Width = FPS_COLWIDTH_ID
            .Visible = False
            .CellType = New NumberCellType
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_IDTIERSORIGIN)
            .HeaderText = "IDORIGINE"
            .Width = FPS_COLWIDTH_ID
            .Visible = False
            .CellType = New NumberCellType
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_IDCOND)
            .HeaderText = "IDCOND"
            .Width = FPS_COLWIDTH_ID
            .Visible = False
            .CellType = New NumberCellType
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_IDPURCHASEUOM)
            .HeaderText = "IDPURCHASEUOM"
            .Width = FPS_COLWIDTH_ID
            .Visible = False
            .CellType = New NumberCellType
        End With

        '---> Kits
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_KIT)
            ' Kit columns follow the same hidden numeric pattern as the identifier columns above.
            .HeaderText = "KIT"
            .Width = FPS_COLWIDTH_ID
            .Visible = False
            .CellType = New NumberCellType
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_IDKITPARENT)
            .HeaderText = "IDKITPARENT"
            .Width = FPS_COLWIDTH_ID
            .Visible = False
            .CellType = New NumberCellType
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_IDLGNE)
            .HeaderText = "IDLGNE"
            .Width = FPS_COLWIDTH_ID
            .Visible = False
            .CellType = New NumberCellType
        End With

        ' Colonnes visibles
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_SELECTION)
            ' The selection checkbox is the only column here with an empty header that stays
            ' visible and unlocked. Its header cell is later made to span both header rows.
            .HeaderText = ""
            .Width = FPS_COLWIDTH_SELECTION
            .Visible = True
            .CellType = New CheckBoxCellType
            .HAlign = CellHorizontalAlignment.Center
            .Locked = False
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_PN)
            .HeaderText = ressource.GetString("Header_PartNumber")
            .Width = FPS_COLWIDTH_PN
            ' Visibility comes from a flag rather than a literal, so this column can be turned off
            ' without changing the layout code.
            .Visible = FPS_COL_QUOTATION_PN_PN_VISIBLE
            .CellType = New TextCellType
            .HAlign = CellHorizontalAlignment.Left
            .Locked = True
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_DESCRIPTION)
            .HeaderText = ressource.GetString("Header_Description")
            .Width = FPS_COLWIDTH_DESCRIPTION
            ' The description column is always hidden here, yet
            ' FPS_COL_QUOTATION_PN_DESCRIPTION_VISIBLE still decides whether the part-number merge
            ' group is created further down.
            .Visible = False
            .CellType = New TextCellType
            .HAlign = CellHorizontalAlignment.Left
            .Locked = True
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_TYPEALTERNATE)
            .HeaderText = ressource.GetString("Header_TypeAlternate")
            .Width = FPS_COLWIDTH_TYPEALTERNATE
            .Visible = False
            .CellType = New TextCellType
            .HAlign = CellHorizontalAlignment.Left
            .Locked = True
        End With

        ' Caracteristiques
        For i = 0 To FPS_COL_QUOTATION_PN_NBCHARACTERISTIC - 1
            Dim ComboCellCaract As CSpreadCombo
            ' In VB a variable declared inside a loop keeps its value across iterations, so this
            ' reset is needed. Without it, a non-list characteristic would reuse the combo built
            ' for an earlier list characteristic.
            ComboCellCaract = Nothing
            ' List characteristics get a combo filled from their Valeurs, and all others fall back
            ' to a NumberCellType.
            If CType(TabCaracteristiques(i), TalvoVia.CCharacteristic).Liste = True Then
                ' The array is sized from the upper bound of Valeurs, so it has one ComboItem per
                ' value. An empty Valeurs gives a bound of -1, a zero-length array and a loop that
                ' never runs.
                Dim LstComboCaract(CType(TabCaracteristiques(i), TalvoVia.CCharacteristic).Valeurs.GetUpperBound(0)) As ComboItem
                For j As Integer = 0 To CType(TabCaracteristiques(i), TalvoVia.CCharacteristic).Valeurs.GetUpperBound(0)
                    LstComboCaract(j) = New ComboItem
                    LstComboCaract(j).m_ID = CType(TabCaracteristiques(i), TalvoVia.CCharacteristic).Valeurs(j).IDValeur
                    LstComboCaract(j).m_Libelle = CType(TabCaracteristiques(i), TalvoVia.CCharacteristic).Valeurs(j).Libelle
                Next
                ComboCellCaract = New CSpreadCombo(LstComboCaract, -1)
            End If
            ' Characteristic columns form a contiguous block starting at
            ' SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC; with i = 2 the column is that base + 2.
            ' Each header is the characteristic's own name, not a resource string.
            With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC + i)
                .HeaderText = CType(TabCaracteristiques(i), TalvoVia.CCharacteristic).Caracteristique
                .Width = FPS_COLWIDTH_CHARACTERISTIC
                .Visible = False
                .HAlign = CellHorizontalAlignment.Right
                .Locked = True
                If ComboCellCaract IsNot Nothing Then
                    .CellType = ComboCellCaract
                Else
                    .CellType = New NumberCellType
                End If
            End With
        Next

        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_COND)
            .HeaderText = ressource.GetString("Header_Cond")
            .Width = FPS_COLWIDTH_CD
            .Visible = FPS_COL_QUOTATION_PN_COND_VISIBLE
            .CellType = New TextCellType
            .HAlign = CellHorizontalAlignment.Center
            .Locked = True
        End With
        ' No CellType is assigned to the sale UOM column, unlike most columns. The sale-price
        ' currency, total-price currency and lead-time unit columns below are likewise left
        ' without one.
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_SALEUOM)
            .HeaderText = ressource.GetString("Header_SaleUOM")
            .Width = FPS_COLWIDTH_UOM
            .Visible = FPS_COL_QUOTATION_PN_SALEUOM_VISIBLE
            .Locked = False
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_QTY)
            .HeaderText = ressource.GetString("Header_Qty")
            .Width = FPS_COLWIDTH_QTY
            .Visible = FPS_COL_QUOTATION_PN_QTY_VISIBLE
            .CellType = New NumberCellType
            .HAlign = CellHorizontalAlignment.Right
            .Locked = False
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_ORIGIN)
            .HeaderText = ressource.GetString("Header_Origin")
            .Width = FPS_COLWIDTH_THIRD
            .Visible = FPS_COL_QUOTATION_PN_ORIGIN_VISIBLE
            .CellType = New TextCellType
            .HAlign = CellHorizontalAlignment.Left
            .Locked = True
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_PURCHASEUNITPRICE)
            .HeaderText = ressource.GetString("Header_PurchaseMaxUnitPrice")
            .Width = FPS_COLWIDTH_PRICE
            .Visible = FPS_COL_QUOTATION_PN_PURCHASEUNITPRICE_VISIBLE
            ' PriceCell is one form-level cell type assigned to every price column here: purchase,
            ' costs, sale, customer currencies and both totals. A change to its format therefore
            ' affects all of them together.
            .CellType = PriceCell
            .HAlign = CellHorizontalAlignment.Right
            .Locked = False
        End With
        ' A companion currency column sits beside the purchase price. It shares that price
        ' column's visibility flag, so the two appear or disappear together.
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_PURCHASEUNITPRICE_CURRENCY)
            .HeaderText = ""
            .Width = FPS_COLWIDTH_CURRENCY
            .Visible = FPS_COL_QUOTATION_PN_PURCHASEUNITPRICE_VISIBLE
            .CellType = New TextCellType
            .Locked = True
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_PURCHASEUOM)
            .HeaderText = ressource.GetString("Header_PurchaseUOM")
            .Width = FPS_COLWIDTH_UOM
            .Visible = False
            .CellType = New TextCellType
            .Locked = True
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_PURCHASELEADTIME)
            .HeaderText = ressource.GetString("Header_PurchaseLeadTime")
            .Width = FPS_COLWIDTH_LEADTIME
            .Visible = False
            NCT = New NumberCellType()
            NCT.DecimalPlaces = 0
            .CellType = NCT
            .HAlign = CellHorizontalAlignment.Center
            .Locked = True
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_PURCHASELEADTIMEUNIT)
            .HeaderText = ""
            .Width = FPS_COLWIDTH_LEADTIMEUNIT
            .Visible = False
            .HAlign = CellHorizontalAlignment.Center
            .Locked = True
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_PURCHASEMOQ)
            .HeaderText = ressource.GetString("Header_PurchaseMOQ")
            .Width = FPS_COLWIDTH_QTY
            .Visible = False
            .CellType = New NumberCellType
            .HAlign = CellHorizontalAlignment.Right
            .Locked = True
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_PURCHASEMOV)
            .HeaderText = ressource.GetString("Header_PurchaseMOV")
            .Width = FPS_COLWIDTH_PRICE
            .Visible = False
            .CellType = New TextCellType
            .HAlign = CellHorizontalAlignment.Right
            .Locked = True
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_PURCHASEMLV)
            .HeaderText = ressource.GetString("Header_PurchaseMLV")
            .Width = FPS_COLWIDTH_PRICE
            .Visible = False
            .CellType = New TextCellType
            .HAlign = CellHorizontalAlignment.Right
            .Locked = True
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_COSTS)
            .HeaderText = ressource.GetString("Header_Costs")
            .Width = FPS_COLWIDTH_PRICE
            .Visible = False
            .CellType = PriceCell
            .HAlign = CellHorizontalAlignment.Right
            .Locked = True
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_COSTS_CURRENCY)
            .HeaderText = ""
            .Width = FPS_COLWIDTH_CURRENCY
            .Visible = False
            .CellType = New TextCellType
            .HAlign = CellHorizontalAlignment.Left
            .Locked = True
        End With
        ' This single "..." button cell type is shared by the costs button and the certification
        ' button columns.
        ButtonCellType = New ButtonCellType
        ButtonCellType.Text = "..."
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_COSTS_BUTTON)
            .HeaderText = ""
            .Width = FPS_COLWIDTH_BUTTON
            .Visible = False
            .CellType = ButtonCellType
            .Locked = False
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE)
            .HeaderText = ressource.GetString("Header_SalePrice")
            .Width = FPS_COLWIDTH_PRICE
            .Visible = FPS_COL_QUOTATION_PN_SALEUNITPRICE_VISIBLE
            .CellType = PriceCell
            .HAlign = CellHorizontalAlignment.Right
            .Locked = False
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE_CURRENCY)
            .HeaderText = ""
            .Width = FPS_COLWIDTH_CURRENCY
            .Visible = FPS_COL_QUOTATION_PN_SALEUNITPRICE_VISIBLE
            .Locked = False
        End With
        ' One price column is added per customer currency. Each header is found by looking up
        ' Client.Devises(i) in ComboSpreadQuotationSaleUnitCurr, so Client.Devises needs at least
        ' FPS_COL_QUOTATION_PN_NBCUSTOMERCURRENCY entries.
        For i = 0 To FPS_COL_QUOTATION_PN_NBCUSTOMERCURRENCY - 1
            With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_CUSTOMERCURRENCY + i)
                .HeaderText = ComboSpreadQuotationSaleUnitCurr.SearchValue(Client.Devises(i))
                .Width = FPS_COLWIDTH_CURRENCY
                .Visible = FPS_COL_QUOTATION_PN_CUSTOMERCURRENCY_VISIBLE
                .CellType = PriceCell
                .HAlign = CellHorizontalAlignment.Right
                .Locked = False
            End With
        Next
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_TOTALSALEPRICE)
            .HeaderText = ressource.GetString("Header_TotalSalePrice")
            .Width = FPS_COLWIDTH_PRICE
            .Visible = False
            .CellType = PriceCell
            .HAlign = CellHorizontalAlignment.Right
            .Locked = True
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_TOTALSALEPRICE_CURRENCY)
            .HeaderText = ""
            .Width = FPS_COLWIDTH_CURRENCY
            .Visible = False
            .Locked = True
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE)
            .HeaderText = ressource.GetString("Header_TotalDiscountedSalePrice")
            .Width = FPS_COLWIDTH_PRICE
            .Visible = False
            .CellType = PriceCell
            .HAlign = CellHorizontalAlignment.Right
            .Locked = True
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY)
            .HeaderText = ""
            .Width = FPS_COLWIDTH_CURRENCY
            .Visible = False
            .Locked = True
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_SALELEADTIME)
            .HeaderText = ressource.GetString("Header_SaleLeadTime")
            .Width = FPS_COLWIDTH_LEADTIME
            .Visible = FPS_COL_QUOTATION_PN_SALELEADTIME_VISIBLE
            ' NCT is reused here. Any change to its DecimalPlaces for one lead-time column also
            ' changes the other.
            .CellType = NCT
            .HAlign = CellHorizontalAlignment.Right
            .Locked = False
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_SALELEADTIMEUNIT)
            .HeaderText = ""
            .Width = FPS_COLWIDTH_LEADTIMEUNIT
            .Visible = FPS_COL_QUOTATION_PN_SALELEADTIME_VISIBLE
            .Locked = False
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_SALEMOQ)
            .HeaderText = ressource.GetString("Header_SaleMOQ")
            .Width = FPS_COLWIDTH_QTY
            .Visible = FPS_COL_QUOTATION_PN_SALEMOQ_VISIBLE
            .CellType = New NumberCellType
            .HAlign = CellHorizontalAlignment.Right
            .Locked = False
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_SALEMINQTY)
            .HeaderText = ressource.GetString("Header_MinQty")
            .Width = FPS_COLWIDTH_QTY
            .Visible = False
            .CellType = New NumberCellType
            .HAlign = CellHorizontalAlignment.Right
            .Locked = False
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_SALEMAXQTY)
            .HeaderText = ressource.GetString("Header_MaxQty")
            .Width = FPS_COLWIDTH_QTY
            .Visible = False
            .CellType = New NumberCellType
            .HAlign = CellHorizontalAlignment.Right
            .Locked = False
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_CERTIFICATION)
            .HeaderText = ressource.GetString("Header_Certification")
            .Width = FPS_COLWIDTH_CERTIFICATION
            .Visible = FPS_COL_QUOTATION_PN_CERTIFICATION_VISIBLE
            .CellType = New GeneralCellType
            .HAlign = CellHorizontalAlignment.Center
            .Locked = False
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_CERTIFICATION_BUTTON)
            .HeaderText = ""
            .Width = FPS_COLWIDTH_BUTTON
            .Visible = FPS_COL_QUOTATION_PN_CERTIFICATION_VISIBLE
            .CellType = ButtonCellType
            .Locked = False
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_INCOTERM)
            .HeaderText = ressource.GetString("Header_Incoterms")
            .Width = FPS_COLWIDTH_INCOTERM
            .Visible = FPS_COL_QUOTATION_PN_INCOTERM_VISIBLE
            .HAlign = CellHorizontalAlignment.Center
            .Locked = False
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_MARGIN)
            .HeaderText = ressource.GetString("Header_Margin")
            .Width = FPS_COLWIDTH_PERCENT
            .Visible = FPS_COL_QUOTATION_PN_MARGIN_VISIBLE
            ' Only the margin column shows negative percentages in red. The agent margin and
            ' discount columns use a default PercentCellType.
            Dim PercCellType As New FarPoint.Win.Spread.CellType.PercentCellType
            PercCellType.NegativeRed = True
            .CellType = PercCellType
            .HAlign = CellHorizontalAlignment.Right
            .Locked = False
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_AGENTMARGIN)
            .HeaderText = ressource.GetString("Header_AgentMargin")
            .Width = FPS_COLWIDTH_PERCENT
            .Visible = False
            .CellType = New PercentCellType
            .HAlign = CellHorizontalAlignment.Right
            .Locked = False
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_DISCOUNT)
            .HeaderText = ressource.GetString("Header_Discount")
            .Width = FPS_COLWIDTH_PERCENT
            .Visible = False
            .CellType = New PercentCellType
            .HAlign = CellHorizontalAlignment.Right
            .Locked = False
        End With
        With TabSpreadQuotationCol(SAVE_FPS_COL_QUOTATION_PN_REQUISITION_NUMBER)
            .HeaderText = ressource.GetString("Header_RequisitionNumber")
            .Width = FPS_COLWIDTH_NUMDOC
            .Visible = FPS_COL_QUOTATION_PN_REQUISITION_NUMBER_VISIBLE
            .CellType = New TextCellType
            .HAlign = CellHorizontalAlignment.Center
            .Locked = True
        End With

        ' Merges
        Dim TabMerges As New ArrayList
        ' Each merge entry is a two-integer array: a start column and a width. A group is added
        ' only when one of its secondary columns is flagged visible. Here 3 + N covers the part
        ' number, description, type alternate and N characteristic columns declared above; with 4
        ' characteristics the width is 7.
        If FPS_COL_QUOTATION_PN_DESCRIPTION_VISIBLE OrElse FPS_COL_QUOTATION_PN_TYPEALTERNATE_VISIBLE OrElse FPS_COL_QUOTATION_PN_CHARACTERISTIC_VISIBLE Then
            Dim PNMerge(1) As Integer
            PNMerge(0) = SAVE_FPS_COL_QUOTATION_PN_PN
            PNMerge(1) = 3 + FPS_COL_QUOTATION_PN_NBCHARACTERISTIC
            TabMerges.Add(PNMerge)
        End If
        If FPS_COL_QUOTATION_PN_PURCHASEUNITPRICE_VISIBLE OrElse FPS_COL_QUOTATION_PN_PURCHASELEADTIME_VISIBLE OrElse _
        FPS_COL_QUOTATION_PN_PURCHASEMOQ_VISIBLE OrElse FPS_COL_QUOTATION_PN_PURCHASEMOV_VISIBLE OrElse FPS_COL_QUOTATION_PN_PURCHASEMLV_VISIBLE OrElse _
        FPS_COL_QUOTATION_PN_COSTS_VISIBLE Then
            Dim PurchaseMerge(1) As Integer
            PurchaseMerge(0) = SAVE_FPS_COL_QUOTATION_PN_ORIGIN
            ' The literal 12 matches the columns declared above from origin through the costs
            ' button. Adding or removing a purchase column requires updating it.
            PurchaseMerge(1) = 12
            TabMerges.Add(PurchaseMerge)
        End If
        If FPS_COL_QUOTATION_PN_TOTALSALEPRICE_VISIBLE OrElse FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE_VISIBLE Then
            Dim PriceMerge(1) As Integer
            PriceMerge(0) = SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE
            ' The width 6 + N covers the sale unit price and its currency, N customer-currency
            ' columns, and the two totals with their currencies; with 2 currencies it is 8.
            PriceMerge(1) = 6 + FPS_COL_QUOTATION_PN_NBCUSTOMERCURRENCY
            TabMerges.Add(PriceMerge)
        End If
        If FPS_COL_QUOTATION_PN_AGENTMARGIN_VISIBLE OrElse FPS_COL_QUOTATION_PN_DISCOUNT_VISIBLE Then
            Dim MarginMerge(1) As Integer
            MarginMerge(0) = SAVE_FPS_COL_QUOTATION_PN_MARGIN
            ' The width 3 spans the margin, agent margin and discount columns.
            MarginMerge(1) = 3
            TabMerges.Add(MarginMerge)
        End If
        If FPS_COL_QUOTATION_PN_SALEMINQTY_VISIBLE OrElse FPS_COL_QUOTATION_PN_SALEMAXQTY_VISIBLE Then
            Dim MOQMerge(1) As Integer
            MOQMerge(0) = SAVE_FPS_COL_QUOTATION_PN_SALEMOQ
            ' The width 3 spans the sale MOQ, minimum quantity and maximum quantity columns.
            MOQMerge(1) = 3
            TabMerges.Add(MOQMerge)
        End If

        ' The array, the merge list, 0 and ExtendedSelect are handed to InitSpreadDevisEtCommande.
        ' The header spans below are set only after this call.
        InitSpreadDevisEtCommande(SheetView, TabSpreadQuotationCol, TabMerges, 0, OperationMode.ExtendedSelect)


        ' These two settings act on the FPS_PN control itself, not on the SheetView parameter, so
        ' they apply whichever sheet is passed.
        FPS_PN.EditModeReplace = True
        FPS_PN.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Fixed

        ' Colspan des entetes de colonnes
        SheetView.ColumnHeader.Cells(0, SAVE_FPS_COL_QUOTATION_PN_SELECTION).RowSpan = 2
        ' Header row 0 groups a value column with its trailing unit, currency or button columns;
        ' costs spans 3 for its value, currency and button. These lines and the row-1 lines below
        ' address header rows 0 and 1, so the column header is assumed to have at least two rows.
        SheetView.ColumnHeader.Cells(0, SAVE_FPS_COL_QUOTATION_PN_TOTALSALEPRICE).ColumnSpan = 2
        SheetView.ColumnHeader.Cells(0, SAVE_FPS_COL_QUOTATION_PN_SALELEADTIME).ColumnSpan = 2
        SheetView.ColumnHeader.Cells(0, SAVE_FPS_COL_QUOTATION_PN_PURCHASELEADTIME).ColumnSpan = 2
        SheetView.ColumnHeader.Cells(0, SAVE_FPS_COL_QUOTATION_PN_COSTS).ColumnSpan = 3
        SheetView.ColumnHeader.Cells(0, SAVE_FPS_COL_QUOTATION_PN_CERTIFICATION).ColumnSpan = 2

        ' On header row 1, each price or lead-time column spans its companion currency or unit
        ' column, and costs again spans three columns.
        SheetView.ColumnHeader.Cells(1, SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE).ColumnSpan = 2
        SheetView.ColumnHeader.Cells(1, SAVE_FPS_COL_QUOTATION_PN_TOTALSALEPRICE).ColumnSpan = 2
        SheetView.ColumnHeader.Cells(1, SAVE_FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE).ColumnSpan = 2
        SheetView.ColumnHeader.Cells(1, SAVE_FPS_COL_QUOTATION_PN_PURCHASEUNITPRICE).ColumnSpan = 2
        SheetView.ColumnHeader.Cells(1, SAVE_FPS_COL_QUOTATION_PN_SALELEADTIME).ColumnSpan = 2
        SheetView.ColumnHeader.Cells(1, SAVE_FPS_COL_QUOTATION_PN_PURCHASELEADTIME).ColumnSpan = 2
        SheetView.ColumnHeader.Cells(1, SAVE_FPS_COL_QUOTATION_PN_COSTS).ColumnSpan = 3
        SheetView.ColumnHeader.Cells(1, SAVE_FPS_COL_QUOTATION_PN_CERTIFICATION).ColumnSpan = 2

        ' The frozen count is a literal. Unlike the array size and the merge widths, it does not
        ' change with the number of characteristics or customer currencies.
        SheetView.FrozenColumnCount = 17
    End Sub

#End Region


End Class
