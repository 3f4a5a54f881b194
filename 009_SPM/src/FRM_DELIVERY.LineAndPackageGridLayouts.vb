' Sets up the two grids on the delivery form: the delivery-line grid (FPS_DELIVERY) and the
' package grid (FPS_PACKAGES). For each grid it fills an array of SpreadColumn descriptors with a
' caption from the resource manager, width, visibility, cell type, alignment and lock state, then
' passes the array to a shared init helper. After that call it adds header column spans, frozen
' columns and edit behaviour directly on the sheet. The unit combo fields are created here for
' later use. PriceCell, DateCell and ComboSpreadDeliveryCurr are read here, so they must already
' be built before this runs.
Imports SPM.SQL
Imports VB = Microsoft.VisualBasic
Imports System.Net.Mail
Imports System.Web.HttpServerUtility
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports SPM.CReportServer
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Partial Public Class FRM_DELIVERY
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, IDoc

#Region "Private Sub MiseEnFormeSpread"

    ''' <summary>
    ''' Both grids are built in one pass. The line grid's descriptor array is declared with upper
    ''' bound 28 (29 slots) and the package array with upper bound 15 (16 slots); each slot is
    ''' addressed by a column-index constant, so a constant outside those bounds would fail at run
    ''' time. Every descriptor has to be filled before its init call, and the header span changes
    ''' only after it.
    ''' </summary>
    Private Sub MiseEnFormeSpread()

        ' *** CONFIGURATION DU SPREAD
        Dim ColumnsDESC(28) As SpreadColumn

        ' INDEX
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_INDEX).HeaderText = "INDEX"
        ' The first four descriptors (INDEX, IDLIGNE, IDPN, RANGPARENT) are always hidden numeric
        ' columns. They keep per-row identifiers in the grid without showing them to the user.
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_INDEX).Width = FPS_COLWIDTH_ID
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_INDEX).Visible = False
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_INDEX).HAlign = CellHorizontalAlignment.Left

        ' IDLIGNE
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_IDLIGNE).HeaderText = "IDLIGNE"
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_IDLIGNE).Width = FPS_COLWIDTH_ID
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_IDLIGNE).Visible = False
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_IDLIGNE).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_IDLIGNE).HAlign = CellHorizontalAlignment.Left

        ' IDPN
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_IDPN).HeaderText = "IDPN"
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_IDPN).Width = FPS_COLWIDTH_ID
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_IDPN).Visible = False
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_IDPN).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_IDPN).HAlign = CellHorizontalAlignment.Left

        ' RANG PARENT
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_RANGPARENT).HeaderText = "RANGPARENT"
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_RANGPARENT).Width = FPS_COLWIDTH_ID
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_RANGPARENT).Visible = False
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_RANGPARENT).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_RANGPARENT).HAlign = CellHorizontalAlignment.Left

        ' SPM : SELECTION
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_SELECTION).HeaderText = ""
        ' The selection checkbox column has no caption and no visibility flag, so it is shown in
        ' every configuration.
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_SELECTION).Width = FPS_COLWIDTH_SELECTION
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_SELECTION).Visible = True
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_SELECTION).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType ' c'est un boolean
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_SELECTION).HAlign = CellHorizontalAlignment.Left

        ' SPM : PART NUMBER
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_PN).HeaderText = ressource.GetString("Header_PartNumber")
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_PN).Width = FPS_COLWIDTH_PN
        ' Most user-facing columns take their Visible value from an FPS_COL_..._VISIBLE constant
        ' rather than a literal. Whether a column appears depends on those constants, not on this
        ' method.
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_PN).Visible = FPS_COL_DELIVERY_PN_VISIBLE
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_PN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_PN).HAlign = CellHorizontalAlignment.Left
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_PN).Locked = True

        ' SPM : DESCRIPTION
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DESCRIPTION).HeaderText = ressource.GetString("Header_Description")
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DESCRIPTION).Width = FPS_COLWIDTH_DESCRIPTION
        ' The description column is always hidden here. Its own flag,
        ' FPS_COL_DELIVERY_DESCRIPTION_VISIBLE, is used further down only to decide whether a
        ' column-span entry for the part number is added.
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DESCRIPTION).Visible = False
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DESCRIPTION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DESCRIPTION).HAlign = CellHorizontalAlignment.Left
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DESCRIPTION).Locked = True

        ' CONDITIONNEMENT
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_ORDEREDCOND).HeaderText = ressource.GetString("Header_OrderedCond")
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_ORDEREDCOND).Width = FPS_COLWIDTH_CD
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_ORDEREDCOND).Visible = FPS_COL_DELIVERY_ORDEREDCOND_VISIBLE
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_ORDEREDCOND).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_ORDEREDCOND).HAlign = CellHorizontalAlignment.Left
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_ORDEREDCOND).Locked = True

        ' UOM
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_ORDEREDUOM).HeaderText = ressource.GetString("Header_UOM")
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_ORDEREDUOM).Width = FPS_COLWIDTH_UOM
        ' The ordered UOM column is driven by the ordered-quantity flag, not its own. The two
        ' columns therefore appear and disappear together, which matches the two-column header
        ' span set on the ordered quantity after init.
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_ORDEREDUOM).Visible = FPS_COL_DELIVERY_ORDEREDQTY_VISIBLE
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_ORDEREDUOM).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_ORDEREDUOM).HAlign = CellHorizontalAlignment.Left
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_ORDEREDUOM).Locked = True

        ' SPM : QUANTITE COMMANDEE
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_ORDEREDQTY).HeaderText = ressource.GetString("Header_OrderedQty")
        ' The ordered, remaining and delivered quantity columns all share the FPS_COLWIDTH_QTY
        ' width, so changing that constant resizes all three.
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_ORDEREDQTY).Width = FPS_COLWIDTH_QTY
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_ORDEREDQTY).Visible = FPS_COL_DELIVERY_ORDEREDQTY_VISIBLE
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_ORDEREDQTY).HAlign = CellHorizontalAlignment.Right
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_ORDEREDQTY).Locked = True

        ' SPM : QUANTITE RESTANTE
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_REMAININGQTY).HeaderText = ressource.GetString("Header_RemainingQty")
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_REMAININGQTY).Width = FPS_COLWIDTH_QTY
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_REMAININGQTY).Visible = FPS_COL_DELIVERY_REMAININGQTY_VISIBLE
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_REMAININGQTY).HAlign = CellHorizontalAlignment.Right
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_REMAININGQTY).Locked = True

        ' SPM : QUANTITE DELIVEREE
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DELIVEREDQTY).HeaderText = ressource.GetString("Header_DeliveredQty")
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DELIVEREDQTY).Width = FPS_COLWIDTH_QTY
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DELIVEREDQTY).Visible = FPS_COL_DELIVERY_DELIVEREDQTY_VISIBLE
        ' The delivered quantity gets its own NumberCellType instance. Its two decimal places
        ' therefore do not affect any other numeric column.
        Dim NumberCellDeliveredQty As New FarPoint.Win.Spread.CellType.NumberCellType
        NumberCellDeliveredQty.DecimalPlaces = 2
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DELIVEREDQTY).CellType = NumberCellDeliveredQty
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DELIVEREDQTY).HAlign = CellHorizontalAlignment.Right
        ' The delivered quantity is one of the few unlocked columns in the line grid. It is where
        ' the user types the quantity being delivered.
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DELIVEREDQTY).Locked = False

        ' DELIVERED UOM
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DELIVEREDUOM).HeaderText = ""
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DELIVEREDUOM).Width = FPS_COLWIDTH_UOM
        ' The delivered UOM follows the delivered-quantity flag and has an empty caption. The
        ' header span of 2 on the delivered quantity lets that caption cover the next column as
        ' well.
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DELIVEREDUOM).Visible = FPS_COL_DELIVERY_DELIVEREDQTY_VISIBLE
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DELIVEREDUOM).HAlign = CellHorizontalAlignment.Right
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DELIVEREDUOM).Locked = False

        ' CONDITIONNEMENT ENTREE
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DELIVEREDCOND).HeaderText = ressource.GetString("Header_DeliveredCond")
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DELIVEREDCOND).Width = FPS_COLWIDTH_CD
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DELIVEREDCOND).Visible = FPS_COL_DELIVERY_DELIVEREDCOND_VISIBLE
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DELIVEREDCOND).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DELIVEREDCOND).HAlign = CellHorizontalAlignment.Left
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DELIVEREDCOND).Locked = True

        ' SPM : SN
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_SN).HeaderText = ressource.GetString("Header_SN")
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_SN).Width = FPS_COLWIDTH_SN
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_SN).Visible = FPS_COL_DELIVERY_SN_VISIBLE
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_SN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_SN).HAlign = CellHorizontalAlignment.Left
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_SN).Locked = True

        ' SPM : BN
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_BN).HeaderText = ressource.GetString("Header_BN")
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_BN).Width = FPS_COLWIDTH_BN
        ' The batch, IN and three date columns are hidden in their descriptors. Their visibility
        ' flags only feed the column-span condition below.
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_BN).Visible = False
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_BN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_BN).HAlign = CellHorizontalAlignment.Left
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_BN).Locked = True

        ' SPM : IN
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_IN).HeaderText = ressource.GetString("Header_IN")
        ' The IN column reuses the FPS_COLWIDTH_BN width constant, so it is always as wide as the
        ' BN column.
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_IN).Width = FPS_COLWIDTH_BN
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_IN).Visible = False
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_IN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_IN).HAlign = CellHorizontalAlignment.Left
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_IN).Locked = True

        ' DATE DE FABRICATION
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_MANUFDATE).HeaderText = ressource.GetString("Header_ManufDate")
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_MANUFDATE).Width = FPS_COLWIDTH_DATE
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_MANUFDATE).Visible = False
        ' All three date columns share the single DateCell instance, so any format change on
        ' DateCell applies to the manufacturing, cure and expiry dates alike.
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_MANUFDATE).CellType = DateCell
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_MANUFDATE).HAlign = CellHorizontalAlignment.Left
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_MANUFDATE).Locked = True

        ' DATE DE CUREE
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_CUREDATE).HeaderText = ressource.GetString("Header_CureDate")
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_CUREDATE).Width = FPS_COLWIDTH_DATE
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_CUREDATE).Visible = False
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_CUREDATE).CellType = DateCell
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_CUREDATE).HAlign = CellHorizontalAlignment.Left
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_CUREDATE).Locked = True

        ' DATE DE PEREMPTION
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_EXPDATE).HeaderText = ressource.GetString("Header_ExpDate")
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_EXPDATE).Width = FPS_COLWIDTH_DATE
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_EXPDATE).Visible = False
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_EXPDATE).CellType = DateCell
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_EXPDATE).HAlign = CellHorizontalAlignment.Left
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_EXPDATE).Locked = True

        ' SPM : PRIX UNITAIRE
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_UNITPRICE).HeaderText = ressource.GetString("Header_UnitPrice")
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_UNITPRICE).Width = FPS_COLWIDTH_PRICE
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_UNITPRICE).Visible = FPS_COL_DELIVERY_UNITPRICE_VISIBLE
        ' PriceCell is the same cell-type object used by the package grid's price column. Altering
        ' its settings changes price display in both grids.
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_UNITPRICE).CellType = PriceCell
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_UNITPRICE).HAlign = CellHorizontalAlignment.Right
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_UNITPRICE).Locked = True

        ' Devise
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        ' The currency column follows the unit-price flag, so price and currency are always shown
        ' or hidden as a pair under the spanned price header.
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_CURRENCY).Visible = FPS_COL_DELIVERY_UNITPRICE_VISIBLE
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_CURRENCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_CURRENCY).HAlign = CellHorizontalAlignment.Left
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_CURRENCY).Locked = True

        ' CERTIFICATION
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_CERTIFICATION).HeaderText = ressource.GetString("Header_Certification")
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_CERTIFICATION).Width = FPS_COLWIDTH_CERTIFICATION
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_CERTIFICATION).Visible = FPS_COL_DELIVERY_CERTIFICATION_VISIBLE
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_CERTIFICATION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_CERTIFICATION).HAlign = CellHorizontalAlignment.Left
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_CERTIFICATION).Locked = True

        ' The "..." button next to certification uses its own ButtonCellType. It is unlocked so
        ' the button can be pressed, while the certification text beside it stays read-only.
        Dim ColumnButtonCell As New FarPoint.Win.Spread.CellType.ButtonCellType
        ColumnButtonCell.Text = "..."
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_CERTIFICATION_BUTTON).HeaderText = ""
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_CERTIFICATION_BUTTON).Width = FPS_COLWIDTH_BUTTON
        ' The button column reuses the certification flag, so the button never appears without its
        ' text column.
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_CERTIFICATION_BUTTON).Visible = FPS_COL_DELIVERY_CERTIFICATION_VISIBLE
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_CERTIFICATION_BUTTON).CellType = ColumnButtonCell
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_CERTIFICATION_BUTTON).Locked = False

        ' SPM : STORE
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_STORE).HeaderText = ressource.GetString("Header_Store")
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_STORE).Width = FPS_COLWIDTH_THIRD
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_STORE).Visible = FPS_COL_DELIVERY_STORE_VISIBLE
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_STORE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_STORE).HAlign = CellHorizontalAlignment.Left
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_STORE).Locked = True

        ' SPM : LOCATION
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_LOCATION).HeaderText = ressource.GetString("Header_Location")
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_LOCATION).Width = FPS_COLWIDTH_LOCATION
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_LOCATION).Visible = FPS_COL_DELIVERY_LOCATION_VISIBLE
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_LOCATION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_LOCATION).HAlign = CellHorizontalAlignment.Left
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_LOCATION).Locked = True

        ' SPM : DISCREPANCY
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DISCREPANCY).HeaderText = ressource.GetString("Header_Discrepancy")
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DISCREPANCY).Width = FPS_COLWIDTH_NUMDOC
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DISCREPANCY).Visible = FPS_COL_DELIVERY_DISCREPANCY_VISIBLE
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DISCREPANCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DISCREPANCY).HAlign = CellHorizontalAlignment.Left
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DISCREPANCY).Locked = True

        ' The discrepancy button gets a separate ButtonCellType instance from the certification
        ' button, and it follows the discrepancy flag for visibility.
        Dim ButtonCell As New FarPoint.Win.Spread.CellType.ButtonCellType
        ButtonCell.Text = "..."
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DISCREPANCY_BUTTON).HeaderText = ""
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DISCREPANCY_BUTTON).Width = FPS_COLWIDTH_BUTTON
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DISCREPANCY_BUTTON).Visible = FPS_COL_DELIVERY_DISCREPANCY_VISIBLE
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DISCREPANCY_BUTTON).CellType = ButtonCell
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DISCREPANCY_BUTTON).HAlign = CellHorizontalAlignment.Left
        ColumnsDESC(SAVE_FPS_COL_DELIVERY_DISCREPANCY_BUTTON).Locked = True

        ' PLACE Visible class option, ColSuppl1
        Dim alColspan As New ArrayList

        ' Each entry added to alColspan is a two-integer array of a column index and a count,
        ' handed to InitSpreadDevisEtCommande. If the description flag is set, an entry pairs the
        ' part-number column with 2.
        If FPS_COL_DELIVERY_DESCRIPTION_VISIBLE Then
            Dim iColspan() As Integer = {SAVE_FPS_COL_DELIVERY_PN, 2}
            alColspan.Add(iColspan)
        End If

        ' The second entry pairs the SN column with 5, and it is added when any one of the batch
        ' or three date flags is on. When none is on and the description flag is off, the helper
        ' receives an empty list.
        If FPS_COL_DELIVERY_BN_VISIBLE OrElse FPS_COL_DELIVERY_MANUFDATE_VISIBLE OrElse FPS_COL_DELIVERY_CUREDATE_VISIBLE OrElse FPS_COL_DELIVERY_EXPDATE_VISIBLE Then
            Dim iColspan() As Integer = {SAVE_FPS_COL_DELIVERY_SN, 5}
            alColspan.Add(iColspan)
        End If

        ' Init du spread
        InitSpreadDevisEtCommande(FPS_DELIVERY_Sheet1, ColumnsDESC, alColspan, 0, OperationMode.ExtendedSelect)

        ' SPM : SetColsHeader
        FPS_DELIVERY_Sheet1.ColumnHeader.Cells(0, SAVE_FPS_COL_DELIVERY_UNITPRICE).ColumnSpan = 2
        ' These header edits run after the init call, and header rows 0 and 1 are both set. Each
        ' ColumnSpan of 2 makes a caption cover its column plus the next one by index: unit price
        ' with currency, delivered quantity with delivered UOM, ordered quantity with ordered UOM,
        ' and discrepancy with its button.
        FPS_DELIVERY_Sheet1.ColumnHeader.Cells(1, SAVE_FPS_COL_DELIVERY_UNITPRICE).ColumnSpan = 2
        FPS_DELIVERY_Sheet1.ColumnHeader.Cells(0, SAVE_FPS_COL_DELIVERY_DELIVEREDQTY).ColumnSpan = 2
        FPS_DELIVERY_Sheet1.ColumnHeader.Cells(1, SAVE_FPS_COL_DELIVERY_DELIVEREDQTY).ColumnSpan = 2
        FPS_DELIVERY_Sheet1.ColumnHeader.Cells(0, SAVE_FPS_COL_DELIVERY_ORDEREDQTY).ColumnSpan = 2
        FPS_DELIVERY_Sheet1.ColumnHeader.Cells(1, SAVE_FPS_COL_DELIVERY_ORDEREDQTY).ColumnSpan = 2
        FPS_DELIVERY_Sheet1.ColumnHeader.Cells(0, SAVE_FPS_COL_DELIVERY_DISCREPANCY).ColumnSpan = 2
        FPS_DELIVERY_Sheet1.ColumnHeader.Cells(1, SAVE_FPS_COL_DELIVERY_DISCREPANCY).ColumnSpan = 2

        ' The first 13 columns by index stay in place while the user scrolls the rest of the line
        ' grid horizontally. This count is fixed and does not change with the visibility flags.
        FPS_DELIVERY_Sheet1.FrozenColumnCount = 13

        ' With EditModeReplace on, starting to type in a cell replaces its current content rather
        ' than appending to it. This suits entering delivered quantities.
        FPS_DELIVERY.EditModeReplace = True

        ' Floating text tips let the user read cell text that is cut off by a narrow column.
        FPS_DELIVERY.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating

        ' SPREAD PACKAGES
        Dim ColumnsPK(15) As SpreadColumn

        ' The package grid also starts with two hidden numeric identifier columns, INDEX and
        ' IDPACKAGE, mirroring the line grid.
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_INDEX).HeaderText = "INDEX"
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_INDEX).Width = FPS_COLWIDTH_ID
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_INDEX).Visible = False
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_INDEX).HAlign = CellHorizontalAlignment.Left

        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_IDPACKAGE).HeaderText = "IDPACKAGE"
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_IDPACKAGE).Width = FPS_COLWIDTH_ID
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_IDPACKAGE).Visible = False
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_IDPACKAGE).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_IDPACKAGE).HAlign = CellHorizontalAlignment.Left

        ' Numero
        Dim pack_num As New FarPoint.Win.Spread.CellType.NumberCellType
        ' Package numbers are shown with zero decimal places and centred. The column is locked, so
        ' the number cannot be typed in by the user.
        pack_num.DecimalPlaces = 0
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_NUMBER).HeaderText = ressource.GetString("Header_Number")
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_NUMBER).Width = FPS_COLWIDTH_NUMBER
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_NUMBER).Visible = FPS_COL_DELIVERY_PACKAGE_NUMBER_VISIBLE
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_NUMBER).CellType = pack_num
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_NUMBER).HAlign = CellHorizontalAlignment.Center
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_NUMBER).Locked = True

        ' Dimension
        Dim m_pack As New FarPoint.Win.Spread.CellType.NumberCellType
        ' The single m_pack instance with three decimals is shared by length, width, height,
        ' volume, weight and volume weight. A change to it affects all six columns at once.
        m_pack.DecimalPlaces = 3
        ' A single combined caption "Length x Width x Height" is placed on the length column. The
        ' span of 4 set after InitSpread stretches it over length and the next three columns.
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_LENGTH).HeaderText = ressource.GetString("Header_Length") + " x " + _
        ressource.GetString("Header_Width") + " x " + ressource.GetString("Header_Height")
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_LENGTH).Width = FPS_COLWIDTH_VALUE
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_LENGTH).Visible = FPS_COL_DELIVERY_PACKAGE_DIM_VISIBLE
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_LENGTH).CellType = m_pack
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_LENGTH).HAlign = CellHorizontalAlignment.Right
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_LENGTH).Locked = False

        ' Width and height have empty captions because the combined dimension caption on the
        ' length column spans over them.
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_WIDTH).HeaderText = ""
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_WIDTH).Width = FPS_COLWIDTH_VALUE
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_WIDTH).Visible = FPS_COL_DELIVERY_PACKAGE_DIM_VISIBLE
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_WIDTH).CellType = m_pack
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_WIDTH).HAlign = CellHorizontalAlignment.Right
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_WIDTH).Locked = False

        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_HEIGHT).HeaderText = ""
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_HEIGHT).Width = FPS_COLWIDTH_VALUE
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_HEIGHT).Visible = FPS_COL_DELIVERY_PACKAGE_DIM_VISIBLE
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_HEIGHT).CellType = m_pack
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_HEIGHT).HAlign = CellHorizontalAlignment.Right
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_HEIGHT).Locked = False

        'Combo Dim Unit
        Dim ListDimUnit As New ArrayList
        ' Each unit label is paired with a fixed integer from 0 to 8. Keep these pairs stable,
        ' since the number rather than the label is what the combo item holds.
        ListDimUnit.AddRange(New ListItem() {New ListItem("mm", 0), _
                        New ListItem("cm", 1), _
                        New ListItem("dm", 2), _
                        New ListItem("m", 3), _
                        New ListItem("km", 4), _
                        New ListItem("in", 5), _
                        New ListItem("ft", 6), _
                        New ListItem("yd", 7), _
                        New ListItem("mi", 8)})
        ' ComboUniteDimension is a form field rather than a local. It is created here, so code
        ' elsewhere that reads it must run after this method.
        ComboUniteDimension = New CSpreadCombo(ListDimUnit, -1)
        ' The combo is set directly on the sheet column and also in the descriptor given to
        ' InitSpread, so both routes carry the same cell type.
        FPS_PACKAGES_Sheet1.Columns(FPS_COL_DELIVERY_PACKAGE_DIM_UNIT).CellType = ComboUniteDimension

        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_DIM_UNIT).HeaderText = ""
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_DIM_UNIT).Width = FPS_COLWIDTH_DIMUNIT
        ' The dimension unit combo follows the same flag as length, width and height, so all four
        ' columns of the spanned dimension header are shown or hidden together.
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_DIM_UNIT).Visible = FPS_COL_DELIVERY_PACKAGE_DIM_VISIBLE
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_DIM_UNIT).HAlign = CellHorizontalAlignment.Left
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_DIM_UNIT).CellType = ComboUniteDimension
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_DIM_UNIT).Locked = False

        ' Volume
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_VOLUME).HeaderText = ressource.GetString("Header_Volume")
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_VOLUME).Width = FPS_COLWIDTH_VALUE
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_VOLUME).Visible = FPS_COL_DELIVERY_PACKAGE_VOLUME_VISIBLE
        ' Volume and volume weight are locked, so the user cannot type into them. Only length,
        ' width, height, weight, price, currency, note and the two unit combos are editable.
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_VOLUME).CellType = m_pack
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_VOLUME).HAlign = CellHorizontalAlignment.Right
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_VOLUME).Locked = True

        ' The volume unit is a locked text column, unlike the dimension and weight units, which
        ' are editable combos.
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_VOLUME_UNIT).HeaderText = ""
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_VOLUME_UNIT).Width = FPS_COLWIDTH_DIMUNIT
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_VOLUME_UNIT).Visible = FPS_COL_DELIVERY_PACKAGE_VOLUME_VISIBLE
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_VOLUME_UNIT).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_VOLUME_UNIT).HAlign = CellHorizontalAlignment.Left
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_VOLUME_UNIT).Locked = True

        ' Weight
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_WEIGHT).HeaderText = ressource.GetString("Header_Weight")
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_WEIGHT).Width = FPS_COLWIDTH_VALUE
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_WEIGHT).Visible = FPS_COL_DELIVERY_PACKAGE_WEIGHT_VISIBLE
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_WEIGHT).CellType = m_pack
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_WEIGHT).HAlign = CellHorizontalAlignment.Right
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_WEIGHT).Locked = False

        'Combo Weight Unit
        Dim ListWeightUnit As New ArrayList
        ListWeightUnit.AddRange(New ListItem() {New ListItem("mg", 0), _
                         New ListItem("g", 1), _
                         New ListItem("kg", 2), _
                         New ListItem("oz", 3), _
                         New ListItem("lb", 4)})
        ' The weight unit list pairs mg, g, kg, oz and lb with 0 to 4. The combo is kept in the
        ' ComboUnitePoids field and set on the sheet column in the same way as the dimension
        ' combo.
        ComboUnitePoids = New CSpreadCombo(ListWeightUnit, -1)
        FPS_PACKAGES_Sheet1.Columns(FPS_COL_DELIVERY_PACKAGE_WEIGHT_UNIT).CellType = ComboUnitePoids

        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_WEIGHT_UNIT).HeaderText = ""
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_WEIGHT_UNIT).Width = FPS_COLWIDTH_DIMUNIT
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_WEIGHT_UNIT).Visible = FPS_COL_DELIVERY_PACKAGE_WEIGHT_VISIBLE
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_WEIGHT_UNIT).HAlign = CellHorizontalAlignment.Left
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_WEIGHT_UNIT).CellType = ComboUnitePoids
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_WEIGHT_UNIT).Locked = False

        ' Volume Weight Kg
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_VOLUMEWEIGHT).HeaderText = ressource.GetString("Header_VolumeWeight")
        ' The volume weight column follows its own flag, independent of the volume and weight
        ' flags.
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_VOLUMEWEIGHT).Width = FPS_COLWIDTH_VALUE
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_VOLUMEWEIGHT).Visible = FPS_COL_DELIVERY_PACKAGE_VOLUMEWEIGHT_VISIBLE
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_VOLUMEWEIGHT).CellType = m_pack
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_VOLUMEWEIGHT).HAlign = CellHorizontalAlignment.Right
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_VOLUMEWEIGHT).Locked = True

        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_VOLUMEWEIGHT_UNIT).HeaderText = ""
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_VOLUMEWEIGHT_UNIT).Width = FPS_COLWIDTH_DIMUNIT
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_VOLUMEWEIGHT_UNIT).Visible = FPS_COL_DELIVERY_PACKAGE_VOLUMEWEIGHT_VISIBLE
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_VOLUMEWEIGHT_UNIT).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_VOLUMEWEIGHT_UNIT).HAlign = CellHorizontalAlignment.Left
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_VOLUMEWEIGHT_UNIT).Locked = True

        ' Price
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_PRICE).HeaderText = ressource.GetString("Header_Price")
        ' The package price is editable, unlike the unit price in the line grid, yet it shares the
        ' same PriceCell display settings.
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_PRICE).Width = FPS_COLWIDTH_PRICE
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_PRICE).Visible = FPS_COL_DELIVERY_PACKAGE_PRICE_VISIBLE
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_PRICE).CellType = PriceCell
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_PRICE).HAlign = CellHorizontalAlignment.Right
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_PRICE).Locked = False

        ' Devise
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_CURRENCY).Visible = FPS_COL_DELIVERY_PACKAGE_PRICE_VISIBLE
        ' The package currency uses the existing ComboSpreadDeliveryCurr field, which this method
        ' does not create, so it must be built before this runs. No alignment is set for this
        ' column.
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_CURRENCY).CellType = ComboSpreadDeliveryCurr
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_CURRENCY).Locked = False

        ' Note
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_NOTE).HeaderText = ressource.GetString("Header_Note")
        ' The note column is a plain editable text column using the comment width.
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_NOTE).Width = FPS_COLWIDTH_COMMENT
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_NOTE).Visible = FPS_COL_DELIVERY_PACKAGE_NOTE_VISIBLE
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_NOTE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_NOTE).HAlign = CellHorizontalAlignment.Left
        ColumnsPK(FPS_COL_DELIVERY_PACKAGE_NOTE).Locked = False

        'init spread
        InitSpread(FPS_PACKAGES_Sheet1, ColumnsPK, 0, OperationMode.ExtendedSelect, 18)

        'colspan
        FPS_PACKAGES_Sheet1.ColumnHeader.Cells(0, Constantes.FPS_COL_DELIVERY_PACKAGE_LENGTH).ColumnSpan = 4
        ' These spans are set on header row 0 only, after InitSpread has received the descriptors.
        ' The 4 covers the three dimension columns plus the unit combo; each 2 joins a value with
        ' its unit column.
        FPS_PACKAGES_Sheet1.ColumnHeader.Cells(0, Constantes.FPS_COL_DELIVERY_PACKAGE_VOLUME).ColumnSpan = 2
        FPS_PACKAGES_Sheet1.ColumnHeader.Cells(0, Constantes.FPS_COL_DELIVERY_PACKAGE_WEIGHT).ColumnSpan = 2
        FPS_PACKAGES_Sheet1.ColumnHeader.Cells(0, Constantes.FPS_COL_DELIVERY_PACKAGE_VOLUMEWEIGHT).ColumnSpan = 2


        ' The package grid also replaces cell content on typing, so entering a new dimension or
        ' weight overwrites the old value instead of appending to it.
        FPS_PACKAGES.EditModeReplace = True

    End Sub
#End Region

End Class
