' Handles the context menus, double-clicks and Enter presses on the form's grids of purchase
' orders, requisitions, vendors, stock and work orders, either by opening a detail window for the
' chosen row or by handing that row back to the parent document. Double-clicks and Enter presses
' mostly reuse the menu click handlers and run only when the matching menu item is enabled, so the
' menu state gates the mouse and keyboard paths as well. The work order grid is the exception: a
' double-click opens the work order without checking any menu item. Windows that open successfully
' are tracked in FenetresEnfants. The work order add action fills InfosPN before calling
' FenParent.AjouteInfosPN.
Imports FarPoint.Win.Spread
Imports VB = Microsoft.VisualBasic
Partial Public Class FRM_RequisitionInfos
  Inherits System.Windows.Forms.Form
  Implements IDoc

#Region "Popup Menu Actions"

  Private Sub CTXMNU_PO_VIEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_PO_VIEW.Click
    Dim _Frm As FRM_PO
    ' The PO id is read from the active row of the PO sheet, and the order opens in modification
    ' mode, not consultation.
    _Frm = New FRM_PO(SPM_Core.Module1.ModeOuverture.Modification, CType(Me.FPS_PO_Sheet1.Cells(Me.FPS_PO_Sheet1.ActiveRowIndex, FPS_COL_REQUISITION_PO_IDPO).Value, Integer))
    _Frm.MdiParent = Me.MdiParent
    ' The child is tracked only when open() returns True, so a window that failed to open is not
    ' kept in FenetresEnfants.
    If _Frm.open() Then Me.FenetresEnfants.Add(_Frm)

  End Sub

  Private Sub FPS_PO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_PO.KeyPress
    ' Enter goes through the same click handler, so the keyboard obeys the same Enabled rule as
    ' the menu.
    If e.KeyChar = ControlChars.Cr And CTXMNU_PO_VIEW.Enabled Then Call CTXMNU_PO_VIEW_Click(sender, New EventArgs)
  End Sub

  Private Sub FPS_PO_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_PO.ButtonClicked
    If TypeOf e.EditingControl Is FarPoint.Win.FpButton Then
      Dim col As Integer = e.Column
    End If
  End Sub

  Private Sub FPS_REQUISITION_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_REQUISITION.CellClick
    'Selectionne la ligne lors d'un Clique droit
    If e.Button = Windows.Forms.MouseButtons.Right And Not e.ColumnHeader Then
      ' IsSelected with column -1 tests the whole row. A row already in the selection keeps a
      ' multi-row selection intact. Otherwise the selection becomes that single row, all columns,
      ' and the active row moves to it, so CTXMNU_REQ_VIEW_Click reads the row that was
      ' right-clicked.
      If FPS_REQUISITION_Sheet1.IsSelected(e.Row, -1) = False Then
        Me.FPS_REQUISITION_Sheet1.ClearSelection()
        Me.FPS_REQUISITION_Sheet1.ActiveRowIndex = e.Row
        Me.FPS_REQUISITION_Sheet1.AddSelection(e.Row, -1, 1, -1)
      End If
    End If
  End Sub

  Private Sub FPS_REQUISITION_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_REQUISITION.CellDoubleClick
    If Not e.ColumnHeader And CTXMNU_REQ_VIEW.Enabled Then Call CTXMNU_REQ_VIEW_Click(sender, New EventArgs)
  End Sub

  Private Sub CTXMNU_REQ_VIEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_REQ_VIEW.Click
    Dim _Frm As FRM_REQUISITION
    _Frm = New FRM_REQUISITION
    ' The id comes from ActiveRowIndex, which the right-click handler above keeps in step with the
    ' clicked row.
    _Frm.IDRequisition = CType(Me.FPS_REQUISITION_Sheet1.Cells(Me.FPS_REQUISITION_Sheet1.ActiveRowIndex, FPS_COL_REQUISITION_REQ_IDREQ).Value, Integer)
    _Frm.MdiParent = Me.MdiParent
    ' Mode is set after construction and before open(), so the requisition opens read-only.
    _Frm.Mode = SPM_Core.Module1.ModeOuverture.Consultation
    If _Frm.open() Then Me.FenetresEnfants.Add(_Frm)
  End Sub

  Private Sub FPS_REQUISITION_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_REQUISITION.KeyPress
    If e.KeyChar = ControlChars.Cr And CTXMNU_REQ_VIEW.Enabled Then Call CTXMNU_REQ_VIEW_Click(sender, New EventArgs)
  End Sub

  Private Sub FPS_VENDOR_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_VENDOR.CellDoubleClick
    ' Double-clicking a supplier runs Add_Pn and then closes this window, where the add item may be
    ' chosen (not in consultation nor inter-site).
    If Not e.ColumnHeader And CTXMNU_VENDOR_ADD.Visible And CTXMNU_VENDOR_ADD.Enabled Then
      Call Add_Pn()
      Me.Close()
    End If
  End Sub

  Private Sub FPS_REQUISITION_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_REQUISITION.ButtonClicked
    If TypeOf e.EditingControl Is FarPoint.Win.FpButton Then
      Dim col As Integer = e.Column
    End If
  End Sub

