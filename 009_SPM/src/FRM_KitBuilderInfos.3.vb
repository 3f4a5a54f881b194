Imports FarPoint.Win.Spread

Partial Public Class FRM_KitBuilderInfos
    Inherits System.Windows.Forms.Form

    'Gestion Context Menu Req
    Private Sub CTXMNU_REQ_VIEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_REQ_VIEW.Click
        Dim Form_KitInfo As FRM_REQUISITION

        Form_KitInfo = New FRM_REQUISITION

        Form_KitInfo.IDRequisition = CInt(FPS_REQUISITION_Sheet1.Cells(FPS_REQUISITION_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_REQ_IDREQ).Value)

        ' The requisition shares this window's MDI parent, so it opens as a sibling window.
        Form_KitInfo.MdiParent = Me.MdiParent
        Form_KitInfo.Mode = 0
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

        If (TypeOf e.EditingControl Is FarPoint.Win.FpButton) Then
            NumColonne = e.Column

        End If

    End Sub
    ' FIN Gestion Context Menu Req


End Class
