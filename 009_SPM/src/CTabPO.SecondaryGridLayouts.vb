' Sets up, in one routine, the column layouts of the purchase-order control's secondary grids: PO
' lines with per-line print checkboxes, contacts, linked receipts, linked requisitions and
' invoices. The main sheet goes to MiseEnFormeSpreadPO first. Each later grid then fills one
' SpreadColumn array, whose slots are addressed by FPS_COL_ index constants, and passes it with
' its sheet and a selection mode to InitSpread. ReDim reallocates the array between grids, so each
' InitSpread call gets only its own grid's columns.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports TalvoVia

Partial Public Class CTabPO
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Runs as a fixed sequence: Sheet1, Sheet2, contacts, receipts, requisitions, invoices. No
    ''' block reads anything an earlier block set, so the blocks can be reordered, except that the
    ''' Sheet2 skin and row-header width must follow Sheet2's InitSpread. The routine returns
    ''' nothing; its effects come from the calls it makes and the two Sheet2 properties it sets
    ''' directly.
    ''' </summary>
    Private Sub MiseEnFormeSpread()

        '---Initialisation des Spread
        MiseEnFormeSpreadPO(FPS_PO_Sheet1)

        '---Spread des lignes PO
        Dim cols(15) As SpreadColumn
        ' Dim cols(15) gives slots 0 to 15, that is 16 SpreadColumn entries. Every
        ' FPS_COL_PO_COMMENT_ constant used below must fall in that range, or the assignment
        ' throws IndexOutOfRangeException. A new column for this grid needs both a free index and,
        ' if none is left, a larger bound. The three leading id columns hard-code Visible = False,
        ' so no visibility flag can reveal them, and their captions are literals rather than
        ' ressource keys.
        cols(FPS_COL_PO_COMMENT_INDEXLIGNE).HeaderText = "INDEXLIGNE"
        cols(FPS_COL_PO_COMMENT_INDEXLIGNE).Width = FPS_COLWIDTH_ID
        cols(FPS_COL_PO_COMMENT_INDEXLIGNE).Visible = False
        ' Each column gets its own newly created cell-type object. The hidden id columns still get
        ' a number cell type, so their cells are typed as numeric, not text.
        cols(FPS_COL_PO_COMMENT_INDEXLIGNE).CellType = CType(New FarPoint.Win.Spread.CellType.NumberCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_COMMENT_INDEXCOM).HeaderText = "INDEXCOM"
        cols(FPS_COL_PO_COMMENT_INDEXCOM).Width = FPS_COLWIDTH_ID
        cols(FPS_COL_PO_COMMENT_INDEXCOM).Visible = False
        cols(FPS_COL_PO_COMMENT_INDEXCOM).CellType = CType(New FarPoint.Win.Spread.CellType.NumberCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_COMMENT_RANG).HeaderText = "RANG"
        cols(FPS_COL_PO_COMMENT_RANG).Width = FPS_COLWIDTH_ID
        cols(FPS_COL_PO_COMMENT_RANG).Visible = False
        cols(FPS_COL_PO_COMMENT_RANG).CellType = CType(New FarPoint.Win.Spread.CellType.NumberCellType(), FarPoint.Win.Spread.CellType.CellType)
        ' From here on, captions come from ressource.GetString keyed by a Header_ name, and
        ' visibility comes from a per-column *_VISIBLE constant. Showing or hiding a column is
        ' therefore done through that constant, not by editing this block.
        cols(FPS_COL_PO_COMMENT_PN).HeaderText = ressource.GetString("Header_PartNumber")
        cols(FPS_COL_PO_COMMENT_PN).Width = FPS_COLWIDTH_PN
        cols(FPS_COL_PO_COMMENT_PN).Visible = FPS_COL_PO_COMMENT_PN_VISIBLE
        cols(FPS_COL_PO_COMMENT_PN).CellType = CType(New FarPoint.Win.Spread.CellType.TextCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_COMMENT_PN).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        ' Part number through quantity are all locked, so these descriptive values cannot be
        ' edited in the grid; only the checkbox columns further down are unlocked.
        cols(FPS_COL_PO_COMMENT_PN).Locked = True
        cols(FPS_COL_PO_COMMENT_DESCRIPTION).HeaderText = ressource.GetString("Header_Description")
        cols(FPS_COL_PO_COMMENT_DESCRIPTION).Width = FPS_COLWIDTH_DESCRIPTION
        cols(FPS_COL_PO_COMMENT_DESCRIPTION).Visible = FPS_COL_PO_COMMENT_DESCRIPTION_VISIBLE
        cols(FPS_COL_PO_COMMENT_DESCRIPTION).CellType = CType(New FarPoint.Win.Spread.CellType.TextCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_COMMENT_DESCRIPTION).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        cols(FPS_COL_PO_COMMENT_DESCRIPTION).Locked = True
        cols(FPS_COL_PO_COMMENT_COND).HeaderText = ressource.GetString("Header_Cond")
        cols(FPS_COL_PO_COMMENT_COND).Width = FPS_COLWIDTH_CD
        cols(FPS_COL_PO_COMMENT_COND).Visible = FPS_COL_PO_COMMENT_COND_VISIBLE
        cols(FPS_COL_PO_COMMENT_COND).CellType = CType(New FarPoint.Win.Spread.CellType.TextCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_COMMENT_COND).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        cols(FPS_COL_PO_COMMENT_COND).Locked = True
        cols(FPS_COL_PO_COMMENT_UOM).HeaderText = ressource.GetString("Header_UOM")
        cols(FPS_COL_PO_COMMENT_UOM).Width = FPS_COLWIDTH_UOM
        cols(FPS_COL_PO_COMMENT_UOM).Visible = FPS_COL_PO_COMMENT_UOM_VISIBLE
        cols(FPS_COL_PO_COMMENT_UOM).CellType = CType(New FarPoint.Win.Spread.CellType.TextCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_COMMENT_UOM).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        cols(FPS_COL_PO_COMMENT_UOM).Locked = True
        cols(FPS_COL_PO_COMMENT_QTY).HeaderText = ressource.GetString("Header_Qty")
        cols(FPS_COL_PO_COMMENT_QTY).Width = FPS_COLWIDTH_QTY
        cols(FPS_COL_PO_COMMENT_QTY).Visible = FPS_COL_PO_COMMENT_QTY_VISIBLE
        ' Quantity is the only number-typed visible column here and the only one aligned right.
        ' The other visible columns are left-aligned text or centred checkboxes.
        cols(FPS_COL_PO_COMMENT_QTY).CellType = CType(New FarPoint.Win.Spread.CellType.NumberCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_COMMENT_QTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        cols(FPS_COL_PO_COMMENT_QTY).Locked = True
        ' Starts a run of seven checkbox columns (certification, kit, effectivity, characteristic,
        ' type alternate, haz material, other data). All share FPS_COLWIDTH_PRINT_INFO_PN, so one
        ' constant resizes all seven. Another flag of this kind would copy the same six settings
        ' and needs a free slot in cols.
        cols(FPS_COL_PO_COMMENT_PRINTCERTIF).HeaderText = ressource.GetString("Header_Certification")
        cols(FPS_COL_PO_COMMENT_PRINTCERTIF).Width = FPS_COLWIDTH_PRINT_INFO_PN
        cols(FPS_COL_PO_COMMENT_PRINTCERTIF).Visible = FPS_COL_PO_COMMENT_PRINTCERTIF_VISIBLE
        cols(FPS_COL_PO_COMMENT_PRINTCERTIF).CellType = CType(New FarPoint.Win.Spread.CellType.CheckBoxCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_COMMENT_PRINTCERTIF).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        ' Locked = False makes the print checkboxes the only editable cells on Sheet2, so the user
        ' can tick them per line while the part data stays read-only.
        cols(FPS_COL_PO_COMMENT_PRINTCERTIF).Locked = False
        cols(FPS_COL_PO_COMMENT_PRINTKIT).HeaderText = ressource.GetString("Header_Kit")
        cols(FPS_COL_PO_COMMENT_PRINTKIT).Width = FPS_COLWIDTH_PRINT_INFO_PN
        cols(FPS_COL_PO_COMMENT_PRINTKIT).Visible = FPS_COL_PO_COMMENT_PRINTKIT_VISIBLE
        cols(FPS_COL_PO_COMMENT_PRINTKIT).CellType = CType(New FarPoint.Win.Spread.CellType.CheckBoxCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_COMMENT_PRINTKIT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        cols(FPS_COL_PO_COMMENT_PRINTKIT).Locked = False
        cols(FPS_COL_PO_COMMENT_PRINTEFFECTIVITY).HeaderText = ressource.GetString("Header_Effectivity")
        cols(FPS_COL_PO_COMMENT_PRINTEFFECTIVITY).Width = FPS_COLWIDTH_PRINT_INFO_PN
        cols(FPS_COL_PO_COMMENT_PRINTEFFECTIVITY).Visible = FPS_COL_PO_COMMENT_PRINTEFFECTIVITY_VISIBLE
        cols(FPS_COL_PO_COMMENT_PRINTEFFECTIVITY).CellType = CType(New FarPoint.Win.Spread.CellType.CheckBoxCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_COMMENT_PRINTEFFECTIVITY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        cols(FPS_COL_PO_COMMENT_PRINTEFFECTIVITY).Locked = False
        cols(FPS_COL_PO_COMMENT_PRINTCARACT).HeaderText = ressource.GetString("Header_Characteristic")
        cols(FPS_COL_PO_COMMENT_PRINTCARACT).Width = FPS_COLWIDTH_PRINT_INFO_PN
        cols(FPS_COL_PO_COMMENT_PRINTCARACT).Visible = FPS_COL_PO_COMMENT_PRINTCARACT_VISIBLE
        cols(FPS_COL_PO_COMMENT_PRINTCARACT).CellType = CType(New FarPoint.Win.Spread.CellType.CheckBoxCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_COMMENT_PRINTCARACT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        cols(FPS_COL_PO_COMMENT_PRINTCARACT).Locked = False
        cols(FPS_COL_PO_COMMENT_PRINTTYPEALTERNATE).HeaderText = ressource.GetString("Header_TypeAlternate")
        cols(FPS_COL_PO_COMMENT_PRINTTYPEALTERNATE).Width = FPS_COLWIDTH_PRINT_INFO_PN
        cols(FPS_COL_PO_COMMENT_PRINTTYPEALTERNATE).Visible = FPS_COL_PO_COMMENT_PRINTTYPEALTERNATE_VISIBLE
        cols(FPS_COL_PO_COMMENT_PRINTTYPEALTERNATE).CellType = CType(New FarPoint.Win.Spread.CellType.CheckBoxCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_COMMENT_PRINTTYPEALTERNATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        cols(FPS_COL_PO_COMMENT_PRINTTYPEALTERNATE).Locked = False
        cols(FPS_COL_PO_COMMENT_PRINTHAZMATERIAL).HeaderText = ressource.GetString("Header_HazMaterial")
        cols(FPS_COL_PO_COMMENT_PRINTHAZMATERIAL).Width = FPS_COLWIDTH_PRINT_INFO_PN
        cols(FPS_COL_PO_COMMENT_PRINTHAZMATERIAL).Visible = FPS_COL_PO_COMMENT_PRINTHAZMATERIAL_VISIBLE
        cols(FPS_COL_PO_COMMENT_PRINTHAZMATERIAL).CellType = CType(New FarPoint.Win.Spread.CellType.CheckBoxCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_COMMENT_PRINTHAZMATERIAL).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        cols(FPS_COL_PO_COMMENT_PRINTHAZMATERIAL).Locked = False
        cols(FPS_COL_PO_COMMENT_PRINTOTHERDATA).HeaderText = ressource.GetString("Header_OtherData")
        cols(FPS_COL_PO_COMMENT_PRINTOTHERDATA).Width = FPS_COLWIDTH_PRINT_INFO_PN
        cols(FPS_COL_PO_COMMENT_PRINTOTHERDATA).Visible = FPS_COL_PO_COMMENT_PRINTOTHERDATA_VISIBLE
        cols(FPS_COL_PO_COMMENT_PRINTOTHERDATA).CellType = CType(New FarPoint.Win.Spread.CellType.CheckBoxCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_COMMENT_PRINTOTHERDATA).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        cols(FPS_COL_PO_COMMENT_PRINTOTHERDATA).Locked = False
        ' Sheet2 is built with ExtendedSelect, so several rows can be selected together. The
        ' literal 0 and 18 are the same in all five InitSpread calls. This call and the invoice
        ' call leave out the sixth argument, which the contact, receipt and requisition calls pass
        ' as True.
        InitSpread(FPS_PO_Sheet2, cols, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18)

        ' The skin is set after InitSpread, so it is the last styling this method applies to
        ' Sheet2. All colours come from shared K_COLOR_SPREAD_ constants, so changing one restyles
        ' this sheet. The main-row colour fills two consecutive arguments, and the five trailing
        ' booleans are fixed literals.
        FPS_PO_Sheet2.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("Altetra", K_COLOR_SPREAD_BACKCOLOR, K_COLOR_SPREAD_CELLBACKCOLOR, K_COLOR_SPREAD_CELLFORECOLOR, K_COLOR_SPREAD_GRIDLINECOLOR, FarPoint.Win.Spread.GridLines.Both, K_COLOR_SPREAD_HEADERBACKCOLOR, K_COLOR_SPREAD_HEADERFORECOLOR, K_COLOR_SPREAD_SELECTIONBACKCOLOR, K_COLOR_SPREAD_SELECTIONFORECOLOR, K_COLOR_SPREAD_MAINROWBACKCOLOR, K_COLOR_SPREAD_MAINROWBACKCOLOR, False, False, True, True, True)
        ' Only Sheet2 gets an explicit row-header width here, and it is set after InitSpread, so
        ' 60 is the value left in effect when this method ends.
        FPS_PO_Sheet2.RowHeader.Columns(0).Width = 60


        ' ReDim without Preserve allocates a new array and drops every Sheet2 definition. Bound 10
        ' gives 11 slots, one per contact column from INDEX to DEFAULT. A new array is required:
        ' reusing the old one would let stale settings in unused slots reach the contact grid.
        ReDim cols(10)
        ' The hidden INDEX column follows the same pattern as the line-grid ids: literal caption,
        ' Visible forced False, number cell type.
        cols(FPS_COL_PO_CONTACT_INDEX).HeaderText = "INDEX"
        cols(FPS_COL_PO_CONTACT_INDEX).Width = FPS_COLWIDTH_ID
        cols(FPS_COL_PO_CONTACT_INDEX).Visible = False
        cols(FPS_COL_PO_CONTACT_INDEX).CellType = CType(New FarPoint.Win.Spread.CellType.NumberCellType(), FarPoint.Win.Spread.CellType.CellType)
        ' Contact text columns set Locked but no HAlign, so their alignment is whatever a
        ' SpreadColumn carries by default, unlike the explicitly left-aligned columns of the other
        ' grids.
        cols(FPS_COL_PO_CONTACT_LASTNAME).HeaderText = ressource.GetString("Header_LastName")
        cols(FPS_COL_PO_CONTACT_LASTNAME).Width = FPS_COLWIDTH_LASTNAME
        cols(FPS_COL_PO_CONTACT_LASTNAME).Visible = FPS_COL_PO_CONTACT_LASTNAME_VISIBLE
        cols(FPS_COL_PO_CONTACT_LASTNAME).CellType = CType(New FarPoint.Win.Spread.CellType.TextCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_CONTACT_LASTNAME).Locked = True
        cols(FPS_COL_PO_CONTACT_FIRSTNAME).HeaderText = ressource.GetString("Header_FirstName")
        cols(FPS_COL_PO_CONTACT_FIRSTNAME).Width = FPS_COLWIDTH_FIRSTNAME
        cols(FPS_COL_PO_CONTACT_FIRSTNAME).Visible = FPS_COL_PO_CONTACT_FIRSTNAME_VISIBLE
        cols(FPS_COL_PO_CONTACT_FIRSTNAME).CellType = CType(New FarPoint.Win.Spread.CellType.TextCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_CONTACT_FIRSTNAME).Locked = True
        cols(FPS_COL_PO_CONTACT_PHONE).HeaderText = ressource.GetString("Header_Phone")
        cols(FPS_COL_PO_CONTACT_PHONE).Width = FPS_COLWIDTH_PHONE
        cols(FPS_COL_PO_CONTACT_PHONE).Visible = FPS_COL_PO_CONTACT_PHONE_VISIBLE
        cols(FPS_COL_PO_CONTACT_PHONE).CellType = CType(New FarPoint.Win.Spread.CellType.TextCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_CONTACT_PHONE).Locked = True
        cols(FPS_COL_PO_CONTACT_MOBILE).HeaderText = ressource.GetString("Header_Mobile")
        ' Mobile and fax reuse FPS_COLWIDTH_PHONE, so changing that constant widens or narrows all
        ' three number columns together.
        cols(FPS_COL_PO_CONTACT_MOBILE).Width = FPS_COLWIDTH_PHONE
        cols(FPS_COL_PO_CONTACT_MOBILE).Visible = FPS_COL_PO_CONTACT_MOBILE_VISIBLE
        cols(FPS_COL_PO_CONTACT_MOBILE).CellType = CType(New FarPoint.Win.Spread.CellType.TextCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_CONTACT_MOBILE).Locked = True
        cols(FPS_COL_PO_CONTACT_FAX).HeaderText = ressource.GetString("Header_Fax")
        cols(FPS_COL_PO_CONTACT_FAX).Width = FPS_COLWIDTH_PHONE
        cols(FPS_COL_PO_CONTACT_FAX).Visible = FPS_COL_PO_CONTACT_FAX_VISIBLE
        cols(FPS_COL_PO_CONTACT_FAX).CellType = CType(New FarPoint.Win.Spread.CellType.TextCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_CONTACT_FAX).Locked = True
        cols(FPS_COL_PO_CONTACT_MAIL).HeaderText = ressource.GetString("Header_Mail")
        cols(FPS_COL_PO_CONTACT_MAIL).Width = FPS_COLWIDTH_MAIL
        cols(FPS_COL_PO_CONTACT_MAIL).Visible = FPS_COL_PO_CONTACT_MAIL_VISIBLE
        cols(FPS_COL_PO_CONTACT_MAIL).CellType = CType(New FarPoint.Win.Spread.CellType.TextCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_CONTACT_MAIL).Locked = True
        cols(FPS_COL_PO_CONTACT_SITE).HeaderText = ressource.GetString("Header_Site")
        ' Site uses FPS_COLWIDTH_THIRD. The receipt forwarding-agent and requisition customer
        ' columns use the same constant, so all three resize together.
        cols(FPS_COL_PO_CONTACT_SITE).Width = FPS_COLWIDTH_THIRD
        cols(FPS_COL_PO_CONTACT_SITE).Visible = FPS_COL_PO_CONTACT_SITE_VISIBLE
        cols(FPS_COL_PO_CONTACT_SITE).CellType = CType(New FarPoint.Win.Spread.CellType.TextCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_CONTACT_SITE).Locked = True
        cols(FPS_COL_PO_CONTACT_FUNCTION).HeaderText = ressource.GetString("Header_Function")
        cols(FPS_COL_PO_CONTACT_FUNCTION).Width = FPS_COLWIDTH_FUNCTION
        cols(FPS_COL_PO_CONTACT_FUNCTION).Visible = FPS_COL_PO_CONTACT_FUNCTION_VISIBLE
        cols(FPS_COL_PO_CONTACT_FUNCTION).CellType = CType(New FarPoint.Win.Spread.CellType.TextCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_CONTACT_FUNCTION).Locked = True
        cols(FPS_COL_PO_CONTACT_DEPARTMENT).HeaderText = ressource.GetString("Header_Department")
        cols(FPS_COL_PO_CONTACT_DEPARTMENT).Width = FPS_COLWIDTH_DEPARTMENT
        cols(FPS_COL_PO_CONTACT_DEPARTMENT).Visible = FPS_COL_PO_CONTACT_DEPARTMENT_VISIBLE
        cols(FPS_COL_PO_CONTACT_DEPARTMENT).CellType = CType(New FarPoint.Win.Spread.CellType.TextCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_CONTACT_DEPARTMENT).Locked = True
        ' Default is the only unlocked contact column and the only checkbox in this grid, so it
        ' can be ticked directly in the grid while every other contact field stays read-only.
        cols(FPS_COL_PO_CONTACT_DEFAULT).HeaderText = ressource.GetString("Header_Default")
        cols(FPS_COL_PO_CONTACT_DEFAULT).Width = FPS_COLWIDTH_DEFAULT
        cols(FPS_COL_PO_CONTACT_DEFAULT).Visible = FPS_COL_PO_CONTACT_DEFAULT_VISIBLE
        cols(FPS_COL_PO_CONTACT_DEFAULT).CellType = CType(New FarPoint.Win.Spread.CellType.CheckBoxCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_CONTACT_DEFAULT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        cols(FPS_COL_PO_CONTACT_DEFAULT).Locked = False
        ' The contact sheet uses ExtendedSelect like Sheet2, but unlike Sheet2 it passes True as
        ' the sixth argument.
        InitSpread(FPS_CONTACT, cols, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18, True)

        '---Spread des reception liées
        ReDim cols(5)
        ' Bound 5 gives six slots, one for each receipt column. From this grid onward, columns
        ' also carry a Champs string. The comment and contact grids set none. Here the hidden id's
        ' caption and Champs are both "IDRECE".
        cols(FPS_COL_PO_RECEIPT_IDRECEIPT).HeaderText = "IDRECE"
        cols(FPS_COL_PO_RECEIPT_IDRECEIPT).Width = FPS_COLWIDTH_ID
        cols(FPS_COL_PO_RECEIPT_IDRECEIPT).Visible = False
        cols(FPS_COL_PO_RECEIPT_IDRECEIPT).CellType = CType(New FarPoint.Win.Spread.CellType.NumberCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_RECEIPT_IDRECEIPT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        ' Champs is set on every receipt and requisition column, each time with a different string
        ' from its localized caption. Changing a caption key does not affect Champs, and the
        ' reverse also holds.
        cols(FPS_COL_PO_RECEIPT_IDRECEIPT).Champs = "IDRECE"
        cols(FPS_COL_PO_RECEIPT_IDRECEIPT).Locked = True
        cols(FPS_COL_PO_RECEIPT_RF).HeaderText = ressource.GetString("Header_RF")
        cols(FPS_COL_PO_RECEIPT_RF).Width = FPS_COLWIDTH_NUMDOC
        cols(FPS_COL_PO_RECEIPT_RF).Visible = FPS_COL_PO_RECEIPT_RF_VISIBLE
        cols(FPS_COL_PO_RECEIPT_RF).CellType = CType(New FarPoint.Win.Spread.CellType.TextCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_RECEIPT_RF).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        ' "NUMDOC" is also the Champs of the requisition number and invoice number columns, so
        ' those three grids share that field name for their document-number column.
        cols(FPS_COL_PO_RECEIPT_RF).Champs = "NUMDOC"
        cols(FPS_COL_PO_RECEIPT_RF).Locked = True
        cols(FPS_COL_PO_RECEIPT_FORWARDINGAGENT).HeaderText = ressource.GetString("Header_ForwardingAgent")
        cols(FPS_COL_PO_RECEIPT_FORWARDINGAGENT).Width = FPS_COLWIDTH_THIRD
        cols(FPS_COL_PO_RECEIPT_FORWARDINGAGENT).Visible = FPS_COL_PO_RECEIPT_FORWARDINGAGENT_VISIBLE
        cols(FPS_COL_PO_RECEIPT_FORWARDINGAGENT).CellType = CType(New FarPoint.Win.Spread.CellType.TextCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_RECEIPT_FORWARDINGAGENT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        cols(FPS_COL_PO_RECEIPT_FORWARDINGAGENT).Champs = "TRANS"
        cols(FPS_COL_PO_RECEIPT_FORWARDINGAGENT).Locked = True
        cols(FPS_COL_PO_RECEIPT_AWB).HeaderText = ressource.GetString("Header_AWB")
        cols(FPS_COL_PO_RECEIPT_AWB).Width = FPS_COLWIDTH_AWB
        cols(FPS_COL_PO_RECEIPT_AWB).Visible = FPS_COL_PO_RECEIPT_AWB_VISIBLE
        cols(FPS_COL_PO_RECEIPT_AWB).CellType = CType(New FarPoint.Win.Spread.CellType.TextCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_RECEIPT_AWB).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        cols(FPS_COL_PO_RECEIPT_AWB).Champs = "AWB"
        cols(FPS_COL_PO_RECEIPT_AWB).Locked = True
        cols(FPS_COL_PO_RECEIPT_IM45).HeaderText = ressource.GetString("Header_IM4IM5")
        ' IM4/IM5 takes its width from FPS_COLWIDTH_EX1EUR1 rather than a constant of its own, so
        ' its width follows whatever that constant is set to.
        cols(FPS_COL_PO_RECEIPT_IM45).Width = FPS_COLWIDTH_EX1EUR1
        cols(FPS_COL_PO_RECEIPT_IM45).Visible = FPS_COL_PO_RECEIPT_IM45_VISIBLE
        cols(FPS_COL_PO_RECEIPT_IM45).CellType = CType(New FarPoint.Win.Spread.CellType.TextCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_RECEIPT_IM45).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        cols(FPS_COL_PO_RECEIPT_IM45).Champs = "IM4IM5"
        cols(FPS_COL_PO_RECEIPT_IM45).Locked = True
        cols(FPS_COL_PO_RECEIPT_RECEIPT_DATE).HeaderText = ressource.GetString("Header_ReceiptDate")
        cols(FPS_COL_PO_RECEIPT_RECEIPT_DATE).Width = FPS_COLWIDTH_DATE
        cols(FPS_COL_PO_RECEIPT_RECEIPT_DATE).Visible = FPS_COL_PO_RECEIPT_RECEIPT_DATE_VISIBLE
        ' The date column takes the DateTimeCell member instead of a newly created cell type. The
        ' requisition and invoice date columns do the same, so all three date columns are typed
        ' through that one member.
        cols(FPS_COL_PO_RECEIPT_RECEIPT_DATE).CellType = DateTimeCell
        cols(FPS_COL_PO_RECEIPT_RECEIPT_DATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        cols(FPS_COL_PO_RECEIPT_RECEIPT_DATE).Champs = "DATERECE"
        cols(FPS_COL_PO_RECEIPT_RECEIPT_DATE).Locked = True
        ' SingleSelect limits the receipt grid to one selected row at a time, unlike the
        ' ExtendedSelect line and contact grids. True is passed as the sixth argument, as for
        ' contacts.
        InitSpread(FPS_PO_RECEIPT, cols, 0, FarPoint.Win.Spread.OperationMode.SingleSelect, 18, True)

        '---Spread des requisitions liées
        ReDim cols(5)
        ' Bound 5 again gives six slots, for id, number, date, status, customer and priority
        ' level. The hidden id's caption "IDREQUISITION" differs from its Champs "IDCMDCLIENT", so
        ' matching this column by caption and matching it by Champs give different strings.
        cols(FPS_COL_PO_REQUISITION_IDREQUISITION).HeaderText = "IDREQUISITION"
        cols(FPS_COL_PO_REQUISITION_IDREQUISITION).Width = FPS_COLWIDTH_ID
        cols(FPS_COL_PO_REQUISITION_IDREQUISITION).Visible = False
        cols(FPS_COL_PO_REQUISITION_IDREQUISITION).CellType = CType(New FarPoint.Win.Spread.CellType.NumberCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_REQUISITION_IDREQUISITION).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        cols(FPS_COL_PO_REQUISITION_IDREQUISITION).Champs = "IDCMDCLIENT"
        cols(FPS_COL_PO_REQUISITION_IDREQUISITION).Locked = True
        cols(FPS_COL_PO_REQUISITION_NUMBER).HeaderText = ressource.GetString("Header_Number")
        cols(FPS_COL_PO_REQUISITION_NUMBER).Width = FPS_COLWIDTH_NUMDOC
        cols(FPS_COL_PO_REQUISITION_NUMBER).Visible = FPS_COL_PO_REQUISITION_NUMBER_VISIBLE
        cols(FPS_COL_PO_REQUISITION_NUMBER).CellType = CType(New FarPoint.Win.Spread.CellType.TextCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_REQUISITION_NUMBER).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        cols(FPS_COL_PO_REQUISITION_NUMBER).Champs = "NUMDOC"
        cols(FPS_COL_PO_REQUISITION_NUMBER).Locked = True
        cols(FPS_COL_PO_REQUISITION_DATE).HeaderText = ressource.GetString("Header_Date")
        cols(FPS_COL_PO_REQUISITION_DATE).Width = FPS_COLWIDTH_DATE
        cols(FPS_COL_PO_REQUISITION_DATE).Visible = FPS_COL_PO_REQUISITION_DATE_VISIBLE
        cols(FPS_COL_PO_REQUISITION_DATE).CellType = DateTimeCell
        cols(FPS_COL_PO_REQUISITION_DATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        cols(FPS_COL_PO_REQUISITION_DATE).Champs = "DATECMD"
        cols(FPS_COL_PO_REQUISITION_DATE).Locked = True
        cols(FPS_COL_PO_REQUISITION_STATUS).HeaderText = ressource.GetString("Header_Status")
        cols(FPS_COL_PO_REQUISITION_STATUS).Width = FPS_COLWIDTH_STATUS
        cols(FPS_COL_PO_REQUISITION_STATUS).Visible = FPS_COL_PO_REQUISITION_STATUS_VISIBLE
        cols(FPS_COL_PO_REQUISITION_STATUS).CellType = CType(New FarPoint.Win.Spread.CellType.TextCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_REQUISITION_STATUS).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        cols(FPS_COL_PO_REQUISITION_STATUS).Champs = "STATUT"
        cols(FPS_COL_PO_REQUISITION_STATUS).Locked = True
        ' The THIRD column is captioned through Header_Customer and bound by Champs to "TIERS".
        ' Its index constant, caption key and Champs therefore use three different names for the
        ' same column.
        cols(FPS_COL_PO_REQUISITION_THIRD).HeaderText = ressource.GetString("Header_Customer")
        cols(FPS_COL_PO_REQUISITION_THIRD).Width = FPS_COLWIDTH_THIRD
        cols(FPS_COL_PO_REQUISITION_THIRD).Visible = FPS_COL_PO_REQUISITION_THIRD_VISIBLE
        cols(FPS_COL_PO_REQUISITION_THIRD).CellType = CType(New FarPoint.Win.Spread.CellType.TextCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_REQUISITION_THIRD).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        cols(FPS_COL_PO_REQUISITION_THIRD).Champs = "TIERS"
        cols(FPS_COL_PO_REQUISITION_THIRD).Locked = True
        ' Priority level is a text cell, so whatever fills it is shown as text with no numeric
        ' formatting from the cell type.
        cols(FPS_COL_PO_REQUISITION_PRIORITYLEVEL).HeaderText = ressource.GetString("Header_PriorityLevel")
        cols(FPS_COL_PO_REQUISITION_PRIORITYLEVEL).Width = FPS_COLWIDTH_PRIORITY
        cols(FPS_COL_PO_REQUISITION_PRIORITYLEVEL).Visible = FPS_COL_PO_REQUISITION_PRIORITYLEVEL_VISIBLE
        cols(FPS_COL_PO_REQUISITION_PRIORITYLEVEL).CellType = CType(New FarPoint.Win.Spread.CellType.TextCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_REQUISITION_PRIORITYLEVEL).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        cols(FPS_COL_PO_REQUISITION_PRIORITYLEVEL).Champs = "CRITICITE"
        cols(FPS_COL_PO_REQUISITION_PRIORITYLEVEL).Locked = True
        ' The requisition grid ends the same way as the receipt grid: SingleSelect, the same 0 and
        ' 18, and True as the sixth argument.
        InitSpread(FPS_PO_REQUISITION, cols, 0, FarPoint.Win.Spread.OperationMode.SingleSelect, 18, True)

        '---purchase order invoice
        ReDim cols(6)
        ' Bound 6 gives seven slots for the invoice grid. The hidden id is captioned "IDPO" while
        ' its Champs is "IDFACTURE". None of the invoice columns sets Locked, so each keeps the
        ' SpreadColumn default for that property.
        cols(FPS_COL_PO_INVOICE_IDFACTURE).HeaderText = "IDPO"
        cols(FPS_COL_PO_INVOICE_IDFACTURE).Width = FPS_COLWIDTH_ID
        cols(FPS_COL_PO_INVOICE_IDFACTURE).Visible = False
        cols(FPS_COL_PO_INVOICE_IDFACTURE).CellType = CType(New FarPoint.Win.Spread.CellType.NumberCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_INVOICE_IDFACTURE).Champs = "IDFACTURE"
        cols(FPS_COL_PO_INVOICE_NUMDOC).HeaderText = ressource.GetString("Header_InvoiceNumber")
        cols(FPS_COL_PO_INVOICE_NUMDOC).Width = FPS_COLWIDTH_NUMDOC
        cols(FPS_COL_PO_INVOICE_NUMDOC).Visible = FPS_COL_PO_INVOICE_NUMDOC_VISIBLE
        cols(FPS_COL_PO_INVOICE_NUMDOC).CellType = CType(New FarPoint.Win.Spread.CellType.TextCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_INVOICE_NUMDOC).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        cols(FPS_COL_PO_INVOICE_NUMDOC).Champs = "NUMDOC"
        cols(FPS_COL_PO_INVOICE_DATE).HeaderText = ressource.GetString("Header_Date")
        cols(FPS_COL_PO_INVOICE_DATE).Width = FPS_COLWIDTH_DATE
        cols(FPS_COL_PO_INVOICE_DATE).Visible = FPS_COL_PO_INVOICE_DATE_VISIBLE
        cols(FPS_COL_PO_INVOICE_DATE).CellType = DateTimeCell
        cols(FPS_COL_PO_INVOICE_DATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        cols(FPS_COL_PO_INVOICE_DATE).Champs = "DATECAPTURED"
        cols(FPS_COL_PO_INVOICE_STATUS).HeaderText = ressource.GetString("Header_Status")
        cols(FPS_COL_PO_INVOICE_STATUS).Width = FPS_COLWIDTH_STATUS
        cols(FPS_COL_PO_INVOICE_STATUS).Visible = FPS_COL_PO_INVOICE_STATUS_VISIBLE
        cols(FPS_COL_PO_INVOICE_STATUS).CellType = CType(New FarPoint.Win.Spread.CellType.TextCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_INVOICE_STATUS).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        cols(FPS_COL_PO_INVOICE_STATUS).Champs = "STATUT"
        ' The amount column is a left-aligned text cell sized with FPS_COLWIDTH_QTY. Unlike its
        ' neighbours in this grid, it is given no Champs value.
        cols(FPS_COL_PO_INVOICE_MONTANT).HeaderText = ressource.GetString("Header_Amount")
        cols(FPS_COL_PO_INVOICE_MONTANT).Width = FPS_COLWIDTH_QTY
        cols(FPS_COL_PO_INVOICE_MONTANT).Visible = FPS_COL_PO_INVOICE_MONTANT_VISIBLE
        cols(FPS_COL_PO_INVOICE_MONTANT).CellType = CType(New FarPoint.Win.Spread.CellType.TextCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_INVOICE_MONTANT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        ' The vendor-reference column borrows FPS_COLWIDTH_STATUS, so it resizes along with the
        ' status columns of this grid and the requisition grid. Its Champs "RefFour" is the only
        ' one written in mixed case.
        cols(FPS_COL_PO_INVOICE_REFFOUR).HeaderText = ressource.GetString("Header_VendorRef")
        cols(FPS_COL_PO_INVOICE_REFFOUR).Width = FPS_COLWIDTH_STATUS
        cols(FPS_COL_PO_INVOICE_REFFOUR).Visible = FPS_COL_PO_INVOICE_REFFOUR_VISIBLE
        cols(FPS_COL_PO_INVOICE_REFFOUR).CellType = CType(New FarPoint.Win.Spread.CellType.TextCellType(), FarPoint.Win.Spread.CellType.CellType)
        cols(FPS_COL_PO_INVOICE_REFFOUR).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        cols(FPS_COL_PO_INVOICE_REFFOUR).Champs = "RefFour"
        ' The invoice grid closes the sequence with SingleSelect and, like Sheet2, no sixth
        ' argument. It also gets no skin or row-header width here, so only Sheet2 receives that
        ' extra styling in this method.
        InitSpread(FPS_PO_INVOICE_Sheet1, cols, 0, FarPoint.Win.Spread.OperationMode.SingleSelect, 18)


    End Sub


End Class
