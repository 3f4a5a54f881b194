' Builds the column layout of the requisition line grid and applies it to a FarPoint Spread sheet.
' MiseEnFormeSpreadRequisition fills one array of SpreadColumn settings, indexed by the
' SAVE_FPS_COL_REQUISITION_PN_* constants, with header text, width, visibility, cell type,
' alignment and lock state for each column. Two blocks in that array have variable width: one
' column per characteristic and one per customer currency. It then collects optional column
' groupings and passes the array and the groupings to InitSpreadDevisEtCommande. Once that call
' returns, it merges header cells and freezes the leading columns. It reads form state (ressource,
' TabCaracteristiques, Client.Devises, PriceCell, ComboSpreadRequisitionSaleUnitCurr and the FPS_*
' width and visibility values), so all of these must be set before it runs.
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Data.SqlClient
Imports SPM.Tools
Imports FarPoint.Win.Spread
Imports SPM_Core
Imports System.Text
Imports SPM.SDManagement
Imports SPM.DocManagment

Partial Public Class FRM_REQUISITION
    Inherits System.Windows.Forms.Form

#Region "INTERFACE ELEMENTS INITIALISATION"
    ''' <summary>
    ''' Configures every requisition column in SheetView in three ordered steps. First it fills
    ''' SpreadColArray, then it builds TabGroupeColumn and hands both to InitSpreadDevisEtCommande,
    ''' and last it sets header spans and frozen columns. The spans and the frozen count come last
    ''' because they act on the sheet's header, which the init call receives the layout for. Some
    ''' settings go to FPS_REQUISITION and FPS_REQUISITION_Sheet1 directly instead of to the
    ''' SheetView argument.
    ''' </summary>
    Private Sub MiseEnFormeSpreadRequisition(ByVal SheetView As SheetView)
        Dim i, j As Integer

        ' The upper bound grows with both variable blocks. For example, 2 customer currencies and
        ' 4 characteristics give a bound of 58, so indices run from 0 to 58 (59 slots). Every
        ' SAVE_FPS_COL_REQUISITION_PN_* index used below, including CHARACTERISTIC + i and
        ' CUSTOMERCURRENCY + i, must fall inside that range, or the assignment throws
        ' IndexOutOfRangeException.
        Dim SpreadColArray(52 + FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY + FPS_COL_REQUISITION_PN_NBCHARACTERISTIC) As SpreadColumn
        ' Declared here but only created at the cost button. The same instance is later reused for
        ' the certification button, so a change to its Text or behaviour shows in both columns.
        Dim CellButtonTypeCostPrice As CellType.ButtonCellType
        ' The first block is hidden numeric columns. Each is invisible, uses the ID width and gets
        ' its own NumberCellType instance, so they carry values in the rows without being shown or
        ' edited through the header.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_INDEX).HeaderText = "INDEX"
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_INDEX).Width = FPS_COLWIDTH_ID
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_INDEX).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_INDEX).CellType = New CellType.NumberCellType
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDLIGNE).HeaderText = "IDLIGNE"
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDLIGNE).Width = FPS_COLWIDTH_ID
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDLIGNE).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDLIGNE).CellType = New CellType.NumberCellType

        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).HeaderText = "IDLIGNEPARENT"
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Width = FPS_COLWIDTH_ID
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).CellType = New CellType.NumberCellType

        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDPN).HeaderText = "IDREF"
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDPN).Width = FPS_COLWIDTH_ID
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDPN).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDPN).CellType = New CellType.NumberCellType

        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDTIERSORIGIN).HeaderText = "IDTIERSORIGIN"
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDTIERSORIGIN).Width = FPS_COLWIDTH_ID
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDTIERSORIGIN).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDTIERSORIGIN).CellType = New CellType.NumberCellType

        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDCOND).HeaderText = "IDCOND"
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDCOND).Width = FPS_COLWIDTH_ID
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDCOND).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDCOND).CellType = New CellType.NumberCellType

        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDPURCHASEUOM).HeaderText = "IDPURCHASEUOM"
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDPURCHASEUOM).Width = FPS_COLWIDTH_ID
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDPURCHASEUOM).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDPURCHASEUOM).CellType = New CellType.NumberCellType

        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDLGNE).HeaderText = "IDLGNE"
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDLGNE).Width = FPS_COLWIDTH_ID
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDLGNE).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDLGNE).CellType = New CellType.NumberCellType

        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_KIT).HeaderText = "KIT"
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_KIT).Width = FPS_COLWIDTH_ID
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_KIT).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_KIT).CellType = New CellType.NumberCellType

        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDKITPARENT).HeaderText = "IDKITPARENT"
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDKITPARENT).Width = FPS_COLWIDTH_ID
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDKITPARENT).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_IDKITPARENT).CellType = New CellType.NumberCellType

        ' This is a checkbox column like the selection column below, but it is never shown. It
        ' keeps the selection width, so making it visible would need no width change.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_LIENLGNPO).HeaderText = "LIENLGNPO"
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_LIENLGNPO).Width = FPS_COLWIDTH_SELECTION
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_LIENLGNPO).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_LIENLGNPO).CellType = New CellType.CheckBoxCellType

        ' The visible, unlocked selection checkbox has an empty header. Its top header cell is
        ' later stretched over two header rows so the blank header fills the whole height.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SELECTION).HeaderText = ""
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SELECTION).Width = FPS_COLWIDTH_SELECTION
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SELECTION).Visible = True
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SELECTION).CellType = New CellType.CheckBoxCellType
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SELECTION).HAlign = CellHorizontalAlignment.Center
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SELECTION).Locked = False

        ' The part-number column's visibility follows its flag and users cannot edit it. It is
        ' also the start column of the first optional group built further down.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PN).HeaderText = ressource.GetString("Header_PartNumber")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PN).Width = FPS_COLWIDTH_PN
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PN).Visible = FPS_COL_REQUISITION_PN_PN_VISIBLE
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PN).CellType = New CellType.TextCellType
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PN).HAlign = CellHorizontalAlignment.Left
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PN).Locked = True

        ' Description and alternate type are always created hidden and locked here, whatever their
        ' own visibility flags say. Those flags are only read when deciding whether to add the
        ' part-number group.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_DESCRIPTION).HeaderText = ressource.GetString("Header_Description")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_DESCRIPTION).Width = FPS_COLWIDTH_DESCRIPTION
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_DESCRIPTION).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_DESCRIPTION).CellType = New CellType.TextCellType
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_DESCRIPTION).HAlign = CellHorizontalAlignment.Left
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_DESCRIPTION).Locked = True

        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_TYPEALTERNATE).HeaderText = ressource.GetString("Header_TypeAlternate")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_TYPEALTERNATE).Width = FPS_COLWIDTH_TYPEALTERNATE
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_TYPEALTERNATE).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_TYPEALTERNATE).CellType = New CellType.TextCellType
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_TYPEALTERNATE).HAlign = CellHorizontalAlignment.Left
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_TYPEALTERNATE).Locked = True

        ' The loop adds one column per characteristic, starting at
        ' SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC. When FPS_COL_REQUISITION_PN_NBCHARACTERISTIC
        ' is 0 the loop does not run and no characteristic column is configured.
        ' TabCaracteristiques must hold at least that many entries, each convertible to
        ' TalvoVia.CCharacteristic.
        For i = 0 To FPS_COL_REQUISITION_PN_NBCHARACTERISTIC - 1
            Dim CharacteristicCombo As CSpreadCombo = Nothing
            ' A characteristic whose Liste is true gets a drop-down built from its Valeurs. Any
            ' other characteristic falls back to a numeric cell. The variable is reset to Nothing
            ' on each pass so a combo from the previous characteristic is never reused.
            If CType(TabCaracteristiques(i), TalvoVia.CCharacteristic).Liste Then
                ' The items array is sized to match Valeurs exactly. An upper bound of 3 gives 4
                ' items (0 to 3). An empty Valeurs array has upper bound -1, which gives a
                ' zero-length items array and an empty combo. Valeurs must not be Nothing when
                ' Liste is set, because GetUpperBound is called on it.
                Dim TabItems(0 To CType(TabCaracteristiques(i), TalvoVia.CCharacteristic).Valeurs.GetUpperBound(0)) As ComboItem
                For j = 0 To CType(TabCaracteristiques(i), TalvoVia.CCharacteristic).Valeurs.GetUpperBound(0)
                    ' Each ComboItem copies the value's IDValeur as its ID and its Libelle as the
                    ' displayed text, in the same order as Valeurs.
                    TabItems(j) = New ComboItem
                    TabItems(j).m_ID = CType(TabCaracteristiques(i), TalvoVia.CCharacteristic).Valeurs(j).IDValeur
                    TabItems(j).m_Libelle = CType(TabCaracteristiques(i), TalvoVia.CCharacteristic).Valeurs(j).Libelle
                Next
                ' A new combo is created for every list characteristic, so two characteristic
                ' columns never share one combo instance.
                CharacteristicCombo = New CSpreadCombo(TabItems, -1)
            End If
            ' The header shows the characteristic's own Caracteristique text rather than a
            ' resource string. All characteristic columns are hidden, right-aligned and locked.
            SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC + i).HeaderText = CType(TabCaracteristiques(i), TalvoVia.CCharacteristic).Caracteristique
            SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC + i).Width = FPS_COLWIDTH_CHARACTERISTIC
            SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC + i).Visible = False
            SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC + i).HAlign = CellHorizontalAlignment.Right
            SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC + i).Locked = True
            ' The combo is assigned only when one was built in this pass; otherwise the column
            ' gets a new NumberCellType.
            If CharacteristicCombo IsNot Nothing Then
                SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC + i).CellType = CharacteristicCombo
            Else
                SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_CHARACTERISTIC + i).CellType = New CellType.NumberCellType
            End If
        Next

        ' Condition text column: shown according to its flag and locked.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_COND).HeaderText = ressource.GetString("Header_Cond")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_COND).Width = FPS_COLWIDTH_CD
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_COND).Visible = FPS_COL_REQUISITION_PN_COND_VISIBLE
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_COND).CellType = New CellType.TextCellType
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_COND).HAlign = CellHorizontalAlignment.Left
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_COND).Locked = True

        ' No CellType is assigned to the sale unit-of-measure column here. It is left unlocked,
        ' unlike the purchase unit column further down, which is text and locked.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEUOM).HeaderText = ressource.GetString("Header_SaleUOM")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEUOM).Width = FPS_COLWIDTH_UOM
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEUOM).Visible = FPS_COL_REQUISITION_PN_SALEUOM_VISIBLE
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEUOM).Locked = False

        ' Ordered quantity is numeric and editable. It is the start column of the last optional
        ' group, which is added only when its visibility flag is set.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY).HeaderText = ressource.GetString("Header_OrdQty")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY).Width = FPS_COLWIDTH_QTY
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY).Visible = FPS_COL_REQUISITION_PN_QTY_VISIBLE
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY).CellType = New CellType.NumberCellType
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY).HAlign = CellHorizontalAlignment.Right
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY).Locked = False

        ' The four follow-up quantity columns (shipped, delivered, booked to deliver, prepared)
        ' are always hidden. Only the delivered column is locked; the other three stay unlocked.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY_SHIPPED).HeaderText = ressource.GetString("Header_QtyShipped")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY_SHIPPED).Width = FPS_COLWIDTH_QTY
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY_SHIPPED).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY_SHIPPED).CellType = New CellType.NumberCellType
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY_SHIPPED).HAlign = CellHorizontalAlignment.Right
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY_SHIPPED).Locked = False

        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY_DELIVERED).HeaderText = ressource.GetString("Header_QtyDelivered")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY_DELIVERED).Width = FPS_COLWIDTH_QTY
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY_DELIVERED).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY_DELIVERED).CellType = New CellType.NumberCellType
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY_DELIVERED).HAlign = CellHorizontalAlignment.Right
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY_DELIVERED).Locked = True

        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY_BOOKEDTODELIVER).HeaderText = ressource.GetString("Header_QtyBookedToDeliver")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY_BOOKEDTODELIVER).Width = FPS_COLWIDTH_QTY
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY_BOOKEDTODELIVER).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY_BOOKEDTODELIVER).CellType = New CellType.NumberCellType
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY_BOOKEDTODELIVER).HAlign = CellHorizontalAlignment.Right
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY_BOOKEDTODELIVER).Locked = False

        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY_PREPARED).HeaderText = ressource.GetString("Header_QtyPrepared")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY_PREPARED).Width = FPS_COLWIDTH_QTY
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY_PREPARED).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY_PREPARED).CellType = New CellType.NumberCellType
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY_PREPARED).HAlign = CellHorizontalAlignment.Right
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QTY_PREPARED).Locked = False

        ' The origin column starts the purchase group built below, so the purchase columns that
        ' follow it are laid out under it.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_ORIGIN).HeaderText = ressource.GetString("Header_Origin")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_ORIGIN).Width = FPS_COLWIDTH_THIRD
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_ORIGIN).Visible = FPS_COL_REQUISITION_PN_ORIGIN_VISIBLE
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_ORIGIN).CellType = New CellType.TextCellType
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_ORIGIN).HAlign = CellHorizontalAlignment.Left
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_ORIGIN).Locked = True

        ' This column shares the form's PriceCell instance with every other price column below.
        ' Any change to PriceCell changes the formatting of all of them. Its currency column reads
        ' the same visibility flag, so the pair always shows or hides together.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE).HeaderText = ressource.GetString("Header_PurchaseMaxUnitPrice")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE).Width = FPS_COLWIDTH_PRICE
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE).Visible = FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE_VISIBLE
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE).CellType = PriceCell
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE).HAlign = CellHorizontalAlignment.Right
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE).Locked = True

        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE_CURRENCY).HeaderText = ""
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE_CURRENCY).Visible = FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE_VISIBLE
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE_CURRENCY).CellType = New CellType.TextCellType
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE_CURRENCY).Locked = True

        ' Purchase unit of measure is always hidden and locked text.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEUOM).HeaderText = ressource.GetString("Header_PurchaseUOM")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEUOM).Width = FPS_COLWIDTH_UOM
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEUOM).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEUOM).CellType = New CellType.TextCellType
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEUOM).Locked = True

        ' The lead-time cell type is built once with 0 decimal places, so lead times show as whole
        ' numbers. The same instance is later given to the sale lead-time column, so editing it
        ' affects both.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIME).HeaderText = ressource.GetString("Header_PurchaseLeadTime")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIME).Width = FPS_COLWIDTH_LEADTIME
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIME).Visible = False
        Dim NumberCellType As New CellType.NumberCellType
        NumberCellType.DecimalPlaces = 0
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIME).CellType = NumberCellType
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIME).HAlign = CellHorizontalAlignment.Center
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIME).Locked = True

        ' The purchase lead-time unit has no CellType set here. It stays hidden and locked
        ' alongside the lead-time value.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIMEUNIT).HeaderText = ""
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIMEUNIT).Width = FPS_COLWIDTH_LEADTIMEUNIT
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIMEUNIT).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIMEUNIT).HAlign = CellHorizontalAlignment.Center
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIMEUNIT).Locked = True

        ' The minimum order quantity on the purchase side is numeric, hidden and locked.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOQ).HeaderText = ressource.GetString("Header_PurchaseMOQ")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOQ).Width = FPS_COLWIDTH_QTY
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOQ).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOQ).CellType = New CellType.NumberCellType
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOQ).HAlign = CellHorizontalAlignment.Right
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOQ).Locked = True

        ' MOV and MLV use the price width but a text cell type, not PriceCell. Their values are
        ' therefore shown as given rather than formatted by PriceCell.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOV).HeaderText = ressource.GetString("Header_PurchaseMOV")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOV).Width = FPS_COLWIDTH_PRICE
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOV).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOV).CellType = New CellType.TextCellType
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOV).HAlign = CellHorizontalAlignment.Right
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEMOV).Locked = True

        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEMLV).HeaderText = ressource.GetString("Header_PurchaseMLV")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEMLV).Width = FPS_COLWIDTH_PRICE
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEMLV).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEMLV).CellType = New CellType.TextCellType
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEMLV).HAlign = CellHorizontalAlignment.Right
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_PURCHASEMLV).Locked = True

        ' The costs value, its currency and its "..." button form a block of three hidden columns.
        ' In the header this block is spanned as a unit later on.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_COSTS).HeaderText = ressource.GetString("Header_Costs")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_COSTS).Width = FPS_COLWIDTH_PRICE
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_COSTS).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_COSTS).CellType = PriceCell
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_COSTS).HAlign = CellHorizontalAlignment.Right
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_COSTS).Locked = True

        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_COSTS_CURRENCY).HeaderText = ""
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_COSTS_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_COSTS_CURRENCY).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_COSTS_CURRENCY).CellType = New CellType.TextCellType
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_COSTS_CURRENCY).HAlign = CellHorizontalAlignment.Left
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_COSTS_CURRENCY).Locked = True

        ' The "..." button type is created here and assigned to both the cost button and the
        ' certification button. Only the button columns are unlocked, so users can click them.
        CellButtonTypeCostPrice = New CellType.ButtonCellType
        CellButtonTypeCostPrice.Text = "..."
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_COSTS_BUTTON).HeaderText = ""
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_COSTS_BUTTON).Width = FPS_COLWIDTH_BUTTON
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_COSTS_BUTTON).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_COSTS_BUTTON).CellType = CellButtonTypeCostPrice
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_COSTS_BUTTON).Locked = False

        ' The sale unit price is the editable price column. It uses the shared PriceCell, and its
        ' visibility follows FPS_COL_REQUISITION_PN_SALEUNITPRICE_VISIBLE.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE).HeaderText = ressource.GetString("Header_SalePrice")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE).Width = FPS_COLWIDTH_PRICE
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE).Visible = FPS_COL_REQUISITION_PN_SALEUNITPRICE_VISIBLE
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE).CellType = PriceCell
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE).HAlign = CellHorizontalAlignment.Right
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE).Locked = False

        ' The currency column's visibility is tied to the sale-price flag, so it appears and
        ' disappears together with the price. In the second header row, the price header spans
        ' this column.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE_CURRENCY).HeaderText = ""
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE_CURRENCY).Visible = FPS_COL_REQUISITION_PN_SALEUNITPRICE_VISIBLE
        'Pour les colonnes Currency on initialise pas le CellType (le type de cellule est déterminé au runtime) Sinon on interdit toutes les devises sauf celle inscrite dans la Spread
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE_CURRENCY).Locked = False

        ' One editable price column is added per customer currency. Client.Devises must hold at
        ' least FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY entries. Each header is the display text
        ' that ComboSpreadRequisitionSaleUnitCurr.SearchValue returns for that currency, so with 3
        ' currencies the columns run from CUSTOMERCURRENCY to CUSTOMERCURRENCY + 2.
        For i = 0 To FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY - 1
            SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY + i).HeaderText = ComboSpreadRequisitionSaleUnitCurr.SearchValue(Client.Devises(i))
            SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY + i).Width = FPS_COLWIDTH_PRICE
            SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY + i).Visible = FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY_VISIBLE
            SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY + i).CellType = PriceCell
            SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY + i).HAlign = CellHorizontalAlignment.Right
            SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_CUSTOMERCURRENCY + i).Locked = False
        Next

        ' Total and discounted total prices are hidden, locked PriceCell columns. Each is followed
        ' by a currency column.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE).HeaderText = ressource.GetString("Header_TotalSalePrice")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE).Width = FPS_COLWIDTH_PRICE
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE).CellType = PriceCell
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE).HAlign = CellHorizontalAlignment.Right
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE).Locked = True

        ' The total currency columns get no CellType here. They are hidden and locked, and their
        ' headers are merged with the totals in both header rows.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE_CURRENCY).HeaderText = ""
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE_CURRENCY).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE_CURRENCY).Locked = True

        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE).HeaderText = ressource.GetString("Header_TotalDiscountedSalePrice")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE).Width = FPS_COLWIDTH_PRICE
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE).CellType = PriceCell
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE).HAlign = CellHorizontalAlignment.Right
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE).Locked = True

        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).HeaderText = ""
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).Locked = True

        ' Drop shipment is an editable, centred checkbox whose visibility follows its flag.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_DROPSHIPMENT).HeaderText = ressource.GetString("Header_DropShipment")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_DROPSHIPMENT).Width = FPS_COLWIDTH_DROPSHIPMENT
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_DROPSHIPMENT).Visible = FPS_COL_REQUISITION_PN_DROPSHIPMENT_VISIBLE
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_DROPSHIPMENT).CellType = New CellType.CheckBoxCellType
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_DROPSHIPMENT).HAlign = CellHorizontalAlignment.Center
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_DROPSHIPMENT).Locked = False

        ' The sale lead time reuses the zero-decimal NumberCellType created for the purchase lead
        ' time. It is editable here, whereas the purchase lead time is locked.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALELEADTIME).HeaderText = ressource.GetString("Header_SaleLeadTime")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALELEADTIME).Width = FPS_COLWIDTH_LEADTIME
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALELEADTIME).Visible = FPS_COL_REQUISITION_PN_SALELEADTIME_VISIBLE
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALELEADTIME).CellType = NumberCellType
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALELEADTIME).HAlign = CellHorizontalAlignment.Center
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALELEADTIME).Locked = False

        ' The sale lead-time unit reads the same visibility flag as the sale lead time, so the two
        ' columns show together. No CellType is assigned here.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALELEADTIMEUNIT).HeaderText = ""
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALELEADTIMEUNIT).Width = FPS_COLWIDTH_LEADTIME
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALELEADTIMEUNIT).Visible = FPS_COL_REQUISITION_PN_SALELEADTIME_VISIBLE
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALELEADTIMEUNIT).Locked = False

        ' The sale minimum order quantity starts the group that also covers the minimum and
        ' maximum quantity columns. It is editable and its visibility follows its flag.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEMOQ).HeaderText = ressource.GetString("Header_SaleMOQ")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEMOQ).Width = FPS_COLWIDTH_QTY
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEMOQ).Visible = FPS_COL_REQUISITION_PN_SALEMOQ_VISIBLE
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEMOQ).CellType = New CellType.NumberCellType
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEMOQ).HAlign = CellHorizontalAlignment.Right
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEMOQ).Locked = False

        ' Minimum and maximum quantity are always created hidden but unlocked. Their flags only
        ' decide whether the sale MOQ group is added.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEMINQTY).HeaderText = ressource.GetString("Header_MinQty")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEMINQTY).Width = FPS_COLWIDTH_QTY
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEMINQTY).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEMINQTY).CellType = New CellType.NumberCellType
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEMINQTY).HAlign = CellHorizontalAlignment.Right
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEMINQTY).Locked = False

        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEMAXQTY).HeaderText = ressource.GetString("Header_MaxQty")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEMAXQTY).Width = FPS_COLWIDTH_QTY
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEMAXQTY).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEMAXQTY).CellType = New CellType.NumberCellType
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEMAXQTY).HAlign = CellHorizontalAlignment.Right
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_SALEMAXQTY).Locked = False

        ' The certification text is locked, so it cannot be typed in. Its companion button column
        ' uses the shared "..." button type and the same visibility flag.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION).HeaderText = ressource.GetString("Header_Certification")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION).Width = FPS_COLWIDTH_CERTIFICATION
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION).Visible = FPS_COL_REQUISITION_PN_CERTIFICATION_VISIBLE
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION).CellType = New CellType.TextCellType
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION).HAlign = CellHorizontalAlignment.Left
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION).Locked = True

        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION_BUTTON).HeaderText = ""
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION_BUTTON).Width = FPS_COLWIDTH_BUTTON
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION_BUTTON).Visible = FPS_COL_REQUISITION_PN_CERTIFICATION_VISIBLE
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION_BUTTON).CellType = CellButtonTypeCostPrice
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION_BUTTON).Locked = False

        ' The incoterm column has no CellType set here. It is centred and editable.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_INCOTERM).HeaderText = ressource.GetString("Header_Incoterms")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_INCOTERM).Width = FPS_COLWIDTH_INCOTERM
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_INCOTERM).Visible = FPS_COL_REQUISITION_PN_INCOTERM_VISIBLE
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_INCOTERM).HAlign = CellHorizontalAlignment.Center
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_INCOTERM).Locked = False

        ' The margin column gets its own PercentCellType with NegativeRed enabled, so negative
        ' margins are drawn in red. Agent margin and discount below use plain PercentCellType
        ' without that setting.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_MARGIN).HeaderText = ressource.GetString("Header_Margin")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_MARGIN).Width = FPS_COLWIDTH_PERCENT
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_MARGIN).Visible = FPS_COL_REQUISITION_PN_MARGIN_VISIBLE
        Dim PercentCellType As New CellType.PercentCellType
        PercentCellType.NegativeRed = True
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_MARGIN).CellType = PercentCellType
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_MARGIN).HAlign = CellHorizontalAlignment.Right
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_MARGIN).Locked = False

        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_AGENTMARGIN).HeaderText = ressource.GetString("Header_AgentMargin")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_AGENTMARGIN).Width = FPS_COLWIDTH_PERCENT
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_AGENTMARGIN).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_AGENTMARGIN).CellType = New CellType.PercentCellType
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_AGENTMARGIN).HAlign = CellHorizontalAlignment.Right
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_AGENTMARGIN).Locked = False

        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_DISCOUNT).HeaderText = ressource.GetString("Header_Discount")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_DISCOUNT).Width = FPS_COLWIDTH_PERCENT
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_DISCOUNT).Visible = False
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_DISCOUNT).CellType = New CellType.PercentCellType
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_DISCOUNT).HAlign = CellHorizontalAlignment.Right
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_DISCOUNT).Locked = False

        ' The quotation number is centred, locked text whose visibility follows its flag.
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QUOTATION_NUMBER).HeaderText = ressource.GetString("Header_QuotationNumber")
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QUOTATION_NUMBER).Width = FPS_COLWIDTH_NUMDOC
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QUOTATION_NUMBER).Visible = FPS_COL_REQUISITION_PN_QUOTATION_NUMBER_VISIBLE
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QUOTATION_NUMBER).CellType = New CellType.TextCellType
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QUOTATION_NUMBER).HAlign = CellHorizontalAlignment.Center
        SpreadColArray(SAVE_FPS_COL_REQUISITION_PN_QUOTATION_NUMBER).Locked = True

        'Fusion des cellules de 2 à 2 ou 3 à 3 pour les colonnes ayant des unités
        Dim TabGroupeColumn As New ArrayList 'Pour regrouper deux ou trois colonnes dans un seul groupe
        ' Each group is a two-integer array: a start column, then a second value. A group is added
        ' only when one of its listed flags is true. For this first group the second value grows
        ' with the characteristic count, so 4 characteristics give 7. OrElse is used here and Or
        ' in the groups below; since only Boolean flags are tested, both give the same result.
        If FPS_COL_REQUISITION_PN_DESCRIPTION_VISIBLE OrElse _
        FPS_COL_REQUISITION_PN_TYPEALTERNATE_VISIBLE OrElse _
        FPS_COL_REQUISITION_PN_CHARACTERISTIC_VISIBLE Then
            Dim TabGroupeCol(0 To 1) As Integer
            TabGroupeCol(0) = SAVE_FPS_COL_REQUISITION_PN_PN
            TabGroupeCol(1) = 3 + FPS_COL_REQUISITION_PN_NBCHARACTERISTIC
            TabGroupeColumn.Add(TabGroupeCol)
        End If

        ' When none of the purchase detail flags is set, no group starting at ORIGIN is passed on.
        If FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE_VISIBLE Or _
                FPS_COL_REQUISITION_PN_PURCHASELEADTIME_VISIBLE Or _
                FPS_COL_REQUISITION_PN_PURCHASEMOQ_VISIBLE Or _
                FPS_COL_REQUISITION_PN_PURCHASEMOV_VISIBLE Or _
                FPS_COL_REQUISITION_PN_PURCHASEMLV_VISIBLE Or _
                FPS_COL_REQUISITION_PN_COSTS_VISIBLE Then 'Dans cet ordre pour que les unités et quantités soient bien regroupées
            Dim TabGroupeCol(0 To 1) As Integer
            TabGroupeCol(0) = SAVE_FPS_COL_REQUISITION_PN_ORIGIN
            ' The second value is fixed for this group and does not depend on any variable block.
            TabGroupeCol(1) = 12
            TabGroupeColumn.Add(TabGroupeCol)
        End If

        ' The second value of the sale price group follows the customer currency count. For
        ' example, 2 currencies give 8 and 0 currencies give 6.
        If FPS_COL_REQUISITION_PN_TOTALSALEPRICE_VISIBLE Or _
        FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE_VISIBLE Then
            Dim TabGroupeCol(0 To 1) As Integer
            TabGroupeCol(0) = SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE
            TabGroupeCol(1) = 6 + FPS_COL_REQUISITION_PN_NBCUSTOMERCURRENCY
            TabGroupeColumn.Add(TabGroupeCol)
        End If

        ' The margin group, with a fixed value of 3, is added only if agent margin or discount is
        ' flagged visible. Margin's own flag does not affect it.
        If FPS_COL_REQUISITION_PN_AGENTMARGIN_VISIBLE Or _
                FPS_COL_REQUISITION_PN_DISCOUNT_VISIBLE Then
            Dim TabGroupeCol(0 To 1) As Integer
            TabGroupeCol(0) = SAVE_FPS_COL_REQUISITION_PN_MARGIN
            TabGroupeCol(1) = 3
            TabGroupeColumn.Add(TabGroupeCol)
        End If

        ' The sale MOQ group, with a fixed value of 3, depends only on the minimum and maximum
        ' quantity flags.
        If FPS_COL_REQUISITION_PN_SALEMINQTY_VISIBLE Or _
                FPS_COL_REQUISITION_PN_SALEMAXQTY_VISIBLE Then
            Dim TabGroupeCol(0 To 1) As Integer
            TabGroupeCol(0) = SAVE_FPS_COL_REQUISITION_PN_SALEMOQ
            TabGroupeCol(1) = 3
            TabGroupeColumn.Add(TabGroupeCol)
        End If

        ' Unlike the other groups, the quantity group depends only on the ordered-quantity flag.
        ' Its second value is fixed at 5.
        If FPS_COL_REQUISITION_PN_QTY_VISIBLE Then
            Dim TabGroupeCol(0 To 1) As Integer
            TabGroupeCol(0) = SAVE_FPS_COL_REQUISITION_PN_QTY
            TabGroupeCol(1) = 5
            TabGroupeColumn.Add(TabGroupeCol)
        End If

        ' The full column array and the groups go to the shared init routine, along with 0 and
        ' ExtendedSelect. ExtendedSelect lets users select several rows at once. Groups are passed
        ' in the order they were added: part number, origin, sale price, margin, sale MOQ,
        ' quantity.
        InitSpreadDevisEtCommande(SheetView, SpreadColArray, TabGroupeColumn, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect)

        ' These two settings act on the FPS_REQUISITION control itself, not on the SheetView
        ' argument. With EditModeReplace, typing into a cell replaces its content instead of
        ' appending to it.
        FPS_REQUISITION.EditModeReplace = True
        ' Cell text tips appear in a floating window.
        FPS_REQUISITION.TextTipPolicy = TextTipPolicy.Floating

        'ERE-388 début
        'Rowspan depart : uniquement pour la première ligne de header
        SheetView.ColumnHeader.Cells(0, SAVE_FPS_COL_REQUISITION_PN_SELECTION).RowSpan = 2
        ' These spans act on the first header row and assume the header has at least two rows. A
        ' span of 2 or 3 starting at a column covers the columns that directly follow it, so each
        ' unit, currency or button column must keep the index right after its value column for the
        ' merge to land on it.
        SheetView.ColumnHeader.Cells(0, SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE).ColumnSpan = 2
        SheetView.ColumnHeader.Cells(0, SAVE_FPS_COL_REQUISITION_PN_SALELEADTIME).ColumnSpan = 2
        SheetView.ColumnHeader.Cells(0, SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIME).ColumnSpan = 2
        ' The costs header spans three columns: costs, its currency and its button. This requires
        ' COSTS_CURRENCY and COSTS_BUTTON to be the two indices that directly follow COSTS.
        SheetView.ColumnHeader.Cells(0, SAVE_FPS_COL_REQUISITION_PN_COSTS).ColumnSpan = 3
        SheetView.ColumnHeader.Cells(0, SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION).ColumnSpan = 2
        ' The second header row merges each price with its currency column, each lead time with
        ' its unit, and certification with its button. Costs again spans its three-column block.
        SheetView.ColumnHeader.Cells(1, SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE).ColumnSpan = 2
        SheetView.ColumnHeader.Cells(1, SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE).ColumnSpan = 2
        SheetView.ColumnHeader.Cells(1, SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE).ColumnSpan = 2
        SheetView.ColumnHeader.Cells(1, SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE).ColumnSpan = 2
        SheetView.ColumnHeader.Cells(1, SAVE_FPS_COL_REQUISITION_PN_SALELEADTIME).ColumnSpan = 2
        SheetView.ColumnHeader.Cells(1, SAVE_FPS_COL_REQUISITION_PN_PURCHASELEADTIME).ColumnSpan = 2
        SheetView.ColumnHeader.Cells(1, SAVE_FPS_COL_REQUISITION_PN_COSTS).ColumnSpan = 3
        SheetView.ColumnHeader.Cells(1, SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION).ColumnSpan = 2
        ' Freezing the first 16 columns keeps them in place during horizontal scrolling. The count
        ' is fixed and does not change with the number of characteristic or currency columns. It
        ' is set on FPS_REQUISITION_Sheet1 whichever SheetView was passed in.
        FPS_REQUISITION_Sheet1.FrozenColumnCount = 16
        'ERE-388 fin

    End Sub

#End Region

End Class
