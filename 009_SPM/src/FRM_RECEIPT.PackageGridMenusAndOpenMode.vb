' Sets up the packages grid and the grouped column headers of the receipt grid. It also shows or
' hides context-menu items based on the user's rights tables, then enables or disables menus,
' grids and header fields for the form's opening mode and receipt type. InitMenus reads
' DroitsUtilisateur (CATEGORIES, then DROITS filtered by the category's IDDROITACCES) and sets
' menu visibility. InitModeOuverture reads the same tables again to decide whether each grid
' becomes editable. It only enables items that are already visible, so InitMenus must run before
' it. UpdateMenuContextAdd is called from the non-read branch and combines the Reception state,
' the receipt type and the order number to decide whether lines can be added.
Imports SPM_Core.DAOs
Imports SPM_Core.Entities
Imports CYVIREX.Core.Library
Imports CYVIREX.Core.Library.Constants
Imports SPM_Core
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports DRADEREX.DataBase
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CYVIREX.Core.Library.Entities
Imports CYVIREX.Core.Library.Factories
Imports CYVIREX.Core.Library.Messages
Imports CYVIREX.Core.Library.I18n
Imports CYVIREX.Core.Library.DAOs
Imports System.Data.SqlClient

Partial Public Class FRM_RECEIPT
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, IDoc

#Region "Méthodes privées"