#End Region


#Region "Handlers"
  ''' <summary>
  ''' Closes this window when the parent deletes the part it shows.
  ''' </summary>
  Private Sub FenParent_FermerFRMInfos(ByVal IDPNSupprime As Integer) Handles FenParent.FermerFRMInfos
    ' Other parts deleted in the parent leave this window open.
    If IDPN = IDPNSupprime Then Me.Close()
  End Sub

  Private Sub FPS_STOCK_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_STOCK.CellDoubleClick
    If Not e.ColumnHeader And CTXMNU_STOCK_VIEW.Enabled Then Call CTXMNU_STOCK_VIEW_Click(sender, New EventArgs)
  End Sub

  Private Sub CTXMNU_VENDOR_WEBBROWSER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_VENDOR_WEBBROWSER.Click
    ' An ActiveRowIndex of -1 means there is no active row, so there is no vendor id to look up.
    If FPS_VENDOR_Sheet1.ActiveRowIndex < 0 Then Exit Sub
    ' An empty string from getWebSite means the vendor has no site and leads to the information
    ' message below.
    Dim site As String = webVendor.getWebSite(CInt(FPS_VENDOR_Sheet1.Cells(FPS_VENDOR_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_VENDOR_IDVENDOR).Value))
    If site <> "" Then
      Try
        ' Any exception from Process.Start shows a warning dialog. The dialog is modal, so it is
        ' disposed once it is closed.
        System.Diagnostics.Process.Start(site)
      Catch exc As Exception
        Dim frm As New FRM_InfoErreur(ressource.GetString("Title_Vendor"), ressource.GetString("Error_BadURL"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, 0, False)
        frm.ShowDialog()
        frm.Dispose()
      End Try
    Else
      MessageBox.Show(GetLocalStr("Error_NoSiteWeb"), ressource.GetString("Title_Vendor"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
    End If
  End Sub

  Private Sub CTXMNU_VENDOR_WEBSPM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_VENDOR_WEBSPM.Click
    If FPS_VENDOR_Sheet1.ActiveRowIndex < 0 Then Exit Sub
    Dim li As Integer = FPS_VENDOR_Sheet1.ActiveRowIndex
    Dim site As String = webVendor.getWebSite(CInt(FPS_VENDOR_Sheet1.Cells(li, Constantes.FPS_COL_REQUISITION_VENDOR_IDVENDOR).Value))
    ' The browser caption is "code - name". For example, code 100 and name Supply give "100 -
    ' Supply".
    Dim index As String = FPS_VENDOR_Sheet1.Cells(li, Constantes.FPS_COL_REQUISITION_VENDOR_CODE).Value & " - " & FPS_VENDOR_Sheet1.Cells(li, Constantes.FPS_COL_REQUISITION_VENDOR_NAME).Value
    If site <> "" Then
      Dim frm As New FRM_WebBrowser(site, index)
      frm.MdiParent = MdiParent
      frm.Show()
      ' Navigate is called after Show, so the page loads in a window that is already an MDI child.
      frm.Navigate()
    Else
      MessageBox.Show(GetLocalStr("Error_NoSiteWeb"), ressource.GetString("Title_Vendor"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
    End If
  End Sub

  ''' <summary>
  ''' The link of the part tab opens the part shown by this window.
  ''' </summary>
  Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
    Dim newFRM_PN As New FRM_PN()
    ' The part opens in consultation mode and is tracked only if open succeeds.
    newFRM_PN.IDPN = IDPN
    newFRM_PN.Mode = SPM_Core.Module1.ModeOuverture.Consultation
    newFRM_PN.MdiParent = Me.MdiParent
    If newFRM_PN.open Then
      Me.FenetresEnfants.Add(newFRM_PN)
    End If
  End Sub

  ''' <summary>
  ''' The work order row under the cursor, or Nothing when the grid has none.
  ''' </summary>
  Private Function SelectedWO() As TalvoVia.DTS_KIT_PNINFOSREQ.TBL_VKIT_PNINFOSREQRow
    ' CurrentRow is Nothing when the grid has no rows. A row with no bound item also returns
    ' Nothing, so callers need only one null test.
    If grid_wo.CurrentRow Is Nothing OrElse grid_wo.CurrentRow.DataBoundItem Is Nothing Then Return Nothing
    ' Assumes the grid is bound through a DataView whose rows are TBL_VKIT_PNINFOSREQ rows.
    ' Another binding would make the cast throw.
    Return CType(CType(grid_wo.CurrentRow.DataBoundItem, DataRowView).Row, TalvoVia.DTS_KIT_PNINFOSREQ.TBL_VKIT_PNINFOSREQRow)
  End Function

  Private Sub ctx_wo_open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_wo_open.Click
    Dim row As TalvoVia.DTS_KIT_PNINFOSREQ.TBL_VKIT_PNINFOSREQRow = SelectedWO()
    If row Is Nothing Then Exit Sub
    ' The work order opens by its ID through CDocMDI and is not added to FenetresEnfants.
    CDocMDI.open(Of Frm_WorkOrder)(row.ID)
  End Sub

  Private Sub grid_wo_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid_wo.CellMouseDoubleClick
    ' A RowIndex of -1 is the header row, which has no work order.
    If e.RowIndex < 0 Then Exit Sub
    ctx_wo_open_Click(sender, New EventArgs)
  End Sub

  Private Sub ctx_wo_new_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_wo_new.Click
    ' The new work order is created already set to the part shown here.
    CDocMDI.create(Of Frm_WorkOrder)().setPN(IDPN, LibellePN)
  End Sub

  ''' <summary>
  ''' Hands the work order line to the parent document in the 16-slot form that its AjouteInfosPN
  ''' reads as a work order line: 1 origin, 2 and 3 condition, 4 unit, 5 price, 6 and 9 currency,
  ''' 14 the work order and 15 the most that can be taken from it.
  ''' </summary>
  Private Sub ctx_wo_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_wo_add.Click
    Dim row As TalvoVia.DTS_KIT_PNINFOSREQ.TBL_VKIT_PNINFOSREQRow = SelectedWO()
    ' Without a parent document there is nowhere to send the line, so nothing is built.
    If row Is Nothing OrElse FenParent Is Nothing Then Exit Sub
    ' A bound of 15 gives 16 slots numbered 0 to 15. Slots 0, 7, 8 and 10 to 13 stay Nothing.
    Dim arrValues(15) As Object
    arrValues(1) = row.NUMDOC
    arrValues(2) = row.IDCOND
    arrValues(3) = row.CONDITION
    arrValues(4) = row.IDUOM
    arrValues(5) = row.UNITPRICE
    arrValues(6) = row.DEVISE
    arrValues(9) = row.DEVISE
    arrValues(14) = row.ID
    arrValues(15) = row.QTY
    ' InfosPN is replaced by a new list holding only this line, so anything the parent reads from
    ' it sees this single entry and no earlier one.
    InfosPN = New ArrayList
    InfosPN.Add(arrValues)
    FenParent.AjouteInfosPN(Me)
  End Sub
#End Region
End Class
