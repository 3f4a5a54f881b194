' Lays out the purchase-order grid FPS_PO and keeps its sheets consistent. MiseEnFormeSpread
' describes every column. InitComboSpread adds the lead-time-unit and incoterm combo cell types.
' AjouteSheetView runs both on each added sheet and then copies the selection settings of
' FPS_PO_Sheet1. AfficheNumeroItem reads the hidden IDPN and IDCOND columns from that layout to
' number rows and to total split quantities. The cached combo fields and the PriceCell and
' DateCell instances are reused across sheets, so a change to one shows on every sheet. InitCombos
' fills the site list that VerifChampsObligatoires checks afterwards.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports TalvoVia

Partial Public Class CTabGlobalPO
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Builds one SpreadColumn description per grid column, indexed by the SAVE_FPS_COL_PO_PN_*
    ''' constants, and hands them with the column groups to InitSpreadDevisEtCommande. It then sets
    ''' control-wide options and header spans. The characteristic columns are generated from
    ''' TabCaracteristiques, which must hold at least FPS_COL_PO_PN_NBCHARACTERISTIC items or the
    ''' loop fails on Item(j). AjouteSheetView calls it for every sheet it adds.
    ''' </summary>
    Public Sub MiseEnFormeSpread(ByRef SheetView As SheetView)

        ' The upper bound is 43 plus the characteristic count, so with 3 characteristics the array
        ' has 47 slots; every SAVE_FPS_COL_PO_PN_* index, CHARACTERISTIC + j included, must stay
        ' inside that bound.
        Dim colonnes(43 + FPS_COL_PO_PN_NBCHARACTERISTIC) As SpreadColumn

        ' The columns from INDEX down to KIT are hidden keys and flags that code reads rather than
        ' users; they share the FPS_COLWIDTH_ID width.
        colonnes(SAVE_FPS_COL_PO_PN_INDEX).HeaderText = "INDEX"
        colonnes(SAVE_FPS_COL_PO_PN_INDEX).Width = FPS_COLWIDTH_ID
        colonnes(SAVE_FPS_COL_PO_PN_INDEX).Visible = False
        colonnes(SAVE_FPS_COL_PO_PN_INDEX).CellType = New NumberCellType

        colonnes(SAVE_FPS_COL_PO_PN_IDLIGNE).HeaderText = "IDLIGNE"
        colonnes(SAVE_FPS_COL_PO_PN_IDLIGNE).Width = FPS_COLWIDTH_ID
        colonnes(SAVE_FPS_COL_PO_PN_IDLIGNE).Visible = False
        colonnes(SAVE_FPS_COL_PO_PN_IDLIGNE).CellType = New NumberCellType

        colonnes(SAVE_FPS_COL_PO_PN_IDLIGNEPARENT).HeaderText = "IDLIGNEPARENT"
        colonnes(SAVE_FPS_COL_PO_PN_IDLIGNEPARENT).Width = FPS_COLWIDTH_ID
        colonnes(SAVE_FPS_COL_PO_PN_IDLIGNEPARENT).Visible = False
        colonnes(SAVE_FPS_COL_PO_PN_IDLIGNEPARENT).CellType = New NumberCellType

        ' AfficheNumeroItem compares this column and IDCOND between rows to decide item numbers,
        ' so moving or retyping either changes the numbering.
        colonnes(SAVE_FPS_COL_PO_PN_IDPN).HeaderText = "IDPN"
        colonnes(SAVE_FPS_COL_PO_PN_IDPN).Width = FPS_COLWIDTH_ID
        colonnes(SAVE_FPS_COL_PO_PN_IDPN).Visible = False
        colonnes(SAVE_FPS_COL_PO_PN_IDPN).CellType = New NumberCellType

        colonnes(SAVE_FPS_COL_PO_PN_IDCOND).HeaderText = "IDCOND"
        colonnes(SAVE_FPS_COL_PO_PN_IDCOND).Width = FPS_COLWIDTH_ID
        colonnes(SAVE_FPS_COL_PO_PN_IDCOND).Visible = False
        colonnes(SAVE_FPS_COL_PO_PN_IDCOND).CellType = New NumberCellType

        colonnes(SAVE_FPS_COL_PO_PN_IDUOM).HeaderText = "IDUOM"
        colonnes(SAVE_FPS_COL_PO_PN_IDUOM).Width = FPS_COLWIDTH_ID
        colonnes(SAVE_FPS_COL_PO_PN_IDUOM).Visible = False
        colonnes(SAVE_FPS_COL_PO_PN_IDUOM).CellType = New NumberCellType

        colonnes(SAVE_FPS_COL_PO_PN_CONVUOMREF).HeaderText = "CONVUOMREF"
        colonnes(SAVE_FPS_COL_PO_PN_CONVUOMREF).Width = FPS_COLWIDTH_ID
        colonnes(SAVE_FPS_COL_PO_PN_CONVUOMREF).Visible = False
        colonnes(SAVE_FPS_COL_PO_PN_CONVUOMREF).CellType = New NumberCellType

        colonnes(SAVE_FPS_COL_PO_PN_DIVUOM).HeaderText = "DIVUOM"
        colonnes(SAVE_FPS_COL_PO_PN_DIVUOM).Width = FPS_COLWIDTH_ID
        colonnes(SAVE_FPS_COL_PO_PN_DIVUOM).Visible = False
        ' DIVUOM is the one hidden key column with a check-box cell type, so it holds a true/false
        ' flag rather than a number.
        colonnes(SAVE_FPS_COL_PO_PN_DIVUOM).CellType = New CheckBoxCellType

        colonnes(SAVE_FPS_COL_PO_PN_IDCURRENCY).HeaderText = "IDCURRENCY"
        colonnes(SAVE_FPS_COL_PO_PN_IDCURRENCY).Width = FPS_COLWIDTH_ID
        colonnes(SAVE_FPS_COL_PO_PN_IDCURRENCY).Visible = False
        colonnes(SAVE_FPS_COL_PO_PN_IDCURRENCY).CellType = New NumberCellType

        colonnes(SAVE_FPS_COL_PO_PN_IDVENDOR).HeaderText = "IDVENDOR"
        colonnes(SAVE_FPS_COL_PO_PN_IDVENDOR).Width = FPS_COLWIDTH_ID
        colonnes(SAVE_FPS_COL_PO_PN_IDVENDOR).Visible = False
        colonnes(SAVE_FPS_COL_PO_PN_IDVENDOR).CellType = New NumberCellType

        colonnes(SAVE_FPS_COL_PO_PN_IDKITPARENT).HeaderText = "IDKITPARENT"
        colonnes(SAVE_FPS_COL_PO_PN_IDKITPARENT).Width = FPS_COLWIDTH_ID
        colonnes(SAVE_FPS_COL_PO_PN_IDKITPARENT).Visible = False
        colonnes(SAVE_FPS_COL_PO_PN_IDKITPARENT).CellType = New NumberCellType

        colonnes(SAVE_FPS_COL_PO_PN_KIT).HeaderText = "KIT"
        colonnes(SAVE_FPS_COL_PO_PN_KIT).Width = FPS_COLWIDTH_ID
        colonnes(SAVE_FPS_COL_PO_PN_KIT).Visible = False
        colonnes(SAVE_FPS_COL_PO_PN_KIT).CellType = New NumberCellType

        ' The selection column has a blank header and starts hidden, but it is left unlocked so
        ' its check box can be ticked once it is shown.
        colonnes(SAVE_FPS_COL_PO_PN_SELECTION).HeaderText = ""
        colonnes(SAVE_FPS_COL_PO_PN_SELECTION).Width = FPS_COLWIDTH_SELECTION
        colonnes(SAVE_FPS_COL_PO_PN_SELECTION).Visible = False
        colonnes(SAVE_FPS_COL_PO_PN_SELECTION).CellType = New CheckBoxCellType
        colonnes(SAVE_FPS_COL_PO_PN_SELECTION).HAlign = CellHorizontalAlignment.Center
        colonnes(SAVE_FPS_COL_PO_PN_SELECTION).Locked = False

        ' Visible headers come from ressource.GetString, so labels follow the resource strings;
        ' this column's visibility follows FPS_COL_PO_PN_PN_VISIBLE.
        colonnes(SAVE_FPS_COL_PO_PN_PN).HeaderText = ressource.GetString("Header_PartNumber")
        colonnes(SAVE_FPS_COL_PO_PN_PN).Width = FPS_COLWIDTH_PN
        colonnes(SAVE_FPS_COL_PO_PN_PN).Visible = FPS_COL_PO_PN_PN_VISIBLE
        colonnes(SAVE_FPS_COL_PO_PN_PN).CellType = New TextCellType
        colonnes(SAVE_FPS_COL_PO_PN_PN).HAlign = CellHorizontalAlignment.Left
        colonnes(SAVE_FPS_COL_PO_PN_PN).Locked = True

        colonnes(SAVE_FPS_COL_PO_PN_DESCRIPTION).HeaderText = ressource.GetString("Header_Description")
        colonnes(SAVE_FPS_COL_PO_PN_DESCRIPTION).Width = FPS_COLWIDTH_DESCRIPTION
        colonnes(SAVE_FPS_COL_PO_PN_DESCRIPTION).Visible = False
        colonnes(SAVE_FPS_COL_PO_PN_DESCRIPTION).CellType = New TextCellType
        colonnes(SAVE_FPS_COL_PO_PN_DESCRIPTION).HAlign = CellHorizontalAlignment.Left
        colonnes(SAVE_FPS_COL_PO_PN_DESCRIPTION).Locked = True

        colonnes(SAVE_FPS_COL_PO_PN_TYPEALTERNATE).HeaderText = ressource.GetString("Header_TypeAlternate")
        colonnes(SAVE_FPS_COL_PO_PN_TYPEALTERNATE).Width = FPS_COLWIDTH_TYPEALTERNATE
        colonnes(SAVE_FPS_COL_PO_PN_TYPEALTERNATE).Visible = False
        colonnes(SAVE_FPS_COL_PO_PN_TYPEALTERNATE).CellType = New TextCellType
        colonnes(SAVE_FPS_COL_PO_PN_TYPEALTERNATE).HAlign = CellHorizontalAlignment.Left
        colonnes(SAVE_FPS_COL_PO_PN_TYPEALTERNATE).Locked = True

        ' combo holds the cell type chosen for the current characteristic; combosArray is
        ' reallocated for each list characteristic, so each combo gets its own item array.
        Dim combo As CSpreadCombo
        Dim combosArray() As ComboItem

        ' Example: with three characteristics where only the second is a list of four values,
        ' column CHARACTERISTIC + 1 gets a four-item CSpreadCombo and columns CHARACTERISTIC and
        ' CHARACTERISTIC + 2 get NumberCellType.
        For j As Integer = 0 To FPS_COL_PO_PN_NBCHARACTERISTIC - 1
            ' Reset on each pass; without it a non-list characteristic would reuse the combo built
            ' for the previous characteristic.
            combo = Nothing

            If CType(TabCaracteristiques.Item(j), CCharacteristic).Liste Then
                ' Sizing to the upper bound of Valeurs gives one ComboItem per value, each
                ' carrying that value's IDValeur as id and Libelle as label.
                ReDim combosArray(CType(TabCaracteristiques.Item(j), CCharacteristic).Valeurs.GetUpperBound(0))
                For index As Integer = 0 To CType(TabCaracteristiques.Item(j), CCharacteristic).Valeurs.GetUpperBound(0)
                    combosArray(index) = New ComboItem
                    combosArray(index).m_ID = CType(TabCaracteristiques(j), CCharacteristic).Valeurs(index).IDValeur
                    combosArray(index).m_Libelle = CType(TabCaracteristiques(j), CCharacteristic).Valeurs(index).Libelle
                Next

                combo = New CSpreadCombo(combosArray, -1)
            End If

            ' Characteristic headers come from the data (Caracteristique) rather than from
            ' resource strings; all characteristic columns start hidden, locked and right-aligned.
            colonnes(SAVE_FPS_COL_PO_PN_CHARACTERISTIC + j).HeaderText = CType(TabCaracteristiques.Item(j), CCharacteristic).Caracteristique
            colonnes(SAVE_FPS_COL_PO_PN_CHARACTERISTIC + j).Width = FPS_COLWIDTH_CHARACTERISTIC
            colonnes(SAVE_FPS_COL_PO_PN_CHARACTERISTIC + j).Visible = False
            colonnes(SAVE_FPS_COL_PO_PN_CHARACTERISTIC + j).HAlign = CellHorizontalAlignment.Right
            colonnes(SAVE_FPS_COL_PO_PN_CHARACTERISTIC + j).Locked = True

            If combo IsNot Nothing Then
                colonnes(SAVE_FPS_COL_PO_PN_CHARACTERISTIC + j).CellType = combo
            Else
                colonnes(SAVE_FPS_COL_PO_PN_CHARACTERISTIC + j).CellType = New NumberCellType
            End If
        Next

        ' COND and UOM get no CellType in this method, so their type comes from the sheet defaults
        ' or from later code.
        colonnes(SAVE_FPS_COL_PO_PN_COND).HeaderText = ressource.GetString("Header_Cond")
        colonnes(SAVE_FPS_COL_PO_PN_COND).Width = FPS_COLWIDTH_CD
        colonnes(SAVE_FPS_COL_PO_PN_COND).Visible = FPS_COL_PO_PN_COND_VISIBLE
        colonnes(SAVE_FPS_COL_PO_PN_COND).HAlign = CellHorizontalAlignment.Left
        colonnes(SAVE_FPS_COL_PO_PN_COND).Locked = True

        colonnes(SAVE_FPS_COL_PO_PN_UOM).HeaderText = ressource.GetString("Header_UOM")
        colonnes(SAVE_FPS_COL_PO_PN_UOM).Width = FPS_COLWIDTH_UOM
        colonnes(SAVE_FPS_COL_PO_PN_UOM).Visible = FPS_COL_PO_PN_UOM_VISIBLE
        colonnes(SAVE_FPS_COL_PO_PN_UOM).HAlign = CellHorizontalAlignment.Left
        colonnes(SAVE_FPS_COL_PO_PN_UOM).Locked = True

        colonnes(SAVE_FPS_COL_PO_PN_QTY).HeaderText = ressource.GetString("Header_Qty")
        colonnes(SAVE_FPS_COL_PO_PN_QTY).Width = FPS_COLWIDTH_QTY
        colonnes(SAVE_FPS_COL_PO_PN_QTY).Visible = FPS_COL_PO_PN_QTY_VISIBLE
        ' Quantities show two decimals; a separate NumberCellType is created so this setting does
        ' not reach the other numeric columns.
        Dim nbCellType As New NumberCellType
        nbCellType.DecimalPlaces = 2
        colonnes(SAVE_FPS_COL_PO_PN_QTY).CellType = nbCellType
        colonnes(SAVE_FPS_COL_PO_PN_QTY).HAlign = CellHorizontalAlignment.Right
        colonnes(SAVE_FPS_COL_PO_PN_QTY).Locked = True

        colonnes(SAVE_FPS_COL_PO_PN_STOCKUOM).HeaderText = ressource.GetString("Header_StockUOM")
        colonnes(SAVE_FPS_COL_PO_PN_STOCKUOM).Width = FPS_COLWIDTH_UOM
        colonnes(SAVE_FPS_COL_PO_PN_STOCKUOM).Visible = FPS_COL_PO_PN_STOCKUOM_VISIBLE
        colonnes(SAVE_FPS_COL_PO_PN_STOCKUOM).CellType = New TextCellType
        colonnes(SAVE_FPS_COL_PO_PN_STOCKUOM).Locked = True

        colonnes(SAVE_FPS_COL_PO_PN_STORERECE).HeaderText = ressource.GetString("Header_ReceivingStore")
        colonnes(SAVE_FPS_COL_PO_PN_STORERECE).Width = FPS_COLWIDTH_THIRD
        colonnes(SAVE_FPS_COL_PO_PN_STORERECE).Visible = FPS_COL_PO_PN_STORERECE_VISIBLE
        colonnes(SAVE_FPS_COL_PO_PN_STORERECE).CellType = New TextCellType
        colonnes(SAVE_FPS_COL_PO_PN_STORERECE).Locked = True

        ' The unit price is one of the few editable columns; PriceCell is one shared instance,
        ' also used by MOV, MLV and COSTS.
        colonnes(SAVE_FPS_COL_PO_PN_UNITPRICE).HeaderText = ressource.GetString("Header_UnitPrice")
        colonnes(SAVE_FPS_COL_PO_PN_UNITPRICE).Width = FPS_COLWIDTH_PRICE
        colonnes(SAVE_FPS_COL_PO_PN_UNITPRICE).Visible = FPS_COL_PO_PN_UNITPRICE_VISIBLE
        colonnes(SAVE_FPS_COL_PO_PN_UNITPRICE).CellType = PriceCell
        colonnes(SAVE_FPS_COL_PO_PN_UNITPRICE).HAlign = CellHorizontalAlignment.Right
        colonnes(SAVE_FPS_COL_PO_PN_UNITPRICE).Locked = False

        ' No header text is set here because the unit-price header cells are spanned over this
        ' column below; its visibility follows the unit-price flag, so the two columns appear
        ' together.
        colonnes(SAVE_FPS_COL_PO_PN_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        colonnes(SAVE_FPS_COL_PO_PN_CURRENCY).Visible = FPS_COL_PO_PN_UNITPRICE_VISIBLE
        colonnes(SAVE_FPS_COL_PO_PN_CURRENCY).CellType = New TextCellType
        colonnes(SAVE_FPS_COL_PO_PN_CURRENCY).HAlign = CellHorizontalAlignment.Left
        colonnes(SAVE_FPS_COL_PO_PN_CURRENCY).Locked = True

        colonnes(SAVE_FPS_COL_PO_PN_VENDOR).HeaderText = ressource.GetString("Header_Vendor")
        colonnes(SAVE_FPS_COL_PO_PN_VENDOR).Width = FPS_COLWIDTH_THIRD
        colonnes(SAVE_FPS_COL_PO_PN_VENDOR).Visible = FPS_COL_PO_PN_VENDOR_VISIBLE
        colonnes(SAVE_FPS_COL_PO_PN_VENDOR).CellType = New TextCellType
        colonnes(SAVE_FPS_COL_PO_PN_VENDOR).HAlign = CellHorizontalAlignment.Left
        colonnes(SAVE_FPS_COL_PO_PN_VENDOR).Locked = True

        ' MOQ, MOV, MLV, MIN and MAX start hidden regardless of their *_VISIBLE flags; those flags
        ' only decide whether the vendor column group is added below.
        colonnes(SAVE_FPS_COL_PO_PN_MOQ).HeaderText = ressource.GetString("Header_MOQ")
        colonnes(SAVE_FPS_COL_PO_PN_MOQ).Width = FPS_COLWIDTH_QTY
        colonnes(SAVE_FPS_COL_PO_PN_MOQ).Visible = False
        colonnes(SAVE_FPS_COL_PO_PN_MOQ).CellType = New NumberCellType
        colonnes(SAVE_FPS_COL_PO_PN_MOQ).HAlign = CellHorizontalAlignment.Left
        colonnes(SAVE_FPS_COL_PO_PN_MOQ).Locked = True

        colonnes(SAVE_FPS_COL_PO_PN_MOV).HeaderText = ressource.GetString("Header_MOV")
        colonnes(SAVE_FPS_COL_PO_PN_MOV).Width = FPS_COLWIDTH_PRICE
        colonnes(SAVE_FPS_COL_PO_PN_MOV).Visible = False
        colonnes(SAVE_FPS_COL_PO_PN_MOV).CellType = PriceCell
        colonnes(SAVE_FPS_COL_PO_PN_MOV).HAlign = CellHorizontalAlignment.Right
        colonnes(SAVE_FPS_COL_PO_PN_MOV).Locked = True

        colonnes(SAVE_FPS_COL_PO_PN_MLV).HeaderText = ressource.GetString("Header_MLV")
        colonnes(SAVE_FPS_COL_PO_PN_MLV).Width = FPS_COLWIDTH_PRICE
        colonnes(SAVE_FPS_COL_PO_PN_MLV).Visible = False
        colonnes(SAVE_FPS_COL_PO_PN_MLV).CellType = PriceCell
        colonnes(SAVE_FPS_COL_PO_PN_MLV).HAlign = CellHorizontalAlignment.Right
        colonnes(SAVE_FPS_COL_PO_PN_MLV).Locked = True

        colonnes(SAVE_FPS_COL_PO_PN_MIN).HeaderText = ressource.GetString("Header_MinQty")
        colonnes(SAVE_FPS_COL_PO_PN_MIN).Width = FPS_COLWIDTH_QTY
        colonnes(SAVE_FPS_COL_PO_PN_MIN).Visible = False
        colonnes(SAVE_FPS_COL_PO_PN_MIN).CellType = New NumberCellType
        colonnes(SAVE_FPS_COL_PO_PN_MIN).HAlign = CellHorizontalAlignment.Left
        colonnes(SAVE_FPS_COL_PO_PN_MIN).Locked = True

        colonnes(SAVE_FPS_COL_PO_PN_MAX).HeaderText = ressource.GetString("Header_MaxQty")
        colonnes(SAVE_FPS_COL_PO_PN_MAX).Width = FPS_COLWIDTH_QTY
        colonnes(SAVE_FPS_COL_PO_PN_MAX).Visible = False
        colonnes(SAVE_FPS_COL_PO_PN_MAX).CellType = New NumberCellType
        colonnes(SAVE_FPS_COL_PO_PN_MAX).HAlign = CellHorizontalAlignment.Left
        colonnes(SAVE_FPS_COL_PO_PN_MAX).Locked = True

        ' Lead time takes whole numbers and is editable; it is followed by an editable unit
        ' column, whose combo InitComboSpread installs, and an editable date column.
        colonnes(SAVE_FPS_COL_PO_PN_LEADTIME).HeaderText = ressource.GetString("Header_LeadTime")
        colonnes(SAVE_FPS_COL_PO_PN_LEADTIME).Width = FPS_COLWIDTH_LEADTIME
        colonnes(SAVE_FPS_COL_PO_PN_LEADTIME).Visible = False
        Dim nbCellLD As New NumberCellType
        nbCellLD.DecimalPlaces = 0
        colonnes(SAVE_FPS_COL_PO_PN_LEADTIME).CellType = nbCellLD
        colonnes(SAVE_FPS_COL_PO_PN_LEADTIME).HAlign = CellHorizontalAlignment.Center
        colonnes(SAVE_FPS_COL_PO_PN_LEADTIME).Locked = False
        colonnes(SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).HeaderText = ""
        colonnes(SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).Width = FPS_COLWIDTH_LEADTIME
        colonnes(SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).Visible = False
        colonnes(SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).HAlign = CellHorizontalAlignment.Left
        colonnes(SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).Locked = False

        colonnes(SAVE_FPS_COL_PO_PN_LEADTIMEDATE).HeaderText = ""
        colonnes(SAVE_FPS_COL_PO_PN_LEADTIMEDATE).Width = FPS_COLWIDTH_DATE
        colonnes(SAVE_FPS_COL_PO_PN_LEADTIMEDATE).Visible = False
        colonnes(SAVE_FPS_COL_PO_PN_LEADTIMEDATE).HAlign = CellHorizontalAlignment.Right

        ' DateCell, like PriceCell, is a single instance assigned here rather than created per
        ' column.
        colonnes(SAVE_FPS_COL_PO_PN_LEADTIMEDATE).CellType = DateCell

        colonnes(SAVE_FPS_COL_PO_PN_LEADTIMEDATE).Locked = False

        colonnes(SAVE_FPS_COL_PO_PN_COSTS).HeaderText = ressource.GetString("Header_Costs")
        colonnes(SAVE_FPS_COL_PO_PN_COSTS).Width = FPS_COLWIDTH_PRICE
        colonnes(SAVE_FPS_COL_PO_PN_COSTS).Visible = False
        colonnes(SAVE_FPS_COL_PO_PN_COSTS).CellType = PriceCell
        colonnes(SAVE_FPS_COL_PO_PN_COSTS).HAlign = CellHorizontalAlignment.Right
        colonnes(SAVE_FPS_COL_PO_PN_COSTS).Locked = True

        colonnes(SAVE_FPS_COL_PO_PN_COSTS_CURRENCY).HeaderText = ""
        colonnes(SAVE_FPS_COL_PO_PN_COSTS_CURRENCY).Width = FPS_COLWIDTH_CURRENCY
        colonnes(SAVE_FPS_COL_PO_PN_COSTS_CURRENCY).Visible = False
        colonnes(SAVE_FPS_COL_PO_PN_COSTS_CURRENCY).CellType = New TextCellType
        colonnes(SAVE_FPS_COL_PO_PN_COSTS_CURRENCY).HAlign = CellHorizontalAlignment.Left
        colonnes(SAVE_FPS_COL_PO_PN_COSTS_CURRENCY).Locked = True

        ' One "..." ButtonCellType is shared by the costs and certification button columns, so
        ' changing its Text changes both.
        Dim imgCostsButton As New ButtonCellType
        imgCostsButton.Text = "..."

        colonnes(SAVE_FPS_COL_PO_PN_COSTS_BUTTON).HeaderText = ""
        colonnes(SAVE_FPS_COL_PO_PN_COSTS_BUTTON).Width = FPS_COLWIDTH_BUTTON
        colonnes(SAVE_FPS_COL_PO_PN_COSTS_BUTTON).Visible = False
        colonnes(SAVE_FPS_COL_PO_PN_COSTS_BUTTON).CellType = imgCostsButton
        colonnes(SAVE_FPS_COL_PO_PN_COSTS_BUTTON).Locked = True

        colonnes(SAVE_FPS_COL_PO_PN_CERTIFICATION).HeaderText = ressource.GetString("Header_Certification")
        colonnes(SAVE_FPS_COL_PO_PN_CERTIFICATION).Width = FPS_COLWIDTH_CERTIFICATION
        colonnes(SAVE_FPS_COL_PO_PN_CERTIFICATION).Visible = False
        ' Certification uses a general, editable cell, unlike the locked text columns around it.
        colonnes(SAVE_FPS_COL_PO_PN_CERTIFICATION).CellType = New GeneralCellType
        colonnes(SAVE_FPS_COL_PO_PN_CERTIFICATION).HAlign = CellHorizontalAlignment.Center
        colonnes(SAVE_FPS_COL_PO_PN_CERTIFICATION).Locked = False

        colonnes(SAVE_FPS_COL_PO_PN_CERTIFICATION_BUTTON).HeaderText = ""
        colonnes(SAVE_FPS_COL_PO_PN_CERTIFICATION_BUTTON).Width = FPS_COLWIDTH_BUTTON
        colonnes(SAVE_FPS_COL_PO_PN_CERTIFICATION_BUTTON).Visible = False
        colonnes(SAVE_FPS_COL_PO_PN_CERTIFICATION_BUTTON).CellType = imgCostsButton
        colonnes(SAVE_FPS_COL_PO_PN_CERTIFICATION_BUTTON).Locked = True

        ' INCOTERM gets no cell type here; InitComboSpread installs the incoterm combo once the
        ' list is loaded.
        colonnes(SAVE_FPS_COL_PO_PN_INCOTERM).HeaderText = ressource.GetString("Header_Incoterms")
        colonnes(SAVE_FPS_COL_PO_PN_INCOTERM).Width = FPS_COLWIDTH_INCOTERM
        colonnes(SAVE_FPS_COL_PO_PN_INCOTERM).Visible = False
        colonnes(SAVE_FPS_COL_PO_PN_INCOTERM).HAlign = CellHorizontalAlignment.Center
        colonnes(SAVE_FPS_COL_PO_PN_INCOTERM).Locked = True

        colonnes(SAVE_FPS_COL_PO_PN_TIERSDEST).HeaderText = ressource.GetString("Header_EndUser")
        colonnes(SAVE_FPS_COL_PO_PN_TIERSDEST).Width = FPS_COLWIDTH_THIRD
        colonnes(SAVE_FPS_COL_PO_PN_TIERSDEST).Visible = False
        colonnes(SAVE_FPS_COL_PO_PN_TIERSDEST).CellType = New TextCellType
        colonnes(SAVE_FPS_COL_PO_PN_TIERSDEST).HAlign = CellHorizontalAlignment.Left
        colonnes(SAVE_FPS_COL_PO_PN_TIERSDEST).Locked = True

        colonnes(SAVE_FPS_COL_PO_PN_REQNUMBER).HeaderText = ressource.GetString("Header_RequisitionNumber")
        colonnes(SAVE_FPS_COL_PO_PN_REQNUMBER).Width = FPS_COLWIDTH_NUMDOC
        colonnes(SAVE_FPS_COL_PO_PN_REQNUMBER).Visible = False
        colonnes(SAVE_FPS_COL_PO_PN_REQNUMBER).CellType = New TextCellType
        colonnes(SAVE_FPS_COL_PO_PN_REQNUMBER).HAlign = CellHorizontalAlignment.Left
        colonnes(SAVE_FPS_COL_PO_PN_REQNUMBER).Locked = True

        colonnes(SAVE_FPS_COL_PO_PN_PRIORITY).HeaderText = ressource.GetString("Header_Priority")
        colonnes(SAVE_FPS_COL_PO_PN_PRIORITY).Width = FPS_COLWIDTH_PRIORITY
        colonnes(SAVE_FPS_COL_PO_PN_PRIORITY).Visible = FPS_COL_PO_PN_PRIORITY_VISIBLE
        ' Priority shows as a whole number, matching the value 1 that InitDefautLignePO gives new
        ' lines.
        Dim fpnPriorite As New NumberCellType
        fpnPriorite.DecimalPlaces = 0
        colonnes(SAVE_FPS_COL_PO_PN_PRIORITY).CellType = fpnPriorite
        colonnes(SAVE_FPS_COL_PO_PN_PRIORITY).HAlign = CellHorizontalAlignment.Center
        colonnes(SAVE_FPS_COL_PO_PN_PRIORITY).Locked = True

        colonnes(SAVE_FPS_COL_PO_PN_RFQNUMBER).HeaderText = ressource.GetString("Header_RFQNumber")
        colonnes(SAVE_FPS_COL_PO_PN_RFQNUMBER).Width = FPS_COLWIDTH_NUMDOC
        colonnes(SAVE_FPS_COL_PO_PN_RFQNUMBER).Visible = False
        colonnes(SAVE_FPS_COL_PO_PN_RFQNUMBER).CellType = New TextCellType
        colonnes(SAVE_FPS_COL_PO_PN_RFQNUMBER).HAlign = CellHorizontalAlignment.Center
        colonnes(SAVE_FPS_COL_PO_PN_RFQNUMBER).Locked = True

        ' Each entry is a two-integer array: the first column of a group (part number or vendor)
        ' and a second value (3 plus the characteristic count, or 14) that is passed on as is. A
        ' group is added only when at least one of its columns is flagged visible.
        Dim listeColumnsstAFusioner As New ArrayList
        If FPS_COL_PO_PN_DESCRIPTION_VISIBLE = True OrElse FPS_COL_PO_PN_TYPEALTERNATE_VISIBLE = True _
        OrElse FPS_COL_PO_PN_CHARACTERISTIC_VISIBLE = True Then
            Dim listeFusion(1) As Integer
            listeFusion(0) = SAVE_FPS_COL_PO_PN_PN
            listeFusion(1) = 3 + FPS_COL_PO_PN_NBCHARACTERISTIC
            listeColumnsstAFusioner.Add(listeFusion)
        End If
        If FPS_COL_PO_PN_MOQ_VISIBLE = True OrElse FPS_COL_PO_PN_MOV_VISIBLE = True OrElse _
                FPS_COL_PO_PN_MLV_VISIBLE = True OrElse FPS_COL_PO_PN_MIN_VISIBLE = True OrElse _
                FPS_COL_PO_PN_MAX_VISIBLE = True OrElse _
                FPS_COL_PO_PN_LEADTIME_VISIBLE = True _
                OrElse FPS_COL_PO_PN_COSTS_VISIBLE = True OrElse FPS_COL_PO_PN_CERTIFICATION_VISIBLE = True _
                OrElse FPS_COL_PO_PN_INCOTERM_VISIBLE = True Then
            Dim listeFusion(1) As Integer
            listeFusion(0) = SAVE_FPS_COL_PO_PN_VENDOR
            listeFusion(1) = 14
            listeColumnsstAFusioner.Add(listeFusion)
        End If
        ' The column descriptions and groups are applied to the sheet here, with 0 and
        ' ExtendedSelect as further arguments; everything after this call adjusts the result.
        InitSpreadDevisEtCommande(SheetView, colonnes, listeColumnsstAFusioner, 0, OperationMode.ExtendedSelect)

        ' These settings, and FrozenColumnCount below, apply to the FPS_PO control and its first
        ' sheet rather than to the SheetView argument, so they are reapplied each time any sheet
        ' is formatted. Typing replaces a cell's content, and long text shows in a floating tip.
        FPS_PO.EditModeReplace = True
        FPS_PO.TextTipPolicy = TextTipPolicy.Floating

        ' The leftmost 19 columns of FPS_PO_Sheet1 stay in place during horizontal scrolling.
        FPS_PO_Sheet1.FrozenColumnCount = 19

        ' A ColumnSpan merges a header cell with the columns to its right: in row 0 the unit price
        ' spans 2 and costs spans 3. Row 1 repeats the pattern, but lead time spans 3 there
        ' instead of 2. The sheet therefore needs at least two column-header rows.
        SheetView.ColumnHeader.Cells(0, SAVE_FPS_COL_PO_PN_UNITPRICE).ColumnSpan = 2
        SheetView.ColumnHeader.Cells(0, SAVE_FPS_COL_PO_PN_TIERSDEST).ColumnSpan = 2
        SheetView.ColumnHeader.Cells(0, SAVE_FPS_COL_PO_PN_LEADTIME).ColumnSpan = 2

        SheetView.ColumnHeader.Cells(0, SAVE_FPS_COL_PO_PN_COSTS).ColumnSpan = 3
        SheetView.ColumnHeader.Cells(0, SAVE_FPS_COL_PO_PN_CERTIFICATION).ColumnSpan = 2

        SheetView.ColumnHeader.Cells(1, SAVE_FPS_COL_PO_PN_UNITPRICE).ColumnSpan = 2
        SheetView.ColumnHeader.Cells(1, SAVE_FPS_COL_PO_PN_LEADTIME).ColumnSpan = 3
        SheetView.ColumnHeader.Cells(1, SAVE_FPS_COL_PO_PN_COSTS).ColumnSpan = 3
        SheetView.ColumnHeader.Cells(1, SAVE_FPS_COL_PO_PN_CERTIFICATION).ColumnSpan = 2
    End Sub


    ''' <summary>
    ''' Gives a PO sheet its combo columns: the lead-time unit (days, weeks, months, years, as
    ''' lengths in days) and the incoterm. The combo objects are built once and shared by all
    ''' sheets.
    ''' </summary>
    Private Sub InitComboSpread(ByVal SheetView As FarPoint.Win.Spread.SheetView)
        If ComboSpreadPOLeadTimeUnit Is Nothing Then
            Dim aList As New ArrayList
            aList.AddRange({New ListItem(ressource.GetString("Various_Days"), 1), _
                            New ListItem(ressource.GetString("Various_Weeks"), 7), _
                            New ListItem(ressource.GetString("Various_Months"), 30), _
                            New ListItem(ressource.GetString("Various_Years"), 365)})
            ComboSpreadPOLeadTimeUnit = New CSpreadCombo(aList, 1)
        End If
        ' If the web call fails, the field stays Nothing, so the next call to this method tries to
        ' load the list again.
        If ComboSpreadPOIncoterm Is Nothing Then
            Try
                ' The incoterm list comes from webGeneralData with the INCOTERM parameter type;
                ' only a SoapException is caught, and any other exception goes to the caller.
                ComboSpreadPOIncoterm = New CSpreadCombo(webGeneralData.getListe(RSGeneralData.TypeParametre.INCOTERM), -1)
            Catch ex As System.Web.Services.Protocols.SoapException
                ' The error dialog is modal, shows the message with its stack trace, and is
                ' disposed as soon as it closes.
                Dim ErrorForm As New FRM_Erreur(ressource.GetString("Error_GettingIncotermsList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_IncotermsList"), FRM_Erreur.MessageErreurIcone.Error)
                ErrorForm.ShowDialog()
                ErrorForm.Dispose()
            End Try
        End If
        SheetView.Columns(SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).CellType = ComboSpreadPOLeadTimeUnit
        ' When no incoterm list could be loaded, the incoterm column keeps whatever cell type it
        ' already had.
        If ComboSpreadPOIncoterm IsNot Nothing Then SheetView.Columns(SAVE_FPS_COL_PO_PN_INCOTERM).CellType = ComboSpreadPOIncoterm
    End Sub

    ''' <summary>
    ''' Adds a sheet for a kit named after its PN, formatted like the first sheet, and returns its
    ''' index.
    ''' </summary>
    Private Function AjouteSheetView(ByVal Name As String) As Integer
        ' The index is read back with IndexOf after Add, so the function returns the sheet's
        ' actual position.
        Dim SheetView As New FarPoint.Win.Spread.SheetView(Name)
        FPS_PO.Sheets.Add(SheetView)
        Dim Index As Integer = FPS_PO.Sheets.IndexOf(SheetView)
        ' Formatting runs first so that the combo types from InitComboSpread are the last cell
        ' types written to the lead-time-unit and incoterm columns.
        MiseEnFormeSpread(FPS_PO.Sheets(Index))
        InitComboSpread(FPS_PO.Sheets(Index))
        ' The operation mode, selection policy and selection unit are copied from FPS_PO_Sheet1,
        ' overriding the ExtendedSelect mode passed during formatting, so the new sheet selects
        ' the same way as the first.
        FPS_PO.Sheets(Index).OperationMode = FPS_PO_Sheet1.OperationMode
        FPS_PO.Sheets(Index).SelectionPolicy = FPS_PO_Sheet1.SelectionPolicy
        FPS_PO.Sheets(Index).SelectionUnit = FPS_PO_Sheet1.SelectionUnit
        Return Index
    End Function

    ''' <summary>
    ''' Default values of new PO lines: every line gets priority 1.
    ''' </summary>
    Private Sub InitDefautLignePO(ByVal Lignes() As TalvoVia.CLignePO)
        ' A Nothing array is ignored, and Nothing entries inside it are skipped, so a partly
        ' filled array is accepted.
        If Lignes Is Nothing Then Exit Sub
        For i As Integer = 0 To Lignes.GetUpperBound(0)
            If Lignes(i) IsNot Nothing Then Lignes(i).Priorite = 1
        Next
    End Sub

    ''' <summary>
    ''' Numbers the rows of a sheet as in CTabPO: main lines 1, 2... (same part and condition share
    ''' a number), alternates ALT 1, ALT 2... within their item, and writes the totals of each run
    ''' of split lines on the row above it.
    ''' </summary>
    Private Sub AfficheNumeroItem(ByRef SheetView As FarPoint.Win.Spread.SheetView)

        ' PlusieursSousLigne is True while the loop is inside a run of split lines;
        ' derniereLigneSplit is the row that receives the run's total, and Qty is the running sum.
        Dim PlusieursSousLigne As Boolean
        ' NombreItemPrincipale counts over the whole sheet, while NombreItemInterChange restarts
        ' at every main line.
        Dim NombreItemPrincipale As Integer = 0
        Dim NombreItemInterChange As Integer = 0
        Dim DerniereLignePrincipale As Integer = -1
        Dim DerniereLigneInterchange As Integer = -1
        Dim derniereLigneSplit As Integer = -1
        Dim Qty As Decimal
        Dim TAB_PRIORITE As New ArrayList
        Dim DerniereLigne As Integer = -1

        ' Example: rows main (pn 5, cond 1), alternate (pn 8), alternate (pn 8), alternate (pn 9),
        ' main (pn 5, cond 1), main (pn 6) get the headers 1, ALT 1, ALT 1, ALT 2, 1, 2.
        For i As Integer = 0 To SheetView.RowCount - 1

            If LignePrincipale(i, SheetView) Then

                NombreItemInterChange = 0
                If DerniereLignePrincipale <> -1 Then
                    ' The comparison is against the last main line, not the row just above, so
                    ' alternates in between do not break a shared number; a different part or
                    ' condition starts a new item. Or evaluates both comparisons.
                    If SheetView.Cells(DerniereLignePrincipale, SAVE_FPS_COL_PO_PN_IDPN).Value <> SheetView.Cells(i, SAVE_FPS_COL_PO_PN_IDPN).Value Or SheetView.Cells(DerniereLignePrincipale, SAVE_FPS_COL_PO_PN_IDCOND).Value <> SheetView.Cells(i, SAVE_FPS_COL_PO_PN_IDCOND).Value Then
                        NombreItemPrincipale += 1
                    End If
                Else
                    ' The first main line of the sheet starts item 1.
                    NombreItemPrincipale += 1
                End If

                ' An existing button header keeps its cell type and only gets new text; any other
                ' header is replaced by the cell type returned by getRowHeader.
                If TypeOf SheetView.RowHeader.Cells(i, 0).CellType Is FarPoint.Win.Spread.CellType.ButtonCellType Then
                    CType(SheetView.RowHeader.Cells(i, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Text = CStr(NombreItemPrincipale)
                Else
                    SheetView.RowHeader.Cells(i, 0).CellType = getRowHeader(CStr(NombreItemPrincipale), Nothing)
                End If
                ' Main numbers are left-aligned and alternate labels right-aligned, so alternates
                ' stand apart under their item.
                SheetView.RowHeader.Cells(i, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                DerniereLignePrincipale = i
                ' Clearing the last alternate makes the next item's first alternate start at ALT
                ' 1, whatever alternates came before.
                DerniereLigneInterchange = -1

            ElseIf LigneInterchange(i, SheetView) Then

                ' Same rule as for main lines: consecutive alternates with equal IDPN and IDCOND
                ' share an ALT number.
                If DerniereLigneInterchange <> -1 Then
                    If SheetView.Cells(DerniereLigneInterchange, SAVE_FPS_COL_PO_PN_IDPN).Value <> SheetView.Cells(i, SAVE_FPS_COL_PO_PN_IDPN).Value Or SheetView.Cells(DerniereLigneInterchange, SAVE_FPS_COL_PO_PN_IDCOND).Value <> SheetView.Cells(i, SAVE_FPS_COL_PO_PN_IDCOND).Value Then
                        NombreItemInterChange += 1
                    End If
                Else
                    NombreItemInterChange += 1
                End If

                If TypeOf SheetView.RowHeader.Cells(i, 0).CellType Is FarPoint.Win.Spread.CellType.ButtonCellType Then
                    CType(SheetView.RowHeader.Cells(i, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Text = "ALT " & CStr(NombreItemInterChange)
                Else
                    SheetView.RowHeader.Cells(i, 0).CellType = getRowHeader("ALT " & CStr(NombreItemInterChange), Nothing)
                End If
                SheetView.RowHeader.Cells(i, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
                DerniereLigneInterchange = i

            End If

            ' A global PO has nothing received yet: only the ordered total of each run of split
            ' lines is written, on the row just above the first split line.
            If LigneSplit(i, SheetView) Then
                ' The first split line of a run fixes the target row as the one just above it.
                If Not PlusieursSousLigne Then
                    derniereLigneSplit = i - 1
                    PlusieursSousLigne = True
                End If
                ' Quantities are summed into a Decimal, so split lines of 10, 5 and 2.5 add up to
                ' 17.5.
                Qty += SheetView.Cells(i, SAVE_FPS_COL_PO_PN_QTY).Value
            End If
            ' A run closes on the first non-split row or on the last row. The last row's quantity
            ' is added before this test, so a run that ends the sheet is still counted in full.
            ' Example: split rows 4 to 6 with 10, 5 and 2.5, followed by row 7, write 17.5 into
            ' row 3 when row 7 is reached.
            If PlusieursSousLigne AndAlso (Not LigneSplit(i, SheetView) OrElse i = SheetView.RowCount - 1) Then
                ' ChargementEnCours is True only for the duration of this write.
                ChargementEnCours = True
                SheetView.Cells(derniereLigneSplit, SAVE_FPS_COL_PO_PN_QTY).Value = Qty
                ChargementEnCours = False
                ' All run state is reset, so the next run starts from zero with its own target
                ' row.
                PlusieursSousLigne = False
                derniereLigneSplit = -1
                Qty = 0
            End If
        Next

    End Sub

    ''' <summary>
    ''' The site list of the global PO (sites the user may order for; the PO is not saved yet,
    ''' hence id 0).
    ''' </summary>
    Private Sub InitCombos()
        Try
            ' Sites are requested for the current user with PO id 0.
            Dim ds As DataSet = webPO.getListeSites(User.IDUser, 0)
            ' DisplayMember and ValueMember are set before DataSource, so from the first fill the
            ' box shows NOM and returns IDTIERS as SelectedValue.
            CBX_SITE.DisplayMember = "NOM"
            CBX_SITE.ValueMember = "IDTIERS"
            CBX_SITE.DataSource = ds.Tables(0)
        Catch ex As System.Web.Services.Protocols.SoapException
            ' On a SoapException the combo stays unbound, and VerifChampsObligatoires will then
            ' refuse the form because no site can be selected.
            Dim ErrorForm As New FRM_Erreur(ressource.GetString("Error_GettingSitesList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_SitesList"), FRM_Erreur.MessageErreurIcone.Error)
            ErrorForm.ShowDialog()
            ErrorForm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The site is the only mandatory field of the global PO.
    ''' </summary>
    Private Function VerifChampsObligatoires() As Boolean
        ' Either test alone fails the check: no selected row, or a selected row without a value.
        If CBX_SITE.SelectedIndex < 0 OrElse CBX_SITE.SelectedValue Is Nothing Then
            MessageBox.Show(ressource.GetString("Various_FieldCompulsory"), ressource.GetString("Title_PO"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Focus moves to the site box so the user can pick a site right after the warning;
            ' callers should stop when False is returned.
            CBX_SITE.Focus()
            Return False
        End If
        Return True
    End Function
End Class
