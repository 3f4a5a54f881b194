' Lays out the invoice line grid of the customer invoice form and sets up a few of the form's
' header controls. MiseEnFormeSpreadInvoice fills one SpreadColumn description per grid column,
' changing headers, locking and visibility according to m_flagCN. It collects column groups in
' listFusion, passes everything to InitSpreadDevisEtCommande, and then widens header cells so each
' quantity, price, cost or certification header also covers its unit, currency or button
' companion. InitChampsObligatoires tints the compulsory fields, and InitFormatDateHeure_DTP_Date
' gives three date pickers the format string of the grid's shared DateTimeCell. The layout reads
' m_flagCN, ressource and the shared cell types at call time, so changing them afterwards does not
' alter an already formatted grid.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class frm_customerInvoice
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Formattage spread"

    ''' <summary>
    ''' Mise en forme du spread factures
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MiseEnFormeSpreadInvoice()
        ' Thirty slots, indices 0 to 29, one for each of the thirty SAVE_FPS_COL_INVOICE_*
        ' constants configured below. Each constant must stay below 30, and adding a column means
        ' raising this bound. The descriptions are only built here and take effect when the array
        ' is handed to InitSpreadDevisEtCommande.
        Dim SpreadCol(29) As SpreadColumn                                                                                                      ' Tableau contenant les propriétés des colonnes
        Dim CellTypeButton As ButtonCellType        ' CellType

        ' Propriétés des colonnes
        SpreadCol(SAVE_FPS_COL_INVOICE_INDEX).HeaderText = "INDEX"
        ' INDEX, IDLIGNE and IDPN are hidden numeric columns that carry row identifiers alongside
        ' the visible data. Their headers are fixed strings rather than resource texts, since they
        ' are never shown.
        SpreadCol(SAVE_FPS_COL_INVOICE_INDEX).Width = Constantes.FPS_COLWIDTH_ID
        SpreadCol(SAVE_FPS_COL_INVOICE_INDEX).Visible = False
        SpreadCol(SAVE_FPS_COL_INVOICE_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        SpreadCol(SAVE_FPS_COL_INVOICE_INDEX).HAlign = CellHorizontalAlignment.Left

        SpreadCol(SAVE_FPS_COL_INVOICE_IDLIGNE).HeaderText = "IDLIGNE"
        SpreadCol(SAVE_FPS_COL_INVOICE_IDLIGNE).Width = Constantes.FPS_COLWIDTH_ID
        SpreadCol(SAVE_FPS_COL_INVOICE_IDLIGNE).Visible = False
        SpreadCol(SAVE_FPS_COL_INVOICE_IDLIGNE).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        SpreadCol(SAVE_FPS_COL_INVOICE_IDLIGNE).HAlign = CellHorizontalAlignment.Left

        SpreadCol(SAVE_FPS_COL_INVOICE_IDPN).HeaderText = "IDPN"
        SpreadCol(SAVE_FPS_COL_INVOICE_IDPN).Width = Constantes.FPS_COLWIDTH_ID
        SpreadCol(SAVE_FPS_COL_INVOICE_IDPN).Visible = False
        SpreadCol(SAVE_FPS_COL_INVOICE_IDPN).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        SpreadCol(SAVE_FPS_COL_INVOICE_IDPN).HAlign = CellHorizontalAlignment.Left

        SpreadCol(SAVE_FPS_COL_INVOICE_SELECTION).HeaderText = ""
        SpreadCol(SAVE_FPS_COL_INVOICE_SELECTION).Width = Constantes.FPS_COLWIDTH_SELECTION
        ' The checkbox selection column is shown only when m_flagCN is set. In normal invoice mode
        ' it still exists but stays hidden, so every later column index is the same in both modes.
        SpreadCol(SAVE_FPS_COL_INVOICE_SELECTION).Visible = m_flagCN
        SpreadCol(SAVE_FPS_COL_INVOICE_SELECTION).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        SpreadCol(SAVE_FPS_COL_INVOICE_SELECTION).HAlign = CellHorizontalAlignment.Left

        SpreadCol(SAVE_FPS_COL_INVOICE_PN).HeaderText = ressource.GetString("Header_PartNumber")
        SpreadCol(SAVE_FPS_COL_INVOICE_PN).Width = Constantes.FPS_COLWIDTH_PN
        ' The part number column is read-only, and its visibility comes from a constant rather
        ' than from the mode.
        SpreadCol(SAVE_FPS_COL_INVOICE_PN).Visible = Constantes.FPS_COL_CUSTOMERINVOICE_PN_VISIBLE
        SpreadCol(SAVE_FPS_COL_INVOICE_PN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        SpreadCol(SAVE_FPS_COL_INVOICE_PN).HAlign = CellHorizontalAlignment.Left
        SpreadCol(SAVE_FPS_COL_INVOICE_PN).Locked = True

        SpreadCol(SAVE_FPS_COL_INVOICE_DESCRIPTION).HeaderText = ressource.GetString("Header_Description")
        SpreadCol(SAVE_FPS_COL_INVOICE_DESCRIPTION).Width = Constantes.FPS_COLWIDTH_DESCRIPTION
        ' The description column is always hidden as a separate column.
        ' FPS_COL_CUSTOMERINVOICE_DESCRIPTION_VISIBLE is not used for it here; that constant only
        ' decides whether the {PN, 2} entry is added to listFusion further down.
        SpreadCol(SAVE_FPS_COL_INVOICE_DESCRIPTION).Visible = False
        SpreadCol(SAVE_FPS_COL_INVOICE_DESCRIPTION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        SpreadCol(SAVE_FPS_COL_INVOICE_DESCRIPTION).HAlign = CellHorizontalAlignment.Left
        SpreadCol(SAVE_FPS_COL_INVOICE_DESCRIPTION).Locked = True

        ' Each entry of listFusion is a two-element array {first column index, column count}, read
        ' by InitSpreadDevisEtCommande. It is created only after all columns are described.
        Dim listFusion As ArrayList
        ' In credit-note mode the three quantity headers switch to the CreditNote_* resource keys:
        ' quantity in the invoice, quantity to invoice and credited quantity. The columns
        ' themselves and their indices do not change.
        If Not m_flagCN Then
            SpreadCol(SAVE_FPS_COL_INVOICE_INVOICEDQTY).HeaderText = ressource.GetString("Header_TotalInvoicedQty")
        Else
            SpreadCol(SAVE_FPS_COL_INVOICE_INVOICEDQTY).HeaderText = ressource.GetString("CreditNote_QtyInInvoice")
        End If
        SpreadCol(SAVE_FPS_COL_INVOICE_INVOICEDQTY).Width = Constantes.FPS_COLWIDTH_QTY
        SpreadCol(SAVE_FPS_COL_INVOICE_INVOICEDQTY).Visible = Constantes.FPS_COL_CUSTOMERINVOICE_INVOICEDQTY_VISIBLE
        SpreadCol(SAVE_FPS_COL_INVOICE_INVOICEDQTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        SpreadCol(SAVE_FPS_COL_INVOICE_INVOICEDQTY).HAlign = CellHorizontalAlignment.Right
        SpreadCol(SAVE_FPS_COL_INVOICE_INVOICEDQTY).Locked = True

        ' Unit companion of the invoiced quantity. Its header is empty because the quantity header
        ' is spanned over it later, and it reuses the quantity's visibility constant so both show
        ' or hide together. No cell type is assigned here, unlike the value columns.
        SpreadCol(SAVE_FPS_COL_INVOICE_INVOICEDQTY_UOM).HeaderText = ""
        SpreadCol(SAVE_FPS_COL_INVOICE_INVOICEDQTY_UOM).Width = Constantes.FPS_COLWIDTH_UOM
        SpreadCol(SAVE_FPS_COL_INVOICE_INVOICEDQTY_UOM).Visible = Constantes.FPS_COL_CUSTOMERINVOICE_INVOICEDQTY_VISIBLE
        SpreadCol(SAVE_FPS_COL_INVOICE_INVOICEDQTY_UOM).HAlign = CellHorizontalAlignment.Left
        SpreadCol(SAVE_FPS_COL_INVOICE_INVOICEDQTY_UOM).Locked = False

        ' Remaining quantity is read-only for an invoice but editable in credit-note mode, where
        ' its header reads as the quantity to invoice.
        If Not m_flagCN Then
            SpreadCol(SAVE_FPS_COL_INVOICE_REMAININGQTY).HeaderText = ressource.GetString("Header_RemainingQty")
            SpreadCol(SAVE_FPS_COL_INVOICE_REMAININGQTY).Locked = True
        Else
            SpreadCol(SAVE_FPS_COL_INVOICE_REMAININGQTY).HeaderText = ressource.GetString("CreditNote_QtyToInvoice")
            SpreadCol(SAVE_FPS_COL_INVOICE_REMAININGQTY).Locked = False
        End If

        SpreadCol(SAVE_FPS_COL_INVOICE_REMAININGQTY).Width = Constantes.FPS_COLWIDTH_QTY
        SpreadCol(SAVE_FPS_COL_INVOICE_REMAININGQTY).Visible = Constantes.FPS_COL_CUSTOMERINVOICE_REMAININGQTY_VISIBLE
        SpreadCol(SAVE_FPS_COL_INVOICE_REMAININGQTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        SpreadCol(SAVE_FPS_COL_INVOICE_REMAININGQTY).HAlign = CellHorizontalAlignment.Right


        SpreadCol(SAVE_FPS_COL_INVOICE_REMAININGQTY_UOM).HeaderText = ""
        SpreadCol(SAVE_FPS_COL_INVOICE_REMAININGQTY_UOM).Width = Constantes.FPS_COLWIDTH_UOM
        SpreadCol(SAVE_FPS_COL_INVOICE_REMAININGQTY_UOM).Visible = Constantes.FPS_COL_CUSTOMERINVOICE_REMAININGQTY_VISIBLE
        SpreadCol(SAVE_FPS_COL_INVOICE_REMAININGQTY_UOM).HAlign = CellHorizontalAlignment.Left
        SpreadCol(SAVE_FPS_COL_INVOICE_REMAININGQTY_UOM).Locked = False

        If Not m_flagCN Then
            SpreadCol(SAVE_FPS_COL_INVOICE_QTY).HeaderText = ressource.GetString("Header_InvoicedQty")
        Else
            SpreadCol(SAVE_FPS_COL_INVOICE_QTY).HeaderText = ressource.GetString("CreditNote_CreditQty")
        End If
        ' The quantity column stays editable in both modes; only its header text depends on
        ' m_flagCN.
        SpreadCol(SAVE_FPS_COL_INVOICE_QTY).Width = Constantes.FPS_COLWIDTH_QTY
        SpreadCol(SAVE_FPS_COL_INVOICE_QTY).Visible = Constantes.FPS_COL_CUSTOMERINVOICE_QTY_VISIBLE
        SpreadCol(SAVE_FPS_COL_INVOICE_QTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        SpreadCol(SAVE_FPS_COL_INVOICE_QTY).HAlign = CellHorizontalAlignment.Right
        SpreadCol(SAVE_FPS_COL_INVOICE_QTY).Locked = False


        SpreadCol(SAVE_FPS_COL_INVOICE_UOM).HeaderText = ""
        SpreadCol(SAVE_FPS_COL_INVOICE_UOM).Width = Constantes.FPS_COLWIDTH_UOM
        SpreadCol(SAVE_FPS_COL_INVOICE_UOM).Visible = Constantes.FPS_COL_CUSTOMERINVOICE_QTY_VISIBLE
        SpreadCol(SAVE_FPS_COL_INVOICE_UOM).HAlign = CellHorizontalAlignment.Left

        ' The unit of this quantity follows the opposite rule from the remaining quantity:
        ' editable for an invoice, locked in credit-note mode, so a credit line keeps the unit it
        ' came with.
        If Not m_flagCN Then
            SpreadCol(SAVE_FPS_COL_INVOICE_UOM).Locked = False
        Else
            SpreadCol(SAVE_FPS_COL_INVOICE_UOM).Locked = True
        End If

        SpreadCol(SAVE_FPS_COL_INVOICE_COND).HeaderText = ressource.GetString("Header_Cond")
        SpreadCol(SAVE_FPS_COL_INVOICE_COND).Width = Constantes.FPS_COLWIDTH_CD
        SpreadCol(SAVE_FPS_COL_INVOICE_COND).Visible = Constantes.FPS_COL_CUSTOMERINVOICE_COND_VISIBLE
        SpreadCol(SAVE_FPS_COL_INVOICE_COND).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        SpreadCol(SAVE_FPS_COL_INVOICE_COND).HAlign = CellHorizontalAlignment.Left
        SpreadCol(SAVE_FPS_COL_INVOICE_COND).Locked = True

        ' The serial number column is the anchor of the five-column group added to listFusion when
        ' BN or any of the three date columns is enabled by its constant.
        SpreadCol(SAVE_FPS_COL_INVOICE_SN).HeaderText = ressource.GetString("Header_SN")
        SpreadCol(SAVE_FPS_COL_INVOICE_SN).Width = Constantes.FPS_COLWIDTH_SN
        SpreadCol(SAVE_FPS_COL_INVOICE_SN).Visible = Constantes.FPS_COL_CUSTOMERINVOICE_SN_VISIBLE
        SpreadCol(SAVE_FPS_COL_INVOICE_SN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        SpreadCol(SAVE_FPS_COL_INVOICE_SN).HAlign = CellHorizontalAlignment.Left
        SpreadCol(SAVE_FPS_COL_INVOICE_SN).Locked = True

        SpreadCol(SAVE_FPS_COL_INVOICE_BN).HeaderText = ressource.GetString("Header_BN")
        SpreadCol(SAVE_FPS_COL_INVOICE_BN).Width = Constantes.FPS_COLWIDTH_BN
        ' BN and the three date columns below are always hidden individually, even when their
        ' *_VISIBLE constants are true. Those constants only trigger the {SN, 5} entry in
        ' listFusion.
        SpreadCol(SAVE_FPS_COL_INVOICE_BN).Visible = False
        SpreadCol(SAVE_FPS_COL_INVOICE_BN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        SpreadCol(SAVE_FPS_COL_INVOICE_BN).HAlign = CellHorizontalAlignment.Left
        SpreadCol(SAVE_FPS_COL_INVOICE_BN).Locked = True

        SpreadCol(SAVE_FPS_COL_INVOICE_MANUFDATE).HeaderText = ressource.GetString("Header_ManufDate")
        SpreadCol(SAVE_FPS_COL_INVOICE_MANUFDATE).Width = Constantes.FPS_COLWIDTH_DATE
        SpreadCol(SAVE_FPS_COL_INVOICE_MANUFDATE).Visible = False
        ' The date columns share the form's DateTimeCell instance. InitFormatDateHeure_DTP_Date
        ' copies its UserDefinedFormat to the date pickers, so the grid and the pickers use one
        ' format string.
        SpreadCol(SAVE_FPS_COL_INVOICE_MANUFDATE).CellType = DateTimeCell
        SpreadCol(SAVE_FPS_COL_INVOICE_MANUFDATE).HAlign = CellHorizontalAlignment.Left
        SpreadCol(SAVE_FPS_COL_INVOICE_MANUFDATE).Locked = True

        SpreadCol(SAVE_FPS_COL_INVOICE_CUREDATE).HeaderText = ressource.GetString("Header_CureDate")
        SpreadCol(SAVE_FPS_COL_INVOICE_CUREDATE).Width = Constantes.FPS_COLWIDTH_DATE
        SpreadCol(SAVE_FPS_COL_INVOICE_CUREDATE).Visible = False
        SpreadCol(SAVE_FPS_COL_INVOICE_CUREDATE).CellType = DateTimeCell
        SpreadCol(SAVE_FPS_COL_INVOICE_CUREDATE).HAlign = CellHorizontalAlignment.Left
        SpreadCol(SAVE_FPS_COL_INVOICE_CUREDATE).Locked = True

        SpreadCol(SAVE_FPS_COL_INVOICE_EXPDATE).HeaderText = ressource.GetString("Header_ExpDate")
        SpreadCol(SAVE_FPS_COL_INVOICE_EXPDATE).Width = Constantes.FPS_COLWIDTH_DATE
        SpreadCol(SAVE_FPS_COL_INVOICE_EXPDATE).Visible = False
        SpreadCol(SAVE_FPS_COL_INVOICE_EXPDATE).CellType = DateTimeCell
        SpreadCol(SAVE_FPS_COL_INVOICE_EXPDATE).HAlign = CellHorizontalAlignment.Left
        SpreadCol(SAVE_FPS_COL_INVOICE_EXPDATE).Locked = True

        SpreadCol(SAVE_FPS_COL_INVOICE_UNITPRICE).HeaderText = ressource.GetString("Header_UnitPrice")
        SpreadCol(SAVE_FPS_COL_INVOICE_UNITPRICE).Width = Constantes.FPS_COLWIDTH_PRICE
        SpreadCol(SAVE_FPS_COL_INVOICE_UNITPRICE).Visible = Constantes.FPS_COL_CUSTOMERINVOICE_UNITPRICE_VISIBLE
        ' The unit price is editable and uses the shared PriceCell, the same cell type used by the
        ' total price and costs columns.
        SpreadCol(SAVE_FPS_COL_INVOICE_UNITPRICE).CellType = PriceCell
        SpreadCol(SAVE_FPS_COL_INVOICE_UNITPRICE).HAlign = CellHorizontalAlignment.Right
        SpreadCol(SAVE_FPS_COL_INVOICE_UNITPRICE).Locked = False

        SpreadCol(SAVE_FPS_COL_INVOICE_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        SpreadCol(SAVE_FPS_COL_INVOICE_CURRENCY).Width = Constantes.FPS_COLWIDTH_CURRENCY
        SpreadCol(SAVE_FPS_COL_INVOICE_CURRENCY).Visible = Constantes.FPS_COL_CUSTOMERINVOICE_UNITPRICE_VISIBLE
        ' The currency beside the unit price is an editable combo that shares the unit price's
        ' visibility constant. Its own header text ends up under the unit price header, which
        ' spans two columns.
        SpreadCol(SAVE_FPS_COL_INVOICE_CURRENCY).CellType = ComboSpreadCurrency
        SpreadCol(SAVE_FPS_COL_INVOICE_CURRENCY).HAlign = CellHorizontalAlignment.Left
        SpreadCol(SAVE_FPS_COL_INVOICE_CURRENCY).Locked = False

        SpreadCol(SAVE_FPS_COL_INVOICE_DISCOUNT).HeaderText = ressource.GetString("Header_Discount")
        SpreadCol(SAVE_FPS_COL_INVOICE_DISCOUNT).Width = Constantes.FPS_COLWIDTH_PERCENT
        ' The discount is hidden in credit-note mode whatever its constant says. It stays unlocked
        ' in both modes, so it can still be edited where it is shown.
        If Not m_flagCN Then
            SpreadCol(SAVE_FPS_COL_INVOICE_DISCOUNT).Visible = Constantes.FPS_COL_CUSTOMERINVOICE_DISCOUNT_VISIBLE
        Else
            SpreadCol(SAVE_FPS_COL_INVOICE_DISCOUNT).Visible = False
        End If
        SpreadCol(SAVE_FPS_COL_INVOICE_DISCOUNT).CellType = New FarPoint.Win.Spread.CellType.PercentCellType
        SpreadCol(SAVE_FPS_COL_INVOICE_DISCOUNT).HAlign = CellHorizontalAlignment.Right
        SpreadCol(SAVE_FPS_COL_INVOICE_DISCOUNT).Locked = False

        SpreadCol(SAVE_FPS_COL_INVOICE_TOTALPRICE).HeaderText = ressource.GetString("Header_TotalPrice")
        SpreadCol(SAVE_FPS_COL_INVOICE_TOTALPRICE).Width = Constantes.FPS_COLWIDTH_PRICE
        SpreadCol(SAVE_FPS_COL_INVOICE_TOTALPRICE).Visible = Constantes.FPS_COL_CUSTOMERINVOICE_TOTALPRICE_VISIBLE
        SpreadCol(SAVE_FPS_COL_INVOICE_TOTALPRICE).CellType = PriceCell
        SpreadCol(SAVE_FPS_COL_INVOICE_TOTALPRICE).HAlign = CellHorizontalAlignment.Right
        ' The total price is read-only in both modes.
        SpreadCol(SAVE_FPS_COL_INVOICE_TOTALPRICE).Locked = True

        SpreadCol(SAVE_FPS_COL_INVOICE_TOTALPRICE_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        SpreadCol(SAVE_FPS_COL_INVOICE_TOTALPRICE_CURRENCY).Width = Constantes.FPS_COLWIDTH_CURRENCY
        SpreadCol(SAVE_FPS_COL_INVOICE_TOTALPRICE_CURRENCY).Visible = Constantes.FPS_COL_CUSTOMERINVOICE_TOTALPRICE_VISIBLE
        ' The total's currency is plain locked text, unlike the editable combo next to the unit
        ' price.
        SpreadCol(SAVE_FPS_COL_INVOICE_TOTALPRICE_CURRENCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        SpreadCol(SAVE_FPS_COL_INVOICE_TOTALPRICE_CURRENCY).HAlign = CellHorizontalAlignment.Left
        SpreadCol(SAVE_FPS_COL_INVOICE_TOTALPRICE_CURRENCY).Locked = True

        SpreadCol(SAVE_FPS_COL_INVOICE_COSTS).HeaderText = ressource.GetString("Header_Costs")
        SpreadCol(SAVE_FPS_COL_INVOICE_COSTS).Width = Constantes.FPS_COLWIDTH_PRICE
        SpreadCol(SAVE_FPS_COL_INVOICE_COSTS).Visible = Constantes.FPS_COL_CUSTOMERINVOICE_COSTS_VISIBLE
        SpreadCol(SAVE_FPS_COL_INVOICE_COSTS).CellType = PriceCell
        SpreadCol(SAVE_FPS_COL_INVOICE_COSTS).HAlign = CellHorizontalAlignment.Right
        ' The cost value and its currency are locked. In this three-column group only the "..."
        ' button column is left unlocked.
        SpreadCol(SAVE_FPS_COL_INVOICE_COSTS).Locked = True

        SpreadCol(SAVE_FPS_COL_INVOICE_COSTS_CURRENCY).HeaderText = ""
        SpreadCol(SAVE_FPS_COL_INVOICE_COSTS_CURRENCY).Width = Constantes.FPS_COLWIDTH_CURRENCY
        SpreadCol(SAVE_FPS_COL_INVOICE_COSTS_CURRENCY).Visible = Constantes.FPS_COL_CUSTOMERINVOICE_COSTS_VISIBLE
        SpreadCol(SAVE_FPS_COL_INVOICE_COSTS_CURRENCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        SpreadCol(SAVE_FPS_COL_INVOICE_COSTS_CURRENCY).HAlign = CellHorizontalAlignment.Left
        SpreadCol(SAVE_FPS_COL_INVOICE_COSTS_CURRENCY).Locked = True

        ' A single ButtonCellType instance labelled "..." is shared by the costs and certification
        ' button columns, so changing its text affects both.
        CellTypeButton = New ButtonCellType
        CellTypeButton.Text = "..."

        SpreadCol(SAVE_FPS_COL_INVOICE_COSTS_BUTTON).HeaderText = ""
        SpreadCol(SAVE_FPS_COL_INVOICE_COSTS_BUTTON).Width = Constantes.FPS_COLWIDTH_BUTTON
        SpreadCol(SAVE_FPS_COL_INVOICE_COSTS_BUTTON).Visible = Constantes.FPS_COL_CUSTOMERINVOICE_COSTS_VISIBLE
        SpreadCol(SAVE_FPS_COL_INVOICE_COSTS_BUTTON).CellType = CellTypeButton
        SpreadCol(SAVE_FPS_COL_INVOICE_COSTS_BUTTON).Locked = False

        SpreadCol(SAVE_FPS_COL_INVOICE_CERTIFICATION).HeaderText = ressource.GetString("Header_Certification")
        SpreadCol(SAVE_FPS_COL_INVOICE_CERTIFICATION).Width = Constantes.FPS_COLWIDTH_CERTIFICATION
        SpreadCol(SAVE_FPS_COL_INVOICE_CERTIFICATION).Visible = Constantes.FPS_COL_CUSTOMERINVOICE_CERTIFICATION_VISIBLE
        SpreadCol(SAVE_FPS_COL_INVOICE_CERTIFICATION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        SpreadCol(SAVE_FPS_COL_INVOICE_CERTIFICATION).HAlign = CellHorizontalAlignment.Left
        ' Certification text is locked, and its companion button column below is unlocked,
        ' mirroring the costs group.
        SpreadCol(SAVE_FPS_COL_INVOICE_CERTIFICATION).Locked = True

        SpreadCol(SAVE_FPS_COL_INVOICE_CERTIFICATION_BUTTON).HeaderText = ""
        SpreadCol(SAVE_FPS_COL_INVOICE_CERTIFICATION_BUTTON).Width = Constantes.FPS_COLWIDTH_BUTTON
        SpreadCol(SAVE_FPS_COL_INVOICE_CERTIFICATION_BUTTON).Visible = Constantes.FPS_COL_CUSTOMERINVOICE_CERTIFICATION_VISIBLE
        SpreadCol(SAVE_FPS_COL_INVOICE_CERTIFICATION_BUTTON).CellType = CellTypeButton
        SpreadCol(SAVE_FPS_COL_INVOICE_CERTIFICATION_BUTTON).Locked = False

        SpreadCol(SAVE_FPS_COL_INVOICE_ORDERNUMBER).HeaderText = ressource.GetString("Header_OrderNumber")
        ' The order and delivery number columns set no horizontal alignment, unlike the other text
        ' columns, and are read-only.
        SpreadCol(SAVE_FPS_COL_INVOICE_ORDERNUMBER).Width = Constantes.FPS_COLWIDTH_NUMDOC
        SpreadCol(SAVE_FPS_COL_INVOICE_ORDERNUMBER).Visible = Constantes.FPS_COL_CUSTOMERINVOICE_ORDERNUMBER_VISIBLE
        SpreadCol(SAVE_FPS_COL_INVOICE_ORDERNUMBER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        SpreadCol(SAVE_FPS_COL_INVOICE_ORDERNUMBER).Locked = True

        SpreadCol(SAVE_FPS_COL_INVOICE_DELIVERYNUMBER).HeaderText = ressource.GetString("Header_DeliveryNumber")
        SpreadCol(SAVE_FPS_COL_INVOICE_DELIVERYNUMBER).Width = Constantes.FPS_COLWIDTH_NUMDOC
        SpreadCol(SAVE_FPS_COL_INVOICE_DELIVERYNUMBER).Visible = Constantes.FPS_COL_CUSTOMERINVOICE_DELIVERYNUMBER_VISIBLE
        SpreadCol(SAVE_FPS_COL_INVOICE_DELIVERYNUMBER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        SpreadCol(SAVE_FPS_COL_INVOICE_DELIVERYNUMBER).Locked = True

        listFusion = New ArrayList

        ' La description d'un bien est un effacement du PN (sauf cas où seulement les descriptions sont visibles)
        If Constantes.FPS_COL_CUSTOMERINVOICE_DESCRIPTION_VISIBLE Then
            listFusion.Add({SAVE_FPS_COL_INVOICE_PN, 2}) ' RECOUVREMENT PN DOIT ETRE EN 1ère POSITION SUR LISTE !!!!!
        End If

        ' A count of 5 covers SN followed by BN and the manufacturing, cure and expiry date
        ' columns, in the order they are declared above. This holds only while their indices are
        ' consecutive. Any one of the four visibility constants adds the whole group.
        If Constantes.FPS_COL_CUSTOMERINVOICE_BN_VISIBLE OrElse Constantes.FPS_COL_CUSTOMERINVOICE_MANUFDATE_VISIBLE _
            OrElse Constantes.FPS_COL_CUSTOMERINVOICE_CUREDATE_VISIBLE _
            OrElse Constantes.FPS_COL_CUSTOMERINVOICE_EXPDATE_VISIBLE Then
            listFusion.Add({SAVE_FPS_COL_INVOICE_SN, 5})
        End If

        ' Applies the thirty descriptions and the group list to FPS_INVOICE_Sheet1. The header
        ' spans below address header rows 0 and 1, so they must come after this call, and they
        ' need the sheet to have at least two header rows.
        InitSpreadDevisEtCommande(FPS_INVOICE_Sheet1, SpreadCol, listFusion, 0, OperationMode.ExtendedSelect)

        ' Autres paramètres
        FPS_INVOICE.EditModeReplace = True
        ' EditModeReplace, set just before, makes typing into a cell replace its current content
        ' rather than append to it.
        FPS_INVOICE.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Fixed
        ' Each span is set on both header rows so the two-row header stays aligned. For example,
        ' span 2 at UNITPRICE covers UNITPRICE and the currency combo after it, and span 2 at
        ' TOTALPRICE covers TOTALPRICE_CURRENCY. Each relies on the companion's index being the
        ' next one.
        FPS_INVOICE_Sheet1.ColumnHeader.Cells(0, SAVE_FPS_COL_INVOICE_UNITPRICE).ColumnSpan = 2
        FPS_INVOICE_Sheet1.ColumnHeader.Cells(1, SAVE_FPS_COL_INVOICE_UNITPRICE).ColumnSpan = 2
        FPS_INVOICE_Sheet1.ColumnHeader.Cells(0, SAVE_FPS_COL_INVOICE_TOTALPRICE).ColumnSpan = 2
        FPS_INVOICE_Sheet1.ColumnHeader.Cells(1, SAVE_FPS_COL_INVOICE_TOTALPRICE).ColumnSpan = 2

        ' The quantity spans cover the unit companions whose own headers were left empty:
        ' INVOICEDQTY with INVOICEDQTY_UOM, and REMAININGQTY with REMAININGQTY_UOM.
        FPS_INVOICE_Sheet1.ColumnHeader.Cells(0, SAVE_FPS_COL_INVOICE_INVOICEDQTY).ColumnSpan = 2
        FPS_INVOICE_Sheet1.ColumnHeader.Cells(1, SAVE_FPS_COL_INVOICE_INVOICEDQTY).ColumnSpan = 2
        FPS_INVOICE_Sheet1.ColumnHeader.Cells(0, SAVE_FPS_COL_INVOICE_REMAININGQTY).ColumnSpan = 2
        FPS_INVOICE_Sheet1.ColumnHeader.Cells(1, SAVE_FPS_COL_INVOICE_REMAININGQTY).ColumnSpan = 2

        FPS_INVOICE_Sheet1.ColumnHeader.Cells(0, SAVE_FPS_COL_INVOICE_QTY).ColumnSpan = 2
        ' The QTY span of 2 covers QTY and its UOM column.
        FPS_INVOICE_Sheet1.ColumnHeader.Cells(1, SAVE_FPS_COL_INVOICE_QTY).ColumnSpan = 2

        ' Span 3 for costs covers COSTS, COSTS_CURRENCY and COSTS_BUTTON, and span 2 for
        ' certification covers its button column. Both groups therefore show one header over the
        ' value and its "..." button.
        FPS_INVOICE_Sheet1.ColumnHeader.Cells(0, SAVE_FPS_COL_INVOICE_COSTS).ColumnSpan = 3
        FPS_INVOICE_Sheet1.ColumnHeader.Cells(1, SAVE_FPS_COL_INVOICE_COSTS).ColumnSpan = 3
        FPS_INVOICE_Sheet1.ColumnHeader.Cells(0, SAVE_FPS_COL_INVOICE_CERTIFICATION).ColumnSpan = 2
        FPS_INVOICE_Sheet1.ColumnHeader.Cells(1, SAVE_FPS_COL_INVOICE_CERTIFICATION).ColumnSpan = 2


    End Sub
#End Region

#Region "Initialisation du Form"


    ''' <summary>
    ''' Initialisation des champs obligatoires (card blanche, attention ! seulement si empty ;)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitChampsObligatoires()
        ' The compulsory colour is applied unconditionally; the contents of the three fields are
        ' not checked in this method.
        TBX_NUMBER.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD
        TBX_CUSTOMER.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD
        CBX_CURRENCY.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD

    End Sub

    ''' <summary>
    ''' Initialise les formats date/heure des DTP associés au datagrid
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitFormatDateHeure_DTP_Date()
        ' All three pickers take the grid's date format. CustomFormat only affects how a
        ' DateTimePicker displays when its Format is Custom, and that property is not set here.
        DTP_DATE.CustomFormat = DateTimeCell.UserDefinedFormat
        DTP_DATEOFPAYMENT.CustomFormat = DateTimeCell.UserDefinedFormat
        DTP_STARTINGDATE.CustomFormat = DateTimeCell.UserDefinedFormat
    End Sub
#End Region

End Class
