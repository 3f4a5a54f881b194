' Manages the customer form's three history grids (quotations, requisitions, invoices) and the
' navigation actions sent from the parent window's menu. Each data grid is paired with a filter
' grid, and horizontal scrolling in either one is copied to the other. A right-click on a data row
' makes that row the active, fully selected row. The context-menu handlers then read that row's ID
' and open the matching detail form as a child of the same MDI parent. The navigation handlers
' change the opening mode and rebuild the menus, open a blank customer form, or save after the
' user confirms.
Imports SPM_Core.Module1
Imports SPM_Core.Constantes
Imports TalvoVia

Partial Public Class FRM_CUSTOMER
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Méthodes pour les devis"

    Private Sub FPS_QUOTATION_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_QUOTATION.LeftChange
        ' e.NewLeft is the new leftmost visible column, so the filter grid is scrolled to put that
        ' same column at its left edge and the filter cells stay above their data columns.
        FPS_QUOTATION_FILTRE.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub

    Private Sub FPS_QUOTATION_FILTRE_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_QUOTATION_FILTRE.LeftChange
        ' This is the reverse of the handler above, so scrolling either grid keeps the pair
        ' aligned.
        FPS_QUOTATION.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub

    Private Sub CTXMNU_QUOTATION_DISPLAYALL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_QUOTATION_DISPLAYALL.Click
        ' The filter cells are emptied first, then the quotation grid is reloaded by passing True
        ' to AfficheInfosQuotations.
        VideSpreadFiltre(FPS_QUOTATION_FILTRE_Sheet1)
        AfficheInfosQuotations(True)
    End Sub

    Private Sub FPS_QUOTATION_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_QUOTATION.CellClick
        ' Only right-clicks on data cells are handled. Clicks on the column header and left-clicks
        ' fall through unchanged.
        If e.Button = MouseButtons.Right And e.ColumnHeader = False Then
            FPS_QUOTATION_Sheet1.ClearSelection()
            ' The context-menu handlers read ActiveRowIndex, so this line ties the ID they open to
            ' the clicked row rather than to an earlier selection.
            FPS_QUOTATION_Sheet1.ActiveRowIndex = e.Row
            ' A column index of -1 with a column count of -1 selects every column of the one row,
            ' so the whole row is highlighted.
            FPS_QUOTATION_Sheet1.AddSelection(e.Row, -1, 1, -1)

            ' Only a visible menu item is enabled. A hidden item keeps its current state.
            If CTXMNU_QUOTATION_VIEWQUOT.Visible = True Then CTXMNU_QUOTATION_VIEWQUOT.Enabled = True
            ' Modify is enabled unless the row's status is refused, accepted or expired. For
            ' example, a row whose status cell holds Quotation_Accepted leaves Modify disabled,
            ' while any other status enables it.
            If CTXMNU_QUOTATION_MODIFYQUOT.Visible = True Then CTXMNU_QUOTATION_MODIFYQUOT.Enabled = (FPS_QUOTATION_Sheet1.Cells(FPS_QUOTATION_Sheet1.ActiveRowIndex, FPS_COL_CUSTOMER_QUOTATION_IDSTATUS).Value <> Statut.Quotation.Quotation_Refused AndAlso FPS_QUOTATION_Sheet1.Cells(FPS_QUOTATION_Sheet1.ActiveRowIndex, FPS_COL_CUSTOMER_QUOTATION_IDSTATUS).Value <> Statut.Quotation.Quotation_Accepted AndAlso FPS_QUOTATION_Sheet1.Cells(FPS_QUOTATION_Sheet1.ActiveRowIndex, FPS_COL_CUSTOMER_QUOTATION_IDSTATUS).Value <> Statut.Quotation.Quotation_Expired)
        End If
    End Sub

    Private Sub CTXMNU_QUOTATION_VIEWQUOT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_QUOTATION_VIEWQUOT.Click
        ' The ID comes from the active row set by the right-click. IDQuotation, MdiParent and Mode
        ' are all assigned before open() is called.
        Dim frm As New FRM_QUOTATION
        frm.IDQuotation = CInt(FPS_QUOTATION_Sheet1.Cells(FPS_QUOTATION_Sheet1.ActiveRowIndex, FPS_COL_CUSTOMER_QUOTATION_IDQUOTATION).Value)
        frm.MdiParent = MdiParent
        frm.Mode = SPM_Core.Module1.ModeEdition.VIEW
        frm.open()
    End Sub

    Private Sub CTXMNU_QUOTATION_MODIFYQUOT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_QUOTATION_MODIFYQUOT.Click
        ' This is the same path as the view handler but opens in MODIFY mode. The right-click
        ' handler only enables this item for quotations that are not refused, accepted or expired.
        Dim frm As New FRM_QUOTATION
        frm.IDQuotation = CInt(FPS_QUOTATION_Sheet1.Cells(FPS_QUOTATION_Sheet1.ActiveRowIndex, FPS_COL_CUSTOMER_QUOTATION_IDQUOTATION).Value)
        frm.MdiParent = MdiParent
        frm.Mode = SPM_Core.Module1.ModeEdition.MODIFY
        frm.open()
    End Sub

