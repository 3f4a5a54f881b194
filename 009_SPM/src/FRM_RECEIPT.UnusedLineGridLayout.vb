' Builds the column layout of the receipt grid FPS_RECEIPT_Sheet1. It fills one
' Module1.SpreadColumn entry per grid column with header text, width, visibility, cell type,
' alignment and lock state, each addressed by its SAVE_FPS_COL_RECEIPT_* index. Headers come from
' the form's ressource object or GetLocalStr, and most widths and visibility flags come from
' Constantes. Some column indices are computed at run time and written back into
' SAVE_FPS_COL_RECEIPT_MANUFDATE and the Constantes warranty fields, so later readers of those
' fields see the new positions. The method then collects optional merge groups, hands the array
' and groups to Module1.InitSpreadDevisEtCommande, and finally calls MiseEnFormeSpreadPackage.
Imports VB = Microsoft.VisualBasic
Imports System.Windows
Imports FarPoint
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports VB2XML
Imports TalvoVia
Imports SPM_Core
Imports SPM_DBUpdater

Partial Public Class FRM_RECEIPT
    Inherits System.Windows.Forms.Form
    Implements SPM.I_MdiDocument, SPM.IDoc

#Region " Development "


    ''' <summary>
    ''' Column settings are gathered in a local array and reach FPS_RECEIPT_Sheet1 only through the
    ''' InitSpreadDevisEtCommande call near the end, so every property below must be set before that
    ''' call. The method takes no parameters and returns nothing. Besides the sheet, its only
    ''' lasting side effects are the writes to SAVE_FPS_COL_RECEIPT_MANUFDATE and the three
    ''' Constantes warranty indices.
    ''' </summary>
    Private Sub MiseEnFormeSpreadBak()

        ' Bound 47 gives 48 slots, indices 0 to 47, so any column index outside that range throws
        ' IndexOutOfRangeException on first use. Entries are written field by field without being
        ' created, which works only if SpreadColumn is a value type. A slot that no block below
        ' assigns keeps default field values.
        Dim l_ArrayColonnes(47) As Module1.SpreadColumn
        ' The button cell type is shared by reference: one instance is assigned to several button
        ' columns, so changing its Text or other properties afterwards affects every column that
        ' received it.
        Dim ButtonCellType As FarPoint.Win.Spread.CellType.ButtonCellType

        ''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' COLONNES INVISIBLES AU USER
        ''''''''''''''''''''''''''''''''''''''''''''''''''''

        '   index
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_INDEX).HeaderText = "INDEX"
        ' The four id columns are hidden but still part of the array, so the sheet still has a
        ' cell for them in every row. They use NumberCellType and, unlike the visible read-only
        ' columns, set no Locked value here.
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_INDEX).Width = Constantes.FPS_COLWIDTH_ID
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_INDEX).Visible = False
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_INDEX).HAlign = CellHorizontalAlignment.Left

        'IDLIGNE (la liste affichée est celle des PN descendants, et pour obtenir la qté globale à créer on fait le total au niveau de la ligne de commmande fournissuer )
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_IDLIGNE).HeaderText = "IDLIGNE"
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_IDLIGNE).Width = Constantes.FPS_COLWIDTH_ID
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_IDLIGNE).Visible = False
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_IDLIGNE).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_IDLIGNE).HAlign = CellHorizontalAlignment.Left

        'IDPN
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_IDPN).HeaderText = "IDPN"
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_IDPN).Width = Constantes.FPS_COLWIDTH_ID
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_IDPN).Visible = False
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_IDPN).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_IDPN).HAlign = CellHorizontalAlignment.Left

        'RANGPARENT
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_RANGPARENT).HeaderText = "RANGPARENT"
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_RANGPARENT).Width = Constantes.FPS_COLWIDTH_ID
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_RANGPARENT).Visible = False
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_RANGPARENT).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_RANGPARENT).HAlign = CellHorizontalAlignment.Left


        ''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' COLONNES VISIBLES AU USER
        ''''''''''''''''''''''''''''''''''''''''''''''''''''

        '   colonnes de sélection
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_SELECTION).HeaderText = ""
        ' The selection column has an empty header and a CheckBoxCellType. Its Visible is a
        ' literal True rather than a Constantes flag, so it is always shown, and Locked is left
        ' unset.
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_SELECTION).Width = Constantes.FPS_COLWIDTH_SELECTION
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_SELECTION).Visible = True
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_SELECTION).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_SELECTION).HAlign = CellHorizontalAlignment.Left

        '   PART NUMBER
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_PN).HeaderText = ressource.GetString("Header_PartNumber")
        ' From here on most columns read Visible from a Constantes *_VISIBLE flag. Description,
        ' type alternate, BN, IN, the three date columns with their buttons, the AMDT to TSO
        ' columns, the warranty month and the customer-order end-user and priority columns are
        ' instead hidden with a literal False. Locked = True keeps PN read-only for the user.
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_PN).Width = Constantes.FPS_COLWIDTH_PN
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_PN).Visible = Constantes.FPS_COL_RECEIPT_PN_VISIBLE
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_PN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_PN).HAlign = CellHorizontalAlignment.Left
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_PN).Locked = True

        '   DESIGNATION
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_DESCRIPTION).HeaderText = ressource.GetString("Header_Description")
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_DESCRIPTION).Width = Constantes.FPS_COLWIDTH_DESCRIPTION
        ' This column is hidden with a literal False even though
        ' Constantes.FPS_COL_RECEIPT_DESCRIPTION_VISIBLE exists. That flag still drives the PN
        ' merge group further down, so the two settings do not depend on each other.
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_DESCRIPTION).Visible = False
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_DESCRIPTION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_DESCRIPTION).HAlign = CellHorizontalAlignment.Left
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_DESCRIPTION).Locked = True

        '   TYPE ALTERNATE
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_TYPEALTERNATE).HeaderText = ressource.GetString("Header_TypeAlternate")
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_TYPEALTERNATE).Width = Constantes.FPS_COLWIDTH_TYPEALTERNATE
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_TYPEALTERNATE).Visible = False
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_TYPEALTERNATE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_TYPEALTERNATE).HAlign = CellHorizontalAlignment.Left
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_TYPEALTERNATE).Locked = True

        '   ORDERED COND
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_ORDEREDCOND).HeaderText = ressource.GetString("Header_OrderedCond")
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_ORDEREDCOND).Width = Constantes.FPS_COLWIDTH_CD
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_ORDEREDCOND).Visible = Constantes.FPS_COL_RECEIPT_ORDEREDCOND_VISIBLE
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_ORDEREDCOND).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_ORDEREDCOND).HAlign = CellHorizontalAlignment.Left
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_ORDEREDCOND).Locked = True

        '   ORDERED UOM
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_ORDEREDUOM).HeaderText = ressource.GetString("Header_UOM")
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_ORDEREDUOM).Width = Constantes.FPS_COLWIDTH_UOM
        ' The ordered UOM column takes its visibility from the ORDEREDQTY flag rather than a flag
        ' of its own, so it appears and disappears together with the ordered quantity column.
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_ORDEREDUOM).Visible = Constantes.FPS_COL_RECEIPT_ORDEREDQTY_VISIBLE
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_ORDEREDUOM).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_ORDEREDUOM).HAlign = CellHorizontalAlignment.Left
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_ORDEREDUOM).Locked = True

        '   ORDERED QTY
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_ORDEREDQTY).HeaderText = ressource.GetString("Header_OrderedQty")
        ' Ordered quantity, remaining quantity and priority set no CellType. Their slots therefore
        ' pass the structure's default for that field into InitSpreadDevisEtCommande, unlike the
        ' neighbouring text and number columns.
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_ORDEREDQTY).Width = Constantes.FPS_COLWIDTH_QTY
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_ORDEREDQTY).Visible = Constantes.FPS_COL_RECEIPT_ORDEREDQTY_VISIBLE
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_ORDEREDQTY).HAlign = CellHorizontalAlignment.Right
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_ORDEREDQTY).Locked = True

        '   REMAINING QTY
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_REMAININGQTY).HeaderText = ressource.GetString("Header_RemainingQty")
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_REMAININGQTY).Width = Constantes.FPS_COLWIDTH_QTY
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_REMAININGQTY).Visible = Constantes.FPS_COL_RECEIPT_REMAININGQTY_VISIBLE
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_REMAININGQTY).HAlign = CellHorizontalAlignment.Right
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_REMAININGQTY).Locked = True

        '   PRIORITY
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_PRIORITY).HeaderText = ressource.GetString("Header_Priority")
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_PRIORITY).Width = Constantes.FPS_COLWIDTH_PRIORITY
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_PRIORITY).Visible = Constantes.FPS_COL_RECEIPT_PRIORITY_VISIBLE
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_PRIORITY).HAlign = CellHorizontalAlignment.Center
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_PRIORITY).Locked = True

        '   RECEIVED QTY
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_RECEIVEDQTY).HeaderText = ressource.GetString("Header_ReceivedQty")
        ' Received quantity is the first unlocked data column, and NumberCellType limits typed
        ' input to numbers. The ordered and remaining quantities beside it stay locked, so only
        ' the received figure can be typed.
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_RECEIVEDQTY).Width = Constantes.FPS_COLWIDTH_QTY
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_RECEIVEDQTY).Visible = Constantes.FPS_COL_RECEIPT_RECEIVEDQTY_VISIBLE
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_RECEIVEDQTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_RECEIVEDQTY).HAlign = CellHorizontalAlignment.Right
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_RECEIVEDQTY).Locked = False

        '   RECEIVED UOM
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_RECEIVEDUOM).HeaderText = ""
        ' Received UOM has an empty header, no cell type and no lock. It shares the RECEIVEDQTY
        ' visibility flag, so it is always shown or hidden together with the received quantity
        ' column.
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_RECEIVEDUOM).Width = Constantes.FPS_COLWIDTH_UOM
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_RECEIVEDUOM).Visible = Constantes.FPS_COL_RECEIPT_RECEIVEDQTY_VISIBLE
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_RECEIVEDUOM).HAlign = CellHorizontalAlignment.Right
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_RECEIVEDUOM).Locked = False

        '   RECEIVED COND
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_RECEIVEDCOND).HeaderText = ressource.GetString("Header_ReceivedCond")
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_RECEIVEDCOND).Width = Constantes.FPS_COLWIDTH_CDCOMBO
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_RECEIVEDCOND).Visible = Constantes.FPS_COL_RECEIPT_RECEIVEDCOND_VISIBLE
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_RECEIVEDCOND).HAlign = CellHorizontalAlignment.Left
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_RECEIVEDCOND).Locked = False


        '   SN
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_SN).HeaderText = ressource.GetString("Header_SN")
        ' SN is the first column of the second merge group built below. It follows its Constantes
        ' flag and is editable, while BN and IN after it are hidden with a literal False.
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_SN).Width = Constantes.FPS_COLWIDTH_SN
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_SN).Visible = Constantes.FPS_COL_RECEIPT_SN_VISIBLE
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_SN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_SN).HAlign = CellHorizontalAlignment.Left
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_SN).Locked = False

        '   BN
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_BN).HeaderText = ressource.GetString("Header_BN")
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_BN).Width = Constantes.FPS_COLWIDTH_BN
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_BN).Visible = False
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_BN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_BN).HAlign = CellHorizontalAlignment.Left
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_BN).Locked = False

        '   IN
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_IN).HeaderText = ressource.GetString("Header_IN")
        ' IN reuses the SN width constant, so changing FPS_COLWIDTH_SN resizes both the SN and IN
        ' columns.
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_IN).Width = Constantes.FPS_COLWIDTH_SN
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_IN).Visible = False
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_IN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_IN).HAlign = CellHorizontalAlignment.Left
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_IN).Locked = False

        '   manuf date
        SAVE_FPS_COL_RECEIPT_MANUFDATE = Constantes.FPS_COL_RECEIPT_TSO + 1
        ' SAVE_FPS_COL_RECEIPT_MANUFDATE has just been recomputed as
        ' Constantes.FPS_COL_RECEIPT_TSO + 1 instead of being a fixed slot; for example, a TSO
        ' constant of 30 puts the manufacturing date at slot 31. The field is overwritten on every
        ' call, so any code that reads it afterwards uses this derived position.
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_MANUFDATE).HeaderText = ressource.GetString("Header_ManufDate")
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_MANUFDATE).Width = Constantes.FPS_COLWIDTH_DATE
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_MANUFDATE).Visible = False
        ' All three date columns take the form-level DateCell object instead of a new cell type
        ' each, so a change made to DateCell applies to the manufacturing, cure and expiry columns
        ' alike.
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_MANUFDATE).CellType = DateCell
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_MANUFDATE).HAlign = CellHorizontalAlignment.Left
        ' Each date value cell is locked while the "..." button column beside it is unlocked, so
        ' in the grid the button is the only editable cell of each date pair.
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_MANUFDATE).Locked = True

        '   recherche série date
        ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        ' One ButtonCellType with text "..." is created here and assigned to the manufacturing,
        ' cure and expiry date buttons, the costs button and the certification button. The store
        ' block later points the variable at a fresh instance, and the discrepancy button then
        ' uses that second one.
        ButtonCellType.Text = "..."
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_MANUFDATE_BUTTON).HeaderText = ""
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_MANUFDATE_BUTTON).Width = Constantes.FPS_COLWIDTH_BUTTON
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_MANUFDATE_BUTTON).Visible = False
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_MANUFDATE_BUTTON).CellType = ButtonCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_MANUFDATE_BUTTON).Locked = False

        '   cure date
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CUREDATE).HeaderText = ressource.GetString("Header_CureDate")
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CUREDATE).Width = Constantes.FPS_COLWIDTH_DATE
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CUREDATE).Visible = False
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CUREDATE).CellType = DateCell
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CUREDATE).HAlign = CellHorizontalAlignment.Left
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CUREDATE).Locked = True

        '   recherche série date
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CUREDATE_BUTTON).HeaderText = ""
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CUREDATE_BUTTON).Width = Constantes.FPS_COLWIDTH_BUTTON
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CUREDATE_BUTTON).Visible = False
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CUREDATE_BUTTON).CellType = ButtonCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CUREDATE_BUTTON).Locked = False

        '   exp date
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_EXPDATE).HeaderText = ressource.GetString("Header_ExpDate")
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_EXPDATE).Width = Constantes.FPS_COLWIDTH_DATE
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_EXPDATE).Visible = False
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_EXPDATE).CellType = DateCell
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_EXPDATE).HAlign = CellHorizontalAlignment.Left
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_EXPDATE).Locked = True

        '   recherche série date
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_EXPDATE_BUTTON).HeaderText = ""
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_EXPDATE_BUTTON).Width = Constantes.FPS_COLWIDTH_BUTTON
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_EXPDATE_BUTTON).Visible = False
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_EXPDATE_BUTTON).CellType = ButtonCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_EXPDATE_BUTTON).Locked = False

        '   AMDT (GPM-2331)
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_AMDT).HeaderText = "AMDT"
        ' The AMDT, CSN, TSN, CSO and TSO columns use a literal width of 100 and literal header
        ' text. They are neither sized from Constantes nor looked up through ressource like most
        ' other columns.
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_AMDT).Width = 100
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_AMDT).Visible = False
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_AMDT).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_AMDT).HAlign = CellHorizontalAlignment.Left
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_AMDT).Locked = False

        '   CSN (GPM-2331)
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CSN).HeaderText = "CSN"
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CSN).Width = 100
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CSN).Visible = False
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CSN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CSN).HAlign = CellHorizontalAlignment.Right
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CSN).Locked = False

        '   TSN (GPM-2331)
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_TSN).HeaderText = "TSN"
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_TSN).Width = 100
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_TSN).Visible = False
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_TSN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_TSN).HAlign = CellHorizontalAlignment.Right
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_TSN).Locked = False

        '   CSO (GPM-2331)
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CSO).HeaderText = "CSO"
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CSO).Width = 100
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CSO).Visible = False
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CSO).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CSO).HAlign = CellHorizontalAlignment.Right
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CSO).Locked = False

        '   TSO (GPM-2331)
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_TSO).HeaderText = "TSO"
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_TSO).Width = 100
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_TSO).Visible = False
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_TSO).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_TSO).HAlign = CellHorizontalAlignment.Right
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_TSO).Locked = False

        '   MONTH (GPM-2331)
        Constantes.FPS_COL_RECEIPT_WARRANTY_MONTH = SAVE_FPS_COL_RECEIPT_TSO + 1
        ' Constantes.FPS_COL_RECEIPT_WARRANTY_MONTH has just been set to SAVE_FPS_COL_RECEIPT_TSO
        ' + 1, and hours and cycles each add 1 more, so the three warranty columns take the three
        ' slots after TSO; with TSO at 30 they land at 31, 32 and 33. These writes go to shared
        ' Constantes fields, so other readers see these positions only after this method has run.
        ' Headers come from GetLocalStr rather than ressource.
        l_ArrayColonnes(Constantes.FPS_COL_RECEIPT_WARRANTY_MONTH).HeaderText = GetLocalStr("WARRANTY_MONTH")
        l_ArrayColonnes(Constantes.FPS_COL_RECEIPT_WARRANTY_MONTH).Width = 100
        l_ArrayColonnes(Constantes.FPS_COL_RECEIPT_WARRANTY_MONTH).Visible = False
        l_ArrayColonnes(Constantes.FPS_COL_RECEIPT_WARRANTY_MONTH).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        l_ArrayColonnes(Constantes.FPS_COL_RECEIPT_WARRANTY_MONTH).HAlign = CellHorizontalAlignment.Right
        l_ArrayColonnes(Constantes.FPS_COL_RECEIPT_WARRANTY_MONTH).Locked = False

        '   HOURS (GPM-2331)
        Constantes.FPS_COL_RECEIPT_WARRANTY_HOURS = Constantes.FPS_COL_RECEIPT_WARRANTY_MONTH + 1
        l_ArrayColonnes(Constantes.FPS_COL_RECEIPT_WARRANTY_HOURS).HeaderText = GetLocalStr("WARRANTY_HOURS")
        l_ArrayColonnes(Constantes.FPS_COL_RECEIPT_WARRANTY_HOURS).Width = 100
        ' Hours and cycles are shown with a literal True while the month column before them stays
        ' hidden. None of the three warranty columns reads a Constantes visibility flag.
        l_ArrayColonnes(Constantes.FPS_COL_RECEIPT_WARRANTY_HOURS).Visible = True
        l_ArrayColonnes(Constantes.FPS_COL_RECEIPT_WARRANTY_HOURS).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        l_ArrayColonnes(Constantes.FPS_COL_RECEIPT_WARRANTY_HOURS).HAlign = CellHorizontalAlignment.Right
        l_ArrayColonnes(Constantes.FPS_COL_RECEIPT_WARRANTY_HOURS).Locked = False

        '   CYCLES (GPM-2331)
        Constantes.FPS_COL_RECEIPT_WARRANTY_CYCLES = Constantes.FPS_COL_RECEIPT_WARRANTY_HOURS + 1
        l_ArrayColonnes(Constantes.FPS_COL_RECEIPT_WARRANTY_CYCLES).HeaderText = GetLocalStr("WARRANTY_CYCLES")
        l_ArrayColonnes(Constantes.FPS_COL_RECEIPT_WARRANTY_CYCLES).Width = 100
        l_ArrayColonnes(Constantes.FPS_COL_RECEIPT_WARRANTY_CYCLES).Visible = True
        l_ArrayColonnes(Constantes.FPS_COL_RECEIPT_WARRANTY_CYCLES).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        l_ArrayColonnes(Constantes.FPS_COL_RECEIPT_WARRANTY_CYCLES).HAlign = CellHorizontalAlignment.Right
        l_ArrayColonnes(Constantes.FPS_COL_RECEIPT_WARRANTY_CYCLES).Locked = False

        '   Unit price
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_UNITPRICE).HeaderText = ressource.GetString("Header_UnitPrice")
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_UNITPRICE).Width = Constantes.FPS_COLWIDTH_PRICE
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_UNITPRICE).Visible = Constantes.FPS_COL_RECEIPT_UNITPRICE_VISIBLE
        ' Unit price and costs share the form-level PriceCell object, so they are formatted by the
        ' same cell type instance.
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_UNITPRICE).CellType = PriceCell
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_UNITPRICE).HAlign = CellHorizontalAlignment.Right
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_UNITPRICE).Locked = False

        '   Currency
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CURRENCY).Width = Constantes.FPS_COLWIDTH_CURRENCY
        ' Currency has no cell type and follows the unit-price visibility flag, which keeps it
        ' beside the price whenever the price is shown. Like the price, it is unlocked.
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CURRENCY).Visible = Constantes.FPS_COL_RECEIPT_UNITPRICE_VISIBLE
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CURRENCY).HAlign = CellHorizontalAlignment.Left
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CURRENCY).Locked = False


        '   Charges (prix des différents coût complémentaires (admin, transport...))
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_COSTS).HeaderText = ressource.GetString("Header_Costs")
        ' The costs amount and its currency cell are both locked, and both follow COSTS_VISIBLE
        ' together with the costs button. That leaves the button as the only unlocked cell of the
        ' three.
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_COSTS).Width = Constantes.FPS_COLWIDTH_PRICE
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_COSTS).Visible = Constantes.FPS_COL_RECEIPT_COSTS_VISIBLE
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_COSTS).CellType = PriceCell
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_COSTS).HAlign = CellHorizontalAlignment.Right
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_COSTS).Locked = True
        '   CHARGES (devise)
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_COSTS_CURRENCY).HeaderText = ""
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_COSTS_CURRENCY).Width = Constantes.FPS_COLWIDTH_CURRENCY
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_COSTS_CURRENCY).Visible = Constantes.FPS_COL_RECEIPT_COSTS_VISIBLE
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_COSTS_CURRENCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_COSTS_CURRENCY).HAlign = CellHorizontalAlignment.Left
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_COSTS_CURRENCY).Locked = True

        '   CHARGES (bouton)
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_COSTS_BUTTON).HeaderText = ""
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_COSTS_BUTTON).Width = Constantes.FPS_COLWIDTH_BUTTON
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_COSTS_BUTTON).Visible = Constantes.FPS_COL_RECEIPT_COSTS_VISIBLE
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_COSTS_BUTTON).CellType = ButtonCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_COSTS_BUTTON).Locked = False

        '   Certif
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CERTIFICATION).HeaderText = ressource.GetString("Header_Certification")
        ' Certification is an editable text cell. Its button column follows the same
        ' CERTIFICATION_VISIBLE flag, so the pair is always shown or hidden together.
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CERTIFICATION).Width = Constantes.FPS_COLWIDTH_CERTIFICATION
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CERTIFICATION).Visible = Constantes.FPS_COL_RECEIPT_CERTIFICATION_VISIBLE
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CERTIFICATION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CERTIFICATION).HAlign = CellHorizontalAlignment.Left
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CERTIFICATION).Locked = False

        '   Certif button
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CERTIFICATION_BUTTON).HeaderText = ""
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CERTIFICATION_BUTTON).Width = Constantes.FPS_COLWIDTH_BUTTON
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CERTIFICATION_BUTTON).Visible = Constantes.FPS_COL_RECEIPT_CERTIFICATION_VISIBLE
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CERTIFICATION_BUTTON).CellType = ButtonCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CERTIFICATION_BUTTON).Locked = False

        '   Store
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_STORE).HeaderText = ressource.GetString("Header_Store")
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_STORE).Width = Constantes.FPS_COLWIDTH_THIRD
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_STORE).Visible = Constantes.FPS_COL_RECEIPT_STORE_VISIBLE
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_STORE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_STORE).HAlign = CellHorizontalAlignment.Left
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_STORE).Locked = False

        '   Store (bouton)
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_STORE_BUTTON).Width = Constantes.FPS_COLWIDTH_BUTTON
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_STORE_BUTTON).Visible = Constantes.FPS_COL_RECEIPT_STORE_VISIBLE
        ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        ButtonCellType.Text = "..."
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_STORE_BUTTON).CellType = ButtonCellType

        '   Location
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_LOCATION).HeaderText = ressource.GetString("Header_Location")
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_LOCATION).Width = Constantes.FPS_COLWIDTH_LOCATION
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_LOCATION).Visible = Constantes.FPS_COL_RECEIPT_LOCATION_VISIBLE
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_LOCATION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_LOCATION).HAlign = CellHorizontalAlignment.Left
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_LOCATION).Locked = True

        '   Non conformite
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_DISCREPANCY).HeaderText = ressource.GetString("Header_Discrepancy")
        ' The discrepancy cell and its button both follow DISCREPANCY_VISIBLE. The button reuses
        ' the ButtonCellType created in the store block, not the first one.
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_DISCREPANCY).Width = Constantes.FPS_COLWIDTH_NUMDOC
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_DISCREPANCY).Visible = Constantes.FPS_COL_RECEIPT_DISCREPANCY_VISIBLE
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_DISCREPANCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_DISCREPANCY).HAlign = CellHorizontalAlignment.Left
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_DISCREPANCY).Locked = True

        'Bouton 
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_DISCREPANCY_BUTTON).HeaderText = ""
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_DISCREPANCY_BUTTON).Width = Constantes.FPS_COLWIDTH_BUTTON
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_DISCREPANCY_BUTTON).Visible = Constantes.FPS_COL_RECEIPT_DISCREPANCY_VISIBLE
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_DISCREPANCY_BUTTON).CellType = ButtonCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_DISCREPANCY_BUTTON).HAlign = CellHorizontalAlignment.Left
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_DISCREPANCY_BUTTON).Locked = True


        '   Customer Order
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_NUMBER).HeaderText = ressource.GetString("Header_Number")
        ' The customer-order number column is the first column of the third merge group. The
        ' end-user and priority columns after it are hidden with a literal False.
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_NUMBER).Width = Constantes.FPS_COLWIDTH_NUMDOC
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_NUMBER).Visible = Constantes.FPS_COL_RECEIPT_CUSTOMERORDER_NUMBER_VISIBLE
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_NUMBER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_NUMBER).HAlign = CellHorizontalAlignment.Left
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_NUMBER).Locked = True

        '   Customer Order client final
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_CUSTOMER).HeaderText = ressource.GetString("Header_EndUser")
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_CUSTOMER).Width = Constantes.FPS_COLWIDTH_THIRD
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_CUSTOMER).Visible = False
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_CUSTOMER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_CUSTOMER).HAlign = CellHorizontalAlignment.Left
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_CUSTOMER).Locked = True

        'Customer Order priorité
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_PRIORITY).HeaderText = ressource.GetString("Header_PriorityLevel")
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_PRIORITY).Width = Constantes.FPS_COLWIDTH_PRIORITY
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_PRIORITY).Visible = False
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_PRIORITY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_PRIORITY).HAlign = CellHorizontalAlignment.Left
        l_ArrayColonnes(SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_PRIORITY).Locked = True


        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Implémentation des groupes de colonnes
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim myGroupColumnArray As New ArrayList
        ' i is reused as a 0/1 flag for each of the three merge decisions. Every decision ends in
        ' an Else that resets it, so a value from one group never carries into the next.
        Dim i As Integer

        '   merge de colonnes 
        If Constantes.FPS_COL_RECEIPT_DESCRIPTION_VISIBLE OrElse Constantes.FPS_COL_RECEIPT_TYPEALTERNATE_VISIBLE Then
            i = 1
        Else
            i = 0
        End If

        If i > 0 Then
            ' Each group is a fresh two-element Integer array. Element 0 is the first column of
            ' the group, and element 1 is a literal, 3 here, passed unchanged to
            ' InitSpreadDevisEtCommande. Because that literal is not derived from the index
            ' constants, reordering columns does not update it.
            Dim myCell(1) As Integer
            myCell(0) = SAVE_FPS_COL_RECEIPT_PN
            myCell(1) = 3
            myGroupColumnArray.Add(myCell)
        End If

        '   merge de colonnes 
        If Constantes.FPS_COL_RECEIPT_BN_VISIBLE Then
            i = 1
        ElseIf Constantes.FPS_COL_RECEIPT_MANUFDATE_VISIBLE Then
            i = 1
        ElseIf Constantes.FPS_COL_RECEIPT_CUREDATE_VISIBLE Then
            i = 1
        ElseIf Constantes.FPS_COL_RECEIPT_EXPDATE_VISIBLE Then
            i = 1
        Else
            i = 0
        End If

        If i > 0 Then
            Dim myCell(1) As Integer
            myCell(0) = SAVE_FPS_COL_RECEIPT_SN
            myCell(1) = 13
            myGroupColumnArray.Add(myCell)
        End If


        '   merge de colonnes 
        If Constantes.FPS_COL_RECEIPT_CUSTOMERORDER_CUSTOMER_VISIBLE OrElse Constantes.FPS_COL_RECEIPT_CUSTOMERORDER_PRIORITY_VISIBLE Then
            i = 1
        Else
            i = 0
        End If

        If i > 0 Then
            Dim myCell(1) As Integer
            myCell(0) = SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_NUMBER
            myCell(1) = 3
            myGroupColumnArray.Add(myCell)
        End If

        '   init de la spread
        Module1.InitSpreadDevisEtCommande(Me.FPS_RECEIPT_Sheet1, l_ArrayColonnes, myGroupColumnArray, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect)

        ' This runs only after InitSpreadDevisEtCommande has been given the column array, the
        ' merge groups, 0 and ExtendedSelect (Spread's multi-row selection mode) for
        ' FPS_RECEIPT_Sheet1. Whatever MiseEnFormeSpreadPackage does to the sheet therefore
        ' happens after this layout has been applied.
        MiseEnFormeSpreadPackage()
    End Sub

#End Region


End Class
