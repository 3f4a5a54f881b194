Imports FarPoint.Win.Spread

Partial Public Class FRM_KitBuilderInfos
    Inherits System.Windows.Forms.Form

    'Gestion Context Menu Req
    Private Sub CTXMNU_REQ_VIEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_REQ_VIEW.Click
        Dim Form_KitInfo As FRM_REQUISITION

        Form_KitInfo = New FRM_REQUISITION

        ' The id comes from the active row, not from the selection. FPS_Listes_CellClick moves the
        ' active row on a right click, so the menu opens the row that was clicked.
        Form_KitInfo.IDRequisition = CInt(FPS_REQUISITION_Sheet1.Cells(FPS_REQUISITION_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_REQ_IDREQ).Value)

        ' The requisition shares this window's MDI parent, so it opens as a sibling window.
        Form_KitInfo.MdiParent = Me.MdiParent
        ' Requisitions opened from here are read-only, as are the store, site, vendor, RFQ and
        ' quotation windows below.
        Form_KitInfo.Mode = SPM_Core.Module1.ModeOuverture.Consultation
        If (Form_KitInfo.open() = True) Then
            ' The window is added to the child list only when open() returns True, so a failed
            ' open leaves nothing tracked.
            FenetresEnfants.Add(Form_KitInfo)

        End If

    End Sub
    Private Sub FPS_REQUISITION_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_REQUISITION.KeyPress
        ' Enter follows the same rule as the menu: nothing opens while the menu item is disabled.
        If (e.KeyChar = ControlChars.Cr And CTXMNU_REQ_VIEW.Enabled = True) Then
            Call CTXMNU_REQ_VIEW_Click(sender, New System.EventArgs)
        End If
    End Sub
    Private Sub FPS_VENDOR_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_VENDOR.CellDoubleClick
        ' Double-clicks on the column header are ignored; only data rows open the supplier.
        If (e.ColumnHeader = False And CTXMNU_VENDOR_VIEW.Enabled = True) Then
            Call CTXMNU_VENDOR_VIEW_Click(sender, New System.EventArgs)
        End If
    End Sub
    Private Sub FPS_REQUISITION_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_REQUISITION.ButtonClicked
        Dim NumColonne As Integer

        ' FpButton is the editing control for a cell button, so only those clicks get past this
        ' test.
        If (TypeOf e.EditingControl Is FarPoint.Win.FpButton) Then
            NumColonne = e.Column

        End If

    End Sub
    ' FIN Gestion Context Menu Req


    Private Sub FRM_KitBuilderInfos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ChargementEnCours is True only while the setup steps below run, and goes back to False
        ' once the first tab is filled.
        Me.ChargementEnCours = True

        InitStyle(Me)
        InitMenuExtender(MenuExtender1)
        AfficheIcones()
        ' The spreads are formatted before the first tab's data is loaded on the next lines.
        MiseEnFormeSpread()
        ' The caption takes the form "<current caption> - <NumberReq> / <LibellePN>".
        Me.Text = Me.Text & " - " & NumberReq & " / " & LibellePN
        ' The tab shown first is filled here; the others are filled when first selected.
        TAB_INFOS_PN_SelectedIndexChanged(Me, New System.EventArgs)

        Me.ChargementEnCours = False
    End Sub

    Private Sub FRM_KitBuilderInfos_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    Private Sub FRM_KitBuilderInfos_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Each child window is activated and then closed in turn. The first child left with
        ' DialogResult Abort stops the loop, cancels this window's closing and marks this window
        ' Abort too, and any later children stay open.
        For Each frm As Form In FenetresEnfants
            frm.Activate()
            frm.Close()
            If frm.DialogResult = Windows.Forms.DialogResult.Abort Then
                e.Cancel = True
                Me.DialogResult = Windows.Forms.DialogResult.Abort
                Exit Sub
            End If
        Next
    End Sub

    Private Sub TAB_INFOS_PN_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TAB_INFOS_PN.SelectedIndexChanged
        ' Without a selected tab there is nothing to fill, so the handler exits.
        If TAB_INFOS_PN.SelectedTab Is Nothing Then Exit Sub
        ' Each DejaActive flag turns True after that tab's first fill. Going back to a tab shows
        ' what was loaded then, and tab names not listed here load nothing.
        Select Case TAB_INFOS_PN.SelectedTab.Name
            Case "TAB_VENDOR"
                If Not TABVENDORDejaActive Then
                    AfficheInfosVendors(False)
                    TABVENDORDejaActive = True
                End If
            Case "TAB_RFQ"
                If Not TABRFQDejaActive Then
                    AfficheInfosRFQ(False)
                    TABRFQDejaActive = True
                End If
            Case "TAB_QUOT"
                If Not TABQUOTDejaActive Then
                    AfficheInfosQuot(False)
                    TABQUOTDejaActive = True
                End If
            Case "TAB_PO"
                If Not TABPODejaActive Then
                    AfficheInfosPO(False)
                    TABPODejaActive = True
                End If
            Case "TAB_REQ"
                If Not TABREQDejaActive Then
                    AfficheInfosReq(False)
                    TABREQDejaActive = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Same rule as the requisition infos window: rows inserted before the stored row shift it.
    ''' </summary>
    Private Sub FenParent_IndexLigneSpreadChanged(ByVal indexLigne As Integer, ByVal NbLignes As Integer) Handles FenParentRequisition.IndexLigneSpreadChanged
        ' Example: with a stored row of 5, inserting 2 lines at index 3 moves it to 7. Inserting
        ' at index 5 leaves it at 5, because the test is strictly greater.
        If Me.IndexLigneSpread > indexLigne Then
            Me.IndexLigneSpread = Me.IndexLigneSpread + NbLignes
        End If
    End Sub

#Region "Stock"
    Private Sub FPS_STOCK_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_STOCK.CellClick
        Dim i As Integer

        ' Column header clicks change neither the selection nor the menus.
        If Not e.ColumnHeader Then
            ' Every selection in the parent sheet and in each expanded child view is cleared
            ' first, so only one line is selected across the whole hierarchy. CTXMNU_STOCK_VIEW
            ' depends on this when it takes the first selected child row it finds.
            FPS_STOCK_Sheet1.ClearSelection()
            For i = 0 To FPS_STOCK_Sheet1.RowCount - 1
                If Not FPS_STOCK_Sheet1.GetChildView(i, 0) Is Nothing Then
                    FPS_STOCK_Sheet1.GetChildView(i, 0).ClearSelection()
                End If
            Next
            ' A view without a parent is the top-level sheet. Its rows carry the IDSITE column
            ' read by CTXMNU_STOCK_VIEW, and adding to the kit is refused from them.
            If e.View.Parent Is Nothing Then
                FPS_STOCK_Sheet1.ActiveRowIndex = e.Row
                FPS_STOCK_Sheet1.AddSelection(e.Row, -1, 1, -1)
                If CTXMNU_STOCK_ADD.Visible = True Then
                    CTXMNU_STOCK_ADD.Enabled = False
                End If
            Else
                ' Remembered so that CTXMNU_STOCK_ADD reads the row from this child view.
                SpreadEnfant = e.View
                e.View.Sheets(0).ActiveRowIndex = e.Row
                e.View.Sheets(0).AddSelection(e.Row, -1, 1, -1)
                If CTXMNU_STOCK_ADD.Visible = True Then
                    ' A child line can be added only when the window is not read-only and
                    ' InterSite is False.
                    CTXMNU_STOCK_ADD.Enabled = (ModeOuverture <> SPM_Core.ModeOuverture.Consultation) AndAlso InterSite = False
                End If
            End If
            ' Viewing is allowed from both levels: a child row opens its store and a top-level row
            ' opens its site.
            If CTXMNU_STOCK_VIEW.Visible = True Then
                CTXMNU_STOCK_VIEW.Enabled = True
            End If
        End If
    End Sub

    Private Sub CTXMNU_STOCK_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_STOCK_VIEW.Click
        Dim li, c As Integer
        Dim lineFound As Boolean
        Dim id_tiers As Integer
        Dim frmStore As FRM_Store
        Dim frmSite As FRM_Site
        Dim lineView As SheetView

        lineFound = False
        ' Only expanded child views are scanned, and the first child row that is fully selected
        ' wins.
        For li = 0 To FPS_STOCK_Sheet1.RowCount - 1
            lineView = FPS_STOCK_Sheet1.GetChildView(li, 0)
            If lineView Is Nothing Then Continue For
            For c = 0 To lineView.RowCount - 1
                ' A column of -1 asks whether the whole row is selected, which matches how
                ' FPS_STOCK_CellClick selects lines.
                If lineView.IsSelected(c, -1) Then
                    id_tiers = lineView.Cells(c, Constantes.FPS_COL_REQUISITION_STOCK_IDSTORE).Value
                    lineFound = True
                    Exit For
                End If
            Next
            If lineFound Then
                Exit For
            End If
        Next

        ' Example: if child row 1 under top-level row 2 is selected, the store id is read from
        ' that child row's IDSTORE cell and FRM_Store opens. With no child row selected, the site
        ' of the parent sheet's active row opens instead.
        If lineFound Then
            frmStore = New FRM_Store
            frmStore.Mode = SPM_Core.Module1.ModeOuverture.Consultation
            frmStore.IDTiers = id_tiers
            frmStore.MdiParent = Me.MdiParent
            ' FenetreParent is set for the store and site windows and for the vendor window; the
            ' requisition, RFQ, quotation and PO windows are opened without it.
            frmStore.FenetreParent = Me
            If frmStore.open() Then
                FenetresEnfants.Add(frmStore)
            End If
        Else
            id_tiers = FPS_STOCK_Sheet1.Cells(FPS_STOCK_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_STOCK_IDSITE).Value
            frmSite = New FRM_Site
            frmSite.Mode = SPM_Core.Module1.ModeOuverture.Consultation
            frmSite.IDTiers = id_tiers
            frmSite.MdiParent = Me.MdiParent
            frmSite.FenetreParent = Me
            If frmSite.open() Then
                FenetresEnfants.Add(frmSite)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hands the selected stock line to the kit through GetInfosPN. The slots follow what
    ''' CCWO.ajouteInfosPn reads: 0 store id, 1 store, 3 condition, 5 price, 6 currency, 7 unit,
    ''' 9 quantity, 11 entry line id, 12 stock flag, 13 to 15 manufacturing, cure and expiry dates,
    ''' 16 serial and 17 batch number.
    ''' </summary>
    Private Sub CTXMNU_STOCK_ADD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_STOCK_ADD.Click
        ' The slots not listed in the summary, 2, 4, 8 and 10, carry the IDCOND, IDUOM, IDDEVISE
        ' and IDSITE columns of the same row.
        Dim arrValues(17) As Object
        ' SpreadEnfant is the child view last clicked in FPS_STOCK_CellClick. The menu item is
        ' enabled only after such a click, so the row read here is that view's active row.
        Dim sv As SheetView = SpreadEnfant.Sheets(0)
        Dim li As Integer = sv.ActiveRowIndex

        ' InfosPN is rebuilt on every call, so ajouteInfosPn always finds exactly one array in it.
        InfosPN = New ArrayList
        arrValues(0) = sv.Cells(li, Constantes.FPS_COL_REQUISITION_STOCK_IDSTORE).Value
        arrValues(1) = sv.Cells(li, Constantes.FPS_COL_REQUISITION_STOCK_STORE).Value
        arrValues(2) = sv.Cells(li, Constantes.FPS_COL_REQUISITION_STOCK_IDCOND).Value
        arrValues(3) = sv.Cells(li, Constantes.FPS_COL_REQUISITION_STOCK_COND).Value
        arrValues(4) = sv.Cells(li, Constantes.FPS_COL_REQUISITION_STOCK_IDUOM).Value
        ' When the IDLGNE cell holds an entry line id, the price is that line's purchase unit
        ' price. When the cell compares equal to Nothing, the last unit price is used instead.
        If sv.Cells(li, Constantes.FPS_COL_REQUISITION_STOCK_IDLGNE).Value <> Nothing Then
            arrValues(5) = sv.Cells(li, Constantes.FPS_COL_REQUISITION_STOCK_PURCHASEUNITPRICE).Value
        Else
            arrValues(5) = sv.Cells(li, Constantes.FPS_COL_REQUISITION_STOCK_LASTUNITPRICE).Value
        End If
        arrValues(6) = sv.Cells(li, Constantes.FPS_COL_REQUISITION_STOCK_CURRENCY).Value
        arrValues(7) = sv.Cells(li, Constantes.FPS_COL_REQUISITION_STOCK_UOM).Value
        arrValues(8) = sv.Cells(li, Constantes.FPS_COL_REQUISITION_STOCK_IDDEVISE).Value
        arrValues(9) = sv.Cells(li, Constantes.FPS_COL_REQUISITION_STOCK_DISQTY).Value
        arrValues(10) = sv.Cells(li, Constantes.FPS_COL_REQUISITION_STOCK_IDSITE).Value
        arrValues(11) = sv.Cells(li, Constantes.FPS_COL_REQUISITION_STOCK_IDLGNE).Value
        ' True marks the line as coming from stock; CTXMNU_VENDOR_ADD stores False in the same
        ' slot.
        arrValues(12) = True
        arrValues(13) = sv.Cells(li, Constantes.FPS_COL_REQUISITION_STOCK_MANUFDATE).Value
        arrValues(14) = sv.Cells(li, Constantes.FPS_COL_REQUISITION_STOCK_CUREDATE).Value
        arrValues(15) = sv.Cells(li, Constantes.FPS_COL_REQUISITION_STOCK_EXPDATE).Value
        arrValues(16) = sv.Cells(li, Constantes.FPS_COL_REQUISITION_STOCK_SN).Value
        arrValues(17) = sv.Cells(li, Constantes.FPS_COL_REQUISITION_STOCK_BN).Value
        InfosPN.Add(arrValues)

        ' With no parent requisition window, the array is built but handed to nothing.
        If Not FenParentRequisition Is Nothing Then
            FenParentRequisition.ajouteInfosPn(Me)
        End If
    End Sub

    Private Sub FPS_STOCK_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_STOCK.LeftChange
        Dim sheet As FarPoint.Win.Spread.SheetView

        ' The top sheet and every child sheet that has a view are scrolled to the same left
        ' column, so the child columns stay aligned under the parent's.
        FPS_STOCK.SetViewportLeftColumn(0, e.NewLeft)
        For Each sheet In FPS_STOCK_Sheet1.GetChildSheets()
            If Not FPS_STOCK.GetRootWorkbook().GetSpreadView(sheet, 0, 0) Is Nothing Then
                FPS_STOCK.GetRootWorkbook().GetSpreadView(sheet, 0, 0).SetViewportLeftColumn(0, e.NewLeft)
            End If
        Next
    End Sub
#End Region

#Region "Vendor"
    Private Sub FPS_VENDOR_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_VENDOR.CellClick
        If Not e.ColumnHeader Then
            ' A click on a row that is already selected keeps a multi-row selection as it is.
            If Not FPS_VENDOR_Sheet1.IsSelected(e.Row, -1) Then
                FPS_VENDOR_Sheet1.ClearSelection()
                FPS_VENDOR_Sheet1.ActiveRowIndex = e.Row
                FPS_VENDOR_Sheet1.AddSelection(e.Row, -1, 1, -1)
                ' SelectionChanged is called directly with the new single-row selection, so the
                ' menu states follow it at once.
                FPS_VENDOR_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, FPS_VENDOR_Sheet1.GetSelection(0)))
            End If
        End If
    End Sub

    Private Sub FPS_VENDOR_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_VENDOR.SelectionChanged
        Dim nbLigne As Int32 = 0

        ' The rows of every selection range are summed. For example, ranges of 1 and 2 rows give
        ' 3, which disables both menu items.
        For i As Int32 = 0 To FPS_VENDOR_Sheet1.GetSelections.GetUpperBound(0)
            nbLigne += FPS_VENDOR_Sheet1.GetSelections(i).RowCount
        Next

        If CTXMNU_VENDOR_VIEW.Visible = True Then
            CTXMNU_VENDOR_VIEW.Enabled = (nbLigne = 1)
        End If
        If CTXMNU_VENDOR_ADD.Visible = True Then
            ' Adding a vendor line needs exactly one selected row, InterSite False and a window
            ' that is not read-only.
            CTXMNU_VENDOR_ADD.Enabled = (nbLigne = 1) AndAlso InterSite = False AndAlso ModeOuverture <> SPM_Core.ModeOuverture.Consultation
        End If
    End Sub

    Private Sub CTXMNU_VENDOR_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_VENDOR_VIEW.Click
        Dim frmVendor As FRM_VENDOR

        frmVendor = New FRM_VENDOR
        frmVendor.Mode = SPM_Core.Module1.ModeOuverture.Consultation
        ' The vendor id comes from the active row, which FPS_VENDOR_CellClick keeps on the single
        ' selected row.
        frmVendor.IDTiers = FPS_VENDOR_Sheet1.Cells(FPS_VENDOR_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_VENDOR_IDVENDOR).Value
        frmVendor.MdiParent = MdiParent
        frmVendor.FenetreParent = Me
        If frmVendor.open() Then
            FenetresEnfants.Add(frmVendor)
        End If
    End Sub

    ''' <summary>
    ''' Hands the selected catalogue line to the kit, in the same slots as CTXMNU_STOCK_ADD; a
    ''' vendor line is not stock and takes one unit.
    ''' </summary>
    Private Sub CTXMNU_VENDOR_ADD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_VENDOR_ADD.Click
        Dim arrValues(17) As Object
        Dim li As Integer = FPS_VENDOR_Sheet1.ActiveRowIndex

        InfosPN = New ArrayList
        arrValues(0) = FPS_VENDOR_Sheet1.Cells(li, Constantes.FPS_COL_REQUISITION_VENDOR_IDVENDOR).Value
        ' Slot 1 gets the vendor code and name joined as "code - name", instead of a store label.
        arrValues(1) = FPS_VENDOR_Sheet1.Cells(li, Constantes.FPS_COL_REQUISITION_VENDOR_CODE).Value & " - " & FPS_VENDOR_Sheet1.Cells(li, Constantes.FPS_COL_REQUISITION_VENDOR_NAME).Value
        arrValues(2) = FPS_VENDOR_Sheet1.Cells(li, Constantes.FPS_COL_REQUISITION_VENDOR_IDCOND).Value
        arrValues(3) = FPS_VENDOR_Sheet1.Cells(li, Constantes.FPS_COL_REQUISITION_VENDOR_COND).Value
        arrValues(4) = FPS_VENDOR_Sheet1.Cells(li, Constantes.FPS_COL_REQUISITION_VENDOR_IDUOM).Value
        arrValues(5) = FPS_VENDOR_Sheet1.Cells(li, Constantes.FPS_COL_REQUISITION_VENDOR_DISCOUNTED_PRICE).Value
        arrValues(6) = FPS_VENDOR_Sheet1.Cells(li, Constantes.FPS_COL_REQUISITION_VENDOR_CURRENCY).Value
        arrValues(7) = FPS_VENDOR_Sheet1.Cells(li, Constantes.FPS_COL_REQUISITION_VENDOR_UOM).Value
        ' The quantity is fixed at 1. Slot 10 holds the lead time instead of a site id, and slot 8
        ' and slots 13 to 17 stay Nothing.
        arrValues(9) = 1
        arrValues(10) = FPS_VENDOR_Sheet1.Cells(li, Constantes.FPS_COL_REQUISITION_VENDOR_LEADTIME).Value
        ' 0 stands in the entry line slot because a catalogue line has no stock entry line.
        arrValues(11) = 0
        arrValues(12) = False
        InfosPN.Add(arrValues)

        If Not FenParentRequisition Is Nothing Then
            FenParentRequisition.ajouteInfosPn(Me)
        End If
    End Sub

    Private Sub FPS_VENDOR_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_VENDOR.KeyPress
        ' Enter opens the vendor only while the view item is enabled, which means exactly one row
        ' is selected.
        If e.KeyChar = Chr(13) And CTXMNU_VENDOR_VIEW.Enabled Then
            Me.CTXMNU_VENDOR_VIEW_Click(sender, New EventArgs)
        End If
    End Sub
#End Region

#Region "RFQ"
    ''' <summary>
    ''' A right click on a line of these lists selects that line alone, unless it is already selected.
    ''' </summary>
    Private Sub FPS_Listes_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_RFQ.CellClick, FPS_QUOTATION.CellClick, FPS_PO.CellClick, FPS_REQUISITION.CellClick
        ' One handler serves four spreads, so the sheet is taken from whichever spread raised the
        ' click.
        Dim Sheet As FarPoint.Win.Spread.SheetView = CType(sender, FarPoint.Win.Spread.FpSpread).ActiveSheet
        ' Only right clicks are handled here; left clicks keep the spread's own selection
        ' behaviour.
        If e.Button = Windows.Forms.MouseButtons.Right And Not e.ColumnHeader Then
            If Not Sheet.IsSelected(e.Row, -1) Then
                Sheet.ClearSelection()
                Sheet.ActiveRowIndex = e.Row
                Sheet.AddSelection(e.Row, -1, 1, -1)
            End If
        End If
    End Sub

    Private Sub FPS_RFQ_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_RFQ.CellDoubleClick
        If Not e.ColumnHeader And CTXMNU_RFQ_VIEW.Enabled Then
            Me.CTXMNU_RFQ_VIEW_Click(sender, New EventArgs)
        End If
    End Sub

    Private Sub CTXMNU_RFQ_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_RFQ_VIEW.Click
        Dim frmRFQ As FRM_RFQ
        frmRFQ = New FRM_RFQ
        ' The RFQ id is read from the active row, which a right click in FPS_Listes_CellClick also
        ' moves.
        frmRFQ.IDRFQ = FPS_RFQ_Sheet1.Cells(FPS_RFQ_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_RFQ_IDRFQ).Value
        frmRFQ.MdiParent = Me.MdiParent
        frmRFQ.Mode = SPM_Core.Module1.ModeOuverture.Consultation
        If frmRFQ.open Then
            FenetresEnfants.Add(frmRFQ)
        End If
    End Sub

    Private Sub FPS_RFQ_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_RFQ.KeyPress
        If e.KeyChar = Chr(13) And CTXMNU_RFQ_VIEW.Enabled Then
            Me.CTXMNU_RFQ_VIEW_Click(sender, New EventArgs)
        End If
    End Sub
