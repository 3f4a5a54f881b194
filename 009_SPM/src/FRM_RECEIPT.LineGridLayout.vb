' Lays out the receipt line grid on the first sheet of FPS_RECEIPT. It builds a
' CSpreadColumnsDescriptor column by column, groups related columns under shared headers, and
' applies the result with the receipt style. The descriptor is then kept in m_des.
' MiseEnFormeSpreadPackage runs only after the sheet already has this layout.
Imports System.Drawing.Printing
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports SPM.SpreadTools
Imports System.Windows
Imports SPM.Status


Partial Public Class FRM_RECEIPT
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, IDoc

#Region "Déclaration de toutes les variables"


    '***********************************
    ''declaration variables
#Region "COLUMNS Fordonnees"

    ''REQ GROUPE
#Region "PART"
#End Region
#Region "Req"
#End Region
#Region "received"
#End Region
#Region "Costs"
#End Region
#Region "Storage"
#End Region
#Region "Customer"
#End Region
#Region "Vol"
#End Region

#End Region


#End Region

#Region "SPREAD"
#Region "Procedures Spread/Apparence"
    ''' <summary>
    ''' Builds the whole column layout in one pass. Columns are registered first and grouped
    ''' afterwards, so each key passed to addToCurrentGroup must already have been added above.
    ''' </summary>
    Private Sub miseEnFormSpreadNew()
        ' A fresh descriptor is used on every call, so calling this again rebuilds the layout
        ' instead of appending to the previous one.
        Dim desc As New CSpreadColumnsDescriptor
        ' The first four columns are created from a name alone, with no header key, width or
        ' visibility flag. They hold the row's identifiers: index, line id, part id and parent
        ' rank.
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_INDEX, New CSpreadColumn_ID("INDEX")) 'INDEX
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_IDLIGNE, New CSpreadColumn_ID("IDLGNE")) 'IDLGNE
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_IDPN, New CSpreadColumn_ID("IDPN"))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_RANGPARENT, New CSpreadColumn_ID("RANGPARENT"))
#Region "Ligne"
        ' The selection checkbox is shown only when its configured width is non-zero. With
        ' FPS_COLWIDTH_SELECTION = 0 the expression is False and the column is created hidden.
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_SELECTION, New CSpreadColumn_Chk("", Constantes.FPS_COLWIDTH_SELECTION <> 0, "", True))
#End Region
#Region "Part"
        ' Each text column takes a header key, a width, a visibility flag, an empty string and a
        ' final flag. That flag is True for the part, ordered, costs, storage and customer columns
        ' and False for the received-item and flight columns.
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_PN, New CSpreadColumn_Txt("Header_PartNumber", Constantes.FPS_COLWIDTH_PN, Constantes.FPS_COL_RECEIPT_PN_VISIBLE, "", True))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_DESCRIPTION, New CSpreadColumn_Txt("Header_Description", Constantes.FPS_COLWIDTH_DESCRIPTION, Constantes.FPS_COL_RECEIPT_DESCRIPTION_VISIBLE, "", True))
        ' The alternate-type column uses the description's visibility flag, so the two columns are
        ' shown or hidden together.
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_TYPEALTERNATE, New CSpreadColumn_Txt("Header_TypeAlternate", Constantes.FPS_COLWIDTH_TYPEALTERNATE, Constantes.FPS_COL_RECEIPT_DESCRIPTION_VISIBLE, "", True))
#End Region
#Region "Received"
        ' The ordered condition, UOM, quantity, remaining quantity and priority columns come from
        ' the order side. The UOM column uses the ordered-quantity visibility flag, so it follows
        ' that quantity.
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_ORDEREDCOND, New CSpreadColumn_Txt("Header_OrderedCond", Constantes.FPS_COLWIDTH_CD, Constantes.FPS_COL_RECEIPT_ORDEREDCOND_VISIBLE, "", True))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_ORDEREDUOM, New CSpreadColumn_Txt("Header_UOM", Constantes.FPS_COLWIDTH_UOM, Constantes.FPS_COL_RECEIPT_ORDEREDQTY_VISIBLE, "", True))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_ORDEREDQTY, New CSpreadColumn_Int("Header_OrderedQty", Constantes.FPS_COLWIDTH_QTY, Constantes.FPS_COL_RECEIPT_ORDEREDQTY_VISIBLE, "", True))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_REMAININGQTY, New CSpreadColumn_Int("Header_RemainingQty", Constantes.FPS_COLWIDTH_QTY, Constantes.FPS_COL_RECEIPT_REMAININGQTY_VISIBLE, "", True))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_PRIORITY, New CSpreadColumn_Txt("Header_Priority", Constantes.FPS_COLWIDTH_PRIORITY, Constantes.FPS_COL_RECEIPT_PRIORITY_VISIBLE, "", True))
#End Region
#Region "ITEMS"
        ' The received quantity and its unit share one visibility flag. The unit column has an
        ' empty header key.
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_RECEIVEDQTY, New CSpreadColumn_Int("Header_ReceivedQty", Constantes.FPS_COLWIDTH_QTY, Constantes.FPS_COL_RECEIPT_RECEIVEDQTY_VISIBLE, "", False))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_RECEIVEDUOM, New CSpreadColumn_Int("", Constantes.FPS_COLWIDTH_UOM, Constantes.FPS_COL_RECEIPT_RECEIVEDQTY_VISIBLE, "", False))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_RECEIVEDCOND, New CSpreadColumn_Int("Header_ReceivedCond", Constantes.FPS_COLWIDTH_CDCOMBO, Constantes.FPS_COL_RECEIPT_RECEIVEDCOND_VISIBLE, "", False))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_SN, New CSpreadColumn_Txt("Header_SN", Constantes.FPS_COLWIDTH_SN, Constantes.FPS_COL_RECEIPT_SN_VISIBLE, "", False))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_BN, New CSpreadColumn_Txt("Header_BN", Constantes.FPS_COLWIDTH_SN, Constantes.FPS_COL_RECEIPT_BN_VISIBLE, "", False))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_IN, New CSpreadColumn_Txt("Header_IN", Constantes.FPS_COLWIDTH_SN, Constantes.FPS_COL_RECEIPT_IN_VISIBLE, "", False))
        ' Each date column is followed by its own button column. Date columns get no width
        ' argument, and the buttons get only a visibility flag.
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_MANUFDATE, New CSpreadColumn_Date("Header_ManufDate", True, ""))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_MANUFDATE_BUTTON, New CSpreadColumn_Btn(True))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_CUREDATE, New CSpreadColumn_Date("Header_CureDate", True, ""))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_CUREDATE_BUTTON, New CSpreadColumn_Btn(True))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_EXPDATE, New CSpreadColumn_Date("Header_ExpDate", True, ""))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_EXPDATE_BUTTON, New CSpreadColumn_Btn(True))
#Region "VOL"
        ' Unlike the other sections, the flight columns use a fixed width of 100 and are always
        ' passed True for visibility instead of a Constantes flag.
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_AMDT, New CSpreadColumn_Txt("HEADER_AMDT", 100, True, "", False))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_CSN, New CSpreadColumn_Txt("HEADER_CSN", 100, True, "", False))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_TSN, New CSpreadColumn_Txt("HEADER_TSN", 100, True, "", False))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_CSO, New CSpreadColumn_Txt("HEADER_CSO", 100, True, "", False))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_TSO, New CSpreadColumn_Txt("HEADER_TSO", 100, True, "", False))
        ' The three warranty columns are keyed by Constantes values rather than SAVE_ keys. The
        ' same keys are used again when the group is filled.
        desc.AddColumn(Constantes.FPS_COL_RECEIPT_WARRANTY_MONTH, New CSpreadColumn_Int("HEADER_WARRANTY_MONTH", 100, True, "", False))
        desc.AddColumn(Constantes.FPS_COL_RECEIPT_WARRANTY_HOURS, New CSpreadColumn_Int("HEADER_WARRANTY_HOURS", 100, True, "", False))
        desc.AddColumn(Constantes.FPS_COL_RECEIPT_WARRANTY_CYCLES, New CSpreadColumn_Int("HEADER_WARRANTY_CYCLES", 100, True, "", False))