#Region "Private Sub MiseEnFormeSpreadPackage()"
    ''' <summary>
    ''' Mise en forme du Spread PACKAGES
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MiseEnFormeSpreadPackage()

        Dim ComboCurrList As ArrayList
        Dim ComboUniteList As ArrayList
        ' This 47-slot array is replaced by ReDim Col(15) before any element is set, so the
        ' package column constants must stay within 0 to 15.
        Dim Col(46) As SpreadColumn

        '' On re-définit les pavés de colonnes dans la grille
        FPS_RECEIPT_Sheet1.ColumnHeader.Cells(0, SAVE_FPS_COL_RECEIPT_UNITPRICE).ColumnSpan = 2
        ' Header rows 0 and 1 get the same span so each group title covers its own column and the
        ' next one. For example, a span of 2 at UNITPRICE covers UNITPRICE and UNITPRICE+1.
        FPS_RECEIPT_Sheet1.ColumnHeader.Cells(1, SAVE_FPS_COL_RECEIPT_UNITPRICE).ColumnSpan = 2
        FPS_RECEIPT_Sheet1.ColumnHeader.Cells(0, SAVE_FPS_COL_RECEIPT_STORE).ColumnSpan = 2
        FPS_RECEIPT_Sheet1.ColumnHeader.Cells(1, SAVE_FPS_COL_RECEIPT_STORE).ColumnSpan = 2
        FPS_RECEIPT_Sheet1.ColumnHeader.Cells(0, SAVE_FPS_COL_RECEIPT_RECEIVEDQTY).ColumnSpan = 2
        FPS_RECEIPT_Sheet1.ColumnHeader.Cells(1, SAVE_FPS_COL_RECEIPT_RECEIVEDQTY).ColumnSpan = 2
        FPS_RECEIPT_Sheet1.ColumnHeader.Cells(0, SAVE_FPS_COL_RECEIPT_ORDEREDQTY).ColumnSpan = 2
        FPS_RECEIPT_Sheet1.ColumnHeader.Cells(1, SAVE_FPS_COL_RECEIPT_ORDEREDQTY).ColumnSpan = 2

        FPS_RECEIPT_Sheet1.ColumnHeader.Cells(0, SAVE_FPS_COL_RECEIPT_DISCREPANCY).ColumnSpan = 2
        FPS_RECEIPT_Sheet1.ColumnHeader.Cells(1, SAVE_FPS_COL_RECEIPT_DISCREPANCY).ColumnSpan = 2

        ' The costs group is three columns wide, unlike the two-column groups above.
        FPS_RECEIPT_Sheet1.ColumnHeader.Cells(0, SAVE_FPS_COL_RECEIPT_COSTS).ColumnSpan = 3
        FPS_RECEIPT_Sheet1.ColumnHeader.Cells(1, SAVE_FPS_COL_RECEIPT_COSTS).ColumnSpan = 3
        FPS_RECEIPT_Sheet1.ColumnHeader.Cells(0, SAVE_FPS_COL_RECEIPT_CERTIFICATION).ColumnSpan = 2
        FPS_RECEIPT_Sheet1.ColumnHeader.Cells(1, SAVE_FPS_COL_RECEIPT_CERTIFICATION).ColumnSpan = 2

        ' The first 8 columns stay in place while the user scrolls horizontally.
        FPS_RECEIPT_Sheet1.FrozenColumnCount = 8
        ' In replace mode, typing into a cell overwrites its content instead of appending to it.
        FPS_RECEIPT.EditModeReplace = True
        FPS_RECEIPT.TextTipPolicy = TextTipPolicy.Floating

        ''''''''''''''''''''''''''''''''''''''''''''''''''PACKAGES''''''''''''''''''''''''''''''''''''''''''''''''''
        ReDim Col(15)

        ' INDEX and IDPACKAGE are hidden technical columns. They exist so code can find a row's
        ' package, not for display.
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_INDEX).HeaderText = "INDEX"
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_INDEX).Width = Constantes.FPS_COLWIDTH_ID
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_INDEX).Visible = False
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_INDEX).HAlign = CellHorizontalAlignment.Left

        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_IDPACKAGE).HeaderText = "IDPACKAGE"
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_IDPACKAGE).Width = Constantes.FPS_COLWIDTH_ID
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_IDPACKAGE).Visible = False
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_IDPACKAGE).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_IDPACKAGE).HAlign = CellHorizontalAlignment.Left

        ' A dedicated number cell with 0 decimals, so package numbers show as whole numbers. The
        ' column is locked, so users cannot edit them.
        Dim IntegerCell As New FarPoint.Win.Spread.CellType.NumberCellType
        IntegerCell.DecimalPlaces = 0

        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_NUMBER).HeaderText = ressource.GetString("Header_Number")
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_NUMBER).Width = Constantes.FPS_COLWIDTH_NUMBER
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_NUMBER).Visible = Constantes.FPS_COL_RECEIPT_PACKAGE_NUMBER_VISIBLE
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_NUMBER).CellType = IntegerCell
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_NUMBER).HAlign = CellHorizontalAlignment.Center
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_NUMBER).Locked = True


        ' A single cell-type instance is shared by length, width, height, volume, weight and
        ' volume-weight. Changing its DecimalPlaces (3 here) changes all six columns at once.
        Dim PackMeasureCell As New FarPoint.Win.Spread.CellType.NumberCellType
        PackMeasureCell.DecimalPlaces = 3

        ' This header holds the combined "Length x Width x Height" text. After InitSpread it is
        ' spanned over four columns (length, width, height, unit), which is why the width, height
        ' and unit headers are left empty.
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_LENGTH).HeaderText = ressource.GetString("Header_Length") & " x " & ressource.GetString("Header_Width") & " x " & ressource.GetString("Header_Height")
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_LENGTH).Width = Constantes.FPS_COLWIDTH_VALUE
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_LENGTH).Visible = Constantes.FPS_COL_RECEIPT_PACKAGE_DIM_VISIBLE
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_LENGTH).CellType = PackMeasureCell
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_LENGTH).HAlign = CellHorizontalAlignment.Right
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_LENGTH).Locked = False

        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_WIDTH).HeaderText = ""
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_WIDTH).Width = Constantes.FPS_COLWIDTH_VALUE
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_WIDTH).Visible = Constantes.FPS_COL_RECEIPT_PACKAGE_DIM_VISIBLE
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_WIDTH).CellType = PackMeasureCell
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_WIDTH).HAlign = CellHorizontalAlignment.Right
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_WIDTH).Locked = False

        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_HEIGHT).HeaderText = ""
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_HEIGHT).Width = Constantes.FPS_COLWIDTH_VALUE
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_HEIGHT).Visible = Constantes.FPS_COL_RECEIPT_PACKAGE_DIM_VISIBLE
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_HEIGHT).CellType = PackMeasureCell
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_HEIGHT).HAlign = CellHorizontalAlignment.Right
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_HEIGHT).Locked = False

        ' The stored value of each unit is its Long code (mm = 0 up to mi = 8). Reordering or
        ' renumbering these entries changes how saved codes are read back.
        ComboUniteList = New ArrayList
        ComboUniteList.AddRange(New ListItem() {New ListItem("mm", 0L), New ListItem("cm", 1L), New ListItem("dm", 2L), New ListItem("m", 3L), New ListItem("km", 4L),
                                                                        New ListItem("in", 5L), New ListItem("ft", 6L), New ListItem("yd", 7L), New ListItem("mi", 8L)})

        ' The combo is kept in a form field, so other code in the class can reach the same cell
        ' type. It is assigned both to the sheet column here and to the column definition below.
        ComboUniteDimension = New CSpreadCombo(ComboUniteList, -1L)
        FPS_PACKAGES_Sheet1.Columns(Constantes.FPS_COL_RECEIPT_PACKAGE_DIM_UNIT).CellType = ComboUniteDimension

        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_DIM_UNIT).HeaderText = ""
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_DIM_UNIT).Width = Constantes.FPS_COLWIDTH_DIMUNIT
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_DIM_UNIT).Visible = Constantes.FPS_COL_RECEIPT_PACKAGE_DIM_VISIBLE
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_DIM_UNIT).HAlign = CellHorizontalAlignment.Left
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_DIM_UNIT).CellType = ComboUniteDimension
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_DIM_UNIT).Locked = False

        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUME).HeaderText = ressource.GetString("Header_Volume")
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUME).Width = Constantes.FPS_COLWIDTH_VALUE
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUME).Visible = Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUME_VISIBLE
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUME).CellType = PackMeasureCell
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUME).HAlign = CellHorizontalAlignment.Right
        ' Volume is locked, while the three dimensions and the unit beside it stay editable.
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUME).Locked = True

        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUME_UNIT).HeaderText = ""
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUME_UNIT).Width = Constantes.FPS_COLWIDTH_DIMUNIT
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUME_UNIT).Visible = Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUME_VISIBLE
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUME_UNIT).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUME_UNIT).HAlign = CellHorizontalAlignment.Left
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUME_UNIT).Locked = True

        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_WEIGHT).HeaderText = ressource.GetString("Header_Weight")
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_WEIGHT).Width = Constantes.FPS_COLWIDTH_VALUE
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_WEIGHT).Visible = Constantes.FPS_COL_RECEIPT_PACKAGE_WEIGHT_VISIBLE
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_WEIGHT).CellType = PackMeasureCell
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_WEIGHT).HAlign = CellHorizontalAlignment.Right
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_WEIGHT).Locked = False

        ComboUniteList = New ArrayList
        ' Weight units use their own code range, mg = 0 to lb = 4. They are independent of the
        ' dimension codes above, so a code only has meaning together with its column.
        ComboUniteList.AddRange(New ListItem() {New ListItem("mg", 0L), New ListItem("g", 1L), New ListItem("kg", 2L), New ListItem("oz", 3L), New ListItem("lb", 4L)})
        ComboUnitePoids = New CSpreadCombo(ComboUniteList, -1L)
        FPS_PACKAGES_Sheet1.Columns(Constantes.FPS_COL_RECEIPT_PACKAGE_WEIGHT_UNIT).CellType = ComboUnitePoids

        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_WEIGHT_UNIT).HeaderText = ""
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_WEIGHT_UNIT).Width = Constantes.FPS_COLWIDTH_DIMUNIT
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_WEIGHT_UNIT).Visible = Constantes.FPS_COL_RECEIPT_PACKAGE_WEIGHT_VISIBLE
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_WEIGHT_UNIT).HAlign = CellHorizontalAlignment.Left
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_WEIGHT_UNIT).CellType = ComboUnitePoids
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_WEIGHT_UNIT).Locked = False

        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUMEWEIGHT).HeaderText = ressource.GetString("Header_VolumeWeight")
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUMEWEIGHT).Width = Constantes.FPS_COLWIDTH_VALUE
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUMEWEIGHT).Visible = Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUMEWEIGHT_VISIBLE
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUMEWEIGHT).CellType = PackMeasureCell
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUMEWEIGHT).HAlign = CellHorizontalAlignment.Right
        ' Volume weight and its unit text are read-only in the grid. Only raw dimensions, weight,
        ' price, currency and note are unlocked.
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUMEWEIGHT).Locked = True

        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUMEWEIGHT_UNIT).HeaderText = ""
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUMEWEIGHT_UNIT).Width = Constantes.FPS_COLWIDTH_DIMUNIT
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUMEWEIGHT_UNIT).Visible = Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUMEWEIGHT_VISIBLE
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUMEWEIGHT_UNIT).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUMEWEIGHT_UNIT).HAlign = CellHorizontalAlignment.Left
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUMEWEIGHT_UNIT).Locked = True

        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_PRICE).HeaderText = ressource.GetString("Header_Price")
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_PRICE).Width = Constantes.FPS_COLWIDTH_PRICE
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_PRICE).Visible = Constantes.FPS_COL_RECEIPT_PACKAGE_PRICE_VISIBLE
        ' Reuses the form-level price cell type and currency combo instead of creating new ones in
        ' this method.
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_PRICE).CellType = PriceCell
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_PRICE).HAlign = CellHorizontalAlignment.Right
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_PRICE).Locked = False

        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_CURRENCY).Width = Constantes.FPS_COLWIDTH_CURRENCY
        ' The currency column uses the price visibility flag, so price and currency always show or
        ' hide together. This matches the two-column header span set on PRICE further down.
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_CURRENCY).Visible = Constantes.FPS_COL_RECEIPT_PACKAGE_PRICE_VISIBLE
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_CURRENCY).CellType = ComboSpreadReceiptCurr
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_CURRENCY).Locked = False

        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_NOTE).HeaderText = ressource.GetString("Header_Note")
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_NOTE).Width = Constantes.FPS_COLWIDTH_COMMENT
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_NOTE).Visible = Constantes.FPS_COL_RECEIPT_PACKAGE_NOTE_VISIBLE
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_NOTE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_NOTE).HAlign = CellHorizontalAlignment.Left
        Col(Constantes.FPS_COL_RECEIPT_PACKAGE_NOTE).Locked = False

        ' Applies the 16 column definitions to the packages sheet in ExtendedSelect mode.
        ' InitModeOuverture may later switch this sheet to Normal mode if the user has the modify
        ' right.
        InitSpread(FPS_PACKAGES_Sheet1, Col, 0, OperationMode.ExtendedSelect, 18)
        ' The header spans here are set only on row 0 of the packages sheet. They group unit
        ' columns under the value title next to them.
        FPS_PACKAGES_Sheet1.ColumnHeader.Cells(0, Constantes.FPS_COL_RECEIPT_PACKAGE_LENGTH).ColumnSpan = 4

        FPS_PACKAGES_Sheet1.ColumnHeader.Cells(0, Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUME).ColumnSpan = 2
        FPS_PACKAGES_Sheet1.ColumnHeader.Cells(0, Constantes.FPS_COL_RECEIPT_PACKAGE_WEIGHT).ColumnSpan = 2
        FPS_PACKAGES_Sheet1.ColumnHeader.Cells(0, Constantes.FPS_COL_RECEIPT_PACKAGE_VOLUMEWEIGHT).ColumnSpan = 2

        FPS_PACKAGES_Sheet1.ColumnHeader.Cells(0, Constantes.FPS_COL_RECEIPT_PACKAGE_PRICE).ColumnSpan = 2

        FPS_PACKAGES.EditModeReplace = True
    End Sub
