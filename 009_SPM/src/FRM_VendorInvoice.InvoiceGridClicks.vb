' Handles mouse clicks and selection changes on the invoice spread grid. A click on a tagged
' column header toggles that header's open/closed state and shows or hides the detail columns that
' depend on it. A click on a row-header button hides or reveals the run of rows that follow it. A
' right-click on a data cell selects that whole row and then calls the selection handler directly,
' which counts the selected rows and, together with ModeOuverture, decides which context-menu
' entries are enabled.
Imports SPM_Core.Module1
Imports FileTools


Partial Public Class FRM_VendorInvoice
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument


    ''' <summary>
    ''' Dispatches on where the click landed: header clicks expand or collapse columns or row
    ''' groups, while a right-click on the grid body adjusts the selection.
    ''' </summary>
    Private Sub FPS_INVOICE_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_INVOICE.CellClick

        If e.ColumnHeader Or e.RowHeader Then

            ' Headers with no Tag are ignored; the Tag stores the header's current EtatColonne and
            ' is flipped on each click.
            If e.ColumnHeader And (FPS_INVOICE_Sheet1.ColumnHeader.Cells(0, e.Column).Tag <> Nothing) Then
                'si le clique gauche est fait sur la colonne on ouvre/ferme la colonne
                'on recupere l'état de l'entete
                If FPS_INVOICE_Sheet1.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ferme Then
                    'on ouvre 
                    FPS_INVOICE_Sheet1.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ouvert
                    CType(FPS_INVOICE_Sheet1.ColumnHeader.Cells(0, e.Column).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture = images.GetObject("Expand")
                Else
                    'on ferme 
                    FPS_INVOICE_Sheet1.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ferme
                    CType(FPS_INVOICE_Sheet1.ColumnHeader.Cells(0, e.Column).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture = images.GetObject("Collapse")
                End If

                ' After the flip the Tag holds the new state, so Ouvert below means the user has
                ' just opened the column; headers not listed here only get their state and picture
                ' changed.
                Select Case e.Column
                    Case SAVE_FPS_COL_INVOICE_PN
                        If FPS_INVOICE_Sheet1.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ouvert Then
                            ' Opening restores the column to its configured visibility flag rather
                            ' than forcing it visible, so a column switched off in the settings
                            ' stays hidden.
                            FPS_INVOICE_Sheet1.Columns(SAVE_FPS_COL_INVOICE_DESCRIPTION).Visible = FPS_COL_DELIVERY_DESCRIPTION_VISIBLE
                        Else
                            FPS_INVOICE_Sheet1.Columns(SAVE_FPS_COL_INVOICE_DESCRIPTION).Visible = False
                        End If

                    Case SAVE_FPS_COL_INVOICE_SN
                        If FPS_INVOICE_Sheet1.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ouvert Then
                            FPS_INVOICE_Sheet1.Columns(SAVE_FPS_COL_INVOICE_BN).Visible = FPS_COL_DELIVERY_BN_VISIBLE
                            FPS_INVOICE_Sheet1.Columns(SAVE_FPS_COL_INVOICE_MANUFDATE).Visible = FPS_COL_DELIVERY_MANUFDATE_VISIBLE
                            FPS_INVOICE_Sheet1.Columns(SAVE_FPS_COL_INVOICE_CUREDATE).Visible = FPS_COL_DELIVERY_CUREDATE_VISIBLE
                            FPS_INVOICE_Sheet1.Columns(SAVE_FPS_COL_INVOICE_EXPDATE).Visible = FPS_COL_DELIVERY_EXPDATE_VISIBLE
                            ' The characteristic columns form a contiguous block starting at
                            ' SAVE_FPS_COL_INVOICE_CHARACTERISTIC, for example start 20 with a
                            ' count of 3 toggles columns 20, 21 and 22; the block is skipped when
                            ' the count is zero or its flag is off.
                            If (FPS_COL_INVOICE_NBCHARACTERISTIC <> 0) AndAlso (FPS_COL_DELIVERY_CHARACTERISTIC_VISIBLE) Then
                                For i As Integer = SAVE_FPS_COL_INVOICE_CHARACTERISTIC To (SAVE_FPS_COL_INVOICE_CHARACTERISTIC + FPS_COL_INVOICE_NBCHARACTERISTIC - 1)
                                    FPS_INVOICE_Sheet1.Columns(i).Visible = FPS_COL_DELIVERY_CHARACTERISTIC_VISIBLE
                                Next
                            End If
                        Else
                            FPS_INVOICE_Sheet1.Columns(SAVE_FPS_COL_INVOICE_BN).Visible = False
                            FPS_INVOICE_Sheet1.Columns(SAVE_FPS_COL_INVOICE_MANUFDATE).Visible = False
                            FPS_INVOICE_Sheet1.Columns(SAVE_FPS_COL_INVOICE_CUREDATE).Visible = False
                            FPS_INVOICE_Sheet1.Columns(SAVE_FPS_COL_INVOICE_EXPDATE).Visible = False
                            ' Same block as when opening; when the characteristic flag is off
                            ' these columns are left untouched.
                            If (FPS_COL_INVOICE_NBCHARACTERISTIC <> 0) AndAlso (FPS_COL_DELIVERY_CHARACTERISTIC_VISIBLE) Then
                                For i As Integer = SAVE_FPS_COL_INVOICE_CHARACTERISTIC To (SAVE_FPS_COL_INVOICE_CHARACTERISTIC + FPS_COL_INVOICE_NBCHARACTERISTIC - 1)
                                    FPS_INVOICE_Sheet1.Columns(i).Visible = False
                                Next
                            End If
                        End If
                End Select

            ElseIf e.RowHeader AndAlso FPS_INVOICE_Sheet1.RowCount <> 0 AndAlso e.Row + 1 < FPS_INVOICE_Sheet1.RowCount AndAlso TypeOf FPS_INVOICE_Sheet1.RowHeader.Cells(e.Row, 0).CellType Is FarPoint.Win.Spread.CellType.ButtonCellType AndAlso CType(FPS_INVOICE_Sheet1.RowHeader.Cells(e.Row, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture IsNot Nothing Then
                'click sur un bouton dans l'entete de ligne
                Dim i As Integer = e.Row + 1
                ' The button's state is read from the next row: if that row is visible the group
                ' is collapsed, otherwise it is expanded. The row-header check above guarantees
                ' that a next row exists.
                If FPS_INVOICE_Sheet1.Rows(i).Visible = True Then
                    ' Rows with an empty PN cell belong to the clicked row; hiding stops at the
                    ' first row with a PN or at the sheet's last row, which keeps i in range. For
                    ' example, clicking row 4 when rows 5 and 6 are empty and row 7 has a PN hides
                    ' rows 5 and 6.
                    While FPS_INVOICE_Sheet1.Cells(i, SAVE_FPS_COL_INVOICE_PN).Value = Nothing
                        FPS_INVOICE_Sheet1.Rows(i).Visible = False
                        If i <> FPS_INVOICE_Sheet1.RowCount - 1 Then
                            i += 1
                        Else
                            Exit While
                        End If
                    End While
                    CType(FPS_INVOICE_Sheet1.RowHeader.Cells(e.Row, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture = images.GetObject("Collapse")
                Else
                    ' Expanding shows every consecutive hidden row after the clicked one, whatever
                    ' its PN, stopping at the first visible row or at the last row.
                    While FPS_INVOICE_Sheet1.Rows(i).Visible = False
                        FPS_INVOICE_Sheet1.Rows(i).Visible = True

                        If i <> FPS_INVOICE_Sheet1.RowCount - 1 Then
                            i += 1
                        Else

                            Exit While
                        End If

                    End While
                    CType(FPS_INVOICE_Sheet1.RowHeader.Cells(e.Row, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture = images.GetObject("Expand")
                End If
            End If

        Else
            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                ' A right-click inside an existing selection keeps that selection so a menu action
                ' can apply to several rows; otherwise the clicked row replaces it.
                If Not FPS_INVOICE_Sheet1.IsSelected(e.Row, -1) Or (e.ColumnHeader And e.RowHeader) Then
                    FPS_INVOICE_Sheet1.ClearSelection()
                    FPS_INVOICE_Sheet1.ActiveRowIndex = e.Row
                    ' A column of -1 with a count of -1 selects the entire row.
                    FPS_INVOICE_Sheet1.AddSelection(e.Row, -1, 1, -1)
                    ' The handler is called directly with the new first selection so the menu
                    ' entries are recomputed for this row.
                    FPS_INVOICE_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, FPS_INVOICE_Sheet1.GetSelection(0)))
                End If
            End If
        End If
    End Sub

    Private Sub FPS_INVOICE_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_INVOICE.SelectionChanged

        Dim NbSelection As Integer = 0
        Dim Groupe As Boolean = False

        ' Sums row counts across all selection ranges, so two ranges of 2 and 3 rows give 5.
        For i As Integer = 0 To FPS_INVOICE_Sheet1.GetSelections.GetUpperBound(0)
            NbSelection += FPS_INVOICE_Sheet1.GetSelections(i).RowCount
        Next

        If NbSelection = 1 And LigneGroupe(FPS_INVOICE.ActiveSheet.ActiveRowIndex, FPS_INVOICE.ActiveSheet) Then
            Groupe = True
        End If

        ' Each menu entry is touched only when it is visible, so hidden entries keep their
        ' previous Enabled value.
        If ModeOuverture = ModeOuverture.READ_ONLY Then
            'MODE READ ONLY
            If NbSelection = 1 Then
                If CTXMNU_INVOICE_VIEW.Visible Then CTXMNU_INVOICE_VIEW.Enabled = True
                If CTXMNU_INVOICE_VIEW_PN.Visible Then CTXMNU_INVOICE_VIEW_PN.Enabled = True
            Else
                If CTXMNU_INVOICE_VIEW.Visible Then CTXMNU_INVOICE_VIEW.Enabled = True
                If CTXMNU_INVOICE_VIEW_PN.Visible Then CTXMNU_INVOICE_VIEW_PN.Enabled = True
            End If
            ' In read-only mode Duplicate, Add and Remove are disabled whatever the selection.
            If CTXMNU_INVOICE_DUPLICATE.Visible Then CTXMNU_INVOICE_DUPLICATE.Enabled = False
            If CTXMNU_INVOICE_ADD.Visible Then CTXMNU_INVOICE_ADD.Enabled = False
            If CTXMNU_INVOICE_REMOVE.Visible Then CTXMNU_INVOICE_REMOVE.Enabled = False
        Else
            ' In edit mode View, View PN and Duplicate need exactly one selected row; Duplicate is
            ' also disabled when LigneGroupe returns true for the active row.
            If NbSelection = 1 Then
                If CTXMNU_INVOICE_VIEW.Visible Then CTXMNU_INVOICE_VIEW.Enabled = True
                If CTXMNU_INVOICE_VIEW_PN.Visible Then CTXMNU_INVOICE_VIEW_PN.Enabled = True
                If CTXMNU_INVOICE_DUPLICATE.Visible Then CTXMNU_INVOICE_DUPLICATE.Enabled = Not LigneGroupe(FPS_INVOICE_Sheet1.ActiveRowIndex, FPS_INVOICE_Sheet1)
            Else
                If CTXMNU_INVOICE_VIEW.Visible Then CTXMNU_INVOICE_VIEW.Enabled = False
                If CTXMNU_INVOICE_VIEW_PN.Visible Then CTXMNU_INVOICE_VIEW_PN.Enabled = False
                If CTXMNU_INVOICE_DUPLICATE.Visible Then CTXMNU_INVOICE_DUPLICATE.Enabled = False
            End If

            ' Add and Remove stay enabled in edit mode regardless of how many rows are selected.
            If CTXMNU_INVOICE_ADD.Visible Then CTXMNU_INVOICE_ADD.Enabled = True
            If CTXMNU_INVOICE_REMOVE.Visible Then CTXMNU_INVOICE_REMOVE.Enabled = True
        End If

    End Sub


End Class