#End Region

#Region "Méthodes pour les commandes"

    Private Sub FPS_ORDER_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_REQUISITION.LeftChange
        ' Keeps the requisition filter grid scrolled to the same leftmost column as the data grid.
        FPS_REQUISITION_FILTRE.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub

    Private Sub FPS_ORDER_FILTRE_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_REQUISITION_FILTRE.LeftChange
        FPS_REQUISITION.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub

    Private Sub CTXMNU_ORDER_DISPLAYALL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_REQUISITION_DISPLAYALL.Click
        ' Empties the requisition filters, then reloads the grid with True.
        VideSpreadFiltre(FPS_REQUISITION_FILTRE_Sheet1)
        AfficheInfosRequisitions(True)
    End Sub

    Private Sub FPS_ORDER_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_REQUISITION.CellClick
        If e.Button = MouseButtons.Right And e.ColumnHeader = False Then
            FPS_REQUISITION_Sheet1.ClearSelection()
            ' Sets the active row that CTXMNU_ORDER_VIEWORDER_Click reads its ID from.
            FPS_REQUISITION_Sheet1.ActiveRowIndex = e.Row
            FPS_REQUISITION_Sheet1.AddSelection(e.Row, -1, 1, -1)

            ' For requisitions, only the view item is enabled here. There is no status check.
            If CTXMNU_REQUISITION_VIEWREQ.Visible = True Then CTXMNU_REQUISITION_VIEWREQ.Enabled = True
        End If
    End Sub

    Private Sub CTXMNU_ORDER_VIEWORDER_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_REQUISITION_VIEWREQ.Click
        Dim frm As New FRM_REQUISITION
        ' Converts the ID cell of the active row with CInt, then opens the requisition read-only
        ' under the same MDI parent.
        frm.IDRequisition = CInt(FPS_REQUISITION_Sheet1.Cells(FPS_REQUISITION_Sheet1.ActiveRowIndex, FPS_COL_CUSTOMER_REQUISITION_IDREQUISITION).Value)
        frm.MdiParent = MdiParent
        frm.Mode = SPM_Core.Module1.ModeEdition.VIEW
        frm.open()
    End Sub

    Private Sub CTXMNU_ORDER_MODIFYORDER_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frm As New FRM_REQUISITION
        ' Opens the requisition in MODIFY mode using the same active-row ID lookup.
        frm.IDRequisition = CInt(FPS_REQUISITION_Sheet1.Cells(FPS_REQUISITION_Sheet1.ActiveRowIndex, FPS_COL_CUSTOMER_REQUISITION_IDREQUISITION).Value)
        frm.MdiParent = MdiParent
        frm.Mode = SPM_Core.Module1.ModeEdition.MODIFY
        frm.open()
    End Sub

#End Region

