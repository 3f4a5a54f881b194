' Sets up the line grid of a purchase-order tab. One method fills an array of column descriptors
' indexed by the SAVE_FPS_COL_PO_PN_* constants, giving each column its header, width, visibility,
' cell type, alignment and lock state. It then hands that array, with a list of column groups, to
' InitSpreadDevisEtCommande. Hidden numeric columns carry the keys of each line, while a block of
' per-characteristic columns is sized by FPS_COL_PO_PN_NBCHARACTERISTIC and built from
' TabCaracteristiques. After that call it sets edit and tip behaviour on FPS_PO, freezes the
' leading columns and merges cells across two header rows.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Imports SPM_Core
Imports SPM_Core.Constantes
Imports TalvoVia

Partial Public Class CTabPO
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The column array is local and rebuilt on every call, so calling again resets every header,
    ''' width and cell type set here. TabCaracteristiques, ressource and the *_VISIBLE constants are
    ''' read as they stand at call time, so they must be ready before this runs.
    ''' </summary>
    Public Sub MiseEnFormeSpreadPO(ByRef SheetView As FarPoint.Win.Spread.SheetView)
        'tableau de colonnes
        Dim ButtonCell As ButtonCellType
        ' The upper bound is 43 plus the characteristic count, which gives 44 + N slots; with N =
        ' 3 the bound is 46 and there are 47 entries. Every SAVE_FPS_COL_PO_PN_* index used below,
        ' and SAVE_FPS_COL_PO_PN_CHARACTERISTIC + N - 1, must fall inside that range or the
        ' assignment throws IndexOutOfRangeException. Entries are filled field by field with no
        ' constructor call.
        Dim spreadColumns(43 + FPS_COL_PO_PN_NBCHARACTERISTIC) As SpreadColumn

        'index 
        spreadColumns(SAVE_FPS_COL_PO_PN_INDEX).HeaderText = "INDEX"
        ' The identifier columns from here down to KIT share the ID width, stay hidden and use
        ' numeric cells. The user never sees them and only code working on the grid can use them.
        spreadColumns(SAVE_FPS_COL_PO_PN_INDEX).Width = FPS_COLWIDTH_ID
        spreadColumns(SAVE_FPS_COL_PO_PN_INDEX).Visible = False
        spreadColumns(SAVE_FPS_COL_PO_PN_INDEX).CellType() = New NumberCellType()

        spreadColumns(SAVE_FPS_COL_PO_PN_IDLIGNE).HeaderText = "IDLIGNE"
        spreadColumns(SAVE_FPS_COL_PO_PN_IDLIGNE).Width = FPS_COLWIDTH_ID
        spreadColumns(SAVE_FPS_COL_PO_PN_IDLIGNE).Visible = False
        spreadColumns(SAVE_FPS_COL_PO_PN_IDLIGNE).CellType() = New NumberCellType()
        spreadColumns(SAVE_FPS_COL_PO_PN_IDLIGNEPARENT).HeaderText = "IDLIGNEPARENT"
        spreadColumns(SAVE_FPS_COL_PO_PN_IDLIGNEPARENT).Width = FPS_COLWIDTH_ID
        spreadColumns(SAVE_FPS_COL_PO_PN_IDLIGNEPARENT).Visible = False
        spreadColumns(SAVE_FPS_COL_PO_PN_IDLIGNEPARENT).CellType() = New NumberCellType()
        spreadColumns(SAVE_FPS_COL_PO_PN_IDLIGNEREAPPRO).HeaderText = "IDLIGNEREAPPRO"
        spreadColumns(SAVE_FPS_COL_PO_PN_IDLIGNEREAPPRO).Width = FPS_COLWIDTH_ID
        spreadColumns(SAVE_FPS_COL_PO_PN_IDLIGNEREAPPRO).Visible = False
        spreadColumns(SAVE_FPS_COL_PO_PN_IDLIGNEREAPPRO).CellType() = New NumberCellType()
        spreadColumns(SAVE_FPS_COL_PO_PN_IDPN).HeaderText = "IDPN"
        spreadColumns(SAVE_FPS_COL_PO_PN_IDPN).Width = FPS_COLWIDTH_ID
        spreadColumns(SAVE_FPS_COL_PO_PN_IDPN).Visible = False
        spreadColumns(SAVE_FPS_COL_PO_PN_IDPN).CellType() = New NumberCellType()
        spreadColumns(SAVE_FPS_COL_PO_PN_IDCOND).HeaderText = "IDCOND"
        spreadColumns(SAVE_FPS_COL_PO_PN_IDCOND).Width = FPS_COLWIDTH_ID
        spreadColumns(SAVE_FPS_COL_PO_PN_IDCOND).Visible = False
        spreadColumns(SAVE_FPS_COL_PO_PN_IDCOND).CellType() = New NumberCellType()
        spreadColumns(SAVE_FPS_COL_PO_PN_IDUOM).HeaderText = "IDUOM"
        spreadColumns(SAVE_FPS_COL_PO_PN_IDUOM).Width = FPS_COLWIDTH_ID
        spreadColumns(SAVE_FPS_COL_PO_PN_IDUOM).Visible = False
        spreadColumns(SAVE_FPS_COL_PO_PN_IDUOM).CellType() = New NumberCellType()
        spreadColumns(SAVE_FPS_COL_PO_PN_CONVUOMREF).HeaderText = "CONVUOMREF"
        spreadColumns(SAVE_FPS_COL_PO_PN_CONVUOMREF).Width = FPS_COLWIDTH_ID
        spreadColumns(SAVE_FPS_COL_PO_PN_CONVUOMREF).Visible = False
        spreadColumns(SAVE_FPS_COL_PO_PN_CONVUOMREF).CellType() = New NumberCellType()
        spreadColumns(SAVE_FPS_COL_PO_PN_DIVUOM).HeaderText = "DIVUOM"
        spreadColumns(SAVE_FPS_COL_PO_PN_DIVUOM).Width = FPS_COLWIDTH_ID
        spreadColumns(SAVE_FPS_COL_PO_PN_DIVUOM).Visible = False
        ' Unlike its hidden neighbours, this column uses a check box cell, so it holds a
        ' true/false flag rather than a number.
        spreadColumns(SAVE_FPS_COL_PO_PN_DIVUOM).CellType() = New CheckBoxCellType()
        spreadColumns(SAVE_FPS_COL_PO_PN_IDCURRENCY).HeaderText = "IDCURRENCY"
        spreadColumns(SAVE_FPS_COL_PO_PN_IDCURRENCY).Width = FPS_COLWIDTH_ID
        spreadColumns(SAVE_FPS_COL_PO_PN_IDCURRENCY).Visible = False
        spreadColumns(SAVE_FPS_COL_PO_PN_IDCURRENCY).CellType() = New NumberCellType()
        spreadColumns(SAVE_FPS_COL_PO_PN_IDVENDOR).HeaderText = "IDVENDOR"
        spreadColumns(SAVE_FPS_COL_PO_PN_IDVENDOR).Width = FPS_COLWIDTH_ID
        spreadColumns(SAVE_FPS_COL_PO_PN_IDVENDOR).Visible = False
        spreadColumns(SAVE_FPS_COL_PO_PN_IDVENDOR).CellType() = New NumberCellType()
        spreadColumns(SAVE_FPS_COL_PO_PN_IDKITPARENT).HeaderText = "IDKITPARENT"
        spreadColumns(SAVE_FPS_COL_PO_PN_IDKITPARENT).Width = FPS_COLWIDTH_ID
        spreadColumns(SAVE_FPS_COL_PO_PN_IDKITPARENT).Visible = False
        spreadColumns(SAVE_FPS_COL_PO_PN_IDKITPARENT).CellType() = New NumberCellType()
        spreadColumns(SAVE_FPS_COL_PO_PN_KIT).HeaderText = "KIT"
        spreadColumns(SAVE_FPS_COL_PO_PN_KIT).Width = FPS_COLWIDTH_ID
        spreadColumns(SAVE_FPS_COL_PO_PN_KIT).Visible = False
        spreadColumns(SAVE_FPS_COL_PO_PN_KIT).CellType() = New NumberCellType()
        'selection
        spreadColumns(SAVE_FPS_COL_PO_PN_SELECTION).HeaderText = ""
        ' The selection column is forced visible whatever the *_VISIBLE constants say. It is left
        ' unlocked so lines can be ticked, and its check box is centred under an empty header.
        spreadColumns(SAVE_FPS_COL_PO_PN_SELECTION).Width = FPS_COLWIDTH_SELECTION
        spreadColumns(SAVE_FPS_COL_PO_PN_SELECTION).Visible = True
        spreadColumns(SAVE_FPS_COL_PO_PN_SELECTION).CellType() = New CheckBoxCellType()
        'Définition du type de la cellule
        spreadColumns(SAVE_FPS_COL_PO_PN_SELECTION).HAlign = CellHorizontalAlignment.Center
        spreadColumns(SAVE_FPS_COL_PO_PN_SELECTION).Locked = False

        'Part number
        spreadColumns(SAVE_FPS_COL_PO_PN_PN).HeaderText = ressource.GetString("Header_PartNumber")
        spreadColumns(SAVE_FPS_COL_PO_PN_PN).Width = FPS_COLWIDTH_PN
        ' Visibility here follows a configuration constant, whereas Description and TypeAlternate
        ' below are hard-coded hidden; the part number itself is read-only.
        spreadColumns(SAVE_FPS_COL_PO_PN_PN).Visible = FPS_COL_PO_PN_PN_VISIBLE
        spreadColumns(SAVE_FPS_COL_PO_PN_PN).CellType() = New TextCellType()
        'Définition du type de la cellule
        spreadColumns(SAVE_FPS_COL_PO_PN_PN).HAlign = CellHorizontalAlignment.Left
        spreadColumns(SAVE_FPS_COL_PO_PN_PN).Locked = True

        'Description
        spreadColumns(SAVE_FPS_COL_PO_PN_DESCRIPTION).HeaderText = ressource.GetString("Header_Description")
        spreadColumns(SAVE_FPS_COL_PO_PN_DESCRIPTION).Width = FPS_COLWIDTH_DESCRIPTION
        spreadColumns(SAVE_FPS_COL_PO_PN_DESCRIPTION).Visible = False
        spreadColumns(SAVE_FPS_COL_PO_PN_DESCRIPTION).CellType() = New TextCellType()
        'Définition du type de la cellule
        spreadColumns(SAVE_FPS_COL_PO_PN_DESCRIPTION).HAlign = CellHorizontalAlignment.Left
        spreadColumns(SAVE_FPS_COL_PO_PN_DESCRIPTION).Locked = True

        'TypeAlternate
        spreadColumns(SAVE_FPS_COL_PO_PN_TYPEALTERNATE).HeaderText = ressource.GetString("Header_TypeAlternate")
        spreadColumns(SAVE_FPS_COL_PO_PN_TYPEALTERNATE).Width = FPS_COLWIDTH_TYPEALTERNATE
        spreadColumns(SAVE_FPS_COL_PO_PN_TYPEALTERNATE).Visible = False
        spreadColumns(SAVE_FPS_COL_PO_PN_TYPEALTERNATE).CellType() = New TextCellType()
        'Définition du type de la cellule
        spreadColumns(SAVE_FPS_COL_PO_PN_TYPEALTERNATE).HAlign = CellHorizontalAlignment.Left
        spreadColumns(SAVE_FPS_COL_PO_PN_TYPEALTERNATE).Locked = True
        'charact. 
        For i As Integer = 0 To FPS_COL_PO_PN_NBCHARACTERISTIC - 1
            ' This is reset to Nothing on every pass. A VB local declared inside a loop without an
            ' initializer keeps its value from the previous iteration, so without the reset a list
            ' characteristic's combo would carry over to a following numeric one.
            Dim NewItem As CSpreadCombo = Nothing
            'alimence la liste déroulante si besoin
            If CType(TabCaracteristiques(i), CCharacteristic).Liste Then
                ' The array is sized from the upper bound of Valeurs, so a characteristic with
                ' three values (bound 2) yields three ComboItems in the same order. An empty
                ' Valeurs has bound -1, which gives an empty array and a combo with no items; a
                ' Valeurs of Nothing throws on GetUpperBound.
                Dim NumValues(CType(TabCaracteristiques(i), CCharacteristic).Valeurs.GetUpperBound(0)) As ComboItem
                For j As Integer = 0 To CType(TabCaracteristiques(i), CCharacteristic).Valeurs.GetUpperBound(0)
                    NumValues(j) = New ComboItem()
                    NumValues(j).m_ID = CType(TabCaracteristiques(i), CCharacteristic).Valeurs(j).IDValeur
                    NumValues(j).m_Libelle = CType(TabCaracteristiques(i), CCharacteristic).Valeurs(j).Libelle
                Next j

                ' Each list characteristic gets its own CSpreadCombo instance built from the
                ' copied ID and label pairs.
                NewItem = New CSpreadCombo(NumValues, -1)
            End If
            ' The header is the characteristic's own name rather than a resource string.
            spreadColumns(SAVE_FPS_COL_PO_PN_CHARACTERISTIC + i).HeaderText = CType(TabCaracteristiques(i), CCharacteristic).Caracteristique
            spreadColumns(SAVE_FPS_COL_PO_PN_CHARACTERISTIC + i).Width = FPS_COLWIDTH_CHARACTERISTIC
            ' Characteristic columns start hidden and locked whatever their cell type. Each one
            ' sits at the block start plus the loop index, so the third characteristic lands at
            ' SAVE_FPS_COL_PO_PN_CHARACTERISTIC + 2.
            spreadColumns(SAVE_FPS_COL_PO_PN_CHARACTERISTIC + i).Visible = False
            spreadColumns(SAVE_FPS_COL_PO_PN_CHARACTERISTIC + i).HAlign = CellHorizontalAlignment.Right
            spreadColumns(SAVE_FPS_COL_PO_PN_CHARACTERISTIC + i).Locked = True
            If NewItem IsNot Nothing Then
                spreadColumns(SAVE_FPS_COL_PO_PN_CHARACTERISTIC + i).CellType() = NewItem
            Else
                ' Non-list characteristics fall back to a plain numeric cell.
                spreadColumns(SAVE_FPS_COL_PO_PN_CHARACTERISTIC + i).CellType() = New NumberCellType()
            End If
        Next


        'CD
        spreadColumns(SAVE_FPS_COL_PO_PN_COND).HeaderText = ressource.GetString("Header_Cond")
        spreadColumns(SAVE_FPS_COL_PO_PN_COND).Width = FPS_COLWIDTH_CD
        ' The condition and unit columns get no cell type in this method, only alignment and a
        ' lock, and their visibility follows constants.
        spreadColumns(SAVE_FPS_COL_PO_PN_COND).Visible = FPS_COL_PO_PN_COND_VISIBLE
        'Définition du type de la cellule
        spreadColumns(SAVE_FPS_COL_PO_PN_COND).HAlign = CellHorizontalAlignment.Left
        spreadColumns(SAVE_FPS_COL_PO_PN_COND).Locked = True
        'UOM
        spreadColumns(SAVE_FPS_COL_PO_PN_UOM).HeaderText = ressource.GetString("Header_UOM")
        spreadColumns(SAVE_FPS_COL_PO_PN_UOM).Width = FPS_COLWIDTH_UOM
        spreadColumns(SAVE_FPS_COL_PO_PN_UOM).Visible = FPS_COL_PO_PN_UOM_VISIBLE
        'Définition du type de la cellule
        spreadColumns(SAVE_FPS_COL_PO_PN_UOM).HAlign = CellHorizontalAlignment.Left
        spreadColumns(SAVE_FPS_COL_PO_PN_UOM).Locked = True
        'Qty
        spreadColumns(SAVE_FPS_COL_PO_PN_QTY).HeaderText = ressource.GetString("Header_Qty")
        spreadColumns(SAVE_FPS_COL_PO_PN_QTY).Width = FPS_COLWIDTH_QTY
        spreadColumns(SAVE_FPS_COL_PO_PN_QTY).Visible = FPS_COL_PO_PN_QTY_VISIBLE
        'Définition du type de la cellule
        Dim FpsCellQty As New FarPoint.Win.Spread.CellType.NumberCellType
        ' One two-decimal NumberCellType is created here and reused by the received-quantity
        ' column, so changing its settings alters both columns.
        FpsCellQty.DecimalPlaces = 2
        spreadColumns(SAVE_FPS_COL_PO_PN_QTY).CellType() = FpsCellQty
        spreadColumns(SAVE_FPS_COL_PO_PN_QTY).HAlign = CellHorizontalAlignment.Right
        ' The ordered quantity is editable; the received quantity below is locked.
        spreadColumns(SAVE_FPS_COL_PO_PN_QTY).Locked = False
        'Qty Received
        spreadColumns(SAVE_FPS_COL_PO_PN_QTYRECEIVED).HeaderText = ressource.GetString("Header_QteReceived")
        spreadColumns(SAVE_FPS_COL_PO_PN_QTYRECEIVED).Width = FPS_COLWIDTH_QTY
        spreadColumns(SAVE_FPS_COL_PO_PN_QTYRECEIVED).Visible = True
        'Définition du type de la cellule
        spreadColumns(SAVE_FPS_COL_PO_PN_QTYRECEIVED).CellType() = FpsCellQty
        spreadColumns(SAVE_FPS_COL_PO_PN_QTYRECEIVED).HAlign = CellHorizontalAlignment.Right
        spreadColumns(SAVE_FPS_COL_PO_PN_QTYRECEIVED).Locked = True
        'StoreRece
        spreadColumns(SAVE_FPS_COL_PO_PN_STORERECE).HeaderText = ressource.GetString("Header_ReceivingStore")
        spreadColumns(SAVE_FPS_COL_PO_PN_STORERECE).Width = FPS_COLWIDTH_THIRD
        spreadColumns(SAVE_FPS_COL_PO_PN_STORERECE).Visible = FPS_COL_PO_PN_STORERECE_VISIBLE
        ' The receiving store and stock unit columns are left unlocked but get no cell type here.
        spreadColumns(SAVE_FPS_COL_PO_PN_STORERECE).Locked = False
        'StockUOM
        spreadColumns(SAVE_FPS_COL_PO_PN_STOCKUOM).HeaderText = ressource.GetString("Header_StockUOM")
        spreadColumns(SAVE_FPS_COL_PO_PN_STOCKUOM).Width = FPS_COLWIDTH_UOM
        spreadColumns(SAVE_FPS_COL_PO_PN_STOCKUOM).Visible = FPS_COL_PO_PN_STOCKUOM_VISIBLE
        spreadColumns(SAVE_FPS_COL_PO_PN_STOCKUOM).Locked = False
        'PU
        spreadColumns(SAVE_FPS_COL_PO_PN_UNITPRICE).HeaderText = ressource.GetString("Header_UnitPrice")
        spreadColumns(SAVE_FPS_COL_PO_PN_UNITPRICE).Width = FPS_COLWIDTH_PRICE
        spreadColumns(SAVE_FPS_COL_PO_PN_UNITPRICE).Visible = FPS_COL_PO_PN_UNITPRICE_VISIBLE
        'Définition du type de la cellule
        spreadColumns(SAVE_FPS_COL_PO_PN_UNITPRICE).CellType() = PriceCell
        spreadColumns(SAVE_FPS_COL_PO_PN_UNITPRICE).HAlign = CellHorizontalAlignment.Right
        spreadColumns(SAVE_FPS_COL_PO_PN_UNITPRICE).Locked = False
        'devise
        spreadColumns(SAVE_FPS_COL_PO_PN_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        spreadColumns(SAVE_FPS_COL_PO_PN_CURRENCY).Visible = FPS_COL_PO_PN_UNITPRICE_VISIBLE
        'Définition du type de la cellule
        spreadColumns(SAVE_FPS_COL_PO_PN_CURRENCY).CellType() = New TextCellType()
        spreadColumns(SAVE_FPS_COL_PO_PN_CURRENCY).HAlign = CellHorizontalAlignment.Left
        spreadColumns(SAVE_FPS_COL_PO_PN_CURRENCY).Locked = True
        'fournisseur
        spreadColumns(SAVE_FPS_COL_PO_PN_VENDOR).HeaderText = ressource.GetString("Header_Vendor")
        spreadColumns(SAVE_FPS_COL_PO_PN_VENDOR).Width = FPS_COLWIDTH_THIRD
        spreadColumns(SAVE_FPS_COL_PO_PN_VENDOR).Visible = FPS_COL_PO_PN_VENDOR_VISIBLE
        'Définition du type de la cellule
        spreadColumns(SAVE_FPS_COL_PO_PN_VENDOR).CellType() = New TextCellType()
        spreadColumns(SAVE_FPS_COL_PO_PN_VENDOR).HAlign = CellHorizontalAlignment.Left
        spreadColumns(SAVE_FPS_COL_PO_PN_VENDOR).Locked = True
        'MOQ
        spreadColumns(SAVE_FPS_COL_PO_PN_MOQ).HeaderText = ressource.GetString("Header_MOQ")
        spreadColumns(SAVE_FPS_COL_PO_PN_MOQ).Width = FPS_COLWIDTH_QTY
        ' MOQ, MOV, MLV, minimum and maximum are all hidden and locked whatever their *_VISIBLE
        ' constants say. In this method those constants are consulted only when the column groups
        ' are built.
        spreadColumns(SAVE_FPS_COL_PO_PN_MOQ).Visible = False
        'Définition du type de la cellule
        spreadColumns(SAVE_FPS_COL_PO_PN_MOQ).CellType() = New NumberCellType()
        spreadColumns(SAVE_FPS_COL_PO_PN_MOQ).HAlign = CellHorizontalAlignment.Left
        spreadColumns(SAVE_FPS_COL_PO_PN_MOQ).Locked = True
        'MOV
        spreadColumns(SAVE_FPS_COL_PO_PN_MOV).HeaderText = ressource.GetString("Header_MOV")
        spreadColumns(SAVE_FPS_COL_PO_PN_MOV).Width = FPS_COLWIDTH_PRICE
        spreadColumns(SAVE_FPS_COL_PO_PN_MOV).Visible = False
        'Définition du type de la cellule
        spreadColumns(SAVE_FPS_COL_PO_PN_MOV).CellType() = PriceCell
        spreadColumns(SAVE_FPS_COL_PO_PN_MOV).HAlign = CellHorizontalAlignment.Left
        spreadColumns(SAVE_FPS_COL_PO_PN_MOV).Locked = True
        'MLV
        spreadColumns(SAVE_FPS_COL_PO_PN_MLV).HeaderText = ressource.GetString("Header_MLV")
        spreadColumns(SAVE_FPS_COL_PO_PN_MLV).Width = FPS_COLWIDTH_PRICE
        spreadColumns(SAVE_FPS_COL_PO_PN_MLV).Visible = False
        'Définition du type de la cellule
        spreadColumns(SAVE_FPS_COL_PO_PN_MLV).CellType() = PriceCell
        spreadColumns(SAVE_FPS_COL_PO_PN_MLV).HAlign = CellHorizontalAlignment.Left
        spreadColumns(SAVE_FPS_COL_PO_PN_MLV).Locked = True
        'Minimum
        spreadColumns(SAVE_FPS_COL_PO_PN_MIN).HeaderText = ressource.GetString("Header_MinQty")
        spreadColumns(SAVE_FPS_COL_PO_PN_MIN).Width = FPS_COLWIDTH_QTY
        spreadColumns(SAVE_FPS_COL_PO_PN_MIN).Visible = False
        'Définition du type de la cellule
        spreadColumns(SAVE_FPS_COL_PO_PN_MIN).CellType() = New NumberCellType()
        spreadColumns(SAVE_FPS_COL_PO_PN_MIN).HAlign = CellHorizontalAlignment.Left
        spreadColumns(SAVE_FPS_COL_PO_PN_MIN).Locked = True
        'Maximum
        spreadColumns(SAVE_FPS_COL_PO_PN_MAX).HeaderText = ressource.GetString("Header_MaxQty")
        spreadColumns(SAVE_FPS_COL_PO_PN_MAX).Width = FPS_COLWIDTH_QTY
        spreadColumns(SAVE_FPS_COL_PO_PN_MAX).Visible = False
        'Définition du type de la cellule
        spreadColumns(SAVE_FPS_COL_PO_PN_MAX).CellType() = New NumberCellType()
        spreadColumns(SAVE_FPS_COL_PO_PN_MAX).HAlign = CellHorizontalAlignment.Left
        spreadColumns(SAVE_FPS_COL_PO_PN_MAX).Locked = True

        'Lead Time
        spreadColumns(SAVE_FPS_COL_PO_PN_LEADTIME).HeaderText = ressource.GetString("Header_LeadTime")
        spreadColumns(SAVE_FPS_COL_PO_PN_LEADTIME).Width = FPS_COLWIDTH_LEADTIME
        spreadColumns(SAVE_FPS_COL_PO_PN_LEADTIME).Visible = False
        'Définition du type de la cellule
        Dim FpsCellLeadTime As New FarPoint.Win.Spread.CellType.NumberCellType
        ' Lead time gets its own zero-decimal numeric cell, centred and editable, and starts
        ' hidden.
        FpsCellLeadTime.DecimalPlaces = 0
        spreadColumns(SAVE_FPS_COL_PO_PN_LEADTIME).CellType() = FpsCellLeadTime
        spreadColumns(SAVE_FPS_COL_PO_PN_LEADTIME).HAlign = CellHorizontalAlignment.Center
        spreadColumns(SAVE_FPS_COL_PO_PN_LEADTIME).Locked = False

        'Lead Time Unit
        spreadColumns(SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).HeaderText = ""
        ' The unit and date columns of the lead-time group have empty headers. The unit column
        ' gets no cell type here, while the date column uses the shared DateCell.
        spreadColumns(SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).Width = FPS_COLWIDTH_LEADTIMEUNIT
        spreadColumns(SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).Visible = False
        'Définition du type de la cellule
        spreadColumns(SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).HAlign = CellHorizontalAlignment.Left
        spreadColumns(SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).Locked = False
        'Lead Time Date
        spreadColumns(SAVE_FPS_COL_PO_PN_LEADTIMEDATE).HeaderText = ""
        spreadColumns(SAVE_FPS_COL_PO_PN_LEADTIMEDATE).Width = FPS_COLWIDTH_DATE
        spreadColumns(SAVE_FPS_COL_PO_PN_LEADTIMEDATE).Visible = False
        'Définition du type de la cellule
        spreadColumns(SAVE_FPS_COL_PO_PN_LEADTIMEDATE).HAlign = CellHorizontalAlignment.Right
        spreadColumns(SAVE_FPS_COL_PO_PN_LEADTIMEDATE).CellType() = DateCell
        spreadColumns(SAVE_FPS_COL_PO_PN_LEADTIMEDATE).Locked = False
        'Costs
        spreadColumns(SAVE_FPS_COL_PO_PN_COSTS).HeaderText = ressource.GetString("Header_Costs")
        spreadColumns(SAVE_FPS_COL_PO_PN_COSTS).Width = FPS_COLWIDTH_PRICE
        spreadColumns(SAVE_FPS_COL_PO_PN_COSTS).Visible = False
        'Définition du type de la cellule
        spreadColumns(SAVE_FPS_COL_PO_PN_COSTS).CellType() = PriceCell
        spreadColumns(SAVE_FPS_COL_PO_PN_COSTS).HAlign = CellHorizontalAlignment.Right
        spreadColumns(SAVE_FPS_COL_PO_PN_COSTS).Locked = True
        'devise pour Costs
        spreadColumns(SAVE_FPS_COL_PO_PN_COSTS_CURRENCY).HeaderText = ""
        spreadColumns(SAVE_FPS_COL_PO_PN_COSTS_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        spreadColumns(SAVE_FPS_COL_PO_PN_COSTS_CURRENCY).Visible = False
        'Définition du type de la cellule
        spreadColumns(SAVE_FPS_COL_PO_PN_COSTS_CURRENCY).CellType() = New TextCellType()
        spreadColumns(SAVE_FPS_COL_PO_PN_COSTS_CURRENCY).HAlign = CellHorizontalAlignment.Left
        spreadColumns(SAVE_FPS_COL_PO_PN_COSTS_CURRENCY).Locked = True
        'bouton
        'Définition du type de la cellule
        ButtonCell = New ButtonCellType()
        ButtonCell.Text = "..."
        spreadColumns(SAVE_FPS_COL_PO_PN_COSTS_BUTTON).HeaderText = ""
        spreadColumns(SAVE_FPS_COL_PO_PN_COSTS_BUTTON).Width = FPS_COLWIDTH_BUTTON
        spreadColumns(SAVE_FPS_COL_PO_PN_COSTS_BUTTON).Visible = False
        spreadColumns(SAVE_FPS_COL_PO_PN_COSTS_BUTTON).CellType() = ButtonCell
        spreadColumns(SAVE_FPS_COL_PO_PN_COSTS_BUTTON).Locked = False
        'Certification
        spreadColumns(SAVE_FPS_COL_PO_PN_CERTIFICATION).HeaderText = ressource.GetString("Header_Certification")
        spreadColumns(SAVE_FPS_COL_PO_PN_CERTIFICATION).Width = FPS_COLWIDTH_CERTIFICATION
        spreadColumns(SAVE_FPS_COL_PO_PN_CERTIFICATION).Visible = False
        spreadColumns(SAVE_FPS_COL_PO_PN_CERTIFICATION).CellType() = New GeneralCellType()
        spreadColumns(SAVE_FPS_COL_PO_PN_CERTIFICATION).HAlign = CellHorizontalAlignment.Center
        spreadColumns(SAVE_FPS_COL_PO_PN_CERTIFICATION).Locked = True
        'bouton
        'Définition du type de la cellule
        spreadColumns(SAVE_FPS_COL_PO_PN_CERTIFICATION_BUTTON).HeaderText = ""
        spreadColumns(SAVE_FPS_COL_PO_PN_CERTIFICATION_BUTTON).Width = FPS_COLWIDTH_BUTTON
        spreadColumns(SAVE_FPS_COL_PO_PN_CERTIFICATION_BUTTON).Visible = False
        spreadColumns(SAVE_FPS_COL_PO_PN_CERTIFICATION_BUTTON).CellType() = ButtonCell
        ' The certification button shares the cell type but is locked, unlike the unlocked costs
        ' button.
        spreadColumns(SAVE_FPS_COL_PO_PN_CERTIFICATION_BUTTON).Locked = True

        'incoterms
        spreadColumns(SAVE_FPS_COL_PO_PN_INCOTERM).HeaderText = ressource.GetString("Header_Incoterms")
        spreadColumns(SAVE_FPS_COL_PO_PN_INCOTERM).Width = FPS_COLWIDTH_INCOTERM
        spreadColumns(SAVE_FPS_COL_PO_PN_INCOTERM).Visible = False
        'Définition du type de la cellule
        spreadColumns(SAVE_FPS_COL_PO_PN_INCOTERM).HAlign = CellHorizontalAlignment.Center
        spreadColumns(SAVE_FPS_COL_PO_PN_INCOTERM).Locked = False

        'tiersdest
        spreadColumns(SAVE_FPS_COL_PO_PN_TIERSDEST).HeaderText = ressource.GetString("Header_EndUser")
        spreadColumns(SAVE_FPS_COL_PO_PN_TIERSDEST).Width = FPS_COLWIDTH_THIRD
        spreadColumns(SAVE_FPS_COL_PO_PN_TIERSDEST).Visible = FPS_COL_PO_PN_TIERSDEST_VISIBLE
        'Définition du type de la cellule
        spreadColumns(SAVE_FPS_COL_PO_PN_TIERSDEST).CellType() = New TextCellType()
        spreadColumns(SAVE_FPS_COL_PO_PN_TIERSDEST).HAlign = CellHorizontalAlignment.Left
        spreadColumns(SAVE_FPS_COL_PO_PN_TIERSDEST).Locked = True

        'NumReq
        spreadColumns(SAVE_FPS_COL_PO_PN_REQNUMBER).HeaderText = ressource.GetString("Header_RequisitionNumber")
        spreadColumns(SAVE_FPS_COL_PO_PN_REQNUMBER).Width = FPS_COLWIDTH_NUMDOC
        ' The requisition number takes its visibility from the end-user constant, so the two
        ' columns show and hide together.
        spreadColumns(SAVE_FPS_COL_PO_PN_REQNUMBER).Visible = FPS_COL_PO_PN_TIERSDEST_VISIBLE
        spreadColumns(SAVE_FPS_COL_PO_PN_REQNUMBER).CellType() = New TextCellType()
        spreadColumns(SAVE_FPS_COL_PO_PN_REQNUMBER).HAlign = CellHorizontalAlignment.Left
        spreadColumns(SAVE_FPS_COL_PO_PN_REQNUMBER).Locked = True

        'Priority
        spreadColumns(SAVE_FPS_COL_PO_PN_PRIORITY).HeaderText = ressource.GetString("Header_Priority")
        spreadColumns(SAVE_FPS_COL_PO_PN_PRIORITY).Width = FPS_COLWIDTH_PRIORITY
        spreadColumns(SAVE_FPS_COL_PO_PN_PRIORITY).Visible = FPS_COL_PO_PN_PRIORITY_VISIBLE
        'Définition du type de la cellule
        Dim FpsCellPrior As New FarPoint.Win.Spread.CellType.NumberCellType
        ' Priority uses its own integer-only numeric cell, centred and editable.
        FpsCellPrior.DecimalPlaces = 0
        spreadColumns(SAVE_FPS_COL_PO_PN_PRIORITY).CellType() = FpsCellPrior
        spreadColumns(SAVE_FPS_COL_PO_PN_PRIORITY).HAlign = CellHorizontalAlignment.Center
        spreadColumns(SAVE_FPS_COL_PO_PN_PRIORITY).Locked = False

        'rfq Number
        spreadColumns(SAVE_FPS_COL_PO_PN_RFQNUMBER).HeaderText = ressource.GetString("Header_RFQNumber")
        spreadColumns(SAVE_FPS_COL_PO_PN_RFQNUMBER).Width = FPS_COLWIDTH_NUMDOC
        spreadColumns(SAVE_FPS_COL_PO_PN_RFQNUMBER).Visible = FPS_COL_PO_PN_RFQNUMBER_VISIBLE
        spreadColumns(SAVE_FPS_COL_PO_PN_RFQNUMBER).CellType() = New TextCellType()
        spreadColumns(SAVE_FPS_COL_PO_PN_RFQNUMBER).HAlign = CellHorizontalAlignment.Center
        spreadColumns(SAVE_FPS_COL_PO_PN_RFQNUMBER).Locked = True

        ' Collects column groups as two-element integer arrays for InitSpreadDevisEtCommande. A
        ' group is added only when at least one of its *_VISIBLE constants is true, so with all of
        ' them false the list stays empty.
        Dim TabColumnsSep As ArrayList = New ArrayList
        ' This test reads the constants, not the Visible values assigned above, so a group can be
        ' added even though its columns were set hidden.
        If FPS_COL_PO_PN_DESCRIPTION_VISIBLE OrElse FPS_COL_PO_PN_TYPEALTERNATE_VISIBLE OrElse FPS_COL_PO_PN_CHARACTERISTIC_VISIBLE Then
            ' The second value grows with the characteristic count: with N = 5 the pair is
            ' {SAVE_FPS_COL_PO_PN_PN, 8}.
            Dim TabColHead() As Integer = {SAVE_FPS_COL_PO_PN_PN, 3 + FPS_COL_PO_PN_NBCHARACTERISTIC}
            TabColumnsSep.Add(TabColHead)
        End If
        If FPS_COL_PO_PN_MOQ_VISIBLE OrElse FPS_COL_PO_PN_MOV_VISIBLE OrElse FPS_COL_PO_PN_MLV_VISIBLE OrElse FPS_COL_PO_PN_MIN_VISIBLE OrElse FPS_COL_PO_PN_MAX_VISIBLE OrElse FPS_COL_PO_PN_LEADTIME_VISIBLE OrElse FPS_COL_PO_PN_COSTS_VISIBLE OrElse FPS_COL_PO_PN_CERTIFICATION_VISIBLE OrElse FPS_COL_PO_PN_INCOTERM_VISIBLE Then
            ' This group starts at the vendor column and has a fixed second value of 14,
            ' independent of N.
            Dim TabColHead() As Integer = {SAVE_FPS_COL_PO_PN_VENDOR, 14}
            TabColumnsSep.Add(TabColHead)
        End If

        ' The column array, the groups, the value 0 and extended selection mode are passed
        ' together. This is the only place the local descriptors are used, so nothing set above
        ' reaches the sheet except through this call.
        InitSpreadDevisEtCommande(SheetView, spreadColumns, TabColumnsSep, 0, OperationMode.ExtendedSelect)

        ' Applied to the FPS_PO control after initialisation: typing into a cell replaces its
        ' contents, and text tips use the floating policy.
        FPS_PO.EditModeReplace = True
        FPS_PO.TextTipPolicy = TextTipPolicy.Floating

        ' The frozen count is set on the FPS_PO_Sheet1 field rather than the SheetView parameter.
        ' It keeps the first 19 columns fixed during horizontal scrolling.
        FPS_PO_Sheet1.FrozenColumnCount = 19

        'MERGE DES ENTETES 
        SheetView.ColumnHeader.Cells(0, SAVE_FPS_COL_PO_PN_UNITPRICE).ColumnSpan = 2
        SheetView.ColumnHeader.Cells(0, SAVE_FPS_COL_PO_PN_TIERSDEST).ColumnSpan = 2
        SheetView.ColumnHeader.Cells(0, SAVE_FPS_COL_PO_PN_LEADTIME).ColumnSpan = 2
        SheetView.ColumnHeader.Cells(0, SAVE_FPS_COL_PO_PN_COSTS).ColumnSpan = 3
        SheetView.ColumnHeader.Cells(0, SAVE_FPS_COL_PO_PN_CERTIFICATION).ColumnSpan = 2
        ' Row 1 is merged separately and not always with the same span: lead time covers two cells
        ' in row 0 but three here, and the end-user column is merged only in row 0. These calls
        ' need the column header to have at least two rows when they run.
        SheetView.ColumnHeader.Cells(1, SAVE_FPS_COL_PO_PN_UNITPRICE).ColumnSpan = 2
        SheetView.ColumnHeader.Cells(1, SAVE_FPS_COL_PO_PN_LEADTIME).ColumnSpan = 3
        SheetView.ColumnHeader.Cells(1, SAVE_FPS_COL_PO_PN_COSTS).ColumnSpan = 3
        SheetView.ColumnHeader.Cells(1, SAVE_FPS_COL_PO_PN_CERTIFICATION).ColumnSpan = 2

    End Sub

End Class
