''' <summary>
''' Shows the stock of one part number on one site as a two-level grid and lets the user pass a
''' chosen stock line back to the window that opened it. Before `open` is called, the caller sets
''' `SetIDSite`, `SetIDPN`, `Mode`, `FenetreParent` and `MdiParent`. `open` either brings an
''' existing window for the same part number to the front or shows this one, and the Load handler
''' then styles the grid, applies user rights and the opening mode, and fills it from the web
''' service. In the grid, parent rows are stores and their child views hold the stock lines.
''' Clicking a child row stores its view in `SpreadEnfant`, which `Add_Pn` and the certification
''' button later read. `Add_Pn` puts the line and part ids in `InfosPN` and calls `AjouteInfosPN` on
''' the parent, which reads them back through `GetInfosPN`.
''' </summary>
Public Class FRM_DeliveryInfos

    Inherits System.Windows.Forms.Form
#Region "Attributs"
    ''' <summary>
    ''' Site passed to the web service in `AfficheInfos`; it is set only through `SetIDSite` and
    ''' must be set before Load runs.
    ''' </summary>
    Private IDSite As Integer
    ''' <summary>
    ''' Part number key; it is used both to fetch the stock and by `open` to detect another window
    ''' already showing the same part number.
    ''' </summary>
    Private IDPN As Integer
    ''' <summary>
    ''' Holds a row index for the caller; the shown code only reads and writes it through
    ''' `GetSetIndexLigneSpread`.
    ''' </summary>
    Private IndexLigneSpread As Integer
    ''' <summary>
    ''' Rebuilt by each `Add_Pn` call as a two-element list: element 0 is the line id (IDLGNE),
    ''' element 1 the part id. It stays Nothing until the first add.
    ''' </summary>
    Private InfosPN As ArrayList
    ''' <summary>
    ''' Child view holding the last clicked stock line. It is Nothing until a child row has been
    ''' clicked, and `Add_Pn` and the certification button take the active row from it.
    ''' </summary>
    Private SpreadEnfant As FarPoint.Win.Spread.SpreadView
    ''' <summary>
    ''' Opening mode that decides whether editing actions are allowed; `open` can change it on an
    ''' already open window before calling `InitModeOuverture` again.
    ''' </summary>
    Private ModeOuverture As SPM_Core.Module1.ModeOuverture
    ''' <summary>
    ''' True only while the Load handler runs, between its first and last statements.
    ''' </summary>
    Private ChargementEnCours As Boolean
    ''' <summary>
    ''' Window that receives the selected line via `AjouteInfosPN`. Declared WithEvents so this form
    ''' can handle its events.
    ''' </summary>
    Private WithEvents FenParent As FRM_DELIVERY
    ''' <summary>
    ''' Windows opened from the view menu, kept only when their own `open` returned True.
    ''' </summary>
    Private FenetresEnfants As New ArrayList
#End Region


#Region "ouverture"
    ''' <summary>
    ''' Returns True when this instance is shown. When another window of this type already shows the
    ''' same `IDPN`, it disposes this instance and activates that window instead, and the function
    ''' then returns False because `Exit Function` leaves the default Boolean value. `MdiParent`
    ''' must be set before the call, since the search walks its MDI children.
    ''' </summary>
    Function open() As Boolean
        'on commence par voir si le bl est  déjà ouvert
        Dim ff As Form

        For Each ff In Me.MdiParent.MdiChildren
            ' `ff IsNot Me` keeps the new instance from matching itself.
            If TypeOf (ff) Is FRM_DeliveryInfos And ff IsNot Me Then
                With CType(ff, FRM_DeliveryInfos)
                    If .IDPN = IDPN Then
                        ' A reused window takes the mode requested for the new one, so opening a
                        ' read-only window in edit mode (or the reverse) switches the existing
                        ' window's menus and background colour.
                        If .ModeOuverture <> ModeOuverture Then
                            .ModeOuverture = ModeOuverture
                            .InitModeOuverture()
                            ff = Nothing
                            ' This instance is disposed before it is ever shown, so nothing of its
                            ' Load handler runs; `.Activate` still works because the With block
                            ' targets the other window.
                            Me.Dispose()
                            .Activate()
                            Exit Function
                        Else
                            ff = Nothing
                            Me.Dispose()
                            .Activate()
                            Exit Function
                        End If


                        'on choisit de ne pas réouvrir une fenêtre déjà ouverte. 
                        'Dans ce cas, si elle est déjà ouverte on la met active, et c'est tout

                    End If
                End With
            End If
        Next

        'si on arrive là -> on ouvre une nouvelle fenêtre

        ff = Nothing
        ' Showing the form raises Load, which fills the grid using the `IDSite` and `IDPN` set
        ' beforehand.
        Me.Show()
        Return True
    End Function
#End Region


#Region "Chargement de la feuille"

    ''' <summary>
    ''' The order matters. `InitMenus` sets `CTXMNU_ADD.Visible` from the user rights before
    ''' `InitModeOuverture` tests that visibility. `MiseEnFormeSpread` defines the parent columns
    ''' before `AfficheInfos` binds the data and formats each child view.
    ''' </summary>
    Private Sub FRM_DeliveryInfos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ChargementEnCours = True

        Module1.InitStyle(Me)
        Module1.InitMenuExtender(MenuExtender1)

        AfficheIcones()
        MiseEnFormeSpread()
        InitMenus()
        InitModeOuverture()
        ' Loads data last, when columns, menus and mode are already in place; with no stock it
        ' leaves the grid empty and disables Add.
        AfficheInfos()

        ChargementEnCours = False
    End Sub

#End Region

