' Sets up the columns of three FarPoint Spread grids on the vendor invoice form: an orders list, a
' payment entry grid and a global costs grid. For each grid, the single routine fills a
' SpreadColumn array with header text (mostly from the resource manager), width, visibility, cell
' type and lock state, then hands the array to InitSpread. The same array variable is
' re-dimensioned for each grid, and MiseEnFormeSpreadInvoice is called between the grids. Shared
' cell types such as DateTimeCell, PriceCell and the combo cells come from elsewhere in the form
' class.
Imports FarPoint.Win.Spread.CellType

Partial Public Class FRM_VendorInvoice
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Définition des combos"
#End Region

#Region "Mise en forme des spreads"
    ''' <summary>
    ''' Each slot is addressed through an FPS_COL_* constant, so every constant must fall within the
    ''' bounds of the ReDim before it. If two constants share a value, the later With block
    ''' overwrites the earlier column.
    ''' </summary>
    Private Sub MiseEnFormeSpread()
        Dim t_objColumn() As SpreadColumn
        ' An upper bound of 4 gives five slots, 0 to 4, for the orders grid.
        ReDim t_objColumn(4)

        ' Hidden numeric column: it never shows but still holds a number per row for the code to
        ' read.
        With t_objColumn(FPS_COL_VENDORINVOICE_ORDER_IDORDER)
            .HeaderText = "IDORDER"
            .Width = FPS_COLWIDTH_ID
            .Visible = False
            .CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        End With

        With t_objColumn(FPS_COL_VENDORINVOICE_ORDER_NUMBER)
            .HeaderText = ressource.GetString("Header_Number")
            .Width = FPS_COLWIDTH_NUMDOC
            ' Visibility comes from a flag constant, so each display column can be shown or hidden
            ' without editing this block.
            .Visible = FPS_COL_VENDORINVOICE_ORDER_NUMBER_VISIBLE
            .CellType = New FarPoint.Win.Spread.CellType.TextCellType
            .Locked = True
        End With

        With t_objColumn(FPS_COL_VENDORINVOICE_ORDER_DS)
            .HeaderText = ressource.GetString("Header_DropShipment")
            .Width = FPS_COLWIDTH_DROPSHIPMENT
            .Visible = FPS_COL_VENDORINVOICE_ORDER_DS_VISIBLE
            .CellType = New FarPoint.Win.Spread.CellType.TextCellType
            .Locked = True
        End With

        ' Slots 3 and 4 are written as literals, so they must stay distinct from the three
        ' constants used above.
        With t_objColumn(3)
            .HeaderText = "IDORDERRO"
            .Width = FPS_COLWIDTH_ID
            .Visible = False
            .CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        End With

        With t_objColumn(4)
            .HeaderText = "IDORDEREO"
            .Width = FPS_COLWIDTH_ID
            .Visible = False
            .CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        End With

        ' ExtendedSelect lets the user select several order rows at once.
        InitSpread(FPS_ORDERS_Sheet1, t_objColumn, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18)

        MiseEnFormeSpreadInvoice()

        ' ReDim without Preserve creates a new eleven-slot array (0 to 10). The array already
        ' passed to InitSpread for the orders grid is not altered by the assignments that follow.
        ReDim t_objColumn(10)
        With t_objColumn(FPS_COL_VENDORINVOICE_PAYMENT_INDEX)
            .HeaderText = "INDEX"
            .Width = FPS_COLWIDTH_ID
            .Visible = False
            .CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        End With

        With t_objColumn(FPS_COL_VENDORINVOICE_PAYMENT_IDPAYMENT)
            .HeaderText = "IDPAYMENT"
            .Width = FPS_COLWIDTH_ID
            .Visible = False
            .CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        End With

        With t_objColumn(FPS_COL_VENDORINVOICE_PAYMENT_DATE)
            .HeaderText = ressource.GetString("Header_Date")
            .Width = FPS_COLWIDTH_DATE
            .Visible = FPS_COL_VENDORINVOICE_PAYMENT_DATE_VISIBLE
            ' Uses the form's shared date cell type, so any change to DateTimeCell affects every
            ' column that uses it.
            .CellType = DateTimeCell
            .Locked = False
        End With

        With t_objColumn(FPS_COL_VENDORINVOICE_PAYMENT_VALUE)
            .HeaderText = ressource.GetString("Header_Amount")
            .Width = FPS_COLWIDTH_PRICE
            .Visible = FPS_COL_VENDORINVOICE_PAYMENT_VALUE_VISIBLE
            .CellType = PriceCell
            .Locked = False
        End With

        With t_objColumn(FPS_COL_VENDORINVOICE_PAYMENT_CURRENCY)
            .HeaderText = ressource.GetString("Header_Currency")
            .Width = FPS_COLWIDTH_CURRENCY
            ' Reuses the amount's visibility flag, so the currency column always shows or hides
            ' with the amount. It is locked because the currency is not typed here.
            .Visible = FPS_COL_VENDORINVOICE_PAYMENT_VALUE_VISIBLE
            .CellType = New FarPoint.Win.Spread.CellType.TextCellType
            .Locked = True
        End With

        With t_objColumn(FPS_COL_VENDORINVOICE_PAYMENT_MODE)
            .HeaderText = ressource.GetString("Header_ModePayment")
            .Width = FPS_COLWIDTH_MODEPAYMENT
            .Visible = FPS_COL_VENDORINVOICE_PAYMENT_MODE_VISIBLE
            .CellType = ComboSpreadPaymentMode
            .Locked = False
        End With

        With t_objColumn(FPS_COL_VENDORINVOICE_PAYMENT_REFERENCE)
            .HeaderText = ressource.GetString("Header_PaymentReference")
            .Width = FPS_COLWIDTH_REFERENCE
            .Visible = FPS_COL_VENDORINVOICE_PAYMENT_REFERENCE_VISIBLE
            .CellType = New FarPoint.Win.Spread.CellType.TextCellType
            .Locked = False
        End With

        With t_objColumn(FPS_COL_VENDORINVOICE_PAYMENT_BANK)
            .HeaderText = ressource.GetString("Header_Bank")
            .Width = FPS_COLWIDTH_BANK
            .Visible = FPS_COL_VENDORINVOICE_PAYMENT_BANK_VISIBLE
            .CellType = New FarPoint.Win.Spread.CellType.TextCellType
            .Locked = False
        End With

        With t_objColumn(FPS_COL_VENDORINVOICE_PAYMENT_ACCOUNT)
            .HeaderText = ressource.GetString("Header_Account")
            .Width = FPS_COLWIDTH_ACCOUNT
            .Visible = FPS_COL_VENDORINVOICE_PAYMENT_ACCOUNT_VISIBLE
            .CellType = New FarPoint.Win.Spread.CellType.TextCellType
            .Locked = False
        End With

        ' The rate gets its own number cell type with six decimals, for example 1.234567, instead
        ' of the shared PriceCell formatting.
        Dim t_CellTypeNumber As New FarPoint.Win.Spread.CellType.NumberCellType
        t_CellTypeNumber.DecimalPlaces = 6

        With t_objColumn(FPS_COL_VENDORINVOICE_PAYMENT_RATE)
            .HeaderText = ressource.GetString("Header_Rate")
            .Width = FPS_COLWIDTH_PRICE
            .Visible = FPS_COL_VENDORINVOICE_PAYMENT_RATE_VISIBLE
            .CellType = t_CellTypeNumber
            .Locked = False
        End With

        With t_objColumn(FPS_COL_VENDORINVOICE_PAYMENT_NOTE)
            .HeaderText = ressource.GetString("Header_Note")
            .Width = FPS_COLWIDTH_COMMENT
            .Visible = FPS_COL_VENDORINVOICE_PAYMENT_NOTE_VISIBLE
            .CellType = New FarPoint.Win.Spread.CellType.TextCellType
            .Locked = False
        End With

        InitSpread(FPS_PAYMENT_Sheet1, t_objColumn, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18)
        ' With EditModeReplace, typing into a payment cell replaces its text instead of appending
        ' to it.
        FPS_PAYMENT.EditModeReplace = True
        ' Spans the amount header over two columns, so the "Amount" caption also covers the
        ' currency column placed next to it. That column's own header text is then hidden under
        ' the span.
        FPS_PAYMENT_Sheet1.ColumnHeader.Cells(0, FPS_COL_VENDORINVOICE_PAYMENT_VALUE).ColumnSpan = 2

        MiseEnFormeSpreadInvoice()


        ' Six slots, 0 to 5, for the global costs grid.
        ReDim t_objColumn(5)

        With t_objColumn(FPS_COL_VENDORINVOICE_GLOBALCOSTS_INDEX)
            .HeaderText = "INDEX"
            .Width = FPS_COLWIDTH_ID
            .Visible = False
            .CellType = New FarPoint.Win.Spread.CellType.NumberCellType
            ' Champs is set to an empty string only on this column.
            .Champs = ""
        End With

        With t_objColumn(FPS_COL_VENDORINVOICE_GLOBALCOSTS_IDCOST)
            .HeaderText = "IDFRAIS"
            .Width = FPS_COLWIDTH_ID
            .Visible = False
            .CellType = New FarPoint.Win.Spread.CellType.NumberCellType
            .Locked = True
        End With

        With t_objColumn(FPS_COL_VENDORINVOICE_GLOBALCOSTS_COST)
            .HeaderText = ressource.GetString("Header_Cost")
            .Width = FPS_COLWIDTH_COST
            .Visible = FPS_COL_VENDORINVOICE_GLOBALCOSTS_COST_VISIBLE
            .CellType = New FarPoint.Win.Spread.CellType.TextCellType
            .Locked = True
        End With

        With t_objColumn(FPS_COL_VENDORINVOICE_GLOBALCOSTS_VALUE)
            .HeaderText = ressource.GetString("Header_Amount")
            .Width = FPS_COLWIDTH_PRICE
            .Visible = FPS_COL_VENDORINVOICE_GLOBALCOSTS_VALUE_VISIBLE
            .CellType = PriceCell
            .Locked = False
        End With

        With t_objColumn(FPS_COL_VENDORINVOICE_GLOBALCOSTS_CURRENCY)
            .HeaderText = ressource.GetString("Header_Currency")
            .Width = FPS_COLWIDTH_CURRENCY
            .Visible = FPS_COL_VENDORINVOICE_GLOBALCOSTS_VALUE_VISIBLE
            ' Unlike the payment grid, currency here is an unlocked combo, so each cost row can
            ' pick its own currency.
            .CellType = ComboSpreadCurrency
            .Locked = False
        End With

        With t_objColumn(FPS_COL_VENDORINVOICE_GLOBALCOSTS_ALLOCATION)
            .HeaderText = ressource.GetString("Header_Allocation")
            .Width = FPS_COLWIDTH_CERTIFICATION
            .Visible = FPS_COL_VENDORINVOICE_GLOBALCOSTS_ALLOCATION_VISIBLE
            .CellType = New FarPoint.Win.Spread.CellType.GeneralCellType
            .Locked = True
        End With

        FPS_COSTS.EditModeReplace = True
        ' Here the header span is set before InitSpread, while the payment grid sets it
        ' afterwards. Check both orders when moving either call.
        FPS_COSTS_Sheet1.ColumnHeader.Cells(0, FPS_COL_VENDORINVOICE_GLOBALCOSTS_VALUE).ColumnSpan = 2
        ' This call passes the Spread control itself rather than its sheet, plus a trailing True
        ' argument, unlike the two calls above.
        InitSpread(FPS_COSTS, t_objColumn, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18, True)

    End Sub
#End Region

End Class
