Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports DRADEREX.DocumentManagement
Imports DRADEREX.Tools
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports DRADEREX.Generic
Imports DRADEREX.Document

Partial Public Class FRM_RequisitionInfos
    Inherits System.Windows.Forms.Form
    Implements IDoc

    ''' <summary>
    ''' Builds the column layout of the six read-only grids on this window. For each grid, a
    ''' SpreadColumn array indexed by the FPS_COL constants is filled with header, width,
    ''' visibility, cell type, alignment and bound field (Champs). The array is then passed to
    ''' InitSpread with that grid's sheet, and the header spans are set afterwards. The array is
    ''' re-created before each grid.
    ''' </summary>
    Private Sub MiseEnFormeSpread()

#Region "STOCK"

        ' Holds indexes 0 to 34, which gives 35 slots for the 35 stock columns set below. A new
        ' column needs a higher bound here, or its index falls outside the array.
        Dim col(34) As SpreadColumn

        'IDSITE
        col(FPS_COL_REQUISITION_STOCK_IDSITE).HeaderText = "IDSITE"
        ' FPS_COLWIDTH_ID is the same width constant that the other hidden key columns in this
        ' method use. The width is still set although the column starts hidden. If a later change
        ' turns this slot visible, it then opens at that width and not at whatever width the slot
        ' would otherwise hold.
        col(FPS_COL_REQUISITION_STOCK_IDSITE).Width = FPS_COLWIDTH_ID
        ' The ID columns are hidden but still bound, so each row holds its record keys without
        ' showing them.
        col(FPS_COL_REQUISITION_STOCK_IDSITE).Visible = False
        ' A new NumberCellType object is created for this column and not shared. A format change
        ' made later to this one column's cell type stays local to it. PriceCell and DateTimeCell
        ' work the other way: each is one object reused across all the grids.
        col(FPS_COL_REQUISITION_STOCK_IDSITE).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        ' Champs carries the field name as a plain string, and nothing in this method checks it
        ' against the data. If a field is renamed in the data, the matching Champs string here has
        ' to change as well. In this slot the header and the field both read IDSITE.
        col(FPS_COL_REQUISITION_STOCK_IDSITE).Champs = "IDSITE"
        ' Locked True keeps the cell from taking edits. In the stock grid, every column that is
        ' given a Locked value gets True, except the certification button column further down.
        col(FPS_COL_REQUISITION_STOCK_IDSITE).Locked = True

        ' IDDEPOT
        col(FPS_COL_REQUISITION_STOCK_IDSTORE).HeaderText = "IDSTORE"
        col(FPS_COL_REQUISITION_STOCK_IDSTORE).Width = FPS_COLWIDTH_ID
        col(FPS_COL_REQUISITION_STOCK_IDSTORE).Visible = False
        col(FPS_COL_REQUISITION_STOCK_IDSTORE).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        ' The header says IDSTORE while the bound field is IDDEPOT. The Champs string, not the
        ' header, names the field. The header text is not shown while the column stays hidden.
        col(FPS_COL_REQUISITION_STOCK_IDSTORE).Champs = "IDDEPOT"
        col(FPS_COL_REQUISITION_STOCK_IDSTORE).Locked = True

        ' IDCOND
        col(FPS_COL_REQUISITION_STOCK_IDCOND).HeaderText = "IDCOND"
        col(FPS_COL_REQUISITION_STOCK_IDCOND).Width = FPS_COLWIDTH_ID
        col(FPS_COL_REQUISITION_STOCK_IDCOND).Visible = False
        col(FPS_COL_REQUISITION_STOCK_IDCOND).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        ' The hidden IDCOND key sits in the same row as the visible COND column set further down.
        ' Each stock row therefore holds both the key field and the COND field side by side.
        col(FPS_COL_REQUISITION_STOCK_IDCOND).Champs = "IDCOND"
        col(FPS_COL_REQUISITION_STOCK_IDCOND).Locked = True

        ' IDUOM
        col(FPS_COL_REQUISITION_STOCK_IDUOM).HeaderText = "IDUOM"
        col(FPS_COL_REQUISITION_STOCK_IDUOM).Width = FPS_COLWIDTH_ID
        col(FPS_COL_REQUISITION_STOCK_IDUOM).Visible = False
        col(FPS_COL_REQUISITION_STOCK_IDUOM).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        ' The IDUOM key pairs in the same way with the visible UOM column. The UOMBASE columns
        ' further down bind a field of their own.
        col(FPS_COL_REQUISITION_STOCK_IDUOM).Champs = "IDUOM"
        col(FPS_COL_REQUISITION_STOCK_IDUOM).Locked = True

        ' IDDEVISE
        col(FPS_COL_REQUISITION_STOCK_IDDEVISE).HeaderText = "IDDEVISE"
        col(FPS_COL_REQUISITION_STOCK_IDDEVISE).Width = FPS_COLWIDTH_ID
        col(FPS_COL_REQUISITION_STOCK_IDDEVISE).Visible = False
        col(FPS_COL_REQUISITION_STOCK_IDDEVISE).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        ' IDDEVISE is kept hidden, while the visible currency columns further on read DEVISE.
        ' Those two currency columns share that one DEVISE field.
        col(FPS_COL_REQUISITION_STOCK_IDDEVISE).Champs = "IDDEVISE"
        col(FPS_COL_REQUISITION_STOCK_IDDEVISE).Locked = True

        ' IDIPO
        col(FPS_COL_REQUISITION_STOCK_IDPO).HeaderText = "IDPO"
        col(FPS_COL_REQUISITION_STOCK_IDPO).Width = FPS_COLWIDTH_ID
        col(FPS_COL_REQUISITION_STOCK_IDPO).Visible = False
        col(FPS_COL_REQUISITION_STOCK_IDPO).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        ' The hidden IDPO key and the visible NUMDOC column further down belong to the same row.
        ' Code that reads a selected stock row can get the purchase order key without showing it.
        col(FPS_COL_REQUISITION_STOCK_IDPO).Champs = "IDPO"
        col(FPS_COL_REQUISITION_STOCK_IDPO).Locked = True

        ' IDLGNE
        col(FPS_COL_REQUISITION_STOCK_IDLGNE).HeaderText = "IDLGNE"
        col(FPS_COL_REQUISITION_STOCK_IDLGNE).Width = FPS_COLWIDTH_ID
        col(FPS_COL_REQUISITION_STOCK_IDLGNE).Visible = False
        col(FPS_COL_REQUISITION_STOCK_IDLGNE).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        ' Seven hidden key columns are set before the first visible column. Their positions come
        ' from the FPS_COL constants, not from the order of these blocks. Moving a block therefore
        ' changes nothing, but changing a constant moves the column.
        col(FPS_COL_REQUISITION_STOCK_IDLGNE).Champs = "IDLGNE"
        col(FPS_COL_REQUISITION_STOCK_IDLGNE).Locked = True

        'Site
        col(FPS_COL_REQUISITION_STOCK_SITE).HeaderText = ressource.GetString("Header_Site")
        col(FPS_COL_REQUISITION_STOCK_SITE).Width = FPS_COLWIDTH_THIRD
        ' Visibility comes from a flag for each column. A hidden column keeps its slot, so the
        ' column indexes do not shift.
        col(FPS_COL_REQUISITION_STOCK_SITE).Visible = FPS_COL_REQUISITION_STOCK_SITE_VISIBLE
        ' Text columns each get their own new TextCellType instance, just as the numeric columns
        ' each get their own NumberCellType.
        col(FPS_COL_REQUISITION_STOCK_SITE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_STOCK_SITE).HAlign = Spread.CellHorizontalAlignment.Center
        ' SITE is the visible field that pairs with the hidden IDSITE key at the top of this grid.
        col(FPS_COL_REQUISITION_STOCK_SITE).Champs = "SITE"
        col(FPS_COL_REQUISITION_STOCK_SITE).Locked = True

        'Store
        col(FPS_COL_REQUISITION_STOCK_STORE).HeaderText = ressource.GetString("Header_Store")
        col(FPS_COL_REQUISITION_STOCK_STORE).Width = FPS_COLWIDTH_THIRD
        col(FPS_COL_REQUISITION_STOCK_STORE).Visible = FPS_COL_REQUISITION_STOCK_STORE_VISIBLE
        col(FPS_COL_REQUISITION_STOCK_STORE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_STOCK_STORE).HAlign = Spread.CellHorizontalAlignment.Center
        ' The header key is Header_Store, but the field is DEPOT. This is the same naming split as
        ' the hidden IDDEPOT column above.
        col(FPS_COL_REQUISITION_STOCK_STORE).Champs = "DEPOT"
        col(FPS_COL_REQUISITION_STOCK_STORE).Locked = True

        'Cond
        col(FPS_COL_REQUISITION_STOCK_COND).HeaderText = ressource.GetString("Header_Cond")
        ' Widths follow the kind of data. FPS_COLWIDTH_CD sizes the condition column of all six
        ' grids, FPS_COLWIDTH_UOM sizes the unit columns, and FPS_COLWIDTH_THIRD sizes the site,
        ' store and party-name columns of every grid except the vendor grid.
        col(FPS_COL_REQUISITION_STOCK_COND).Width = FPS_COLWIDTH_CD
        col(FPS_COL_REQUISITION_STOCK_COND).Visible = FPS_COL_REQUISITION_STOCK_COND_VISIBLE
        col(FPS_COL_REQUISITION_STOCK_COND).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_STOCK_COND).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_STOCK_COND).Champs = "COND"
        col(FPS_COL_REQUISITION_STOCK_COND).Locked = True

        'UOM
        col(FPS_COL_REQUISITION_STOCK_UOM).HeaderText = ressource.GetString("Header_UOM")
        col(FPS_COL_REQUISITION_STOCK_UOM).Width = FPS_COLWIDTH_UOM
        col(FPS_COL_REQUISITION_STOCK_UOM).Visible = FPS_COL_REQUISITION_STOCK_UOM_VISIBLE
        col(FPS_COL_REQUISITION_STOCK_UOM).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_STOCK_UOM).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_STOCK_UOM).Champs = "UOM"
        col(FPS_COL_REQUISITION_STOCK_UOM).Locked = True

        ' PRIX ACHAT
        col(FPS_COL_REQUISITION_STOCK_PURCHASEUNITPRICE).HeaderText = ressource.GetString("Header_PurchasePrice")
        ' Every price column in this method takes FPS_COLWIDTH_PRICE. That includes the last
        ' price, the discounted price, MOV and MLV. Changing the constant resizes all of them
        ' together.
        col(FPS_COL_REQUISITION_STOCK_PURCHASEUNITPRICE).Width = FPS_COLWIDTH_PRICE
        col(FPS_COL_REQUISITION_STOCK_PURCHASEUNITPRICE).Visible = FPS_COL_REQUISITION_STOCK_PURCHASEUNITPRICE_VISIBLE
        ' PriceCell is one cell type object shared by every price column in all six grids, so
        ' changing its format changes all of them at once.
        col(FPS_COL_REQUISITION_STOCK_PURCHASEUNITPRICE).CellType = PriceCell
        ' In the stock grid, prices and quantities are right-aligned, while codes, names and dates
        ' are centred.
        col(FPS_COL_REQUISITION_STOCK_PURCHASEUNITPRICE).HAlign = Spread.CellHorizontalAlignment.Right
        ' PRIX is also the field name bound by the vendor grid's purchase price column. The two
        ' grids read a field of the same name from their own data.
        col(FPS_COL_REQUISITION_STOCK_PURCHASEUNITPRICE).Champs = "PRIX"
        col(FPS_COL_REQUISITION_STOCK_PURCHASEUNITPRICE).Locked = True

        ' DEVISE
        col(FPS_COL_REQUISITION_STOCK_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        ' FPS_COLWIDTH_CURRENCY is used for every currency column in the six grids. That includes
        ' the two in this grid that both read DEVISE.
        col(FPS_COL_REQUISITION_STOCK_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        ' This uses the purchase price flag rather than a flag of its own. The price and its
        ' currency then show or hide together, as the header span over both requires.
        col(FPS_COL_REQUISITION_STOCK_CURRENCY).Visible = FPS_COL_REQUISITION_STOCK_PURCHASEUNITPRICE_VISIBLE
        col(FPS_COL_REQUISITION_STOCK_CURRENCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_STOCK_CURRENCY).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_STOCK_CURRENCY).Champs = "DEVISE"
        col(FPS_COL_REQUISITION_STOCK_CURRENCY).Locked = True

        'Last unit price
        col(FPS_COL_REQUISITION_STOCK_LASTUNITPRICE).HeaderText = ressource.GetString("Header_LastPurchasePrice")
        col(FPS_COL_REQUISITION_STOCK_LASTUNITPRICE).Width = FPS_COLWIDTH_PRICE
        col(FPS_COL_REQUISITION_STOCK_LASTUNITPRICE).Visible = FPS_COL_REQUISITION_STOCK_LASTUNITPRICE_VISIBLE
        ' The last price also uses the shared PriceCell object. It is therefore shown in exactly
        ' the same format as the purchase price two columns before it.
        col(FPS_COL_REQUISITION_STOCK_LASTUNITPRICE).CellType = PriceCell
        col(FPS_COL_REQUISITION_STOCK_LASTUNITPRICE).HAlign = Spread.CellHorizontalAlignment.Right
        ' The last price comes from DERNIERPRIX, a separate field from PRIX, but the currency
        ' beside it still reads the same DEVISE field.
        col(FPS_COL_REQUISITION_STOCK_LASTUNITPRICE).Champs = "DERNIERPRIX"
        col(FPS_COL_REQUISITION_STOCK_LASTUNITPRICE).Locked = True

        ' DEVISE
        col(FPS_COL_REQUISITION_STOCK_LASTUNITPRICE_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        col(FPS_COL_REQUISITION_STOCK_LASTUNITPRICE_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        ' This column shows and hides with the last price. This pair gets no header span below, so
        ' this column keeps its own currency header.
        col(FPS_COL_REQUISITION_STOCK_LASTUNITPRICE_CURRENCY).Visible = FPS_COL_REQUISITION_STOCK_LASTUNITPRICE_VISIBLE
        col(FPS_COL_REQUISITION_STOCK_LASTUNITPRICE_CURRENCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_STOCK_LASTUNITPRICE_CURRENCY).HAlign = Spread.CellHorizontalAlignment.Center
        ' This binds the same DEVISE field as the purchase price currency column, so both show one
        ' value per row.
        col(FPS_COL_REQUISITION_STOCK_LASTUNITPRICE_CURRENCY).Champs = "DEVISE"
        col(FPS_COL_REQUISITION_STOCK_LASTUNITPRICE_CURRENCY).Locked = True

        'Price date
        col(FPS_COL_REQUISITION_STOCK_PRICEDATE).HeaderText = ressource.GetString("Header_PriceDate")
        col(FPS_COL_REQUISITION_STOCK_PRICEDATE).Width = FPS_COLWIDTH_DATE
        col(FPS_COL_REQUISITION_STOCK_PRICEDATE).Visible = FPS_COL_REQUISITION_STOCK_PRICEDATE_VISIBLE
        ' DateTimeCell is one object shared by every date column in the six grids, the same way
        ' PriceCell is.
        col(FPS_COL_REQUISITION_STOCK_PRICEDATE).CellType = DateTimeCell
        col(FPS_COL_REQUISITION_STOCK_PRICEDATE).HAlign = Spread.CellHorizontalAlignment.Center
        ' The stock grid fills its price date from DATERECE, while the vendor grid's price date
        ' binds DATEPRIX. Both use the same Header_PriceDate key, so the same label can sit over
        ' different fields.
        col(FPS_COL_REQUISITION_STOCK_PRICEDATE).Champs = "DATERECE"
        col(FPS_COL_REQUISITION_STOCK_PRICEDATE).Locked = True

        ' VENDOR
        col(FPS_COL_REQUISITION_STOCK_VENDOR).HeaderText = ressource.GetString("Header_Vendor")
        col(FPS_COL_REQUISITION_STOCK_VENDOR).Width = FPS_COLWIDTH_THIRD
        col(FPS_COL_REQUISITION_STOCK_VENDOR).Visible = FPS_COL_REQUISITION_STOCK_VENDOR_VISIBLE
        col(FPS_COL_REQUISITION_STOCK_VENDOR).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_STOCK_VENDOR).HAlign = Spread.CellHorizontalAlignment.Center
        ' FOUR is read for the vendor column here. It is also read by the vendor columns of the
        ' RFQ and PO grids and by the customer columns of the two customer grids.
        col(FPS_COL_REQUISITION_STOCK_VENDOR).Champs = "FOUR"
        col(FPS_COL_REQUISITION_STOCK_VENDOR).Locked = True

        'Stock Qty
        col(FPS_COL_REQUISITION_STOCK_STOCKQTY).HeaderText = ressource.GetString("Header_StockQty")
        col(FPS_COL_REQUISITION_STOCK_STOCKQTY).Width = FPS_COLWIDTH_QTY
        col(FPS_COL_REQUISITION_STOCK_STOCKQTY).Visible = FPS_COL_REQUISITION_STOCK_STOCKQTY_VISIBLE
        ' Quantities use a NumberCellType, one instance per column, and are right-aligned like the
        ' prices.
        col(FPS_COL_REQUISITION_STOCK_STOCKQTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        col(FPS_COL_REQUISITION_STOCK_STOCKQTY).HAlign = Spread.CellHorizontalAlignment.Right
        ' The stock quantity comes from QTESTOCK. Its paired unit column is the next slot, which
        ' the header span below relies on.
        col(FPS_COL_REQUISITION_STOCK_STOCKQTY).Champs = "QTESTOCK"
        col(FPS_COL_REQUISITION_STOCK_STOCKQTY).Locked = True

        'UOM
        col(FPS_COL_REQUISITION_STOCK_STOCKQTYUOMBASE).HeaderText = ""
        ' The four unit columns after the quantities all take FPS_COLWIDTH_UOM. That is the same
        ' width as the visible UOM column earlier in this grid.
        col(FPS_COL_REQUISITION_STOCK_STOCKQTYUOMBASE).Width = FPS_COLWIDTH_UOM
        ' This column shows and hides with the stock quantity. Its header is left empty because
        ' the quantity header spans over it.
        col(FPS_COL_REQUISITION_STOCK_STOCKQTYUOMBASE).Visible = FPS_COL_REQUISITION_STOCK_STOCKQTY_VISIBLE
        col(FPS_COL_REQUISITION_STOCK_STOCKQTYUOMBASE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_STOCK_STOCKQTYUOMBASE).HAlign = Spread.CellHorizontalAlignment.Center
        ' All four quantity unit columns bind the same UOMBASE field, so every quantity in a row
        ' sits next to the same unit value.
        col(FPS_COL_REQUISITION_STOCK_STOCKQTYUOMBASE).Champs = "UOMBASE"
        col(FPS_COL_REQUISITION_STOCK_STOCKQTYUOMBASE).Locked = True

        ' DIS QTY
        col(FPS_COL_REQUISITION_STOCK_DISQTY).HeaderText = ressource.GetString("Header_DisQty")
        col(FPS_COL_REQUISITION_STOCK_DISQTY).Width = FPS_COLWIDTH_QTY
        col(FPS_COL_REQUISITION_STOCK_DISQTY).Visible = FPS_COL_REQUISITION_STOCK_DISQTY_VISIBLE
        col(FPS_COL_REQUISITION_STOCK_DISQTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        col(FPS_COL_REQUISITION_STOCK_DISQTY).HAlign = Spread.CellHorizontalAlignment.Right
        ' DIS QTY is read from QTEDIS. Like the stock quantity, it is followed by a UOMBASE column
        ' that shows and hides with it.
        col(FPS_COL_REQUISITION_STOCK_DISQTY).Champs = "QTEDIS"
        col(FPS_COL_REQUISITION_STOCK_DISQTY).Locked = True

        'UOM
        col(FPS_COL_REQUISITION_STOCK_DISQTYUOMBASE).HeaderText = ""
        col(FPS_COL_REQUISITION_STOCK_DISQTYUOMBASE).Width = FPS_COLWIDTH_UOM
        ' This unit column follows the DIS QTY flag and has none of its own. The pair therefore
        ' stays in step with the two-column span set on the DIS QTY header.
        col(FPS_COL_REQUISITION_STOCK_DISQTYUOMBASE).Visible = FPS_COL_REQUISITION_STOCK_DISQTY_VISIBLE
        col(FPS_COL_REQUISITION_STOCK_DISQTYUOMBASE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_STOCK_DISQTYUOMBASE).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_STOCK_DISQTYUOMBASE).Champs = "UOMBASE"
        col(FPS_COL_REQUISITION_STOCK_DISQTYUOMBASE).Locked = True

        ' BOOKED QTY
        col(FPS_COL_REQUISITION_STOCK_BOOKEDQTY).HeaderText = ressource.GetString("Header_BookedQty")
        col(FPS_COL_REQUISITION_STOCK_BOOKEDQTY).Width = FPS_COLWIDTH_QTY
        col(FPS_COL_REQUISITION_STOCK_BOOKEDQTY).Visible = FPS_COL_REQUISITION_STOCK_BOOKEDQTY_VISIBLE
        col(FPS_COL_REQUISITION_STOCK_BOOKEDQTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        col(FPS_COL_REQUISITION_STOCK_BOOKEDQTY).HAlign = Spread.CellHorizontalAlignment.Right
        ' The booked quantity comes from QTERESE. The unit slot after it repeats the same pattern
        ' as the stock and DIS pairs.
        col(FPS_COL_REQUISITION_STOCK_BOOKEDQTY).Champs = "QTERESE"
        col(FPS_COL_REQUISITION_STOCK_BOOKEDQTY).Locked = True

        'UOM
        col(FPS_COL_REQUISITION_STOCK_BOOKEDQTYUOMBASE).HeaderText = ""
        col(FPS_COL_REQUISITION_STOCK_BOOKEDQTYUOMBASE).Width = FPS_COLWIDTH_UOM
        ' The BOOKEDQTY flag controls both this unit column and the quantity before it. Setting
        ' the flag False hides both, and the spanned header goes with them.
        col(FPS_COL_REQUISITION_STOCK_BOOKEDQTYUOMBASE).Visible = FPS_COL_REQUISITION_STOCK_BOOKEDQTY_VISIBLE
        col(FPS_COL_REQUISITION_STOCK_BOOKEDQTYUOMBASE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_STOCK_BOOKEDQTYUOMBASE).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_STOCK_BOOKEDQTYUOMBASE).Champs = "UOMBASE"
        col(FPS_COL_REQUISITION_STOCK_BOOKEDQTYUOMBASE).Locked = True

        ' ORDERED QTY
        col(FPS_COL_REQUISITION_STOCK_ORDERQTY).HeaderText = ressource.GetString("Header_OrdQty")
        col(FPS_COL_REQUISITION_STOCK_ORDERQTY).Width = FPS_COLWIDTH_QTY
        col(FPS_COL_REQUISITION_STOCK_ORDERQTY).Visible = FPS_COL_REQUISITION_STOCK_ORDERQTY_VISIBLE
        col(FPS_COL_REQUISITION_STOCK_ORDERQTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        col(FPS_COL_REQUISITION_STOCK_ORDERQTY).HAlign = Spread.CellHorizontalAlignment.Right
        ' The ordered quantity reads QTECMD. Together with its unit column, it is the last of the
        ' four quantity pairs that each get a header span.
        col(FPS_COL_REQUISITION_STOCK_ORDERQTY).Champs = "QTECMD"
        col(FPS_COL_REQUISITION_STOCK_ORDERQTY).Locked = True

        'UOM
        col(FPS_COL_REQUISITION_STOCK_ORDERQTYUOMBASE).HeaderText = ""
        col(FPS_COL_REQUISITION_STOCK_ORDERQTYUOMBASE).Width = FPS_COLWIDTH_UOM
        ' This unit column, like the other three, has an empty header and takes its visibility
        ' from its quantity's flag.
        col(FPS_COL_REQUISITION_STOCK_ORDERQTYUOMBASE).Visible = FPS_COL_REQUISITION_STOCK_ORDERQTY_VISIBLE
        col(FPS_COL_REQUISITION_STOCK_ORDERQTYUOMBASE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_STOCK_ORDERQTYUOMBASE).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_STOCK_ORDERQTYUOMBASE).Champs = "UOMBASE"
        col(FPS_COL_REQUISITION_STOCK_ORDERQTYUOMBASE).Locked = True

        'SN
        col(FPS_COL_REQUISITION_STOCK_SN).HeaderText = ressource.GetString("Header_SN")
        ' The serial number column has its own width constant, FPS_COLWIDTH_SN. The BN and IN
        ' columns that follow share FPS_COLWIDTH_BN between them.
        col(FPS_COL_REQUISITION_STOCK_SN).Width = FPS_COLWIDTH_SN
        col(FPS_COL_REQUISITION_STOCK_SN).Visible = FPS_COL_REQUISITION_STOCK_SN_VISIBLE
        col(FPS_COL_REQUISITION_STOCK_SN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_STOCK_SN).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_STOCK_SN).Champs = "SN"
        col(FPS_COL_REQUISITION_STOCK_SN).Locked = True

        'BN
        col(FPS_COL_REQUISITION_STOCK_BN).HeaderText = ressource.GetString("Header_BN")
        col(FPS_COL_REQUISITION_STOCK_BN).Width = FPS_COLWIDTH_BN
        col(FPS_COL_REQUISITION_STOCK_BN).Visible = FPS_COL_REQUISITION_STOCK_BN_VISIBLE
        col(FPS_COL_REQUISITION_STOCK_BN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_STOCK_BN).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_STOCK_BN).Champs = "BN"
        col(FPS_COL_REQUISITION_STOCK_BN).Locked = True

        'IN
        col(FPS_COL_REQUISITION_STOCK_IN).HeaderText = ressource.GetString("Header_IN")
        ' The IN column reuses FPS_COLWIDTH_BN. Changing that constant widens or narrows the BN
        ' and IN columns together.
        col(FPS_COL_REQUISITION_STOCK_IN).Width = FPS_COLWIDTH_BN
        col(FPS_COL_REQUISITION_STOCK_IN).Visible = FPS_COL_REQUISITION_STOCK_IN_VISIBLE
        col(FPS_COL_REQUISITION_STOCK_IN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_STOCK_IN).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_STOCK_IN).Champs = "IN"
        col(FPS_COL_REQUISITION_STOCK_IN).Locked = True

        'Manuf date
        col(FPS_COL_REQUISITION_STOCK_MANUFDATE).HeaderText = ressource.GetString("Header_ManufDate")
        col(FPS_COL_REQUISITION_STOCK_MANUFDATE).Width = FPS_COLWIDTH_DATE
        col(FPS_COL_REQUISITION_STOCK_MANUFDATE).Visible = FPS_COL_REQUISITION_STOCK_MANUFDATE_VISIBLE
        ' The manufacturing date uses the shared DateTimeCell, the same object as the price date
        ' above and the two dates below.
        col(FPS_COL_REQUISITION_STOCK_MANUFDATE).CellType = DateTimeCell
        col(FPS_COL_REQUISITION_STOCK_MANUFDATE).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_STOCK_MANUFDATE).Champs = "DATEFAB"
        col(FPS_COL_REQUISITION_STOCK_MANUFDATE).Locked = True

        'CureDate
        col(FPS_COL_REQUISITION_STOCK_CUREDATE).HeaderText = ressource.GetString("Header_CureDate")
        col(FPS_COL_REQUISITION_STOCK_CUREDATE).Width = FPS_COLWIDTH_DATE
        col(FPS_COL_REQUISITION_STOCK_CUREDATE).Visible = FPS_COL_REQUISITION_STOCK_CUREDATE_VISIBLE
        col(FPS_COL_REQUISITION_STOCK_CUREDATE).CellType = DateTimeCell
        col(FPS_COL_REQUISITION_STOCK_CUREDATE).HAlign = Spread.CellHorizontalAlignment.Center
        ' The cure date header is filled from DATESORTIE. Here again the header key and the field
        ' name differ.
        col(FPS_COL_REQUISITION_STOCK_CUREDATE).Champs = "DATESORTIE"
        col(FPS_COL_REQUISITION_STOCK_CUREDATE).Locked = True

        'ExpDate
        col(FPS_COL_REQUISITION_STOCK_EXPDATE).HeaderText = ressource.GetString("Header_ExpDate")
        col(FPS_COL_REQUISITION_STOCK_EXPDATE).Width = FPS_COLWIDTH_DATE
        col(FPS_COL_REQUISITION_STOCK_EXPDATE).Visible = FPS_COL_REQUISITION_STOCK_EXPDATE_VISIBLE
        col(FPS_COL_REQUISITION_STOCK_EXPDATE).CellType = DateTimeCell
        col(FPS_COL_REQUISITION_STOCK_EXPDATE).HAlign = Spread.CellHorizontalAlignment.Center
        ' The expiry date reads DATEPEREMPTION. It is the last of the three date columns, which
        ' each have their own visibility flag.
        col(FPS_COL_REQUISITION_STOCK_EXPDATE).Champs = "DATEPEREMPTION"
        col(FPS_COL_REQUISITION_STOCK_EXPDATE).Locked = True

        'NumDoc
        col(FPS_COL_REQUISITION_STOCK_PO_NUMBER).HeaderText = ressource.GetString("Header_PONumber")
        col(FPS_COL_REQUISITION_STOCK_PO_NUMBER).Width = FPS_COLWIDTH_NUMDOC
        col(FPS_COL_REQUISITION_STOCK_PO_NUMBER).Visible = FPS_COL_REQUISITION_STOCK_PO_NUMBER_VISIBLE
        ' In the stock grid the PO number uses a NumberCellType. The PO, RFQ, quotation and
        ' customer order grids show their NUMDOC values with a TextCellType. All of them bind a
        ' field named NUMDOC.
        col(FPS_COL_REQUISITION_STOCK_PO_NUMBER).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        col(FPS_COL_REQUISITION_STOCK_PO_NUMBER).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_STOCK_PO_NUMBER).Champs = "NUMDOC"
        col(FPS_COL_REQUISITION_STOCK_PO_NUMBER).Locked = True

        'Certification
        col(FPS_COL_REQUISITION_STOCK_CERTIFICATION).HeaderText = ressource.GetString("Header_Certification")
        col(FPS_COL_REQUISITION_STOCK_CERTIFICATION).Width = FPS_COLWIDTH_CERTIFICATION
        col(FPS_COL_REQUISITION_STOCK_CERTIFICATION).Visible = FPS_COL_REQUISITION_STOCK_CERTIFICATION_VISIBLE
        col(FPS_COL_REQUISITION_STOCK_CERTIFICATION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_STOCK_CERTIFICATION).HAlign = Spread.CellHorizontalAlignment.Center
        ' No Champs is assigned to this certification column. The same holds for the certification
        ' column in each of the other five grids.
        col(FPS_COL_REQUISITION_STOCK_CERTIFICATION).Locked = True

        ' BUTTON
        Dim cellbutton2 As New FarPoint.Win.Spread.CellType.ButtonCellType
        ' Each grid that has a certification button builds its own ButtonCellType. Its Text is set
        ' to three dots before the object goes into the array.
        cellbutton2.Text = "..."
        col(FPS_COL_REQUISITION_STOCK_CERTIFICATION_BUTTON).HeaderText = ""
        col(FPS_COL_REQUISITION_STOCK_CERTIFICATION_BUTTON).Width = FPS_COLWIDTH_BUTTON
        ' The button shows and hides with the certification column, and both sit under one spanned
        ' header.
        col(FPS_COL_REQUISITION_STOCK_CERTIFICATION_BUTTON).Visible = FPS_COL_REQUISITION_STOCK_CERTIFICATION_VISIBLE
        ' The button object created just above is assigned only to this column. The other grids
        ' each get a separate button instance.
        col(FPS_COL_REQUISITION_STOCK_CERTIFICATION_BUTTON).CellType = cellbutton2
        ' Locked False leaves this button cell open to the user. Every other stock column that is
        ' given a Locked value is read-only.
        col(FPS_COL_REQUISITION_STOCK_CERTIFICATION_BUTTON).Locked = False

        ' IDLINEENTREE
        col(idColIDLigneEntree).Visible = False

        ' The filled column array is handed to InitSpread here. The selection, skin and header
        ' span settings that follow are made on the sheet afterwards.
        InitSpread(FPS_STOCK_Sheet1, col, -1, FarPoint.Win.Spread.OperationMode.Normal, 18)

        ' Together with OperationMode.Normal, these two settings make selection cover one whole
        ' row at a time, and only one row.
        FPS_STOCK_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        FPS_STOCK_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        ' Floating text tips let the full content of cells that are too narrow for their text be
        ' read.
        FPS_STOCK.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating

        ' Only the stock grid gets this skin in this method.
        Dim skin As New FarPoint.Win.Spread.SheetSkin("Altetra", K_COLOR_SPREAD_BACKCOLOR, K_COLOR_SPREAD_CELLBACKCOLOR, K_COLOR_SPREAD_CELLFORECOLOR, K_COLOR_SPREAD_GRIDLINECOLOR, FarPoint.Win.Spread.GridLines.Both, K_COLOR_SPREAD_HEADERBACKCOLOR, K_COLOR_SPREAD_HEADERFORECOLOR, K_COLOR_SPREAD_SELECTIONBACKCOLOR, K_COLOR_SPREAD_SELECTIONFORECOLOR, K_COLOR_SPREAD_MAINROWBACKCOLOR, K_COLOR_SPREAD_MAINROWBACKCOLOR, False, False, True, True, True)
        ' The skin is set only after InitSpread has run. Its colours all come from the
        ' K_COLOR_SPREAD constants, and GridLines.Both draws both horizontal and vertical grid
        ' lines.
        FPS_STOCK_Sheet1.ActiveSkin = skin

        ' Each span makes the row-0 header of this column also cover the next column, so the
        ' paired currency, unit or button column must stay at the index right after it. The
        ' covered column's own header text is not shown.
        FPS_STOCK_Sheet1.ColumnHeader.Cells(0, FPS_COL_REQUISITION_STOCK_PURCHASEUNITPRICE).ColumnSpan = 2
        ' The quantity spans pair each quantity with its UOMBASE column. That is why those four
        ' unit columns carry empty header text.
        FPS_STOCK_Sheet1.ColumnHeader.Cells(0, FPS_COL_REQUISITION_STOCK_STOCKQTY).ColumnSpan = 2
        FPS_STOCK_Sheet1.ColumnHeader.Cells(0, FPS_COL_REQUISITION_STOCK_DISQTY).ColumnSpan = 2
        FPS_STOCK_Sheet1.ColumnHeader.Cells(0, FPS_COL_REQUISITION_STOCK_BOOKEDQTY).ColumnSpan = 2
        FPS_STOCK_Sheet1.ColumnHeader.Cells(0, FPS_COL_REQUISITION_STOCK_ORDERQTY).ColumnSpan = 2
        ' The certification header spans the button column beside it, whose own header is also
        ' empty.
        FPS_STOCK_Sheet1.ColumnHeader.Cells(0, FPS_COL_REQUISITION_STOCK_CERTIFICATION).ColumnSpan = 2

#End Region

#Region "VENDOR"

        ' ReDim without Preserve builds a new empty array, so nothing set for the stock grid
        ' carries over to this one. A bound of 20 gives 21 slots, one for each vendor column
        ' below.
        ReDim col(20)

        ' IDVENDOR
        col(FPS_COL_REQUISITION_VENDOR_IDVENDOR).HeaderText = "IDVENDOR"
        ' The vendor grid's hidden keys set width and visibility but no Locked value. No column in
        ' the vendor section of this method sets Locked.
        col(FPS_COL_REQUISITION_VENDOR_IDVENDOR).Width = FPS_COLWIDTH_ID
        col(FPS_COL_REQUISITION_VENDOR_IDVENDOR).Visible = False
        col(FPS_COL_REQUISITION_VENDOR_IDVENDOR).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        ' This is the hidden vendor key, bound to IDTIERS.
        col(FPS_COL_REQUISITION_VENDOR_IDVENDOR).Champs = "IDTIERS"

        ' IDCOND
        col(FPS_COL_REQUISITION_VENDOR_IDCOND).HeaderText = "IDCOND"
        col(FPS_COL_REQUISITION_VENDOR_IDCOND).Width = FPS_COLWIDTH_ID
        col(FPS_COL_REQUISITION_VENDOR_IDCOND).Visible = False
        col(FPS_COL_REQUISITION_VENDOR_IDCOND).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        ' IDCOND and IDUOM use the same field names as the hidden stock keys. They sit in a
        ' separate array that is handed to the vendor sheet.
        col(FPS_COL_REQUISITION_VENDOR_IDCOND).Champs = "IDCOND"

        ' IDUOM
        col(FPS_COL_REQUISITION_VENDOR_IDUOM).HeaderText = "IDUOM"
        col(FPS_COL_REQUISITION_VENDOR_IDUOM).Width = FPS_COLWIDTH_ID
        col(FPS_COL_REQUISITION_VENDOR_IDUOM).Visible = False
        col(FPS_COL_REQUISITION_VENDOR_IDUOM).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        col(FPS_COL_REQUISITION_VENDOR_IDUOM).Champs = "IDUOM"

        'Code
        col(FPS_COL_REQUISITION_VENDOR_CODE).HeaderText = ressource.GetString("Header_Code")
        ' CODE uses FPS_COLWIDTH_CODE, and the name beside it uses FPS_COLWIDTH_NAME. These two
        ' width constants are used nowhere else in this method.
        col(FPS_COL_REQUISITION_VENDOR_CODE).Width = FPS_COLWIDTH_CODE
        col(FPS_COL_REQUISITION_VENDOR_CODE).Visible = FPS_COL_REQUISITION_VENDOR_CODE_VISIBLE
        col(FPS_COL_REQUISITION_VENDOR_CODE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_VENDOR_CODE).HAlign = Spread.CellHorizontalAlignment.Center
        ' CODE and NOM give the vendor's code and name as two columns. The document grids show the
        ' party through a single FOUR field.
        col(FPS_COL_REQUISITION_VENDOR_CODE).Champs = "CODE"

        'Name
        col(FPS_COL_REQUISITION_VENDOR_NAME).HeaderText = ressource.GetString("Header_Name")
        col(FPS_COL_REQUISITION_VENDOR_NAME).Width = FPS_COLWIDTH_NAME
        col(FPS_COL_REQUISITION_VENDOR_NAME).Visible = FPS_COL_REQUISITION_VENDOR_NAME_VISIBLE
        col(FPS_COL_REQUISITION_VENDOR_NAME).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_VENDOR_NAME).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_VENDOR_NAME).Champs = "NOM"

        'Cond
        col(FPS_COL_REQUISITION_VENDOR_COND).HeaderText = ressource.GetString("Header_Cond")
        col(FPS_COL_REQUISITION_VENDOR_COND).Width = FPS_COLWIDTH_CD
        col(FPS_COL_REQUISITION_VENDOR_COND).Visible = FPS_COL_REQUISITION_VENDOR_COND_VISIBLE
        col(FPS_COL_REQUISITION_VENDOR_COND).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_VENDOR_COND).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_VENDOR_COND).Champs = "COND"

        'UOM
        col(FPS_COL_REQUISITION_VENDOR_UOM).HeaderText = ressource.GetString("Header_UOM")
        col(FPS_COL_REQUISITION_VENDOR_UOM).Width = FPS_COLWIDTH_UOM
        col(FPS_COL_REQUISITION_VENDOR_UOM).Visible = FPS_COL_REQUISITION_VENDOR_UOM_VISIBLE
        col(FPS_COL_REQUISITION_VENDOR_UOM).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_VENDOR_UOM).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_VENDOR_UOM).Champs = "UOM"

        ' MIN QTY
        col(FPS_COL_REQUISITION_VENDOR_MINQTY).HeaderText = ressource.GetString("Header_MinQty")
        col(FPS_COL_REQUISITION_VENDOR_MINQTY).Width = FPS_COLWIDTH_QTY
        col(FPS_COL_REQUISITION_VENDOR_MINQTY).Visible = FPS_COL_REQUISITION_VENDOR_MINQTY_VISIBLE
        col(FPS_COL_REQUISITION_VENDOR_MINQTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        ' Min and max quantities are centred in the vendor grid. In the RFQ, PO, quotation and
        ' customer order grids they are right-aligned.
        col(FPS_COL_REQUISITION_VENDOR_MINQTY).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_VENDOR_MINQTY).Champs = "BORNEMIN"

        ' MAX QTY
        col(FPS_COL_REQUISITION_VENDOR_MAXQTY).HeaderText = ressource.GetString("Header_MaxQty")
        col(FPS_COL_REQUISITION_VENDOR_MAXQTY).Width = FPS_COLWIDTH_QTY
        col(FPS_COL_REQUISITION_VENDOR_MAXQTY).Visible = FPS_COL_REQUISITION_VENDOR_MAXQTY_VISIBLE
        col(FPS_COL_REQUISITION_VENDOR_MAXQTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        col(FPS_COL_REQUISITION_VENDOR_MAXQTY).HAlign = Spread.CellHorizontalAlignment.Center
        ' BORNEMIN and BORNEMAX are the same field names the four document grids bind for their
        ' min and max quantity columns.
        col(FPS_COL_REQUISITION_VENDOR_MAXQTY).Champs = "BORNEMAX"

        ' PRIX achat
        col(FPS_COL_REQUISITION_VENDOR_PURCHASEUNITPRICE).HeaderText = ressource.GetString("Header_PurchasePrice")
        col(FPS_COL_REQUISITION_VENDOR_PURCHASEUNITPRICE).Width = FPS_COLWIDTH_PRICE
        col(FPS_COL_REQUISITION_VENDOR_PURCHASEUNITPRICE).Visible = FPS_COL_REQUISITION_VENDOR_PURCHASEUNITPRICE_VISIBLE
        col(FPS_COL_REQUISITION_VENDOR_PURCHASEUNITPRICE).CellType = PriceCell
        col(FPS_COL_REQUISITION_VENDOR_PURCHASEUNITPRICE).HAlign = Spread.CellHorizontalAlignment.Right
        ' The vendor purchase price binds PRIX, the same field name as the stock grid's purchase
        ' price column.
        col(FPS_COL_REQUISITION_VENDOR_PURCHASEUNITPRICE).Champs = "PRIX"

        'LD achat
        col(FPS_COL_REQUISITION_VENDOR_LEADTIME).HeaderText = ressource.GetString("Header_LeadTime")
        col(FPS_COL_REQUISITION_VENDOR_LEADTIME).Width = FPS_COLWIDTH_LEADTIME
        col(FPS_COL_REQUISITION_VENDOR_LEADTIME).Visible = FPS_COL_REQUISITION_VENDOR_LEADTIME_VISIBLE
        ' Lead time uses a NumberCellType, is centred and reads DELAIS. The four document grids
        ' set their lead time columns the same way.
        col(FPS_COL_REQUISITION_VENDOR_LEADTIME).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        col(FPS_COL_REQUISITION_VENDOR_LEADTIME).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_VENDOR_LEADTIME).Champs = "DELAIS"

        'Price date
        col(FPS_COL_REQUISITION_VENDOR_PRICEDATE).HeaderText = ressource.GetString("Header_PriceDate")
        col(FPS_COL_REQUISITION_VENDOR_PRICEDATE).Width = FPS_COLWIDTH_DATE
        col(FPS_COL_REQUISITION_VENDOR_PRICEDATE).Visible = FPS_COL_REQUISITION_VENDOR_PRICEDATE_VISIBLE
        col(FPS_COL_REQUISITION_VENDOR_PRICEDATE).CellType = DateTimeCell
        col(FPS_COL_REQUISITION_VENDOR_PRICEDATE).HAlign = Spread.CellHorizontalAlignment.Center
        ' The vendor price date comes from DATEPRIX, not from DATERECE as in the stock grid.
        col(FPS_COL_REQUISITION_VENDOR_PRICEDATE).Champs = "DATEPRIX"

        ' REMISE
        col(FPS_COL_REQUISITION_VENDOR_DISCOUNT).HeaderText = ressource.GetString("Header_Discount")
        col(FPS_COL_REQUISITION_VENDOR_DISCOUNT).Width = FPS_COLWIDTH_PERCENT
        col(FPS_COL_REQUISITION_VENDOR_DISCOUNT).Visible = FPS_COL_REQUISITION_VENDOR_DISCOUNT_VISIBLE
        ' PercentCellType shows the REMISE value in percent format. It is the only percent column
        ' in this method.
        col(FPS_COL_REQUISITION_VENDOR_DISCOUNT).CellType = New FarPoint.Win.Spread.CellType.PercentCellType
        col(FPS_COL_REQUISITION_VENDOR_DISCOUNT).HAlign = Spread.CellHorizontalAlignment.Right
        col(FPS_COL_REQUISITION_VENDOR_DISCOUNT).Champs = "REMISE"

        ' PRIX REMISE
        col(FPS_COL_REQUISITION_VENDOR_DISCOUNTED_PRICE).HeaderText = ressource.GetString("Header_DiscountedPrice")
        col(FPS_COL_REQUISITION_VENDOR_DISCOUNTED_PRICE).Width = FPS_COLWIDTH_PRICE
        col(FPS_COL_REQUISITION_VENDOR_DISCOUNTED_PRICE).Visible = FPS_COL_REQUISITION_VENDOR_DISCOUNTED_PRICE_VISIBLE
        col(FPS_COL_REQUISITION_VENDOR_DISCOUNTED_PRICE).CellType = PriceCell
        col(FPS_COL_REQUISITION_VENDOR_DISCOUNTED_PRICE).HAlign = Spread.CellHorizontalAlignment.Right
        ' The discounted price reads PRIXREMISE and uses the shared PriceCell, so it is formatted
        ' like the purchase price before it.
        col(FPS_COL_REQUISITION_VENDOR_DISCOUNTED_PRICE).Champs = "PRIXREMISE"

        ' DEVISE
        col(FPS_COL_REQUISITION_VENDOR_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        col(FPS_COL_REQUISITION_VENDOR_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        ' This currency column has its own visibility flag. The vendor section of this method sets
        ' no header span, so the column keeps its own currency header.
        col(FPS_COL_REQUISITION_VENDOR_CURRENCY).Visible = FPS_COL_REQUISITION_VENDOR_CURRENCY_VISIBLE
        col(FPS_COL_REQUISITION_VENDOR_CURRENCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_VENDOR_CURRENCY).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_VENDOR_CURRENCY).Champs = "DEVISE"

        'MOQ
        col(FPS_COL_REQUISITION_VENDOR_MOQ).HeaderText = ressource.GetString("Header_MOQ")
        col(FPS_COL_REQUISITION_VENDOR_MOQ).Width = FPS_COLWIDTH_QTY
        col(FPS_COL_REQUISITION_VENDOR_MOQ).Visible = FPS_COL_REQUISITION_VENDOR_MOQ_VISIBLE
        col(FPS_COL_REQUISITION_VENDOR_MOQ).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        col(FPS_COL_REQUISITION_VENDOR_MOQ).HAlign = Spread.CellHorizontalAlignment.Center
        ' MOQ is shown as a plain number with FPS_COLWIDTH_QTY. Its flag also drives the MOV and
        ' MLV columns that follow.
        col(FPS_COL_REQUISITION_VENDOR_MOQ).Champs = "MOQ"

        'MOV
        col(FPS_COL_REQUISITION_VENDOR_MOV).HeaderText = ressource.GetString("Header_MOV")
        col(FPS_COL_REQUISITION_VENDOR_MOV).Width = FPS_COLWIDTH_PRICE
        ' MOV and MLV use the MOQ flag, so the three minimum columns show and hide together.
        col(FPS_COL_REQUISITION_VENDOR_MOV).Visible = FPS_COL_REQUISITION_VENDOR_MOQ_VISIBLE
        ' MOV takes PriceCell and the price width, so it is formatted as an amount and not as a
        ' quantity like MOQ.
        col(FPS_COL_REQUISITION_VENDOR_MOV).CellType = PriceCell
        col(FPS_COL_REQUISITION_VENDOR_MOV).HAlign = Spread.CellHorizontalAlignment.Right
        col(FPS_COL_REQUISITION_VENDOR_MOV).Champs = "MOV"

        'MLV
        col(FPS_COL_REQUISITION_VENDOR_MLV).HeaderText = ressource.GetString("Header_MLV")
        col(FPS_COL_REQUISITION_VENDOR_MLV).Width = FPS_COLWIDTH_PRICE
        col(FPS_COL_REQUISITION_VENDOR_MLV).Visible = FPS_COL_REQUISITION_VENDOR_MOQ_VISIBLE
        ' MLV is set up just like MOV: shared PriceCell, right alignment and the MOQ visibility
        ' flag.
        col(FPS_COL_REQUISITION_VENDOR_MLV).CellType = PriceCell
        col(FPS_COL_REQUISITION_VENDOR_MLV).HAlign = Spread.CellHorizontalAlignment.Right
        col(FPS_COL_REQUISITION_VENDOR_MLV).Champs = "MLV"

        'Certification
        col(FPS_COL_REQUISITION_VENDOR_CERTIFICATION).HeaderText = ressource.GetString("Header_Certification")
        col(FPS_COL_REQUISITION_VENDOR_CERTIFICATION).Width = FPS_COLWIDTH_CERTIFICATION
        col(FPS_COL_REQUISITION_VENDOR_CERTIFICATION).Visible = FPS_COL_REQUISITION_VENDOR_CERTIFICATION_VISIBLE
        col(FPS_COL_REQUISITION_VENDOR_CERTIFICATION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ' The vendor certification column has no button column beside it, and it has no Champs.
        col(FPS_COL_REQUISITION_VENDOR_CERTIFICATION).HAlign = Spread.CellHorizontalAlignment.Center

        ' IDLIGNEPRIXCAT
        col(idColIDLignePrixCat).Champs = "IDPRIXCAT"
        ' The index comes from a variable, so it must stay between 0 and 20 and must not collide
        ' with the constant slots. The slot is bound to IDPRIXCAT and hidden, with no header or
        ' width.
        col(idColIDLignePrixCat).Visible = False

        'vendorApproved
        col(m_idVendorApproved).HeaderText = "approved"
        ' The index comes from m_idVendorApproved, so it must also stay between 0 and 20 and must
        ' not reuse another column's slot.
        col(m_idVendorApproved).Width = FPS_COLWIDTH_ID
        col(m_idVendorApproved).Visible = False
        ' The approved column is hidden and numeric. It binds the approved field, so the value is
        ' held in the row without being displayed.
        col(m_idVendorApproved).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        col(m_idVendorApproved).Champs = "approved"


        ' The vendor grid passes ExtendedSelect where the stock grid passes Normal and the other
        ' four pass RowMode. All six pass 18 as the last argument, and only the stock grid passes
        ' -1 as the third argument.
        InitSpread(FPS_VENDOR_Sheet1, col, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18)
        ' This is set after InitSpread, so the sheet keeps single-select and not the
        ' ExtendedSelect mode passed on the line above.
        FPS_VENDOR_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        ' Floating text tips are turned on for all six grids, each right after its own InitSpread
        ' call.
        FPS_VENDOR.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating

#End Region

#Region "RFQ"

        ' A fresh empty array with 17 slots (0 to 16), one per RFQ column below.
        ReDim col(16)

        'IDRFQ
        col(FPS_COL_REQUISITION_RFQ_IDRFQ).HeaderText = "IDRFQ"
        col(FPS_COL_REQUISITION_RFQ_IDRFQ).Width = FPS_COLWIDTH_ID
        col(FPS_COL_REQUISITION_RFQ_IDRFQ).Visible = False
        col(FPS_COL_REQUISITION_RFQ_IDRFQ).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        ' This hidden key is given centred alignment and is locked, like the visible RFQ columns.
        col(FPS_COL_REQUISITION_RFQ_IDRFQ).HAlign = Spread.CellHorizontalAlignment.Center
        ' This is the hidden RFQ key, bound to IDDEVISFOUR.
        col(FPS_COL_REQUISITION_RFQ_IDRFQ).Champs = "IDDEVISFOUR"
        col(FPS_COL_REQUISITION_RFQ_IDRFQ).Locked = True

        'NumDoc
        col(FPS_COL_REQUISITION_RFQ_NUMBER).HeaderText = ressource.GetString("Header_RFQNumber")
        col(FPS_COL_REQUISITION_RFQ_NUMBER).Width = FPS_COLWIDTH_NUMDOC
        col(FPS_COL_REQUISITION_RFQ_NUMBER).Visible = FPS_COL_REQUISITION_RFQ_NUMBER_VISIBLE
        ' The RFQ number reads NUMDOC as text. The PO number column at the end of this grid reads
        ' NUMDOCPO instead.
        col(FPS_COL_REQUISITION_RFQ_NUMBER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_RFQ_NUMBER).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_RFQ_NUMBER).Champs = "NUMDOC"
        col(FPS_COL_REQUISITION_RFQ_NUMBER).Locked = True

        'STATUS
        col(FPS_COL_REQUISITION_RFQ_STATUS).HeaderText = ressource.GetString("Header_Status")
        ' FPS_COLWIDTH_STATUS sizes the status column of the RFQ, PO, quotation and customer order
        ' grids.
        col(FPS_COL_REQUISITION_RFQ_STATUS).Width = FPS_COLWIDTH_STATUS
        col(FPS_COL_REQUISITION_RFQ_STATUS).Visible = FPS_COL_REQUISITION_RFQ_STATUS_VISIBLE
        col(FPS_COL_REQUISITION_RFQ_STATUS).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_RFQ_STATUS).HAlign = Spread.CellHorizontalAlignment.Center
        ' The status comes from STATUT in all four document grids.
        col(FPS_COL_REQUISITION_RFQ_STATUS).Champs = "STATUT"
        col(FPS_COL_REQUISITION_RFQ_STATUS).Locked = True

        ' VENDOR
        col(FPS_COL_REQUISITION_RFQ_VENDOR).HeaderText = ressource.GetString("Header_Vendor")
        col(FPS_COL_REQUISITION_RFQ_VENDOR).Width = FPS_COLWIDTH_THIRD
        col(FPS_COL_REQUISITION_RFQ_VENDOR).Visible = FPS_COL_REQUISITION_RFQ_VENDOR_VISIBLE
        col(FPS_COL_REQUISITION_RFQ_VENDOR).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_RFQ_VENDOR).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_RFQ_VENDOR).Champs = "FOUR"
        col(FPS_COL_REQUISITION_RFQ_VENDOR).Locked = True

        ' PRIX UNITAIRE
        col(FPS_COL_REQUISITION_RFQ_UNITPRICE).HeaderText = ressource.GetString("Header_UnitPrice")
        col(FPS_COL_REQUISITION_RFQ_UNITPRICE).Width = FPS_COLWIDTH_PRICE
        col(FPS_COL_REQUISITION_RFQ_UNITPRICE).Visible = FPS_COL_REQUISITION_RFQ_UNITPRICE_VISIBLE
        ' The RFQ unit price uses the shared PriceCell, so its format follows the other price
        ' columns.
        col(FPS_COL_REQUISITION_RFQ_UNITPRICE).CellType = PriceCell
        col(FPS_COL_REQUISITION_RFQ_UNITPRICE).HAlign = Spread.CellHorizontalAlignment.Right
        ' PRIXUNIT is the unit price field name in both the RFQ and PO grids. The two customer
        ' grids read PRIXUNITV instead.
        col(FPS_COL_REQUISITION_RFQ_UNITPRICE).Champs = "PRIXUNIT"
        col(FPS_COL_REQUISITION_RFQ_UNITPRICE).Locked = True

        'DEVISE
        col(FPS_COL_REQUISITION_RFQ_DEVISE).HeaderText = ressource.GetString("Header_Currency")
        col(FPS_COL_REQUISITION_RFQ_DEVISE).Width = FPS_COLWIDTH_CURRENCY
        ' This currency column has a flag of its own, not the price flag. Its header text is still
        ' set even though the unit price header spans over it.
        col(FPS_COL_REQUISITION_RFQ_DEVISE).Visible = FPS_COL_REQUISITION_RFQ_DEVISE_VISIBLE
        col(FPS_COL_REQUISITION_RFQ_DEVISE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_RFQ_DEVISE).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_RFQ_DEVISE).Champs = "DEVISE"
        col(FPS_COL_REQUISITION_RFQ_DEVISE).Locked = True

        'Priority Level
        col(FPS_COL_REQUISITION_RFQ_PRIORITYLEVEL).HeaderText = ressource.GetString("Header_PriorityLevel")
        col(FPS_COL_REQUISITION_RFQ_PRIORITYLEVEL).Width = FPS_COLWIDTH_PRIORITY
        col(FPS_COL_REQUISITION_RFQ_PRIORITYLEVEL).Visible = FPS_COL_REQUISITION_RFQ_PRIORITYLEVEL_VISIBLE
        col(FPS_COL_REQUISITION_RFQ_PRIORITYLEVEL).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_RFQ_PRIORITYLEVEL).HAlign = Spread.CellHorizontalAlignment.Center
        ' CRITICITE feeds the priority column of the RFQ, PO, quotation and customer order grids,
        ' each sized with FPS_COLWIDTH_PRIORITY.
        col(FPS_COL_REQUISITION_RFQ_PRIORITYLEVEL).Champs = "CRITICITE"
        col(FPS_COL_REQUISITION_RFQ_PRIORITYLEVEL).Locked = True

        ' Request DATE
        col(FPS_COL_REQUISITION_RFQ_DATE).HeaderText = ressource.GetString("Header_Date")
        col(FPS_COL_REQUISITION_RFQ_DATE).Width = FPS_COLWIDTH_DATE
        col(FPS_COL_REQUISITION_RFQ_DATE).Visible = FPS_COL_REQUISITION_RFQ_DATE_VISIBLE
        col(FPS_COL_REQUISITION_RFQ_DATE).CellType = DateTimeCell
        col(FPS_COL_REQUISITION_RFQ_DATE).HAlign = Spread.CellHorizontalAlignment.Center
        ' The request date reads DATEDEVIS, the same field name the quotation grid binds for its
        ' date.
        col(FPS_COL_REQUISITION_RFQ_DATE).Champs = "DATEDEVIS"
        col(FPS_COL_REQUISITION_RFQ_DATE).Locked = True

        'Cond
        col(FPS_COL_REQUISITION_RFQ_COND).HeaderText = ressource.GetString("Header_Cond")
        col(FPS_COL_REQUISITION_RFQ_COND).Width = FPS_COLWIDTH_CD
        col(FPS_COL_REQUISITION_RFQ_COND).Visible = FPS_COL_REQUISITION_RFQ_COND_VISIBLE
        col(FPS_COL_REQUISITION_RFQ_COND).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_RFQ_COND).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_RFQ_COND).Champs = "COND"
        col(FPS_COL_REQUISITION_RFQ_COND).Locked = True

        ' MIN QTY
        col(FPS_COL_REQUISITION_RFQ_MINQTY).HeaderText = ressource.GetString("Header_MinQty")
        col(FPS_COL_REQUISITION_RFQ_MINQTY).Width = FPS_COLWIDTH_QTY
        col(FPS_COL_REQUISITION_RFQ_MINQTY).Visible = FPS_COL_REQUISITION_RFQ_MINQTY_VISIBLE
        col(FPS_COL_REQUISITION_RFQ_MINQTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        col(FPS_COL_REQUISITION_RFQ_MINQTY).HAlign = Spread.CellHorizontalAlignment.Right
        ' The RFQ min and max quantities are right-aligned. The vendor grid centres its min and
        ' max columns.
        col(FPS_COL_REQUISITION_RFQ_MINQTY).Champs = "BORNEMIN"
        col(FPS_COL_REQUISITION_RFQ_MINQTY).Locked = True

        ' MAX QTY
        col(FPS_COL_REQUISITION_RFQ_MAXQTY).HeaderText = ressource.GetString("Header_MaxQty")
        col(FPS_COL_REQUISITION_RFQ_MAXQTY).Width = FPS_COLWIDTH_QTY
        col(FPS_COL_REQUISITION_RFQ_MAXQTY).Visible = FPS_COL_REQUISITION_RFQ_MAXQTY_VISIBLE
        col(FPS_COL_REQUISITION_RFQ_MAXQTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        col(FPS_COL_REQUISITION_RFQ_MAXQTY).HAlign = Spread.CellHorizontalAlignment.Right
        col(FPS_COL_REQUISITION_RFQ_MAXQTY).Champs = "BORNEMAX"
        col(FPS_COL_REQUISITION_RFQ_MAXQTY).Locked = True

        'Qty
        col(FPS_COL_REQUISITION_RFQ_QTY).HeaderText = ressource.GetString("Header_Qty")
        col(FPS_COL_REQUISITION_RFQ_QTY).Width = FPS_COLWIDTH_QTY
        col(FPS_COL_REQUISITION_RFQ_QTY).Visible = FPS_COL_REQUISITION_RFQ_QTY_VISIBLE
        col(FPS_COL_REQUISITION_RFQ_QTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        col(FPS_COL_REQUISITION_RFQ_QTY).HAlign = Spread.CellHorizontalAlignment.Right
        ' The requested quantity reads QTE, the field name shared by the quantity columns of the
        ' four document grids.
        col(FPS_COL_REQUISITION_RFQ_QTY).Champs = "QTE"
        col(FPS_COL_REQUISITION_RFQ_QTY).Locked = True

        'UOM
        col(FPS_COL_REQUISITION_RFQ_UOM).HeaderText = ressource.GetString("Header_UOM")
        col(FPS_COL_REQUISITION_RFQ_UOM).Width = FPS_COLWIDTH_UOM
        col(FPS_COL_REQUISITION_RFQ_UOM).Visible = FPS_COL_REQUISITION_RFQ_UOM_VISIBLE
        col(FPS_COL_REQUISITION_RFQ_UOM).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_RFQ_UOM).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_RFQ_UOM).Champs = "UOM"
        col(FPS_COL_REQUISITION_RFQ_UOM).Locked = True

        'Lead Time
        col(FPS_COL_REQUISITION_RFQ_LEADTIME).HeaderText = ressource.GetString("Header_LeadTime")
        col(FPS_COL_REQUISITION_RFQ_LEADTIME).Width = FPS_COLWIDTH_LEADTIME
        col(FPS_COL_REQUISITION_RFQ_LEADTIME).Visible = FPS_COL_REQUISITION_RFQ_LEADTIME_VISIBLE
        col(FPS_COL_REQUISITION_RFQ_LEADTIME).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        col(FPS_COL_REQUISITION_RFQ_LEADTIME).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_RFQ_LEADTIME).Champs = "DELAIS"
        col(FPS_COL_REQUISITION_RFQ_LEADTIME).Locked = True

        'Certification
        col(FPS_COL_REQUISITION_RFQ_CERTIFICATION).HeaderText = ressource.GetString("Header_Certification")
        col(FPS_COL_REQUISITION_RFQ_CERTIFICATION).Width = FPS_COLWIDTH_CERTIFICATION
        col(FPS_COL_REQUISITION_RFQ_CERTIFICATION).Visible = FPS_COL_REQUISITION_RFQ_CERTIFICATION_VISIBLE
        col(FPS_COL_REQUISITION_RFQ_CERTIFICATION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_RFQ_CERTIFICATION).HAlign = Spread.CellHorizontalAlignment.Center
        ' The certification text column stays locked. Only the button beside it is left open.
        col(FPS_COL_REQUISITION_RFQ_CERTIFICATION).Locked = True

        ' BUTTON
        Dim cellbutton As New FarPoint.Win.Spread.CellType.ButtonCellType
        ' This button object is separate from the stock grid's button, although both show the same
        ' three-dot text.
        cellbutton.Text = "..."
        col(FPS_COL_REQUISITION_RFQ_CERTIFICATION_BUTTON).HeaderText = ""
        col(FPS_COL_REQUISITION_RFQ_CERTIFICATION_BUTTON).Width = FPS_COLWIDTH_BUTTON
        col(FPS_COL_REQUISITION_RFQ_CERTIFICATION_BUTTON).Visible = FPS_COL_REQUISITION_RFQ_CERTIFICATION_VISIBLE
        ' The button cell type is assigned to the slot right after the certification column, which
        ' the header span relies on.
        col(FPS_COL_REQUISITION_RFQ_CERTIFICATION_BUTTON).CellType = cellbutton
        ' This is the only column of the RFQ grid left unlocked; every other column is locked.
        col(FPS_COL_REQUISITION_RFQ_CERTIFICATION_BUTTON).Locked = False

        'PONumber
        col(FPS_COL_REQUISITION_RFQ_PO_NUMBER).HeaderText = ressource.GetString("Header_PONumber")
        col(FPS_COL_REQUISITION_RFQ_PO_NUMBER).Width = FPS_COLWIDTH_NUMDOC
        col(FPS_COL_REQUISITION_RFQ_PO_NUMBER).Visible = FPS_COL_REQUISITION_RFQ_PO_NUMBER_VISIBLE
        col(FPS_COL_REQUISITION_RFQ_PO_NUMBER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_RFQ_PO_NUMBER).HAlign = Spread.CellHorizontalAlignment.Center
        ' This binds NUMDOCPO, while NUMDOC above is bound under the RFQ number header.
        col(FPS_COL_REQUISITION_RFQ_PO_NUMBER).Champs = "NUMDOCPO"
        ' The PO number column is the last slot of the RFQ array, at the highest index the bound
        ' of 16 allows.
        col(FPS_COL_REQUISITION_RFQ_PO_NUMBER).Locked = True

        ' RowMode is passed to InitSpread for the RFQ, PO, quotation and customer order grids. The
        ' stock and vendor grids get other modes.
        InitSpread(FPS_RFQ_Sheet1, col, 0, FarPoint.Win.Spread.OperationMode.RowMode, 18)
        FPS_RFQ.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating

        ' The unit price header is widened over the next column, where the currency column must
        ' stay. The currency header text set above is then not shown.
        FPS_RFQ_Sheet1.ColumnHeader.Cells(0, FPS_COL_REQUISITION_RFQ_UNITPRICE).ColumnSpan = 2
        ' The certification header covers the button slot beside it, as in the stock grid.
        FPS_RFQ_Sheet1.ColumnHeader.Cells(0, FPS_COL_REQUISITION_RFQ_CERTIFICATION).ColumnSpan = 2

#End Region

#Region "PO"

        ' A fresh empty array with 18 slots (0 to 17), one per purchase order column below.
        ReDim col(17)

        'IDIPO
        col(FPS_COL_REQUISITION_PO_IDPO).HeaderText = "IDPO"
        col(FPS_COL_REQUISITION_PO_IDPO).Width = FPS_COLWIDTH_ID
        col(FPS_COL_REQUISITION_PO_IDPO).Visible = False
        col(FPS_COL_REQUISITION_PO_IDPO).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        ' The hidden purchase order key is centred and locked, the same as the RFQ key.
        col(FPS_COL_REQUISITION_PO_IDPO).HAlign = Spread.CellHorizontalAlignment.Center
        ' This is the hidden purchase order key, bound to IDCMDFOUR.
        col(FPS_COL_REQUISITION_PO_IDPO).Champs = "IDCMDFOUR"
        col(FPS_COL_REQUISITION_PO_IDPO).Locked = True

        'NumDoc
        col(FPS_COL_REQUISITION_PO_NUMBER).HeaderText = ressource.GetString("Header_PONumber")
        col(FPS_COL_REQUISITION_PO_NUMBER).Width = FPS_COLWIDTH_NUMDOC
        col(FPS_COL_REQUISITION_PO_NUMBER).Visible = FPS_COL_REQUISITION_PO_NUMBER_VISIBLE
        ' The PO number is a TextCellType bound to NUMDOC, while the stock grid shows its PO
        ' number with a NumberCellType.
        col(FPS_COL_REQUISITION_PO_NUMBER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_PO_NUMBER).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_PO_NUMBER).Champs = "NUMDOC"
        col(FPS_COL_REQUISITION_PO_NUMBER).Locked = True

        'STATUS
        col(FPS_COL_REQUISITION_PO_STATUS).HeaderText = ressource.GetString("Header_Status")
        col(FPS_COL_REQUISITION_PO_STATUS).Width = FPS_COLWIDTH_STATUS
        col(FPS_COL_REQUISITION_PO_STATUS).Visible = FPS_COL_REQUISITION_PO_STATUS_VISIBLE
        col(FPS_COL_REQUISITION_PO_STATUS).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_PO_STATUS).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_PO_STATUS).Champs = "STATUT"
        col(FPS_COL_REQUISITION_PO_STATUS).Locked = True

        'Vendor
        col(FPS_COL_REQUISITION_PO_VENDOR).HeaderText = ressource.GetString("Header_Vendor")
        col(FPS_COL_REQUISITION_PO_VENDOR).Width = FPS_COLWIDTH_THIRD
        col(FPS_COL_REQUISITION_PO_VENDOR).Visible = FPS_COL_REQUISITION_PO_VENDOR_VISIBLE
        col(FPS_COL_REQUISITION_PO_VENDOR).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_PO_VENDOR).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_PO_VENDOR).Champs = "FOUR"
        col(FPS_COL_REQUISITION_PO_VENDOR).Locked = True

        'Unit price
        col(FPS_COL_REQUISITION_PO_UNITPRICE).HeaderText = ressource.GetString("Header_UnitPrice")
        col(FPS_COL_REQUISITION_PO_UNITPRICE).Width = FPS_COLWIDTH_PRICE
        col(FPS_COL_REQUISITION_PO_UNITPRICE).Visible = FPS_COL_REQUISITION_PO_UNITPRICE_VISIBLE
        ' The PO unit price reads PRIXUNIT, shares PriceCell and is right-aligned, matching the
        ' RFQ grid.
        col(FPS_COL_REQUISITION_PO_UNITPRICE).CellType = PriceCell
        col(FPS_COL_REQUISITION_PO_UNITPRICE).HAlign = Spread.CellHorizontalAlignment.Right
        col(FPS_COL_REQUISITION_PO_UNITPRICE).Champs = "PRIXUNIT"
        col(FPS_COL_REQUISITION_PO_UNITPRICE).Locked = True

        ' DEVISE
        col(FPS_COL_REQUISITION_PO_DEVISE).HeaderText = ressource.GetString("Header_Currency")
        col(FPS_COL_REQUISITION_PO_DEVISE).Width = FPS_COLWIDTH_CURRENCY
        col(FPS_COL_REQUISITION_PO_DEVISE).Visible = FPS_COL_REQUISITION_PO_DEVISE_VISIBLE
        col(FPS_COL_REQUISITION_PO_DEVISE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_PO_DEVISE).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_PO_DEVISE).Champs = "DEVISE"
        col(FPS_COL_REQUISITION_PO_DEVISE).Locked = True

        'Priority Level
        col(FPS_COL_REQUISITION_PO_PRIORITYLEVEL).HeaderText = ressource.GetString("Header_PriorityLevel")
        col(FPS_COL_REQUISITION_PO_PRIORITYLEVEL).Width = FPS_COLWIDTH_PRIORITY
        col(FPS_COL_REQUISITION_PO_PRIORITYLEVEL).Visible = FPS_COL_REQUISITION_PO_PRIORITYLEVEL_VISIBLE
        col(FPS_COL_REQUISITION_PO_PRIORITYLEVEL).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_PO_PRIORITYLEVEL).HAlign = Spread.CellHorizontalAlignment.Center
        ' The priority column reads CRITICITE, as in the RFQ grid.
        col(FPS_COL_REQUISITION_PO_PRIORITYLEVEL).Champs = "CRITICITE"
        col(FPS_COL_REQUISITION_PO_PRIORITYLEVEL).Locked = True

        'Date
        col(FPS_COL_REQUISITION_PO_DATE).HeaderText = ressource.GetString("Header_Date")
        col(FPS_COL_REQUISITION_PO_DATE).Width = FPS_COLWIDTH_DATE
        col(FPS_COL_REQUISITION_PO_DATE).Visible = FPS_COL_REQUISITION_PO_DATE_VISIBLE
        col(FPS_COL_REQUISITION_PO_DATE).CellType = DateTimeCell
        col(FPS_COL_REQUISITION_PO_DATE).HAlign = Spread.CellHorizontalAlignment.Center
        ' The order date reads DATECMD, the same field name as the customer order grid's date.
        col(FPS_COL_REQUISITION_PO_DATE).Champs = "DATECMD"
        col(FPS_COL_REQUISITION_PO_DATE).Locked = True

        'Cond
        col(FPS_COL_REQUISITION_PO_COND).HeaderText = ressource.GetString("Header_Cond")
        col(FPS_COL_REQUISITION_PO_COND).Width = FPS_COLWIDTH_CD
        col(FPS_COL_REQUISITION_PO_COND).Visible = FPS_COL_REQUISITION_PO_COND_VISIBLE
        col(FPS_COL_REQUISITION_PO_COND).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_PO_COND).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_PO_COND).Champs = "COND"
        col(FPS_COL_REQUISITION_PO_COND).Locked = True

        ' MIN QTY
        col(FPS_COL_REQUISITION_PO_MINQTY).HeaderText = ressource.GetString("Header_MinQty")
        col(FPS_COL_REQUISITION_PO_MINQTY).Width = FPS_COLWIDTH_QTY
        col(FPS_COL_REQUISITION_PO_MINQTY).Visible = FPS_COL_REQUISITION_PO_MINQTY_VISIBLE
        col(FPS_COL_REQUISITION_PO_MINQTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        col(FPS_COL_REQUISITION_PO_MINQTY).HAlign = Spread.CellHorizontalAlignment.Right
        col(FPS_COL_REQUISITION_PO_MINQTY).Champs = "BORNEMIN"
        col(FPS_COL_REQUISITION_PO_MINQTY).Locked = True

        ' MAX QTY
        col(FPS_COL_REQUISITION_PO_MAXQTY).HeaderText = ressource.GetString("Header_MaxQty")
        col(FPS_COL_REQUISITION_PO_MAXQTY).Width = FPS_COLWIDTH_QTY
        col(FPS_COL_REQUISITION_PO_MAXQTY).Visible = FPS_COL_REQUISITION_PO_MAXQTY_VISIBLE
        col(FPS_COL_REQUISITION_PO_MAXQTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        col(FPS_COL_REQUISITION_PO_MAXQTY).HAlign = Spread.CellHorizontalAlignment.Right
        col(FPS_COL_REQUISITION_PO_MAXQTY).Champs = "BORNEMAX"
        col(FPS_COL_REQUISITION_PO_MAXQTY).Locked = True

        'Qty
        col(FPS_COL_REQUISITION_PO_QTY).HeaderText = ressource.GetString("Header_Qty")
        col(FPS_COL_REQUISITION_PO_QTY).Width = FPS_COLWIDTH_QTY
        col(FPS_COL_REQUISITION_PO_QTY).Visible = FPS_COL_REQUISITION_PO_QTY_VISIBLE
        col(FPS_COL_REQUISITION_PO_QTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        col(FPS_COL_REQUISITION_PO_QTY).HAlign = Spread.CellHorizontalAlignment.Right
        col(FPS_COL_REQUISITION_PO_QTY).Champs = "QTE"
        col(FPS_COL_REQUISITION_PO_QTY).Locked = True

        'UOM
        col(FPS_COL_REQUISITION_PO_UOM).HeaderText = ressource.GetString("Header_UOM")
        col(FPS_COL_REQUISITION_PO_UOM).Width = FPS_COLWIDTH_UOM
        col(FPS_COL_REQUISITION_PO_UOM).Visible = FPS_COL_REQUISITION_PO_UOM_VISIBLE
        col(FPS_COL_REQUISITION_PO_UOM).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_PO_UOM).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_PO_UOM).Champs = "UOM"
        col(FPS_COL_REQUISITION_PO_UOM).Locked = True

        'Lead Time
        col(FPS_COL_REQUISITION_PO_LEADTIME).HeaderText = ressource.GetString("Header_LeadTime")
        col(FPS_COL_REQUISITION_PO_LEADTIME).Width = FPS_COLWIDTH_LEADTIME
        col(FPS_COL_REQUISITION_PO_LEADTIME).Visible = FPS_COL_REQUISITION_PO_LEADTIME_VISIBLE
        col(FPS_COL_REQUISITION_PO_LEADTIME).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        col(FPS_COL_REQUISITION_PO_LEADTIME).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_PO_LEADTIME).Champs = "DELAIS"
        col(FPS_COL_REQUISITION_PO_LEADTIME).Locked = True

        'Certification
        col(FPS_COL_REQUISITION_PO_CERTIFICATION).HeaderText = ressource.GetString("Header_Certification")
        col(FPS_COL_REQUISITION_PO_CERTIFICATION).Width = FPS_COLWIDTH_CERTIFICATION
        col(FPS_COL_REQUISITION_PO_CERTIFICATION).Visible = FPS_COL_REQUISITION_PO_CERTIFICATION_VISIBLE
        col(FPS_COL_REQUISITION_PO_CERTIFICATION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_PO_CERTIFICATION).HAlign = Spread.CellHorizontalAlignment.Center
        ' The certification column is locked. Its button partner is the one unlocked slot in this
        ' grid.
        col(FPS_COL_REQUISITION_PO_CERTIFICATION).Locked = True

        ' BUTTON
        Dim cellbutton1 As New FarPoint.Win.Spread.CellType.ButtonCellType
        ' The PO grid gets its own ButtonCellType instance with the three-dot text.
        cellbutton1.Text = "..."
        col(FPS_COL_REQUISITION_PO_CERTIFICATION_BUTTON).HeaderText = ""
        col(FPS_COL_REQUISITION_PO_CERTIFICATION_BUTTON).Width = FPS_COLWIDTH_BUTTON
        col(FPS_COL_REQUISITION_PO_CERTIFICATION_BUTTON).Visible = FPS_COL_REQUISITION_PO_CERTIFICATION_VISIBLE
        ' This button cell type is placed right after the certification column so the header span
        ' covers it.
        col(FPS_COL_REQUISITION_PO_CERTIFICATION_BUTTON).CellType = cellbutton1
        ' This is the only column of the purchase order grid left unlocked.
        col(FPS_COL_REQUISITION_PO_CERTIFICATION_BUTTON).Locked = False

        'Stockage receptionnaire
        col(FPS_COL_REQUISITION_PO_STORERECE).HeaderText = ressource.GetString("Header_ReceivingStore")
        col(FPS_COL_REQUISITION_PO_STORERECE).Width = FPS_COLWIDTH_THIRD
        col(FPS_COL_REQUISITION_PO_STORERECE).Visible = FPS_COL_REQUISITION_PO_STORERECE_VISIBLE
        ' No CellType is assigned to the receiving store column, while every other visible PO
        ' column sets one.
        col(FPS_COL_REQUISITION_PO_STORERECE).HAlign = Spread.CellHorizontalAlignment.Center
        ' The receiving store comes from DEPOTRECEPTION and uses the same FPS_COLWIDTH_THIRD width
        ' as the vendor column.
        col(FPS_COL_REQUISITION_PO_STORERECE).Champs = "DEPOTRECEPTION"
        col(FPS_COL_REQUISITION_PO_STORERECE).Locked = True

        'tiers dest
        col(FPS_COL_REQUISITION_PO_TIERSDEST).HeaderText = ressource.GetString("Header_EndUser")
        col(FPS_COL_REQUISITION_PO_TIERSDEST).Width = FPS_COLWIDTH_THIRD
        col(FPS_COL_REQUISITION_PO_TIERSDEST).Visible = FPS_COL_REQUISITION_PO_TIERSDEST_VISIBLE
        col(FPS_COL_REQUISITION_PO_TIERSDEST).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_PO_TIERSDEST).HAlign = Spread.CellHorizontalAlignment.Center
        ' The end-user column reads the DESTINATION field.
        col(FPS_COL_REQUISITION_PO_TIERSDEST).Champs = "DESTINATION"
        col(FPS_COL_REQUISITION_PO_TIERSDEST).Locked = True

        ' The PO sheet gets RowMode from InitSpread and no further selection settings in this
        ' method.
        InitSpread(FPS_PO_Sheet1, col, 0, FarPoint.Win.Spread.OperationMode.RowMode, 18)
        FPS_PO.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating

        ' As in the RFQ grid, the unit price header covers the currency column at the next index.
        FPS_PO_Sheet1.ColumnHeader.Cells(0, FPS_COL_REQUISITION_PO_UNITPRICE).ColumnSpan = 2
        ' The certification header spans its button column here as in the other grids.
        FPS_PO_Sheet1.ColumnHeader.Cells(0, FPS_COL_REQUISITION_PO_CERTIFICATION).ColumnSpan = 2


#End Region

#Region "CUSTOMER QUOTATION"

        ' A fresh empty array with 17 slots (0 to 16), one per quotation column below.
        ReDim col(16)

        'IDQUOT
        col(FPS_COL_REQUISITION_QUOT_IDQUOT).HeaderText = "IDQUOT"
        col(FPS_COL_REQUISITION_QUOT_IDQUOT).Width = FPS_COLWIDTH_ID
        col(FPS_COL_REQUISITION_QUOT_IDQUOT).Visible = False
        col(FPS_COL_REQUISITION_QUOT_IDQUOT).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        ' The hidden quotation key is centred and locked like the hidden keys of the RFQ and PO
        ' grids.
        col(FPS_COL_REQUISITION_QUOT_IDQUOT).HAlign = Spread.CellHorizontalAlignment.Center
        ' This is the hidden quotation key, bound to IDDEVISCLIENT.
        col(FPS_COL_REQUISITION_QUOT_IDQUOT).Champs = "IDDEVISCLIENT"
        col(FPS_COL_REQUISITION_QUOT_IDQUOT).Locked = True

        'NumDoc
        col(FPS_COL_REQUISITION_QUOT_NUMBER).HeaderText = ressource.GetString("Header_QuotationNumber")
        col(FPS_COL_REQUISITION_QUOT_NUMBER).Width = FPS_COLWIDTH_NUMDOC
        col(FPS_COL_REQUISITION_QUOT_NUMBER).Visible = FPS_COL_REQUISITION_QUOT_NUMBER_VISIBLE
        ' The quotation number reads NUMDOC as text.
        col(FPS_COL_REQUISITION_QUOT_NUMBER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_QUOT_NUMBER).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_QUOT_NUMBER).Champs = "NUMDOC"
        col(FPS_COL_REQUISITION_QUOT_NUMBER).Locked = True

        'Status
        col(FPS_COL_REQUISITION_QUOT_STATUS).HeaderText = ressource.GetString("Header_Status")
        col(FPS_COL_REQUISITION_QUOT_STATUS).Width = FPS_COLWIDTH_STATUS
        col(FPS_COL_REQUISITION_QUOT_STATUS).Visible = FPS_COL_REQUISITION_QUOT_STATUS_VISIBLE
        col(FPS_COL_REQUISITION_QUOT_STATUS).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_QUOT_STATUS).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_QUOT_STATUS).Champs = "STATUT"
        col(FPS_COL_REQUISITION_QUOT_STATUS).Locked = True

        'Customer
        col(FPS_COL_REQUISITION_QUOT_VENDOR).HeaderText = ressource.GetString("Header_Customer")
        col(FPS_COL_REQUISITION_QUOT_VENDOR).Width = FPS_COLWIDTH_THIRD
        col(FPS_COL_REQUISITION_QUOT_VENDOR).Visible = FPS_COL_REQUISITION_QUOT_VENDOR_VISIBLE
        col(FPS_COL_REQUISITION_QUOT_VENDOR).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ' The customer column reads the FOUR field, the same field name the vendor columns use in
        ' the purchase grids.
        col(FPS_COL_REQUISITION_QUOT_VENDOR).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_QUOT_VENDOR).Champs = "FOUR"
        col(FPS_COL_REQUISITION_QUOT_VENDOR).Locked = True

        'Unit price sale
        col(FPS_COL_REQUISITION_QUOT_SALEUNITPRICE).HeaderText = ressource.GetString("Header_SalePrice")
        col(FPS_COL_REQUISITION_QUOT_SALEUNITPRICE).Width = FPS_COLWIDTH_PRICE
        col(FPS_COL_REQUISITION_QUOT_SALEUNITPRICE).Visible = FPS_COL_REQUISITION_QUOT_SALEUNITPRICE_VISIBLE
        ' The sale price shares PriceCell with the purchase prices, so it is shown in the same
        ' format.
        col(FPS_COL_REQUISITION_QUOT_SALEUNITPRICE).CellType = PriceCell
        col(FPS_COL_REQUISITION_QUOT_SALEUNITPRICE).HAlign = Spread.CellHorizontalAlignment.Right
        ' The sale price reads PRIXUNITV, the same field name as the customer order grid's sale
        ' price.
        col(FPS_COL_REQUISITION_QUOT_SALEUNITPRICE).Champs = "PRIXUNITV"
        col(FPS_COL_REQUISITION_QUOT_SALEUNITPRICE).Locked = True

        ' DEVISE
        col(FPS_COL_REQUISITION_QUOT_DEVISE).HeaderText = ""
        ' The header is left empty because the sale price header spans over this column.
        col(FPS_COL_REQUISITION_QUOT_DEVISE).Width = FPS_COLWIDTH_CURRENCY
        ' The currency column has its own flag. Its empty header relies on the sale price span.
        col(FPS_COL_REQUISITION_QUOT_DEVISE).Visible = FPS_COL_REQUISITION_QUOT_DEVISE_VISIBLE
        col(FPS_COL_REQUISITION_QUOT_DEVISE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_QUOT_DEVISE).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_QUOT_DEVISE).Champs = "DEVISE"
        col(FPS_COL_REQUISITION_QUOT_DEVISE).Locked = True

        'Priority Level
        col(FPS_COL_REQUISITION_QUOT_PRIORITYLEVEL).HeaderText = ressource.GetString("Header_PriorityLevel")
        col(FPS_COL_REQUISITION_QUOT_PRIORITYLEVEL).Width = FPS_COLWIDTH_PRIORITY
        col(FPS_COL_REQUISITION_QUOT_PRIORITYLEVEL).Visible = FPS_COL_REQUISITION_QUOT_PRIORITYLEVEL_VISIBLE
        col(FPS_COL_REQUISITION_QUOT_PRIORITYLEVEL).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_QUOT_PRIORITYLEVEL).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_QUOT_PRIORITYLEVEL).Champs = "CRITICITE"
        col(FPS_COL_REQUISITION_QUOT_PRIORITYLEVEL).Locked = True

        'Date
        col(FPS_COL_REQUISITION_QUOT_DATE).HeaderText = ressource.GetString("Header_Date")
        col(FPS_COL_REQUISITION_QUOT_DATE).Width = FPS_COLWIDTH_DATE
        col(FPS_COL_REQUISITION_QUOT_DATE).Visible = FPS_COL_REQUISITION_QUOT_DATE_VISIBLE
        col(FPS_COL_REQUISITION_QUOT_DATE).CellType = DateTimeCell
        col(FPS_COL_REQUISITION_QUOT_DATE).HAlign = Spread.CellHorizontalAlignment.Center
        ' The quotation date reads DATEDEVIS, the same field name as the RFQ date.
        col(FPS_COL_REQUISITION_QUOT_DATE).Champs = "DATEDEVIS"
        col(FPS_COL_REQUISITION_QUOT_DATE).Locked = True

        'Cond
        col(FPS_COL_REQUISITION_QUOT_COND).HeaderText = ressource.GetString("Header_Cond")
        col(FPS_COL_REQUISITION_QUOT_COND).Width = FPS_COLWIDTH_CD
        col(FPS_COL_REQUISITION_QUOT_COND).Visible = FPS_COL_REQUISITION_QUOT_COND_VISIBLE
        col(FPS_COL_REQUISITION_QUOT_COND).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_QUOT_COND).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_QUOT_COND).Champs = "COND"
        col(FPS_COL_REQUISITION_QUOT_COND).Locked = True

        ' MIN QTY
        col(FPS_COL_REQUISITION_QUOT_MINQTY).HeaderText = ressource.GetString("Header_MinQty")
        col(FPS_COL_REQUISITION_QUOT_MINQTY).Width = FPS_COLWIDTH_QTY
        col(FPS_COL_REQUISITION_QUOT_MINQTY).Visible = FPS_COL_REQUISITION_QUOT_MINQTY_VISIBLE
        col(FPS_COL_REQUISITION_QUOT_MINQTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        col(FPS_COL_REQUISITION_QUOT_MINQTY).HAlign = Spread.CellHorizontalAlignment.Right
        col(FPS_COL_REQUISITION_QUOT_MINQTY).Champs = "BORNEMIN"
        col(FPS_COL_REQUISITION_QUOT_MINQTY).Locked = True

        ' MAX QTY
        col(FPS_COL_REQUISITION_QUOT_MAXQTY).HeaderText = ressource.GetString("Header_MaxQty")
        col(FPS_COL_REQUISITION_QUOT_MAXQTY).Width = FPS_COLWIDTH_QTY
        col(FPS_COL_REQUISITION_QUOT_MAXQTY).Visible = FPS_COL_REQUISITION_QUOT_MAXQTY_VISIBLE
        col(FPS_COL_REQUISITION_QUOT_MAXQTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        col(FPS_COL_REQUISITION_QUOT_MAXQTY).HAlign = Spread.CellHorizontalAlignment.Right
        col(FPS_COL_REQUISITION_QUOT_MAXQTY).Champs = "BORNEMAX"
        col(FPS_COL_REQUISITION_QUOT_MAXQTY).Locked = True

        'Qty
        col(FPS_COL_REQUISITION_QUOT_QTY).HeaderText = ressource.GetString("Header_Qty")
        col(FPS_COL_REQUISITION_QUOT_QTY).Width = FPS_COLWIDTH_QTY
        col(FPS_COL_REQUISITION_QUOT_QTY).Visible = FPS_COL_REQUISITION_QUOT_QTY_VISIBLE
        col(FPS_COL_REQUISITION_QUOT_QTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        col(FPS_COL_REQUISITION_QUOT_QTY).HAlign = Spread.CellHorizontalAlignment.Right
        col(FPS_COL_REQUISITION_QUOT_QTY).Champs = "QTE"
        col(FPS_COL_REQUISITION_QUOT_QTY).Locked = True

        'UOM
        col(FPS_COL_REQUISITION_QUOT_UOM).HeaderText = ressource.GetString("Header_UOM")
        col(FPS_COL_REQUISITION_QUOT_UOM).Width = FPS_COLWIDTH_UOM
        col(FPS_COL_REQUISITION_QUOT_UOM).Visible = FPS_COL_REQUISITION_QUOT_UOM_VISIBLE
        col(FPS_COL_REQUISITION_QUOT_UOM).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_QUOT_UOM).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_QUOT_UOM).Champs = "UOM"
        col(FPS_COL_REQUISITION_QUOT_UOM).Locked = True

        'Number order customer
        col(FPS_COL_REQUISITION_QUOT_ORDER_NUMBER).HeaderText = ressource.GetString("Header_OrderNumber")
        col(FPS_COL_REQUISITION_QUOT_ORDER_NUMBER).Width = FPS_COLWIDTH_NUMDOC
        col(FPS_COL_REQUISITION_QUOT_ORDER_NUMBER).Visible = FPS_COL_REQUISITION_QUOT_ORDER_NUMBER_VISIBLE
        col(FPS_COL_REQUISITION_QUOT_ORDER_NUMBER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_QUOT_ORDER_NUMBER).HAlign = Spread.CellHorizontalAlignment.Center
        ' The order number comes from CMDCLIENT.
        col(FPS_COL_REQUISITION_QUOT_ORDER_NUMBER).Champs = "CMDCLIENT"
        ' The order number column is locked like the others and sits between the UOM and lead time
        ' columns by its constant index.
        col(FPS_COL_REQUISITION_QUOT_ORDER_NUMBER).Locked = True

        'Lead Time
        col(FPS_COL_REQUISITION_QUOT_LEADTIME).HeaderText = ressource.GetString("Header_LeadTime")
        col(FPS_COL_REQUISITION_QUOT_LEADTIME).Width = FPS_COLWIDTH_LEADTIME
        col(FPS_COL_REQUISITION_QUOT_LEADTIME).Visible = FPS_COL_REQUISITION_QUOT_LEADTIME_VISIBLE
        col(FPS_COL_REQUISITION_QUOT_LEADTIME).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        col(FPS_COL_REQUISITION_QUOT_LEADTIME).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_QUOT_LEADTIME).Champs = "DELAIS"
        col(FPS_COL_REQUISITION_QUOT_LEADTIME).Locked = True

        'Certification
        col(FPS_COL_REQUISITION_QUOT_CERTIFICATION).HeaderText = ressource.GetString("Header_Certification")
        col(FPS_COL_REQUISITION_QUOT_CERTIFICATION).Width = FPS_COLWIDTH_CERTIFICATION
        col(FPS_COL_REQUISITION_QUOT_CERTIFICATION).Visible = FPS_COL_REQUISITION_QUOT_CERTIFICATION_VISIBLE
        col(FPS_COL_REQUISITION_QUOT_CERTIFICATION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_QUOT_CERTIFICATION).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_QUOT_CERTIFICATION).Locked = True

        ' BUTTON
        Dim cellbutton4 As New FarPoint.Win.Spread.CellType.ButtonCellType
        ' The quotation grid builds its own ButtonCellType with the three-dot text.
        cellbutton4.Text = "..."
        col(FPS_COL_REQUISITION_QUOT_CERTIFICATION_BUTTON).HeaderText = ""
        col(FPS_COL_REQUISITION_QUOT_CERTIFICATION_BUTTON).Width = FPS_COLWIDTH_BUTTON
        col(FPS_COL_REQUISITION_QUOT_CERTIFICATION_BUTTON).Visible = FPS_COL_REQUISITION_QUOT_CERTIFICATION_VISIBLE
        ' The button cell type goes into the slot after the certification column, which the span
        ' below covers.
        col(FPS_COL_REQUISITION_QUOT_CERTIFICATION_BUTTON).CellType = cellbutton4
        ' This is the only column of the quotation grid left unlocked.
        col(FPS_COL_REQUISITION_QUOT_CERTIFICATION_BUTTON).Locked = False

        ' The quotation sheet receives RowMode, like the RFQ and PO sheets.
        InitSpread(FPS_QUOTATION_Sheet1, col, 0, FarPoint.Win.Spread.OperationMode.RowMode, 18)
        FPS_QUOTATION.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating

        ' The sale price header covers the currency slot at the next index, whose own header is
        ' empty.
        FPS_QUOTATION_Sheet1.ColumnHeader.Cells(0, FPS_COL_REQUISITION_QUOT_SALEUNITPRICE).ColumnSpan = 2
        ' The certification header spans the button column beside it.
        FPS_QUOTATION_Sheet1.ColumnHeader.Cells(0, FPS_COL_REQUISITION_QUOT_CERTIFICATION).ColumnSpan = 2

#End Region

#Region "CUSTOMER ORDER"

        ' A fresh empty array with 16 slots (0 to 15), one per customer order column below.
        ReDim col(15)

        'IDCMD
        col(FPS_COL_REQUISITION_REQ_IDREQ).HeaderText = "IDREQ"
        ' The hidden key of this grid uses FPS_COLWIDTH_ID and is hidden like the keys of the
        ' other grids.
        col(FPS_COL_REQUISITION_REQ_IDREQ).Width = FPS_COLWIDTH_ID
        col(FPS_COL_REQUISITION_REQ_IDREQ).Visible = False
        col(FPS_COL_REQUISITION_REQ_IDREQ).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        col(FPS_COL_REQUISITION_REQ_IDREQ).HAlign = Spread.CellHorizontalAlignment.Center
        ' The hidden key of this grid binds IDCMDCLIENT, under the REQ constant names.
        col(FPS_COL_REQUISITION_REQ_IDREQ).Champs = "IDCMDCLIENT"
        col(FPS_COL_REQUISITION_REQ_IDREQ).Locked = True

        'NumberREQ
        col(FPS_COL_REQUISITION_REQ_NUMBER).HeaderText = ressource.GetString("Header_RequisitionNumber")
        col(FPS_COL_REQUISITION_REQ_NUMBER).Width = FPS_COLWIDTH_NUMDOC
        col(FPS_COL_REQUISITION_REQ_NUMBER).Visible = FPS_COL_REQUISITION_REQ_NUMBER_VISIBLE
        ' The number column reads NUMDOC as text under the Header_RequisitionNumber key.
        col(FPS_COL_REQUISITION_REQ_NUMBER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_REQ_NUMBER).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_REQ_NUMBER).Champs = "NUMDOC"
        col(FPS_COL_REQUISITION_REQ_NUMBER).Locked = True

        'Status
        col(FPS_COL_REQUISITION_REQ_STATUS).HeaderText = ressource.GetString("Header_Status")
        col(FPS_COL_REQUISITION_REQ_STATUS).Width = FPS_COLWIDTH_STATUS
        col(FPS_COL_REQUISITION_REQ_STATUS).Visible = FPS_COL_REQUISITION_REQ_STATUS_VISIBLE
        col(FPS_COL_REQUISITION_REQ_STATUS).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_REQ_STATUS).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_REQ_STATUS).Champs = "STATUT"
        col(FPS_COL_REQUISITION_REQ_STATUS).Locked = True

        ' CUSTOMER
        col(FPS_COL_REQUISITION_REQ_VENDOR).HeaderText = ressource.GetString("Header_Customer")
        col(FPS_COL_REQUISITION_REQ_VENDOR).Width = FPS_COLWIDTH_THIRD
        col(FPS_COL_REQUISITION_REQ_VENDOR).Visible = FPS_COL_REQUISITION_REQ_VENDOR_VISIBLE
        col(FPS_COL_REQUISITION_REQ_VENDOR).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_REQ_VENDOR).HAlign = Spread.CellHorizontalAlignment.Center
        ' The customer column here also reads the FOUR field.
        col(FPS_COL_REQUISITION_REQ_VENDOR).Champs = "FOUR"
        col(FPS_COL_REQUISITION_REQ_VENDOR).Locked = True

        'Unit price sale
        col(FPS_COL_REQUISITION_REQ_SALEUNITPRICE).HeaderText = ressource.GetString("Header_SalePrice")
        col(FPS_COL_REQUISITION_REQ_SALEUNITPRICE).Width = FPS_COLWIDTH_PRICE
        col(FPS_COL_REQUISITION_REQ_SALEUNITPRICE).Visible = FPS_COL_REQUISITION_REQ_SALEUNITPRICE_VISIBLE
        col(FPS_COL_REQUISITION_REQ_SALEUNITPRICE).CellType = PriceCell
        col(FPS_COL_REQUISITION_REQ_SALEUNITPRICE).HAlign = Spread.CellHorizontalAlignment.Right
        ' The sale price reads PRIXUNITV and shares PriceCell, the same as the quotation grid.
        col(FPS_COL_REQUISITION_REQ_SALEUNITPRICE).Champs = "PRIXUNITV"
        col(FPS_COL_REQUISITION_REQ_SALEUNITPRICE).Locked = True

        ' DEVISE
        col(FPS_COL_REQUISITION_REQ_DEVISE).HeaderText = ressource.GetString("Header_Currency")
        ' This currency header has text, while the quotation grid leaves its currency header
        ' empty. Both are covered by the sale price span.
        col(FPS_COL_REQUISITION_REQ_DEVISE).Width = FPS_COLWIDTH_CURRENCY
        col(FPS_COL_REQUISITION_REQ_DEVISE).Visible = FPS_COL_REQUISITION_REQ_DEVISE_VISIBLE
        col(FPS_COL_REQUISITION_REQ_DEVISE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_REQ_DEVISE).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_REQ_DEVISE).Champs = "DEVISE"
        col(FPS_COL_REQUISITION_REQ_DEVISE).Locked = True

        'Priority Level
        col(FPS_COL_REQUISITION_REQ_PRIORITYLEVEL).HeaderText = ressource.GetString("Header_PriorityLevel")
        col(FPS_COL_REQUISITION_REQ_PRIORITYLEVEL).Width = FPS_COLWIDTH_PRIORITY
        col(FPS_COL_REQUISITION_REQ_PRIORITYLEVEL).Visible = FPS_COL_REQUISITION_REQ_PRIORITYLEVEL_VISIBLE
        col(FPS_COL_REQUISITION_REQ_PRIORITYLEVEL).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_REQ_PRIORITYLEVEL).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_REQ_PRIORITYLEVEL).Champs = "CRITICITE"
        col(FPS_COL_REQUISITION_REQ_PRIORITYLEVEL).Locked = True

        'Date
        col(FPS_COL_REQUISITION_REQ_DATE).HeaderText = ressource.GetString("Header_Date")
        col(FPS_COL_REQUISITION_REQ_DATE).Width = FPS_COLWIDTH_DATE
        col(FPS_COL_REQUISITION_REQ_DATE).Visible = FPS_COL_REQUISITION_REQ_DATE_VISIBLE
        col(FPS_COL_REQUISITION_REQ_DATE).CellType = DateTimeCell
        col(FPS_COL_REQUISITION_REQ_DATE).HAlign = Spread.CellHorizontalAlignment.Center
        ' The date reads DATECMD, the same field name as the PO grid's date.
        col(FPS_COL_REQUISITION_REQ_DATE).Champs = "DATECMD"
        col(FPS_COL_REQUISITION_REQ_DATE).Locked = True

        'Cond
        col(FPS_COL_REQUISITION_REQ_COND).HeaderText = ressource.GetString("Header_Cond")
        col(FPS_COL_REQUISITION_REQ_COND).Width = FPS_COLWIDTH_CD
        col(FPS_COL_REQUISITION_REQ_COND).Visible = FPS_COL_REQUISITION_REQ_COND_VISIBLE
        col(FPS_COL_REQUISITION_REQ_COND).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_REQ_COND).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_REQ_COND).Champs = "COND"
        col(FPS_COL_REQUISITION_REQ_COND).Locked = True

        ' MIN QTY
        col(FPS_COL_REQUISITION_REQ_MINQTY).HeaderText = ressource.GetString("Header_MinQty")
        col(FPS_COL_REQUISITION_REQ_MINQTY).Width = FPS_COLWIDTH_QTY
        col(FPS_COL_REQUISITION_REQ_MINQTY).Visible = FPS_COL_REQUISITION_REQ_MINQTY_VISIBLE
        col(FPS_COL_REQUISITION_REQ_MINQTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        col(FPS_COL_REQUISITION_REQ_MINQTY).HAlign = Spread.CellHorizontalAlignment.Right
        col(FPS_COL_REQUISITION_REQ_MINQTY).Champs = "BORNEMIN"
        col(FPS_COL_REQUISITION_REQ_MINQTY).Locked = True

        ' MAX QTY
        col(FPS_COL_REQUISITION_REQ_MAXQTY).HeaderText = ressource.GetString("Header_MaxQty")
        col(FPS_COL_REQUISITION_REQ_MAXQTY).Width = FPS_COLWIDTH_QTY
        col(FPS_COL_REQUISITION_REQ_MAXQTY).Visible = FPS_COL_REQUISITION_REQ_MAXQTY_VISIBLE
        col(FPS_COL_REQUISITION_REQ_MAXQTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        col(FPS_COL_REQUISITION_REQ_MAXQTY).HAlign = Spread.CellHorizontalAlignment.Right
        col(FPS_COL_REQUISITION_REQ_MAXQTY).Champs = "BORNEMAX"
        col(FPS_COL_REQUISITION_REQ_MAXQTY).Locked = True

        'Qty
        col(FPS_COL_REQUISITION_REQ_QTY).HeaderText = ressource.GetString("Header_Qty")
        col(FPS_COL_REQUISITION_REQ_QTY).Width = FPS_COLWIDTH_QTY
        col(FPS_COL_REQUISITION_REQ_QTY).Visible = FPS_COL_REQUISITION_REQ_QTY_VISIBLE
        col(FPS_COL_REQUISITION_REQ_QTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        col(FPS_COL_REQUISITION_REQ_QTY).HAlign = Spread.CellHorizontalAlignment.Right
        col(FPS_COL_REQUISITION_REQ_QTY).Champs = "QTE"
        col(FPS_COL_REQUISITION_REQ_QTY).Locked = True

        'UOM
        col(FPS_COL_REQUISITION_REQ_UOM).HeaderText = ressource.GetString("Header_UOM")
        col(FPS_COL_REQUISITION_REQ_UOM).Width = FPS_COLWIDTH_UOM
        col(FPS_COL_REQUISITION_REQ_UOM).Visible = FPS_COL_REQUISITION_REQ_UOM_VISIBLE
        col(FPS_COL_REQUISITION_REQ_UOM).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_REQ_UOM).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_REQ_UOM).Champs = "UOM"
        col(FPS_COL_REQUISITION_REQ_UOM).Locked = True

        'Lead Time
        col(FPS_COL_REQUISITION_REQ_LEADTIME).HeaderText = ressource.GetString("Header_LeadTime")
        col(FPS_COL_REQUISITION_REQ_LEADTIME).Width = FPS_COLWIDTH_LEADTIME
        col(FPS_COL_REQUISITION_REQ_LEADTIME).Visible = FPS_COL_REQUISITION_REQ_LEADTIME_VISIBLE
        col(FPS_COL_REQUISITION_REQ_LEADTIME).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        col(FPS_COL_REQUISITION_REQ_LEADTIME).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_REQ_LEADTIME).Champs = "DELAIS"
        col(FPS_COL_REQUISITION_REQ_LEADTIME).Locked = True

        'Certification
        col(FPS_COL_REQUISITION_REQ_CERTIFICATION).HeaderText = ressource.GetString("Header_Certification")
        col(FPS_COL_REQUISITION_REQ_CERTIFICATION).Width = FPS_COLWIDTH_CERTIFICATION
        col(FPS_COL_REQUISITION_REQ_CERTIFICATION).Visible = FPS_COL_REQUISITION_REQ_CERTIFICATION_VISIBLE
        col(FPS_COL_REQUISITION_REQ_CERTIFICATION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        col(FPS_COL_REQUISITION_REQ_CERTIFICATION).HAlign = Spread.CellHorizontalAlignment.Center
        col(FPS_COL_REQUISITION_REQ_CERTIFICATION).Locked = True

        'BUTTON
        Dim cellbutton5 As New FarPoint.Win.Spread.CellType.ButtonCellType
        ' The customer order grid builds its own ButtonCellType with the three-dot text.
        cellbutton5.Text = "..."
        col(FPS_COL_REQUISITION_REQ_CERTIFICATION_BUTTON).HeaderText = ""
        col(FPS_COL_REQUISITION_REQ_CERTIFICATION_BUTTON).Width = FPS_COLWIDTH_BUTTON
        col(FPS_COL_REQUISITION_REQ_CERTIFICATION_BUTTON).Visible = FPS_COL_REQUISITION_REQ_CERTIFICATION_VISIBLE
        ' The button is assigned to the slot right after the certification column.
        col(FPS_COL_REQUISITION_REQ_CERTIFICATION_BUTTON).CellType = cellbutton5
        ' This is the only column of the customer order grid left unlocked.
        col(FPS_COL_REQUISITION_REQ_CERTIFICATION_BUTTON).Locked = False

        ' The customer order sheet also receives RowMode and 18. This is the last grid this method
        ' sets up.
        InitSpread(FPS_REQUISITION_Sheet1, col, 0, FarPoint.Win.Spread.OperationMode.RowMode, 18)
        FPS_REQUISITION.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating

        ' The sale price header spans the currency column at the next index. The currency header
        ' text set above is not shown.
        FPS_REQUISITION_Sheet1.ColumnHeader.Cells(0, FPS_COL_REQUISITION_REQ_SALEUNITPRICE).ColumnSpan = 2
        ' The certification header covers its button column, as in the other grids with a button.
        FPS_REQUISITION_Sheet1.ColumnHeader.Cells(0, FPS_COL_REQUISITION_REQ_CERTIFICATION).ColumnSpan = 2

#End Region

    End Sub

End Class