#End Region

#Region "Quotation"
    Private Sub FPS_QUOTATION_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_QUOTATION.CellDoubleClick
        If Not e.ColumnHeader And CTXMNU_QUOT_VIEW.Enabled Then
            Me.CTXMNU_QUOT_VIEW_Click(sender, New EventArgs)
        End If
    End Sub

    Private Sub CTXMNU_QUOT_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_QUOT_VIEW.Click
        Dim frmQuotation As FRM_QUOTATION
        frmQuotation = New FRM_QUOTATION
        ' The quotation id is read from the active row of the quotation sheet.
        frmQuotation.IDQuotation = FPS_QUOTATION_Sheet1.Cells(FPS_QUOTATION_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_QUOT_IDQUOT).Value
        frmQuotation.MdiParent = Me.MdiParent
        frmQuotation.Mode = SPM_Core.Module1.ModeOuverture.Consultation
        If frmQuotation.open Then
            FenetresEnfants.Add(frmQuotation)
        End If
    End Sub

    Private Sub FPS_QUOTATION_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_QUOTATION.KeyPress
        If e.KeyChar = Chr(13) And CTXMNU_QUOT_VIEW.Enabled Then
            Me.CTXMNU_QUOT_VIEW_Click(sender, New EventArgs)
        End If
    End Sub
