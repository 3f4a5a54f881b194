' Deletes the rows selected in an RFQ grid (a FarPoint Spread sheet) after an optional Yes/No
' confirmation, and keeps the part-number groups of the grid consistent. RemovePNRFQ classifies
' each selected row by its parent-line id, index and PN cells. It then queues row indexes in two
' lists: one for rows handed to SupprimerLigneRFQ and one for rows removed from the grid.
' SupprimerKit, InitLigneRFQ, span changes and MoveRange edits are applied during the scan. Row
' deletion waits until the scan ends, so indexes gathered during the scan are not shifted by
' deletions. Afterwards the other tabs are flagged for refresh, items are renumbered and the menus
' and selection are reset.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class FRM_RFQ
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The code treats a row whose parent-line id is 0 and whose PN is filled as the start of a
    ''' group. Rows below it with an empty PN or a non-zero parent-line id belong to that group
    ''' until the next such row. An index of -1 keeps a row out of SupprimerLigneRFQ. Passing
    ''' Question = False skips the dialog and deletes at once.
    ''' </summary>
    Private Sub RemovePNRFQ(ByVal SheetView As SheetView, Optional ByVal Question As Boolean = True)
        Dim Message As String
        Dim a, b As Integer
        Dim Vendor, PN, Condition As String
        ' Sums the rows of every selection range, so rows 4 to 6 plus row 10 give 3 + 1 = 4.
        ' Overlapping ranges are counted twice. The total is used only to choose the multi-row
        ' question.
        Dim SelectedRowCount As Integer = 0
        ' GetUpperBound(0) is the last index of the selections array, so each range is visited
        ' once.
        For a = 0 To SheetView.GetSelections.GetUpperBound(0)
            SelectedRowCount += SheetView.GetSelection((a)).RowCount()
        Next a

        ' The message is built only when the dialog will be shown.
        If Question Then
            ' Any multi-row selection gets one generic question. The detailed messages below
            ' describe only the active row.
            If SelectedRowCount > 1 Then
                Message = ressource.GetString("Question_RemoveSelectedItems")
            ElseIf SheetView.Cells(SheetView.ActiveRowIndex, SAVE_FPS_COL_RFQ_IDLIGNEPARENT).Value <> 0 Then
                Dim i As Integer = SheetView.ActiveRowIndex
                ' An empty PN marks the active row as a line under a part number. Under VB
                ' comparison rules, "= Nothing" is also True for an empty string.
                If SheetView.Cells(i, SAVE_FPS_COL_RFQ_PN).Value = Nothing Then
                    Vendor = CStr(SheetView.Cells(i, SAVE_FPS_COL_RFQ_VENDOR).Value)
                    ' The UOM is shown through a CSpreadCombo cell type, so its display text is
                    ' read from the cell type. It is read from the active row before i moves
                    ' upward.
                    Dim UOM As String = CType(SheetView.Cells(i, SAVE_FPS_COL_RFQ_UOM).CellType, CSpreadCombo).Text
                    ' Climbs to the nearest row above that carries a PN, which is the part number
                    ' this line belongs to.
                    Do While SheetView.Cells(i, SAVE_FPS_COL_RFQ_PN).Value = Nothing
                        i -= 1
                    Loop
                    ' LTrim removes leading spaces from the PN before it goes into the message.
                    ' The top-level branch further down does not trim.
                    PN = LTrim(CStr(SheetView.Cells(i, SAVE_FPS_COL_RFQ_PN).Value))
                    ' Turns the stored condition value into its display text through the condition
                    ' combo.
                    Condition = ComboSpreadRFQCond.SearchValue(SheetView.Cells(i, SAVE_FPS_COL_RFQ_COND).Value)
                    ' In the text, %1 becomes a line break, %2 the PN, %3 the condition, %4 the
                    ' UOM and %5 the vendor.
                    Message = ressource.GetString("Question_RemoveReqLine").Replace("%1", vbCrLf).Replace("%2", PN).Replace("%3", Condition).Replace("%4", UOM).Replace("%5", Vendor)
                Else
                    ' The active row has its own PN but a non-zero parent-line id. This loop
                    ' climbs past every child row and empty-PN row to the top-level row whose PN
                    ' names the whole group.
                    Do While SheetView.Cells(i, SAVE_FPS_COL_RFQ_IDLIGNEPARENT).Value <> 0 Or SheetView.Cells(i, SAVE_FPS_COL_RFQ_PN).Value = Nothing
                        i -= 1
                    Loop
                    PN = CStr(SheetView.Cells(i, SAVE_FPS_COL_RFQ_PN).Value)
                    ' String.Replace puts the PN in place of every "%" in the text.
                    Message = ressource.GetString("Question_RemovePNReq").Replace("%", PN)
                End If
            Else
                ' For a top-level active row, the same two messages are chosen, depending on
                ' whether the row has a PN.
                If SheetView.Cells(SheetView.ActiveRowIndex, SAVE_FPS_COL_RFQ_PN).Value = Nothing Then
                    Dim i As Integer = SheetView.ActiveRowIndex
                    Vendor = CStr(SheetView.Cells(i, SAVE_FPS_COL_RFQ_VENDOR).Value)
                    Dim UOM As String = CType(SheetView.Cells(i, SAVE_FPS_COL_RFQ_UOM).CellType, CSpreadCombo).Text
                    Do While SheetView.Cells(i, SAVE_FPS_COL_RFQ_PN).Value = Nothing
                        i -= 1
                    Loop
                    PN = CStr(SheetView.Cells(i, SAVE_FPS_COL_RFQ_PN).Value)
                    Condition = ComboSpreadRFQCond.SearchValue(SheetView.Cells(i, SAVE_FPS_COL_RFQ_COND).Value)
                    Message = ressource.GetString("Question_RemoveReqLine").Replace("%1", vbCrLf).Replace("%2", PN).Replace("%3", Condition).Replace("%4", UOM).Replace("%5", Vendor)
                Else
                    PN = CStr(SheetView.Cells(SheetView.ActiveRowIndex, SAVE_FPS_COL_RFQ_PN).Value)
                    ' With start 1, count -1 and text comparison, VB Replace also substitutes
                    ' every "%". Since "%" has no case, the result matches String.Replace.
                    Message = Replace(ressource.GetString("Question_RemovePNReq"), "%", PN, 1, -1, CompareMethod.Text)
                End If
            End If
        End If
        ' OrElse short-circuits, so when Question is False no dialog is shown and the unassigned
        ' Message is never read. The default button is Button2 (No), so pressing Enter cancels the
        ' removal.
        If Not Question OrElse MessageBox.Show(Message, ressource.GetString("Title_RFQ"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            ' LigneList holds row indexes to delete from the grid, and RowToFillList holds row
            ' indexes passed to SupprimerLigneRFQ. Both hold boxed Integers and are de-duplicated
            ' with Contains, because several selected rows of one group can reach the same row.
            Dim LigneList As New ArrayList
            Dim RowToFillList As New ArrayList
            ' Each range is walked from its first row p1 to its last row p2. A range starting at
            ' row 7 with RowCount 3 gives rows 7, 8 and 9.
            For a = 0 To SheetView.GetSelections.Length() - 1
                Dim p1 As Integer = SheetView.GetSelection(a).Row
                Dim p2 As Integer = SheetView.GetSelection(a).Row + SheetView.GetSelection(a).RowCount - 1
                For b = p1 To p2
                    ' A row that is already queued is skipped, for example when a group was
                    ' removed through an earlier row.
                    If Not LigneList.Contains(b) Then
                        If SheetView.Cells(b, SAVE_FPS_COL_RFQ_IDLIGNEPARENT).Value = 0 Then
                            ' A top-level row with index -1 removes its whole group. The row
                            ' itself is only deleted. Each following member whose index is not -1
                            ' is also handed to SupprimerLigneRFQ.
                            If SheetView.Cells(b, SAVE_FPS_COL_RFQ_INDEX).Value = -1 Then
                                If Not LigneList.Contains(b) Then LigneList.Add(b)
                                Dim c As Integer = b + 1
                                ' The scan goes on while the row is a child (non-zero parent-line
                                ' id) or has no PN. It stops at the next top-level row with a PN
                                ' or at the last row of the sheet.
                                Do While SheetView.Cells(c, SAVE_FPS_COL_RFQ_IDLIGNEPARENT).Value <> 0 Or SheetView.Cells(c, SAVE_FPS_COL_RFQ_PN).Value = Nothing
                                    If SheetView.Cells(c, SAVE_FPS_COL_RFQ_INDEX).Value <> -1 Then
                                        If Not RowToFillList.Contains(c) Then RowToFillList.Add(c)
                                    End If
                                    If Not LigneList.Contains(c) Then LigneList.Add(c)
                                    ' SupprimerKit runs on every member of the group, and then on
                                    ' the group's first row after the scan.
                                    SupprimerKit(SheetView, c)
                                    If c <> SheetView.RowCount - 1 Then
                                        c += 1
                                    Else
                                        Exit Do
                                    End If
                                Loop
                                SupprimerKit(SheetView, b)
                            Else
                                ' A top-level row with an index but an empty PN is one line under
                                ' a part number. Only the selected lines are removed, not the
                                ' group.
                                If SheetView.Cells(b, SAVE_FPS_COL_RFQ_PN).Value = Nothing Then
                                    Dim Indexb As Integer = b
                                    ' Climbs to the group's top-level row with a PN, which becomes
                                    ' Indexb.
                                    Do While SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_IDLIGNEPARENT).Value <> 0 Or SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_PN).Value = Nothing
                                        Indexb -= 1
                                    Loop
                                    Dim NotSelectedRows As New ArrayList
                                    Dim SelectedRows As New ArrayList
                                    Dim NextRow As Integer = Indexb + 1
                                    Do While SheetView.Cells(NextRow, SAVE_FPS_COL_RFQ_PN).Value = Nothing
                                        If SheetView.IsSelected(NextRow, -1) Then
                                            SelectedRows.Add(NextRow)
                                        Else
                                            NotSelectedRows.Add(NextRow)
                                        End If
                                        If NextRow <> SheetView.RowCount - 1 Then
                                            NextRow += 1
                                        Else
                                            Exit Do
                                        End If
                                    Loop
                                    ' When two or more lines remain, the selected lines are
                                    ' queued. The selection-column span that began at Indexb+1 is
                                    ' replaced by one that starts at the first remaining line, is
                                    ' NotSelectedRows.Count rows tall and 3 columns wide. In the
                                    ' example above, the span starts at row 11 and covers 2 rows.
                                    If NotSelectedRows.Count > 1 Then
                                        For j As Integer = 0 To SelectedRows.Count - 1
                                            If Not RowToFillList.Contains(SelectedRows.Item(j)) Then RowToFillList.Add(SelectedRows.Item(j))
                                            If Not LigneList.Contains(SelectedRows.Item(j)) Then LigneList.Add(SelectedRows.Item(j))
                                        Next j
                                        'Se trouve au dessus d'une LigneRFQ
                                        SheetView.RemoveSpanCell(Indexb + 1, SAVE_FPS_COL_RFQ_SELECTION)
                                        SheetView.AddSpanCell(NotSelectedRows.Item(0), SAVE_FPS_COL_RFQ_SELECTION, NotSelectedRows.Count, 3)
                                    ElseIf NotSelectedRows.Count = 1 Then
                                        'Se trouve entre deux ligneRFQ
                                        SheetView.MoveRange(NotSelectedRows.Item(0), 0, Indexb, 0, 1, SAVE_FPS_COL_RFQ_SELECTION, False)
                                        ' This and the previous MoveRange copy the one remaining
                                        ' line onto the group row Indexb. The first copies columns
                                        ' 0 up to the selection column, and this one copies every
                                        ' column from the first unfrozen column to the end.
                                        ' Columns covered by neither move keep their values on
                                        ' Indexb.
                                        SheetView.MoveRange(NotSelectedRows.Item(0), SheetView.FrozenColumnCount, Indexb, SheetView.FrozenColumnCount, 1, SheetView.ColumnCount - SheetView.FrozenColumnCount, False)
                                        ' The line that was moved gets index -1 and is queued only
                                        ' for deletion. Its content now sits on Indexb, so it
                                        ' never reaches SupprimerLigneRFQ.
                                        SheetView.Cells(NotSelectedRows.Item(0), SAVE_FPS_COL_RFQ_INDEX).Value = -1
                                        For j As Integer = 0 To SelectedRows.Count - 1
                                            If Not RowToFillList.Contains(SelectedRows.Item(j)) Then RowToFillList.Add(SelectedRows.Item(j))
                                            If Not LigneList.Contains(SelectedRows.Item(j)) Then LigneList.Add(SelectedRows.Item(j))
                                        Next j
                                        If Not LigneList.Contains(NotSelectedRows.Item(0)) Then LigneList.Add(NotSelectedRows.Item(0))
                                        ' Indexb now carries a line's own values, so its editable
                                        ' cells are unlocked: condition, quantity, UOM, MOQ,
                                        ' price, currency, lead time and unit, max, min, and the
                                        ' cost and certification buttons.
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_COND).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_QTY).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_UOM).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_MOQ).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_UNITPRICE).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_CURRENCY).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_LEADTIME).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_LEADTIMEUNIT).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_MAX).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_MIN).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_COSTS_BUTTON).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_CERTIFICATION_BUTTON).Locked = False
                                        ' Clears the picture on the row-header button of Indexb.
                                        CType(SheetView.RowHeader.Cells(Indexb, 0).CellType, ButtonCellType).Picture = Nothing
                                    Else
                                        'Se trouve au dessus d'une ligneRFQ
                                        Dim Record As Integer = CInt(SheetView.Cells(SelectedRows.Item(0), SAVE_FPS_COL_RFQ_INDEX).Value)
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_INDEX).Value = Record
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_COND).Value = -1
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_UOM).Value = -1
                                        InitLigneRFQ(SelectedRows.Item(0), SheetView)
                                        If Not LigneList.Contains(SelectedRows.Item(0)) Then LigneList.Add(SelectedRows.Item(0))
                                        For j As Integer = 1 To SelectedRows.Count - 1
                                            If Not RowToFillList.Contains(SelectedRows.Item(j)) Then RowToFillList.Add(SelectedRows.Item(j))
                                            If Not LigneList.Contains(SelectedRows.Item(j)) Then LigneList.Add(SelectedRows.Item(j))
                                        Next j
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_COND).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_QTY).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_UOM).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_MOQ).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_UNITPRICE).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_CURRENCY).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_LEADTIME).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_LEADTIMEUNIT).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_MAX).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_MIN).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_COSTS_BUTTON).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_CERTIFICATION_BUTTON).Locked = False
                                        CType(SheetView.RowHeader.Cells(Indexb, 0).CellType, ButtonCellType).Picture = Nothing
                                    End If
                                Else
                                    ' A top-level row with its own PN and index goes to both
                                    ' lists, together with every member of its group below it.
                                    If Not RowToFillList.Contains(b) Then RowToFillList.Add(b)
                                    If Not LigneList.Contains(b) Then LigneList.Add(b)
                                    ' This check stops the group scan from reading past the sheet
                                    ' when the group row is the last row.
                                    If b <> SheetView.RowCount - 1 Then
                                        Dim c As Integer = b + 1
                                        Do While SheetView.Cells(c, SAVE_FPS_COL_RFQ_IDLIGNEPARENT).Value <> 0 Or SheetView.Cells(c, SAVE_FPS_COL_RFQ_PN).Value = Nothing
                                            If SheetView.Cells(c, SAVE_FPS_COL_RFQ_INDEX).Value <> -1 Then
                                                If Not RowToFillList.Contains(c) Then RowToFillList.Add(c)
                                            End If
                                            If Not LigneList.Contains(c) Then LigneList.Add(c)
                                            SupprimerKit(SheetView, c)
                                            If c <> SheetView.RowCount - 1 Then
                                                c += 1
                                            Else
                                                Exit Do
                                            End If
                                        Loop
                                    End If
                                    SupprimerKit(SheetView, b)
                                End If
                            End If
                        Else
                            ' A child row (non-zero parent-line id) with index -1: c climbs to the
                            ' group's top-level row.
                            If SheetView.Cells(b, SAVE_FPS_COL_RFQ_INDEX).Value = -1 Then
                                Dim c As Integer = b
                                Do While SheetView.Cells(c, SAVE_FPS_COL_RFQ_IDLIGNEPARENT).Value <> 0 Or SheetView.Cells(c, SAVE_FPS_COL_RFQ_PN).Value = Nothing
                                    c -= 1
                                Loop
                                Dim d As Integer = c + 1
                                Dim UniqueSuppliedPN As Boolean = False
                                ' VB's And binds tighter than Or, so the condition reads: child
                                ' row, or top-level row with an empty PN. The loop walks the group
                                ' below c.
                                Do While SheetView.Cells(d, SAVE_FPS_COL_RFQ_IDLIGNEPARENT).Value <> 0 Or SheetView.Cells(d, SAVE_FPS_COL_RFQ_IDLIGNEPARENT).Value = 0 And SheetView.Cells(d, SAVE_FPS_COL_RFQ_PN).Value = Nothing
                                    ' Looks for another row of the group with the same PN as b and
                                    ' a checked selection cell that is not already queued. If one
                                    ' is found, only b and its lines are removed. Otherwise the
                                    ' whole group from c is removed.
                                    If SheetView.Cells(d, SAVE_FPS_COL_RFQ_PN).Value = SheetView.Cells(b, SAVE_FPS_COL_RFQ_PN).Value And SheetView.Cells(d, SAVE_FPS_COL_RFQ_SELECTION).Value = True And d <> b And Not LigneList.Contains(d) Then
                                        UniqueSuppliedPN = True
                                        Exit Do
                                    End If
                                    If d <> SheetView.RowCount - 1 Then
                                        d += 1
                                    Else
                                        Exit Do
                                    End If
                                Loop
                                If UniqueSuppliedPN Then
                                    ' Narrow removal covers b and the empty-PN rows directly
                                    ' beneath it. That inner scan stops at the next row with any
                                    ' PN, whatever its parent-line id.
                                    d = b
                                    If SheetView.Cells(d, SAVE_FPS_COL_RFQ_INDEX).Value <> -1 Then
                                        If Not RowToFillList.Contains(d) Then RowToFillList.Add(d)
                                    End If
                                    If Not LigneList.Contains(d) Then LigneList.Add(d)
                                    d += 1
                                    Do While SheetView.Cells(d, SAVE_FPS_COL_RFQ_PN).Value = Nothing
                                        If Not RowToFillList.Contains(d) Then RowToFillList.Add(d)
                                        If Not LigneList.Contains(d) Then LigneList.Add(d)
                                        SupprimerKit(SheetView, d)
                                        If d <> SheetView.RowCount - 1 Then
                                            d += 1
                                        Else
                                            Exit Do
                                        End If
                                    Loop
                                    SupprimerKit(SheetView, b)
                                Else
                                    ' Whole-group removal starts at c, which is passed to
                                    ' SupprimerLigneRFQ when its index is not -1, and then covers
                                    ' every member down to the next top-level PN row.
                                    d = c
                                    If SheetView.Cells(d, SAVE_FPS_COL_RFQ_INDEX).Value <> -1 Then
                                        If Not RowToFillList.Contains(d) Then RowToFillList.Add(d)
                                    End If
                                    If Not LigneList.Contains(d) Then LigneList.Add(d)
                                    d += 1
                                    Do While SheetView.Cells(d, SAVE_FPS_COL_RFQ_IDLIGNEPARENT).Value <> 0 Or SheetView.Cells(d, SAVE_FPS_COL_RFQ_PN).Value = Nothing
                                        If SheetView.Cells(d, SAVE_FPS_COL_RFQ_INDEX).Value <> -1 Then
                                            If Not RowToFillList.Contains(d) Then RowToFillList.Add(d)
                                        End If
                                        If Not LigneList.Contains(d) Then LigneList.Add(d)
                                        SupprimerKit(SheetView, d)
                                        If d <> SheetView.RowCount - 1 Then
                                            d += 1
                                        Else
                                            Exit Do
                                        End If
                                    Loop
                                    SupprimerKit(SheetView, c)
                                End If
                            Else
                                ' A child row with an index but no PN is a line under a part
                                ' number that may itself be a child row.
                                If SheetView.Cells(b, SAVE_FPS_COL_RFQ_PN).Value = Nothing Then
                                    Dim Indexb As Integer = b
                                    ' This climb stops at the first row with any PN, including a
                                    ' child row, so Indexb can be a child row that owns these
                                    ' lines.
                                    Do While SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_PN).Value = Nothing
                                        Indexb -= 1
                                    Loop
                                    Dim NotSelectedRows As New ArrayList
                                    Dim SelectedRows As New ArrayList
                                    Dim NextRow As Integer = Indexb + 1
                                    Do While SheetView.Cells(NextRow, SAVE_FPS_COL_RFQ_PN).Value = Nothing
                                        If SheetView.IsSelected(NextRow, -1) Then
                                            SelectedRows.Add(NextRow)
                                        Else
                                            NotSelectedRows.Add(NextRow)
                                        End If
                                        If NextRow <> SheetView.RowCount - 1 Then
                                            NextRow += 1
                                        Else
                                            Exit Do
                                        End If
                                    Loop
                                    ' The same three layouts as for top-level lines apply. With
                                    ' two or more lines left, the span is rebuilt. With one line
                                    ' left, it is merged onto Indexb. With none left, Indexb takes
                                    ' the first selected line's index.
                                    If NotSelectedRows.Count > 1 Then
                                        For j As Integer = 0 To SelectedRows.Count - 1
                                            If Not RowToFillList.Contains(SelectedRows.Item(j)) Then RowToFillList.Add(SelectedRows.Item(j))
                                            If Not LigneList.Contains(SelectedRows.Item(j)) Then LigneList.Add(SelectedRows.Item(j))
                                        Next j
                                        'Se trouve au dessus d'une LigneRFQ
                                        SheetView.RemoveSpanCell(Indexb + 1, SAVE_FPS_COL_RFQ_SELECTION)
                                        SheetView.AddSpanCell(NotSelectedRows.Item(0), SAVE_FPS_COL_RFQ_SELECTION, NotSelectedRows.Count, 3)
                                    ElseIf NotSelectedRows.Count = 1 Then
                                        'Se trouve entre deux ligneRFQ
                                        SheetView.MoveRange(NotSelectedRows.Item(0), 0, Indexb, 0, 1, SAVE_FPS_COL_RFQ_SELECTION, False)
                                        SheetView.MoveRange(NotSelectedRows.Item(0), SheetView.FrozenColumnCount, Indexb, SheetView.FrozenColumnCount, 1, SheetView.ColumnCount - SheetView.FrozenColumnCount, False)
                                        ' As in the top-level case, the moved line is queued only
                                        ' for deletion.
                                        SheetView.Cells(NotSelectedRows.Item(0), SAVE_FPS_COL_RFQ_INDEX).Value = -1
                                        For j As Integer = 0 To SelectedRows.Count - 1
                                            If Not RowToFillList.Contains(SelectedRows.Item(j)) Then RowToFillList.Add(SelectedRows.Item(j))
                                            If Not LigneList.Contains(SelectedRows.Item(j)) Then LigneList.Add(SelectedRows.Item(j))
                                        Next j
                                        If Not LigneList.Contains(NotSelectedRows.Item(0)) Then LigneList.Add(NotSelectedRows.Item(0))
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_COND).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_QTY).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_UOM).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_MOQ).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_UNITPRICE).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_CURRENCY).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_LEADTIME).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_LEADTIMEUNIT).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_MAX).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_MIN).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_COSTS_BUTTON).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_CERTIFICATION_BUTTON).Locked = False
                                        CType(SheetView.RowHeader.Cells(Indexb, 0).CellType, ButtonCellType).Picture = Nothing
                                    Else
                                        'Se trouve au dessus d'une ligneRFQ
                                        Dim RFQIndex As Integer = CInt(SheetView.Cells(SelectedRows.Item(0), SAVE_FPS_COL_RFQ_INDEX).Value)
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_INDEX).Value = RFQIndex
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_COND).Value = -1
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_UOM).Value = -1
                                        ' InitLigneRFQ receives the first selected line, which is
                                        ' queued only for deletion afterwards, while its index
                                        ' stays on Indexb.
                                        InitLigneRFQ(SelectedRows.Item(0), SheetView)
                                        If Not LigneList.Contains(SelectedRows.Item(0)) Then LigneList.Add(SelectedRows.Item(0))
                                        For j As Integer = 1 To SelectedRows.Count - 1
                                            If Not RowToFillList.Contains(SelectedRows.Item(j)) Then RowToFillList.Add(SelectedRows.Item(j))
                                            If Not LigneList.Contains(SelectedRows.Item(j)) Then LigneList.Add(SelectedRows.Item(j))
                                        Next j
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_COND).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_QTY).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_UOM).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_MOQ).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_UNITPRICE).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_CURRENCY).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_LEADTIME).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_LEADTIMEUNIT).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_MAX).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_MIN).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_COSTS_BUTTON).Locked = False
                                        SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_CERTIFICATION_BUTTON).Locked = False
                                        CType(SheetView.RowHeader.Cells(Indexb, 0).CellType, ButtonCellType).Picture = Nothing
                                    End If
                                Else
                                    'c'est un lignerfq qu'il faut supprimer
                                    Dim Indexb As Integer = b
                                    ' A child row with its own PN and index: climbs to the group's
                                    ' top-level row, Indexb.
                                    Do While SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_IDLIGNEPARENT).Value <> 0 Or SheetView.Cells(Indexb, SAVE_FPS_COL_RFQ_PN).Value = Nothing
                                        Indexb -= 1
                                    Loop
                                    Dim RangeToFill As Integer = Indexb + 1
                                    Dim UniqueSuppliedPN As Boolean = False
                                    ' Runs the same search as for child rows with index -1:
                                    ' another row of the group with the same PN as b, checked and
                                    ' not yet queued.
                                    Do While SheetView.Cells(RangeToFill, SAVE_FPS_COL_RFQ_IDLIGNEPARENT).Value <> 0 Or SheetView.Cells(RangeToFill, SAVE_FPS_COL_RFQ_IDLIGNEPARENT).Value = 0 And SheetView.Cells(RangeToFill, SAVE_FPS_COL_RFQ_PN).Value = Nothing
                                        If SheetView.Cells(RangeToFill, SAVE_FPS_COL_RFQ_PN).Value = SheetView.Cells(b, SAVE_FPS_COL_RFQ_PN).Value And SheetView.Cells(RangeToFill, SAVE_FPS_COL_RFQ_SELECTION).Value = True And RangeToFill <> b And Not LigneList.Contains(RangeToFill) Then
                                            UniqueSuppliedPN = True
                                            Exit Do
                                        End If
                                        If RangeToFill <> SheetView.RowCount - 1 Then
                                            RangeToFill += 1
                                        Else
                                            Exit Do
                                        End If
                                    Loop
                                    ' If a match is found, b goes to both lists because its index
                                    ' is not -1 here, and so do the empty-PN lines under it. The
                                    ' row-count check keeps the line scan from starting past the
                                    ' last row.
                                    If UniqueSuppliedPN Then
                                        RangeToFill = b
                                        If SheetView.Cells(RangeToFill, SAVE_FPS_COL_RFQ_INDEX).Value <> -1 Then
                                            If Not RowToFillList.Contains(RangeToFill) Then RowToFillList.Add(RangeToFill)
                                        End If
                                        If Not LigneList.Contains(RangeToFill) Then LigneList.Add(RangeToFill)
                                        If RangeToFill <> SheetView.RowCount - 1 Then
                                            RangeToFill += 1
                                            Do While SheetView.Cells(RangeToFill, SAVE_FPS_COL_RFQ_PN).Value = Nothing
                                                If Not RowToFillList.Contains(RangeToFill) Then RowToFillList.Add(RangeToFill)
                                                If Not LigneList.Contains(RangeToFill) Then LigneList.Add(RangeToFill)
                                                SupprimerKit(SheetView, RangeToFill)
                                                If RangeToFill <> SheetView.RowCount - 1 Then
                                                    RangeToFill += 1
                                                Else
                                                    Exit Do
                                                End If
                                            Loop
                                        End If
                                        SupprimerKit(SheetView, b)
                                    Else
                                        ' If no match is found, the whole group is removed,
                                        ' starting with Indexb itself, which is passed to
                                        ' SupprimerLigneRFQ when its index is not -1.
                                        RangeToFill = Indexb
                                        If SheetView.Cells(RangeToFill, SAVE_FPS_COL_RFQ_INDEX).Value <> -1 Then
                                            If Not RowToFillList.Contains(RangeToFill) Then RowToFillList.Add(RangeToFill)
                                        End If
                                        If Not LigneList.Contains(RangeToFill) Then LigneList.Add(RangeToFill)
                                        RangeToFill += 1
                                        Do While SheetView.Cells(RangeToFill, SAVE_FPS_COL_RFQ_IDLIGNEPARENT).Value <> 0 Or SheetView.Cells(RangeToFill, SAVE_FPS_COL_RFQ_PN).Value = Nothing
                                            If SheetView.Cells(RangeToFill, SAVE_FPS_COL_RFQ_INDEX).Value <> -1 Then
                                                If Not RowToFillList.Contains(RangeToFill) Then RowToFillList.Add(RangeToFill)
                                            End If
                                            If Not LigneList.Contains(RangeToFill) Then LigneList.Add(RangeToFill)
                                            SupprimerKit(SheetView, RangeToFill)
                                            If RangeToFill <> SheetView.RowCount - 1 Then
                                                RangeToFill += 1
                                            Else
                                                Exit Do
                                            End If
                                        Loop
                                        SupprimerKit(SheetView, Indexb)
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next b
            Next a

            Dim LSindex As Integer
            ' SupprimerLigneRFQ runs on each queued row in ascending order before any row is
            ' deleted, so every index still points at the row it was collected from.
            RowToFillList.Sort()
            For LSindex = 0 To RowToFillList.Count - 1
                SupprimerLigneRFQ(SheetView, CInt(RowToFillList.Item(LSindex)))
            Next
            LigneList.Sort()
            ' Rows are deleted from the highest index down, so each deletion leaves the lower
            ' queued indexes valid. With rows 3 and 5 queued, 5 is deleted first. Deleting 3 first
            ' would shift the old row 5 to 4.
            For LSindex = LigneList.Count - 1 To 0 Step -1
                SheetView.Rows.Remove(CInt(LigneList.Item(LSindex)), 1)
            Next
            ' Tab 0 is skipped. The first control of each other tab page is cast to CTabRFQ and
            ' flagged to refresh.
            For b = 1 To TAB_RFQ.TabCount - 1
                CType(TAB_RFQ.TabPages(b).Controls.Item(0), CTabRFQ).GetSetRefreshNeeded = True
            Next
            ' Item numbers are recomputed only when at least one row was deleted.
            If LigneList.Count > 0 Then AfficheNumeroItem(SheetView)
            ' The selection is now empty, so the view, remove and add-vendor menu entries are
            ' disabled wherever they are visible.
            SheetView.ClearSelection()
            If CTXMNU_RFQ_VIEW.Visible Then
                CTXMNU_RFQ_VIEW.Enabled = False
            End If
            If CTXMNU_RFQ_REMOVE.Visible Then
                CTXMNU_RFQ_REMOVE.Enabled = False
            End If
            If CTXMNU_RFQ_ADDVENDOR.Visible Then
                CTXMNU_RFQ_ADDVENDOR.Enabled = False
            End If
            ' Changement is set after every confirmed removal, even when nothing was queued.
            Changement = True
        End If
    End Sub
End Class
