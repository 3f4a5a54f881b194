' Handles the vendor form's "represented by", RFQ, PO and invoice grids and its toolbar. Each data
' grid has a paired filter grid, and their LeftChange handlers mirror horizontal scrolling so the
' columns stay aligned. A right-click on a row selects it and enables that grid's context menu
' items. The view and modify items open a detail form for the active row's ID under the same MDI
' parent. Removing represented-by entries calls SupprimerDistribuePar for each selected row and
' sets Changement, which PCT_SAVE_Click checks before offering EnregistreVendor; adding entries or
' showing all of them first offers to save pending changes.
#Region "Imports"

Imports SPM_Core.Module1
Imports SPM_Core.CModuleParametres

Imports TalvoVia
Imports AMS.TOOLS


#End Region

Partial Public Class FRM_VENDOR
    Inherits System.Windows.Forms.Form

#Region "Declaration des variables"

#End Region


#Region "RepresentedBy"


    ''' <summary>
    ''' Deletes the selected represented-by entries after confirmation: it counts the rows in every
    ''' selection range, builds the question, and calls SupprimerDistribuePar for each row before
    ''' removing the rows from the grid.
    ''' </summary>
    Private Sub CTXMNU_REPRESENTEDBY_REMOVE_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim RowCount As Integer = 0
        Dim R As Integer
        Dim Question As String
        Dim IndexList As ArrayList
        Dim i As Integer

        'verification du nombre de ligne selectionné-------------------------------------
        For R = 0 To Me.FPS_REPRESENTED_BY_Sheet1.GetSelections.GetUpperBound(0)
            ' Adds up the row counts of all selection ranges; ranges of 2 and 3 rows give 5, which
            ' picks the plural question. With no selection GetUpperBound(0) is -1, the loop does
            ' not run and RowCount stays 0.
            RowCount += Me.FPS_REPRESENTED_BY_Sheet1.GetSelection(R).RowCount
        Next
        'fin de verification-------------------------------------------------------------


        'demande de confirmation de suppression------------------------------------------
        If (RowCount > 1) Then
            Question = ressource.GetString("Question_RemoveSelectedItems")
        Else
            ' With zero or one selected row the question names the active row's code and name, so
            ' it relies on the active row being the selected one, as the right-click handler
            ' arranges.
            Question = ressource.GetString("Question_RemoveVendor") & " " & Me.FPS_REPRESENTED_BY_Sheet1.Cells(Me.FPS_REPRESENTED_BY_Sheet1.ActiveRowIndex, FPS_COL_VENDOR_REPRESENTED_BY_CODE).Value & " - " & Me.FPS_REPRESENTED_BY_Sheet1.Cells(FPS_REPRESENTED_BY_Sheet1.ActiveRowIndex, FPS_COL_VENDOR_REPRESENTED_BY_NAME).Value & " ?"
        End If

        ' Button2 (No) is the default, so pressing Enter does not confirm the deletion.
        If (MessageBox.Show(Question, ressource.GetString("Title_Vendor"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes) Then

            'suppression-----------------------------------------------------------------------
            IndexList = New ArrayList
            For R = 0 To Me.FPS_REPRESENTED_BY_Sheet1.GetSelections.Length - 1
                For i = Me.FPS_REPRESENTED_BY_Sheet1.GetSelection(R).Row To Me.FPS_REPRESENTED_BY_Sheet1.GetSelection(R).Row + Me.FPS_REPRESENTED_BY_Sheet1.GetSelection(R).RowCount - 1

                    ' The value in the index column, not the grid row number, identifies the entry
                    ' passed to SupprimerDistribuePar; the row number is kept separately in
                    ' IndexList for removal from the display.
                    SupprimerDistribuePar(Me.FPS_REPRESENTED_BY_Sheet1.Cells(i, FPS_COL_VENDOR_REPRESENTED_BY_INDEX).Value)
                    IndexList.Add(i)

                Next
            Next
            'tri croissant pour la suppression
            IndexList.Sort()

            'suppression dans l affichage des lignes à partir de la derniere
            For R = IndexList.Count - 1 To 0 Step -1
                ' Rows are removed from the highest index down so the indices still to be removed
                ' stay valid: with rows 2 and 5 selected, removing 5 first leaves row 2 in place,
                ' while removing 2 first would shift old row 5 to 4. The sort is needed because
                ' the selection ranges may come in any order.
                Me.FPS_REPRESENTED_BY_Sheet1.Rows.Remove(IndexList.Item(R), 1)
            Next

            ' After removal nothing is selected, so the view and remove items are disabled, and
            ' Changement marks the form as holding unsaved changes.
            Me.FPS_REPRESENTED_BY_Sheet1.ClearSelection()

            If Me.CTXMNU_REPRESENTEDBY_VIEW.Visible Then Me.CTXMNU_REPRESENTEDBY_VIEW.Enabled = False
            If Me.CTXMNU_REPRESENTEDBY_REMOVE.Visible Then Me.CTXMNU_REPRESENTEDBY_REMOVE.Enabled = False
            Me.Changement = True


            'il ne reste plus de listes dans l'affichage
            If FPS_REPRESENTED_BY_Sheet1.RowCount = 0 Then
                ' Once the grid is empty, NEW is enabled again if it is visible.
                If CTXMNU_REPRESENTEDBY_NEW.Visible Then CTXMNU_REPRESENTEDBY_NEW.Enabled = True
            End If
            'fin de suppression dans l'affichage
            '-----------------------------------------------------------------------------------
        End If

    End Sub

    ''' <summary>
    ''' A double-click reuses the view menu handler and passes the click arguments through as plain
    ''' EventArgs.
    ''' </summary>
    Private Sub FPS_REPRESENTED_BY_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        Me.CTXMNU_REPRESENTEDBY_VIEW_Click(sender, e)
    End Sub

    Private Sub FPS_REPRESENTED_BY_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right And (Not e.ColumnHeader) Then
            ' If the clicked row is already selected, the existing multi-row selection is kept so
            ' the context menu acts on all of it. Otherwise the selection is replaced by that
            ' whole row, and the row becomes the active one.
            If Not Me.FPS_REPRESENTED_BY_Sheet1.IsSelected(e.Row, -1) Then
                Me.FPS_REPRESENTED_BY_Sheet1.ClearSelection()
                Me.FPS_REPRESENTED_BY_Sheet1.ActiveRowIndex = e.Row
                Me.FPS_REPRESENTED_BY_Sheet1.AddSelection(e.Row, -1, 1, -1)
                ' Calls the selection handler directly with arguments built from the new
                ' single-row selection, so the menu states are recomputed for it.
                FPS_REPRESENTED_BY_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, Me.FPS_REPRESENTED_BY_Sheet1.GetSelection(0)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the context menu states from the number of selected rows and ModeOuverture, changing
    ''' only items that are visible. View needs exactly one row. In consultation mode remove, add
    ''' and new are disabled; in any other mode they are enabled whatever the selection, even with
    ''' no rows selected.
    ''' </summary>
    Private Sub FPS_REPRESENTED_BY_SelectionChanged(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs)

        Dim SelectedRowCount As Integer = 0
        Dim I As Integer


        For I = 0 To Me.FPS_REPRESENTED_BY_Sheet1.GetSelections.GetUpperBound(0)
            SelectedRowCount += Me.FPS_REPRESENTED_BY_Sheet1.GetSelections(I).RowCount
        Next


        Select Case ModeOuverture

            Case ModeOuverture.CONSULTATION
                If SelectedRowCount = 1 Then
                    If Me.CTXMNU_REPRESENTEDBY_VIEW.Visible Then Me.CTXMNU_REPRESENTEDBY_VIEW.Enabled = True
                Else
                    If Me.CTXMNU_REPRESENTEDBY_VIEW.Visible Then Me.CTXMNU_REPRESENTEDBY_VIEW.Enabled = False
                End If
                If Me.CTXMNU_REPRESENTEDBY_REMOVE.Visible Then Me.CTXMNU_REPRESENTEDBY_REMOVE.Enabled = False
                If Me.CTXMNU_REPRESENTEDBY_ADD.Visible Then Me.CTXMNU_REPRESENTEDBY_ADD.Enabled = False
                If Me.CTXMNU_REPRESENTEDBY_NEW.Visible Then Me.CTXMNU_REPRESENTEDBY_NEW.Enabled = False
            Case Else
                If SelectedRowCount = 1 Then
                    If Me.CTXMNU_REPRESENTEDBY_VIEW.Visible Then Me.CTXMNU_REPRESENTEDBY_VIEW.Enabled = True
                Else
                    If Me.CTXMNU_REPRESENTEDBY_VIEW.Visible Then Me.CTXMNU_REPRESENTEDBY_VIEW.Enabled = False
                End If
                If Me.CTXMNU_REPRESENTEDBY_ADD.Visible Then Me.CTXMNU_REPRESENTEDBY_ADD.Enabled = True
                If Me.CTXMNU_REPRESENTEDBY_REMOVE.Visible Then Me.CTXMNU_REPRESENTEDBY_REMOVE.Enabled = True
                If Me.CTXMNU_REPRESENTEDBY_NEW.Visible Then Me.CTXMNU_REPRESENTEDBY_NEW.Enabled = True
        End Select

    End Sub

    Private Sub FPS_REPRESENTED_BY_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs)
        ' Scrolls viewport 0 of the filter grid to the new left column of the data grid so that
        ' the filter cells stay above their columns.
        FPS_REPRESENTED_BY_FILTRE.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub

    Private Sub FPS_REPRESENTED_BY_FILTRE_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs)
        ' Does the reverse of the handler above: scrolling the filter grid moves the data grid to
        ' the same left column.
        FPS_REPRESENTED_BY.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub

    Private Sub CTXMNU_REPRESENTEDBY_ADD_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Liste As FRM_Liste

        'verif
        If ChangementDistribuePar Then
            ' Pending represented-by changes must be saved before the list opens. Answering No
            ' cancels the add, and a failed EnregistreVendor also cancels it.
            If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_Vendor"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub
            If Not EnregistreVendor(True) Then Exit Sub
        End If

        'ouverture

        Liste = New FRM_Liste(New FRM_Liste.ListeDistribuePar With {.IDTiers = Vendor.IDTiers}, True, _
                              FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1, True, False, False)

        ' The list, built for this vendor's IDTiers with extended selection, becomes a sibling MDI
        ' child and records this form as its parent. FRM_LISTE_REPRESENTEDBY_Closing is attached
        ' before Open so that the closing is handled.
        Liste.MdiParent = Me.MdiParent
        Liste.FenetreParent = Me
        AddHandler Liste.Closing, AddressOf FRM_LISTE_REPRESENTEDBY_Closing

        ' The list is tracked in FenetresEnfants only when Open returns True.
        If Liste.Open() Then Me.FenetresEnfants.Add(Liste)

    End Sub

    Private Sub CTXMNU_REPRESENTEDBY_DISPLAYALL_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        'verif
        If ChangementDistribuePar Then
            If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_Vendor"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub
            If Not EnregistreVendor(True) Then Exit Sub
        End If

        ' Empties the filter grid before reloading, so AfficheInfosRepresentedBy(True) shows every
        ' entry without the previous filter.
        VideSpreadFiltre(Me.FPS_REPRESENTED_BY_FILTRE_Sheet1)
        AfficheInfosRepresentedBy(True)
    End Sub

#End Region

#Region "RFQ"

    Private Sub FPS_RFQ_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_RFQ.LeftChange
        ' Keeps the RFQ filter grid horizontally aligned with the RFQ grid.
        Me.FPS_RFQ_FILTRE.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub

    Private Sub FPS_RFQ_FILTRE_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs)
        Me.FPS_RFQ.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub

    Private Sub CTXMNU_RFQ_DISPLAYALL_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Clears the RFQ filters, then reloads the full RFQ list.
        VideSpreadFiltre(Me.FPS_RFQ_FILTRE_Sheet1)
        AfficheInfosRFQ(True)
    End Sub

    Private Sub FPS_RFQ_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_RFQ.CellClick
        ' Unlike the represented-by grid, a right-click here always replaces the selection with
        ' the clicked row, because the RFQ actions work on a single active row.
        If e.Button = Windows.Forms.MouseButtons.Right And (Not e.ColumnHeader) Then
            Me.FPS_RFQ_Sheet1.ClearSelection()
            Me.FPS_RFQ_Sheet1.ActiveRowIndex = e.Row
            Me.FPS_RFQ_Sheet1.AddSelection(e.Row, -1, 1, -1)
            If Me.CTXMNU_RFQ_VIEWRFQ.Visible Then Me.CTXMNU_RFQ_VIEWRFQ.Enabled = True
        End If
    End Sub

    Private Sub CTXMNU_RFQ_VIEWRFQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Detail As New FRM_RFQ
        ' The RFQ ID comes from the active row, which the right-click handler sets; the detail
        ' form opens read-only in consultation mode.
        Detail.IDRFQ = Me.FPS_RFQ_Sheet1.Cells(Me.FPS_RFQ_Sheet1.ActiveRowIndex, FPS_COL_VENDOR_RFQ_IDRFQ).Value
        Detail.MdiParent = Me.MdiParent
        Detail.Mode = SPM_Core.Module1.ModeOuverture.Consultation
        Detail.open()
    End Sub


    Private Sub CTXMNU_RFQ_MODIFYRFQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Detail As New FRM_RFQ
        ' Same as viewing, but the detail form opens in modification mode.
        Detail.IDRFQ = Me.FPS_RFQ_Sheet1.Cells(Me.FPS_RFQ_Sheet1.ActiveRowIndex, FPS_COL_VENDOR_RFQ_IDRFQ).Value
        Detail.MdiParent = Me.MdiParent
        Detail.Mode = SPM_Core.Module1.ModeOuverture.Modification
        Detail.open()
    End Sub

#End Region

#Region "PO"

    Private Sub FPS_PO_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs)
        ' Keeps the PO filter grid horizontally aligned with the PO grid.
        Me.FPS_PO_FILTRE.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub

    Private Sub FPS_PO_FILTRE_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs)
        Me.FPS_PO.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub

    Private Sub CTXMNU_PO_DISPLAYALL_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Clears the PO filters, then reloads the full PO list.
        VideSpreadFiltre(Me.FPS_PO_FILTRE_Sheet1)
        AfficheInfosPO(True)
    End Sub

    Private Sub FPS_PO_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        ' Replaces the selection with the right-clicked row so the PO menu acts on that row.
        If e.Button = Windows.Forms.MouseButtons.Right And (Not e.ColumnHeader) Then
            Me.FPS_PO_Sheet1.ClearSelection()
            Me.FPS_PO_Sheet1.ActiveRowIndex = e.Row
            Me.FPS_PO_Sheet1.AddSelection(e.Row, -1, 1, -1)
            If Me.CTXMNU_PO_VIEWPO.Visible Then Me.CTXMNU_PO_VIEWPO.Enabled = True
        End If
    End Sub

    Private Sub CTXMNU_PO_VIEWPO_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Detail As FRM_PO
        ' FRM_PO takes the mode and the PO ID from the active row through its constructor, instead
        ' of through properties as the RFQ and invoice forms do.
        Detail = New FRM_PO(SPM_Core.Module1.ModeOuverture.Modification, Me.FPS_PO_Sheet1.Cells(Me.FPS_PO_Sheet1.ActiveRowIndex, FPS_COL_VENDOR_PO_IDPO).Value)
        Detail.MdiParent = Me.MdiParent
        Detail.open()
    End Sub

    Private Sub CTXMNU_PO_MODIFYPO_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Detail As FRM_PO
        ' Opens the active row's PO in modification mode under the same MDI parent.
        Detail = New FRM_PO(SPM_Core.Module1.ModeOuverture.Modification, Me.FPS_PO_Sheet1.Cells(Me.FPS_PO_Sheet1.ActiveRowIndex, FPS_COL_VENDOR_PO_IDPO).Value)
        Detail.MdiParent = Me.MdiParent
        Detail.open()

    End Sub

#End Region

#Region "INVOICE"

    Private Sub FPS_INVOICE_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs)
        ' Keeps the invoice filter grid horizontally aligned with the invoice grid.
        Me.FPS_INVOICE_FILTRE.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub

    Private Sub FPS_INVOICE_FILTRE_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs)
        Me.FPS_INVOICE.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub


    Private Sub CTXMNU_INVOICE_DISPLAYALL_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Clears the invoice filters, then reloads the full invoice list.
        VideSpreadFiltre(Me.FPS_INVOICE_FILTRE_Sheet1)
        AfficheInfosFactures(True)
    End Sub

    Private Sub FPS_INVOICE_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        ' Replaces the selection with the right-clicked row so the invoice menu acts on that row.
        If e.Button = Windows.Forms.MouseButtons.Right And (Not e.ColumnHeader) Then
            Me.FPS_INVOICE_Sheet1.ClearSelection()
            Me.FPS_INVOICE_Sheet1.ActiveRowIndex = e.Row
            Me.FPS_INVOICE_Sheet1.AddSelection(e.Row, -1, 1, -1)
            If CTXMNU_INVOICE_VIEW.Visible Then CTXMNU_INVOICE_VIEW.Enabled = True
        End If
    End Sub

    Private Sub CTXMNU_INVOICE_VIEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Detail As New FRM_VendorInvoice
        ' The invoice ID is read from the active row; the detail form opens in consultation mode.
        Detail.IDFacture = Me.FPS_INVOICE_Sheet1.Cells(Me.FPS_INVOICE_Sheet1.ActiveRowIndex, FPS_COL_VENDOR_INVOICE_IDINVOICE).Value()
        Detail.MdiParent = Me.MdiParent
        Detail.Mode = SPM_Core.Module1.ModeOuverture.Consultation
        Detail.open()
    End Sub

    Private Sub CTXMNU_INVOICE_MODIFY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Detail As New FRM_VendorInvoice
        ' Same as viewing, but the invoice opens in modification mode.
        Detail.IDFacture = Me.FPS_INVOICE_Sheet1.Cells(Me.FPS_INVOICE_Sheet1.ActiveRowIndex, FPS_COL_VENDOR_INVOICE_IDINVOICE).Value()
        Detail.MdiParent = Me.MdiParent
        Detail.Mode = SPM_Core.Module1.ModeOuverture.Modification
        Detail.open()
    End Sub


#End Region

#Region "Barre d outil"

    Private Sub PCT_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Switches the form to consultation, then runs InitMenus and InitModeOuverture in that
        ' order to apply the new mode.
        Me.ModeOuverture = ModeOuverture.CONSULTATION
        InitMenus()
        InitModeOuverture()

    End Sub

    Private Sub PCT_MODIFY_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Switches the form to modification and reapplies the menus and mode in the same order as
        ' the view button.
        Me.ModeOuverture = ModeOuverture.MODIFICATION
        InitMenus()
        InitModeOuverture()

    End Sub

    Private Sub PCT_NEW_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Opens a separate vendor form in creation mode with IDTiers 0 under the same MDI parent;
        ' this form keeps its own data and mode.
        Dim Fenetre As New FRM_VENDOR

        Fenetre.Mode = SPM_Core.Module1.ModeOuverture.Creation
        Fenetre.IDTiers = 0
        Fenetre.MdiParent = Me.MdiParent
        Fenetre.Show()

    End Sub

    Private Sub PCT_SAVE_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Saves only when Changement is set and the user answers Yes; the result of
        ' EnregistreVendor is not checked here.
        If Changement Then
            If MessageBox.Show(ressource.GetString("Question_Save"), ressource.GetString("Title_Vendor"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                EnregistreVendor(True)
            End If
        End If

    End Sub

#End Region

End Class
