' Lays out the columns of three FarPoint Spread grids on the customer-invoice form: orders,
' payments and global costs. For each grid the routine fills an array of SpreadColumn descriptors
' with header text, width, visibility, cell type and lock state, then passes it to InitSpread with
' the grid, ExtendedSelect mode and 18. MiseEnFormeSpreadInvoice runs between the grids. Hidden
' identifier columns keep fixed English headers. Visible columns take localized headers from
' ressource and their visibility from *_VISIBLE values held elsewhere in the class.
Partial Public Class frm_customerInvoice
    Inherits System.Windows.Forms.Form


#Region "déclarations "

#End Region

#Region "méthode spread"

    ''' <summary>
    ''' Works grid by grid in a set order: orders, then MiseEnFormeSpreadInvoice, then payments,
    ''' then MiseEnFormeSpreadInvoice again, then costs. Each InitSpread call receives a finished
    ''' descriptor array, so every property of a column must be set before its grid's call.
    ''' </summary>
    Private Sub MiseEnFormeSpread()


        ' In VB, Dim X(4) declares upper bound 4, which gives five slots (indices 0 through 4).
        ' The FPS_COL_CUSTOMERINVOICE_ORDER_* values index into this array, so each must stay
        ' below 5.
        Dim FPS_ORDERS_Colonnes(4) As SpreadColumn
        FPS_ORDERS_Colonnes(FPS_COL_CUSTOMERINVOICE_ORDER_IDORDER).HeaderText = "IDORDER"
        FPS_ORDERS_Colonnes(FPS_COL_CUSTOMERINVOICE_ORDER_IDORDER).Width = FPS_COLWIDTH_ID
        FPS_ORDERS_Colonnes(FPS_COL_CUSTOMERINVOICE_ORDER_IDORDER).Visible = False
        ' Hidden numeric columns carry row identifiers alongside the visible data. Their headers
        ' are plain literals rather than resource strings because the user never sees them.
        FPS_ORDERS_Colonnes(FPS_COL_CUSTOMERINVOICE_ORDER_IDORDER).CellType = New FarPoint.Win.Spread.CellType.NumberCellType

        FPS_ORDERS_Colonnes(FPS_COL_CUSTOMERINVOICE_ORDER_NUMBER).HeaderText = ressource.GetString("Header_Number")
        FPS_ORDERS_Colonnes(FPS_COL_CUSTOMERINVOICE_ORDER_NUMBER).Width = FPS_COLWIDTH_NUMDOC
        FPS_ORDERS_Colonnes(FPS_COL_CUSTOMERINVOICE_ORDER_NUMBER).Visible = FPS_COL_CUSTOMERINVOICE_ORDER_NUMBER_VISIBLE
        FPS_ORDERS_Colonnes(FPS_COL_CUSTOMERINVOICE_ORDER_NUMBER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        FPS_ORDERS_Colonnes(FPS_COL_CUSTOMERINVOICE_ORDER_NUMBER).Locked = True

        FPS_ORDERS_Colonnes(FPS_COL_CUSTOMERINVOICE_ORDER_CLIENTPO).HeaderText = ressource.GetString("Header_ClientPO")
        FPS_ORDERS_Colonnes(FPS_COL_CUSTOMERINVOICE_ORDER_CLIENTPO).Width = FPS_COLWIDTH_NUMDOC
        ' The client PO column reads the order-number visibility value, not a flag of its own, so
        ' the two columns show or hide together.
        FPS_ORDERS_Colonnes(FPS_COL_CUSTOMERINVOICE_ORDER_CLIENTPO).Visible = FPS_COL_CUSTOMERINVOICE_ORDER_NUMBER_VISIBLE
        FPS_ORDERS_Colonnes(FPS_COL_CUSTOMERINVOICE_ORDER_CLIENTPO).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        FPS_ORDERS_Colonnes(FPS_COL_CUSTOMERINVOICE_ORDER_CLIENTPO).Locked = True

        ' Slots 3 and 4 are addressed by literal index rather than named constants. Renumbering
        ' the order constants must keep those two positions free for these hidden numeric columns.
        FPS_ORDERS_Colonnes(3).HeaderText = "IDORDERRRQ"
        FPS_ORDERS_Colonnes(3).Width = FPS_COLWIDTH_ID
        FPS_ORDERS_Colonnes(3).Visible = False
        FPS_ORDERS_Colonnes(3).CellType = New FarPoint.Win.Spread.CellType.NumberCellType

        FPS_ORDERS_Colonnes(4).HeaderText = "IDORDEREXC"
        FPS_ORDERS_Colonnes(4).Width = FPS_COLWIDTH_ID
        FPS_ORDERS_Colonnes(4).Visible = False
        FPS_ORDERS_Colonnes(4).CellType = New FarPoint.Win.Spread.CellType.NumberCellType

        ' Orders use ExtendedSelect, FarPoint's mode that lets the user select several rows with
        ' Shift or Ctrl.
        InitSpread(FPS_ORDERS_Sheet1, FPS_ORDERS_Colonnes, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18)

        MiseEnFormeSpreadInvoice()

        ' Upper bound 11 gives twelve slots, indexed by the FPS_COL_CUSTOMERINVOICE_PAYMENT_*
        ' values.
        Dim FPS_PAYMENT_Colonnes(11) As SpreadColumn

        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_INDEX).HeaderText = "INDEX"
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_INDEX).Width = FPS_COLWIDTH_ID
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_INDEX).Visible = False
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType

        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_IDPAYMENT).HeaderText = "IDPAYMENT"
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_IDPAYMENT).Width = FPS_COLWIDTH_ID
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_IDPAYMENT).Visible = False
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_IDPAYMENT).CellType = New FarPoint.Win.Spread.CellType.NumberCellType

        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_DATE).HeaderText = ressource.GetString("Header_Date")
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_DATE).Width = FPS_COLWIDTH_DATE
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_DATE).Visible = FPS_COL_CUSTOMERINVOICE_PAYMENT_DATE_VISIBLE
        ' DateTimeCell is a cell type object shared from elsewhere in the class, not created here,
        ' so its format settings come from outside this routine.
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_DATE).CellType = DateTimeCell
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_DATE).Locked = False

        ' Amount, mode, reference, bank, account, rate, note and date are left unlocked, so the
        ' user can enter and edit payment details directly in the grid.
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_VALUE).HeaderText = ressource.GetString("Header_Amount")
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_VALUE).Width = FPS_COLWIDTH_PRICE
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_VALUE).Visible = FPS_COL_CUSTOMERINVOICE_PAYMENT_VALUE_VISIBLE
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_VALUE).CellType = PriceCell
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_VALUE).Locked = False

        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        ' The currency column reads the amount's visibility value, so amount and currency appear
        ' or disappear as a pair.
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_CURRENCY).Visible = FPS_COL_CUSTOMERINVOICE_PAYMENT_VALUE_VISIBLE
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_CURRENCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ' Currency is locked in the payment grid, while the cost grid below gives currency an
        ' editable combo.
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_CURRENCY).Locked = True

        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_MODE).HeaderText = ressource.GetString("Header_ModePayment")
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_MODE).Width = FPS_COLWIDTH_MODEPAYMENT
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_MODE).Visible = FPS_COL_CUSTOMERINVOICE_PAYMENT_MODE_VISIBLE
        ' ComboSpreadPaymentMode is a combo cell type built elsewhere in the class; its item list
        ' decides which payment modes the user can pick.
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_MODE).CellType = ComboSpreadPaymentMode
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_MODE).Locked = False

        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_REFERENCE).HeaderText = ressource.GetString("Header_PaymentRemittanceAdvice")
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_REFERENCE).Width = FPS_COLWIDTH_REFERENCE
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_REFERENCE).Visible = FPS_COL_CUSTOMERINVOICE_PAYMENT_REFERENCE_VISIBLE
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_REFERENCE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_REFERENCE).Locked = False

        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_BANK).HeaderText = ressource.GetString("Header_Bank")
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_BANK).Width = FPS_COLWIDTH_BANK
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_BANK).Visible = FPS_COL_CUSTOMERINVOICE_PAYMENT_BANK_VISIBLE
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_BANK).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_BANK).Locked = False

        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_ACCOUNT).HeaderText = ressource.GetString("Header_Account")
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_ACCOUNT).Width = FPS_COLWIDTH_ACCOUNT
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_ACCOUNT).Visible = FPS_COL_CUSTOMERINVOICE_PAYMENT_ACCOUNT_VISIBLE
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_ACCOUNT).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_ACCOUNT).Locked = False

        Dim NumberCell_Rate As New FarPoint.Win.Spread.CellType.NumberCellType
        ' Six decimal places let the rate column hold precise exchange-style values. For example,
        ' a rate of 1.1 displays as 1.100000.
        NumberCell_Rate.DecimalPlaces = 6
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_RATE).HeaderText = ressource.GetString("Header_Rate")
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_RATE).Width = FPS_COLWIDTH_PRICE
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_RATE).Visible = FPS_COL_CUSTOMERINVOICE_PAYMENT_RATE_VISIBLE
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_RATE).CellType = NumberCell_Rate
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_RATE).Locked = False

        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_NOTE).HeaderText = ressource.GetString("Header_Note")
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_NOTE).Width = FPS_COLWIDTH_COMMENT
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_NOTE).Visible = FPS_COL_CUSTOMERINVOICE_PAYMENT_NOTE_VISIBLE
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_NOTE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        FPS_PAYMENT_Colonnes(FPS_COL_CUSTOMERINVOICE_PAYMENT_NOTE).Locked = False

        InitSpread(FPS_PAYMENT_Sheet1, FPS_PAYMENT_Colonnes, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18)

        ' With EditModeReplace on, typing into a cell replaces its existing content instead of
        ' appending to it. This suits quick re-entry of amounts.
        FPS_PAYMENT.EditModeReplace = True
        ' The header cell at the amount column is widened to span two columns starting there, so
        ' one header label sits over the amount and the column to its right.
        FPS_PAYMENT_Sheet1.ColumnHeader.Cells(0, FPS_COL_CUSTOMERINVOICE_PAYMENT_VALUE).ColumnSpan = 2

        MiseEnFormeSpreadInvoice()

        ' Upper bound 5 gives six slots, indexed by the FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_*
        ' values.
        Dim FPS_COSTS_Colonnes(5) As SpreadColumn


        FPS_COSTS_Colonnes(FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_INDEX).HeaderText = "INDEX"
        FPS_COSTS_Colonnes(FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_INDEX).Width = FPS_COLWIDTH_ID
        FPS_COSTS_Colonnes(FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_INDEX).Visible = False
        FPS_COSTS_Colonnes(FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        FPS_COSTS_Colonnes(FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_INDEX).Champs = ""

        FPS_COSTS_Colonnes(FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_IDCOST).HeaderText = "IDFRAIS"
        FPS_COSTS_Colonnes(FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_IDCOST).Width = FPS_COLWIDTH_ID
        FPS_COSTS_Colonnes(FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_IDCOST).Visible = False
        FPS_COSTS_Colonnes(FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_IDCOST).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        ' The cost identifier and the cost name are locked, so the user edits only the amount and
        ' currency of each cost row.
        FPS_COSTS_Colonnes(FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_IDCOST).Locked = True

        FPS_COSTS_Colonnes(FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_COST).HeaderText = ressource.GetString("Header_Cost")
        FPS_COSTS_Colonnes(FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_COST).Width = FPS_COLWIDTH_COST
        FPS_COSTS_Colonnes(FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_COST).Visible = FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_COST_VISIBLE
        FPS_COSTS_Colonnes(FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_COST).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        FPS_COSTS_Colonnes(FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_COST).Locked = True

        FPS_COSTS_Colonnes(FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_VALUE).HeaderText = ressource.GetString("Header_Amount")
        FPS_COSTS_Colonnes(FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_VALUE).Width = FPS_COLWIDTH_PRICE
        FPS_COSTS_Colonnes(FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_VALUE).Visible = FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_VALUE_VISIBLE
        ' PriceCell is the same shared cell type used for the payment amount, so both grids
        ' present amounts the same way.
        FPS_COSTS_Colonnes(FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_VALUE).CellType = PriceCell
        FPS_COSTS_Colonnes(FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_VALUE).Locked = False

        FPS_COSTS_Colonnes(FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        FPS_COSTS_Colonnes(FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        FPS_COSTS_Colonnes(FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_CURRENCY).Visible = FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_VALUE_VISIBLE
        ' ComboSpreadCurrency makes currency a dropdown here. In the payment grid, currency is a
        ' locked text column instead.
        FPS_COSTS_Colonnes(FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_CURRENCY).CellType = ComboSpreadCurrency
        FPS_COSTS_Colonnes(FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_CURRENCY).Locked = False

        FPS_COSTS.EditModeReplace = True
        ' As in the payment grid, the amount header spans two columns. Here it is set before
        ' InitSpread runs, whereas for payments it is set after.
        FPS_COSTS_Sheet1.ColumnHeader.Cells(0, FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_VALUE).ColumnSpan = 2

        ' Unlike the order and payment calls, this one receives the FPS_COSTS control itself
        ' rather than its sheet, plus a trailing True argument.
        InitSpread(FPS_COSTS, FPS_COSTS_Colonnes, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18, True)
    End Sub

#End Region


End Class
