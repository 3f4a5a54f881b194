' Sets up the FPS_INVOICE grid for vendor invoice lines and prepares a few input controls on the
' form. MiseEnFormeSpreadInvoice fills an array of SpreadColumn settings, one for each
' SAVE_FPS_COL_INVOICE_* index, and passes it with a list of column pairs to
' InitSpreadDevisEtCommande. It then merges header cells so that each quantity, price, cost and
' certification column shares its header with the unit, currency or button columns beside it.
' Visibility comes from the FPS_COL_VENDORINVOICE_*_VISIBLE flags and m_flagCN, so these must hold
' their values before the call. InitChampsObligatoires colours the compulsory inputs, and
' InitFormatDateHeure_DTP_Date copies the grid's date format onto three date pickers.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports SPM.DRADEREXMessageBox
Imports System.Resources

Partial Public Class FRM_VendorInvoice
    Inherits System.Windows.Forms.Form

#Region "Attributes"

#Region "Constants Spreads"

#End Region

#End Region


    ''' <summary>
    ''' Builds the layout in three steps. Column settings are first collected in tColumn, then
    ''' handed to InitSpreadDevisEtCommande. Only after that are the header spans and frozen columns
    ''' set directly on the sheet.
    ''' </summary>
    Private Sub MiseEnFormeSpreadInvoice()

        ' Declares 30 elements, with indices 0 to 29. Every SAVE_FPS_COL_INVOICE_* constant used
        ' below must fall in that range, or the assignment throws IndexOutOfRangeException.
        Dim tColumn(29) As SpreadColumn

        'ID
        tColumn(SAVE_FPS_COL_INVOICE_INDEX).HeaderText = "INDEX"
        tColumn(SAVE_FPS_COL_INVOICE_INDEX).Width = FPS_COLWIDTH_ID
        ' The three ID columns are hidden unconditionally and use a number cell type, so they
        ' carry numeric values without ever being shown.
        tColumn(SAVE_FPS_COL_INVOICE_INDEX).Visible = False
        tColumn(SAVE_FPS_COL_INVOICE_INDEX).CellType = New CellType.NumberCellType
        tColumn(SAVE_FPS_COL_INVOICE_INDEX).HAlign = CellHorizontalAlignment.Left

        'IDLIGNE
        tColumn(SAVE_FPS_COL_INVOICE_IDLIGNE).HeaderText = "IDLIGNE"
        tColumn(SAVE_FPS_COL_INVOICE_IDLIGNE).Width = FPS_COLWIDTH_ID
        tColumn(SAVE_FPS_COL_INVOICE_IDLIGNE).Visible = False
        tColumn(SAVE_FPS_COL_INVOICE_IDLIGNE).CellType = New CellType.NumberCellType
        tColumn(SAVE_FPS_COL_INVOICE_IDLIGNE).HAlign = CellHorizontalAlignment.Left

        'IDPN
        tColumn(SAVE_FPS_COL_INVOICE_IDPN).HeaderText = "IDPN"
        tColumn(SAVE_FPS_COL_INVOICE_IDPN).Width = FPS_COLWIDTH_ID
        tColumn(SAVE_FPS_COL_INVOICE_IDPN).Visible = False
        tColumn(SAVE_FPS_COL_INVOICE_IDPN).CellType = New CellType.NumberCellType
        tColumn(SAVE_FPS_COL_INVOICE_IDPN).HAlign = CellHorizontalAlignment.Left

        'Selectionne
        tColumn(SAVE_FPS_COL_INVOICE_SELECTION).HeaderText = ""
        tColumn(SAVE_FPS_COL_INVOICE_SELECTION).Width = FPS_COLWIDTH_SELECTION
        ' The selection check box appears only when m_flagCN is True. m_flagCN must therefore be
        ' set before this method runs, and a later change has no effect until the layout is built
        ' again.
        tColumn(SAVE_FPS_COL_INVOICE_SELECTION).Visible = m_flagCN
        tColumn(SAVE_FPS_COL_INVOICE_SELECTION).CellType = New CellType.CheckBoxCellType
        tColumn(SAVE_FPS_COL_INVOICE_SELECTION).HAlign = CellHorizontalAlignment.Left

        'PN
        tColumn(SAVE_FPS_COL_INVOICE_PN).HeaderText = ressource.GetString("Header_PartNumber")
        tColumn(SAVE_FPS_COL_INVOICE_PN).Width = FPS_COLWIDTH_PN
        tColumn(SAVE_FPS_COL_INVOICE_PN).Visible = FPS_COL_VENDORINVOICE_PN_VISIBLE
        tColumn(SAVE_FPS_COL_INVOICE_PN).CellType = New CellType.TextCellType
        tColumn(SAVE_FPS_COL_INVOICE_PN).HAlign = CellHorizontalAlignment.Left
        ' Of the columns that set Locked, only the three UOM columns, Qty, unit price, currency,
        ' discount and the two button columns set it to False. Every other column that sets Locked
        ' is read-only in the grid.
        tColumn(SAVE_FPS_COL_INVOICE_PN).Locked = True

        'Description
        tColumn(SAVE_FPS_COL_INVOICE_DESCRIPTION).HeaderText = ressource.GetString("Header_Description")
        tColumn(SAVE_FPS_COL_INVOICE_DESCRIPTION).Width = FPS_COLWIDTH_DESCRIPTION
        ' Description is declared hidden here whatever FPS_COL_VENDORINVOICE_DESCRIPTION_VISIBLE
        ' says. That flag is read only further down, where it decides whether a pair is added to
        ' ArrayReducedCols.
        tColumn(SAVE_FPS_COL_INVOICE_DESCRIPTION).Visible = False
        tColumn(SAVE_FPS_COL_INVOICE_DESCRIPTION).CellType = New CellType.TextCellType
        tColumn(SAVE_FPS_COL_INVOICE_DESCRIPTION).HAlign = CellHorizontalAlignment.Left
        tColumn(SAVE_FPS_COL_INVOICE_DESCRIPTION).Locked = True

        'Invoiced Qty
        tColumn(SAVE_FPS_COL_INVOICE_INVOICEDQTY).HeaderText = ressource.GetString("Header_TotalInvoicedQty")
        tColumn(SAVE_FPS_COL_INVOICE_INVOICEDQTY).Width = FPS_COLWIDTH_QTY
        tColumn(SAVE_FPS_COL_INVOICE_INVOICEDQTY).Visible = FPS_COL_VENDORINVOICE_INVOICEDQTY_VISIBLE
        tColumn(SAVE_FPS_COL_INVOICE_INVOICEDQTY).CellType = New CellType.NumberCellType
        tColumn(SAVE_FPS_COL_INVOICE_INVOICEDQTY).HAlign = CellHorizontalAlignment.Right
        tColumn(SAVE_FPS_COL_INVOICE_INVOICEDQTY).Locked = True

        'Invoiced Qty UOM
        tColumn(SAVE_FPS_COL_INVOICE_INVOICEDQTY_UOM).HeaderText = ""
        ' Each UOM column takes the visibility flag of the quantity column before it, so the pair
        ' shows or hides together. Its empty header lets the merged header set further down show
        ' only the quantity title.
        tColumn(SAVE_FPS_COL_INVOICE_INVOICEDQTY_UOM).Width = FPS_COLWIDTH_UOM
        tColumn(SAVE_FPS_COL_INVOICE_INVOICEDQTY_UOM).Visible = FPS_COL_VENDORINVOICE_INVOICEDQTY_VISIBLE
        tColumn(SAVE_FPS_COL_INVOICE_INVOICEDQTY_UOM).HAlign = CellHorizontalAlignment.Left
        tColumn(SAVE_FPS_COL_INVOICE_INVOICEDQTY_UOM).Locked = False

        'Remaining Qty
        tColumn(SAVE_FPS_COL_INVOICE_REMAININGQTY).HeaderText = ressource.GetString("Header_RemainingQty")
        tColumn(SAVE_FPS_COL_INVOICE_REMAININGQTY).Width = FPS_COLWIDTH_QTY
        tColumn(SAVE_FPS_COL_INVOICE_REMAININGQTY).Visible = FPS_COL_VENDORINVOICE_REMAININGQTY_VISIBLE
        tColumn(SAVE_FPS_COL_INVOICE_REMAININGQTY).CellType = New CellType.NumberCellType
        tColumn(SAVE_FPS_COL_INVOICE_REMAININGQTY).HAlign = CellHorizontalAlignment.Right
        tColumn(SAVE_FPS_COL_INVOICE_REMAININGQTY).Locked = True

        'Remaining Qty UOM
        tColumn(SAVE_FPS_COL_INVOICE_REMAININGQTY_UOM).HeaderText = ""
        tColumn(SAVE_FPS_COL_INVOICE_REMAININGQTY_UOM).Width = FPS_COLWIDTH_UOM
        tColumn(SAVE_FPS_COL_INVOICE_REMAININGQTY_UOM).Visible = FPS_COL_VENDORINVOICE_REMAININGQTY_VISIBLE
        tColumn(SAVE_FPS_COL_INVOICE_REMAININGQTY_UOM).HAlign = CellHorizontalAlignment.Left
        tColumn(SAVE_FPS_COL_INVOICE_REMAININGQTY_UOM).Locked = False

        'Qty
        tColumn(SAVE_FPS_COL_INVOICE_QTY).HeaderText = ressource.GetString("Header_InvoicedQty")
        tColumn(SAVE_FPS_COL_INVOICE_QTY).Width = FPS_COLWIDTH_QTY
        tColumn(SAVE_FPS_COL_INVOICE_QTY).Visible = FPS_COL_VENDORINVOICE_QTY_VISIBLE
        tColumn(SAVE_FPS_COL_INVOICE_QTY).CellType = New CellType.NumberCellType
        tColumn(SAVE_FPS_COL_INVOICE_QTY).HAlign = CellHorizontalAlignment.Right
        ' Qty is the only quantity column left unlocked. The invoiced and remaining quantities
        ' beside it stay read-only.
        tColumn(SAVE_FPS_COL_INVOICE_QTY).Locked = False

        'Qty UOM
        tColumn(SAVE_FPS_COL_INVOICE_UOM).HeaderText = ""
        tColumn(SAVE_FPS_COL_INVOICE_UOM).Width = FPS_COLWIDTH_UOM
        tColumn(SAVE_FPS_COL_INVOICE_UOM).Visible = FPS_COL_VENDORINVOICE_QTY_VISIBLE
        tColumn(SAVE_FPS_COL_INVOICE_UOM).HAlign = CellHorizontalAlignment.Left
        tColumn(SAVE_FPS_COL_INVOICE_UOM).Locked = False

        'Condition
        tColumn(SAVE_FPS_COL_INVOICE_COND).HeaderText = ressource.GetString("Header_Cond")
        tColumn(SAVE_FPS_COL_INVOICE_COND).Width = FPS_COLWIDTH_CD
        tColumn(SAVE_FPS_COL_INVOICE_COND).Visible = FPS_COL_VENDORINVOICE_COND_VISIBLE
        tColumn(SAVE_FPS_COL_INVOICE_COND).CellType = New CellType.TextCellType
        tColumn(SAVE_FPS_COL_INVOICE_COND).HAlign = CellHorizontalAlignment.Left
        tColumn(SAVE_FPS_COL_INVOICE_COND).Locked = True

        'SN
        tColumn(SAVE_FPS_COL_INVOICE_SN).HeaderText = ressource.GetString("Header_SN")
        tColumn(SAVE_FPS_COL_INVOICE_SN).Width = FPS_COLWIDTH_SN
        tColumn(SAVE_FPS_COL_INVOICE_SN).Visible = FPS_COL_VENDORINVOICE_SN_VISIBLE
        tColumn(SAVE_FPS_COL_INVOICE_SN).CellType = New CellType.TextCellType
        tColumn(SAVE_FPS_COL_INVOICE_SN).HAlign = CellHorizontalAlignment.Left
        tColumn(SAVE_FPS_COL_INVOICE_SN).Locked = True

        'BN
        tColumn(SAVE_FPS_COL_INVOICE_BN).HeaderText = ressource.GetString("Header_BN")
        tColumn(SAVE_FPS_COL_INVOICE_BN).Width = FPS_COLWIDTH_BN
        tColumn(SAVE_FPS_COL_INVOICE_BN).Visible = False
        tColumn(SAVE_FPS_COL_INVOICE_BN).CellType = New CellType.TextCellType
        tColumn(SAVE_FPS_COL_INVOICE_BN).HAlign = CellHorizontalAlignment.Left
        tColumn(SAVE_FPS_COL_INVOICE_BN).Locked = True

        'Manufacturing date
        tColumn(SAVE_FPS_COL_INVOICE_MANUFDATE).HeaderText = ressource.GetString("Header_ManufDate")
        tColumn(SAVE_FPS_COL_INVOICE_MANUFDATE).Width = FPS_COLWIDTH_DATE
        tColumn(SAVE_FPS_COL_INVOICE_MANUFDATE).Visible = False
        ' DateTimeCell, PriceCell and ComboSpreadCurrency are single cell type objects held by the
        ' form and assigned to several columns. Changing one of them, for example its format,
        ' affects every column that uses it.
        tColumn(SAVE_FPS_COL_INVOICE_MANUFDATE).CellType = DateTimeCell
        tColumn(SAVE_FPS_COL_INVOICE_MANUFDATE).HAlign = CellHorizontalAlignment.Left
        tColumn(SAVE_FPS_COL_INVOICE_MANUFDATE).Locked = True

        'Cure date
        tColumn(SAVE_FPS_COL_INVOICE_CUREDATE).HeaderText = ressource.GetString("Header_CureDate")
        tColumn(SAVE_FPS_COL_INVOICE_CUREDATE).Width = FPS_COLWIDTH_DATE
        tColumn(SAVE_FPS_COL_INVOICE_CUREDATE).Visible = False
        tColumn(SAVE_FPS_COL_INVOICE_CUREDATE).CellType = DateTimeCell
        tColumn(SAVE_FPS_COL_INVOICE_CUREDATE).HAlign = CellHorizontalAlignment.Left
        tColumn(SAVE_FPS_COL_INVOICE_CUREDATE).Locked = True

        'Exp date
        tColumn(SAVE_FPS_COL_INVOICE_EXPDATE).HeaderText = ressource.GetString("Header_ExpDate")
        tColumn(SAVE_FPS_COL_INVOICE_EXPDATE).Width = FPS_COLWIDTH_DATE
        tColumn(SAVE_FPS_COL_INVOICE_EXPDATE).Visible = False
        tColumn(SAVE_FPS_COL_INVOICE_EXPDATE).CellType = DateTimeCell
        tColumn(SAVE_FPS_COL_INVOICE_EXPDATE).HAlign = CellHorizontalAlignment.Left
        tColumn(SAVE_FPS_COL_INVOICE_EXPDATE).Locked = True

        'Unit Price
        tColumn(SAVE_FPS_COL_INVOICE_UNITPRICE).HeaderText = ressource.GetString("Header_UnitPrice")
        tColumn(SAVE_FPS_COL_INVOICE_UNITPRICE).Width = FPS_COLWIDTH_PRICE
        tColumn(SAVE_FPS_COL_INVOICE_UNITPRICE).Visible = FPS_COL_VENDORINVOICE_UNITPRICE_VISIBLE
        tColumn(SAVE_FPS_COL_INVOICE_UNITPRICE).CellType = PriceCell
        tColumn(SAVE_FPS_COL_INVOICE_UNITPRICE).HAlign = CellHorizontalAlignment.Right
        tColumn(SAVE_FPS_COL_INVOICE_UNITPRICE).Locked = False

        'Currency
        tColumn(SAVE_FPS_COL_INVOICE_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        tColumn(SAVE_FPS_COL_INVOICE_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        tColumn(SAVE_FPS_COL_INVOICE_CURRENCY).Visible = FPS_COL_VENDORINVOICE_UNITPRICE_VISIBLE
        ' Currency is an editable combo cell next to the editable unit price. Both follow
        ' FPS_COL_VENDORINVOICE_UNITPRICE_VISIBLE, so price and currency always appear together.
        tColumn(SAVE_FPS_COL_INVOICE_CURRENCY).CellType = ComboSpreadCurrency
        tColumn(SAVE_FPS_COL_INVOICE_CURRENCY).HAlign = CellHorizontalAlignment.Left
        tColumn(SAVE_FPS_COL_INVOICE_CURRENCY).Locked = False

        'Discount
        tColumn(SAVE_FPS_COL_INVOICE_DISCOUNT).HeaderText = ressource.GetString("Header_Discount")
        tColumn(SAVE_FPS_COL_INVOICE_DISCOUNT).Width = FPS_COLWIDTH_PERCENT
        tColumn(SAVE_FPS_COL_INVOICE_DISCOUNT).Visible = FPS_COL_VENDORINVOICE_DISCOUNT_VISIBLE
        tColumn(SAVE_FPS_COL_INVOICE_DISCOUNT).CellType = New CellType.PercentCellType
        tColumn(SAVE_FPS_COL_INVOICE_DISCOUNT).HAlign = CellHorizontalAlignment.Right
        tColumn(SAVE_FPS_COL_INVOICE_DISCOUNT).Locked = False

        'Total price and currency
        tColumn(SAVE_FPS_COL_INVOICE_TOTALPRICE).HeaderText = ressource.GetString("Header_TotalPrice")
        tColumn(SAVE_FPS_COL_INVOICE_TOTALPRICE).Width = FPS_COLWIDTH_PRICE
        tColumn(SAVE_FPS_COL_INVOICE_TOTALPRICE).Visible = FPS_COL_VENDORINVOICE_TOTALPRICE_VISIBLE
        tColumn(SAVE_FPS_COL_INVOICE_TOTALPRICE).CellType = PriceCell
        tColumn(SAVE_FPS_COL_INVOICE_TOTALPRICE).HAlign = CellHorizontalAlignment.Right
        tColumn(SAVE_FPS_COL_INVOICE_TOTALPRICE).Locked = True
        ' The total price currency column is a locked text column that follows the total price
        ' visibility flag. Its header cell lies under the two-column span set on
        ' SAVE_FPS_COL_INVOICE_TOTALPRICE below.
        tColumn(SAVE_FPS_COL_INVOICE_TOTALPRICE_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        tColumn(SAVE_FPS_COL_INVOICE_TOTALPRICE_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        tColumn(SAVE_FPS_COL_INVOICE_TOTALPRICE_CURRENCY).Visible = FPS_COL_VENDORINVOICE_TOTALPRICE_VISIBLE
        tColumn(SAVE_FPS_COL_INVOICE_TOTALPRICE_CURRENCY).CellType = New CellType.TextCellType
        tColumn(SAVE_FPS_COL_INVOICE_TOTALPRICE_CURRENCY).HAlign = CellHorizontalAlignment.Left
        tColumn(SAVE_FPS_COL_INVOICE_TOTALPRICE_CURRENCY).Locked = True

        'Costs
        tColumn(SAVE_FPS_COL_INVOICE_COSTS).HeaderText = ressource.GetString("Header_Costs")
        tColumn(SAVE_FPS_COL_INVOICE_COSTS).Width = FPS_COLWIDTH_PRICE
        tColumn(SAVE_FPS_COL_INVOICE_COSTS).Visible = FPS_COL_VENDORINVOICE_COSTS_VISIBLE
        tColumn(SAVE_FPS_COL_INVOICE_COSTS).CellType = PriceCell
        tColumn(SAVE_FPS_COL_INVOICE_COSTS).HAlign = CellHorizontalAlignment.Right
        tColumn(SAVE_FPS_COL_INVOICE_COSTS).Locked = True
        tColumn(SAVE_FPS_COL_INVOICE_COSTS_CURRENCY).HeaderText = ""
        tColumn(SAVE_FPS_COL_INVOICE_COSTS_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        tColumn(SAVE_FPS_COL_INVOICE_COSTS_CURRENCY).Visible = FPS_COL_VENDORINVOICE_COSTS_VISIBLE
        tColumn(SAVE_FPS_COL_INVOICE_COSTS_CURRENCY).CellType = New CellType.TextCellType
        tColumn(SAVE_FPS_COL_INVOICE_COSTS_CURRENCY).HAlign = CellHorizontalAlignment.Left
        tColumn(SAVE_FPS_COL_INVOICE_COSTS_CURRENCY).Locked = True

        ' One ButtonCellType instance labelled "..." serves both the costs and certification
        ' button columns. A change to its Text or other settings therefore shows in both.
        Dim btCellType As New FarPoint.Win.Spread.CellType.ButtonCellType()
        btCellType.Text = "..."

        tColumn(SAVE_FPS_COL_INVOICE_COSTS_BUTTON).HeaderText = ""
        tColumn(SAVE_FPS_COL_INVOICE_COSTS_BUTTON).Width = FPS_COLWIDTH_BUTTON
        tColumn(SAVE_FPS_COL_INVOICE_COSTS_BUTTON).Visible = FPS_COL_VENDORINVOICE_COSTS_VISIBLE
        tColumn(SAVE_FPS_COL_INVOICE_COSTS_BUTTON).CellType = btCellType
        ' The button column stays unlocked so its button can be clicked, while the cost and
        ' currency cells beside it stay read-only. All three columns share
        ' FPS_COL_VENDORINVOICE_COSTS_VISIBLE.
        tColumn(SAVE_FPS_COL_INVOICE_COSTS_BUTTON).Locked = False

        'Certif
        tColumn(SAVE_FPS_COL_INVOICE_CERTIFICATION).HeaderText = ressource.GetString("Header_Certification")
        tColumn(SAVE_FPS_COL_INVOICE_CERTIFICATION).Width = FPS_COLWIDTH_CERTIFICATION
        tColumn(SAVE_FPS_COL_INVOICE_CERTIFICATION).Visible = FPS_COL_VENDORINVOICE_CERTIFICATION_VISIBLE
        tColumn(SAVE_FPS_COL_INVOICE_CERTIFICATION).CellType = New CellType.TextCellType
        tColumn(SAVE_FPS_COL_INVOICE_CERTIFICATION).HAlign = CellHorizontalAlignment.Left
        tColumn(SAVE_FPS_COL_INVOICE_CERTIFICATION).Locked = True
        tColumn(SAVE_FPS_COL_INVOICE_CERTIFICATION_BUTTON).HeaderText = ""
        tColumn(SAVE_FPS_COL_INVOICE_CERTIFICATION_BUTTON).Width = FPS_COLWIDTH_BUTTON
        tColumn(SAVE_FPS_COL_INVOICE_CERTIFICATION_BUTTON).Visible = FPS_COL_VENDORINVOICE_CERTIFICATION_VISIBLE
        tColumn(SAVE_FPS_COL_INVOICE_CERTIFICATION_BUTTON).CellType = btCellType
        tColumn(SAVE_FPS_COL_INVOICE_CERTIFICATION_BUTTON).Locked = False

        '  numéro de commande
        tColumn(SAVE_FPS_COL_INVOICE_ORDERNUMBER).HeaderText = ressource.GetString("Header_OrderNumber")
        tColumn(SAVE_FPS_COL_INVOICE_ORDERNUMBER).Width = FPS_COLWIDTH_NUMDOC
        tColumn(SAVE_FPS_COL_INVOICE_ORDERNUMBER).Visible = FPS_COL_VENDORINVOICE_ORDERNUMBER_VISIBLE
        tColumn(SAVE_FPS_COL_INVOICE_ORDERNUMBER).CellType = New CellType.TextCellType
        tColumn(SAVE_FPS_COL_INVOICE_ORDERNUMBER).Locked = True

        '  numéro du bon de réception associé
        tColumn(SAVE_FPS_COL_INVOICE_RECEIPTNUMBER).HeaderText = ressource.GetString("Header_ReceiptNumber")
        tColumn(SAVE_FPS_COL_INVOICE_RECEIPTNUMBER).Width = FPS_COLWIDTH_NUMDOC
        tColumn(SAVE_FPS_COL_INVOICE_RECEIPTNUMBER).Visible = FPS_COL_VENDORINVOICE_RECEIPTNUMBER_VISIBLE
        tColumn(SAVE_FPS_COL_INVOICE_RECEIPTNUMBER).CellType = New CellType.TextCellType
        tColumn(SAVE_FPS_COL_INVOICE_RECEIPTNUMBER).Locked = True

        ' Each entry is an Integer pair made of a column index and a count, passed to
        ' InitSpreadDevisEtCommande. The description, BN and date columns declared hidden above
        ' have their visibility flags read only here, where they decide whether a pair is added
        ' for the PN or SN column.
        Dim ArrayReducedCols As New ArrayList

        If FPS_COL_VENDORINVOICE_DESCRIPTION_VISIBLE Then
            ArrayReducedCols.Add(New Integer() {SAVE_FPS_COL_INVOICE_PN, 2})
        End If
        ' Any one of the four flags is enough to add the pair. For example, with only
        ' FPS_COL_VENDORINVOICE_EXPDATE_VISIBLE True and the description flag False, the list
        ' holds one pair, {SAVE_FPS_COL_INVOICE_SN, 5}. With both flags True it holds two pairs,
        ' the PN pair first.
        If FPS_COL_VENDORINVOICE_BN_VISIBLE OrElse FPS_COL_VENDORINVOICE_MANUFDATE_VISIBLE OrElse FPS_COL_VENDORINVOICE_CUREDATE_VISIBLE OrElse FPS_COL_VENDORINVOICE_EXPDATE_VISIBLE Then
            ArrayReducedCols.Add(New Integer() {SAVE_FPS_COL_INVOICE_SN, 5})
        End If
        ' Applies tColumn and the pairs to FPS_INVOICE_Sheet1 in ExtendedSelect mode, which lets
        ' the user select several rows at once. Everything that follows works on the sheet this
        ' call has set up.
        InitSpreadDevisEtCommande(FPS_INVOICE_Sheet1, tColumn, ArrayReducedCols, 0, OperationMode.ExtendedSelect)
        ' With EditModeReplace, typing into a cell replaces its current content instead of adding
        ' to it.
        FPS_INVOICE.EditModeReplace = True
        FPS_INVOICE.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Fixed

        With FPS_INVOICE_Sheet1
            ' Price merged column
            .ColumnHeader.Cells(0, SAVE_FPS_COL_INVOICE_UNITPRICE).ColumnSpan = 2
            .ColumnHeader.Cells(1, SAVE_FPS_COL_INVOICE_UNITPRICE).ColumnSpan = 2

            ' Price merged column
            .ColumnHeader.Cells(0, SAVE_FPS_COL_INVOICE_TOTALPRICE).ColumnSpan = 2
            .ColumnHeader.Cells(1, SAVE_FPS_COL_INVOICE_TOTALPRICE).ColumnSpan = 2

            ' Invoiced Qty merged column
            .ColumnHeader.Cells(0, SAVE_FPS_COL_INVOICE_INVOICEDQTY).ColumnSpan = 2
            .ColumnHeader.Cells(1, SAVE_FPS_COL_INVOICE_INVOICEDQTY).ColumnSpan = 2

            ' Remaining Qty merged column
            .ColumnHeader.Cells(0, SAVE_FPS_COL_INVOICE_REMAININGQTY).ColumnSpan = 2
            .ColumnHeader.Cells(1, SAVE_FPS_COL_INVOICE_REMAININGQTY).ColumnSpan = 2

            ' Invoiced Qty merged column
            .ColumnHeader.Cells(0, SAVE_FPS_COL_INVOICE_QTY).ColumnSpan = 2
            .ColumnHeader.Cells(1, SAVE_FPS_COL_INVOICE_QTY).ColumnSpan = 2

            ' Costs merged column
            .ColumnHeader.Cells(0, SAVE_FPS_COL_INVOICE_COSTS).ColumnSpan = 3
            .ColumnHeader.Cells(1, SAVE_FPS_COL_INVOICE_COSTS).ColumnSpan = 3

            ' Certification merged column
            .ColumnHeader.Cells(0, SAVE_FPS_COL_INVOICE_CERTIFICATION).ColumnSpan = 2
            .ColumnHeader.Cells(1, SAVE_FPS_COL_INVOICE_CERTIFICATION).ColumnSpan = 2


            ' Keeps the columns at indices 0 to 4 in place during horizontal scrolling.
            .FrozenColumnCount = 5

        End With


    End Sub
    ''' <summary>
    ''' Paints the number, vendor and currency inputs with the shared compulsory-field colour. This
    ''' only marks them visually and does not check what they contain.
    ''' </summary>
    Private Sub InitChampsObligatoires()

        TBX_NUMBER.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD
        TBX_VENDOR.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD
        CBX_CURRENCY.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD
    End Sub
    ''' <summary>
    ''' Copies DateTimeCell's format string to the three pickers so dates read the same in the form
    ''' and in the grid. A DateTimePicker uses CustomFormat only while its Format is Custom. The
    ''' copy is made once, so a later change to DateTimeCell.UserDefinedFormat needs this method
    ''' called again.
    ''' </summary>
    Private Sub InitFormatDateHeure_DTP_Date()
        DTP_DATE.CustomFormat = DateTimeCell.UserDefinedFormat
        DTP_DATEOFPAYMENT.CustomFormat = DateTimeCell.UserDefinedFormat
        DTP_STARTINGDATE.CustomFormat = DateTimeCell.UserDefinedFormat
    End Sub

End Class