#Region "Interactions Spread"

    ''' <summary>
    ''' Keeps at most one highlighted row across the whole hierarchy. It clears the parent sheet and
    ''' every child view, selects the whole clicked row, and enables the context menu items that
    ''' suit that level.
    ''' </summary>
    Private Sub FPS_DELIVERY_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_DELIVERY.CellClick
        'si on a clique sur une cellule, on dé selectionne toutes les cellules
        Dim i As Integer
        ' Header clicks change nothing, so the previous selection and menu states stay as they
        ' were.
        If e.ColumnHeader = False Then
            Me.FPS_DELIVERY_Sheet1.ClearSelection()
            ' Each child view keeps its own selection, so clearing only the parent sheet would
            ' leave an earlier child row highlighted next to the new one.
            For i = 0 To Me.FPS_DELIVERY_Sheet1.RowCount - 1

                If Me.FPS_DELIVERY_Sheet1.GetChildView(i, 0) IsNot Nothing Then

                    Me.FPS_DELIVERY_Sheet1.GetChildView(i, 0).ClearSelection()
                End If
            Next

            ' A view with no parent is the top sheet, whose rows are stores; any other view is a
            ' child view of stock lines.
            If e.View.Parent Is Nothing Then
                'On clique sur une Parent Line
                Me.FPS_DELIVERY_Sheet1.ActiveRowIndex = e.Row
                ' Row-wide selection: for row 3, `AddSelection(3, -1, 1, -1)` selects one row
                ' starting at row 3 across every column.
                Me.FPS_DELIVERY_Sheet1.AddSelection(e.Row, -1, 1, -1)
                ' Copying the row's own fore colour as the selection colour keeps discrepancy
                ' rows, painted red by `AfficheInfos`, red while selected.
                Me.FPS_DELIVERY_Sheet1.SelectionForeColor = Me.FPS_DELIVERY_Sheet1.Rows(e.Row).ForeColor
                ' Add works on a stock line, never on a store row, so it is disabled here whenever
                ' the rights made it visible.
                If CTXMNU_ADD.Visible Then
                    CTXMNU_ADD.Enabled = False
                End If

            Else
                'On clique sur une child Line
                SpreadEnfant = e.View
                ' The view stored in `SpreadEnfant` just above is what `Add_Pn` and the
                ' certification button read, so its active row is set to the clicked line first.
                e.View.Sheets(0).ActiveRowIndex = e.Row
                e.View.Sheets(0).AddSelection(e.Row, -1, 1, -1)
                e.View.Sheets(0).SelectionForeColor = e.View.Sheets(0).Rows(e.Row).ForeColor
                ' Add needs both the modify right (which set `Visible` in `InitMenus`) and a mode
                ' other than read-only.
                If CTXMNU_ADD.Visible AndAlso ModeOuverture <> SPM_Core.Module1.ModeOuverture.LectureSeule Then
                    CTXMNU_ADD.Enabled = True
                End If
            End If

            ' View works for both levels: a part number for a child line, a store for a parent
            ' row.
            If CTXMNU_VIEW.Visible Then
                CTXMNU_VIEW.Enabled = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Opens a read-only detail window for the current selection. If any child view has a selected
    ''' row, it opens that row's part number in `FRM_PN`. Otherwise it opens the store of the parent
    ''' sheet's active row in `FRM_Store`. Both windows share this form's MDI parent and get this
    ''' form as their parent window.
    ''' </summary>
    Private Sub CTXMNU_VIEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_VIEW.Click
        Dim FenetreEnfant_PN As FRM_PN
        Dim FenetreEnfant_Store As FRM_Store
        Dim IdTiers As Integer
        ' Local variable that shadows the `IDPN` field inside this handler, so reading the
        ' selected part here leaves the window's own part number unchanged.
        Dim IDPN As Integer
        Dim SelectionEnParent As Boolean = False

        'recherche du Pn sélectionné
        For ParentRowIndex As Integer = 0 To Me.FPS_DELIVERY_Sheet1.RowCount - 1

            ' Each parent row is checked through its first child view; the first selected child
            ' row found stops both loops.
            With Me.FPS_DELIVERY_Sheet1.GetChildView(ParentRowIndex, 0)

                For ChildRowIndex As Integer = 0 To .RowCount - 1
                    ' Column -1 tests the whole row, matching the row-wide selection made by
                    ' `CellClick`.
                    If .IsSelected(ChildRowIndex, -1) Then
                        IDPN = CInt(.Cells(ChildRowIndex, Constantes.FPS_COL_DELIVERY_INFOS_IDPN).Value)
                        ' Despite its name, the flag is set when the selection was found in a
                        ' child view, and it sends control to the part number branch.
                        SelectionEnParent = True
                        Exit For
                    End If

                Next
                ' Leaves the outer loop too, so only the first selected line is opened.
                If SelectionEnParent Then Exit For
            End With
        Next

        'ouverture du PN
        If SelectionEnParent Then
            ' Opened read-only whatever this window's mode is, so the view action never edits the
            ' part number.
            FenetreEnfant_PN = New FRM_PN
            FenetreEnfant_PN.Mode = SPM_Core.Module1.ModeOuverture.LectureSeule
            FenetreEnfant_PN.IDPN = IDPN
            FenetreEnfant_PN.MdiParent = Me.MdiParent
            FenetreEnfant_PN.FenetreParent = Me
            ' Only windows that really opened are tracked in `FenetresEnfants`.
            If FenetreEnfant_PN.open = True Then
                FenetresEnfants.Add(FenetreEnfant_PN)
            End If

        Else  'ouverture Vendor
            ' With no child selection, the store comes from the parent sheet's active row, which
            ' `CellClick` set when a store row was clicked. For example, after clicking parent row
            ' 2, the value of row 2's hidden IDDEPOT column is opened.
            IdTiers = CInt(Me.FPS_DELIVERY_Sheet1.Cells(Me.FPS_DELIVERY_Sheet1.ActiveRowIndex, Constantes.FPS_COL_DELIVERY_INFOS_IDSTORE).Value)
            FenetreEnfant_Store = New FRM_Store
            FenetreEnfant_Store.Mode = SPM_Core.Module1.ModeOuverture.LectureSeule
            FenetreEnfant_Store.IDTiers = IdTiers
            FenetreEnfant_Store.MdiParent = Me.MdiParent
            FenetreEnfant_Store.FenetreParent = Me
            If FenetreEnfant_Store.open = True Then
                FenetresEnfants.Add(FenetreEnfant_Store)
            End If
        End If

    End Sub

#End Region

#Region "Gestion des menus"
    ''' <summary>
    ''' Packages the active row of `SpreadEnfant` into `InfosPN` and hands this form to the parent
    ''' window, which reads the values back through `GetInfosPN`. A child row must have been clicked
    ''' before, or `SpreadEnfant` is still Nothing.
    ''' </summary>
    Private Sub Add_Pn()
        InfosPN = New ArrayList
        ' Element 0: the line id from the hidden IDLGNE column; element 1 below is the part id
        ' bound to the IDREF field.
        InfosPN.Add(SpreadEnfant.GetSheetView.Cells(SpreadEnfant.GetSheetView.ActiveRowIndex, Constantes.FPS_COL_DELIVERY_INFOS_IDLGNE).Value)
        InfosPN.Add(SpreadEnfant.GetSheetView.Cells(SpreadEnfant.GetSheetView.ActiveRowIndex, Constantes.FPS_COL_DELIVERY_INFOS_IDPN).Value)
        ' The parent receives the whole form rather than the values, so the order of the two
        ' elements is the contract between both windows.
        FenParent.AjouteInfosPN(Me)

    End Sub
    ''' <summary>
    ''' Menu route to the add action; the double-click route also closes this window afterwards,
    ''' while this one leaves it open.
    ''' </summary>
    Private Sub CTXMNU_ADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_ADD.Click
        Add_Pn()
    End Sub