#End Region

#Region "Private Sub InitMenus()"
    ''' <summary>
    ''' Sets context-menu visibility from the rights tables. Items with no matching category or
    ''' right row keep their designer visibility.
    ''' </summary>
    Private Sub InitMenus()
        Dim i As Integer
        Dim iDroit As Integer

        ' Uses the first CATEGORIES row labelled Category_Receipt. Its MODIFIER flag controls add,
        ' alternate and duplicate together, and its IDDROITACCES selects the detailed rights.
        ' Boolean Visible is assigned directly from the row value by implicit conversion.
        For j As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(j).Item("LIBELLE") = "Category_Receipt" Then
                CTXMNU_RECEIPT_ADD.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(j).Item("MODIFIER")
                CTXMNU_RECEIPT_ALTERNATE.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(j).Item("MODIFIER")
                CTXMNU_RECEIPT_DUPLICATE.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(j).Item("MODIFIER")

                ' If no receipt category row exists, iDroit stays 0, and the loop below only
                ' matches DROITS rows whose IDCATEGORIE is 0.
                iDroit = DroitsUtilisateur.Tables("CATEGORIES").Rows(j).Item("IDDROITACCES")
                Exit For
            End If
        Next

        ' Scans the detailed rights of the receipt category. The Right_Package row sets package
        ' New from CREER and Delete from SUPPRIMER, and if several rows match, the last one wins.
        For i = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1

            If (DroitsUtilisateur.Tables("DROITS").Rows(i).Item("IDCATEGORIE") = iDroit) Then


                Select Case DroitsUtilisateur.Tables("DROITS").Rows(i).Item("LIBELLE")
                    Case "Right_Package"
                        Me.CTXMNU_PACKAGE_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(i).Item("CREER"))
                        Me.CTXMNU_PACKAGE_DELETE.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(i).Item("SUPPRIMER"))

                End Select
            End If

        Next

        ' A separate category, Category_PN, controls the part-number items: viewing depends on
        ' CONSULTER and setting the manufacturer on MODIFIER.
        For j As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(j).Item("LIBELLE") = "Category_PN" Then
                Me.CTXMNU_RECEIPT_VIEW_PN.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(j).Item("CONSULTER")
                Me.CTXMNU_RECEIPT_SetManufacturer.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(j).Item("MODIFIER")
                Exit For
            End If

        Next

    End Sub
