Imports FarPoint.Win.Spread
Imports VB = Microsoft.VisualBasic
Partial Public Class FRM_RequisitionInfos
  Inherits System.Windows.Forms.Form
  Implements IDoc

#Region "Popup Menu Actions"

  Private Sub CTXMNU_PO_VIEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_PO_VIEW.Click
    Dim _Frm As FRM_PO
    ' Opens the order on the active row, even when several rows are selected.
    _Frm = New FRM_PO(0, CType(Me.FPS_PO_Sheet1.Cells(Me.FPS_PO_Sheet1.ActiveRowIndex, FPS_COL_REQUISITION_PO_IDPO).Value, Integer))
    _Frm.MdiParent = Me.MdiParent
    If _Frm.open() Then Me.FenetresEnfants.Add(_Frm)

  End Sub

  Private Sub FPS_PO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_PO.KeyPress
    ' Enter follows the same enabled rule as the context menu item.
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
      ' Only reset the selection when the clicked row is not already selected, so a right-click
      ' inside a multi-row selection keeps it for the context menu. Column -1 means the whole row.
      If FPS_REQUISITION_Sheet1.IsSelected(e.Row, -1) = False Then
        Me.FPS_REQUISITION_Sheet1.ClearSelection()
        ' The view handlers read ActiveRowIndex rather than the selection, so the clicked row must
        ' also become the active row.
        Me.FPS_REQUISITION_Sheet1.ActiveRowIndex = e.Row
        Me.FPS_REQUISITION_Sheet1.AddSelection(e.Row, -1, 1, -1)
      End If
    End If
  End Sub

  Private Sub FPS_REQUISITION_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_REQUISITION.CellDoubleClick
    ' Header double-clicks are ignored.
    If Not e.ColumnHeader And CTXMNU_REQ_VIEW.Enabled Then Call CTXMNU_REQ_VIEW_Click(sender, New EventArgs)
  End Sub

  Private Sub CTXMNU_REQ_VIEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_REQ_VIEW.Click
    Dim _Frm As FRM_REQUISITION
    _Frm = New FRM_REQUISITION
    _Frm.IDRequisition = CType(Me.FPS_REQUISITION_Sheet1.Cells(Me.FPS_REQUISITION_Sheet1.ActiveRowIndex, FPS_COL_REQUISITION_REQ_IDREQ).Value, Integer)
    _Frm.MdiParent = Me.MdiParent
    _Frm.Mode = 0
    If _Frm.open() Then Me.FenetresEnfants.Add(_Frm)
  End Sub

  Private Sub FPS_REQUISITION_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_REQUISITION.KeyPress
    If e.KeyChar = ControlChars.Cr And CTXMNU_REQ_VIEW.Enabled Then Call CTXMNU_REQ_VIEW_Click(sender, New EventArgs)
  End Sub

  Private Sub FPS_VENDOR_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_VENDOR.CellDoubleClick
    ' Double-clicking a supplier runs Add_Pn and then closes this window.
    If Not e.ColumnHeader And CTXMNU_VENDOR_VIEW.Enabled Then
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

End Class
