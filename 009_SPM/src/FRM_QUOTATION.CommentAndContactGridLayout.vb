' Defines the column layout of the quotation form's part-number comment sheet (FPS_PN_Sheet2) and
' its contact grid (FPS_CONTACT) inside the partial FRM_QUOTATION form. A single private routine,
' MiseEnFormeSpread, first delegates formatting of FPS_PN_Sheet1 to MiseEnFormeSpreadQuotation. It
' then fills two arrays of SpreadColumn descriptors (header text, width, visibility, cell type,
' alignment, lock) and passes each to InitSpread to build the grid. Visibility comes from
' per-column *_VISIBLE constants, and header captions come from the shared ressource object.
' Header spans, skin and row-header width are applied to Sheet2 only after InitSpread has received
' its columns.
Imports System.Windows.Forms
Imports SPM.Constantes
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports System.Globalization.CultureInfo
Imports System.Collections
Imports System.Collections.Generic 'List
Imports TalvoVia
Imports SPM_DBUpdater
Imports SPMStatus_Library
Imports System.Threading 'pour Threading/Background worker
Imports AMS_Wizard
Imports FarPoint.Win
Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel.BackgroundWorker
Imports FarPoint.Win.Spread
Imports System.Web
Imports VelveVik.Util
Imports PeldeRex
Imports AMS_DBTools
Imports CrystalDecisions.Shared
Imports FarPoint.Win.Spread.CellType
Imports WelreRex
Imports Microsoft.Win32
Imports AMS_AlgoSyntheseDim
Imports TelteRel
Partial Public Class FRM_QUOTATION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument
    Implements I_Document_InfosAble

