' Defines the column layout of the grids on the requisition form: contacts, the part-number
' comment and print-info sheet, deliveries, generated purchase orders and invoices. The main
' requisition sheet is laid out by MiseEnFormeSpreadRequisition. For each grid, one method fills
' an array of SpreadColumn entries indexed by FPS_COL_* constants. Each entry gets a header
' (mostly looked up in ressource), a width, a visibility flag, a cell type, an alignment and,
' depending on the grid, a lock state or a Champs string. The array is then handed to InitSpread
' together with the target sheet. The local array is replaced by a fresh one before each grid, so
' no settings carry over between grids. Only the comment sheet gets further work after InitSpread:
' a skin, two-column header spans and a wider row header.
Imports SPM_Core.Constantes
Imports SPM_Core.Requisition
Imports SPM_Core.Line
Imports SPM_Core.Contact
Imports SPM_Core.SalePrice
Imports SPM_Core.Delivery
Imports SPM_Core.PurchaseOrder
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports SPM_Core
Imports SPMStatus_Library

Partial Public Class FRM_REQUISITION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument
    Implements I_Document_InfosAble

#Region "Mise en forme des spreads"

    ''' <summary>
    ''' Runs through the grids in a fixed sequence: contacts, requisition sheet 1, comment sheet 2,
    ''' deliveries, purchase orders, invoices. Each block only touches its own sheet. Inside the
    ''' comment-sheet block, the skin, header spans and row-header width come after its InitSpread
    ''' call. Any array slot that no block assigns keeps the default field values of a fresh
    ''' SpreadColumn.
    ''' </summary>
    Private Sub MiseEnFormeSpread()

        ' Contact
        Dim columns(10) As SpreadColumn
        ' columns(10) has an upper bound of 10, which gives 11 slots (0 to 10). The contact grid
        ' configures exactly 11 columns, from INDEX to DEFAULT, so every
        ' FPS_COL_REQUISITION_CONTACT_* constant must stay within 0..10. A twelfth column needs a
        ' bound of 11, or the assignment throws IndexOutOfRangeException. Fields are set directly
        ' on the elements with no New. This relies on each element already existing once the array
        ' is sized, as it does when SpreadColumn is a structure.
        columns(FPS_COL_REQUISITION_CONTACT_INDEX).HeaderText = "INDEX"
        ' This hidden numeric column keeps a value on each contact row that the user never sees.
        ' Its header is a literal string rather than a ressource lookup because it is never
        ' displayed.
        columns(FPS_COL_REQUISITION_CONTACT_INDEX).Width = FPS_COLWIDTH_ID
        columns(FPS_COL_REQUISITION_CONTACT_INDEX).Visible = False
        columns(FPS_COL_REQUISITION_CONTACT_INDEX).CellType = New NumberCellType
        ' Visible headers come from the ressource string table by key, so renaming a key here must
        ' match the resource file. Visibility comes from a *_VISIBLE constant, so showing or
        ' hiding a column is decided with the constants, not in this method.
        columns(FPS_COL_REQUISITION_CONTACT_LASTNAME).HeaderText = ressource.GetString("Header_LastName")
        columns(FPS_COL_REQUISITION_CONTACT_LASTNAME).Width = FPS_COLWIDTH_LASTNAME
        columns(FPS_COL_REQUISITION_CONTACT_LASTNAME).Visible = FPS_COL_REQUISITION_CONTACT_LASTNAME_VISIBLE
        ' Text cell plus Locked = True makes the last name read-only in the grid. The other
        ' contact detail columns below follow the same pattern.
        columns(FPS_COL_REQUISITION_CONTACT_LASTNAME).CellType = New TextCellType()
        columns(FPS_COL_REQUISITION_CONTACT_LASTNAME).Locked = True
        columns(FPS_COL_REQUISITION_CONTACT_FIRSTNAME).HeaderText = ressource.GetString("Header_FirstName")
        columns(FPS_COL_REQUISITION_CONTACT_FIRSTNAME).Width = FPS_COLWIDTH_FIRSTNAME
        columns(FPS_COL_REQUISITION_CONTACT_FIRSTNAME).Visible = FPS_COL_REQUISITION_CONTACT_FIRSTNAME_VISIBLE
        columns(FPS_COL_REQUISITION_CONTACT_FIRSTNAME).CellType = New TextCellType()
        columns(FPS_COL_REQUISITION_CONTACT_FIRSTNAME).Locked = True
        columns(FPS_COL_REQUISITION_CONTACT_PHONE).HeaderText = ressource.GetString("Header_Phone")
        columns(FPS_COL_REQUISITION_CONTACT_PHONE).Width = FPS_COLWIDTH_PHONE
        columns(FPS_COL_REQUISITION_CONTACT_PHONE).Visible = FPS_COL_REQUISITION_CONTACT_PHONE_VISIBLE
        columns(FPS_COL_REQUISITION_CONTACT_PHONE).CellType = New TextCellType()
        columns(FPS_COL_REQUISITION_CONTACT_PHONE).Locked = True
        columns(FPS_COL_REQUISITION_CONTACT_MOBILE).HeaderText = ressource.GetString("Header_Mobile")
        columns(FPS_COL_REQUISITION_CONTACT_MOBILE).Width = FPS_COLWIDTH_PHONE
        columns(FPS_COL_REQUISITION_CONTACT_MOBILE).Visible = FPS_COL_REQUISITION_CONTACT_MOBILE_VISIBLE
        columns(FPS_COL_REQUISITION_CONTACT_MOBILE).CellType = New TextCellType()
        columns(FPS_COL_REQUISITION_CONTACT_MOBILE).Locked = True
        columns(FPS_COL_REQUISITION_CONTACT_FAX).HeaderText = ressource.GetString("Header_Fax")
        columns(FPS_COL_REQUISITION_CONTACT_FAX).Width = FPS_COLWIDTH_PHONE
        columns(FPS_COL_REQUISITION_CONTACT_FAX).Visible = FPS_COL_REQUISITION_CONTACT_FAX_VISIBLE
        columns(FPS_COL_REQUISITION_CONTACT_FAX).CellType = New TextCellType()
        columns(FPS_COL_REQUISITION_CONTACT_FAX).Locked = True
        ' The mail column gets its own width constant rather than sharing the phone width.
        columns(FPS_COL_REQUISITION_CONTACT_MAIL).HeaderText = ressource.GetString("Header_Mail")
        columns(FPS_COL_REQUISITION_CONTACT_MAIL).Width = FPS_COLWIDTH_MAIL
        columns(FPS_COL_REQUISITION_CONTACT_MAIL).Visible = FPS_COL_REQUISITION_CONTACT_MAIL_VISIBLE
        columns(FPS_COL_REQUISITION_CONTACT_MAIL).CellType = New TextCellType()
        columns(FPS_COL_REQUISITION_CONTACT_MAIL).Locked = True
        ' FPS_COLWIDTH_THIRD is shared with the delivery forwarding-agent and PO vendor columns
        ' further down, so it sizes all three.
        columns(FPS_COL_REQUISITION_CONTACT_SITE).HeaderText = ressource.GetString("Header_Site")
        columns(FPS_COL_REQUISITION_CONTACT_SITE).Width = FPS_COLWIDTH_THIRD
        columns(FPS_COL_REQUISITION_CONTACT_SITE).Visible = FPS_COL_REQUISITION_CONTACT_SITE_VISIBLE
        columns(FPS_COL_REQUISITION_CONTACT_SITE).CellType = New TextCellType()
        columns(FPS_COL_REQUISITION_CONTACT_SITE).Locked = True
        columns(FPS_COL_REQUISITION_CONTACT_FUNCTION).HeaderText = ressource.GetString("Header_Function")
        columns(FPS_COL_REQUISITION_CONTACT_FUNCTION).Width = FPS_COLWIDTH_FUNCTION
        columns(FPS_COL_REQUISITION_CONTACT_FUNCTION).Visible = FPS_COL_REQUISITION_CONTACT_FUNCTION_VISIBLE
        columns(FPS_COL_REQUISITION_CONTACT_FUNCTION).CellType = New TextCellType()
        columns(FPS_COL_REQUISITION_CONTACT_FUNCTION).Locked = True
        columns(FPS_COL_REQUISITION_CONTACT_DEPARTMENT).HeaderText = ressource.GetString("Header_Department")
        columns(FPS_COL_REQUISITION_CONTACT_DEPARTMENT).Width = FPS_COLWIDTH_DEPARTMENT
        columns(FPS_COL_REQUISITION_CONTACT_DEPARTMENT).Visible = FPS_COL_REQUISITION_CONTACT_DEPARTMENT_VISIBLE
        columns(FPS_COL_REQUISITION_CONTACT_DEPARTMENT).CellType = New TextCellType()
        columns(FPS_COL_REQUISITION_CONTACT_DEPARTMENT).Locked = True
        ' The default flag is a check box, centred and left unlocked. It is the only column in the
        ' contact grid with Locked = False, so it is the only cell a user can change here.
        columns(FPS_COL_REQUISITION_CONTACT_DEFAULT).HeaderText = ressource.GetString("Header_Default")
        columns(FPS_COL_REQUISITION_CONTACT_DEFAULT).Width = FPS_COLWIDTH_DEFAULT
        columns(FPS_COL_REQUISITION_CONTACT_DEFAULT).Visible = FPS_COL_REQUISITION_CONTACT_DEFAULT_VISIBLE
        columns(FPS_COL_REQUISITION_CONTACT_DEFAULT).CellType = New CheckBoxCellType()
        columns(FPS_COL_REQUISITION_CONTACT_DEFAULT).HAlign = CellHorizontalAlignment.Center
        columns(FPS_COL_REQUISITION_CONTACT_DEFAULT).Locked = False
        ' The contact sheet uses ExtendedSelect, which lets several rows be selected at once. The
        ' delivery, PO and invoice grids below use SingleSelect instead.
        InitSpread(FPS_CONTACT_Sheet1, columns, 0, OperationMode.ExtendedSelect, 18)

        'Spread Requisition
        ' sheet
        MiseEnFormeSpreadRequisition(FPS_REQUISITION_Sheet1)

        'Spread Comment + PrintInfo Pn
        ' sheet 1
        columns = New SpreadColumn(28) {}
        ' A new array with bound 28 gives 29 slots (0 to 28), and the comment sheet configures 29
        ' columns. Every FPS_COL_REQUISITION_COMMENT_PN_* constant must therefore fall within
        ' 0..28. The first three columns (INDEXLIGNE, INDEXCOM, RANG) are hidden numeric columns
        ' with literal headers. They carry per-row values that are not shown to the user.
        columns(FPS_COL_REQUISITION_COMMENT_PN_INDEXLIGNE).HeaderText = "INDEXLIGNE"
        columns(FPS_COL_REQUISITION_COMMENT_PN_INDEXLIGNE).Width = FPS_COLWIDTH_ID
        columns(FPS_COL_REQUISITION_COMMENT_PN_INDEXLIGNE).Visible = False
        columns(FPS_COL_REQUISITION_COMMENT_PN_INDEXLIGNE).CellType = New NumberCellType
        columns(FPS_COL_REQUISITION_COMMENT_PN_INDEXCOM).HeaderText = "INDEXCOM"
        columns(FPS_COL_REQUISITION_COMMENT_PN_INDEXCOM).Width = FPS_COLWIDTH_ID
        columns(FPS_COL_REQUISITION_COMMENT_PN_INDEXCOM).Visible = False
        columns(FPS_COL_REQUISITION_COMMENT_PN_INDEXCOM).CellType = New NumberCellType
        columns(FPS_COL_REQUISITION_COMMENT_PN_RANG).HeaderText = "RANG"
        columns(FPS_COL_REQUISITION_COMMENT_PN_RANG).Width = FPS_COLWIDTH_ID
        columns(FPS_COL_REQUISITION_COMMENT_PN_RANG).Visible = False
        columns(FPS_COL_REQUISITION_COMMENT_PN_RANG).CellType = New NumberCellType

        ' The part number is the first column whose visibility comes from a constant. From here to
        ' the discount column, every data column is locked, so the sheet shows these values
        ' without letting them be edited.
        columns(FPS_COL_REQUISITION_COMMENT_PN_PN).HeaderText = ressource.GetString("Header_PartNumber")
        columns(FPS_COL_REQUISITION_COMMENT_PN_PN).Width = FPS_COLWIDTH_PN
        columns(FPS_COL_REQUISITION_COMMENT_PN_PN).Visible = FPS_COL_REQUISITION_COMMENT_PN_PN_VISIBLE
        columns(FPS_COL_REQUISITION_COMMENT_PN_PN).CellType = New TextCellType()
        columns(FPS_COL_REQUISITION_COMMENT_PN_PN).HAlign = CellHorizontalAlignment.Left
        columns(FPS_COL_REQUISITION_COMMENT_PN_PN).Locked = True

        columns(FPS_COL_REQUISITION_COMMENT_PN_DESCRIPTION).HeaderText = ressource.GetString("Header_Description")
        columns(FPS_COL_REQUISITION_COMMENT_PN_DESCRIPTION).Width = FPS_COLWIDTH_DESCRIPTION
        columns(FPS_COL_REQUISITION_COMMENT_PN_DESCRIPTION).Visible = FPS_COL_REQUISITION_COMMENT_PN_DESCRIPTION_VISIBLE
        columns(FPS_COL_REQUISITION_COMMENT_PN_DESCRIPTION).CellType = New TextCellType()
        columns(FPS_COL_REQUISITION_COMMENT_PN_DESCRIPTION).HAlign = CellHorizontalAlignment.Left
        columns(FPS_COL_REQUISITION_COMMENT_PN_DESCRIPTION).Locked = True

        ' The condition column has its own width constant, FPS_COLWIDTH_CD, and is left-aligned
        ' like the other text columns.
        columns(FPS_COL_REQUISITION_COMMENT_PN_COND).HeaderText = ressource.GetString("Header_Cond")
        columns(FPS_COL_REQUISITION_COMMENT_PN_COND).Width = FPS_COLWIDTH_CD
        columns(FPS_COL_REQUISITION_COMMENT_PN_COND).Visible = FPS_COL_REQUISITION_COMMENT_PN_COND_VISIBLE
        columns(FPS_COL_REQUISITION_COMMENT_PN_COND).CellType = New TextCellType()
        columns(FPS_COL_REQUISITION_COMMENT_PN_COND).HAlign = CellHorizontalAlignment.Left
        columns(FPS_COL_REQUISITION_COMMENT_PN_COND).Locked = True

        ' The sale unit of measure column does not set HAlign, so it keeps whatever alignment
        ' SpreadColumn or InitSpread applies by default.
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEUOM).HeaderText = ressource.GetString("Header_SaleUOM")
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEUOM).Width = FPS_COLWIDTH_UOM
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEUOM).Visible = FPS_COL_REQUISITION_COMMENT_PN_SALEUOM_VISIBLE
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEUOM).CellType = New TextCellType()
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEUOM).Locked = True

        ' Quantities use a numeric cell, right-aligned so digits line up. MOQ, minimum and maximum
        ' quantity below use the same width and alignment.
        columns(FPS_COL_REQUISITION_COMMENT_PN_QTY).HeaderText = ressource.GetString("Header_Qty")
        columns(FPS_COL_REQUISITION_COMMENT_PN_QTY).Width = FPS_COLWIDTH_QTY
        columns(FPS_COL_REQUISITION_COMMENT_PN_QTY).Visible = FPS_COL_REQUISITION_COMMENT_PN_QTY_VISIBLE
        columns(FPS_COL_REQUISITION_COMMENT_PN_QTY).CellType = New NumberCellType()
        columns(FPS_COL_REQUISITION_COMMENT_PN_QTY).HAlign = CellHorizontalAlignment.Right
        columns(FPS_COL_REQUISITION_COMMENT_PN_QTY).Locked = True

        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEUNITPRICE).HeaderText = ressource.GetString("Header_SalePrice")
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEUNITPRICE).Width = FPS_COLWIDTH_PRICE
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEUNITPRICE).Visible = FPS_COL_REQUISITION_COMMENT_PN_SALEUNITPRICE_VISIBLE
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEUNITPRICE).CellType = PriceCell
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEUNITPRICE).HAlign = CellHorizontalAlignment.Right
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEUNITPRICE).Locked = True

        ' This currency column has an empty header and reuses the unit price's visibility
        ' constant, so price and currency always show or hide together. Its header area is covered
        ' by the two-column span set on the price header after InitSpread.
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEUNITPRICE_CURRENCY).HeaderText = ""
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEUNITPRICE_CURRENCY).Width = FPS_COLWIDTH_PRICE
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEUNITPRICE_CURRENCY).Visible = FPS_COL_REQUISITION_COMMENT_PN_SALEUNITPRICE_VISIBLE
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEUNITPRICE_CURRENCY).CellType = New TextCellType()
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEUNITPRICE_CURRENCY).Locked = True

        ' The total sale price is paired with the currency column that follows it, just like the
        ' unit price. A ColumnSpan of 2 on its header merges both headers.
        columns(FPS_COL_REQUISITION_COMMENT_PN_TOTALSALEPRICE).HeaderText = ressource.GetString("Header_TotalSalePrice")
        columns(FPS_COL_REQUISITION_COMMENT_PN_TOTALSALEPRICE).Width = FPS_COLWIDTH_PRICE
        columns(FPS_COL_REQUISITION_COMMENT_PN_TOTALSALEPRICE).Visible = FPS_COL_REQUISITION_COMMENT_PN_TOTALSALEPRICE_VISIBLE
        columns(FPS_COL_REQUISITION_COMMENT_PN_TOTALSALEPRICE).CellType = PriceCell
        columns(FPS_COL_REQUISITION_COMMENT_PN_TOTALSALEPRICE).HAlign = CellHorizontalAlignment.Right
        columns(FPS_COL_REQUISITION_COMMENT_PN_TOTALSALEPRICE).Locked = True

        ' This currency column is sized with FPS_COLWIDTH_CURRENCY. Its visibility is tied to the
        ' total sale price constant so that the pair stay in step.
        columns(FPS_COL_REQUISITION_COMMENT_PN_TOTALSALEPRICE_CURRENCY).HeaderText = ""
        columns(FPS_COL_REQUISITION_COMMENT_PN_TOTALSALEPRICE_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        columns(FPS_COL_REQUISITION_COMMENT_PN_TOTALSALEPRICE_CURRENCY).Visible = FPS_COL_REQUISITION_COMMENT_PN_TOTALSALEPRICE_VISIBLE
        columns(FPS_COL_REQUISITION_COMMENT_PN_TOTALSALEPRICE_CURRENCY).CellType = New TextCellType()
        columns(FPS_COL_REQUISITION_COMMENT_PN_TOTALSALEPRICE_CURRENCY).Locked = True

        ' The discounted total is the third value-plus-currency pair. Its header is also spanned
        ' over two columns after InitSpread.
        columns(FPS_COL_REQUISITION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE).HeaderText = ressource.GetString("Header_TotalDiscountedSalePrice")
        columns(FPS_COL_REQUISITION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE).Width = FPS_COLWIDTH_PRICE
        columns(FPS_COL_REQUISITION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE).Visible = FPS_COL_REQUISITION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE_VISIBLE
        columns(FPS_COL_REQUISITION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE).CellType = PriceCell
        columns(FPS_COL_REQUISITION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE).HAlign = CellHorizontalAlignment.Right
        columns(FPS_COL_REQUISITION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE).Locked = True

        ' The empty header and shared visibility constant keep this currency column attached to
        ' the discounted total in the same way as the other two pairs.
        columns(FPS_COL_REQUISITION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).HeaderText = ""
        columns(FPS_COL_REQUISITION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        columns(FPS_COL_REQUISITION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).Visible = FPS_COL_REQUISITION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE_VISIBLE
        columns(FPS_COL_REQUISITION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).CellType = New TextCellType()
        columns(FPS_COL_REQUISITION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).Locked = True

        ' The lead time value column is centred. Its unit sits in the next column, and the header
        ' spans both.
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALELEADTIME).HeaderText = ressource.GetString("Header_SaleLeadTime")
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALELEADTIME).Width = FPS_COLWIDTH_LEADTIME
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALELEADTIME).Visible = FPS_COL_REQUISITION_COMMENT_PN_SALELEADTIME_VISIBLE
        ' A separate NumberCellType with DecimalPlaces = 0 is built for lead time, so it displays
        ' with no decimal digits. The other numeric columns use plain NumberCellType instances
        ' with the type's default settings.
        Dim labeltimecell As New NumberCellType()
        labeltimecell.DecimalPlaces = 0
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALELEADTIME).CellType = labeltimecell
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALELEADTIME).HAlign = CellHorizontalAlignment.Center
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALELEADTIME).Locked = True

        ' The lead time unit column has an empty header and follows SALELEADTIME_VISIBLE, so
        ' hiding the lead time also hides its unit.
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALELEADTIMEUNIT).HeaderText = ""
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALELEADTIMEUNIT).Width = FPS_COLWIDTH_LEADTIMEUNIT
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALELEADTIMEUNIT).Visible = FPS_COL_REQUISITION_COMMENT_PN_SALELEADTIME_VISIBLE
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALELEADTIMEUNIT).CellType = New TextCellType()
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALELEADTIMEUNIT).Locked = True

        ' The minimum order quantity is read-only and numeric, using the quantity width so it
        ' lines up with the other quantity columns.
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEMOQ).HeaderText = ressource.GetString("Header_SaleMOQ")
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEMOQ).Width = FPS_COLWIDTH_QTY
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEMOQ).Visible = FPS_COL_REQUISITION_COMMENT_PN_SALEMOQ_VISIBLE
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEMOQ).CellType = New NumberCellType
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEMOQ).HAlign = CellHorizontalAlignment.Right
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEMOQ).Locked = True

        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEMINQTY).HeaderText = ressource.GetString("Header_MinQty")
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEMINQTY).Width = FPS_COLWIDTH_QTY
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEMINQTY).Visible = FPS_COL_REQUISITION_COMMENT_PN_SALEMINQTY_VISIBLE
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEMINQTY).CellType = New NumberCellType()
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEMINQTY).HAlign = CellHorizontalAlignment.Right
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEMINQTY).Locked = True

        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEMAXQTY).HeaderText = ressource.GetString("Header_MaxQty")
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEMAXQTY).Width = FPS_COLWIDTH_QTY
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEMAXQTY).Visible = FPS_COL_REQUISITION_COMMENT_PN_SALEMAXQTY_VISIBLE
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEMAXQTY).CellType = New NumberCellType()
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEMAXQTY).HAlign = CellHorizontalAlignment.Right
        columns(FPS_COL_REQUISITION_COMMENT_PN_SALEMAXQTY).Locked = True

        columns(FPS_COL_REQUISITION_COMMENT_PN_CERTIFICATION).HeaderText = ressource.GetString("Header_Certification")
        columns(FPS_COL_REQUISITION_COMMENT_PN_CERTIFICATION).Width = FPS_COLWIDTH_CERTIFICATION
        columns(FPS_COL_REQUISITION_COMMENT_PN_CERTIFICATION).Visible = FPS_COL_REQUISITION_COMMENT_PN_CERTIFICATION_VISIBLE
        columns(FPS_COL_REQUISITION_COMMENT_PN_CERTIFICATION).CellType = New TextCellType()
        columns(FPS_COL_REQUISITION_COMMENT_PN_CERTIFICATION).HAlign = CellHorizontalAlignment.Left
        columns(FPS_COL_REQUISITION_COMMENT_PN_CERTIFICATION).Locked = True

        ' The Incoterms column is centred, unlike the left-aligned text columns around it.
        columns(FPS_COL_REQUISITION_COMMENT_PN_INCOTERM).HeaderText = ressource.GetString("Header_Incoterms")
        columns(FPS_COL_REQUISITION_COMMENT_PN_INCOTERM).Width = FPS_COLWIDTH_INCOTERM
        columns(FPS_COL_REQUISITION_COMMENT_PN_INCOTERM).Visible = FPS_COL_REQUISITION_COMMENT_PN_INCOTERM_VISIBLE
        columns(FPS_COL_REQUISITION_COMMENT_PN_INCOTERM).CellType = New TextCellType()
        columns(FPS_COL_REQUISITION_COMMENT_PN_INCOTERM).HAlign = CellHorizontalAlignment.Center
        columns(FPS_COL_REQUISITION_COMMENT_PN_INCOTERM).Locked = True

        ' The discount uses PercentCellType, right-aligned, and stays locked like the other data
        ' columns.
        columns(FPS_COL_REQUISITION_COMMENT_PN_DISCOUNT).HeaderText = ressource.GetString("Header_Discount")
        columns(FPS_COL_REQUISITION_COMMENT_PN_DISCOUNT).Width = FPS_COLWIDTH_PERCENT
        columns(FPS_COL_REQUISITION_COMMENT_PN_DISCOUNT).Visible = FPS_COL_REQUISITION_COMMENT_PN_DISCOUNT_VISIBLE
        columns(FPS_COL_REQUISITION_COMMENT_PN_DISCOUNT).CellType = New PercentCellType()
        columns(FPS_COL_REQUISITION_COMMENT_PN_DISCOUNT).HAlign = CellHorizontalAlignment.Right
        columns(FPS_COL_REQUISITION_COMMENT_PN_DISCOUNT).Locked = True

        ' The seven print-info columns from here to PRINTOTHERDATA are centred check boxes with
        ' Locked = False. They are the only editable cells on the comment sheet, and all share
        ' FPS_COLWIDTH_PRINT_INFO_PN.
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTCERTIF).HeaderText = ressource.GetString("Header_Certification")
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTCERTIF).Width = FPS_COLWIDTH_PRINT_INFO_PN
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTCERTIF).Visible = FPS_COL_REQUISITION_COMMENT_PN_PRINTCERTIF_VISIBLE
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTCERTIF).CellType = New CheckBoxCellType
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTCERTIF).HAlign = CellHorizontalAlignment.Center
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTCERTIF).Locked = False

        ' The kit print flag follows the same check-box pattern, with its own header key and
        ' visibility constant.
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTKIT).HeaderText = ressource.GetString("Header_Kit")
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTKIT).Width = FPS_COLWIDTH_PRINT_INFO_PN
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTKIT).Visible = FPS_COL_REQUISITION_COMMENT_PN_PRINTKIT_VISIBLE
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTKIT).CellType = New CheckBoxCellType
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTKIT).HAlign = CellHorizontalAlignment.Center
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTKIT).Locked = False

        ' The effectivity print flag is an unlocked check box, like the other print flags.
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTEFFECTIVITY).HeaderText = ressource.GetString("Header_Effectivity")
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTEFFECTIVITY).Width = FPS_COLWIDTH_PRINT_INFO_PN
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTEFFECTIVITY).Visible = FPS_COL_REQUISITION_COMMENT_PN_PRINTEFFECTIVITY_VISIBLE
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTEFFECTIVITY).CellType = New CheckBoxCellType
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTEFFECTIVITY).HAlign = CellHorizontalAlignment.Center
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTEFFECTIVITY).Locked = False

        ' The characteristic print flag is another unlocked, centred check box in the print-info
        ' group.
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTCARACT).HeaderText = ressource.GetString("Header_Characteristic")
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTCARACT).Width = FPS_COLWIDTH_PRINT_INFO_PN
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTCARACT).Visible = FPS_COL_REQUISITION_COMMENT_PN_PRINTCARACT_VISIBLE
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTCARACT).CellType = New CheckBoxCellType
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTCARACT).HAlign = CellHorizontalAlignment.Center
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTCARACT).Locked = False

        ' The alternate-type print flag is unlocked so the user can tick it directly in the grid.
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTTYPEALTERNATE).HeaderText = ressource.GetString("Header_TypeAlternate")
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTTYPEALTERNATE).Width = FPS_COLWIDTH_PRINT_INFO_PN
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTTYPEALTERNATE).Visible = FPS_COL_REQUISITION_COMMENT_PN_PRINTTYPEALTERNATE_VISIBLE
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTTYPEALTERNATE).CellType = New CheckBoxCellType
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTTYPEALTERNATE).HAlign = CellHorizontalAlignment.Center
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTTYPEALTERNATE).Locked = False

        ' The hazardous-material print flag follows the same check-box pattern.
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTHAZMATERIAL).HeaderText = ressource.GetString("Header_HazMaterial")
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTHAZMATERIAL).Width = FPS_COLWIDTH_PRINT_INFO_PN
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTHAZMATERIAL).Visible = FPS_COL_REQUISITION_COMMENT_PN_PRINTHAZMATERIAL_VISIBLE
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTHAZMATERIAL).CellType = New CheckBoxCellType
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTHAZMATERIAL).HAlign = CellHorizontalAlignment.Center
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTHAZMATERIAL).Locked = False

        ' The other-data flag is the last print-info check box and the last of the 29 columns in
        ' this array.
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTOTHERDATA).HeaderText = ressource.GetString("Header_OtherData")
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTOTHERDATA).Width = FPS_COLWIDTH_PRINT_INFO_PN
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTOTHERDATA).Visible = FPS_COL_REQUISITION_COMMENT_PN_PRINTOTHERDATA_VISIBLE
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTOTHERDATA).CellType = New CheckBoxCellType
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTOTHERDATA).HAlign = CellHorizontalAlignment.Center
        columns(FPS_COL_REQUISITION_COMMENT_PN_PRINTOTHERDATA).Locked = False

        ' The comment sheet is initialised with ExtendedSelect, so several rows can be selected at
        ' once. The steps after this call rely on the columns and header cells that InitSpread has
        ' just set up.
        InitSpread(FPS_REQUISITION_Sheet2, columns, 0, OperationMode.ExtendedSelect, 18)
        ' The skin is assigned after InitSpread, so its colours are the ones that remain on this
        ' sheet. It is built entirely from K_COLOR_SPREAD_* constants with gridlines in both
        ' directions. Changing the sheet's colours means changing those constants.
        FPS_REQUISITION_Sheet2.ActiveSkin = New SheetSkin("Altetra", K_COLOR_SPREAD_BACKCOLOR, K_COLOR_SPREAD_CELLBACKCOLOR, K_COLOR_SPREAD_CELLFORECOLOR, K_COLOR_SPREAD_GRIDLINECOLOR, GridLines.Both, K_COLOR_SPREAD_HEADERBACKCOLOR, K_COLOR_SPREAD_HEADERFORECOLOR, K_COLOR_SPREAD_SELECTIONBACKCOLOR, K_COLOR_SPREAD_SELECTIONFORECOLOR, K_COLOR_SPREAD_MAINROWBACKCOLOR, K_COLOR_SPREAD_MAINROWBACKCOLOR, False, False, True, True, True)

        ' Each ColumnSpan of 2 on header row 0 merges a value column's header with the next
        ' column's header. This covers lead time with its unit, and each of the three prices with
        ' its currency. It relies on every unit or currency column having the index right after
        ' its value column. If the columns are reordered, the merged header ends up over an
        ' unrelated column.
        FPS_REQUISITION_Sheet2.ColumnHeader.Cells(0, FPS_COL_REQUISITION_COMMENT_PN_SALELEADTIME).ColumnSpan = 2
        FPS_REQUISITION_Sheet2.ColumnHeader.Cells(0, FPS_COL_REQUISITION_COMMENT_PN_TOTALSALEPRICE).ColumnSpan = 2
        FPS_REQUISITION_Sheet2.ColumnHeader.Cells(0, FPS_COL_REQUISITION_COMMENT_PN_SALEUNITPRICE).ColumnSpan = 2
        FPS_REQUISITION_Sheet2.ColumnHeader.Cells(0, FPS_COL_REQUISITION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE).ColumnSpan = 2

        ' This widens only the comment sheet's row header, to 60. The other sheets keep whatever
        ' row-header width InitSpread leaves them.
        FPS_REQUISITION_Sheet2.RowHeader.Columns(0).Width = 60.0F


        'Spread Livraison 
        ' sheet 1
        columns = New SpreadColumn(5) {}
        ' A new array with bound 5 gives 6 slots for the six delivery columns. From this grid on,
        ' each column also gets a Champs string. These Champs names differ from the constant
        ' names, for example IDDELIVERY is paired with "IDEXP", so both must be kept in step when
        ' either is renamed.
        columns(FPS_COL_REQUISITION_DELIVERY_IDDELIVERY).HeaderText = "IDDELIVERY"
        columns(FPS_COL_REQUISITION_DELIVERY_IDDELIVERY).Width = FPS_COLWIDTH_ID
        columns(FPS_COL_REQUISITION_DELIVERY_IDDELIVERY).Visible = False
        columns(FPS_COL_REQUISITION_DELIVERY_IDDELIVERY).CellType = New NumberCellType
        columns(FPS_COL_REQUISITION_DELIVERY_IDDELIVERY).HAlign = CellHorizontalAlignment.Left
        columns(FPS_COL_REQUISITION_DELIVERY_IDDELIVERY).Champs = "IDEXP"

        ' The delivery note number is a left-aligned text column with Champs "NUMDOC". The PO
        ' number and invoice number columns use the same Champs.
        columns(FPS_COL_REQUISITION_DELIVERY_BL).HeaderText = ressource.GetString("Header_BL")
        columns(FPS_COL_REQUISITION_DELIVERY_BL).Width = FPS_COLWIDTH_NUMDOC
        columns(FPS_COL_REQUISITION_DELIVERY_BL).Visible = FPS_COL_REQUISITION_DELIVERY_BL_VISIBLE
        columns(FPS_COL_REQUISITION_DELIVERY_BL).CellType = New TextCellType()
        columns(FPS_COL_REQUISITION_DELIVERY_BL).HAlign = CellHorizontalAlignment.Left
        columns(FPS_COL_REQUISITION_DELIVERY_BL).Champs = "NUMDOC"

        ' The forwarding agent shares FPS_COLWIDTH_THIRD with the contact site and PO vendor
        ' columns.
        columns(FPS_COL_REQUISITION_DELIVERY_FORWARDINGAGENT).HeaderText = ressource.GetString("Header_ForwardingAgent")
        columns(FPS_COL_REQUISITION_DELIVERY_FORWARDINGAGENT).Width = FPS_COLWIDTH_THIRD
        columns(FPS_COL_REQUISITION_DELIVERY_FORWARDINGAGENT).Visible = FPS_COL_REQUISITION_DELIVERY_FORWARDINGAGENT_VISIBLE
        columns(FPS_COL_REQUISITION_DELIVERY_FORWARDINGAGENT).CellType = New TextCellType
        columns(FPS_COL_REQUISITION_DELIVERY_FORWARDINGAGENT).HAlign = CellHorizontalAlignment.Left
        columns(FPS_COL_REQUISITION_DELIVERY_FORWARDINGAGENT).Champs = "TRANS"

        ' The AWB column has its own width constant and Champs "AWB".
        columns(FPS_COL_REQUISITION_DELIVERY_AWB).HeaderText = ressource.GetString("Header_AWB")
        columns(FPS_COL_REQUISITION_DELIVERY_AWB).Width = FPS_COLWIDTH_AWB
        columns(FPS_COL_REQUISITION_DELIVERY_AWB).Visible = FPS_COL_REQUISITION_DELIVERY_AWB_VISIBLE
        columns(FPS_COL_REQUISITION_DELIVERY_AWB).CellType = New TextCellType
        columns(FPS_COL_REQUISITION_DELIVERY_AWB).HAlign = CellHorizontalAlignment.Left
        columns(FPS_COL_REQUISITION_DELIVERY_AWB).Champs = "AWB"

        ' The EX1EUR1 column is a plain left-aligned text column with its own width constant.
        columns(FPS_COL_REQUISITION_DELIVERY_EX1EUR1).HeaderText = ressource.GetString("Header_EX1EUR1")
        columns(FPS_COL_REQUISITION_DELIVERY_EX1EUR1).Width = FPS_COLWIDTH_EX1EUR1
        columns(FPS_COL_REQUISITION_DELIVERY_EX1EUR1).Visible = FPS_COL_REQUISITION_DELIVERY_EX1EUR1_VISIBLE
        columns(FPS_COL_REQUISITION_DELIVERY_EX1EUR1).CellType = New TextCellType
        columns(FPS_COL_REQUISITION_DELIVERY_EX1EUR1).HAlign = CellHorizontalAlignment.Left
        columns(FPS_COL_REQUISITION_DELIVERY_EX1EUR1).Champs = "EX1EUR1"

        columns(FPS_COL_REQUISITION_DELIVERY_DELIVERY_DATE).HeaderText = ressource.GetString("Header_DispDate")
        columns(FPS_COL_REQUISITION_DELIVERY_DELIVERY_DATE).Width = FPS_COLWIDTH_DATE
        columns(FPS_COL_REQUISITION_DELIVERY_DELIVERY_DATE).Visible = FPS_COL_REQUISITION_DELIVERY_DELIVERY_DATE_VISIBLE
        columns(FPS_COL_REQUISITION_DELIVERY_DELIVERY_DATE).CellType = DateTimeCell
        columns(FPS_COL_REQUISITION_DELIVERY_DELIVERY_DATE).HAlign = CellHorizontalAlignment.Left
        columns(FPS_COL_REQUISITION_DELIVERY_DELIVERY_DATE).Champs = "DATEEXP"

        ' Delivery rows use SingleSelect, so only one row can be selected at a time. None of the
        ' delivery columns sets Locked here.
        InitSpread(FPS_DELIVERY_Sheet1, columns, 0, OperationMode.SingleSelect, 18)

        'Spread Liste des POs
        ' sheet 1
        columns = New SpreadColumn(6) {}

        ' A new array with bound 6 gives 7 slots for the seven PO columns. The hidden IDPO numeric
        ' column is tied to Champs "IDCMDFOUR".
        columns(FPS_COL_REQUISITION_GENPO_IDPO).HeaderText = "IDPO"
        columns(FPS_COL_REQUISITION_GENPO_IDPO).Width = FPS_COLWIDTH_ID
        columns(FPS_COL_REQUISITION_GENPO_IDPO).Visible = False
        columns(FPS_COL_REQUISITION_GENPO_IDPO).CellType = New NumberCellType
        columns(FPS_COL_REQUISITION_GENPO_IDPO).Champs = "IDCMDFOUR"

        ' INTERSITE is a hidden check-box column. Its value travels with each PO row through
        ' Champs "INTERSITE" without being displayed.
        columns(FPS_COL_REQUISITION_GENPO_INTERSITE).HeaderText = "INTERSITE"
        columns(FPS_COL_REQUISITION_GENPO_INTERSITE).Width = FPS_COLWIDTH_SELECTION
        columns(FPS_COL_REQUISITION_GENPO_INTERSITE).Visible = False
        columns(FPS_COL_REQUISITION_GENPO_INTERSITE).CellType = New CheckBoxCellType()
        columns(FPS_COL_REQUISITION_GENPO_INTERSITE).Champs = "INTERSITE"

        ' The PO number is shown as left-aligned text, with Champs "NUMDOC".
        columns(FPS_COL_REQUISITION_GENPO_NUMBER).HeaderText = ressource.GetString("Header_PONumber")
        columns(FPS_COL_REQUISITION_GENPO_NUMBER).Width = FPS_COLWIDTH_NUMDOC
        columns(FPS_COL_REQUISITION_GENPO_NUMBER).Visible = FPS_COL_REQUISITION_GENPO_NUMBER_VISIBLE
        columns(FPS_COL_REQUISITION_GENPO_NUMBER).CellType = New TextCellType()
        columns(FPS_COL_REQUISITION_GENPO_NUMBER).HAlign = CellHorizontalAlignment.Left
        columns(FPS_COL_REQUISITION_GENPO_NUMBER).Champs = "NUMDOC"

        ' The PO date uses the shared DateTimeCell and Champs "DATECMD".
        columns(FPS_COL_REQUISITION_GENPO_DATE).HeaderText = ressource.GetString("Header_Date")
        columns(FPS_COL_REQUISITION_GENPO_DATE).Width = FPS_COLWIDTH_DATE
        columns(FPS_COL_REQUISITION_GENPO_DATE).Visible = FPS_COL_REQUISITION_GENPO_DATE_VISIBLE
        columns(FPS_COL_REQUISITION_GENPO_DATE).CellType = DateTimeCell
        columns(FPS_COL_REQUISITION_GENPO_DATE).HAlign = CellHorizontalAlignment.Left
        columns(FPS_COL_REQUISITION_GENPO_DATE).Champs = "DATECMD"

        ' The PO status is plain text with Champs "STATUT", which is the same Champs the invoice
        ' status column uses.
        columns(FPS_COL_REQUISITION_GENPO_STATUS).HeaderText = ressource.GetString("Header_Status")
        columns(FPS_COL_REQUISITION_GENPO_STATUS).Width = FPS_COLWIDTH_STATUS
        columns(FPS_COL_REQUISITION_GENPO_STATUS).Visible = FPS_COL_REQUISITION_GENPO_STATUS_VISIBLE
        columns(FPS_COL_REQUISITION_GENPO_STATUS).CellType = New TextCellType()
        columns(FPS_COL_REQUISITION_GENPO_STATUS).HAlign = CellHorizontalAlignment.Left
        columns(FPS_COL_REQUISITION_GENPO_STATUS).Champs = "STATUT"

        ' The vendor column shares FPS_COLWIDTH_THIRD with the site and forwarding-agent columns.
        columns(FPS_COL_REQUISITION_GENPO_VENDOR).HeaderText = ressource.GetString("Header_Vendor")
        columns(FPS_COL_REQUISITION_GENPO_VENDOR).Width = FPS_COLWIDTH_THIRD
        columns(FPS_COL_REQUISITION_GENPO_VENDOR).Visible = FPS_COL_REQUISITION_GENPO_VENDOR_VISIBLE
        columns(FPS_COL_REQUISITION_GENPO_VENDOR).CellType = New TextCellType()
        columns(FPS_COL_REQUISITION_GENPO_VENDOR).HAlign = CellHorizontalAlignment.Left
        columns(FPS_COL_REQUISITION_GENPO_VENDOR).Champs = "FOUR"

        ' The priority level is shown as text, with its own width constant FPS_COLWIDTH_PRIORITY
        ' and Champs "CRITICITE".
        columns(FPS_COL_REQUISITION_GENPO_PRIORITYLEVEL).HeaderText = ressource.GetString("Header_PriorityLevel")
        columns(FPS_COL_REQUISITION_GENPO_PRIORITYLEVEL).Width = FPS_COLWIDTH_PRIORITY
        columns(FPS_COL_REQUISITION_GENPO_PRIORITYLEVEL).Visible = FPS_COL_REQUISITION_GENPO_PRIORITYLEVEL_VISIBLE
        columns(FPS_COL_REQUISITION_GENPO_PRIORITYLEVEL).CellType = New TextCellType()
        columns(FPS_COL_REQUISITION_GENPO_PRIORITYLEVEL).HAlign = CellHorizontalAlignment.Left
        columns(FPS_COL_REQUISITION_GENPO_PRIORITYLEVEL).Champs = "CRITICITE"

        ' The PO list is initialised with SingleSelect, like the delivery and invoice grids.
        InitSpread(FPS_PO_GEN_Sheet1, columns, 0, OperationMode.SingleSelect, 18)

        'Spread Facture 
        ' sheet 1
        columns = New SpreadColumn(6) {}

        ' A new array with bound 6 is created for the invoice grid. Its hidden numeric ID column
        ' is tied to Champs "IDFACTURE".
        columns(FPS_COL_REQUISITION_INVOICE_IDFACTURE).HeaderText = "IDPO"
        columns(FPS_COL_REQUISITION_INVOICE_IDFACTURE).Width = FPS_COLWIDTH_ID
        columns(FPS_COL_REQUISITION_INVOICE_IDFACTURE).Visible = False
        columns(FPS_COL_REQUISITION_INVOICE_IDFACTURE).CellType = New NumberCellType
        columns(FPS_COL_REQUISITION_INVOICE_IDFACTURE).Champs = "IDFACTURE"

        ' The invoice number uses the shared NUMDOC Champs and the document-number width.
        columns(FPS_COL_REQUISITION_INVOICE_NUMDOC).HeaderText = ressource.GetString("Header_InvoiceNumber")
        columns(FPS_COL_REQUISITION_INVOICE_NUMDOC).Width = FPS_COLWIDTH_NUMDOC
        columns(FPS_COL_REQUISITION_INVOICE_NUMDOC).Visible = FPS_COL_REQUISITION_INVOICE_NUMDOC_VISIBLE
        columns(FPS_COL_REQUISITION_INVOICE_NUMDOC).CellType = New TextCellType()
        columns(FPS_COL_REQUISITION_INVOICE_NUMDOC).HAlign = CellHorizontalAlignment.Left
        columns(FPS_COL_REQUISITION_INVOICE_NUMDOC).Champs = "NUMDOC"

        ' The invoice date uses DateTimeCell and is tied to Champs "DATECAPTURED".
        columns(FPS_COL_REQUISITION_INVOICE_DATE).HeaderText = ressource.GetString("Header_Date")
        columns(FPS_COL_REQUISITION_INVOICE_DATE).Width = FPS_COLWIDTH_DATE
        columns(FPS_COL_REQUISITION_INVOICE_DATE).Visible = FPS_COL_REQUISITION_INVOICE_DATE_VISIBLE
        columns(FPS_COL_REQUISITION_INVOICE_DATE).CellType = DateTimeCell
        columns(FPS_COL_REQUISITION_INVOICE_DATE).HAlign = CellHorizontalAlignment.Left
        columns(FPS_COL_REQUISITION_INVOICE_DATE).Champs = "DATECAPTURED"

        ' The invoice status reuses the status width and the "STATUT" Champs.
        columns(FPS_COL_REQUISITION_INVOICE_STATUS).HeaderText = ressource.GetString("Header_Status")
        columns(FPS_COL_REQUISITION_INVOICE_STATUS).Width = FPS_COLWIDTH_STATUS
        columns(FPS_COL_REQUISITION_INVOICE_STATUS).Visible = FPS_COL_REQUISITION_INVOICE_STATUS_VISIBLE
        columns(FPS_COL_REQUISITION_INVOICE_STATUS).CellType = New TextCellType()
        columns(FPS_COL_REQUISITION_INVOICE_STATUS).HAlign = CellHorizontalAlignment.Left
        columns(FPS_COL_REQUISITION_INVOICE_STATUS).Champs = "STATUT"

        ' The amount is displayed through a text cell, left-aligned, with the quantity width.
        columns(FPS_COL_REQUISITION_INVOICE_MONTANT).HeaderText = ressource.GetString("Header_Amount")
        columns(FPS_COL_REQUISITION_INVOICE_MONTANT).Width = FPS_COLWIDTH_QTY
        columns(FPS_COL_REQUISITION_INVOICE_MONTANT).Visible = FPS_COL_REQUISITION_INVOICE_MONTANT_VISIBLE
        columns(FPS_COL_REQUISITION_INVOICE_MONTANT).CellType = New TextCellType()
        columns(FPS_COL_REQUISITION_INVOICE_MONTANT).HAlign = CellHorizontalAlignment.Left

        ' The customer reference is a left-aligned text column that reuses FPS_COLWIDTH_STATUS for
        ' its width.
        columns(FPS_COL_REQUISITION_INVOICE_REFCLIENT).HeaderText = ressource.GetString("Header_CustomerRef")
        columns(FPS_COL_REQUISITION_INVOICE_REFCLIENT).Width = FPS_COLWIDTH_STATUS
        columns(FPS_COL_REQUISITION_INVOICE_REFCLIENT).Visible = FPS_COL_REQUISITION_INVOICE_REFCLIENT_VISIBLE
        columns(FPS_COL_REQUISITION_INVOICE_REFCLIENT).CellType = New TextCellType()
        columns(FPS_COL_REQUISITION_INVOICE_REFCLIENT).HAlign = CellHorizontalAlignment.Left
        columns(FPS_COL_REQUISITION_INVOICE_REFCLIENT).Champs = "RefClient"


        ' The invoice grid is initialised last, with SingleSelect. After this call every grid
        ' configured in this method has been passed to InitSpread.
        InitSpread(FPS_Invoice_Sheet1, columns, 0, OperationMode.SingleSelect, 18)


    End Sub


#End Region

End Class