#End Region

#Region "PO"
    Private Sub FPS_PO_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_PO.CellDoubleClick
        If Not e.ColumnHeader And CTXMNU_PO_VIEW.Enabled Then
            Me.CTXMNU_PO_VIEW_Click(sender, New EventArgs)
        End If
    End Sub

    Private Sub CTXMNU_PO_VIEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_PO_VIEW.Click
        Dim _Frm As FRM_PO
        ' Unlike the other windows opened here, the PO window opens in Modification mode, and its
        ' id and mode go through the constructor instead of properties.
        _Frm = New FRM_PO(SPM_Core.Module1.ModeOuverture.Modification, CType(Me.FPS_PO_Sheet1.Cells(Me.FPS_PO_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_PO_IDPO).Value, Integer))
        _Frm.MdiParent = Me.MdiParent
        If _Frm.open() Then Me.FenetresEnfants.Add(_Frm)
    End Sub

    Private Sub FPS_PO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_PO.KeyPress
        ' Enter opens the PO only while its view item is enabled, the same rule the double click
        ' follows.
        If e.KeyChar = ControlChars.Cr And CTXMNU_PO_VIEW.Enabled Then Call CTXMNU_PO_VIEW_Click(sender, New EventArgs)
    End Sub
#End Region

#Region "Requisition"
    Private Sub FPS_REQUISITION_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_REQUISITION.CellDoubleClick
        ' A double click on a data row opens the requisition through the same menu handler, and
        ' only while that item is enabled.
        If Not e.ColumnHeader And CTXMNU_REQ_VIEW.Enabled Then
            Me.CTXMNU_REQ_VIEW_Click(sender, New EventArgs)
        End If
    End Sub
#End Region
End Class
