' Sets up the column layout of six FarPoint Spread grids on this form: stock lines, vendors, RFQs,
' POs, quotations and customer requisitions. MiseEnFormeSpread handles each grid the same way. It
' fills an array of SpreadColumn definitions at the slots named by FPS_COL_* index constants,
' passes that array to InitSpread with the target sheet and an operation mode, and then adjusts
' the sheet. Adjustments such as selection rules, text tips, skins and header spans come after the
' InitSpread call, so they override whatever that call set and must stay after it. Every price and
' date column is given the same PriceCell and DateTimeCell objects. Hidden numeric ID columns sit
' beside the visible text columns.
Imports VB = Microsoft.VisualBasic

Partial Public Class FRM_KitBuilderInfos
    Inherits System.Windows.Forms.Form

#Region "Spread"

    ''' <summary>
    ''' Runs the six grid sections one after another, and none of them depends on another. Within a
    ''' section the order matters: every slot of the column array is assigned first, then InitSpread
    ''' receives the whole array, then properties are set directly on the sheet or control. A
    ''' setting placed before InitSpread could be replaced by that call. A column header span set
    ''' before InitSpread could refer to columns that do not exist yet.
    ''' </summary>
    Private Sub MiseEnFormeSpread()
        ' In VB the number in the array declaration is the upper index, so colonnesStock(32) has
        ' 33 slots, indices 0 to 32. The stock section assigns exactly 33 columns. Adding a column
        ' means raising this bound and giving the new FPS_COL constant an index inside it;
        ' otherwise the assignment throws IndexOutOfRangeException at runtime. Any slot that no
        ' assignment reaches stays Nothing when the array is handed to InitSpread.
        Dim colonnesStock(32) As SpreadColumn
        ' The same bound rule holds for the other five arrays. Each section assigns as many
        ' columns as its array has slots: 19 for VENDOR, 16 for RFQ, 17 for PO, 16 for QUOT and 15
        ' for REQ. A section that gains or loses a column needs its bound changed here as well.
        Dim colonnesVENDOR(18) As SpreadColumn
        Dim colonnesRFQ(15) As SpreadColumn
        Dim colonnesPO(16) As SpreadColumn
        Dim colonnesQUOT(15) As SpreadColumn
        Dim colonnesREQ(14) As SpreadColumn
        ' Each grid gets its own ButtonCellType instance instead of sharing one. Changing the
        ' caption or another button property for one grid therefore does not reach the other
        ' grids. The VENDOR grid has no button column, so no button type is created for it.
        Dim cellTypeButtonStock As New FarPoint.Win.Spread.CellType.ButtonCellType
        Dim cellTypeButtonRFQ As New FarPoint.Win.Spread.CellType.ButtonCellType
        Dim cellTypeButtonPO As New FarPoint.Win.Spread.CellType.ButtonCellType
        Dim cellTypeButtonQUOT As New FarPoint.Win.Spread.CellType.ButtonCellType
        Dim cellTypeButtonREQ As New FarPoint.Win.Spread.CellType.ButtonCellType

        '------------
        'STOCK
        '------------

        'Liste des colonnes----
        colonnesStock(FPS_COL_REQUISITION_STOCK_IDSITE) = New SpreadColumn With {.HeaderText = "IDSITE", .Width = FPS_COLWIDTH_ID, .Visible = False,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .Champs = "IDSITE", .Locked = True}
        ' Like IDSITE above, the seven ID columns of the stock grid are hidden, locked and
        ' numeric, and all use the ID width. Header text and Champs do not have to match: this
        ' IDSTORE column reads field IDDEPOT, and the visible STORE column further down reads
        ' DEPOT. When renaming a data field, follow Champs, not the header.
        colonnesStock(FPS_COL_REQUISITION_STOCK_IDSTORE) = New SpreadColumn With {.HeaderText = "IDSTORE", .Width = FPS_COLWIDTH_ID, .Visible = False,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .Champs = "IDDEPOT", .Locked = True}
        colonnesStock(FPS_COL_REQUISITION_STOCK_IDCOND) = New SpreadColumn With {.HeaderText = "IDCOND", .Width = FPS_COLWIDTH_ID, .Visible = False,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .Champs = "IDCOND", .Locked = True}
        colonnesStock(FPS_COL_REQUISITION_STOCK_IDUOM) = New SpreadColumn With {.HeaderText = "IDUOM", .Width = FPS_COLWIDTH_ID, .Visible = False,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .Champs = "IDUOM", .Locked = True}
        colonnesStock(FPS_COL_REQUISITION_STOCK_IDDEVISE) = New SpreadColumn With {.HeaderText = "IDDEVISE", .Width = FPS_COLWIDTH_ID, .Visible = False,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .Champs = "IDDEVISE", .Locked = True}
        colonnesStock(FPS_COL_REQUISITION_STOCK_IDPO) = New SpreadColumn With {.HeaderText = "IDPO", .Width = FPS_COLWIDTH_ID, .Visible = False,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .Champs = "IDPO", .Locked = True}
        colonnesStock(FPS_COL_REQUISITION_STOCK_IDLGNE) = New SpreadColumn With {.HeaderText = "IDLGNE", .Width = FPS_COLWIDTH_ID, .Visible = False,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .Champs = "IDLGNE", .Locked = True}
        ' Visible columns take their header text from ressource.GetString and their visibility
        ' from an FPS_COL_*_VISIBLE constant. Hiding a column is done through that constant, not
        ' by removing the definition, because the array slot and index constant must stay in
        ' place.
        colonnesStock(FPS_COL_REQUISITION_STOCK_SITE) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Site"), .Width = FPS_COLWIDTH_THIRD, .Visible = FPS_COL_REQUISITION_STOCK_SITE_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "SITE", .Locked = True}
        colonnesStock(FPS_COL_REQUISITION_STOCK_STORE) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Store"), .Width = FPS_COLWIDTH_THIRD, .Visible = FPS_COL_REQUISITION_STOCK_STORE_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "DEPOT", .Locked = True}
        colonnesStock(FPS_COL_REQUISITION_STOCK_COND) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Cond"), .Width = FPS_COLWIDTH_CD, .Visible = FPS_COL_REQUISITION_STOCK_COND_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "COND", .Locked = True}
        colonnesStock(FPS_COL_REQUISITION_STOCK_UOM) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_UOM"), .Width = FPS_COLWIDTH_UOM, .Visible = FPS_COL_REQUISITION_STOCK_UOM_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "UOM", .Locked = True}
        ' PriceCell is a single object shared by this column and by every other price column in
        ' all six grids. A format change made on it, here or elsewhere, shows up in every grid
        ' that uses it.
        colonnesStock(FPS_COL_REQUISITION_STOCK_PURCHASEUNITPRICE) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_PurchasePrice"), .Width = FPS_COLWIDTH_PRICE, .Visible = FPS_COL_REQUISITION_STOCK_PURCHASEUNITPRICE_VISIBLE,
         .CellType = PriceCell, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right, .Champs = "PRIX", .Locked = True}
        ' This currency column's visibility uses the purchase price flag, not a flag of its own,
        ' so price and currency always show or hide together. Its header text is covered by the
        ' two-column span set on the purchase price header after InitSpread.
        colonnesStock(FPS_COL_REQUISITION_STOCK_CURRENCY) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Currency"), .Width = FPS_COLWIDTH_CURRENCY, .Visible = FPS_COL_REQUISITION_STOCK_PURCHASEUNITPRICE_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "DEVISE", .Locked = True}
        colonnesStock(FPS_COL_REQUISITION_STOCK_LASTUNITPRICE) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_LastPurchasePrice"), .Width = FPS_COLWIDTH_PRICE, .Visible = FPS_COL_REQUISITION_STOCK_LASTUNITPRICE_VISIBLE,
         .CellType = PriceCell, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right, .Champs = "DERNIERPRIX", .Locked = True}
        ' Both currency columns read the same DEVISE field, so the purchase price and the last
        ' purchase price show the same currency on a given row. This one's visibility follows the
        ' last price flag, which keeps it paired with the last price column.
        colonnesStock(FPS_COL_REQUISITION_STOCK_LASTUNITPRICE_CURRENCY) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Currency"), .Width = FPS_COLWIDTH_CURRENCY, .Visible = FPS_COL_REQUISITION_STOCK_LASTUNITPRICE_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "DEVISE", .Locked = True}
        ' DateTimeCell is shared in the same way as PriceCell. Here it shows the DATERECE field
        ' under the price date header, and it is reused by the manufacture, cure and expiry date
        ' columns and by the date columns of the other grids.
        colonnesStock(FPS_COL_REQUISITION_STOCK_PRICEDATE) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_PriceDate"), .Width = FPS_COLWIDTH_DATE, .Visible = FPS_COL_REQUISITION_STOCK_PRICEDATE_VISIBLE,
         .CellType = DateTimeCell, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "DATERECE", .Locked = True}
        colonnesStock(FPS_COL_REQUISITION_STOCK_VENDOR) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Vendor"), .Width = FPS_COLWIDTH_THIRD, .Visible = FPS_COL_REQUISITION_STOCK_VENDOR_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "FOUR", .Locked = True}
        colonnesStock(FPS_COL_REQUISITION_STOCK_STOCKQTY) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_StockQty"), .Width = FPS_COLWIDTH_QTY, .Visible = FPS_COL_REQUISITION_STOCK_STOCKQTY_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right, .Champs = "QTESTOCK", .Locked = True}
        ' The header is empty and visibility follows the stock quantity flag. This unit column
        ' sits under the stock quantity header span, which covers it, and hides with the quantity.
        ' The disposable, booked and ordered quantities follow the same pattern, so four columns
        ' read the same UOMBASE field.
        colonnesStock(FPS_COL_REQUISITION_STOCK_STOCKQTYUOMBASE) = New SpreadColumn With {.HeaderText = "", .Width = FPS_COLWIDTH_UOM, .Visible = FPS_COL_REQUISITION_STOCK_STOCKQTY_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "UOMBASE", .Locked = True}
        colonnesStock(FPS_COL_REQUISITION_STOCK_DISQTY) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_DisQty"), .Width = FPS_COLWIDTH_QTY, .Visible = FPS_COL_REQUISITION_STOCK_DISQTY_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right, .Champs = "QTEDIS", .Locked = True}
        colonnesStock(FPS_COL_REQUISITION_STOCK_DISQTYUOMBASE) = New SpreadColumn With {.HeaderText = "", .Width = FPS_COLWIDTH_UOM, .Visible = FPS_COL_REQUISITION_STOCK_DISQTY_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "UOMBASE", .Locked = True}
        colonnesStock(FPS_COL_REQUISITION_STOCK_BOOKEDQTY) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_BookedQty"), .Width = FPS_COLWIDTH_QTY, .Visible = FPS_COL_REQUISITION_STOCK_BOOKEDQTY_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right, .Champs = "QTERESE", .Locked = True}
        colonnesStock(FPS_COL_REQUISITION_STOCK_BOOKEDQTYUOMBASE) = New SpreadColumn With {.HeaderText = "", .Width = FPS_COLWIDTH_UOM, .Visible = FPS_COL_REQUISITION_STOCK_BOOKEDQTY_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "UOMBASE", .Locked = True}
        colonnesStock(FPS_COL_REQUISITION_STOCK_ORDERQTY) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_OrdQty"), .Width = FPS_COLWIDTH_QTY, .Visible = FPS_COL_REQUISITION_STOCK_ORDERQTY_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right, .Champs = "QTECMD", .Locked = True}
        colonnesStock(FPS_COL_REQUISITION_STOCK_ORDERQTYUOMBASE) = New SpreadColumn With {.HeaderText = "", .Width = FPS_COLWIDTH_UOM, .Visible = FPS_COL_REQUISITION_STOCK_ORDERQTY_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "UOMBASE", .Locked = True}
        colonnesStock(FPS_COL_REQUISITION_STOCK_SN) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_SN"), .Width = FPS_COLWIDTH_SN, .Visible = FPS_COL_REQUISITION_STOCK_SN_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "SN", .Locked = True}
        colonnesStock(FPS_COL_REQUISITION_STOCK_BN) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_BN"), .Width = FPS_COLWIDTH_BN, .Visible = FPS_COL_REQUISITION_STOCK_BN_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "BN", .Locked = True}
        colonnesStock(FPS_COL_REQUISITION_STOCK_MANUFDATE) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_ManufDate"), .Width = FPS_COLWIDTH_DATE, .Visible = FPS_COL_REQUISITION_STOCK_MANUFDATE_VISIBLE,
         .CellType = DateTimeCell, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "DATEFAB", .Locked = True}
        colonnesStock(FPS_COL_REQUISITION_STOCK_CUREDATE) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_CureDate"), .Width = FPS_COLWIDTH_DATE, .Visible = FPS_COL_REQUISITION_STOCK_CUREDATE_VISIBLE,
         .CellType = DateTimeCell, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "DATESORTIE", .Locked = True}
        colonnesStock(FPS_COL_REQUISITION_STOCK_EXPDATE) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_ExpDate"), .Width = FPS_COLWIDTH_DATE, .Visible = FPS_COL_REQUISITION_STOCK_EXPDATE_VISIBLE,
         .CellType = DateTimeCell, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "DATEPEREMPTION", .Locked = True}
        ' In the stock grid the PO number column uses NumberCellType with left alignment. The
        ' document-number columns of the RFQ, PO, QUOTATION and REQUISITION grids use TextCellType
        ' for NUMDOC. Keep this in mind when comparing or copying values between these grids.
        colonnesStock(FPS_COL_REQUISITION_STOCK_PO_NUMBER) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_PONumber"), .Width = FPS_COLWIDTH_NUMDOC, .Visible = FPS_COL_REQUISITION_STOCK_PO_NUMBER_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "NUMDOC", .Locked = True}
        ' Unlike the other visible stock columns, the certification column has no Champs value,
        ' and neither does its button column. Whatever fills these cells does not use the field
        ' mapping the other columns carry.
        colonnesStock(FPS_COL_REQUISITION_STOCK_CERTIFICATION) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Certification"), .Width = FPS_COLWIDTH_CERTIFICATION, .Visible = FPS_COL_REQUISITION_STOCK_CERTIFICATION_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Locked = True}
        ' The caption is set on the shared button type object before it is attached to the column,
        ' so every cell in the button column shows three dots.
        cellTypeButtonStock.Text = "..."
        ' The button column follows the certification flag so the two hide together. In this grid
        ' it is marked Locked = True; the button columns of the RFQ, PO, QUOTATION and REQUISITION
        ' grids use Locked = False.
        colonnesStock(FPS_COL_REQUISITION_STOCK_CERTIFICATION_BUTTON) = New SpreadColumn With {.HeaderText = "", .Width = FPS_COLWIDTH_BUTTON, .Visible = FPS_COL_REQUISITION_STOCK_CERTIFICATION_VISIBLE,
         .CellType = cellTypeButtonStock, .Locked = True}

        ' The stock grid is the only one that passes -1 as the third argument; the other five pass
        ' 0. It is also the only one using OperationMode.Normal. Every grid passes 18 as the last
        ' argument.
        InitSpread(Me.FPS_STOCK_Sheet1, colonnesStock, -1, FarPoint.Win.Spread.OperationMode.Normal, 18)

        ' Set after InitSpread so they take effect over whatever that call applied. Selection
        ' works on whole rows, and the single policy allows only one selected range at a time.
        Me.FPS_STOCK_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.FPS_STOCK_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single

        ' Text tips are turned on for the stock, RFQ, PO, QUOTATION and REQUISITION controls. The
        ' VENDOR control is not given this setting here.
        Me.FPS_STOCK.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Fixed

        ' The skin is built only from the K_COLOR_SPREAD_* constants, and grid lines are drawn in
        ' both directions. K_COLOR_SPREAD_MAINROWBACKCOLOR is passed in two successive color
        ' positions. Only the stock sheet receives a skin in this method; the other five sheets
        ' keep whatever InitSpread or the designer gave them.
        Dim SkinStock As New FarPoint.Win.Spread.SheetSkin("Altetra", K_COLOR_SPREAD_BACKCOLOR, K_COLOR_SPREAD_CELLBACKCOLOR, K_COLOR_SPREAD_CELLFORECOLOR, K_COLOR_SPREAD_GRIDLINECOLOR, FarPoint.Win.Spread.GridLines.Both, K_COLOR_SPREAD_HEADERBACKCOLOR, K_COLOR_SPREAD_HEADERFORECOLOR, K_COLOR_SPREAD_SELECTIONBACKCOLOR, K_COLOR_SPREAD_SELECTIONFORECOLOR, K_COLOR_SPREAD_MAINROWBACKCOLOR, K_COLOR_SPREAD_MAINROWBACKCOLOR, False, False, True, True, True)
        ' Assigning ActiveSkin after the columns exist applies the colors to the sheet as it now
        ' stands. Moving this above InitSpread would let that call's own styling run after the
        ' skin was applied.
        Me.FPS_STOCK_Sheet1.ActiveSkin = SkinStock
        ' A ColumnSpan of 2 on header row 0 makes the header cell at a column index also cover the
        ' next index. For example, if the purchase price index were 10, header cell (0,10) would
        ' stretch over columns 10 and 11, and column 11's own header text would be hidden. This
        ' only pairs the intended columns while the currency constant's index is exactly one above
        ' the price index.
        Me.FPS_STOCK_Sheet1.ColumnHeader.Cells(0, FPS_COL_REQUISITION_STOCK_PURCHASEUNITPRICE).ColumnSpan = 2
        ' The same span pairs each quantity header with the empty-headed UOMBASE column right
        ' after it, so one label sits above the quantity and its unit. The four spans assume each
        ' UOMBASE constant directly follows its quantity constant.
        Me.FPS_STOCK_Sheet1.ColumnHeader.Cells(0, FPS_COL_REQUISITION_STOCK_STOCKQTY).ColumnSpan = 2
        Me.FPS_STOCK_Sheet1.ColumnHeader.Cells(0, FPS_COL_REQUISITION_STOCK_DISQTY).ColumnSpan = 2
        Me.FPS_STOCK_Sheet1.ColumnHeader.Cells(0, FPS_COL_REQUISITION_STOCK_BOOKEDQTY).ColumnSpan = 2
        Me.FPS_STOCK_Sheet1.ColumnHeader.Cells(0, FPS_COL_REQUISITION_STOCK_ORDERQTY).ColumnSpan = 2
        ' The certification header spans over its "..." button column. The button column has an
        ' empty header and shares the certification visibility flag, so the span never covers a
        ' column that is shown alone.
        Me.FPS_STOCK_Sheet1.ColumnHeader.Cells(0, FPS_COL_REQUISITION_STOCK_CERTIFICATION).ColumnSpan = 2


        '------------
        'VENDOR
        '------------

        'Liste des colonnes----
        colonnesVENDOR(FPS_COL_REQUISITION_VENDOR_IDVENDOR) = New SpreadColumn With {.HeaderText = "IDVENDOR", .Width = FPS_COLWIDTH_ID, .Visible = False,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .Champs = "IDTIERS"}
        ' No VENDOR column sets Locked, so each takes whatever default SpreadColumn has. Every
        ' column in the other five grids sets Locked explicitly. The vendor key comes from field
        ' IDTIERS, not from a field named like its header.
        colonnesVENDOR(FPS_COL_REQUISITION_VENDOR_IDCOND) = New SpreadColumn With {.HeaderText = "IDCOND", .Width = FPS_COLWIDTH_ID, .Visible = False,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .Champs = "IDCOND"}
        colonnesVENDOR(FPS_COL_REQUISITION_VENDOR_IDUOM) = New SpreadColumn With {.HeaderText = "IDUOM", .Width = FPS_COLWIDTH_ID, .Visible = False,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .Champs = "IDUOM"}
        colonnesVENDOR(FPS_COL_REQUISITION_VENDOR_CODE) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Code"), .Width = FPS_COLWIDTH_CODE, .Visible = FPS_COL_REQUISITION_VENDOR_CODE_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "CODE"}
        colonnesVENDOR(FPS_COL_REQUISITION_VENDOR_NAME) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Name"), .Width = FPS_COLWIDTH_NAME, .Visible = FPS_COL_REQUISITION_VENDOR_NAME_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "NOM"}
        colonnesVENDOR(FPS_COL_REQUISITION_VENDOR_COND) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Cond"), .Width = FPS_COLWIDTH_CD, .Visible = FPS_COL_REQUISITION_VENDOR_COND_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "COND"}
        colonnesVENDOR(FPS_COL_REQUISITION_VENDOR_UOM) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_UOM"), .Width = FPS_COLWIDTH_UOM, .Visible = FPS_COL_REQUISITION_VENDOR_UOM_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "UOM"}
        ' The VENDOR grid's minimum, maximum, lead time and MOQ numeric columns are aligned left.
        ' The minimum and maximum quantity columns of the RFQ, PO, QUOTATION and REQUISITION grids
        ' are aligned right.
        colonnesVENDOR(FPS_COL_REQUISITION_VENDOR_MINQTY) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_MinQty"), .Width = FPS_COLWIDTH_QTY, .Visible = FPS_COL_REQUISITION_VENDOR_MINQTY_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "BORNEMIN"}
        colonnesVENDOR(FPS_COL_REQUISITION_VENDOR_MAXQTY) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_MaxQty"), .Width = FPS_COLWIDTH_QTY, .Visible = FPS_COL_REQUISITION_VENDOR_MAXQTY_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "BORNEMAX"}
        colonnesVENDOR(FPS_COL_REQUISITION_VENDOR_PURCHASEUNITPRICE) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_PurchasePrice"), .Width = FPS_COLWIDTH_PRICE, .Visible = FPS_COL_REQUISITION_VENDOR_PURCHASEUNITPRICE_VISIBLE,
         .CellType = PriceCell, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right, .Champs = "PRIX"}
        colonnesVENDOR(FPS_COL_REQUISITION_VENDOR_LEADTIME) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_LeadTime"), .Width = FPS_COLWIDTH_LEADTIME, .Visible = FPS_COL_REQUISITION_VENDOR_LEADTIME_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "DELAIS"}
        colonnesVENDOR(FPS_COL_REQUISITION_VENDOR_PRICEDATE) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_PriceDate"), .Width = FPS_COLWIDTH_DATE, .Visible = FPS_COL_REQUISITION_VENDOR_PRICEDATE_VISIBLE,
         .CellType = DateTimeCell, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "DATEPRIX"}
        ' PercentCellType displays REMISE in percentage format. The discounted price next to it is
        ' read from its own PRIXREMISE field, not calculated in this method from price and
        ' discount.
        colonnesVENDOR(FPS_COL_REQUISITION_VENDOR_DISCOUNT) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Discount"), .Width = FPS_COLWIDTH_PERCENT, .Visible = FPS_COL_REQUISITION_VENDOR_DISCOUNT_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.PercentCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right, .Champs = "REMISE"}
        colonnesVENDOR(FPS_COL_REQUISITION_VENDOR_DISCOUNTED_PRICE) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_DiscountedPrice"), .Width = FPS_COLWIDTH_PRICE, .Visible = FPS_COL_REQUISITION_VENDOR_DISCOUNTED_PRICE_VISIBLE,
         .CellType = PriceCell, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right, .Champs = "PRIXREMISE"}
        colonnesVENDOR(FPS_COL_REQUISITION_VENDOR_CURRENCY) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Currency"), .Width = FPS_COLWIDTH_CURRENCY, .Visible = FPS_COL_REQUISITION_VENDOR_CURRENCY_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "DEVISE"}
        colonnesVENDOR(FPS_COL_REQUISITION_VENDOR_MOQ) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_MOQ"), .Width = FPS_COLWIDTH_QTY, .Visible = FPS_COL_REQUISITION_VENDOR_MOQ_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "MOQ"}
        ' MOV and MLV take their visibility from the MOQ flag, so the three minimum-order columns
        ' always show or hide together. Both use the shared PriceCell and are aligned right like
        ' the other amounts.
        colonnesVENDOR(FPS_COL_REQUISITION_VENDOR_MOV) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_MOV"), .Width = FPS_COLWIDTH_PRICE, .Visible = FPS_COL_REQUISITION_VENDOR_MOQ_VISIBLE,
         .CellType = PriceCell, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right, .Champs = "MOV"}
        colonnesVENDOR(FPS_COL_REQUISITION_VENDOR_MLV) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_MLV"), .Width = FPS_COLWIDTH_PRICE, .Visible = FPS_COL_REQUISITION_VENDOR_MOQ_VISIBLE,
         .CellType = PriceCell, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right, .Champs = "MLV"}
        ' The vendor certification column has no Champs and no companion button column. Because of
        ' that, the VENDOR grid sets no header span after InitSpread.
        colonnesVENDOR(FPS_COL_REQUISITION_VENDOR_CERTIFICATION) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Certification"), .Width = FPS_COLWIDTH_CERTIFICATION, .Visible = FPS_COL_REQUISITION_VENDOR_CERTIFICATION_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left}

        ' The VENDOR sheet is set up with ExtendedSelect and 0 as the third argument.
        InitSpread(Me.FPS_VENDOR_Sheet1, colonnesVENDOR, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18)

        ' This assignment overrides the ExtendedSelect mode passed to InitSpread just above, so
        ' the vendor sheet ends up in single-select mode. The order matters: moving this line
        ' above InitSpread would let that call's mode win.
        Me.FPS_VENDOR_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect


        '------------
        'RFQ
        '------------

        'Liste des colonnes----
        colonnesRFQ(FPS_COL_REQUISITION_RFQ_IDRFQ) = New SpreadColumn With {.HeaderText = "IDRFQ", .Width = FPS_COLWIDTH_ID, .Visible = False,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "IDDEVISFOUR", .Locked = True}
        ' The RFQ number is a text column bound to NUMDOC. The PO number shown later in this grid
        ' reads a separate NUMDOCPO field, so both document numbers can appear on one row.
        colonnesRFQ(FPS_COL_REQUISITION_RFQ_NUMBER) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_RFQNumber"), .Width = FPS_COLWIDTH_NUMDOC, .Visible = FPS_COL_REQUISITION_RFQ_NUMBER_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "NUMDOC", .Locked = True}
        colonnesRFQ(FPS_COL_REQUISITION_RFQ_STATUS) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Status"), .Width = FPS_COLWIDTH_STATUS, .Visible = FPS_COL_REQUISITION_RFQ_STATUS_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "STATUT", .Locked = True}
        colonnesRFQ(FPS_COL_REQUISITION_RFQ_VENDOR) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Vendor"), .Width = FPS_COLWIDTH_THIRD, .Visible = FPS_COL_REQUISITION_RFQ_VENDOR_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "FOUR", .Locked = True}
        ' The unit price is paired with the DEVISE column by the two-column header span set after
        ' InitSpread. That span relies on the DEVISE index being directly after the UNITPRICE
        ' index.
        colonnesRFQ(FPS_COL_REQUISITION_RFQ_UNITPRICE) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_UnitPrice"), .Width = FPS_COLWIDTH_PRICE, .Visible = FPS_COL_REQUISITION_RFQ_UNITPRICE_VISIBLE,
         .CellType = PriceCell, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right, .Champs = "PRIXUNIT", .Locked = True}
        colonnesRFQ(FPS_COL_REQUISITION_RFQ_DEVISE) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Currency"), .Width = FPS_COLWIDTH_CURRENCY, .Visible = FPS_COL_REQUISITION_RFQ_DEVISE_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "DEVISE", .Locked = True}
        colonnesRFQ(FPS_COL_REQUISITION_RFQ_PRIORITYLEVEL) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_PriorityLevel"), .Width = FPS_COLWIDTH_PRIORITY, .Visible = FPS_COL_REQUISITION_RFQ_PRIORITYLEVEL_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "CRITICITE", .Locked = True}
        colonnesRFQ(FPS_COL_REQUISITION_RFQ_DATE) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Date"), .Width = FPS_COLWIDTH_DATE, .Visible = FPS_COL_REQUISITION_RFQ_DATE_VISIBLE,
         .CellType = DateTimeCell, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "DATEDEVIS", .Locked = True}
        colonnesRFQ(FPS_COL_REQUISITION_RFQ_COND) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Cond"), .Width = FPS_COLWIDTH_CD, .Visible = FPS_COL_REQUISITION_RFQ_COND_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "COND", .Locked = True}
        colonnesRFQ(FPS_COL_REQUISITION_RFQ_MINQTY) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_MinQty"), .Width = FPS_COLWIDTH_QTY, .Visible = FPS_COL_REQUISITION_RFQ_MINQTY_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right, .Champs = "BORNEMIN", .Locked = True}
        colonnesRFQ(FPS_COL_REQUISITION_RFQ_MAXQTY) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_MaxQty"), .Width = FPS_COLWIDTH_QTY, .Visible = FPS_COL_REQUISITION_RFQ_MAXQTY_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right, .Champs = "BORNEMAX", .Locked = True}
        colonnesRFQ(FPS_COL_REQUISITION_RFQ_UOM) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_UOM"), .Width = FPS_COLWIDTH_UOM, .Visible = FPS_COL_REQUISITION_RFQ_UOM_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "UOM", .Locked = True}
        colonnesRFQ(FPS_COL_REQUISITION_RFQ_LEADTIME) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_LeadTime"), .Width = FPS_COLWIDTH_LEADTIME, .Visible = FPS_COL_REQUISITION_RFQ_LEADTIME_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "DELAIS", .Locked = True}
        ' As in the stock grid, the certification text column has no Champs value and is paired
        ' with a "..." button column under one spanned header.
        colonnesRFQ(FPS_COL_REQUISITION_RFQ_CERTIFICATION) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Certification"), .Width = FPS_COLWIDTH_CERTIFICATION, .Visible = FPS_COL_REQUISITION_RFQ_CERTIFICATION_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Locked = True}
        cellTypeButtonRFQ.Text = "..."
        ' This button column is marked Locked = False, while every other column in the RFQ grid is
        ' locked.
        colonnesRFQ(FPS_COL_REQUISITION_RFQ_CERTIFICATION_BUTTON) = New SpreadColumn With {.HeaderText = "", .Width = FPS_COLWIDTH_BUTTON, .Visible = FPS_COL_REQUISITION_RFQ_CERTIFICATION_VISIBLE,
         .CellType = cellTypeButtonRFQ, .Locked = False}
        ' Reads NUMDOCPO so it does not clash with the NUMDOC field already used by the RFQ number
        ' column of this grid.
        colonnesRFQ(FPS_COL_REQUISITION_RFQ_PO_NUMBER) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_PONumber"), .Width = FPS_COLWIDTH_NUMDOC, .Visible = FPS_COL_REQUISITION_RFQ_PO_NUMBER_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "NUMDOCPO", .Locked = True}

        ' RowMode is passed here and to the PO, QUOTATION and REQUISITION grids; only the stock
        ' grid uses Normal and only the VENDOR grid uses ExtendedSelect. No skin or selection
        ' policy is set on this sheet afterwards.
        InitSpread(Me.FPS_RFQ_Sheet1, colonnesRFQ, 0, FarPoint.Win.Spread.OperationMode.RowMode, 18)

        ' Text tips, then the two header spans. Each span joins a header to the column whose index
        ' is one higher: unit price with currency, and certification with its button.
        Me.FPS_RFQ.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Fixed
        Me.FPS_RFQ_Sheet1.ColumnHeader.Cells(0, FPS_COL_REQUISITION_RFQ_UNITPRICE).ColumnSpan = 2
        Me.FPS_RFQ_Sheet1.ColumnHeader.Cells(0, FPS_COL_REQUISITION_RFQ_CERTIFICATION).ColumnSpan = 2

        '------------
        'PO
        '------------

        'Liste des colonnes----
        colonnesPO(FPS_COL_REQUISITION_PO_IDPO) = New SpreadColumn With {.HeaderText = "IDPO", .Width = FPS_COLWIDTH_ID, .Visible = False,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "IDCMDFOUR", .Locked = True}
        ' Structured like the RFQ grid, with its own key field IDCMDFOUR and DATECMD as the date.
        ' It adds two trailing columns, the receiving store and the destination.
        colonnesPO(FPS_COL_REQUISITION_PO_NUMBER) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_PONumber"), .Width = FPS_COLWIDTH_NUMDOC, .Visible = FPS_COL_REQUISITION_PO_NUMBER_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "NUMDOC", .Locked = True}
        colonnesPO(FPS_COL_REQUISITION_PO_STATUS) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Status"), .Width = FPS_COLWIDTH_STATUS, .Visible = FPS_COL_REQUISITION_PO_STATUS_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "STATUT", .Locked = True}
        colonnesPO(FPS_COL_REQUISITION_PO_VENDOR) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Vendor"), .Width = FPS_COLWIDTH_THIRD, .Visible = FPS_COL_REQUISITION_PO_VENDOR_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "FOUR", .Locked = True}
        ' The PO unit price uses the shared PriceCell and, after InitSpread, is spanned with the
        ' DEVISE column that follows it.
        colonnesPO(FPS_COL_REQUISITION_PO_UNITPRICE) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_UnitPrice"), .Width = FPS_COLWIDTH_PRICE, .Visible = FPS_COL_REQUISITION_PO_UNITPRICE_VISIBLE,
         .CellType = PriceCell, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right, .Champs = "PRIXUNIT", .Locked = True}
        colonnesPO(FPS_COL_REQUISITION_PO_DEVISE) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Currency"), .Width = FPS_COLWIDTH_CURRENCY, .Visible = FPS_COL_REQUISITION_PO_DEVISE_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "DEVISE", .Locked = True}
        colonnesPO(FPS_COL_REQUISITION_PO_PRIORITYLEVEL) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_PriorityLevel"), .Width = FPS_COLWIDTH_PRIORITY, .Visible = FPS_COL_REQUISITION_PO_PRIORITYLEVEL_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "CRITICITE", .Locked = True}
        colonnesPO(FPS_COL_REQUISITION_PO_DATE) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Date"), .Width = FPS_COLWIDTH_DATE, .Visible = FPS_COL_REQUISITION_PO_DATE_VISIBLE,
         .CellType = DateTimeCell, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "DATECMD", .Locked = True}
        colonnesPO(FPS_COL_REQUISITION_PO_COND) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Cond"), .Width = FPS_COLWIDTH_CD, .Visible = FPS_COL_REQUISITION_PO_COND_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "COND", .Locked = True}
        colonnesPO(FPS_COL_REQUISITION_PO_MINQTY) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_MinQty"), .Width = FPS_COLWIDTH_QTY, .Visible = FPS_COL_REQUISITION_PO_MINQTY_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right, .Champs = "BORNEMIN", .Locked = True}
        colonnesPO(FPS_COL_REQUISITION_PO_MAXQTY) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_MaxQty"), .Width = FPS_COLWIDTH_QTY, .Visible = FPS_COL_REQUISITION_PO_MAXQTY_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right, .Champs = "BORNEMAX", .Locked = True}
        colonnesPO(FPS_COL_REQUISITION_PO_UOM) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_UOM"), .Width = FPS_COLWIDTH_UOM, .Visible = FPS_COL_REQUISITION_PO_UOM_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "UOM", .Locked = True}
        colonnesPO(FPS_COL_REQUISITION_PO_LEADTIME) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_LeadTime"), .Width = FPS_COLWIDTH_LEADTIME, .Visible = FPS_COL_REQUISITION_PO_LEADTIME_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "DELAIS", .Locked = True}
        colonnesPO(FPS_COL_REQUISITION_PO_CERTIFICATION) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Certification"), .Width = FPS_COLWIDTH_CERTIFICATION, .Visible = FPS_COL_REQUISITION_PO_CERTIFICATION_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Locked = True}
        cellTypeButtonPO.Text = "..."
        ' Unlocked like the RFQ button column; the other PO columns are all locked.
        colonnesPO(FPS_COL_REQUISITION_PO_CERTIFICATION_BUTTON) = New SpreadColumn With {.HeaderText = "", .Width = FPS_COLWIDTH_BUTTON, .Visible = FPS_COL_REQUISITION_PO_CERTIFICATION_VISIBLE,
         .CellType = cellTypeButtonPO, .Locked = False}
        ' This column sets no CellType, unlike every other column in the method, so it gets
        ' whatever SpreadColumn or InitSpread provides by default. It reads DEPOTRECEPTION.
        colonnesPO(FPS_COL_REQUISITION_PO_STORERECE) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_ReceivingStore"), .Width = FPS_COLWIDTH_THIRD, .Visible = FPS_COL_REQUISITION_PO_STORERECE_VISIBLE,
         .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "DEPOTRECEPTION", .Locked = True}
        ' Reads DESTINATION into a text column under the end-user header.
        colonnesPO(FPS_COL_REQUISITION_PO_TIERSDEST) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_EndUser"), .Width = FPS_COLWIDTH_THIRD, .Visible = FPS_COL_REQUISITION_PO_TIERSDEST_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "DESTINATION", .Locked = True}

        ' PO sheet setup, same arguments as the RFQ sheet apart from the sheet and column array.
        InitSpread(Me.FPS_PO_Sheet1, colonnesPO, 0, FarPoint.Win.Spread.OperationMode.RowMode, 18)

        ' Same text-tip and span settings as the RFQ grid. The spans assume the currency and
        ' button indexes directly follow the unit price and certification indexes.
        Me.FPS_PO.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Fixed
        Me.FPS_PO_Sheet1.ColumnHeader.Cells(0, FPS_COL_REQUISITION_PO_UNITPRICE).ColumnSpan = 2
        Me.FPS_PO_Sheet1.ColumnHeader.Cells(0, FPS_COL_REQUISITION_PO_CERTIFICATION).ColumnSpan = 2


        '------------
        'QUOTATION
        '------------

        'Liste des colonnes----
        colonnesQUOT(FPS_COL_REQUISITION_QUOT_IDQUOT) = New SpreadColumn With {.HeaderText = "IDQUOT", .Width = FPS_COLWIDTH_ID, .Visible = False,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "IDDEVISCLIENT", .Locked = True}
        ' The QUOTATION grid uses IDDEVISCLIENT as its hidden key and a text NUMDOC number. It has
        ' no receiving store or destination columns, but adds the customer order number.
        colonnesQUOT(FPS_COL_REQUISITION_QUOT_NUMBER) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_QuotationNumber"), .Width = FPS_COLWIDTH_NUMDOC, .Visible = FPS_COL_REQUISITION_QUOT_NUMBER_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "NUMDOC", .Locked = True}
        colonnesQUOT(FPS_COL_REQUISITION_QUOT_STATUS) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Status"), .Width = FPS_COLWIDTH_STATUS, .Visible = FPS_COL_REQUISITION_QUOT_STATUS_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "STATUT", .Locked = True}
        colonnesQUOT(FPS_COL_REQUISITION_QUOT_VENDOR) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Vendor"), .Width = FPS_COLWIDTH_THIRD, .Visible = FPS_COL_REQUISITION_QUOT_VENDOR_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "FOUR", .Locked = True}
        ' The QUOTATION grid shows the sale price field PRIXUNITV, not the purchase field PRIXUNIT
        ' used by the RFQ and PO grids.
        colonnesQUOT(FPS_COL_REQUISITION_QUOT_SALEUNITPRICE) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_SalePrice"), .Width = FPS_COLWIDTH_PRICE, .Visible = FPS_COL_REQUISITION_QUOT_SALEUNITPRICE_VISIBLE,
         .CellType = PriceCell, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right, .Champs = "PRIXUNITV", .Locked = True}
        ' Unlike the currency columns of the other grids, this one has an empty header. That makes
        ' no difference on screen while the sale price header spans over it, but removing that
        ' span would leave the column untitled.
        colonnesQUOT(FPS_COL_REQUISITION_QUOT_DEVISE) = New SpreadColumn With {.HeaderText = "", .Width = FPS_COLWIDTH_CURRENCY, .Visible = FPS_COL_REQUISITION_QUOT_DEVISE_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "DEVISE", .Locked = True}
        colonnesQUOT(FPS_COL_REQUISITION_QUOT_PRIORITYLEVEL) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_PriorityLevel"), .Width = FPS_COLWIDTH_PRIORITY, .Visible = FPS_COL_REQUISITION_QUOT_PRIORITYLEVEL_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "CRITICITE", .Locked = True}
        colonnesQUOT(FPS_COL_REQUISITION_QUOT_DATE) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Date"), .Width = FPS_COLWIDTH_DATE, .Visible = FPS_COL_REQUISITION_QUOT_DATE_VISIBLE,
         .CellType = DateTimeCell, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "DATEDEVIS", .Locked = True}
        colonnesQUOT(FPS_COL_REQUISITION_QUOT_COND) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Cond"), .Width = FPS_COLWIDTH_CD, .Visible = FPS_COL_REQUISITION_QUOT_COND_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "COND", .Locked = True}
        colonnesQUOT(FPS_COL_REQUISITION_QUOT_MINQTY) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_MinQty"), .Width = FPS_COLWIDTH_QTY, .Visible = FPS_COL_REQUISITION_QUOT_MINQTY_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right, .Champs = "BORNEMIN", .Locked = True}
        colonnesQUOT(FPS_COL_REQUISITION_QUOT_MAXQTY) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_MaxQty"), .Width = FPS_COLWIDTH_QTY, .Visible = FPS_COL_REQUISITION_QUOT_MAXQTY_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right, .Champs = "BORNEMAX", .Locked = True}
        colonnesQUOT(FPS_COL_REQUISITION_QUOT_UOM) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_UOM"), .Width = FPS_COLWIDTH_UOM, .Visible = FPS_COL_REQUISITION_QUOT_UOM_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "UOM", .Locked = True}
        ' Reads the customer order number from CMDCLIENT as text.
        colonnesQUOT(FPS_COL_REQUISITION_QUOT_ORDER_NUMBER) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_OrderNumber"), .Width = FPS_COLWIDTH_NUMDOC, .Visible = FPS_COL_REQUISITION_QUOT_ORDER_NUMBER_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "CMDCLIENT", .Locked = True}
        colonnesQUOT(FPS_COL_REQUISITION_QUOT_LEADTIME) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_LeadTime"), .Width = FPS_COLWIDTH_LEADTIME, .Visible = FPS_COL_REQUISITION_QUOT_LEADTIME_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "DELAIS", .Locked = True}
        colonnesQUOT(FPS_COL_REQUISITION_QUOT_CERTIFICATION) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Certification"), .Width = FPS_COLWIDTH_CERTIFICATION, .Visible = FPS_COL_REQUISITION_QUOT_CERTIFICATION_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Locked = True}
        cellTypeButtonQUOT.Text = "..."
        ' Unlocked button column paired with the certification column, as in the RFQ and PO grids.
        colonnesQUOT(FPS_COL_REQUISITION_QUOT_CERTIFICATION_BUTTON) = New SpreadColumn With {.HeaderText = "", .Width = FPS_COLWIDTH_BUTTON, .Visible = FPS_COL_REQUISITION_QUOT_CERTIFICATION_VISIBLE,
         .CellType = cellTypeButtonQUOT, .Locked = False}

        ' QUOTATION sheet setup in RowMode with 0 as the third argument, like the RFQ and PO
        ' sheets.
        InitSpread(Me.FPS_QUOTATION_Sheet1, colonnesQUOT, 0, FarPoint.Win.Spread.OperationMode.RowMode, 18)

        Me.FPS_QUOTATION.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Fixed
        ' The sale price header spans over the untitled DEVISE column, and the certification
        ' header spans over its button.
        Me.FPS_QUOTATION_Sheet1.ColumnHeader.Cells(0, FPS_COL_REQUISITION_QUOT_SALEUNITPRICE).ColumnSpan = 2
        Me.FPS_QUOTATION_Sheet1.ColumnHeader.Cells(0, FPS_COL_REQUISITION_QUOT_CERTIFICATION).ColumnSpan = 2

        '------------
        'REQUISITION CLIENT
        '------------

        'Liste des colonnes----
        colonnesREQ(FPS_COL_REQUISITION_REQ_IDREQ) = New SpreadColumn With {.HeaderText = "IDREQ", .Width = FPS_COLWIDTH_ID, .Visible = False,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "IDCMDCLIENT", .Locked = True}
        ' The REQUISITION grid uses IDCMDCLIENT as its hidden key and is the smallest array at 15
        ' slots. It has no extra trailing number columns after the certification button.
        colonnesREQ(FPS_COL_REQUISITION_REQ_NUMBER) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_RequisitionNumber"), .Width = FPS_COLWIDTH_NUMDOC, .Visible = FPS_COL_REQUISITION_REQ_NUMBER_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "NUMDOC", .Locked = True}
        colonnesREQ(FPS_COL_REQUISITION_REQ_STATUS) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Status"), .Width = FPS_COLWIDTH_STATUS, .Visible = FPS_COL_REQUISITION_REQ_STATUS_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "STATUT", .Locked = True}
        colonnesREQ(FPS_COL_REQUISITION_REQ_VENDOR) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Vendor"), .Width = FPS_COLWIDTH_THIRD, .Visible = FPS_COL_REQUISITION_REQ_VENDOR_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "FOUR", .Locked = True}
        ' Like the QUOTATION grid, this shows the sale price field PRIXUNITV. Unlike QUOTATION,
        ' the currency column after it has its own Header_Currency text, which the span still
        ' hides.
        colonnesREQ(FPS_COL_REQUISITION_REQ_SALEUNITPRICE) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_SalePrice"), .Width = FPS_COLWIDTH_PRICE, .Visible = FPS_COL_REQUISITION_REQ_SALEUNITPRICE_VISIBLE,
         .CellType = PriceCell, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right, .Champs = "PRIXUNITV", .Locked = True}
        colonnesREQ(FPS_COL_REQUISITION_REQ_DEVISE) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Currency"), .Width = FPS_COLWIDTH_CURRENCY, .Visible = FPS_COL_REQUISITION_REQ_DEVISE_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "DEVISE", .Locked = True}
        colonnesREQ(FPS_COL_REQUISITION_REQ_PRIORITYLEVEL) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_PriorityLevel"), .Width = FPS_COLWIDTH_PRIORITY, .Visible = FPS_COL_REQUISITION_REQ_PRIORITYLEVEL_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "CRITICITE", .Locked = True}
        colonnesREQ(FPS_COL_REQUISITION_REQ_DATE) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Date"), .Width = FPS_COLWIDTH_DATE, .Visible = FPS_COL_REQUISITION_REQ_DATE_VISIBLE,
         .CellType = DateTimeCell, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "DATECMD", .Locked = True}
        colonnesREQ(FPS_COL_REQUISITION_REQ_COND) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Cond"), .Width = FPS_COLWIDTH_CD, .Visible = FPS_COL_REQUISITION_REQ_COND_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "COND", .Locked = True}
        colonnesREQ(FPS_COL_REQUISITION_REQ_MINQTY) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_MinQty"), .Width = FPS_COLWIDTH_QTY, .Visible = FPS_COL_REQUISITION_REQ_MINQTY_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right, .Champs = "BORNEMIN", .Locked = True}
        colonnesREQ(FPS_COL_REQUISITION_REQ_MAXQTY) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_MaxQty"), .Width = FPS_COLWIDTH_QTY, .Visible = FPS_COL_REQUISITION_REQ_MAXQTY_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right, .Champs = "BORNEMAX", .Locked = True}
        colonnesREQ(FPS_COL_REQUISITION_REQ_UOM) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_UOM"), .Width = FPS_COLWIDTH_UOM, .Visible = FPS_COL_REQUISITION_REQ_UOM_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "UOM", .Locked = True}
        colonnesREQ(FPS_COL_REQUISITION_REQ_LEADTIME) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_LeadTime"), .Width = FPS_COLWIDTH_LEADTIME, .Visible = FPS_COL_REQUISITION_REQ_LEADTIME_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.NumberCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Champs = "DELAIS", .Locked = True}
        colonnesREQ(FPS_COL_REQUISITION_REQ_CERTIFICATION) = New SpreadColumn With {.HeaderText = ressource.GetString("Header_Certification"), .Width = FPS_COLWIDTH_CERTIFICATION, .Visible = FPS_COL_REQUISITION_REQ_CERTIFICATION_VISIBLE,
         .CellType = New FarPoint.Win.Spread.CellType.TextCellType, .HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left, .Locked = True}
        cellTypeButtonREQ.Text = "..."
        ' The last column of the REQUISITION grid. It is unlocked and shares the certification
        ' visibility flag.
        colonnesREQ(FPS_COL_REQUISITION_REQ_CERTIFICATION_BUTTON) = New SpreadColumn With {.HeaderText = "", .Width = FPS_COLWIDTH_BUTTON, .Visible = FPS_COL_REQUISITION_REQ_CERTIFICATION_VISIBLE,
         .CellType = cellTypeButtonREQ, .Locked = False}
        ' REQUISITION sheet setup with the same mode and arguments as the RFQ, PO and QUOTATION
        ' sheets.
        InitSpread(Me.FPS_REQUISITION_Sheet1, colonnesREQ, 0, FarPoint.Win.Spread.OperationMode.RowMode, 18)

        Me.FPS_REQUISITION.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Fixed
        ' Last spans of the method, for sale price with currency and certification with its
        ' button. Like every span here, they depend on the paired index constants being adjacent.
        Me.FPS_REQUISITION_Sheet1.ColumnHeader.Cells(0, FPS_COL_REQUISITION_REQ_SALEUNITPRICE).ColumnSpan = 2
        Me.FPS_REQUISITION_Sheet1.ColumnHeader.Cells(0, FPS_COL_REQUISITION_REQ_CERTIFICATION).ColumnSpan = 2

    End Sub

#End Region

End Class