#End Region
#End Region
#Region "Costs"
        ' Price columns take no width argument. The currency column beside the unit price reuses
        ' the unit price's visibility flag.
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_UNITPRICE, New CSpreadColumn_Price("Header_UnitPrice", Constantes.FPS_COL_RECEIPT_UNITPRICE_VISIBLE, "", False))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_CURRENCY, New CSpreadColumn_Txt("Header_Currency", Constantes.FPS_COLWIDTH_CURRENCY, Constantes.FPS_COL_RECEIPT_UNITPRICE_VISIBLE, "", False))
        ' Costs, cost currency and the cost button share FPS_COL_RECEIPT_COSTS_VISIBLE, so they
        ' appear or disappear as one block.
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_COSTS, New CSpreadColumn_Price("Header_Costs", Constantes.FPS_COL_RECEIPT_COSTS_VISIBLE, "", True))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_COSTS_CURRENCY, New CSpreadColumn_Txt("", Constantes.FPS_COLWIDTH_CURRENCY, Constantes.FPS_COL_RECEIPT_COSTS_VISIBLE, "", True))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_COSTS_BUTTON, New CSpreadColumn_Btn(Constantes.FPS_COL_RECEIPT_COSTS_VISIBLE))
#End Region
#Region "Storage"
        ' Certification, store and discrepancy each pair a text column with a button column that
        ' reuses the text column's visibility flag. Location has no button.
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_CERTIFICATION, New CSpreadColumn_Txt("Header_Certification", Constantes.FPS_COLWIDTH_CERTIFICATION, Constantes.FPS_COL_RECEIPT_CERTIFICATION_VISIBLE, "", True))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_CERTIFICATION_BUTTON, New CSpreadColumn_Btn(Constantes.FPS_COL_RECEIPT_CERTIFICATION_VISIBLE))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_STORE, New CSpreadColumn_Txt("Header_Store", Constantes.FPS_COLWIDTH_THIRD, Constantes.FPS_COL_RECEIPT_STORE_VISIBLE, "", True))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_STORE_BUTTON, New CSpreadColumn_Btn(Constantes.FPS_COL_RECEIPT_STORE_VISIBLE))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_LOCATION, New CSpreadColumn_Txt("Header_Location", Constantes.FPS_COLWIDTH_LOCATION, Constantes.FPS_COL_RECEIPT_LOCATION_VISIBLE, "", True))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_DISCREPANCY, New CSpreadColumn_Txt("Header_Discrepancy", Constantes.FPS_COLWIDTH_NUMDOC, Constantes.FPS_COL_RECEIPT_DISCREPANCY_VISIBLE, "", True))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_DISCREPANCY_BUTTON, New CSpreadColumn_Btn(Constantes.FPS_COL_RECEIPT_DISCREPANCY_VISIBLE))
#End Region
#Region "Customer"
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_NUMBER, New CSpreadColumn_Txt("Header_Number", Constantes.FPS_COLWIDTH_NUMDOC, Constantes.FPS_COL_RECEIPT_CUSTOMERORDER_NUMBER_VISIBLE, "", True))
        ' The end-user and priority-level columns of the customer order are always created
        ' visible. Only the order number follows a Constantes flag.
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_CUSTOMER, New CSpreadColumn_Txt("Header_EndUser", Constantes.FPS_COLWIDTH_THIRD, True, "", True))
        desc.AddColumn(SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_PRIORITY, New CSpreadColumn_Txt("Header_PriorityLevel", Constantes.FPS_COLWIDTH_PRIORITY, True, "", True))