#Region "Mise en forme du spread"

    ''' <summary>
    ''' Builds both grids in one pass and keeps no state of its own. Everything it uses comes from
    ''' form members and constants: ressource, PriceCell, the FPS_COL_* index constants, the
    ''' FPS_COLWIDTH_* widths and the K_COLOR_* colours. Because each descriptor is written into a
    ''' fixed array slot chosen by its index constant, the order of the blocks below does not
    ''' matter. The index constants, not the block order, decide where each column appears.
    ''' </summary>
    Private Sub MiseEnFormeSpread()

        ' The first sheet of the same spread is formatted by a separate routine before the second
        ' sheet's columns are defined here, so the two sheets can differ in layout.
        MiseEnFormeSpreadQuotation(Me.FPS_PN_Sheet1)

        Dim cols() As SpreadColumn
        ' ReDim cols(28) makes 29 slots, indices 0 to 28. Exactly 29 column blocks follow, one per
        ' slot, so every FPS_COL_QUOTATION_COMMENT_PN_* constant must be a distinct value in
        ' 0..28. Adding a column means raising this bound as well as adding its constant.
        ReDim cols(28)

        ' The first three columns are hidden numeric columns. They carry the row's INDEXLIGNE,
        ' INDEXCOM and RANG values alongside the visible data without showing them to the user.
        cols(FPS_COL_QUOTATION_COMMENT_PN_INDEXLIGNE).HeaderText = "INDEXLIGNE"
        cols(FPS_COL_QUOTATION_COMMENT_PN_INDEXLIGNE).Width = FPS_COLWIDTH_ID
        cols(FPS_COL_QUOTATION_COMMENT_PN_INDEXLIGNE).Visible = False
        cols(FPS_COL_QUOTATION_COMMENT_PN_INDEXLIGNE).CellType = New FarPoint.Win.Spread.CellType.NumberCellType

        cols(FPS_COL_QUOTATION_COMMENT_PN_INDEXCOM).HeaderText = "INDEXCOM"
        cols(FPS_COL_QUOTATION_COMMENT_PN_INDEXCOM).Width = FPS_COLWIDTH_ID
        cols(FPS_COL_QUOTATION_COMMENT_PN_INDEXCOM).Visible = False
        cols(FPS_COL_QUOTATION_COMMENT_PN_INDEXCOM).CellType = New FarPoint.Win.Spread.CellType.NumberCellType

        cols(FPS_COL_QUOTATION_COMMENT_PN_RANG).HeaderText = "RANG"
        cols(FPS_COL_QUOTATION_COMMENT_PN_RANG).Width = FPS_COLWIDTH_ID
        cols(FPS_COL_QUOTATION_COMMENT_PN_RANG).Visible = False
        cols(FPS_COL_QUOTATION_COMMENT_PN_RANG).CellType = New FarPoint.Win.Spread.CellType.NumberCellType

        ' Visible columns take their caption from the ressource lookup, so header text follows
        ' whatever resource set is loaded. Only the hidden index columns use literal header
        ' strings.
        cols(FPS_COL_QUOTATION_COMMENT_PN_PN).HeaderText = ressource.GetString("Header_PartNumber")
        cols(FPS_COL_QUOTATION_COMMENT_PN_PN).Width = FPS_COLWIDTH_PN
        ' Visibility is read from a per-column constant rather than hard-coded, so a column can be
        ' shown or hidden by changing that constant alone, without touching this block.
        cols(FPS_COL_QUOTATION_COMMENT_PN_PN).Visible = FPS_COL_QUOTATION_COMMENT_PN_PN_VISIBLE
        cols(FPS_COL_QUOTATION_COMMENT_PN_PN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        cols(FPS_COL_QUOTATION_COMMENT_PN_PN).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        ' Data columns are locked so they display values without accepting edits. The print-option
        ' checkboxes further down are the only columns of this sheet left unlocked.
        cols(FPS_COL_QUOTATION_COMMENT_PN_PN).Locked = True

        cols(FPS_COL_QUOTATION_COMMENT_PN_DESCRIPTION).HeaderText = ressource.GetString("Header_Description")
        cols(FPS_COL_QUOTATION_COMMENT_PN_DESCRIPTION).Width = FPS_COLWIDTH_DESCRIPTION
        cols(FPS_COL_QUOTATION_COMMENT_PN_DESCRIPTION).Visible = FPS_COL_QUOTATION_COMMENT_PN_DESCRIPTION_VISIBLE
        cols(FPS_COL_QUOTATION_COMMENT_PN_DESCRIPTION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        cols(FPS_COL_QUOTATION_COMMENT_PN_DESCRIPTION).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        cols(FPS_COL_QUOTATION_COMMENT_PN_DESCRIPTION).Locked = True

        cols(FPS_COL_QUOTATION_COMMENT_PN_COND).HeaderText = ressource.GetString("Header_Cond")
        cols(FPS_COL_QUOTATION_COMMENT_PN_COND).Width = FPS_COLWIDTH_CD
        cols(FPS_COL_QUOTATION_COMMENT_PN_COND).Visible = FPS_COL_QUOTATION_COMMENT_PN_COND_VISIBLE
        cols(FPS_COL_QUOTATION_COMMENT_PN_COND).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        cols(FPS_COL_QUOTATION_COMMENT_PN_COND).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        cols(FPS_COL_QUOTATION_COMMENT_PN_COND).Locked = True

        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEUOM).HeaderText = ressource.GetString("Header_SaleUOM")
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEUOM).Width = FPS_COLWIDTH_UOM
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEUOM).Visible = FPS_COL_QUOTATION_COMMENT_PN_SALEUOM_VISIBLE
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEUOM).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEUOM).Locked = True

        ' Quantity, MOQ, minimum and maximum quantity all use a NumberCellType with right
        ' alignment, so numeric values line up on the right edge like the price columns.
        cols(FPS_COL_QUOTATION_COMMENT_PN_QTY).HeaderText = ressource.GetString("Header_Qty")
        cols(FPS_COL_QUOTATION_COMMENT_PN_QTY).Width = FPS_COLWIDTH_QTY
        cols(FPS_COL_QUOTATION_COMMENT_PN_QTY).Visible = FPS_COL_QUOTATION_COMMENT_PN_QTY_VISIBLE
        cols(FPS_COL_QUOTATION_COMMENT_PN_QTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        cols(FPS_COL_QUOTATION_COMMENT_PN_QTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        cols(FPS_COL_QUOTATION_COMMENT_PN_QTY).Locked = True

        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEUNITPRICE).HeaderText = ressource.GetString("Header_SalePrice")
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEUNITPRICE).Width = FPS_COLWIDTH_PRICE
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEUNITPRICE).Visible = FPS_COL_QUOTATION_COMMENT_PN_SALEUNITPRICE_VISIBLE
        ' The same PriceCell object is assigned to the unit price, total price and total
        ' discounted price columns. Any change made to that object's format therefore shows up in
        ' all three at once.
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEUNITPRICE).CellType = PriceCell
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEUNITPRICE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEUNITPRICE).Locked = True

        ' The currency columns have blank headers and reuse the visibility flag of their price
        ' column. A currency cell therefore always shows or hides together with the amount it
        ' qualifies.
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEUNITPRICE_CURRENCY).HeaderText = ""
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEUNITPRICE_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEUNITPRICE_CURRENCY).Visible = FPS_COL_QUOTATION_COMMENT_PN_SALEUNITPRICE_VISIBLE
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEUNITPRICE_CURRENCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEUNITPRICE_CURRENCY).Locked = True

        cols(FPS_COL_QUOTATION_COMMENT_PN_TOTALSALEPRICE).HeaderText = ressource.GetString("Header_TotalSalePrice")
        cols(FPS_COL_QUOTATION_COMMENT_PN_TOTALSALEPRICE).Width = FPS_COLWIDTH_PRICE
        cols(FPS_COL_QUOTATION_COMMENT_PN_TOTALSALEPRICE).Visible = FPS_COL_QUOTATION_COMMENT_PN_TOTALSALEPRICE_VISIBLE
        cols(FPS_COL_QUOTATION_COMMENT_PN_TOTALSALEPRICE).CellType = PriceCell
        cols(FPS_COL_QUOTATION_COMMENT_PN_TOTALSALEPRICE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        cols(FPS_COL_QUOTATION_COMMENT_PN_TOTALSALEPRICE).Locked = True

        cols(FPS_COL_QUOTATION_COMMENT_PN_TOTALSALEPRICE_CURRENCY).HeaderText = ""
        cols(FPS_COL_QUOTATION_COMMENT_PN_TOTALSALEPRICE_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        cols(FPS_COL_QUOTATION_COMMENT_PN_TOTALSALEPRICE_CURRENCY).Visible = FPS_COL_QUOTATION_COMMENT_PN_TOTALSALEPRICE_VISIBLE
        cols(FPS_COL_QUOTATION_COMMENT_PN_TOTALSALEPRICE_CURRENCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        cols(FPS_COL_QUOTATION_COMMENT_PN_TOTALSALEPRICE_CURRENCY).Locked = True

        ' The discounted total follows the same pattern as the other two price columns: PriceCell
        ' formatting, right alignment, and a blank-headed currency column that shares its
        ' visibility flag.
        cols(FPS_COL_QUOTATION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE).HeaderText = ressource.GetString("Header_TotalDiscountedSalePrice")
        cols(FPS_COL_QUOTATION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE).Width = FPS_COLWIDTH_PRICE
        cols(FPS_COL_QUOTATION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE).Visible = FPS_COL_QUOTATION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE_VISIBLE
        cols(FPS_COL_QUOTATION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE).CellType = PriceCell
        cols(FPS_COL_QUOTATION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        cols(FPS_COL_QUOTATION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE).Locked = True

        cols(FPS_COL_QUOTATION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).HeaderText = ""
        cols(FPS_COL_QUOTATION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        cols(FPS_COL_QUOTATION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).Visible = FPS_COL_QUOTATION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE_VISIBLE
        cols(FPS_COL_QUOTATION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        cols(FPS_COL_QUOTATION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).Locked = True

        cols(FPS_COL_QUOTATION_COMMENT_PN_SALELEADTIME).HeaderText = ressource.GetString("Header_SaleLeadTime")
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALELEADTIME).Width = FPS_COLWIDTH_LEADTIME
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALELEADTIME).Visible = FPS_COL_QUOTATION_COMMENT_PN_SALELEADTIME_VISIBLE
        ' The lead-time column gets its own NumberCellType instance instead of a shared one, so
        ' setting zero decimal places here affects no other numeric column.
        Dim NumLTcellType As New FarPoint.Win.Spread.CellType.NumberCellType
        ' With zero decimal places the lead time is displayed as a whole number, for example 14
        ' rather than a value with decimal digits.
        NumLTcellType.DecimalPlaces = 0
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALELEADTIME).CellType = NumLTcellType
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALELEADTIME).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALELEADTIME).Locked = True

        cols(FPS_COL_QUOTATION_COMMENT_PN_SALELEADTIMEUNIT).HeaderText = ""
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALELEADTIMEUNIT).Width = FPS_COLWIDTH_LEADTIMEUNIT
        ' The lead-time unit column uses the SALELEADTIME visibility flag, so the unit text is
        ' never visible without the lead-time figure next to it.
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALELEADTIMEUNIT).Visible = FPS_COL_QUOTATION_COMMENT_PN_SALELEADTIME_VISIBLE
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALELEADTIMEUNIT).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALELEADTIMEUNIT).Locked = True

        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEMOQ).HeaderText = ressource.GetString("Header_SaleMOQ")
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEMOQ).Width = FPS_COLWIDTH_QTY
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEMOQ).Visible = FPS_COL_QUOTATION_COMMENT_PN_SALEMOQ_VISIBLE
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEMOQ).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEMOQ).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEMOQ).Locked = True

        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEMINQTY).HeaderText = ressource.GetString("Header_MinQty")
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEMINQTY).Width = FPS_COLWIDTH_QTY
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEMINQTY).Visible = FPS_COL_QUOTATION_COMMENT_PN_SALEMINQTY_VISIBLE
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEMINQTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEMINQTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEMINQTY).Locked = True

        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEMAXQTY).HeaderText = ressource.GetString("Header_MaxQty")
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEMAXQTY).Width = FPS_COLWIDTH_QTY
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEMAXQTY).Visible = FPS_COL_QUOTATION_COMMENT_PN_SALEMAXQTY_VISIBLE
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEMAXQTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEMAXQTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        cols(FPS_COL_QUOTATION_COMMENT_PN_SALEMAXQTY).Locked = True

        ' The certification text column and the print-certification checkbox further down both use
        ' the Header_Certification resource. As a result, the two columns can carry the same
        ' caption.
        cols(FPS_COL_QUOTATION_COMMENT_PN_CERTIFICATION).HeaderText = ressource.GetString("Header_Certification")
        cols(FPS_COL_QUOTATION_COMMENT_PN_CERTIFICATION).Width = FPS_COLWIDTH_CERTIFICATION
        cols(FPS_COL_QUOTATION_COMMENT_PN_CERTIFICATION).Visible = FPS_COL_QUOTATION_COMMENT_PN_CERTIFICATION_VISIBLE
        cols(FPS_COL_QUOTATION_COMMENT_PN_CERTIFICATION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        cols(FPS_COL_QUOTATION_COMMENT_PN_CERTIFICATION).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        cols(FPS_COL_QUOTATION_COMMENT_PN_CERTIFICATION).Locked = True

        ' Incoterm values are centred, unlike the other text columns, which are left-aligned or
        ' keep the default alignment.
        cols(FPS_COL_QUOTATION_COMMENT_PN_INCOTERM).HeaderText = ressource.GetString("Header_Incoterms")
        cols(FPS_COL_QUOTATION_COMMENT_PN_INCOTERM).Width = FPS_COLWIDTH_INCOTERM
        cols(FPS_COL_QUOTATION_COMMENT_PN_INCOTERM).Visible = FPS_COL_QUOTATION_COMMENT_PN_INCOTERM_VISIBLE
        cols(FPS_COL_QUOTATION_COMMENT_PN_INCOTERM).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        cols(FPS_COL_QUOTATION_COMMENT_PN_INCOTERM).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        cols(FPS_COL_QUOTATION_COMMENT_PN_INCOTERM).Locked = True

        cols(FPS_COL_QUOTATION_COMMENT_PN_DISCOUNT).HeaderText = ressource.GetString("Header_Discount")
        cols(FPS_COL_QUOTATION_COMMENT_PN_DISCOUNT).Width = FPS_COLWIDTH_PERCENT
        cols(FPS_COL_QUOTATION_COMMENT_PN_DISCOUNT).Visible = FPS_COL_QUOTATION_COMMENT_PN_DISCOUNT_VISIBLE
        ' PercentCellType shows the stored value as a percentage, so a stored fraction such as
        ' 0.15 is displayed as 15 %.
        cols(FPS_COL_QUOTATION_COMMENT_PN_DISCOUNT).CellType = New FarPoint.Win.Spread.CellType.PercentCellType
        cols(FPS_COL_QUOTATION_COMMENT_PN_DISCOUNT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        cols(FPS_COL_QUOTATION_COMMENT_PN_DISCOUNT).Locked = True

        ' From here to the end of this array, each column is an unlocked checkbox of width
        ' FPS_COLWIDTH_PRINT_INFO_PN. These are the cells the user can tick on this sheet.
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTCERTIF).HeaderText = ressource.GetString("Header_Certification")
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTCERTIF).Width = FPS_COLWIDTH_PRINT_INFO_PN
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTCERTIF).Visible = FPS_COL_QUOTATION_COMMENT_PN_PRINTCERTIF_VISIBLE
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTCERTIF).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTCERTIF).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        ' Locked = False is what allows the checkbox to be toggled while the data columns above
        ' stay read-only.
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTCERTIF).Locked = False

        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTKIT).HeaderText = ressource.GetString("Header_Kit")
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTKIT).Width = FPS_COLWIDTH_PRINT_INFO_PN
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTKIT).Visible = FPS_COL_QUOTATION_COMMENT_PN_PRINTKIT_VISIBLE
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTKIT).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTKIT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTKIT).Locked = False


        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTEFFECTIVITY).HeaderText = ressource.GetString("Header_Effectivity")
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTEFFECTIVITY).Width = FPS_COLWIDTH_PRINT_INFO_PN
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTEFFECTIVITY).Visible = FPS_COL_QUOTATION_COMMENT_PN_PRINTEFFECTIVITY_VISIBLE
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTEFFECTIVITY).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTEFFECTIVITY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTEFFECTIVITY).Locked = False

        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTCARACT).HeaderText = ressource.GetString("Header_Characteristic")
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTCARACT).Width = FPS_COLWIDTH_PRINT_INFO_PN
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTCARACT).Visible = FPS_COL_QUOTATION_COMMENT_PN_PRINTCARACT_VISIBLE
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTCARACT).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTCARACT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTCARACT).Locked = False

        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTTYPEALTERNATE).HeaderText = ressource.GetString("Header_TypeAlternate")
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTTYPEALTERNATE).Width = FPS_COLWIDTH_PRINT_INFO_PN
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTTYPEALTERNATE).Visible = FPS_COL_QUOTATION_COMMENT_PN_PRINTTYPEALTERNATE_VISIBLE
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTTYPEALTERNATE).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTTYPEALTERNATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTTYPEALTERNATE).Locked = False

        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTHAZMATERIAL).HeaderText = ressource.GetString("Header_HazMaterial")
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTHAZMATERIAL).Width = FPS_COLWIDTH_PRINT_INFO_PN
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTHAZMATERIAL).Visible = FPS_COL_QUOTATION_COMMENT_PN_PRINTHAZMATERIAL_VISIBLE
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTHAZMATERIAL).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTHAZMATERIAL).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTHAZMATERIAL).Locked = False

        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTOTHERDATA).HeaderText = ressource.GetString("Header_OtherData")
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTOTHERDATA).Width = FPS_COLWIDTH_PRINT_INFO_PN
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTOTHERDATA).Visible = FPS_COL_QUOTATION_COMMENT_PN_PRINTOTHERDATA_VISIBLE
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTOTHERDATA).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTOTHERDATA).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        cols(FPS_COL_QUOTATION_COMMENT_PN_PRINTOTHERDATA).Locked = False

        ' InitSpread receives the completed descriptor array and applies it to FPS_PN_Sheet2 with
        ' ExtendedSelect, so several rows can be selected at once. The remaining arguments are
        ' passed as given. The Sheet2 settings that follow are applied after this call, on top of
        ' whatever it sets up.
        InitSpread(Me.FPS_PN_Sheet2, cols, 0, OperationMode.ExtendedSelect, 18)
        ' The skin is built from the K_COLOR_SPREAD_* constants, with gridlines drawn in both
        ' directions. The same main-row colour constant is passed for two consecutive colour
        ' arguments.
        FPS_PN_Sheet2.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("Altetra", K_COLOR_SPREAD_BACKCOLOR, K_COLOR_SPREAD_CELLBACKCOLOR, K_COLOR_SPREAD_CELLFORECOLOR, K_COLOR_SPREAD_GRIDLINECOLOR, GridLines.Both, K_COLOR_SPREAD_HEADERBACKCOLOR, K_COLOR_SPREAD_HEADERFORECOLOR, K_COLOR_SPREAD_SELECTIONBACKCOLOR, K_COLOR_SPREAD_SELECTIONFORECOLOR, K_COLOR_SPREAD_MAINROWBACKCOLOR, K_COLOR_SPREAD_MAINROWBACKCOLOR, False, False, True, True, True)
        ' A span of 2 stretches each value header over the next column. That is how the
        ' blank-headed unit or currency column sits under its value's caption. The layout relies
        ' on each unit or currency column index coming directly after its value column.
        FPS_PN_Sheet2.ColumnHeader.Cells(0, FPS_COL_QUOTATION_COMMENT_PN_SALELEADTIME).ColumnSpan = 2
        FPS_PN_Sheet2.ColumnHeader.Cells(0, FPS_COL_QUOTATION_COMMENT_PN_TOTALSALEPRICE).ColumnSpan = 2
        FPS_PN_Sheet2.ColumnHeader.Cells(0, FPS_COL_QUOTATION_COMMENT_PN_SALEUNITPRICE).ColumnSpan = 2
        FPS_PN_Sheet2.ColumnHeader.Cells(0, FPS_COL_QUOTATION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE).ColumnSpan = 2
        ' The row header column is widened to 60 after initialisation so that row labels have
        ' room. This setting only affects Sheet2.
        FPS_PN_Sheet2.RowHeader.Columns(0).Width = 60

        ' Dim ColList(10) gives 11 slots, indices 0 to 10, and exactly 11 contact columns are
        ' defined below. Each FPS_COL_QUOTATION_CONTACT_* constant must therefore be distinct and
        ' within 0..10.
        Dim ColList(10) As SpreadColumn

        ' The contact index is kept in a hidden numeric column, so each row carries its identifier
        ' without displaying it.
        ColList(FPS_COL_QUOTATION_CONTACT_INDEX).HeaderText = "INDEX"
        ColList(FPS_COL_QUOTATION_CONTACT_INDEX).Width = FPS_COLWIDTH_ID
        ColList(FPS_COL_QUOTATION_CONTACT_INDEX).Visible = False
        ColList(FPS_COL_QUOTATION_CONTACT_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType

        ' Name, phone, mobile, fax, mail, site, function and department are locked text columns.
        ' Each has its own visibility constant, and phone, mobile and fax share the
        ' FPS_COLWIDTH_PHONE width.
        ColList(FPS_COL_QUOTATION_CONTACT_LASTNAME).HeaderText = ressource.GetString("Header_LastName")
        ColList(FPS_COL_QUOTATION_CONTACT_LASTNAME).Width = FPS_COLWIDTH_LASTNAME
        ColList(FPS_COL_QUOTATION_CONTACT_LASTNAME).Visible = FPS_COL_QUOTATION_CONTACT_LASTNAME_VISIBLE
        ColList(FPS_COL_QUOTATION_CONTACT_LASTNAME).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColList(FPS_COL_QUOTATION_CONTACT_LASTNAME).Locked = True

        ColList(FPS_COL_QUOTATION_CONTACT_FIRSTNAME).HeaderText = ressource.GetString("Header_FirstName")
        ColList(FPS_COL_QUOTATION_CONTACT_FIRSTNAME).Width = FPS_COLWIDTH_FIRSTNAME
        ColList(FPS_COL_QUOTATION_CONTACT_FIRSTNAME).Visible = FPS_COL_QUOTATION_CONTACT_FIRSTNAME_VISIBLE
        ColList(FPS_COL_QUOTATION_CONTACT_FIRSTNAME).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColList(FPS_COL_QUOTATION_CONTACT_FIRSTNAME).Locked = True

        ColList(FPS_COL_QUOTATION_CONTACT_PHONE).HeaderText = ressource.GetString("Header_Phone")
        ColList(FPS_COL_QUOTATION_CONTACT_PHONE).Width = FPS_COLWIDTH_PHONE
        ColList(FPS_COL_QUOTATION_CONTACT_PHONE).Visible = FPS_COL_QUOTATION_CONTACT_PHONE_VISIBLE
        ColList(FPS_COL_QUOTATION_CONTACT_PHONE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColList(FPS_COL_QUOTATION_CONTACT_PHONE).Locked = True

        ColList(FPS_COL_QUOTATION_CONTACT_MOBILE).HeaderText = ressource.GetString("Header_Mobile")
        ColList(FPS_COL_QUOTATION_CONTACT_MOBILE).Width = FPS_COLWIDTH_PHONE
        ColList(FPS_COL_QUOTATION_CONTACT_MOBILE).Visible = FPS_COL_QUOTATION_CONTACT_MOBILE_VISIBLE
        ColList(FPS_COL_QUOTATION_CONTACT_MOBILE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColList(FPS_COL_QUOTATION_CONTACT_MOBILE).Locked = True

        ColList(FPS_COL_QUOTATION_CONTACT_FAX).HeaderText = ressource.GetString("Header_Fax")
        ColList(FPS_COL_QUOTATION_CONTACT_FAX).Width = FPS_COLWIDTH_PHONE
        ColList(FPS_COL_QUOTATION_CONTACT_FAX).Visible = FPS_COL_QUOTATION_CONTACT_FAX_VISIBLE
        ColList(FPS_COL_QUOTATION_CONTACT_FAX).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColList(FPS_COL_QUOTATION_CONTACT_FAX).Locked = True

        ColList(FPS_COL_QUOTATION_CONTACT_MAIL).HeaderText = ressource.GetString("Header_Mail")
        ColList(FPS_COL_QUOTATION_CONTACT_MAIL).Width = FPS_COLWIDTH_MAIL
        ColList(FPS_COL_QUOTATION_CONTACT_MAIL).Visible = FPS_COL_QUOTATION_CONTACT_MAIL_VISIBLE
        ColList(FPS_COL_QUOTATION_CONTACT_MAIL).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColList(FPS_COL_QUOTATION_CONTACT_MAIL).Locked = True

        ColList(FPS_COL_QUOTATION_CONTACT_SITE).HeaderText = ressource.GetString("Header_Site")
        ColList(FPS_COL_QUOTATION_CONTACT_SITE).Width = FPS_COLWIDTH_THIRD
        ColList(FPS_COL_QUOTATION_CONTACT_SITE).Visible = FPS_COL_QUOTATION_CONTACT_SITE_VISIBLE
        ColList(FPS_COL_QUOTATION_CONTACT_SITE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColList(FPS_COL_QUOTATION_CONTACT_SITE).Locked = True

        ColList(FPS_COL_QUOTATION_CONTACT_FUNCTION).HeaderText = ressource.GetString("Header_Function")
        ColList(FPS_COL_QUOTATION_CONTACT_FUNCTION).Width = FPS_COLWIDTH_FUNCTION
        ColList(FPS_COL_QUOTATION_CONTACT_FUNCTION).Visible = FPS_COL_QUOTATION_CONTACT_FUNCTION_VISIBLE
        ColList(FPS_COL_QUOTATION_CONTACT_FUNCTION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColList(FPS_COL_QUOTATION_CONTACT_FUNCTION).Locked = True

        ColList(FPS_COL_QUOTATION_CONTACT_DEPARTMENT).HeaderText = ressource.GetString("Header_Department")
        ColList(FPS_COL_QUOTATION_CONTACT_DEPARTMENT).Width = FPS_COLWIDTH_DEPARTMENT
        ColList(FPS_COL_QUOTATION_CONTACT_DEPARTMENT).Visible = FPS_COL_QUOTATION_CONTACT_DEPARTMENT_VISIBLE
        ColList(FPS_COL_QUOTATION_CONTACT_DEPARTMENT).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColList(FPS_COL_QUOTATION_CONTACT_DEPARTMENT).Locked = True

        ' The default-contact checkbox is the only unlocked column in the contact grid, so it is
        ' the one cell a user can change there.
        ColList(FPS_COL_QUOTATION_CONTACT_DEFAULT).HeaderText = ressource.GetString("Header_Default")
        ColList(FPS_COL_QUOTATION_CONTACT_DEFAULT).Width = FPS_COLWIDTH_DEFAULT
        ColList(FPS_COL_QUOTATION_CONTACT_DEFAULT).Visible = FPS_COL_QUOTATION_CONTACT_DEFAULT_VISIBLE
        ColList(FPS_COL_QUOTATION_CONTACT_DEFAULT).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        ColList(FPS_COL_QUOTATION_CONTACT_DEFAULT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        ColList(FPS_COL_QUOTATION_CONTACT_DEFAULT).Locked = False

        ' The contact grid is initialised in the same way as Sheet2, but InitSpread receives an
        ' extra True argument. It receives no skin, header-span or row-header adjustments here.
        InitSpread(FPS_CONTACT, ColList, 0, OperationMode.ExtendedSelect, 18, True)
    End Sub

#End Region

End Class
