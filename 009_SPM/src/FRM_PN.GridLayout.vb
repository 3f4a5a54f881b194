Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource

Partial Public Class FRM_PN
    Inherits System.Windows.Forms.Form

#Region "Fonctions internes"


    '--------------------------------------------------------------------------------------------------------
    '   Fonction de mise en forme des spreads propre à ce formulaire
    '--------------------------------------------------------------------------------------------------------
    Private Sub MiseEnFormeSpread()
        ' Lays out the columns of every grid on the part-number form. Each section refills the one
        ' myColumns array. ReDim without Preserve discards the previous grid's definitions, and
        ' ReDim myColumns(n) gives n + 1 slots, 0 to n. So every column index used in a section
        ' must lie in 0 to n and be unique to that section. An index past n throws
        ' IndexOutOfRangeException. A repeated index makes the later block overwrite the earlier
        ' column's settings without any error. Settings that are not part of the column
        ' definitions, such as header spans, text tips and selection, are applied to the sheet
        ' after InitSpread has received the array.
        Dim myColumns() As SpreadColumn


        '------------------------------------------------------------
        '----------------------MISE EN FORME STORES-------------------
        '------------------------------------------------------------
        ReDim myColumns(12)

        'ID
        myColumns(Constantes.FPS_COL_PN_STORES_INDEX).HeaderText = "INDEX"
        ' Thirteen slots, 0 to 12, and all thirteen are set below. INDEX, IDSTORE and IDLOCATION
        ' are hidden outright rather than through a visibility flag. Their header texts are
        ' literal strings, not resource lookups.
        myColumns(Constantes.FPS_COL_PN_STORES_INDEX).Width = Constantes.FPS_COLWIDTH_ID
        ' INDEX is switched off with a literal False, so no setting in Constantes can bring it
        ' back; showing it means editing this line. A hidden column still occupies its index in
        ' the sheet. Every later stores index therefore keeps its place whether this column is
        ' drawn or not, and code that reads the row id by column number still finds it at
        ' FPS_COL_PN_STORES_INDEX.
        myColumns(Constantes.FPS_COL_PN_STORES_INDEX).Visible = False
        ' Each column receives its own new NumberCellType. A later change to one column's cell
        ' type, such as its decimal places, therefore stays with that column and does not reach
        ' the other id or quantity columns of this grid.
        myColumns(Constantes.FPS_COL_PN_STORES_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        ' Left alignment on a hidden column only shows if Visible is later turned on. While the
        ' column stays hidden, this setting has no effect on screen.
        myColumns(Constantes.FPS_COL_PN_STORES_INDEX).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        'IDSTORE
        myColumns(Constantes.FPS_COL_PN_STORES_IDSTORE).HeaderText = "IDSTORE"
        myColumns(Constantes.FPS_COL_PN_STORES_IDSTORE).Width = Constantes.FPS_COLWIDTH_ID
        ' IDSTORE follows the same hidden numeric pattern as INDEX, with the shared
        ' FPS_COLWIDTH_ID width. A change to that constant resizes most hidden id columns set up
        ' in this method, but not those of the UOM grid, which use the literal 20.
        myColumns(Constantes.FPS_COL_PN_STORES_IDSTORE).Visible = False
        myColumns(Constantes.FPS_COL_PN_STORES_IDSTORE).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(Constantes.FPS_COL_PN_STORES_IDSTORE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        'IDLOCATION
        myColumns(Constantes.FPS_COL_PN_STORES_IDLOCATION).HeaderText = "IDLOCALISATION"
        myColumns(Constantes.FPS_COL_PN_STORES_IDLOCATION).Width = Constantes.FPS_COLWIDTH_ID
        ' The header "IDLOCALISATION" is a fixed string, not a resource lookup, so it does not
        ' change with the resource language. It would only be seen if the column were made
        ' visible.
        myColumns(Constantes.FPS_COL_PN_STORES_IDLOCATION).Visible = False
        myColumns(Constantes.FPS_COL_PN_STORES_IDLOCATION).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(Constantes.FPS_COL_PN_STORES_IDLOCATION).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        'name
        myColumns(Constantes.FPS_COL_PN_STORES_NAME).HeaderText = ressource.GetString("Header_Name")
        ' FPS_COLWIDTH_NAME is also the width of the price-list vendor name column, so both
        ' columns change together when the constant changes.
        myColumns(Constantes.FPS_COL_PN_STORES_NAME).Width = Constantes.FPS_COLWIDTH_NAME
        ' Each visible stores column reads its own *_VISIBLE value from Constantes, so what shows
        ' is configured there rather than here.
        myColumns(Constantes.FPS_COL_PN_STORES_NAME).Visible = Constantes.FPS_COL_PN_STORES_NAME_VISIBLE
        ' Name is a text cell, so its content is shown as text rather than formatted as a number.
        ' Together with Locked, it makes the store name display-only in this grid.
        myColumns(Constantes.FPS_COL_PN_STORES_NAME).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_STORES_NAME).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_STORES_NAME).Locked = True
        'stock qty
        myColumns(Constantes.FPS_COL_PN_STORES_STOCK_QTY).HeaderText = ressource.GetString("Header_StockQty")
        ' FPS_COLWIDTH_QTY sizes every quantity column in the stock, kit, quotation, RFQ and order
        ' grids. The price-list minimum, maximum and MOQ columns and both invoice amount columns
        ' borrow it too, so a change to it reaches all of them at once.
        myColumns(Constantes.FPS_COL_PN_STORES_STOCK_QTY).Width = Constantes.FPS_COLWIDTH_QTY
        myColumns(Constantes.FPS_COL_PN_STORES_STOCK_QTY).Visible = Constantes.FPS_COL_PN_STORES_STOCK_QTY_VISIBLE
        myColumns(Constantes.FPS_COL_PN_STORES_STOCK_QTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        ' Quantities align right, so values such as 12 and 1250 line up on their last digit.
        ' Names, locations and ids in this grid align left.
        myColumns(Constantes.FPS_COL_PN_STORES_STOCK_QTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        myColumns(Constantes.FPS_COL_PN_STORES_STOCK_QTY).Locked = True
        'dis qty
        myColumns(Constantes.FPS_COL_PN_STORES_DIS_QTY).HeaderText = ressource.GetString("Header_DisQty")
        myColumns(Constantes.FPS_COL_PN_STORES_DIS_QTY).Width = Constantes.FPS_COLWIDTH_QTY
        ' DIS quantity has its own visibility flag, FPS_COL_PN_STORES_DIS_QTY_VISIBLE. It can
        ' therefore be hidden without touching the stock, booked or ordered columns, each of which
        ' reads a separate flag.
        myColumns(Constantes.FPS_COL_PN_STORES_DIS_QTY).Visible = Constantes.FPS_COL_PN_STORES_DIS_QTY_VISIBLE
        myColumns(Constantes.FPS_COL_PN_STORES_DIS_QTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(Constantes.FPS_COL_PN_STORES_DIS_QTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        myColumns(Constantes.FPS_COL_PN_STORES_DIS_QTY).Locked = True
        'booked qty
        myColumns(Constantes.FPS_COL_PN_STORES_BOOKED_QTY).HeaderText = ressource.GetString("Header_BookedQty")
        myColumns(Constantes.FPS_COL_PN_STORES_BOOKED_QTY).Width = Constantes.FPS_COLWIDTH_QTY
        myColumns(Constantes.FPS_COL_PN_STORES_BOOKED_QTY).Visible = Constantes.FPS_COL_PN_STORES_BOOKED_QTY_VISIBLE
        myColumns(Constantes.FPS_COL_PN_STORES_BOOKED_QTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(Constantes.FPS_COL_PN_STORES_BOOKED_QTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        ' Stock, DIS, booked and ordered quantities are built the same way: the same width, a
        ' fresh NumberCellType, right alignment and Locked True. Only the header key and the
        ' visibility flag differ. A further read-only quantity column would follow this same
        ' five-line pattern.
        myColumns(Constantes.FPS_COL_PN_STORES_BOOKED_QTY).Locked = True
        'ord qty
        myColumns(Constantes.FPS_COL_PN_STORES_ORD_QTY).HeaderText = ressource.GetString("Header_OrdQty")
        myColumns(Constantes.FPS_COL_PN_STORES_ORD_QTY).Width = Constantes.FPS_COLWIDTH_QTY
        myColumns(Constantes.FPS_COL_PN_STORES_ORD_QTY).Visible = Constantes.FPS_COL_PN_STORES_ORD_QTY_VISIBLE
        myColumns(Constantes.FPS_COL_PN_STORES_ORD_QTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(Constantes.FPS_COL_PN_STORES_ORD_QTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        myColumns(Constantes.FPS_COL_PN_STORES_ORD_QTY).Locked = True
        'location
        myColumns(Constantes.FPS_COL_PN_STORES_LOCATION).HeaderText = ressource.GetString("Header_Location")
        ' FPS_COLWIDTH_LOCATION is read only by this column in the whole method, so changing it
        ' affects the stores location and nothing else.
        myColumns(Constantes.FPS_COL_PN_STORES_LOCATION).Width = Constantes.FPS_COLWIDTH_LOCATION
        myColumns(Constantes.FPS_COL_PN_STORES_LOCATION).Visible = Constantes.FPS_COL_PN_STORES_LOCATION_VISIBLE
        ' Location is the only text column of the stores grid that is left unlocked. The store
        ' name, the other text column, is read-only.
        myColumns(Constantes.FPS_COL_PN_STORES_LOCATION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_STORES_LOCATION).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        ' Location is editable. Together with MinQty, MaxQty and ProcQty below and the location
        ' button, it is one of the few editable columns in this grid. Name and the stock, DIS,
        ' booked and ordered quantities are read-only.
        myColumns(Constantes.FPS_COL_PN_STORES_LOCATION).Locked = False
        'location button
        myColumns(Constantes.FPS_COL_PN_STORES_LOCATION_BUTTON).Width = Constantes.FPS_COLWIDTH_BUTTON
        ' The button column has no header text and takes the location column's visibility flag, so
        ' both appear and disappear together. The header span set after InitSpread covers it.
        myColumns(Constantes.FPS_COL_PN_STORES_LOCATION_BUTTON).Visible = Constantes.FPS_COL_PN_STORES_LOCATION_VISIBLE
        ' locButton is created once and handed to a single column. Every row of the button column
        ' therefore shares this one cell type object and shows the same "..." caption.
        Dim locButton As New FarPoint.Win.Spread.CellType.ButtonCellType
        ' This ButtonCellType instance belongs to the location column only. The certification
        ' buttons use other instances.
        locButton.Text = "..."
        ' Unlike the certification button columns, this block sets neither Locked nor HAlign. The
        ' location button column therefore keeps whatever lock and alignment InitSpread and the
        ' sheet give it by default.
        myColumns(Constantes.FPS_COL_PN_STORES_LOCATION_BUTTON).CellType = locButton
        'MinQty
        myColumns(Constantes.FPS_COL_PN_STORES_MIN_QTY).HeaderText = ressource.GetString("Header_StockMinQty")
        ' Min, max and proc quantities share FPS_COLWIDTH_QTY with the read-only quantities, so
        ' the editable and read-only quantity columns of this grid stay the same width.
        myColumns(Constantes.FPS_COL_PN_STORES_MIN_QTY).Width = Constantes.FPS_COLWIDTH_QTY
        myColumns(Constantes.FPS_COL_PN_STORES_MIN_QTY).Visible = Constantes.FPS_COL_PN_STORES_MIN_QTY_VISIBLE
        myColumns(Constantes.FPS_COL_PN_STORES_MIN_QTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(Constantes.FPS_COL_PN_STORES_MIN_QTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        ' Minimum, maximum and ProcQty quantities can be typed in directly. They use default
        ' NumberCellType instances, so they keep that type's starting decimal places.
        myColumns(Constantes.FPS_COL_PN_STORES_MIN_QTY).Locked = False
        'MaxQty
        myColumns(Constantes.FPS_COL_PN_STORES_MAX_QTY).HeaderText = ressource.GetString("Header_StockMaxQty")
        myColumns(Constantes.FPS_COL_PN_STORES_MAX_QTY).Width = Constantes.FPS_COLWIDTH_QTY
        myColumns(Constantes.FPS_COL_PN_STORES_MAX_QTY).Visible = Constantes.FPS_COL_PN_STORES_MAX_QTY_VISIBLE
        myColumns(Constantes.FPS_COL_PN_STORES_MAX_QTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(Constantes.FPS_COL_PN_STORES_MAX_QTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        ' MaxQty is unlocked like MinQty. This method only lays out the columns. It sets no check
        ' that a maximum is at least the minimum, so any such rule has to live in the code that
        ' reads the edited cells.
        myColumns(Constantes.FPS_COL_PN_STORES_MAX_QTY).Locked = False
        'ProcQty
        myColumns(Constantes.FPS_COL_PN_STORES_PROC_QTY).HeaderText = ressource.GetString("Header_ProcQty")
        myColumns(Constantes.FPS_COL_PN_STORES_PROC_QTY).Width = Constantes.FPS_COLWIDTH_QTY
        ' ProcQty reads its own visibility flag, so it can be hidden while MinQty and MaxQty stay
        ' on screen, or the other way round.
        myColumns(Constantes.FPS_COL_PN_STORES_PROC_QTY).Visible = Constantes.FPS_COL_PN_STORES_PROC_QTY_VISIBLE
        myColumns(Constantes.FPS_COL_PN_STORES_PROC_QTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(Constantes.FPS_COL_PN_STORES_PROC_QTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        myColumns(Constantes.FPS_COL_PN_STORES_PROC_QTY).Locked = False


        '----------------------INITIALISATION------------------------------------------------------

        Call InitSpread(FPS_STORES, myColumns, 0, 5, 18, True)
        ' The header cell at LOCATION is stretched over two columns, so it also covers the column
        ' right after it, which holds the "..." button and has no header text of its own. That
        ' pairing holds only while FPS_COL_PN_STORES_LOCATION_BUTTON equals LOCATION + 1. The span
        ' is not part of myColumns, so it is set on the sheet after InitSpread.
        FPS_STORES_Sheet1.ColumnHeader.Cells(0, Constantes.FPS_COL_PN_STORES_LOCATION).ColumnSpan = 2


        '------------------------------------------------------------
        '----------------------MISE EN FORME STORES DETAILS -----------
        '------------------------------------------------------------
        ReDim myColumns(17)


        'COND
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_COND).HeaderText = ressource.GetString("Header_Cond")
        ' Eighteen slots, 0 to 17. The seventeen named columns must take 0 to 16, because slot 17
        ' is claimed by the hidden line id at the end. Every column in this grid is read-only
        ' except the certification button.
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_COND).Width = Constantes.FPS_COLWIDTH_CD
        ' Condition is the first column of this grid to carry a Champs value. From here to the
        ' hidden line id, every column except certification and its button sets one. The stores
        ' grid above sets no Champs value on any column.
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_COND).Visible = Constantes.FPS_COL_PN_STORES_DETAILS_COND_VISIBLE
        ' Condition sets no HAlign, so it keeps the default alignment rather than the explicit
        ' Left given to the other text columns of this grid. The ALTERNATE2 condition column does
        ' the same.
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_COND).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_COND).Champs = "COND"
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_COND).Locked = True
        'stock qty
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_STOCK_QTY).HeaderText = ressource.GetString("Header_StockQty")
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_STOCK_QTY).Width = Constantes.FPS_COLWIDTH_QTY
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_STOCK_QTY).Visible = Constantes.FPS_COL_PN_STORES_DETAILS_STOCK_QTY_VISIBLE
        ' Stock quantity carries Champs "QTESTOCK", the same string as the stock column of the
        ' ALTERNATE2 grid.
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_STOCK_QTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_STOCK_QTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_STOCK_QTY).Champs = "QTESTOCK"
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_STOCK_QTY).Locked = True
        'booked qty
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_BOOKED_QTY).HeaderText = ressource.GetString("Header_BookedQty")
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_BOOKED_QTY).Width = Constantes.FPS_COLWIDTH_QTY
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_BOOKED_QTY).Visible = Constantes.FPS_COL_PN_STORES_DETAILS_BOOKED_QTY_VISIBLE
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_BOOKED_QTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_BOOKED_QTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_BOOKED_QTY).Champs = "QTERESERVE"
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_BOOKED_QTY).Locked = True
        'uom
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_UOM).HeaderText = ressource.GetString("Header_UOM")
        ' FPS_COLWIDTH_UOM sizes every UOM column in this method except those of the UOM grid
        ' itself, whose widths are literal numbers.
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_UOM).Width = Constantes.FPS_COLWIDTH_UOM
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_UOM).Visible = Constantes.FPS_COL_PN_STORES_DETAILS_UOM_VISIBLE
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_UOM).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_UOM).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_UOM).Champs = "UOM"
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_UOM).Locked = True
        'SN
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_SN).HeaderText = ressource.GetString("Header_SN")
        ' FPS_COLWIDTH_SN is used only by the two SN columns, here and in ALTERNATE2, so it can be
        ' tuned without touching any other grid.
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_SN).Width = Constantes.FPS_COLWIDTH_SN
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_SN).Visible = Constantes.FPS_COL_PN_STORES_DETAILS_SN_VISIBLE
        ' SN is a text cell, so a serial such as 00123 is shown as it is held rather than
        ' formatted as the number 123. BN and the internal number below are text cells for the
        ' same reason.
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_SN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_SN).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_SN).Champs = "SN"
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_SN).Locked = True
        'BN
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_BN).HeaderText = ressource.GetString("Header_BN")
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_BN).Width = Constantes.FPS_COLWIDTH_BN
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_BN).Visible = Constantes.FPS_COL_PN_STORES_DETAILS_BN_VISIBLE
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_BN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_BN).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_BN).Champs = "BN"
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_BN).Locked = True

        'INTERNAL NUMBER
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_IN).HeaderText = ressource.GetString("Header_IN")
        ' The internal number reuses the BN width constant, so resizing BN columns also resizes
        ' this one.
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_IN).Width = Constantes.FPS_COLWIDTH_BN
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_IN).Visible = Constantes.FPS_COL_PN_STORES_DETAILS_IN_VISIBLE
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_IN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_IN).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_IN).Champs = "INTERNALNUMBER"
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_IN).Locked = True

        'MANUF DATE
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_MANUF_DATE).HeaderText = ressource.GetString("Header_ManufDate")
        ' Every date column in this method uses FPS_COLWIDTH_DATE. The manufacture, cure, expiry
        ' and price dates of both stock grids therefore have the same width as the dates of the
        ' order, quotation, RFQ, price-list and invoice grids.
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_MANUF_DATE).Width = Constantes.FPS_COLWIDTH_DATE
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_MANUF_DATE).Visible = Constantes.FPS_COL_PN_STORES_DETAILS_MANUF_DATE_VISIBLE
        ' DateTimeCell is one object shared by every date column in every grid set up here.
        ' PriceCell is likewise shared by every price column. A change to either object's format,
        ' here or anywhere else on the form, shows in all of those columns at once.
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_MANUF_DATE).CellType = DateTimeCell
        ' Alignment is set per column, not on the shared DateTimeCell. Each date column in this
        ' method sets its own Left alignment.
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_MANUF_DATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_MANUF_DATE).Champs = "DATEFAB"
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_MANUF_DATE).Locked = True
        'CURE DATE
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_CURE_DATE).HeaderText = ressource.GetString("Header_CureDate")
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_CURE_DATE).Width = Constantes.FPS_COLWIDTH_DATE
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_CURE_DATE).Visible = Constantes.FPS_COL_PN_STORES_DETAILS_CURE_DATE_VISIBLE
        ' Cure date carries Champs "DATESORTIE", the same string as the cure-date column of
        ' ALTERNATE2.
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_CURE_DATE).CellType = DateTimeCell
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_CURE_DATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_CURE_DATE).Champs = "DATESORTIE"
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_CURE_DATE).Locked = True
        'Exp Date
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_EXP_DATE).HeaderText = ressource.GetString("Header_ExpDate")
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_EXP_DATE).Width = Constantes.FPS_COLWIDTH_DATE
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_EXP_DATE).Visible = Constantes.FPS_COL_PN_STORES_DETAILS_EXP_DATE_VISIBLE
        ' Expiry date carries Champs "DATEPEREMPTION", again matching its ALTERNATE2 counterpart.
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_EXP_DATE).CellType = DateTimeCell
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_EXP_DATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_EXP_DATE).Champs = "DATEPEREMPTION"
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_EXP_DATE).Locked = True
        'Purchase Price
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_PURCHASEUNITPRICE).HeaderText = ressource.GetString("Header_PurchasePrice")
        ' FPS_COLWIDTH_PRICE sizes every price column in this method. That covers the purchase
        ' price of both stock grids and the sale or unit prices of the quotation, RFQ, price-list
        ' and order grids.
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_PURCHASEUNITPRICE).Width = Constantes.FPS_COLWIDTH_PRICE
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_PURCHASEUNITPRICE).Visible = Constantes.FPS_COL_PN_STORES_DETAILS_PURCHASEUNITPRICE_VISIBLE
        ' Purchase price uses the shared PriceCell, while the quantities in this grid each get a
        ' fresh default NumberCellType.
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_PURCHASEUNITPRICE).CellType = PriceCell
        ' Each column that shares PriceCell sets its own alignment, and every price column in this
        ' method sets Right. A new price column would need this line as well, because PriceCell
        ' does not supply it.
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_PURCHASEUNITPRICE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        ' Purchase price carries Champs "PRIX", the same string as the ALTERNATE2 purchase price
        ' and the vendor-order unit price.
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_PURCHASEUNITPRICE).Champs = "PRIX"
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_PURCHASEUNITPRICE).Locked = True
        'CURRENCY
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        ' Currency is read-only text with Champs "DEVISE". Every currency column in this method
        ' carries that string except the price list's, which sets no Champs value.
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_CURRENCY).Width = Constantes.FPS_COLWIDTH_CURRENCY
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_CURRENCY).Visible = Constantes.FPS_COL_PN_STORES_DETAILS_CURRENCY_VISIBLE
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_CURRENCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_CURRENCY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_CURRENCY).Champs = "DEVISE"
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_CURRENCY).Locked = True
        'Price update date
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_PRICEDATE).HeaderText = ressource.GetString("Header_PriceDate")
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_PRICEDATE).Width = Constantes.FPS_COLWIDTH_DATE
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_PRICEDATE).Visible = Constantes.FPS_COL_PN_STORES_DETAILS_PRICEDATE_VISIBLE
        ' The price-update date carries the bare Champs "DATE", as its ALTERNATE2 counterpart
        ' does.
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_PRICEDATE).CellType = DateTimeCell
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_PRICEDATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_PRICEDATE).Champs = "DATE"
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_PRICEDATE).Locked = True
        'Third
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_VENDOR).HeaderText = ressource.GetString("Header_Vendor")
        ' FPS_COLWIDTH_THIRD is also the width of the ALTERNATE2 store column and of the customer
        ' or vendor columns in the quotation, RFQ and order grids.
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_VENDOR).Width = Constantes.FPS_COLWIDTH_THIRD
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_VENDOR).Visible = Constantes.FPS_COL_PN_STORES_DETAILS_VENDOR_VISIBLE
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_VENDOR).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_VENDOR).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        ' Both stock grids give the vendor Champs "FOUR". The order grids give their third-party
        ' column "CODENAME" instead.
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_VENDOR).Champs = "FOUR"
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_VENDOR).Locked = True
        'PO_NUMBER
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_PO_NUMBER).HeaderText = ressource.GetString("Header_PONumber")
        ' FPS_COLWIDTH_NUMDOC sizes every document-number column here. The invoice grids also use
        ' it for their customer, vendor and reference columns, so it is the most widely shared
        ' width after the id width.
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_PO_NUMBER).Width = Constantes.FPS_COLWIDTH_NUMDOC
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_PO_NUMBER).Visible = Constantes.FPS_COL_PN_STORES_DETAILS_PO_NUMBER_VISIBLE
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_PO_NUMBER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_PO_NUMBER).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        ' Champs "NUMDOC" recurs as the document-number string in the quotation, RFQ, order and
        ' invoice grids.
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_PO_NUMBER).Champs = "NUMDOC"
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_PO_NUMBER).Locked = True
        'Certification
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_CERTIFICATION).HeaderText = ressource.GetString("Header_Certification")
        ' FPS_COLWIDTH_CERTIFICATION is shared by the certification text columns of this grid,
        ' ALTERNATE2 and the price list.
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_CERTIFICATION).Width = Constantes.FPS_COLWIDTH_CERTIFICATION
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_CERTIFICATION).Visible = Constantes.FPS_COL_PN_STORES_DETAILS_CERTIFICATION_VISIBLE
        ' Certification and its button are the only columns of this grid that set no Champs value.
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_CERTIFICATION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_CERTIFICATION).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_CERTIFICATION).Locked = True

        'Certification button
        Dim element As New FarPoint.Win.Spread.CellType.ButtonCellType
        ' This button cell type is also assigned to the certification button column of the
        ' ALTERNATE2 grid further down. Its settings therefore apply to both grids.
        element.Text = "..."
        ' The empty header leaves the button column without a caption of its own. The
        ' certification header is then stretched over it after InitSpread.
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_CERTIFICATION_BUTTON).HeaderText = ""
        ' The width is the literal 20, not FPS_COLWIDTH_BUTTON as in the stores and price-list
        ' grids. Changing that constant does not resize this button.
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_CERTIFICATION_BUTTON).Width = 20
        ' The button takes the certification column's visibility flag, so the text and its button
        ' are shown or hidden as a pair under the shared header.
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_CERTIFICATION_BUTTON).Visible = Constantes.FPS_COL_PN_STORES_DETAILS_CERTIFICATION_VISIBLE
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_CERTIFICATION_BUTTON).CellType = element
        myColumns(Constantes.FPS_COL_PN_STORES_DETAILS_CERTIFICATION_BUTTON).Locked = False


        'ID lgne
        Dim i As Integer = 17
        ' Slot 17 is the last of the eighteen made by ReDim myColumns(17), and it is addressed by
        ' a literal rather than a constant. No FPS_COL_PN_STORES_DETAILS_* value may equal 17, or
        ' this block and that column overwrite each other. If the ReDim bound grows, this literal
        ' has to be moved with it. The column is always hidden, read-only, and its Champs is
        ' "idlgne".
        myColumns(i).HeaderText = ""
        ' The hidden line id takes the common FPS_COLWIDTH_ID width. The width only matters if
        ' Visible is ever switched on.
        myColumns(i).Width = Constantes.FPS_COLWIDTH_ID
        myColumns(i).Visible = False
        myColumns(i).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(i).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(i).Locked = True
        myColumns(i).Champs = "idlgne"


        ' The stores-details grid passes 2 as the fourth argument where the stores grid passes 5.
        ' The first, third, fifth and sixth arguments are the same as for the stores grid, and
        ' ALTERNATE2 later receives this same set.
        Call InitSpread(FPS_STORES_DETAILS, myColumns, 0, 2, 18, True)


        ' The certification header spans its own column and the next one, which is the button
        ' column with an empty header. This relies on
        ' FPS_COL_PN_STORES_DETAILS_CERTIFICATION_BUTTON being CERTIFICATION + 1. Like the stores
        ' span, it is applied to the sheet after InitSpread.
        FPS_STORES_DETAILS_Sheet1.ColumnHeader.Cells(0, Constantes.FPS_COL_PN_STORES_DETAILS_CERTIFICATION).ColumnSpan = 2
        ' TextTipPolicy is set on the spread control FPS_STORES_DETAILS, not on its Sheet1. It is
        ' applied after the header span, once InitSpread has finished with the control.
        FPS_STORES_DETAILS.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating  'permet d'afficher un tooltip sur la quantité


        '------------------------------------------------------------
        '----------------------MISE EN FORME ALTERNATES---------------
        '------------------------------------------------------------
        ReDim myColumns(5)
        'ID
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_INDEX).HeaderText = "INDEX"
        ' Six slots, 0 to 5, all set below. INDEX and IDREF set neither alignment nor lock, so
        ' they keep the column defaults. PN is read-only, while relation, proof and comment can be
        ' edited.
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_INDEX).Width = Constantes.FPS_COLWIDTH_ID
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_INDEX).Visible = False
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        'IDREF
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_IDREF).HeaderText = "IDREF"
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_IDREF).Width = Constantes.FPS_COLWIDTH_ID
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_IDREF).Visible = False
        ' IDREF is a hidden number cell with no alignment or lock, like INDEX. The kit grid has
        ' columns with the same two header names and the same hidden settings.
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_IDREF).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        'PARTNUMBER
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_PN).HeaderText = ressource.GetString("Header_PartNumber")
        ' FPS_COLWIDTH_PN sizes the part-number column here and in the kit grid, and nowhere else
        ' in this method.
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_PN).Width = Constantes.FPS_COLWIDTH_PN
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_PN).Visible = Constantes.FPS_COL_PN_ALTERNATE_PN_VISIBLE
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_PN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_PN).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_PN).Locked = True
        'RELATION
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_RELATION).HeaderText = ressource.GetString("Header_Relation")
        ' Relation has its own width constant, FPS_COLWIDTH_TYPEALTERNATE, which no other column
        ' in this method uses.
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_RELATION).Width = Constantes.FPS_COLWIDTH_TYPEALTERNATE
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_RELATION).Visible = Constantes.FPS_COL_PN_ALTERNATE_RELATION_VISIBLE
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_RELATION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_RELATION).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        ' Relation is a plain text cell, so any wording can be typed into it. The column
        ' definition carries no list of allowed values.
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_RELATION).Locked = False
        'Proof
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_PROOF).HeaderText = ressource.GetString("Header_Certificate")
        ' Proof is sized with FPS_COLWIDTH_FILE, a constant used only by this column.
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_PROOF).Width = Constantes.FPS_COLWIDTH_FILE
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_PROOF).Visible = Constantes.FPS_COL_PN_ALTERNATE_PROOF_VISIBLE
        ' Proof is a number cell under the certificate header and is left aligned like the text
        ' columns. What it holds is therefore handled as a number, not as free text.
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_PROOF).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_PROOF).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_PROOF).Locked = False

        'COMMENT
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_COMMENT).HeaderText = ressource.GetString("Header_Comment")
        ' Comment takes FPS_COLWIDTH_COMMENT, which no other column in this method uses.
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_COMMENT).Width = Constantes.FPS_COLWIDTH_COMMENT
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_COMMENT).Visible = Constantes.FPS_COL_PN_ALTERNATE_COMMENT_VISIBLE
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_COMMENT).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_COMMENT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_ALTERNATE_COMMENT).Locked = False


        ' The alternate grid passes 5 as the fourth argument. The stores, kit, price-list and
        ' effectivity grids pass 5 as well.
        Call InitSpread(FPS_ALTERNATE, myColumns, 0, 5, 18, True)
        ' InitSpreadFiltre receives the same array as the main grid, so the filter grid is given
        ' the same column definitions. It must be called before the next ReDim replaces myColumns.
        Call InitSpreadFiltre(FPS_ALTERNATE_FILTRE, myColumns)


        '------------------------------------------------------------
        '----------------------MISE EN FORME ALTERNATE 2---------------
        '------------------------------------------------------------
        ReDim myColumns(16)

        'STORE
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_STORE).HeaderText = ressource.GetString("Header_Store")
        ' Seventeen slots, 0 to 16, all set below. This grid has the same stock fields as the
        ' stores-details grid but no internal-number column and no hidden line id, and it starts
        ' with the store name.
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_STORE).Width = Constantes.FPS_COLWIDTH_THIRD
        ' Store is always shown; unlike the other columns of this grid it has no visibility
        ' setting in Constantes.
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_STORE).Visible = True

        ' Store carries Champs "DEPOT", a string that no other column in this method uses.
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_STORE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_STORE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_STORE).Champs = "DEPOT"
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_STORE).Locked = True

        'COND
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_COND).HeaderText = ressource.GetString("Header_Cond")
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_COND).Width = Constantes.FPS_COLWIDTH_CD
        ' Condition carries Champs "COND" as the stores-details condition does, and like it sets
        ' no HAlign.
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_COND).Visible = Constantes.FPS_COL_PN_ALTERNATE2_COND_VISIBLE
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_COND).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_COND).Champs = "COND"
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_COND).Locked = True
        'stock qty
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_STOCK_QTY).HeaderText = ressource.GetString("Header_StockQty")
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_STOCK_QTY).Width = Constantes.FPS_COLWIDTH_QTY
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_STOCK_QTY).Visible = Constantes.FPS_COL_PN_ALTERNATE2_STOCK_QTY_VISIBLE
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_STOCK_QTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_STOCK_QTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_STOCK_QTY).Champs = "QTESTOCK"
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_STOCK_QTY).Locked = True
        'booked qty
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_BOOKED_QTY).HeaderText = ressource.GetString("Header_BookedQty")
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_BOOKED_QTY).Width = Constantes.FPS_COLWIDTH_QTY
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_BOOKED_QTY).Visible = Constantes.FPS_COL_PN_ALTERNATE2_BOOKED_QTY_VISIBLE
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_BOOKED_QTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_BOOKED_QTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_BOOKED_QTY).Champs = "QTERESE"
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_BOOKED_QTY).Locked = True
        'uom
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_UOM).HeaderText = ressource.GetString("Header_UOM")
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_UOM).Width = Constantes.FPS_COLWIDTH_UOM
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_UOM).Visible = Constantes.FPS_COL_PN_ALTERNATE2_UOM_VISIBLE
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_UOM).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_UOM).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_UOM).Champs = "UOM"
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_UOM).Locked = True
        'SN
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_SN).HeaderText = ressource.GetString("Header_SN")
        ' SN, BN and the dates that follow repeat the stores-details settings column for column.
        ' That includes the widths, the shared DateTimeCell and their Champs strings.
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_SN).Width = Constantes.FPS_COLWIDTH_SN
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_SN).Visible = Constantes.FPS_COL_PN_ALTERNATE2_SN_VISIBLE
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_SN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_SN).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_SN).Champs = "SN"
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_SN).Locked = True
        'BN
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_BN).HeaderText = ressource.GetString("Header_BN")
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_BN).Width = Constantes.FPS_COLWIDTH_BN
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_BN).Visible = Constantes.FPS_COL_PN_ALTERNATE2_BN_VISIBLE
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_BN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_BN).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_BN).Champs = "BN"
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_BN).Locked = True
        'MANUF DATE
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_MANUF_DATE).HeaderText = ressource.GetString("Header_ManufDate")
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_MANUF_DATE).Width = Constantes.FPS_COLWIDTH_DATE
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_MANUF_DATE).Visible = Constantes.FPS_COL_PN_ALTERNATE2_MANUF_DATE_VISIBLE
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_MANUF_DATE).CellType = DateTimeCell
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_MANUF_DATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_MANUF_DATE).Champs = "DATEFAB"
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_MANUF_DATE).Locked = True
        'CURE DATE
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_CURE_DATE).HeaderText = ressource.GetString("Header_CureDate")
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_CURE_DATE).Width = Constantes.FPS_COLWIDTH_DATE
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_CURE_DATE).Visible = Constantes.FPS_COL_PN_ALTERNATE2_CURE_DATE_VISIBLE
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_CURE_DATE).CellType = DateTimeCell
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_CURE_DATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_CURE_DATE).Champs = "DATESORTIE"
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_CURE_DATE).Locked = True
        'Exp Date
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_EXP_DATE).HeaderText = ressource.GetString("Header_ExpDate")
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_EXP_DATE).Width = Constantes.FPS_COLWIDTH_DATE
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_EXP_DATE).Visible = Constantes.FPS_COL_PN_ALTERNATE2_EXP_DATE_VISIBLE
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_EXP_DATE).CellType = DateTimeCell
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_EXP_DATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_EXP_DATE).Champs = "DATEPEREMPTION"
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_EXP_DATE).Locked = True
        'Purchase Price
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_PURCHASEUNITPRICE).HeaderText = ressource.GetString("Header_PurchasePrice")
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_PURCHASEUNITPRICE).Width = Constantes.FPS_COLWIDTH_PRICE
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_PURCHASEUNITPRICE).Visible = Constantes.FPS_COL_PN_ALTERNATE2_PURCHASEUNITPRICE_VISIBLE
        ' This purchase price shares PriceCell with the stores-details price and with the
        ' quotation, RFQ, price-list and order prices. It is also right aligned like each of them.
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_PURCHASEUNITPRICE).CellType = PriceCell
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_PURCHASEUNITPRICE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_PURCHASEUNITPRICE).Champs = "PRIX"
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_PURCHASEUNITPRICE).Locked = True
        'CURRENCY
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_CURRENCY).Width = Constantes.FPS_COLWIDTH_CURRENCY
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_CURRENCY).Visible = Constantes.FPS_COL_PN_ALTERNATE2_CURRENCY_VISIBLE
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_CURRENCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_CURRENCY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_CURRENCY).Champs = "DEVISE"
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_CURRENCY).Locked = True
        'Price update date
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_PRICEDATE).HeaderText = ressource.GetString("Header_PriceDate")
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_PRICEDATE).Width = Constantes.FPS_COLWIDTH_DATE
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_PRICEDATE).Visible = Constantes.FPS_COL_PN_ALTERNATE2_PRICEDATE_VISIBLE
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_PRICEDATE).CellType = DateTimeCell
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_PRICEDATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_PRICEDATE).Champs = "DATE"
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_PRICEDATE).Locked = True

        'Third
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_VENDOR).HeaderText = ressource.GetString("Header_Vendor")
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_VENDOR).Width = Constantes.FPS_COLWIDTH_THIRD
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_VENDOR).Visible = Constantes.FPS_COL_PN_ALTERNATE2_VENDOR_VISIBLE
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_VENDOR).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_VENDOR).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_VENDOR).Champs = "FOUR"
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_VENDOR).Locked = True
        'PO_NUMBER
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_PO_NUMBER).HeaderText = ressource.GetString("Header_PONumber")
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_PO_NUMBER).Width = Constantes.FPS_COLWIDTH_NUMDOC
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_PO_NUMBER).Visible = Constantes.FPS_COL_PN_ALTERNATE2_PO_NUMBER_VISIBLE
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_PO_NUMBER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_PO_NUMBER).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_PO_NUMBER).Champs = "NUMDOC"
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_PO_NUMBER).Locked = True
        'Certification
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_CERTIFICATION).HeaderText = ressource.GetString("Header_Certification")
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_CERTIFICATION).Width = Constantes.FPS_COLWIDTH_CERTIFICATION
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_CERTIFICATION).Visible = Constantes.FPS_COL_PN_ALTERNATE2_CERTIFICATION_VISIBLE
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_CERTIFICATION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_CERTIFICATION).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        ' The certification text is read-only and, like its stores-details counterpart, carries no
        ' Champs value.
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_CERTIFICATION).Locked = True

        'Certification button
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_CERTIFICATION_BUTTON).HeaderText = ""
        ' The width is again the literal 20, so it does not follow FPS_COLWIDTH_BUTTON.
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_CERTIFICATION_BUTTON).Width = 20
        ' The button follows the certification visibility flag, keeping the pair under one header
        ' together.
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_CERTIFICATION_BUTTON).Visible = Constantes.FPS_COL_PN_ALTERNATE2_CERTIFICATION_VISIBLE
        ' This reuses the ButtonCellType object named element, created for the stores-details
        ' grid, so both grids share one instance. Changing its Text or any other setting after
        ' this point changes the certification buttons in both grids at once.
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_CERTIFICATION_BUTTON).CellType = element
        ' The button column is unlocked so the shared "..." button stays clickable. Every other
        ' column in this grid is locked.
        myColumns(Constantes.FPS_COL_PN_ALTERNATE2_CERTIFICATION_BUTTON).Locked = False


        ' ALTERNATE2 receives the same arguments as the stores-details grid, fourth argument 2.
        ' Like that grid, it gets no filter grid.
        Call InitSpread(FPS_ALTERNATE2, myColumns, 0, 2, 18, True)
        ' The same two-column header span as in the stores-details grid. It depends on
        ' FPS_COL_PN_ALTERNATE2_CERTIFICATION_BUTTON being CERTIFICATION + 1.
        FPS_ALTERNATE2_Sheet1.ColumnHeader.Cells(0, Constantes.FPS_COL_PN_ALTERNATE2_CERTIFICATION).ColumnSpan = 2
        ' As in the stores-details grid, the tip policy is set on the control after the header
        ' span.
        FPS_ALTERNATE2.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating  'permet d'afficher un tooltip sur la quantité


        '------------------------------------------------------------
        '----------------------MISE EN FORME KIT--------------------------
        '------------------------------------------------------------
        ReDim myColumns(6)
        ' The ReDim above gives seven slots, 0 to 6. This grid is indexed by the
        ' SAVE_FPS_COL_PN_KIT_* values rather than Constantes, and they must stay within that
        ' range and be distinct.
        Dim CellNumber As New FarPoint.Win.Spread.CellType.NumberCellType    'def du type number
        ' Rank is shown without decimals. The quantity column below gets a default NumberCellType
        ' instead, so kit quantities keep that type's starting decimal places.
        CellNumber.DecimalPlaces = 0
        'RANG
        myColumns(SAVE_FPS_COL_PN_KIT_RANG).HeaderText = ressource.GetString("Header_Rang")
        ' Rank borrows FPS_COLWIDTH_CD, the condition width, rather than a width constant of its
        ' own.
        myColumns(SAVE_FPS_COL_PN_KIT_RANG).Width = Constantes.FPS_COLWIDTH_CD
        ' Rank is shown through a literal True and reads no visibility flag from Constantes. The
        ' part number, quantity and UOM columns below each read one.
        myColumns(SAVE_FPS_COL_PN_KIT_RANG).Visible = True
        ' Rank is centred, and it is the only kit column set that way.
        myColumns(SAVE_FPS_COL_PN_KIT_RANG).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        ' CellNumber is given to the rank column only. The hidden INDEX and IDREF columns each
        ' receive their own default NumberCellType instead, so the zero-decimal setting does not
        ' reach them.
        myColumns(SAVE_FPS_COL_PN_KIT_RANG).CellType = CellNumber

        'ID
        myColumns(SAVE_FPS_COL_PN_KIT_INDEX).HeaderText = "INDEX"
        ' INDEX is hidden like the alternate INDEX, with no alignment or lock set.
        myColumns(SAVE_FPS_COL_PN_KIT_INDEX).Width = Constantes.FPS_COLWIDTH_ID
        myColumns(SAVE_FPS_COL_PN_KIT_INDEX).Visible = False
        myColumns(SAVE_FPS_COL_PN_KIT_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        'IDREF
        myColumns(SAVE_FPS_COL_PN_KIT_IDREF).HeaderText = "IDREF"
        myColumns(SAVE_FPS_COL_PN_KIT_IDREF).Width = Constantes.FPS_COLWIDTH_ID
        myColumns(SAVE_FPS_COL_PN_KIT_IDREF).Visible = False
        myColumns(SAVE_FPS_COL_PN_KIT_IDREF).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        'PARTNUMBER
        myColumns(SAVE_FPS_COL_PN_KIT_PN).HeaderText = ressource.GetString("Header_PartNumber")
        myColumns(SAVE_FPS_COL_PN_KIT_PN).Width = Constantes.FPS_COLWIDTH_PN
        ' Part number is the first kit column tied to a visibility flag in Constantes. Rank, INDEX
        ' and IDREF use literal values.
        myColumns(SAVE_FPS_COL_PN_KIT_PN).Visible = Constantes.FPS_COL_PN_KIT_PN_VISIBLE
        myColumns(SAVE_FPS_COL_PN_KIT_PN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(SAVE_FPS_COL_PN_KIT_PN).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(SAVE_FPS_COL_PN_KIT_PN).Locked = True
        'QTY
        myColumns(SAVE_FPS_COL_PN_KIT_QTY).HeaderText = ressource.GetString("Header_Qty")
        myColumns(SAVE_FPS_COL_PN_KIT_QTY).Width = Constantes.FPS_COLWIDTH_QTY
        myColumns(SAVE_FPS_COL_PN_KIT_QTY).Visible = Constantes.FPS_COL_PN_KIT_QTY_VISIBLE
        myColumns(SAVE_FPS_COL_PN_KIT_QTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(SAVE_FPS_COL_PN_KIT_QTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        ' Quantity and UOM are the only kit columns opened for editing. PN is read-only, and rank
        ' sets no lock, so it keeps the default.
        myColumns(SAVE_FPS_COL_PN_KIT_QTY).Locked = False
        'uom
        myColumns(SAVE_FPS_COL_PN_KIT_UOM).HeaderText = ressource.GetString("Header_UOM")
        myColumns(SAVE_FPS_COL_PN_KIT_UOM).Width = Constantes.FPS_COLWIDTH_UOM
        myColumns(SAVE_FPS_COL_PN_KIT_UOM).Visible = Constantes.FPS_COL_PN_KIT_UOM_VISIBLE
        myColumns(SAVE_FPS_COL_PN_KIT_UOM).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ' Kit UOM takes its width from FPS_COLWIDTH_UOM but is right aligned. Every other UOM
        ' column in this method aligns left.
        myColumns(SAVE_FPS_COL_PN_KIT_UOM).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        myColumns(SAVE_FPS_COL_PN_KIT_UOM).Locked = False

        ' The kit grid receives the same arguments as the stores grid.
        Call InitSpread(FPS_KIT, myColumns, 0, 5, 18, True)
        ' The filter grid gets the kit column definitions here, before the UOM section's ReDim
        ' replaces the array.
        Call InitSpreadFiltre(FPS_KIT_FILTRE, myColumns)


        '------------------------------------------------
        '----------------MISE EN FORME UOM---------------
        '------------------------------------------------
        ReDim myColumns(10)
        'INDEX
        myColumns(Constantes.FPS_COL_PN_UOM_INDEX).HeaderText = "INDEX"
        ' Eleven slots, 0 to 10. Widths in this grid are literal numbers (20, 60, 55 and 115)
        ' rather than FPS_COLWIDTH_* values, so changing those shared widths leaves this grid as
        ' it is.
        myColumns(Constantes.FPS_COL_PN_UOM_INDEX).Width = 20
        ' INDEX is hidden and given the literal width 20 instead of FPS_COLWIDTH_ID.
        myColumns(Constantes.FPS_COL_PN_UOM_INDEX).Visible = False
        myColumns(Constantes.FPS_COL_PN_UOM_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        'IDUOM
        myColumns(Constantes.FPS_COL_PN_UOM_IDUOM).HeaderText = "IDUOM"
        myColumns(Constantes.FPS_COL_PN_UOM_IDUOM).Width = 20
        myColumns(Constantes.FPS_COL_PN_UOM_IDUOM).Visible = False
        myColumns(Constantes.FPS_COL_PN_UOM_IDUOM).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        'Base value
        Constantes.FPS_COL_PN_UOM_LIBELLE = 1
        myColumns(Constantes.FPS_COL_PN_UOM_LIBELLE).HeaderText = ressource.GetString("Header_BaseValue")
        myColumns(Constantes.FPS_COL_PN_UOM_LIBELLE).Width = 60
        myColumns(Constantes.FPS_COL_PN_UOM_LIBELLE).Visible = True
        ' Base value is an editable number cell, right aligned, and the first column of the UOM
        ' grid that accepts input.
        myColumns(Constantes.FPS_COL_PN_UOM_LIBELLE).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(Constantes.FPS_COL_PN_UOM_LIBELLE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        myColumns(Constantes.FPS_COL_PN_UOM_LIBELLE).Locked = False
        'Base
        myColumns(Constantes.FPS_COL_PN_UOM_BASE).HeaderText = "Base"
        ' The header is the literal "Base" rather than a resource string, so it reads the same in
        ' every language.
        myColumns(Constantes.FPS_COL_PN_UOM_BASE).Width = 60
        ' Base is shown through a literal True. No column of the UOM grid reads a visibility flag
        ' from Constantes, so hiding one means editing this section.
        myColumns(Constantes.FPS_COL_PN_UOM_BASE).Visible = True
        myColumns(Constantes.FPS_COL_PN_UOM_BASE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_UOM_BASE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        ' Base is read-only text, while the base-value column set just above can be edited.
        myColumns(Constantes.FPS_COL_PN_UOM_BASE).Locked = True
        'UOM
        Constantes.FPS_COL_PN_UOM_LIBELLE = 5
        myColumns(Constantes.FPS_COL_PN_UOM_LIBELLE).HeaderText = ressource.GetString("Header_UOM")
        myColumns(Constantes.FPS_COL_PN_UOM_LIBELLE).Width = 60
        myColumns(Constantes.FPS_COL_PN_UOM_LIBELLE).Visible = True
        myColumns(Constantes.FPS_COL_PN_UOM_LIBELLE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_UOM_LIBELLE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_UOM_LIBELLE).Locked = True
        'Value UOM
        Constantes.FPS_COL_PN_UOM_VALUE = 4
        ' FPS_COL_PN_UOM_VALUE was assigned 4 on the line above, again by assignment, so this
        ' block writes slot 4 and the member keeps the value 4 afterwards.
        myColumns(Constantes.FPS_COL_PN_UOM_VALUE).HeaderText = ressource.GetString("Header_ValueUOM")
        myColumns(Constantes.FPS_COL_PN_UOM_VALUE).Width = 60
        myColumns(Constantes.FPS_COL_PN_UOM_VALUE).Visible = True
        myColumns(Constantes.FPS_COL_PN_UOM_VALUE).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(Constantes.FPS_COL_PN_UOM_VALUE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        ' The UOM value can be edited; the base column and the UOM label next to it stay
        ' read-only.
        myColumns(Constantes.FPS_COL_PN_UOM_VALUE).Locked = False
        'divisible
        Constantes.FPS_COL_PN_UOM_DIVISIBLE = 6
        ' DIVISIBLE is assigned 6 just above, so the checkbox column goes into slot 6.
        myColumns(Constantes.FPS_COL_PN_UOM_DIVISIBLE).HeaderText = ressource.GetString("Header_Divisible")
        myColumns(Constantes.FPS_COL_PN_UOM_DIVISIBLE).Width = 55
        myColumns(Constantes.FPS_COL_PN_UOM_DIVISIBLE).Visible = True
        ' A CheckBoxCellType gives each row a tick box rather than text or a number. The column is
        ' centred under its header.
        myColumns(Constantes.FPS_COL_PN_UOM_DIVISIBLE).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        myColumns(Constantes.FPS_COL_PN_UOM_DIVISIBLE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        ' Divisible is a checkbox and can be ticked directly in the grid.
        myColumns(Constantes.FPS_COL_PN_UOM_DIVISIBLE).Locked = False
        'conv1
        Constantes.FPS_COL_PN_UOM_CONV1 = 7
        ' CONV1 and CONV2 are assigned 7 and 8 above their blocks, so the two conversion columns
        ' take slots 7 and 8 of the eleven created by the ReDim.
        myColumns(Constantes.FPS_COL_PN_UOM_CONV1).HeaderText = ressource.GetString("Header_Conv1")
        ' At 115, the conversion columns are the widest in this grid, against 60 for the value and
        ' label columns and 55 for the checkbox.
        myColumns(Constantes.FPS_COL_PN_UOM_CONV1).Width = 115
        myColumns(Constantes.FPS_COL_PN_UOM_CONV1).Visible = True
        myColumns(Constantes.FPS_COL_PN_UOM_CONV1).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_UOM_CONV1).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        ' Both conversion columns are read-only text, centred, and the widest in this grid.
        myColumns(Constantes.FPS_COL_PN_UOM_CONV1).Locked = True
        'conv2
        Constantes.FPS_COL_PN_UOM_CONV2 = 8
        myColumns(Constantes.FPS_COL_PN_UOM_CONV2).HeaderText = ressource.GetString("Header_Conv2")
        myColumns(Constantes.FPS_COL_PN_UOM_CONV2).Width = 115
        myColumns(Constantes.FPS_COL_PN_UOM_CONV2).Visible = True
        myColumns(Constantes.FPS_COL_PN_UOM_CONV2).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_UOM_CONV2).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        myColumns(Constantes.FPS_COL_PN_UOM_CONV2).Locked = True


        ' The UOM grid has no filter grid, and it passes 0 as the fourth argument where most grids
        ' pass 5, 3 or 2.
        Call InitSpread(FPS_UOM, myColumns, 0, 0, 18, True)
        '------------------------------------------------------------
        '----------------------MISE EN FORME QUOTATION---------------
        '------------------------------------------------------------
        ReDim myColumns(10)

        'IDQUOTATION
        myColumns(Constantes.FPS_COL_PN_QUOTATION_IDQUOTATION).HeaderText = "IDQUOTATION"
        ' Eleven slots, 0 to 10, all set below. Every visible column is read-only. The hidden id
        ' carries Champs "IDDEVISCLIENT".
        myColumns(Constantes.FPS_COL_PN_QUOTATION_IDQUOTATION).Width = Constantes.FPS_COLWIDTH_ID
        myColumns(Constantes.FPS_COL_PN_QUOTATION_IDQUOTATION).Visible = False
        myColumns(Constantes.FPS_COL_PN_QUOTATION_IDQUOTATION).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(Constantes.FPS_COL_PN_QUOTATION_IDQUOTATION).Champs = "IDDEVISCLIENT"
        myColumns(Constantes.FPS_COL_PN_QUOTATION_IDQUOTATION).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        'NUMBER
        myColumns(Constantes.FPS_COL_PN_QUOTATION_NUMBER).HeaderText = ressource.GetString("Header_QuotationNumber")
        ' Number, date, quantity and UOM use the shared NUMDOC, DATE, QTY and UOM widths, like the
        ' matching columns of the RFQ and order grids.
        myColumns(Constantes.FPS_COL_PN_QUOTATION_NUMBER).Width = Constantes.FPS_COLWIDTH_NUMDOC
        myColumns(Constantes.FPS_COL_PN_QUOTATION_NUMBER).Visible = Constantes.FPS_COL_PN_QUOTATION_NUMBER_VISIBLE
        myColumns(Constantes.FPS_COL_PN_QUOTATION_NUMBER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_QUOTATION_NUMBER).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_QUOTATION_NUMBER).Champs = "NUMDOC"
        myColumns(Constantes.FPS_COL_PN_QUOTATION_NUMBER).Locked = True
        'DATE
        myColumns(Constantes.FPS_COL_PN_QUOTATION_DATE).HeaderText = ressource.GetString("Header_Date")
        myColumns(Constantes.FPS_COL_PN_QUOTATION_DATE).Width = Constantes.FPS_COLWIDTH_DATE
        myColumns(Constantes.FPS_COL_PN_QUOTATION_DATE).Visible = Constantes.FPS_COL_PN_QUOTATION_DATE_VISIBLE
        myColumns(Constantes.FPS_COL_PN_QUOTATION_DATE).CellType = DateTimeCell
        myColumns(Constantes.FPS_COL_PN_QUOTATION_DATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        ' Champs "DATEDEVIS" is also the date string of the RFQ grid.
        myColumns(Constantes.FPS_COL_PN_QUOTATION_DATE).Champs = "DATEDEVIS"
        myColumns(Constantes.FPS_COL_PN_QUOTATION_DATE).Locked = True
        'QTY
        myColumns(Constantes.FPS_COL_PN_QUOTATION_QTY).HeaderText = ressource.GetString("Header_Qty")
        myColumns(Constantes.FPS_COL_PN_QUOTATION_QTY).Width = Constantes.FPS_COLWIDTH_QTY
        myColumns(Constantes.FPS_COL_PN_QUOTATION_QTY).Visible = Constantes.FPS_COL_PN_QUOTATION_QTY_VISIBLE
        myColumns(Constantes.FPS_COL_PN_QUOTATION_QTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(Constantes.FPS_COL_PN_QUOTATION_QTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        ' Champs "QTE" is the quantity string in the quotation, RFQ and both order grids.
        myColumns(Constantes.FPS_COL_PN_QUOTATION_QTY).Champs = "QTE"
        myColumns(Constantes.FPS_COL_PN_QUOTATION_QTY).Locked = True
        'UOM
        myColumns(Constantes.FPS_COL_PN_QUOTATION_UOM).HeaderText = ressource.GetString("Header_UOM")
        myColumns(Constantes.FPS_COL_PN_QUOTATION_UOM).Width = Constantes.FPS_COLWIDTH_UOM
        myColumns(Constantes.FPS_COL_PN_QUOTATION_UOM).Visible = Constantes.FPS_COL_PN_QUOTATION_UOM_VISIBLE
        myColumns(Constantes.FPS_COL_PN_QUOTATION_UOM).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_QUOTATION_UOM).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        ' Champs "UOM" is shared by every UOM column that has a Champs value: the two stock grids,
        ' the quotation and RFQ grids and both order grids.
        myColumns(Constantes.FPS_COL_PN_QUOTATION_UOM).Champs = "UOM"
        myColumns(Constantes.FPS_COL_PN_QUOTATION_UOM).Locked = True
        'Cond
        myColumns(Constantes.FPS_COL_PN_QUOTATION_COND).HeaderText = ressource.GetString("Header_Cond")
        myColumns(Constantes.FPS_COL_PN_QUOTATION_COND).Width = Constantes.FPS_COLWIDTH_CD
        myColumns(Constantes.FPS_COL_PN_QUOTATION_COND).Visible = Constantes.FPS_COL_PN_QUOTATION_COND_VISIBLE
        ' Condition uses Champs "LIBELLE" here and in the RFQ grid. The stock grids use "COND" and
        ' the order grids use "CONDITION" for the same header.
        myColumns(Constantes.FPS_COL_PN_QUOTATION_COND).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_QUOTATION_COND).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_QUOTATION_COND).Champs = "LIBELLE"
        myColumns(Constantes.FPS_COL_PN_QUOTATION_COND).Locked = True
        'unit price
        myColumns(Constantes.FPS_COL_PN_QUOTATION_UNIT_PRICE).HeaderText = ressource.GetString("Header_SalePrice")
        myColumns(Constantes.FPS_COL_PN_QUOTATION_UNIT_PRICE).Width = Constantes.FPS_COLWIDTH_PRICE
        myColumns(Constantes.FPS_COL_PN_QUOTATION_UNIT_PRICE).Visible = Constantes.FPS_COL_PN_QUOTATION_UNIT_PRICE_VISIBLE
        ' The quotation price uses the shared PriceCell under the sale-price header. The RFQ and
        ' vendor-order grids use it under the unit-price header instead.
        myColumns(Constantes.FPS_COL_PN_QUOTATION_UNIT_PRICE).CellType = PriceCell
        myColumns(Constantes.FPS_COL_PN_QUOTATION_UNIT_PRICE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        ' Champs "PRIXUNITV" is shared with the customer-order price. The RFQ price uses
        ' "PRIXUNIT" and the vendor-order price uses "PRIX".
        myColumns(Constantes.FPS_COL_PN_QUOTATION_UNIT_PRICE).Champs = "PRIXUNITV"
        myColumns(Constantes.FPS_COL_PN_QUOTATION_UNIT_PRICE).Locked = True
        'CURRENCY
        myColumns(Constantes.FPS_COL_PN_QUOTATION_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        myColumns(Constantes.FPS_COL_PN_QUOTATION_CURRENCY).Width = Constantes.FPS_COLWIDTH_CURRENCY
        myColumns(Constantes.FPS_COL_PN_QUOTATION_CURRENCY).Visible = Constantes.FPS_COL_PN_QUOTATION_CURRENCY_VISIBLE
        myColumns(Constantes.FPS_COL_PN_QUOTATION_CURRENCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_QUOTATION_CURRENCY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_QUOTATION_CURRENCY).Champs = "DEVISE"
        myColumns(Constantes.FPS_COL_PN_QUOTATION_CURRENCY).Locked = True
        'STATUS
        myColumns(Constantes.FPS_COL_PN_QUOTATION_STATUS).HeaderText = ressource.GetString("Header_Status")
        ' FPS_COLWIDTH_STATUS and Champs "STATUT" are shared by the status columns of the
        ' quotation, RFQ, order and invoice grids.
        myColumns(Constantes.FPS_COL_PN_QUOTATION_STATUS).Width = Constantes.FPS_COLWIDTH_STATUS
        myColumns(Constantes.FPS_COL_PN_QUOTATION_STATUS).Visible = Constantes.FPS_COL_PN_QUOTATION_STATUS_VISIBLE
        myColumns(Constantes.FPS_COL_PN_QUOTATION_STATUS).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_QUOTATION_STATUS).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_QUOTATION_STATUS).Champs = "STATUT"
        myColumns(Constantes.FPS_COL_PN_QUOTATION_STATUS).Locked = True
        'THIRD
        myColumns(Constantes.FPS_COL_PN_QUOTATION_THIRD).HeaderText = ressource.GetString("Header_Customer")
        ' The THIRD column is headed as the customer here and as the vendor in the RFQ grid, over
        ' the same Champs "TIERS".
        myColumns(Constantes.FPS_COL_PN_QUOTATION_THIRD).Width = Constantes.FPS_COLWIDTH_THIRD
        myColumns(Constantes.FPS_COL_PN_QUOTATION_THIRD).Visible = Constantes.FPS_COL_PN_QUOTATION_THIRD_VISIBLE
        myColumns(Constantes.FPS_COL_PN_QUOTATION_THIRD).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_QUOTATION_THIRD).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_QUOTATION_THIRD).Champs = "TIERS"
        myColumns(Constantes.FPS_COL_PN_QUOTATION_THIRD).Locked = True
        'CMDCLIENT
        myColumns(Constantes.FPS_COL_PN_QUOTATION_ORDER_NUMBER).HeaderText = ressource.GetString("Header_OrderNumber")
        myColumns(Constantes.FPS_COL_PN_QUOTATION_ORDER_NUMBER).Width = Constantes.FPS_COLWIDTH_NUMDOC
        myColumns(Constantes.FPS_COL_PN_QUOTATION_ORDER_NUMBER).Visible = Constantes.FPS_COL_PN_QUOTATION_ORDER_NUMBER_VISIBLE
        myColumns(Constantes.FPS_COL_PN_QUOTATION_ORDER_NUMBER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_QUOTATION_ORDER_NUMBER).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        ' The order number is read-only text with the document-number width and carries Champs
        ' "CMDCLIENT".
        myColumns(Constantes.FPS_COL_PN_QUOTATION_ORDER_NUMBER).Champs = "CMDCLIENT"
        myColumns(Constantes.FPS_COL_PN_QUOTATION_ORDER_NUMBER).Locked = True


        ' The quotation grid passes 3 as the fourth argument. The RFQ, order and invoice grids
        ' pass 3 as well.
        Call InitSpread(FPS_QUOTATION, myColumns, 0, 3, 18, True)
        ' The filter grid is given the same eleven quotation columns, before the RFQ section's
        ' ReDim.
        Call InitSpreadFiltre(FPS_QUOTATION_FILTRE, myColumns)


        '------------------------------------------------------------
        '----------------------MISE EN FORME RFQ---------------
        '------------------------------------------------------------
        ReDim myColumns(10)

        'IDRFQ
        myColumns(Constantes.FPS_COL_PN_RFQ_IDRFQ).HeaderText = "IDRFQ"
        ' This has the same eleven-slot layout as the quotation grid. It differs in the hidden id
        ' (Champs "IDDEVISFOUR"), the vendor header on THIRD and the order number read from
        ' "CMDFOUR".
        myColumns(Constantes.FPS_COL_PN_RFQ_IDRFQ).Width = Constantes.FPS_COLWIDTH_ID
        ' The hidden RFQ id is a number cell with no lock, like the quotation id.
        myColumns(Constantes.FPS_COL_PN_RFQ_IDRFQ).Visible = False
        myColumns(Constantes.FPS_COL_PN_RFQ_IDRFQ).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(Constantes.FPS_COL_PN_RFQ_IDRFQ).Champs = "IDDEVISFOUR"
        myColumns(Constantes.FPS_COL_PN_RFQ_IDRFQ).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        'NUMBER
        myColumns(Constantes.FPS_COL_PN_RFQ_NUMBER).HeaderText = ressource.GetString("Header_RFQNumber")
        ' Apart from its header key, the number column is the same as the quotation number, down
        ' to its Champs "NUMDOC".
        myColumns(Constantes.FPS_COL_PN_RFQ_NUMBER).Width = Constantes.FPS_COLWIDTH_NUMDOC
        myColumns(Constantes.FPS_COL_PN_RFQ_NUMBER).Visible = Constantes.FPS_COL_PN_RFQ_NUMBER_VISIBLE
        myColumns(Constantes.FPS_COL_PN_RFQ_NUMBER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_RFQ_NUMBER).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_RFQ_NUMBER).Champs = "NUMDOC"
        myColumns(Constantes.FPS_COL_PN_RFQ_NUMBER).Locked = True
        'DATE
        myColumns(Constantes.FPS_COL_PN_RFQ_DATE).HeaderText = ressource.GetString("Header_Date")
        myColumns(Constantes.FPS_COL_PN_RFQ_DATE).Width = Constantes.FPS_COLWIDTH_DATE
        myColumns(Constantes.FPS_COL_PN_RFQ_DATE).Visible = Constantes.FPS_COL_PN_RFQ_DATE_VISIBLE
        myColumns(Constantes.FPS_COL_PN_RFQ_DATE).CellType = DateTimeCell
        myColumns(Constantes.FPS_COL_PN_RFQ_DATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_RFQ_DATE).Champs = "DATEDEVIS"
        myColumns(Constantes.FPS_COL_PN_RFQ_DATE).Locked = True
        'QTY
        myColumns(Constantes.FPS_COL_PN_RFQ_QTY).HeaderText = ressource.GetString("Header_Qty")
        myColumns(Constantes.FPS_COL_PN_RFQ_QTY).Width = Constantes.FPS_COLWIDTH_QTY
        myColumns(Constantes.FPS_COL_PN_RFQ_QTY).Visible = Constantes.FPS_COL_PN_RFQ_QTY_VISIBLE
        myColumns(Constantes.FPS_COL_PN_RFQ_QTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(Constantes.FPS_COL_PN_RFQ_QTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        myColumns(Constantes.FPS_COL_PN_RFQ_QTY).Champs = "QTE"
        myColumns(Constantes.FPS_COL_PN_RFQ_QTY).Locked = True
        'UOM
        myColumns(Constantes.FPS_COL_PN_RFQ_UOM).HeaderText = ressource.GetString("Header_UOM")
        myColumns(Constantes.FPS_COL_PN_RFQ_UOM).Width = Constantes.FPS_COLWIDTH_UOM
        myColumns(Constantes.FPS_COL_PN_RFQ_UOM).Visible = Constantes.FPS_COL_PN_RFQ_UOM_VISIBLE
        myColumns(Constantes.FPS_COL_PN_RFQ_UOM).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_RFQ_UOM).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_RFQ_UOM).Champs = "UOM"
        myColumns(Constantes.FPS_COL_PN_RFQ_UOM).Locked = True
        'Cond
        myColumns(Constantes.FPS_COL_PN_RFQ_COND).HeaderText = ressource.GetString("Header_Cond")
        myColumns(Constantes.FPS_COL_PN_RFQ_COND).Width = Constantes.FPS_COLWIDTH_CD
        myColumns(Constantes.FPS_COL_PN_RFQ_COND).Visible = Constantes.FPS_COL_PN_RFQ_COND_VISIBLE
        myColumns(Constantes.FPS_COL_PN_RFQ_COND).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_RFQ_COND).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_RFQ_COND).Champs = "LIBELLE"
        myColumns(Constantes.FPS_COL_PN_RFQ_COND).Locked = True
        'unit price
        myColumns(Constantes.FPS_COL_PN_RFQ_UNIT_PRICE).HeaderText = ressource.GetString("Header_UnitPrice")
        myColumns(Constantes.FPS_COL_PN_RFQ_UNIT_PRICE).Width = Constantes.FPS_COLWIDTH_PRICE
        myColumns(Constantes.FPS_COL_PN_RFQ_UNIT_PRICE).Visible = Constantes.FPS_COL_PN_RFQ_UNIT_PRICE_VISIBLE
        ' This is again the shared PriceCell. The RFQ price is the only column in this method that
        ' carries Champs "PRIXUNIT".
        myColumns(Constantes.FPS_COL_PN_RFQ_UNIT_PRICE).CellType = PriceCell
        myColumns(Constantes.FPS_COL_PN_RFQ_UNIT_PRICE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        myColumns(Constantes.FPS_COL_PN_RFQ_UNIT_PRICE).Champs = "PRIXUNIT"
        myColumns(Constantes.FPS_COL_PN_RFQ_UNIT_PRICE).Locked = True
        'CURRENCY
        myColumns(Constantes.FPS_COL_PN_RFQ_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        myColumns(Constantes.FPS_COL_PN_RFQ_CURRENCY).Width = Constantes.FPS_COLWIDTH_CURRENCY
        myColumns(Constantes.FPS_COL_PN_RFQ_CURRENCY).Visible = Constantes.FPS_COL_PN_RFQ_CURRENCY_VISIBLE
        myColumns(Constantes.FPS_COL_PN_RFQ_CURRENCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_RFQ_CURRENCY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_RFQ_CURRENCY).Champs = "DEVISE"
        myColumns(Constantes.FPS_COL_PN_RFQ_CURRENCY).Locked = True
        'STATUS
        myColumns(Constantes.FPS_COL_PN_RFQ_STATUS).HeaderText = ressource.GetString("Header_Status")
        myColumns(Constantes.FPS_COL_PN_RFQ_STATUS).Width = Constantes.FPS_COLWIDTH_STATUS
        myColumns(Constantes.FPS_COL_PN_RFQ_STATUS).Visible = Constantes.FPS_COL_PN_RFQ_STATUS_VISIBLE
        myColumns(Constantes.FPS_COL_PN_RFQ_STATUS).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_RFQ_STATUS).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_RFQ_STATUS).Champs = "STATUT"
        myColumns(Constantes.FPS_COL_PN_RFQ_STATUS).Locked = True
        'THIRD
        myColumns(Constantes.FPS_COL_PN_RFQ_THIRD).HeaderText = ressource.GetString("Header_Vendor")
        myColumns(Constantes.FPS_COL_PN_RFQ_THIRD).Width = Constantes.FPS_COLWIDTH_THIRD
        myColumns(Constantes.FPS_COL_PN_RFQ_THIRD).Visible = Constantes.FPS_COL_PN_RFQ_THIRD_VISIBLE
        myColumns(Constantes.FPS_COL_PN_RFQ_THIRD).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_RFQ_THIRD).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_RFQ_THIRD).Champs = "TIERS"
        myColumns(Constantes.FPS_COL_PN_RFQ_THIRD).Locked = True
        'CMDFOUR
        myColumns(Constantes.FPS_COL_PN_RFQ_ORDER_NUMBER).HeaderText = ressource.GetString("Header_OrderNumber")
        myColumns(Constantes.FPS_COL_PN_RFQ_ORDER_NUMBER).Width = Constantes.FPS_COLWIDTH_NUMDOC
        myColumns(Constantes.FPS_COL_PN_RFQ_ORDER_NUMBER).Visible = Constantes.FPS_COL_PN_RFQ_ORDER_NUMBER_VISIBLE
        myColumns(Constantes.FPS_COL_PN_RFQ_ORDER_NUMBER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_RFQ_ORDER_NUMBER).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_RFQ_ORDER_NUMBER).Champs = "CMDFOUR"
        myColumns(Constantes.FPS_COL_PN_RFQ_ORDER_NUMBER).Locked = True


        ' The RFQ grid receives the same arguments as the quotation grid.
        Call InitSpread(FPS_RFQ, myColumns, 0, 3, 18, True)
        ' Same pattern as the quotation grid: the RFQ filter is built from the RFQ array before it
        ' is replaced.
        Call InitSpreadFiltre(FPS_RFQ_FILTRE, myColumns)


        '-------------------------------------------------
        '----------------MISE EN FORME PRICELIST---------
        '-------------------------------------------------
        ReDim myColumns(15)
        'INDEX
        myColumns(Constantes.FPS_COL_PN_PRICELIST_INDEX).HeaderText = "INDEX"
        ' Sixteen slots, 0 to 15. All are set below, the last one through m_idIsSupplier.
        myColumns(Constantes.FPS_COL_PN_PRICELIST_INDEX).Width = Constantes.FPS_COLWIDTH_ID
        ' The hidden index sets no alignment or lock, in the same pattern as the alternate and kit
        ' ids.
        myColumns(Constantes.FPS_COL_PN_PRICELIST_INDEX).Visible = False
        myColumns(Constantes.FPS_COL_PN_PRICELIST_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        'code four
        myColumns(Constantes.FPS_COL_PN_PRICELIST_VENDORCODE).HeaderText = ressource.GetString("Header_Code")
        ' Vendor code is sized by FPS_COLWIDTH_CODE, a constant that no other column in this
        ' method uses.
        myColumns(Constantes.FPS_COL_PN_PRICELIST_VENDORCODE).Width = Constantes.FPS_COLWIDTH_CODE
        myColumns(Constantes.FPS_COL_PN_PRICELIST_VENDORCODE).Visible = Constantes.FPS_COL_PN_PRICELIST_VENDORCODE_VISIBLE
        myColumns(Constantes.FPS_COL_PN_PRICELIST_VENDORCODE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_PRICELIST_VENDORCODE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        ' Vendor code and name are read-only. In this grid they and the certification text are the
        ' only locked columns that can be shown.
        myColumns(Constantes.FPS_COL_PN_PRICELIST_VENDORCODE).Locked = True
        'name four
        myColumns(Constantes.FPS_COL_PN_PRICELIST_VENDORNAME).HeaderText = ressource.GetString("Header_Name")
        myColumns(Constantes.FPS_COL_PN_PRICELIST_VENDORNAME).Width = Constantes.FPS_COLWIDTH_NAME
        myColumns(Constantes.FPS_COL_PN_PRICELIST_VENDORNAME).Visible = Constantes.FPS_COL_PN_PRICELIST_VENDORNAME_VISIBLE
        myColumns(Constantes.FPS_COL_PN_PRICELIST_VENDORNAME).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_PRICELIST_VENDORNAME).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_PRICELIST_VENDORNAME).Locked = True
        'Cond
        myColumns(Constantes.FPS_COL_PN_PRICELIST_COND).HeaderText = ressource.GetString("Header_Cond")
        ' Condition takes FPS_COLWIDTH_CDCOMBO rather than FPS_COLWIDTH_CD, but its cell type is
        ' still a plain TextCellType.
        myColumns(Constantes.FPS_COL_PN_PRICELIST_COND).Width = Constantes.FPS_COLWIDTH_CDCOMBO
        myColumns(Constantes.FPS_COL_PN_PRICELIST_COND).Visible = Constantes.FPS_COL_PN_PRICELIST_COND_VISIBLE
        myColumns(Constantes.FPS_COL_PN_PRICELIST_COND).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_PRICELIST_COND).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        ' Condition can be edited here, unlike every other condition column in this method.
        myColumns(Constantes.FPS_COL_PN_PRICELIST_COND).Locked = False
        'MINQTY
        Dim CellNumberMin As New FarPoint.Win.Spread.CellType.NumberCellType    'def du type number
        ' The minimum quantity gets its own NumberCellType with no decimal places, so 5 shows as
        ' 5. Max quantity, lead time and MOQ below each get a separate instance, so changing the
        ' format of one does not reach the others.
        CellNumberMin.DecimalPlaces = 0
        myColumns(Constantes.FPS_COL_PN_PRICELIST_MINQTY).HeaderText = ressource.GetString("Header_MinQty")
        myColumns(Constantes.FPS_COL_PN_PRICELIST_MINQTY).Width = Constantes.FPS_COLWIDTH_QTY
        myColumns(Constantes.FPS_COL_PN_PRICELIST_MINQTY).Visible = Constantes.FPS_COL_PN_PRICELIST_MINQTY_VISIBLE
        myColumns(Constantes.FPS_COL_PN_PRICELIST_MINQTY).CellType = CellNumberMin
        ' Minimum quantity is left aligned, unlike the right-aligned quantities of the stock and
        ' order grids. Maximum quantity, lead time and MOQ are left aligned as well.
        myColumns(Constantes.FPS_COL_PN_PRICELIST_MINQTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_PRICELIST_MINQTY).Locked = False
        'MAXQTY
        Dim CellNumberMax As New FarPoint.Win.Spread.CellType.NumberCellType    'def du type number
        ' A separate integer cell type for the maximum quantity, independent of the minimum one.
        CellNumberMax.DecimalPlaces = 0
        myColumns(Constantes.FPS_COL_PN_PRICELIST_MAXQTY).HeaderText = ressource.GetString("Header_MaxQty")
        myColumns(Constantes.FPS_COL_PN_PRICELIST_MAXQTY).Width = Constantes.FPS_COLWIDTH_QTY
        myColumns(Constantes.FPS_COL_PN_PRICELIST_MAXQTY).Visible = Constantes.FPS_COL_PN_PRICELIST_MAXQTY_VISIBLE
        myColumns(Constantes.FPS_COL_PN_PRICELIST_MAXQTY).CellType = CellNumberMax
        myColumns(Constantes.FPS_COL_PN_PRICELIST_MAXQTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_PRICELIST_MAXQTY).Locked = False


        'UOM
        myColumns(Constantes.FPS_COL_PN_PRICELIST_UOM).HeaderText = ressource.GetString("Header_UOM")
        myColumns(Constantes.FPS_COL_PN_PRICELIST_UOM).Width = Constantes.FPS_COLWIDTH_UOM
        myColumns(Constantes.FPS_COL_PN_PRICELIST_UOM).Visible = Constantes.FPS_COL_PN_PRICELIST_UOM_VISIBLE
        myColumns(Constantes.FPS_COL_PN_PRICELIST_UOM).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_PRICELIST_UOM).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        ' The kit and the price list are the only grids whose UOM column is unlocked. Every other
        ' UOM column in this method is read-only.
        myColumns(Constantes.FPS_COL_PN_PRICELIST_UOM).Locked = False
        'price
        myColumns(Constantes.FPS_COL_PN_PRICELIST_UNIT_PRICE).HeaderText = ressource.GetString("Header_UnitPrice")
        myColumns(Constantes.FPS_COL_PN_PRICELIST_UNIT_PRICE).Width = Constantes.FPS_COLWIDTH_PRICE
        myColumns(Constantes.FPS_COL_PN_PRICELIST_UNIT_PRICE).Visible = Constantes.FPS_COL_PN_PRICELIST_UNIT_PRICE_VISIBLE
        ' Unit price shares PriceCell with the read-only price columns of the other grids but is
        ' unlocked here.
        myColumns(Constantes.FPS_COL_PN_PRICELIST_UNIT_PRICE).CellType = PriceCell
        myColumns(Constantes.FPS_COL_PN_PRICELIST_UNIT_PRICE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        myColumns(Constantes.FPS_COL_PN_PRICELIST_UNIT_PRICE).Locked = False
        'currency
        myColumns(Constantes.FPS_COL_PN_PRICELIST_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        myColumns(Constantes.FPS_COL_PN_PRICELIST_CURRENCY).Width = Constantes.FPS_COLWIDTH_CURRENCY
        ' Currency takes the unit-price visibility flag rather than a flag of its own, so the two
        ' columns are shown or hidden together.
        myColumns(Constantes.FPS_COL_PN_PRICELIST_CURRENCY).Visible = Constantes.FPS_COL_PN_PRICELIST_UNIT_PRICE_VISIBLE
        ' Currency is editable free text here. It is the only currency column in this method that
        ' is not read-only.
        myColumns(Constantes.FPS_COL_PN_PRICELIST_CURRENCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_PRICELIST_CURRENCY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_PRICELIST_CURRENCY).Locked = False
        'lead time
        Dim CellNumberLeadTime As New FarPoint.Win.Spread.CellType.NumberCellType    'def du type number
        ' Lead time is shown as a whole number, for example 30 rather than 30 with decimals.
        CellNumberLeadTime.DecimalPlaces = 0
        myColumns(Constantes.FPS_COL_PN_PRICELIST_LEAD_TIME).HeaderText = ressource.GetString("Header_LeadTime")
        ' Lead time has its own width constant, FPS_COLWIDTH_LEADTIME, which no other column uses.
        myColumns(Constantes.FPS_COL_PN_PRICELIST_LEAD_TIME).Width = Constantes.FPS_COLWIDTH_LEADTIME
        myColumns(Constantes.FPS_COL_PN_PRICELIST_LEAD_TIME).Visible = Constantes.FPS_COL_PN_PRICELIST_LEAD_TIME_VISIBLE
        myColumns(Constantes.FPS_COL_PN_PRICELIST_LEAD_TIME).CellType = CellNumberLeadTime
        myColumns(Constantes.FPS_COL_PN_PRICELIST_LEAD_TIME).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_PRICELIST_LEAD_TIME).Locked = False
        'Price update date
        myColumns(Constantes.FPS_COL_PN_PRICELIST_PRICE_DATE).HeaderText = ressource.GetString("Header_PriceDate")
        myColumns(Constantes.FPS_COL_PN_PRICELIST_PRICE_DATE).Width = Constantes.FPS_COLWIDTH_DATE
        myColumns(Constantes.FPS_COL_PN_PRICELIST_PRICE_DATE).Visible = Constantes.FPS_COL_PN_PRICELIST_PRICE_DATE_VISIBLE
        ' The price date shares DateTimeCell and is unlocked here. Every other date column in this
        ' method is read-only, except the invoice dates, which set no lock at all.
        myColumns(Constantes.FPS_COL_PN_PRICELIST_PRICE_DATE).CellType = DateTimeCell
        myColumns(Constantes.FPS_COL_PN_PRICELIST_PRICE_DATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_PRICELIST_PRICE_DATE).Locked = False
        'Price update date refresh button
        Dim Refresh As New FarPoint.Win.Spread.CellType.ButtonCellType
        ' The button shows the image stored under "Refresh" in images and sets no text, unlike the
        ' "..." buttons elsewhere.
        Refresh.Picture = images.GetObject("Refresh")
        ' This header is a single space rather than the empty string used by the certification
        ' button columns.
        myColumns(Constantes.FPS_COL_PN_PRICELIST_PRICE_DATE_Refresh).HeaderText = " "
        myColumns(Constantes.FPS_COL_PN_PRICELIST_PRICE_DATE_Refresh).Width = Constantes.FPS_COLWIDTH_BUTTON
        ' The refresh button follows the price-date visibility flag, so it appears and disappears
        ' with the date column it sits beside.
        myColumns(Constantes.FPS_COL_PN_PRICELIST_PRICE_DATE_Refresh).Visible = Constantes.FPS_COL_PN_PRICELIST_PRICE_DATE_VISIBLE
        myColumns(Constantes.FPS_COL_PN_PRICELIST_PRICE_DATE_Refresh).CellType = Refresh
        ' The refresh button is centred. None of the "..." button columns sets an alignment.
        myColumns(Constantes.FPS_COL_PN_PRICELIST_PRICE_DATE_Refresh).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        ' The button column is unlocked so the refresh button can be pressed.
        myColumns(Constantes.FPS_COL_PN_PRICELIST_PRICE_DATE_Refresh).Locked = False
        'MOQ
        Dim CellNumberMOQ As New FarPoint.Win.Spread.CellType.NumberCellType    'def du type number
        ' MOQ is also kept to whole numbers, in its own cell type instance.
        CellNumberMOQ.DecimalPlaces = 0
        myColumns(Constantes.FPS_COL_PN_PRICELIST_MOQ).HeaderText = ressource.GetString("Header_MOQ")
        myColumns(Constantes.FPS_COL_PN_PRICELIST_MOQ).Width = Constantes.FPS_COLWIDTH_QTY
        myColumns(Constantes.FPS_COL_PN_PRICELIST_MOQ).Visible = Constantes.FPS_COL_PN_PRICELIST_MOQ_VISIBLE
        myColumns(Constantes.FPS_COL_PN_PRICELIST_MOQ).CellType = CellNumberMOQ
        myColumns(Constantes.FPS_COL_PN_PRICELIST_MOQ).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_PRICELIST_MOQ).Locked = False
        'Certification
        myColumns(Constantes.FPS_COL_PN_PRICELIST_CERTIF).HeaderText = ressource.GetString("Header_Certification")
        myColumns(Constantes.FPS_COL_PN_PRICELIST_CERTIF).Width = Constantes.FPS_COLWIDTH_CERTIFICATION
        ' Certification here is always visible, with no visibility setting. The certification
        ' columns in the stock grids each read a flag from Constantes instead.
        myColumns(Constantes.FPS_COL_PN_PRICELIST_CERTIF).Visible = True
        ' The certification text is read-only and, like every price-list column, carries no Champs
        ' value.
        myColumns(Constantes.FPS_COL_PN_PRICELIST_CERTIF).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_PRICELIST_CERTIF).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_PRICELIST_CERTIF).Locked = True
        'Certification button
        Dim CertifButton As New FarPoint.Win.Spread.CellType.ButtonCellType
        ' CertifButton is a separate "..." button type from locButton and element. Its caption can
        ' therefore change without touching the stores or stock-detail buttons.
        CertifButton.Text = "..."
        myColumns(Constantes.FPS_COL_PN_PRICELIST_CERTIF_BUTTON).HeaderText = ""
        ' This button uses FPS_COLWIDTH_BUTTON, as the stores location button does, and is always
        ' visible together with the certification column.
        myColumns(Constantes.FPS_COL_PN_PRICELIST_CERTIF_BUTTON).Width = Constantes.FPS_COLWIDTH_BUTTON
        myColumns(Constantes.FPS_COL_PN_PRICELIST_CERTIF_BUTTON).Visible = True
        myColumns(Constantes.FPS_COL_PN_PRICELIST_CERTIF_BUTTON).CellType = CertifButton
        myColumns(Constantes.FPS_COL_PN_PRICELIST_CERTIF_BUTTON).Locked = False
        'ISSUPPLIER
        myColumns(m_idIsSupplier).HeaderText = "issupplier"
        ' This column is indexed by the form member m_idIsSupplier rather than a Constantes value.
        ' It must lie in 0 to 15 and differ from every other price-list index, or it replaces that
        ' column's settings. The column is always hidden.
        myColumns(m_idIsSupplier).Width = Constantes.FPS_COLWIDTH_ID
        ' The hidden column has the common id width. Its header "issupplier" is a literal and
        ' would only show if Visible were changed.
        myColumns(m_idIsSupplier).Visible = False
        myColumns(m_idIsSupplier).CellType = New FarPoint.Win.Spread.CellType.NumberCellType


        Call InitSpread(FPS_PRICELIST, myColumns, 0, 5, 18, True)
        ' The price-list filter receives the full sixteen-slot array, including the hidden
        ' m_idIsSupplier column and both button columns.
        Call Module1.InitSpreadFiltre(FPS_PRICELIST_FILTRE, myColumns)


        'Certification
        FPS_PRICELIST_Sheet1.RowHeader.ColumnCount = 2
        ' Columns(1) of the row header exists only because ColumnCount was just raised to 2. The
        ' two lines must stay in this order, or index 1 is out of range. The added row-header
        ' column is 20 wide and starts hidden.
        FPS_PRICELIST_Sheet1.RowHeader.Columns(1).Width = 20
        FPS_PRICELIST_Sheet1.RowHeader.Columns(1).Visible = False
        ' The certification header spans CERTIF and the column after it, the "..." button with an
        ' empty header. This holds only while FPS_COL_PN_PRICELIST_CERTIF_BUTTON equals CERTIF +
        ' 1.
        FPS_PRICELIST_Sheet1.ColumnHeader.Cells(0, Constantes.FPS_COL_PN_PRICELIST_CERTIF).ColumnSpan = 2

        ' Typing into a price-list cell replaces its content instead of adding to it. This grid
        ' has more editable columns than any other here: condition, minimum and maximum quantity,
        ' UOM, unit price, currency, lead time, price date, MOQ and both buttons. Certification
        ' text stays read-only.
        FPS_PRICELIST.EditModeReplace = True
        ' The price list is the only grid here that sets EditModeReplace. It also shares the
        ' floating tip policy with the two stock grids.
        FPS_PRICELIST.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating

        '-------------------------------------------
        '----------------MISE EN FORME REQUISITION-----------
        '-------------------------------------------
        ReDim myColumns(11)
        'IDORDER
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_IDORDER).HeaderText = "IDORDER"
        ' Twelve slots, 0 to 11, indexed by the FPS_COL_PN_CUSTOMERS_ORDERS_* values, with the
        ' number headed by Header_RequisitionNumber. The hidden id carries Champs "ID".
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_IDORDER).Width = Constantes.FPS_COLWIDTH_ID
        ' The hidden id carries Champs "ID" and sets no lock. The vendor-order id is set up the
        ' same way.
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_IDORDER).Visible = False
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_IDORDER).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_IDORDER).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_IDORDER).Champs = "ID"
        'NUMDOC
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_NUMBER).HeaderText = ressource.GetString("Header_RequisitionNumber")
        ' Number, date, quantity and UOM use the same shared widths as in the quotation grid.
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_NUMBER).Width = Constantes.FPS_COLWIDTH_NUMDOC
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_NUMBER).Visible = Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_NUMBER_VISIBLE
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_NUMBER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_NUMBER).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_NUMBER).Champs = "NUMDOC"
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_NUMBER).Locked = True
        'DATE
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_DATE).HeaderText = ressource.GetString("Header_Date")
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_DATE).Width = Constantes.FPS_COLWIDTH_DATE
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_DATE).Visible = Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_DATE_VISIBLE
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_DATE).CellType = DateTimeCell
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_DATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        ' Champs "DATECMD" is the date string of both order grids.
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_DATE).Champs = "DATECMD"
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_DATE).Locked = True
        'QTY
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_QTY).HeaderText = ressource.GetString("Header_Qty")
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_QTY).Width = Constantes.FPS_COLWIDTH_QTY
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_QTY).Visible = Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_QTY_VISIBLE
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_QTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_QTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_QTY).Champs = "QTE"
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_QTY).Locked = True
        'UOM
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_UOM).HeaderText = ressource.GetString("Header_UOM")
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_UOM).Width = Constantes.FPS_COLWIDTH_UOM
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_UOM).Visible = Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_UOM_VISIBLE
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_UOM).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_UOM).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_UOM).Champs = "UOM"
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_UOM).Locked = True
        'Cond
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_COND).HeaderText = ressource.GetString("Header_Cond")
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_COND).Width = Constantes.FPS_COLWIDTH_CD
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_COND).Visible = Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_COND_VISIBLE
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_COND).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_COND).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_COND).Champs = "CONDITION"
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_COND).Locked = True
        'unit price
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_UNIT_PRICE).HeaderText = ressource.GetString("Header_SalePrice")
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_UNIT_PRICE).Width = Constantes.FPS_COLWIDTH_PRICE
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_UNIT_PRICE).Visible = Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_UNIT_PRICE_VISIBLE
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_UNIT_PRICE).CellType = PriceCell
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_UNIT_PRICE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_UNIT_PRICE).Champs = "PRIXUNITV"
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_UNIT_PRICE).Locked = True
        'CURRENCY
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_CURRENCY).Width = Constantes.FPS_COLWIDTH_CURRENCY
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_CURRENCY).Visible = Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_CURRENCY_VISIBLE
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_CURRENCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_CURRENCY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_CURRENCY).Champs = "DEVISE"
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_CURRENCY).Locked = True
        'STATUS
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_STATUS).HeaderText = ressource.GetString("Header_Status")
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_STATUS).Width = Constantes.FPS_COLWIDTH_STATUS
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_STATUS).Visible = Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_STATUS_VISIBLE
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_STATUS).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_STATUS).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_STATUS).Champs = "STATUT"
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_STATUS).Locked = True
        'THIRD
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_THIRD).HeaderText = ressource.GetString("Header_Customer")
        ' The customer column reads Champs "CODENAME", where the quotation grid uses "TIERS".
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_THIRD).Width = Constantes.FPS_COLWIDTH_THIRD
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_THIRD).Visible = Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_THIRD_VISIBLE
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_THIRD).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_THIRD).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_THIRD).Champs = "CODENAME"
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_THIRD).Locked = True
        'REFCLIENT
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_REFCLIENT).HeaderText = ressource.GetString("Header_Refclient")
        ' FPS_COLWIDTH_REFCLIENT is used by this column and by the hidden order-type columns of
        ' both order grids.
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_REFCLIENT).Width = Constantes.FPS_COLWIDTH_REFCLIENT
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_REFCLIENT).Visible = Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_REFCLIENT_VISIBLE
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_REFCLIENT).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_REFCLIENT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_REFCLIENT).Champs = "REFCLIENT"
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_REFCLIENT).Locked = True

        'ordertype
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_ORDERTYPE).HeaderText = ressource.GetString("Header_Ordertype")
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_ORDERTYPE).Width = Constantes.FPS_COLWIDTH_REFCLIENT
        ' Order type is hidden outright, with no visibility setting, yet it still carries Champs
        ' "ORDERTYPE".
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_ORDERTYPE).Visible = False
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_ORDERTYPE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_ORDERTYPE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_ORDERTYPE).Champs = "ORDERTYPE"
        myColumns(Constantes.FPS_COL_PN_CUSTOMERS_ORDERS_ORDERTYPE).Locked = True


        ' The requisition grid receives the same arguments as the quotation grid, fourth argument
        ' 3.
        Call InitSpread(FPS_REQUISITION, myColumns, 0, 3, 18, True)
        ' The requisition filter grid takes the same twelve-slot array as the main grid.
        Call InitSpreadFiltre(FPS_REQUISITION_FILTRE, myColumns)

        '-------------------------------------------
        '----------------MISE EN FORME PO---------
        '-------------------------------------------
        ReDim myColumns(11)
        'IDORDER
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_IDORDER).HeaderText = "IDPO"
        ' Twelve slots, 0 to 11, indexed by the FPS_COL_PN_VENDORS_ORDERS_* values. Unlike the
        ' requisition grid, this one sets no REFCLIENT column.
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_IDORDER).Width = Constantes.FPS_COLWIDTH_ID
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_IDORDER).Visible = False
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_IDORDER).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_IDORDER).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_IDORDER).Champs = "ID"
        'NUMDOC
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_NUMBER).HeaderText = ressource.GetString("Header_PONumber")
        ' The PO number is headed by Header_PONumber, the same key as the PO-number columns of the
        ' two stock grids.
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_NUMBER).Width = Constantes.FPS_COLWIDTH_NUMDOC
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_NUMBER).Visible = Constantes.FPS_COL_PN_VENDORS_ORDERS_NUMBER_VISIBLE
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_NUMBER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_NUMBER).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_NUMBER).Champs = "NUMDOC"
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_NUMBER).Locked = True
        'DATE
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_DATE).HeaderText = ressource.GetString("Header_Date")
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_DATE).Width = Constantes.FPS_COLWIDTH_DATE
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_DATE).Visible = Constantes.FPS_COL_PN_VENDORS_ORDERS_DATE_VISIBLE
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_DATE).CellType = DateTimeCell
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_DATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_DATE).Champs = "DATECMD"
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_DATE).Locked = True
        'QTY
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_QTY).HeaderText = ressource.GetString("Header_Qty")
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_QTY).Width = Constantes.FPS_COLWIDTH_QTY
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_QTY).Visible = Constantes.FPS_COL_PN_VENDORS_ORDERS_QTY_VISIBLE
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_QTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_QTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_QTY).Champs = "QTE"
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_QTY).Locked = True
        'UOM
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_UOM).HeaderText = ressource.GetString("Header_UOM")
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_UOM).Width = Constantes.FPS_COLWIDTH_UOM
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_UOM).Visible = Constantes.FPS_COL_PN_VENDORS_ORDERS_UOM_VISIBLE
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_UOM).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_UOM).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_UOM).Champs = "UOM"
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_UOM).Locked = True
        'Cond
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_COND).HeaderText = ressource.GetString("Header_Cond")
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_COND).Width = Constantes.FPS_COLWIDTH_CD
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_COND).Visible = Constantes.FPS_COL_PN_VENDORS_ORDERS_COND_VISIBLE
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_COND).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_COND).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_COND).Champs = "CONDITION"
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_COND).Locked = True
        'unit price
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_UNIT_PRICE).HeaderText = ressource.GetString("Header_UnitPrice")
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_UNIT_PRICE).Width = Constantes.FPS_COLWIDTH_PRICE
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_UNIT_PRICE).Visible = Constantes.FPS_COL_PN_VENDORS_ORDERS_UNIT_PRICE_VISIBLE
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_UNIT_PRICE).CellType = PriceCell
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_UNIT_PRICE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        ' The vendor-order price reads Champs "PRIX", where the customer side uses "PRIXUNITV".
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_UNIT_PRICE).Champs = "PRIX"
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_UNIT_PRICE).Locked = True
        'CURRENCY
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_CURRENCY).Width = Constantes.FPS_COLWIDTH_CURRENCY
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_CURRENCY).Visible = Constantes.FPS_COL_PN_VENDORS_ORDERS_CURRENCY_VISIBLE
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_CURRENCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_CURRENCY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_CURRENCY).Champs = "DEVISE"
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_CURRENCY).Locked = True
        'STATUS
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_STATUS).HeaderText = ressource.GetString("Header_Status")
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_STATUS).Width = Constantes.FPS_COLWIDTH_STATUS
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_STATUS).Visible = Constantes.FPS_COL_PN_VENDORS_ORDERS_STATUS_VISIBLE
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_STATUS).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_STATUS).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_STATUS).Champs = "STATUT"
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_STATUS).Locked = True
        'THIRD
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_THIRD).HeaderText = ressource.GetString("Header_Vendor")
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_THIRD).Width = Constantes.FPS_COLWIDTH_THIRD
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_THIRD).Visible = Constantes.FPS_COL_PN_VENDORS_ORDERS_THIRD_VISIBLE
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_THIRD).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_THIRD).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        ' Vendor carries Champs "CODENAME", as the customer does in the requisition grid.
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_THIRD).Champs = "CODENAME"
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_THIRD).Locked = True
        'ordertype
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_ORDERTYPE).HeaderText = ressource.GetString("Header_Ordertype")
        ' Order type again borrows FPS_COLWIDTH_REFCLIENT, although this grid has no REFCLIENT
        ' column.
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_ORDERTYPE).Width = Constantes.FPS_COLWIDTH_REFCLIENT
        ' As on the customer side, order type is always hidden but keeps its Champs value.
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_ORDERTYPE).Visible = False
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_ORDERTYPE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_ORDERTYPE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_ORDERTYPE).Champs = "ORDERTYPE"
        myColumns(Constantes.FPS_COL_PN_VENDORS_ORDERS_ORDERTYPE).Locked = True


        Call InitSpread(FPS_PO, myColumns, 0, 3, 18, True)
        ' The PO filter grid takes the PO array before the effectivity section's ReDim.
        Call InitSpreadFiltre(FPS_PO_FILTRE, myColumns)

        '------------------------------------------------------------
        '----------------------MISE EN FORME EFFECTIVITY---------------
        '------------------------------------------------------------
        ReDim myColumns(2)

        'ID
        myColumns(Constantes.FPS_COL_PN_EFFECTIVITY_INDEX).HeaderText = "INDEX"
        ' Three slots, 0 to 2. Only the effectivity label is visible, and it is read-only.
        myColumns(Constantes.FPS_COL_PN_EFFECTIVITY_INDEX).Width = Constantes.FPS_COLWIDTH_ID
        ' Both effectivity ids are hidden, left-aligned number cells with no lock set.
        myColumns(Constantes.FPS_COL_PN_EFFECTIVITY_INDEX).Visible = False
        myColumns(Constantes.FPS_COL_PN_EFFECTIVITY_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(Constantes.FPS_COL_PN_EFFECTIVITY_INDEX).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        'IDEFFECTIVITY
        myColumns(Constantes.FPS_COL_PN_EFFECTIVITY_IDEFFECTIVITY).HeaderText = "IDEFFECTIVITE"
        ' The header "IDEFFECTIVITE" is a fixed string, not a resource key.
        myColumns(Constantes.FPS_COL_PN_EFFECTIVITY_IDEFFECTIVITY).Width = Constantes.FPS_COLWIDTH_ID
        myColumns(Constantes.FPS_COL_PN_EFFECTIVITY_IDEFFECTIVITY).Visible = False
        myColumns(Constantes.FPS_COL_PN_EFFECTIVITY_IDEFFECTIVITY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(Constantes.FPS_COL_PN_EFFECTIVITY_IDEFFECTIVITY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        'effectivity
        myColumns(Constantes.FPS_COL_PN_EFFECTIVITY_LIBELLE).HeaderText = ressource.GetString("Header_Effectivity")
        ' FPS_COLWIDTH_EFFECTIVITY is used only by this column.
        myColumns(Constantes.FPS_COL_PN_EFFECTIVITY_LIBELLE).Width = Constantes.FPS_COLWIDTH_EFFECTIVITY
        ' Visible is a literal True, so no flag in Constantes controls this column.
        myColumns(Constantes.FPS_COL_PN_EFFECTIVITY_LIBELLE).Visible = True
        myColumns(Constantes.FPS_COL_PN_EFFECTIVITY_LIBELLE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_EFFECTIVITY_LIBELLE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_EFFECTIVITY_LIBELLE).Locked = True


        ' The effectivity grid passes 5, like the stores grid, and gets no filter grid.
        Call InitSpread(FPS_EFFECTIVITY, myColumns, 0, 5, 18, True)

        '------------------------------------------------------------
        '----------------------MISE EN FORME CHARACTERISTICS---------------
        '------------------------------------------------------------
        ReDim myColumns(3)

        'ID
        myColumns(Constantes.FPS_COL_PN_CARACT_INDEX).HeaderText = "INDEX"
        ' Four slots, 0 to 3. Only the value column can be edited; the label and both ids are
        ' read-only or hidden.
        myColumns(Constantes.FPS_COL_PN_CARACT_INDEX).Width = Constantes.FPS_COLWIDTH_ID
        myColumns(Constantes.FPS_COL_PN_CARACT_INDEX).Visible = False
        myColumns(Constantes.FPS_COL_PN_CARACT_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(Constantes.FPS_COL_PN_CARACT_INDEX).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        'CARACT
        myColumns(Constantes.FPS_COL_PN_CARACT_IDCARACT).HeaderText = "IDCARACT"
        myColumns(Constantes.FPS_COL_PN_CARACT_IDCARACT).Width = Constantes.FPS_COLWIDTH_ID
        myColumns(Constantes.FPS_COL_PN_CARACT_IDCARACT).Visible = False
        myColumns(Constantes.FPS_COL_PN_CARACT_IDCARACT).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(Constantes.FPS_COL_PN_CARACT_IDCARACT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        'LABEL
        myColumns(Constantes.FPS_COL_PN_CARACT_LIBELLE).HeaderText = ressource.GetString("Header_Characteristic")
        ' Label and value share FPS_COLWIDTH_CHARACTERISTIC, so the two visible columns are the
        ' same width.
        myColumns(Constantes.FPS_COL_PN_CARACT_LIBELLE).Width = Constantes.FPS_COLWIDTH_CHARACTERISTIC
        myColumns(Constantes.FPS_COL_PN_CARACT_LIBELLE).Visible = True
        myColumns(Constantes.FPS_COL_PN_CARACT_LIBELLE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_CARACT_LIBELLE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_CARACT_LIBELLE).Locked = True
        'VALUE
        myColumns(Constantes.FPS_COL_PN_CARACT_VALUE).HeaderText = ressource.GetString("Header_Value")
        myColumns(Constantes.FPS_COL_PN_CARACT_VALUE).Width = Constantes.FPS_COLWIDTH_CHARACTERISTIC
        myColumns(Constantes.FPS_COL_PN_CARACT_VALUE).Visible = True
        myColumns(Constantes.FPS_COL_PN_CARACT_VALUE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_CARACT_VALUE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_CARACT_VALUE).Locked = False

        ' The characteristics grid passes 0 as the fourth argument, as the UOM grid does.
        Call InitSpread(FPS_CHARACTERISTIC, myColumns, 0, 0, 18, True)

        ' Selection works on whole rows and may cover several separate ranges, so more than one
        ' characteristic row can be picked at once. Both settings act on the sheet after
        ' InitSpread.
        FPS_CHARACTERISTIC_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        FPS_CHARACTERISTIC_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row

        '------------------------------------------------------------
        '----------------------MISE EN FORME HISTORY-------------------
        '------------------------------------------------------------
        MiseEnFormeSpreadHistory(True)


        '------------------------------------------------
        '----------------MISE EN FORME Facture client---------------
        '------------------------------------------------
        ReDim myColumns(7)

        'IDfacture
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_IDFACTURE).HeaderText = ""
        ' Eight slots, 0 to 7. No column in either invoice grid sets Locked, so each keeps the
        ' default lock state.
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_IDFACTURE).Width = Constantes.FPS_COLWIDTH_ID
        ' Both invoice grids give the hidden invoice id Champs "IDfacture", written in mixed case.
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_IDFACTURE).Visible = False
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_IDFACTURE).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_IDFACTURE).Champs = "IDfacture"
        'NUMDOC
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_NUMDOC).HeaderText = ressource.GetString("Header_InvoiceNumber")
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_NUMDOC).Width = Constantes.FPS_COLWIDTH_NUMDOC
        ' Each visible invoice column reads its own *_VISIBLE flag from Constantes, so any of them
        ' can be hidden on its own.
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_NUMDOC).Visible = Constantes.FPS_COL_PN_CUSTOMERINVOICE_NUMDOC_VISIBLE
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_NUMDOC).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_NUMDOC).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_NUMDOC).Champs = "NUMDOC"
        'DATE
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_DATE).HeaderText = ressource.GetString("Header_Date")
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_DATE).Width = Constantes.FPS_COLWIDTH_DATE
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_DATE).Visible = Constantes.FPS_COL_PN_CUSTOMERINVOICE_DATE_VISIBLE
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_DATE).CellType = DateTimeCell
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_DATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        ' Champs "DATECAPTURED" is the date string of both invoice grids. The order grids use
        ' "DATECMD".
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_DATE).Champs = "DATECAPTURED"
        'STATUS
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_STATUS).HeaderText = ressource.GetString("Header_Status")
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_STATUS).Width = Constantes.FPS_COLWIDTH_STATUS
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_STATUS).Visible = Constantes.FPS_COL_PN_CUSTOMERINVOICE_STATUS_VISIBLE
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_STATUS).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_STATUS).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_STATUS).Champs = "STATUT"
        'Montant
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_MONTANT).HeaderText = ressource.GetString("Header_Amount")
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_MONTANT).Width = Constantes.FPS_COLWIDTH_QTY
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_MONTANT).Visible = Constantes.FPS_COL_PN_CUSTOMERINVOICE_MONTANT_VISIBLE
        ' Amount is a left-aligned text cell sized with the quantity width, not a number cell.
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_MONTANT).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ' Amount sets no Champs value. It is the only visible column in either invoice grid
        ' without one.
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_MONTANT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        'CODENAME
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_CODENAME).HeaderText = ressource.GetString("Header_Customer")
        ' The customer name is sized with the document-number width.
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_CODENAME).Width = Constantes.FPS_COLWIDTH_NUMDOC
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_CODENAME).Visible = Constantes.FPS_COL_PN_CUSTOMERINVOICE_CODENAME_VISIBLE
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_CODENAME).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_CODENAME).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_CODENAME).Champs = "codename"
        'REFTIERS
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_REFTIERS).HeaderText = ressource.GetString("Header_CustomerContract")
        ' REFTIERS is also sized by FPS_COLWIDTH_NUMDOC, so number, customer and reference share
        ' one width.
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_REFTIERS).Width = Constantes.FPS_COLWIDTH_NUMDOC
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_REFTIERS).Visible = Constantes.FPS_COL_PN_CUSTOMERINVOICE_REFTIERS_VISIBLE
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_REFTIERS).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_REFTIERS).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_CUSTOMERINVOICE_REFTIERS).Champs = "REFTIERS"


        ' This call passes the sheet rather than the spread control and leaves out the last
        ' argument given to every other grid, so it relies on another InitSpread signature. No
        ' filter grid is set up for the invoices.
        Call InitSpread(FPS_CUSTOMERINVOICE_Sheet1, myColumns, 0, 3, 18)
        '------------------------------------------------
        '----------------Fin - MISE EN FORME Facture client---------------
        '------------------------------------------------

        '------------------------------------------------
        '----------------MISE EN FORME Facture vendeur---------------
        '------------------------------------------------
        ReDim myColumns(7)

        'IDfacture
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_IDFACTURE).HeaderText = ""
        ' The vendor invoice grid mirrors the customer one slot for slot, with the vendor header
        ' on CODENAME and Header_VendorRef on REFTIERS.
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_IDFACTURE).Width = Constantes.FPS_COLWIDTH_ID
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_IDFACTURE).Visible = False
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_IDFACTURE).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_IDFACTURE).Champs = "IDfacture"
        'NUMDOC
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_NUMDOC).HeaderText = ressource.GetString("Header_InvoiceNumber")
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_NUMDOC).Width = Constantes.FPS_COLWIDTH_NUMDOC
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_NUMDOC).Visible = Constantes.FPS_COL_PN_VENDORINVOICE_NUMDOC_VISIBLE
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_NUMDOC).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_NUMDOC).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_NUMDOC).Champs = "NUMDOC"
        'DATE
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_DATE).HeaderText = ressource.GetString("Header_Date")
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_DATE).Width = Constantes.FPS_COLWIDTH_DATE
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_DATE).Visible = Constantes.FPS_COL_PN_VENDORINVOICE_DATE_VISIBLE
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_DATE).CellType = DateTimeCell
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_DATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_DATE).Champs = "DATECAPTURED"
        'STATUS
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_STATUS).HeaderText = ressource.GetString("Header_Status")
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_STATUS).Width = Constantes.FPS_COLWIDTH_STATUS
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_STATUS).Visible = Constantes.FPS_COL_PN_VENDORINVOICE_STATUS_VISIBLE
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_STATUS).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_STATUS).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_STATUS).Champs = "STATUT"
        'Montant
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_MONTANT).HeaderText = ressource.GetString("Header_Amount")
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_MONTANT).Width = Constantes.FPS_COLWIDTH_QTY
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_MONTANT).Visible = Constantes.FPS_COL_PN_VENDORINVOICE_MONTANT_VISIBLE
        ' The vendor amount is left-aligned text with no Champs value, as on the customer side.
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_MONTANT).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_MONTANT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        'CODENAME
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_CODENAME).HeaderText = ressource.GetString("Header_Vendor")
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_CODENAME).Width = Constantes.FPS_COLWIDTH_NUMDOC
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_CODENAME).Visible = Constantes.FPS_COL_PN_VENDORINVOICE_CODENAME_VISIBLE
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_CODENAME).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_CODENAME).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_CODENAME).Champs = "CODENAME"
        'REFTIERS
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_REFTIERS).HeaderText = ressource.GetString("Header_VendorRef")
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_REFTIERS).Width = Constantes.FPS_COLWIDTH_NUMDOC
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_REFTIERS).Visible = Constantes.FPS_COL_PN_VENDORINVOICE_REFTIERS_VISIBLE
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_REFTIERS).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_REFTIERS).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        myColumns(Constantes.FPS_COL_PN_VENDORINVOICE_REFTIERS).Champs = "reftiers"


        ' Same sheet-based call as the customer-invoice grid, again without the last argument and
        ' without a filter grid.
        Call InitSpread(FPS_VENDORINVOICE_Sheet1, myColumns, 0, 3, 18)

        '------------------------------------------------
        '----------------Fin MISE EN FORME Facture vendeur---------------
        '--------------------

    End Sub


#End Region


End Class