#End Region

#Region "Private Sub UpdateMenuContextAdd()"
    ''' <summary>
    ''' Decides whether new receipt lines can be added. Add is enabled only for non-dropshipment
    ''' receipts, when the item is visible, and when the receipt is either a type numerically above
    ''' Purchase or a Purchase with an order number. For example, Purchase with an empty TBX_ORDER
    ''' disables both Add and Alternate.
    ''' </summary>
    Private Sub UpdateMenuContextAdd()

        If Not Reception.m_FlagDropshipment AndAlso Me.CTXMNU_RECEIPT_ADD.Visible = True AndAlso
            (CBX_RECEIPTTYPE.SelectedValue > ReceiptType.Purchase OrElse
            (CBX_RECEIPTTYPE.SelectedValue = ReceiptType.Purchase AndAlso TBX_ORDER.Text <> "")) Then

            ' Only Add is enabled here. Alternate keeps whatever Enabled state it already had, and
            ' is only ever forced off in the other branch.
            Me.CTXMNU_RECEIPT_ADD.Enabled = True

        Else

            Me.CTXMNU_RECEIPT_ADD.Enabled = False
            Me.CTXMNU_RECEIPT_ALTERNATE.Enabled = False

        End If

        ' A receipt tied to a kit work order overrides the result above. Add, alternate and
        ' duplicate are disabled and the received-quantity column is locked, so quantities cannot
        ' be changed from this grid.
        If Reception.IDKit_WorkOrder > 0 Then
            Me.CTXMNU_RECEIPT_ADD.Enabled = False
            Me.CTXMNU_RECEIPT_ALTERNATE.Enabled = False
            Me.CTXMNU_RECEIPT_DUPLICATE.Enabled = False
            Me.FPS_RECEIPT_Sheet1.Columns(SAVE_FPS_COL_RECEIPT_RECEIVEDQTY).Locked = True

        End If

    End Sub