#End Region

#Region "Fonctions de base sur l'affichage"


    ''' <summary>
    ''' Keeps the parent sheet and every child view scrolled to the same first column, so child
    ''' columns stay under the parent headers, which are the only ones shown.
    ''' </summary>
    Private Sub FPS_DELIVERY_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_DELIVERY.LeftChange
        ' Static, so the guard keeps its value between calls. Any LeftChange raised by the scroll
        ' calls below is ignored instead of starting the same loop again.
        Static DejaEntre As Boolean
        Dim NewLeft As Integer
        Dim child As FarPoint.Win.Spread.SheetView

        If DejaEntre = False Then
            Dim list As ArrayList
            ' Lists the child sheets of the parent sheet; each may or may not currently have a
            ' view on screen.
            list = Me.FPS_DELIVERY_Sheet1.GetChildSheets

            NewLeft = e.NewLeft

            ' Raised before the first scroll call so that events fired by these calls return at
            ' once.
            DejaEntre = True
            Me.FPS_DELIVERY.SetViewportLeftColumn(0, NewLeft)
            For Each child In list
                ' Child sheets without a view are skipped; only views that exist are moved.
                If Me.FPS_DELIVERY.GetRootWorkbook.GetSpreadView(child, 0, 0) IsNot Nothing Then
                    Me.FPS_DELIVERY.GetRootWorkbook.GetSpreadView(child, 0, 0).SetViewportLeftColumn(0, NewLeft)
                End If
            Next
            ' Cleared again after all views are aligned so the next user scroll is handled.
            DejaEntre = False
        End If

    End Sub

    ''' <summary>
    ''' Handles the "..." button of the certification column by opening the certificates of the
    ''' active line in `SpreadEnfant` in a modal read-only dialog.
    ''' </summary>
    Private Sub FPS_DELIVERY_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_DELIVERY.ButtonClicked
        ' Only button editors are handled; other cell editors raising this event are ignored.
        If TypeOf e.EditingControl Is FarPoint.Win.FpButton Then

            Dim nbligne As Integer, col As Integer
            col = e.Column

            'click sur le bouton de certification
            If col = Constantes.FPS_COL_DELIVERY_INFOS_CERTIFICATION_BUTTON Then

                Dim certif As frm_certifs
                ' The line id is taken from `SpreadEnfant`'s active row, not from `e.Row`, so it
                ' relies on the child row having been clicked first.
                nbligne = CInt(SpreadEnfant.GetSheetView.Cells(SpreadEnfant.GetSheetView.ActiveRowIndex, Constantes.FPS_COL_DELIVERY_INFOS_IDLGNE).Value)

                ' A zero or negative id opens no dialog; an empty (Nothing) cell converts to 0
                ' through `CInt` and also exits here.
                If nbligne <= 0 Then
                    Exit Sub
                End If

                ' The dialog receives the certificates fetched for this line id, the read-only
                ' mode and False as its third argument.
                certif = New frm_certifs(SPM_Core.Module1.rs_Receipt.getCertifForIdlgne(nbligne), SPM_Core.Module1.ModeOuverture.LectureSeule, False)
                certif.ShowDialog()
                ' `ShowDialog` does not dispose a form when it closes, so it is disposed
                ' explicitly once the user is done.
                certif.Dispose()


            End If


        End If
    End Sub

    ''' <summary>
    ''' Builds the column definitions of the parent sheet (store rows) and styles it. Child views
    ''' get a near-identical set in `AfficheInfos`. Both sets use the same index constants, widths
    ''' and visibility so that the columns of both levels line up under the single header row.
    ''' </summary>
    Private Sub MiseEnFormeSpread()
        ' Slots 0 to 20, that is 21 columns; every `FPS_COL_DELIVERY_INFOS_*` constant used below
        ' must fall in that range.
        Dim ColSpread(20) As Module1.SpreadColumn
        Dim ctBtn As FarPoint.Win.Spread.CellType.ButtonCellType

        ' The id columns are hidden but still bound: `CTXMNU_VIEW_Click`, `Add_Pn` and the
        ' certification button read their values from the cells.
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDSTORE).HeaderText = "IDDEPOT"
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDSTORE).Width = Constantes.FPS_COLWIDTH_ID
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDSTORE).Visible = False
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDSTORE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDSTORE).Champs = "IDDEPOT"
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDSTORE).Locked = True

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDLGNE).HeaderText = "IDLGNE"
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDLGNE).Width = Constantes.FPS_COLWIDTH_ID
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDLGNE).Visible = False
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDLGNE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDLGNE).Champs = "IDLGNE"
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDLGNE).Locked = True

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDPN).HeaderText = "IDPN"
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDPN).Width = Constantes.FPS_COLWIDTH_ID
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDPN).Visible = False
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDPN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ' The part id column is bound to the IDREF field even though its header says IDPN.
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDPN).Champs = "IDREF"
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDPN).Locked = True

        ' Hidden flag column; `AfficheInfos` reads it in child views to paint discrepancy rows
        ' red.
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_DISCREPANCY).HeaderText = "DISCREPANCY"
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_DISCREPANCY).Width = Constantes.FPS_COLWIDTH_ID
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_DISCREPANCY).Visible = False
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_DISCREPANCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_DISCREPANCY).Champs = "DISCREPANCY"
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_DISCREPANCY).Locked = True

        ' The header reads "Store / Part Number" because this column shows the store (DEPOT) on
        ' parent rows while child views bind the same index to PN.
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_STORE).HeaderText = ressource.GetString("Header_Store") & " / " & ressource.GetString("Header_PartNumber")
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_STORE).Width = Constantes.FPS_COLWIDTH_THIRD
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_STORE).Visible = Constantes.FPS_COL_DELIVERY_INFOS_STORE_VISIBLE
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_STORE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_STORE).Champs = "DEPOT"
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_STORE).Locked = True

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_COND).HeaderText = ressource.GetString("Header_Cond")
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_COND).Width = Constantes.FPS_COLWIDTH_CD
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_COND).Visible = Constantes.FPS_COL_DELIVERY_INFOS_COND_VISIBLE
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_COND).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_COND).Champs = "COND"

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_COND).Locked = True

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_QTY).HeaderText = ressource.GetString("Header_Qty")
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_QTY).Width = Constantes.FPS_COLWIDTH_QTY
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_QTY).Visible = Constantes.FPS_COL_DELIVERY_INFOS_QTY_VISIBLE
        ' A number cell is used so quantities display as numbers, right-aligned like the price
        ' column.
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_QTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_QTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_QTY).Champs = "QTERESTANTE"

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_QTY).Locked = True

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_UOM).HeaderText = ressource.GetString("Header_UOM")
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_UOM).Width = Constantes.FPS_COLWIDTH_UOM
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_UOM).Visible = Constantes.FPS_COL_DELIVERY_INFOS_UOM_VISIBLE
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_UOM).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_UOM).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_UOM).Champs = "UOM"

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_UOM).Locked = True

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_SN).HeaderText = ressource.GetString("Header_SN")
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_SN).Width = Constantes.FPS_COLWIDTH_SN
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_SN).Visible = Constantes.FPS_COL_DELIVERY_INFOS_SN_VISIBLE
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_SN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_SN).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_SN).Champs = "SN"

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_SN).Locked = True

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_BN).HeaderText = ressource.GetString("Header_BN")
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_BN).Width = Constantes.FPS_COLWIDTH_BN
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_BN).Visible = Constantes.FPS_COL_DELIVERY_INFOS_BN_VISIBLE
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_BN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_BN).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_BN).Champs = "BN"

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_BN).Locked = True

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IN).HeaderText = ressource.GetString("Header_IN")
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IN).Width = Constantes.FPS_COLWIDTH_BN
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IN).Visible = Constantes.FPS_COL_DELIVERY_INFOS_IN_VISIBLE
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IN).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IN).Champs = "INTERNALNUMBER"
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IN).Locked = True

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_MANUFDATE).HeaderText = ressource.GetString("Header_ManufDate")
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_MANUFDATE).Width = Constantes.FPS_COLWIDTH_DATE
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_MANUFDATE).Visible = Constantes.FPS_COL_DELIVERY_INFOS_MANUFDATE_VISIBLE
        ' The date columns share the `DateTimeCell` cell type from `Module1`.
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_MANUFDATE).CellType = Module1.DateTimeCell
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_MANUFDATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_MANUFDATE).Champs = "DATEFAB"
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_MANUFDATE).Locked = True

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CUREDATE).HeaderText = ressource.GetString("Header_CureDate")
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CUREDATE).Width = Constantes.FPS_COLWIDTH_DATE
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CUREDATE).Visible = Constantes.FPS_COL_DELIVERY_INFOS_CUREDATE_VISIBLE
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CUREDATE).CellType = Module1.DateTimeCell
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CUREDATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left


        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CUREDATE).Champs = "DATESORTIE"
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CUREDATE).Locked = True

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_EXPDATE).HeaderText = ressource.GetString("Header_ExpDate")
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_EXPDATE).Width = Constantes.FPS_COLWIDTH_DATE
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_EXPDATE).Visible = Constantes.FPS_COL_DELIVERY_INFOS_EXPDATE_VISIBLE
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_EXPDATE).CellType = Module1.DateTimeCell
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_EXPDATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_EXPDATE).Champs = "DATEPEREMPTION"
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_EXPDATE).Locked = True

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PURCHASEUNITPRICE).HeaderText = ressource.GetString("Header_PurchasePrice")
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PURCHASEUNITPRICE).Width = Constantes.FPS_COLWIDTH_PRICE
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PURCHASEUNITPRICE).Visible = Constantes.FPS_COL_DELIVERY_INFOS_PURCHASEUNITPRICE_VISIBLE
        ' Prices use the shared `PriceCell` type from `Module1`.
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PURCHASEUNITPRICE).CellType = Module1.PriceCell
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PURCHASEUNITPRICE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PURCHASEUNITPRICE).Champs = "PRIX"
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PURCHASEUNITPRICE).Locked = True

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CURRENCY).Width = Constantes.FPS_COLWIDTH_CURRENCY
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CURRENCY).Visible = Constantes.FPS_COL_DELIVERY_INFOS_CURRENCY_VISIBLE
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CURRENCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CURRENCY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CURRENCY).Champs = "DEVISE"
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CURRENCY).Locked = True

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PRICEDATE).HeaderText = ressource.GetString("Header_PriceDate")
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PRICEDATE).Width = Constantes.FPS_COLWIDTH_DATE
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PRICEDATE).Visible = Constantes.FPS_COL_DELIVERY_INFOS_PRICEDATE_VISIBLE
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PRICEDATE).CellType = Module1.DateTimeCell
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PRICEDATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PRICEDATE).Champs = "DATE"
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PRICEDATE).Locked = True

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_VENDOR).HeaderText = ressource.GetString("Header_Vendor")
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_VENDOR).Width = Constantes.FPS_COLWIDTH_THIRD
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_VENDOR).Visible = Constantes.FPS_COL_DELIVERY_INFOS_VENDOR_VISIBLE
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_VENDOR).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_VENDOR).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_VENDOR).Champs = "FOUR"
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_VENDOR).Locked = True

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PO_NUMBER).HeaderText = ressource.GetString("Header_PONumber")
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PO_NUMBER).Width = Constantes.FPS_COLWIDTH_NUMDOC
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PO_NUMBER).Visible = Constantes.FPS_COL_DELIVERY_INFOS_PO_NUMBER_VISIBLE
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PO_NUMBER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PO_NUMBER).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left

        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PO_NUMBER).Champs = "NUMDOC"
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PO_NUMBER).Locked = True

        ' No field is bound here; `AfficheCertifications` fills this column in child views with an
        ' icon and a note.
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CERTIFICATION).HeaderText = ressource.GetString("Header_Certification")
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CERTIFICATION).Width = Constantes.FPS_COLWIDTH_CERTIFICATION
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CERTIFICATION).Visible = Constantes.FPS_COL_DELIVERY_INFOS_CERTIFICATION_VISIBLE
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CERTIFICATION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CERTIFICATION).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CERTIFICATION).Locked = True

        ' Button cell whose clicks reach `FPS_DELIVERY_ButtonClicked`.
        ctBtn = New FarPoint.Win.Spread.CellType.ButtonCellType
        ctBtn.Text = "..."
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CERTIFICATION_BUTTON).HeaderText = ""
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CERTIFICATION_BUTTON).Width = Constantes.FPS_COLWIDTH_BUTTON
        ' The button follows the certification column's visibility constant, so both columns show
        ' or hide together.
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CERTIFICATION_BUTTON).Visible = Constantes.FPS_COL_DELIVERY_INFOS_CERTIFICATION_VISIBLE
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CERTIFICATION_BUTTON).CellType = ctBtn
        ' Locked on the parent sheet, while the child definition in `AfficheInfos` leaves the
        ' button column unlocked.
        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CERTIFICATION_BUTTON).Locked = True

        ' Passes the column array and the other settings to `Module1.InitSpread`, which applies
        ' them to the parent sheet.
        Module1.InitSpread(Me.FPS_DELIVERY_Sheet1, ColSpread, -1, FarPoint.Win.Spread.OperationMode.Normal, 18)
        With Me.FPS_DELIVERY_Sheet1
            ' Whole-row, single selection, matching how `CellClick` selects rows.
            .SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
            .SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
            ' Both alternating row colours are the same main-row colour, so store rows look
            ' uniform; child views use distinct even and odd colours instead.
            Dim skinDetails As New FarPoint.Win.Spread.SheetSkin("Altetra", Constantes.K_COLOR_SPREAD_BACKCOLOR, Constantes.K_COLOR_SPREAD_CELLBACKCOLOR, Constantes.K_COLOR_SPREAD_CELLFORECOLOR, Constantes.K_COLOR_SPREAD_GRIDLINECOLOR, FarPoint.Win.Spread.GridLines.Both, Constantes.K_COLOR_SPREAD_HEADERBACKCOLOR, Constantes.K_COLOR_SPREAD_HEADERFORECOLOR, Constantes.K_COLOR_SPREAD_SELECTIONBACKCOLOR, Constantes.K_COLOR_SPREAD_SELECTIONFORECOLOR, Constantes.K_COLOR_SPREAD_MAINROWBACKCOLOR, Constantes.K_COLOR_SPREAD_MAINROWBACKCOLOR, False, False, True, True, True)
            Me.FPS_DELIVERY_Sheet1.ActiveSkin = skinDetails


            ' The certification header spans two columns, which covers the untitled button column
            ' only if its index directly follows the certification column.
            .ColumnHeader.Cells(0, Constantes.FPS_COL_DELIVERY_INFOS_CERTIFICATION).ColumnSpan = 2
        End With

        ' Text tips float over the grid.
        Me.FPS_DELIVERY.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
    End Sub
    ''' <summary>
    ''' Applies `ModeOuverture` to the form. Read-only mode passes False to `InhibeRecursifChamps`,
    ''' uses the view colour and disables Add. Creation and modification pass True and pick their
    ''' own background colour. Called on Load and again by `open` when an existing window changes
    ''' mode.
    ''' </summary>
    Private Sub InitModeOuverture()

        Select Case ModeOuverture
            Case SPM_Core.Module1.ModeOuverture.LectureSeule
                Module1.InhibeRecursifChamps(Me, False)
                Module1.InitBackgroundColor(Me, Constantes.K_COLOR_FORM_VIEWMODE)
                ' The test on `Visible` makes this depend on `InitMenus` having already run.
                If CTXMNU_ADD.Visible Then
                    CTXMNU_ADD.Enabled = False

                End If

            ' Every mode other than read-only lands here, so only the background colour separates
            ' creation from any other editable mode.
            Case Else
                Module1.InhibeRecursifChamps(Me, True)
                If ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation Then
                    Module1.InitBackgroundColor(Me, Constantes.K_COLOR_FORM_CREATIONMODE)

                Else
                    Module1.InitBackgroundColor(Me, Constantes.K_COLOR_FORM_MODIFICATIONMODE)
                End If

        End Select
    End Sub
    ''' <summary>
    ''' Sets the visibility of Add from the user's modify right on the row whose LIBELLE is
    ''' "Category_Delivery". When no such row exists, the menu keeps its designer visibility.
    ''' </summary>
    Private Sub InitMenus()
        Dim I As Integer
        For I = 0 To SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(I)("LIBELLE") = "Category_Delivery" Then
                ' Converting the MODIFIER column to Boolean hides Add for users without the right,
                ' and `CellClick` and double-click both test that visibility.
                Me.CTXMNU_ADD.Visible = CType(SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(I)("MODIFIER"), Boolean)
                ' Stops at the first matching category, so a duplicate row later in the table is
                ' never read.
                Exit Sub
            End If
        Next
    End Sub


    ''' <summary>
    ''' Fetches the stock for `IDSite` and `IDPN` and binds it to the parent sheet. It then formats
    ''' each non-empty child view: its own column set, certification icons and red discrepancy rows.
    ''' Child rows are expanded at once; parents without children lose their expand button. A SOAP
    ''' failure shows an error dialog and leaves the grid as it was.
    ''' </summary>
    Private Sub AfficheInfos()

        Dim DS As DataSet
        Dim VueEnfant As FarPoint.Win.Spread.SheetView
        Dim IndexEnfant As Integer
        Dim button As FarPoint.Win.Spread.CellType.ButtonCellType

        Try
            ' The call also carries the current user id; "DELIVERY_INFOS" is passed as the third
            ' argument.
            DS = Module1.webDelivery.getStock(IDSite, IDPN, "DELIVERY_INFOS", Module1.User.IDUser)

            ' Table 0 holds the store rows; an empty result skips binding and takes the else
            ' branch below.
            If DS.Tables(0).Rows.Count > 0 Then
                ' Binding the DataSet builds the child views; `GetChildView(i, 0)` below returns
                ' the view of relation 0 for parent row i.
                Me.FPS_DELIVERY_Sheet1.DataSource = DS
                For IndexEnfant = 0 To Me.FPS_DELIVERY_Sheet1.RowCount - 1
                    VueEnfant = Me.FPS_DELIVERY_Sheet1.GetChildView(IndexEnfant, 0)
                    ' A store with no lines cannot be expanded, so no empty child view is ever
                    ' shown or formatted.
                    If VueEnfant.RowCount = 0 Then
                        Me.FPS_DELIVERY_Sheet1.SetRowExpandable(IndexEnfant, False)
                    Else
                        ' Expanded before formatting, so each child view is shown with its lines
                        ' straight away.
                        Me.FPS_DELIVERY_Sheet1.ExpandRow(IndexEnfant, True)

                        ' A fresh array per child view; it repeats the parent definitions except
                        ' the store column's field (PN) and the button lock.
                        Dim ColSpread(20) As Module1.SpreadColumn

                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDSTORE).HeaderText = "IDDEPOT"
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDSTORE).Width = Constantes.FPS_COLWIDTH_ID
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDSTORE).Visible = False
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDSTORE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDSTORE).Champs = "IDDEPOT"
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDSTORE).Locked = True

                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDLGNE).HeaderText = "IDLGNE"
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDLGNE).Width = Constantes.FPS_COLWIDTH_ID
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDLGNE).Visible = False
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDLGNE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDLGNE).Champs = "IDLGNE"
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDLGNE).Locked = True

                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDPN).HeaderText = "IDPN"
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDPN).Width = Constantes.FPS_COLWIDTH_ID
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDPN).Visible = False
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDPN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDPN).Champs = "IDREF"
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IDPN).Locked = True

                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_DISCREPANCY).HeaderText = "DISCREPANCY"
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_DISCREPANCY).Width = Constantes.FPS_COLWIDTH_ID
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_DISCREPANCY).Visible = False
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_DISCREPANCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_DISCREPANCY).Champs = "DISCREPANCY"
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_DISCREPANCY).Locked = True

                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_STORE).HeaderText = ressource.GetString("Header_Store") & " / " & ressource.GetString("Header_PartNumber")
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_STORE).Width = Constantes.FPS_COLWIDTH_THIRD
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_STORE).Visible = Constantes.FPS_COL_DELIVERY_INFOS_STORE_VISIBLE
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_STORE).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                        ' The store/part column binds to PN here, where the parent bound it to
                        ' DEPOT.
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_STORE).Champs = "PN"
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_STORE).Locked = True

                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_COND).HeaderText = ressource.GetString("Header_Cond")
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_COND).Width = Constantes.FPS_COLWIDTH_CD
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_COND).Visible = Constantes.FPS_COL_DELIVERY_INFOS_COND_VISIBLE
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_COND).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_COND).Champs = "COND"
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_COND).Locked = True

                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_QTY).HeaderText = ressource.GetString("Header_Qty")
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_QTY).Width = Constantes.FPS_COLWIDTH_QTY
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_QTY).Visible = Constantes.FPS_COL_DELIVERY_INFOS_QTY_VISIBLE
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_QTY).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_QTY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_QTY).Champs = "QTERESTANTE"
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_QTY).Locked = True


                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_UOM).HeaderText = ressource.GetString("Header_UOM")
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_UOM).Width = Constantes.FPS_COLWIDTH_UOM
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_UOM).Visible = Constantes.FPS_COL_DELIVERY_INFOS_UOM_VISIBLE
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_UOM).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_UOM).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left


                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_UOM).Champs = "UOM"
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_UOM).Locked = True

                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_SN).HeaderText = ressource.GetString("Header_SN")
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_SN).Width = Constantes.FPS_COLWIDTH_SN
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_SN).Visible = Constantes.FPS_COL_DELIVERY_INFOS_SN_VISIBLE
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_SN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_SN).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left


                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_SN).Champs = "SN"
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_SN).Locked = True

                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_BN).HeaderText = ressource.GetString("Header_BN")
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_BN).Width = Constantes.FPS_COLWIDTH_BN
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_BN).Visible = Constantes.FPS_COL_DELIVERY_INFOS_BN_VISIBLE
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_BN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_BN).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left


                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_BN).Champs = "BN"
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_BN).Locked = True

                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IN).HeaderText = ressource.GetString("Header_IN")
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IN).Width = Constantes.FPS_COLWIDTH_BN
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IN).Visible = Constantes.FPS_COL_DELIVERY_INFOS_IN_VISIBLE
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IN).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IN).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left


                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IN).Champs = "INTERNALNUMBER"
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_IN).Locked = True

                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_MANUFDATE).HeaderText = ressource.GetString("Header_ManufDate")
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_MANUFDATE).Width = Constantes.FPS_COLWIDTH_DATE
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_MANUFDATE).Visible = Constantes.FPS_COL_DELIVERY_INFOS_MANUFDATE_VISIBLE
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_MANUFDATE).CellType = Module1.DateTimeCell
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_MANUFDATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left

                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_MANUFDATE).Champs = "DATEFAB"
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_MANUFDATE).Locked = True

                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CUREDATE).HeaderText = ressource.GetString("Header_CureDate")
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CUREDATE).Width = Constantes.FPS_COLWIDTH_DATE
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CUREDATE).Visible = Constantes.FPS_COL_DELIVERY_INFOS_CUREDATE_VISIBLE
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CUREDATE).CellType = Module1.DateTimeCell
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CUREDATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left

                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CUREDATE).Champs = "DATESORTIE"
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CUREDATE).Locked = True

                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_EXPDATE).HeaderText = ressource.GetString("Header_ExpDate")
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_EXPDATE).Width = Constantes.FPS_COLWIDTH_DATE
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_EXPDATE).Visible = Constantes.FPS_COL_DELIVERY_INFOS_EXPDATE_VISIBLE
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_EXPDATE).CellType = Module1.DateTimeCell
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_EXPDATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left

                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_EXPDATE).Champs = "DATEPEREMPTION"
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_EXPDATE).Locked = True

                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PURCHASEUNITPRICE).HeaderText = ressource.GetString("Header_PurchasePrice")
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PURCHASEUNITPRICE).Width = Constantes.FPS_COLWIDTH_PRICE
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PURCHASEUNITPRICE).Visible = Constantes.FPS_COL_DELIVERY_INFOS_PURCHASEUNITPRICE_VISIBLE
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PURCHASEUNITPRICE).CellType = Module1.PriceCell
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PURCHASEUNITPRICE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right

                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PURCHASEUNITPRICE).Champs = "PRIX"
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PURCHASEUNITPRICE).Locked = True

                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CURRENCY).Width = Constantes.FPS_COLWIDTH_CURRENCY
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CURRENCY).Visible = Constantes.FPS_COL_DELIVERY_INFOS_CURRENCY_VISIBLE
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CURRENCY).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CURRENCY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left

                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CURRENCY).Champs = "DEVISE"
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CURRENCY).Locked = True

                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PRICEDATE).HeaderText = ressource.GetString("Header_PriceDate")
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PRICEDATE).Width = Constantes.FPS_COLWIDTH_DATE
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PRICEDATE).Visible = Constantes.FPS_COL_DELIVERY_INFOS_PRICEDATE_VISIBLE
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PRICEDATE).CellType = Module1.DateTimeCell
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PRICEDATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left

                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PRICEDATE).Champs = "DATE"
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PRICEDATE).Locked = True

                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_VENDOR).HeaderText = ressource.GetString("Header_Vendor")
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_VENDOR).Width = Constantes.FPS_COLWIDTH_THIRD
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_VENDOR).Visible = Constantes.FPS_COL_DELIVERY_INFOS_VENDOR_VISIBLE
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_VENDOR).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_VENDOR).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left

                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_VENDOR).Champs = "FOUR"
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_VENDOR).Locked = True

                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PO_NUMBER).HeaderText = ressource.GetString("Header_PONumber")
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PO_NUMBER).Width = Constantes.FPS_COLWIDTH_NUMDOC
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PO_NUMBER).Visible = Constantes.FPS_COL_DELIVERY_INFOS_PO_NUMBER_VISIBLE
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PO_NUMBER).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PO_NUMBER).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left

                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PO_NUMBER).Champs = "NUMDOC"
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_PO_NUMBER).Locked = True


                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CERTIFICATION).HeaderText = ressource.GetString("Header_Certification")
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CERTIFICATION).Width = Constantes.FPS_COLWIDTH_CERTIFICATION
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CERTIFICATION).Visible = Constantes.FPS_COL_DELIVERY_INFOS_CERTIFICATION_VISIBLE
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CERTIFICATION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CERTIFICATION).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CERTIFICATION).Locked = True

                        button = New FarPoint.Win.Spread.CellType.ButtonCellType
                        button.Text = "..."
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CERTIFICATION_BUTTON).HeaderText = ""
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CERTIFICATION_BUTTON).Width = Constantes.FPS_COLWIDTH_BUTTON
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CERTIFICATION_BUTTON).Visible = Constantes.FPS_COL_DELIVERY_INFOS_CERTIFICATION_VISIBLE
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CERTIFICATION_BUTTON).CellType = button
                        ' Unlocked here, unlike the parent definition, so the certification button
                        ' in stock lines can be clicked.
                        ColSpread(Constantes.FPS_COL_DELIVERY_INFOS_CERTIFICATION_BUTTON).Locked = False

                        ' Same settings as the parent sheet, applied to this child view.
                        Module1.InitSpread(VueEnfant, ColSpread, -1, FarPoint.Win.Spread.OperationMode.Normal, 18)
                        With VueEnfant
                            .SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
                            .SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
                            ' Unlike the parent skin, even and odd rows use different colours so
                            ' stock lines alternate.
                            Dim skinDetails As New FarPoint.Win.Spread.SheetSkin("Altetra", Constantes.K_COLOR_SPREAD_BACKCOLOR, Constantes.K_COLOR_SPREAD_CELLBACKCOLOR, Constantes.K_COLOR_SPREAD_CELLFORECOLOR, Constantes.K_COLOR_SPREAD_GRIDLINECOLOR, FarPoint.Win.Spread.GridLines.Both, Constantes.K_COLOR_SPREAD_HEADERBACKCOLOR, Constantes.K_COLOR_SPREAD_HEADERFORECOLOR, Constantes.K_COLOR_SPREAD_SELECTIONBACKCOLOR, Constantes.K_COLOR_SPREAD_SELECTIONFORECOLOR, Constantes.K_COLOR_SPREAD_EVENROWBACKCOLOR, Constantes.K_COLOR_SPREAD_ODDROWBACKCOLOR, False, False, True, True, True)
                            VueEnfant.ActiveSkin = skinDetails

                            ' Headers are hidden because the parent header row labels both levels;
                            ' `LeftChange` keeps the columns under it when scrolling.
                            .ColumnHeaderVisible = False
                            .RowHeaderVisible = False
                        End With
                        ' Adds the certification icon and note to each line of this child view,
                        ' matching lines by IDLGNE against the Certifications table of `DS`.
                        AfficheCertifications(DS, VueEnfant, "IDLGNE", Constantes.FPS_COL_DELIVERY_INFOS_CERTIFICATION)



                        'afficher la descrepancy
                        Dim ligne_child As Integer
                        For ligne_child = 0 To VueEnfant.RowCount - 1
                            ' A true DISCREPANCY flag paints the whole line red; `CellClick` then
                            ' keeps that colour when the line is selected.
                            If CBool(VueEnfant.Cells(ligne_child, Constantes.FPS_COL_DELIVERY_INFOS_DISCREPANCY).Value) Then
                                VueEnfant.Rows(ligne_child).ForeColor = Color.Red
                            End If
                        Next

                    End If
                Next IndexEnfant

            Else
                ' No stock: the sheet is emptied and Add disabled, so no line can be sent back to
                ' the parent.
                Me.FPS_DELIVERY_Sheet1.RowCount = 0
                CTXMNU_ADD.Enabled = False

            End If
            DS = Nothing
        Catch ex2 As Web.Services.Protocols.SoapException
            ' Only SOAP faults are caught here; the dialog shows the message and stack trace under
            ' the delivery title.
            Dim a2 As New FRM_Erreur(ressource.GetString("Error_GettingStockInfo"), ex2.Message & vbCr & ex2.StackTrace, ressource.GetString("Title_Delivery"), FRM_Erreur.MessageErreurIcone.[Error]) : a2.ShowDialog() : a2.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' For each row of `View`, finds the rows of the Certifications table whose `Champ` equals that
    ''' row's value. With matches, it puts a centred certificate icon in column `Colonne` and stores
    ''' the labels, one per line, as the cell note. With no match, it resets the cell to a plain
    ''' general cell and clears its note.
    ''' </summary>
    Private Sub AfficheCertifications(ByRef DataSet As DataSet, ByVal View As FarPoint.Win.Spread.SheetView, ByVal Champ As String, ByVal Colonne As Integer)
        Dim ligne As Integer
        Dim Row() As System.Data.DataRowView
        Dim dv As DataView
        Dim CellType As FarPoint.Win.Spread.CellType.GeneralCellType
        Dim i As Integer
        Dim sb As System.Text.StringBuilder
        For ligne = 0 To View.RowCount - 1
            ' The view is sorted on `Champ` because `FindRows` searches on the sort key.
            dv = New DataView(DataSet.Tables("Certifications"), "", Champ, DataViewRowState.CurrentRows)
            ' Reads `Champ` from the data row behind the displayed row `ligne` of this view.
            Row = dv.FindRows(View.GetDataView(False).Item(ligne).Row(Champ))
            ' An upper bound of -1 means the array is empty, so the row has no certificate.
            If Row.GetUpperBound(0) <> -1 Then
                CellType = New FarPoint.Win.Spread.CellType.GeneralCellType
                ' A new cell type per row, each with the "Certif" image from `Module1.images`.
                CellType.BackgroundImage = New FarPoint.Win.Picture(Module1.images.GetObject("Certif"))
                CellType.BackgroundImage.AlignHorz = FarPoint.Win.HorizontalAlignment.Center
                sb = New System.Text.StringBuilder
                ' Joins the labels with CR LF and no trailing break. With 3 matches the upper
                ' bound is 2: the loop appends rows 0 and 1, each followed by CR LF, and exits
                ' with i = 2.
                For i = 0 To Row.GetUpperBound(0) - 1
                    sb.Append(Row(i)("LIBELLE"))
                    sb.Append(Chr(13)).Append(Chr(10))
                Next
                ' After the loop, i equals the upper bound, so this appends the last label; with a
                ' single match the loop does not run and only row 0 is appended.
                sb.Append(Row(i)("LIBELLE"))
                View.Cells(ligne, Colonne).CellType = CellType
                ' The labels travel as the cell note, not as cell text.
                View.Cells(ligne, Colonne).Note = sb.ToString
            Else
                ' Resets the cell so a row without certificates shows neither icon nor note.
                View.Cells(ligne, Colonne).CellType = New FarPoint.Win.Spread.CellType.GeneralCellType
                View.Cells(ligne, Colonne).Note = Nothing
            End If

        Next
    End Sub
    ''' <summary>
    ''' Hands the context menu and the menu extender to `Module1.AjouteIcones`.
    ''' </summary>
    Private Sub AfficheIcones()

        Module1.AjouteIcones(Me.CTXMNU_DELIVERY, MenuExtender1)

    End Sub