#Region "Méthodes pour les factures"

    Private Sub FPS_INVOICE_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_INVOICE.LeftChange
        ' Mirrors invoice grid scrolling onto its filter grid.
        FPS_INVOICE_FILTRE.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub

    Private Sub FPS_INVOICE_FILTRE_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_INVOICE_FILTRE.LeftChange
        FPS_INVOICE.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub

    Private Sub CTXMNU_INVOICE_DISPLAYALL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_INVOICE_DISPLAYALL.Click
        ' Empties the invoice filters, then reloads the invoice grid with True.
        VideSpreadFiltre(FPS_INVOICE_FILTRE_Sheet1)
        AfficheInfosFactures(True)
    End Sub

    Private Sub FPS_INVOICE_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_INVOICE.CellClick
        If e.Button = MouseButtons.Right And e.ColumnHeader = False Then
            FPS_INVOICE_Sheet1.ClearSelection()
            FPS_INVOICE_Sheet1.ActiveRowIndex = e.Row
            ' Selects the whole clicked row so the invoice handlers act on it.
            FPS_INVOICE_Sheet1.AddSelection(e.Row, -1, 1, -1)

            If CTXMNU_INVOICE_VIEW.Visible = True Then CTXMNU_INVOICE_VIEW.Enabled = True
        End If
    End Sub

    Private Sub CTXMNU_INVOICE_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_INVOICE_VIEW.Click
        Dim frm As New frm_customerInvoice
        ' The invoice form takes its ID through IDFacture, and its Mode is set from the
        ' ModeOuverture values rather than from ModeEdition.
        frm.IDFacture = CInt(FPS_INVOICE_Sheet1.Cells(FPS_INVOICE_Sheet1.ActiveRowIndex, FPS_COL_CUSTOMER_INVOICE_IDINVOICE).Value)
        frm.MdiParent = MdiParent
        frm.Mode = SPM_Core.Module1.ModeOuverture.VIEW
        frm.open()
    End Sub

    Private Sub CTXMNU_INVOICE_MODIFY_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frm As New frm_customerInvoice
        ' Opens the invoice from the active row in ModeOuverture.MODIFY.
        frm.IDFacture = CInt(FPS_INVOICE_Sheet1.Cells(FPS_INVOICE_Sheet1.ActiveRowIndex, FPS_COL_CUSTOMER_INVOICE_IDINVOICE).Value)
        frm.MdiParent = MdiParent
        frm.Mode = SPM_Core.Module1.ModeOuverture.MODIFY
        frm.open()
    End Sub

#End Region

#Region "Menus de navigation"

    ''' <summary>
    ''' Handler de la demande d'affichage du mode VIEW depuis le menu de la page parent
    ''' </summary>
    Private Sub PCT_VIEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The mode is assigned before InitMenus and InitModeOuverture, so both calls run with VIEW
        ' already set.
        ModeOuverture = SPM_Core.Module1.ModeOuverture.VIEW
        InitMenus()
        InitModeOuverture()
    End Sub


    ''' <summary>
    ''' Handler de la demande d'affichage du mode MODIFY depuis le menu de la page parent
    ''' </summary>
    Private Sub PCT_MODIFY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Same sequence as the view handler, with MODIFY as the new opening mode.
        ModeOuverture = SPM_Core.Module1.ModeOuverture.MODIFY
        InitMenus()
        InitModeOuverture()
    End Sub

    ''' <summary>
    ''' Handler de la demande de création du formulaire depuis le menu de la page parent
    ''' </summary>
    Private Sub PCT_NEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Creates a separate customer form in CREATE mode with IDTiers 0. It is shown with Show()
        ' under the same MDI parent, and this form is left unchanged.
        Dim FRM As New FRM_CUSTOMER
        FRM.Mode = SPM_Core.Module1.ModeEdition.CREATE
        FRM.IDTiers = 0
        FRM.MdiParent = Me.MdiParent
        FRM.Show()
    End Sub

    ''' <summary>
    ''' Handler de la demande de sauvegarde de la page, depuis le menu de la page parent
    ''' </summary>
    Private Sub PCT_SAVE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Nothing happens unless Changement is True. Yes is the default button, and only a Yes
        ' answer calls EnregistreCustomer(True). No leaves the form and its pending changes as
        ' they are.
        If Changement = True Then
            If MessageBox.Show(ressource.GetString("Question_Save"), ressource.GetString("Title_Customer"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                EnregistreCustomer(True)
            End If
        End If
    End Sub


#End Region

End Class