#End Region
        ' CreateGroup starts a new group, and each following addToCurrentGroup call adds a column
        ' to it until the next CreateGroup. Three groups are formed here.
        desc.CreateGroup() 'part
        desc.addToCurrentGroup(SAVE_FPS_COL_RECEIPT_PN)
        desc.addToCurrentGroup(SAVE_FPS_COL_RECEIPT_DESCRIPTION)
        desc.addToCurrentGroup(SAVE_FPS_COL_RECEIPT_TYPEALTERNATE)
        ' This group holds the received-item columns: serial, batch and IN numbers, the three
        ' dates with their buttons, the flight values and the warranty values.
        desc.CreateGroup() 'received
        desc.addToCurrentGroup(SAVE_FPS_COL_RECEIPT_SN)
        desc.addToCurrentGroup(SAVE_FPS_COL_RECEIPT_BN)
        desc.addToCurrentGroup(SAVE_FPS_COL_RECEIPT_IN)
        desc.addToCurrentGroup(SAVE_FPS_COL_RECEIPT_MANUFDATE)
        desc.addToCurrentGroup(SAVE_FPS_COL_RECEIPT_MANUFDATE_BUTTON)
        desc.addToCurrentGroup(SAVE_FPS_COL_RECEIPT_CUREDATE)
        desc.addToCurrentGroup(SAVE_FPS_COL_RECEIPT_CUREDATE_BUTTON)
        desc.addToCurrentGroup(SAVE_FPS_COL_RECEIPT_EXPDATE)
        desc.addToCurrentGroup(SAVE_FPS_COL_RECEIPT_EXPDATE_BUTTON)
        desc.addToCurrentGroup(SAVE_FPS_COL_RECEIPT_AMDT)
        desc.addToCurrentGroup(SAVE_FPS_COL_RECEIPT_CSN)
        desc.addToCurrentGroup(SAVE_FPS_COL_RECEIPT_TSN)
        desc.addToCurrentGroup(SAVE_FPS_COL_RECEIPT_CSO)
        desc.addToCurrentGroup(SAVE_FPS_COL_RECEIPT_TSO)
        desc.addToCurrentGroup(Constantes.FPS_COL_RECEIPT_WARRANTY_MONTH)
        desc.addToCurrentGroup(Constantes.FPS_COL_RECEIPT_WARRANTY_HOURS)
        desc.addToCurrentGroup(Constantes.FPS_COL_RECEIPT_WARRANTY_CYCLES)
        ' The last group covers the three customer-order columns.
        desc.CreateGroup() 'customer order
        desc.addToCurrentGroup(SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_NUMBER)
        desc.addToCurrentGroup(SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_CUSTOMER)
        desc.addToCurrentGroup(SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_PRIORITY)
        ' Apply receives the finished descriptor, groups included, and formats sheet 0 with the
        ' receipt style.
        desc.Apply(Me.FPS_RECEIPT.Sheets(0), New CSpreadStyle_Standard_Receipt())
        ' The descriptor is stored in m_des so other code of the form can use the layout after
        ' this method returns.
        m_des = desc
        ' This call comes after Apply, so the package formatting operates on a sheet that already
        ' has its columns.
        MiseEnFormeSpreadPackage()
    End Sub

    ''\brief permet de mettre en forme la feuille excel pour la saisie des pièces détachées
    ''\date   26/01/2012
    Private Sub miseenformespread()
        ' All the work is done by miseEnFormSpreadNew, so this method produces the same layout.
        miseEnFormSpreadNew()
    End Sub

#End Region
#End Region

End Class