#End Region

#Region "Propriétés"

    ''' <summary>
    ''' Exposes the opening mode as an Integer; the setter casts it to the `ModeOuverture`
    ''' enumeration without checking the range. It must be set before `open`, since both Load and
    ''' `open` read it.
    ''' </summary>
    Property Mode() As Integer
        Get
            Return ModeOuverture
        End Get
        Set(ByVal value As Integer)
            ModeOuverture = CType(value, SPM_Core.Module1.ModeOuverture)
        End Set
    End Property

    ''' <summary>
    ''' Stored in a field typed `FRM_DELIVERY`, so the form passed here must be of that type for the
    ''' conversion to succeed; `Add_Pn` calls back into it.
    ''' </summary>
    WriteOnly Property FenetreParent() As Form
        Set(ByVal Value As Form)
            FenParent = Value
        End Set
    End Property


    ''' <summary>
    ''' Read by the parent window during `AjouteInfosPN`: element 0 is the line id and element 1 the
    ''' part id, or Nothing before any add.
    ''' </summary>
    ReadOnly Property GetInfosPN() As ArrayList
        Get
            Return InfosPN
        End Get
    End Property
    WriteOnly Property SetIDSite() As Integer
        'Propriété utilisée pour spécifier l'IDSite en mode consultation
        Set(ByVal Value As Integer)
            IDSite = Value
        End Set
    End Property
    WriteOnly Property SetIDPN() As Integer
        'Propriété utilisée pour spécifier l'IDPN à afficher
        Set(ByVal Value As Integer)
            IDPN = Value
        End Set
    End Property
    ''' <summary>
    ''' Plain storage for the caller.
    ''' </summary>
    Property GetSetIndexLigneSpread() As Integer
        Get
            Return IndexLigneSpread

        End Get
        Set(ByVal Value As Integer)
            IndexLigneSpread = Value
        End Set
    End Property