#End Region

#Region "Private Sub InitModeOuverture()"
    ''' <summary>
    ''' Applies the opening mode (read, creation or other). It sets field state, background colour
    ''' and menu enablement, and makes each grid editable only when the user's modify rights allow
    ''' it.
    ''' </summary>
    Private Sub InitModeOuverture()

        Select Case ModeOuverture
            Case SPM_Core.Module1.ModeOuverture.Lecture
                ' In read mode, fields are inhibited recursively. Menu items that are visible stay
                ' shown but are disabled, and both grids remain in ExtendedSelect so rows can be
                ' selected but not edited.
                InhibeRecursifChamps(Me, False)
                InitBackgroundColor(Me, Constantes.K_COLOR_FORM_VIEWMODE)

                'Menu Contextuel
                'Le bouton add dans le contextmenu reste affiché
                If Me.CTXMNU_RECEIPT_ADD.Visible = True Then
                    Me.CTXMNU_RECEIPT_ADD.Enabled = False
                End If
                If Me.CTXMNU_PACKAGE_NEW.Visible = True Then
                    Me.CTXMNU_PACKAGE_NEW.Enabled = False
                End If
                If Me.CTXMNU_PACKAGE_DELETE.Visible = True Then
                    Me.CTXMNU_PACKAGE_DELETE.Enabled = False
                End If


                'Grilles
                FPS_RECEIPT_Sheet1.OperationMode = OperationMode.ExtendedSelect
                FPS_PACKAGES_Sheet1.OperationMode = OperationMode.ExtendedSelect


            ' Every mode other than read ends up here. Creation gets its own background colour,
            ' and any other mode gets the modification colour.
            Case Else
                InhibeRecursifChamps(Me, True)

                If ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation Then
                    InitBackgroundColor(Me, Constantes.K_COLOR_FORM_CREATIONMODE)
                Else
                    InitBackgroundColor(Me, Constantes.K_COLOR_FORM_MODIFICATIONMODE)
                End If

                ' Add enablement depends on the receipt state, so it is recomputed whenever the
                ' form enters an editable mode.
                UpdateMenuContextAdd()

                'On active les boutons de droit
                If Me.CTXMNU_PACKAGE_NEW.Visible = True Then
                    ' Package New is re-enabled only if InitMenus left it visible. Package Delete
                    ' is not touched in this branch.
                    Me.CTXMNU_PACKAGE_NEW.Enabled = True
                End If

                Dim iDroit As Integer

                ' The receipt grid switches to Normal editing with multi-range row selection only
                ' when the receipt category's MODIFIER right is true. Otherwise it keeps its
                ' current mode.
                For j As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                    If DroitsUtilisateur.Tables("CATEGORIES").Rows(j).Item("LIBELLE") = "Category_Receipt" Then
                        If CBool(DroitsUtilisateur.Tables("CATEGORIES").Rows(j).Item("MODIFIER")) Then

                            FPS_RECEIPT_Sheet1.OperationMode = OperationMode.Normal
                            FPS_RECEIPT_Sheet1.SelectionPolicy = SelectionPolicy.MultiRange
                            FPS_RECEIPT_Sheet1.SelectionUnit = SelectionUnit.Row

                        End If
                        ' iDroit is re-read here in the same way as in InitMenus. If the category
                        ' is missing it stays 0, and the rights loop then only matches rows with
                        ' IDCATEGORIE 0.
                        iDroit = DroitsUtilisateur.Tables("CATEGORIES").Rows(j).Item("IDDROITACCES")
                        Exit For
                    End If
                Next

                ' The packages grid becomes editable from the MODIFIER flag of the Right_Package
                ' row. This is separate from CREER and SUPPRIMER, which only control the New and
                ' Delete menu items.
                For j As Integer = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1

                    If (DroitsUtilisateur.Tables("DROITS").Rows(j).Item("IDCATEGORIE") = iDroit) Then


                        Select Case DroitsUtilisateur.Tables("DROITS").Rows(j).Item("LIBELLE")
                            Case "Right_Package"
                                If CBool(DroitsUtilisateur.Tables("DROITS").Rows(j).Item("MODIFIER")) = True Then
                                    FPS_PACKAGES_Sheet1.OperationMode = OperationMode.Normal
                                    FPS_PACKAGES_Sheet1.SelectionUnit = SelectionUnit.Row
                                    FPS_PACKAGES_Sheet1.SelectionPolicy = SelectionPolicy.MultiRange
                                End If
                        End Select
                    End If

                Next

        End Select

        '========================================================
        ' ENABLE DISABLE CONTROLS
        '========================================================
        Dim IsFromPO As Boolean = (CBX_RECEIPTTYPE.SelectedValue = ReceiptType.Purchase)

        ' Number, order and vendor are read-only in every mode, including creation.
        TBX_NUMBER.ReadOnly = True
        TBX_ORDER.ReadOnly = True
        TBX_VENDOR.ReadOnly = True

        ' A purchase receipt takes its site from the order, so Site is only editable for other
        ' types. Order, its search button, the supplier COC and the BOE are enabled only for
        ' Purchase. These lines run after the mode branch, so they also set Enabled in read mode.
        CBX_SITE.Enabled = Not IsFromPO
        TBX_ORDER.Enabled = IsFromPO
        BTN_ORDER.Enabled = IsFromPO
        TBX_SUPPCOC.Enabled = IsFromPO
        TBX_BOE.Enabled = IsFromPO

        ' Outside creation, the site is always disabled, overriding the type rule above. In
        ' creation, MenuItem1 is disabled instead.
        If Not ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation Then
            CBX_SITE.Enabled = False
        Else
            MenuItem1.Enabled = False
        End If
    End Sub
#End Region
#End Region

End Class