#End Region

#Region "Evènements"
    Private Sub FPS_DELIVERY_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles FPS_DELIVERY.Advance

    End Sub

    ''' <summary>
    ''' Double-clicking a stock line adds it like the menu does and then closes this window.
    ''' Double-clicking a store row throws; the first Catch's filter matches that case and swallows
    ''' it with no message. Nothing happens when Add is hidden or the mode is read-only.
    ''' </summary>
    Private Sub FPS_DELIVERY_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_DELIVERY.CellDoubleClick
        Try
            If e.View.Parent Is Nothing Then
                ' Thrown only so that control jumps to the filtered Catch below, which ignores it.
                Throw New Exception("++++Error : Double click en Parent line not allowed ++++++++++++++++++++")
            End If
            ' Same rules as enabling Add in `CellClick`: a visible menu and a mode other than
            ' read-only.
            If Not CTXMNU_ADD.Visible OrElse ModeOuverture = SPM_Core.Module1.ModeOuverture.LectureSeule Then
                Exit Sub
            End If
            ' `Add_Pn` reads `SpreadEnfant`, so the line passed on is the active row of the child
            ' view clicked last.
            Add_Pn()
            Close()
        Catch ex As Exception When e.View.Parent Is Nothing
        Catch ex As Exception
            ' Reached by any failure other than the store-row case, including one raised inside
            ' `Add_Pn` or the parent's callback; the error dialog shows the message and stack
            ' trace.
            Dim a As New FRM_Erreur(ex.Message, ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Delivery"), FRM_Erreur.MessageErreurIcone.[Error]) : a.ShowDialog() : a.Dispose()
        End Try

    End Sub

#End Region


End Class
