' Deletes the selected rows of a requisition grid along with the kit structure around them. A row
' with parent id 0 and a PN is a plain main row or kit header, a row with a non-zero parent id is
' a kit child, and a row with an empty PN is a split of the nearest PN row above it. An optional
' Yes/No question describes the active row. A single pass over every selection range then sorts
' rows into two lists: grid rows to remove, and rows whose requisition line must be deleted.
' Requisition lines are deleted first, while row numbers still match the grid, and grid rows are
' then removed from the bottom up.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Imports SPM.SQL_EvolGroupe
Imports FarPoint.Win
Imports TalvoVia
Imports SPM.NumberTools
Imports System.Runtime.InteropServices
Imports SPM.SQL_Requisition
Imports SPM.SQL_Kit
Imports SPM.SQL_UnitOfMeasure
Imports SPM.SQL_PN
Imports SPM.SQL_Condition
Imports SPM.SQL_Requisition_State
Imports SPM.SQL_TabTime
Imports SPM.SQL_PN_SalesType
Imports System.Data.SqlClient
Imports SPM.SQL_NatureRequisition


Partial Public Class FRM_REQUISITION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, I_Document_InfosAble

#Region "Delete"
    ''' <summary>
    ''' Passing False for Question skips the confirmation and deletes at once; the grid and
    ''' Requisition.Lignes are both changed in place, and the form is flagged as modified at the
    ''' end.
    ''' </summary>
    Private Sub RemovePNRequisition(ByVal SheetView As FarPoint.Win.Spread.SheetView, Optional ByVal Question As Boolean = True)

        ' Left unassigned when Question is False; it is read only inside the confirmation call,
        ' which OrElse skips in that case.
        Dim MessageString As String

        Dim Kit As Boolean = False
        ' Requisition line index handed from the first selected split to its owner row when the
        ' owner is kept.
        Dim KitPNIndex As Integer
        ' PN named in the confirmation text: the kit header's PN or the owner of a split.
        Dim KitPN As String
        Dim KitCondition As String
        Dim KitSaleUom As String
        Dim trouver As Boolean

        ' When the guard refuses, nothing in the grid or the requisition is touched and only an
        ' information box is shown.
        If Not is_deleted_possible(SheetView) Then
            MsgBox("Message_delete_not_possible", "Title_Requisition", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Total of selected rows across all selection ranges; for example, ranges of 2 rows
            ' and 1 row give 3, which picks the generic plural question.
            Dim Nbr As Integer = 0
            ' GetUpperBound(0) is the last index of the selections array, so every range is
            ' counted.
            For n As Integer = 0 To SheetView.GetSelections.GetUpperBound(0)
                Nbr += SheetView.GetSelection(n).RowCount
            Next

            If Question Then
                ' With more than one row the question is generic; with exactly one, the text names
                ' the kit or PN the active row belongs to.
                If Nbr > 1 Then
                    MessageString = ressource.GetString("Question_RemoveSelectedItems")
                Else
                    ' The active row is a kit child (non-zero parent id).
                    If SheetView.Cells(SheetView.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Value <> 0 Then
                        Dim Row As Integer = SheetView.ActiveRowIndex
                        ' An empty PN marks a split row: its own origin and sale unit go into the
                        ' message, while the PN and condition come from the nearest row above that
                        ' has a PN.
                        If SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing Then
                            Dim Origine = CStr(SheetView.Cells(SheetView.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_ORIGIN).Value)
                            ' The sale unit is taken from the text shown by the combo cell type,
                            ' not from the cell value.
                            Dim SaleUom = CType(SheetView.Cells(SheetView.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_SALEUOM).CellType, CSpreadCombo).Text
                            ' The upward walk has no lower bound, so a row with a PN must exist
                            ' above; for example, with splits at rows 8 and 9 under row 7, active
                            ' row 9 stops at 7.
                            While SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing
                                Row = Row - 1
                            End While
                            KitPN = LTrim(SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_PN).Value)
                            KitCondition = CStr(SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_COND).Value)
                            ' Placeholders are filled as follows: %1 is a line break, %2 the PN,
                            ' %3 the condition, %4 the sale unit and %5 the origin.
                            MessageString = ressource.GetString("Question_RemoveReqLine").Replace("%1", vbCrLf).Replace("%2", KitPN).Replace("%3", KitCondition) _
                            .Replace("%4", SaleUom).Replace("%5", Origine)
                        Else
                            ' A child with its own PN: climb past other children and splits up to
                            ' the kit header, the first row with parent id 0 and a PN, and name
                            ' that header's PN.
                            While SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Value <> 0 _
                            Or SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing
                                Row = Row - 1
                            End While
                            KitPN = CStr(SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_PN).Value)
                            ' Every % in the resource text is replaced with the kit PN.
                            MessageString = ressource.GetString("Question_RemovePNReq").Replace("%", KitPN)
                        End If
                    Else
                        ' A main-level row with an empty PN is a split of a main row; it gets the
                        ' same detailed message as a child split.
                        If SheetView.Cells(SheetView.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing Then
                            Dim Row As Integer
                            Dim Origine = CStr(SheetView.Cells(SheetView.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_ORIGIN).Value)
                            Dim SaleUom = CType(SheetView.Cells(SheetView.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_SALEUOM).CellType, CSpreadCombo).Text

                            ' Climbs to the row owning the split, with the same no-lower-bound
                            ' precondition as the child case.
                            Row = SheetView.ActiveRowIndex
                            While SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing
                                Row -= 1
                            End While
                            KitPN = CStr(SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_PN).Value)
                            KitCondition = CStr(SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_COND).Value)
                            MessageString = ressource.GetString("Question_RemoveReqLine").Replace("%1", vbCrLf).Replace("%2", KitPN).Replace("%3", KitCondition) _
                            .Replace("%4", SaleUom).Replace("%5", Origine)
                        Else
                            ' A plain main row or kit header: the question names the row's own PN.
                            KitPN = CStr(SheetView.Cells(SheetView.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_PN).Value)
                            ' Same substitution as in the child case, done here through Replace
                            ' with a case-insensitive compare, which changes nothing for the %
                            ' sign.
                            MessageString = Replace(ressource.GetString("Question_RemovePNReq"), "%", KitPN, 1, -1, CompareMethod.Text)
                        End If

                    End If
                End If
            End If


            ' No is the default button, so pressing Enter cancels the deletion.
            If Not Question OrElse MessageBox.Show(MessageString, ressource.GetString("Title_Requisition"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                ' Grid row numbers to remove from the sheet, gathered without duplicates.
                Dim DeleteLine As New ArrayList
                ' Grid row numbers whose requisition line must be deleted; their INDEX cell is
                ' later used to index Requisition.Lignes, which is why rows with INDEX -1 are kept
                ' out of this list in the checked adds.
                Dim SupprLigneReq As New ArrayList
                For i As Integer = 0 To SheetView.GetSelections.Length - 1
                    ' A range covers rows Row through Row + RowCount - 1; for example, Row 4 with
                    ' RowCount 3 gives rows 4, 5 and 6.
                    Dim pos As Integer = SheetView.GetSelection(i).Row
                    Dim posEnd As Integer = SheetView.GetSelection(i).Row + SheetView.GetSelection(i).RowCount - 1
                    For n As Integer = pos To posEnd
                        ' A row already gathered while handling an earlier row of the same kit is
                        ' skipped, so a kit selected as header plus children is handled only once.
                        If Not DeleteLine.Contains(n) Then

                            'Si la ligne courante est une ligne principale d'un Kit
                            If SheetView.Cells(n, SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Value = 0 Then

                                'Si la ligne possede un index, alors c'est une ligne principale connue, pas de necessitée de la supprimer
                                If SheetView.Cells(n, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value = -1 Then
                                    ' INDEX -1 on a main-level row means it has no requisition
                                    ' line of its own, so only its grid row is queued here; its
                                    ' children and splits are collected below.
                                    If Not DeleteLine.Contains(n) Then DeleteLine.Add(n)
                                    ' On the last grid row there is nothing below to scan.
                                    If n <> SheetView.RowCount - 1 Then
                                        Dim Row As Integer = n + 1
                                        ' Takes every following child or split up to the next row
                                        ' with parent id 0 and a PN; the scan ends at the last
                                        ' grid row instead of reading past it.
                                        While SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Value <> 0 _
                                        Or SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing
                                            ' Only rows that carry a requisition line are queued
                                            ' for line deletion.
                                            If SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value <> -1 Then
                                                If Not SupprLigneReq.Contains(Row) Then
                                                    SupprLigneReq.Add(Row)
                                                End If
                                            End If
                                            If Not DeleteLine.Contains(Row) Then
                                                DeleteLine.Add(Row)
                                            End If
                                            ' SupprimerKit is called on each row while every row
                                            ' is still in the sheet, so the row numbers it
                                            ' receives still match.
                                            SupprimerKit(SheetView, Row)
                                            If Row <> SheetView.RowCount - 1 Then Row = Row + 1 Else Exit While
                                        End While
                                    End If
                                    ' The header itself is passed to SupprimerKit last, after all
                                    ' its children.
                                    SupprimerKit(SheetView, n)

                                Else
                                    ' A main-level row with an empty PN is a split of the main row
                                    ' above it.
                                    If SheetView.Cells(n, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing Then
                                        Dim Row As Integer = n
                                        ' Climb to the owning row, the first one above with parent
                                        ' id 0 and a PN.
                                        While SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Value <> 0 _
                                        Or SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing
                                            Row = Row - 1
                                        End While

                                        ' The owner's splits are sorted by whole-row selection
                                        ' (column -1): selected ones go into SelectedMainIndex and
                                        ' unselected ones into SelectedMain. The scan stops at the
                                        ' first row with a PN or at the last grid row.
                                        Dim SelectedMain As New ArrayList
                                        Dim SelectedMainIndex As New ArrayList
                                        Dim Row2 = Row + 1

                                        'Check si on à sélectionné ou non la ligne
                                        While SheetView.Cells(Row2, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing
                                            If SheetView.IsSelected(Row2, -1) Then SelectedMainIndex.Add(Row2) Else SelectedMain.Add(Row2)
                                            If Row2 <> SheetView.RowCount - 1 Then Row2 = Row2 + 1 Else Exit While
                                        End While

                                        ' More than one split survives: the selected splits lose
                                        ' both their line and their grid row, and the SELECTION
                                        ' span is rebuilt from the first to the last surviving
                                        ' split.
                                        If SelectedMain.Count > 1 Then
                                            For index As Integer = 0 To SelectedMainIndex.Count - 1
                                                If Not SupprLigneReq.Contains(SelectedMainIndex.Item(index)) Then SupprLigneReq.Add(SelectedMainIndex.Item(index))
                                                If Not DeleteLine.Contains(SelectedMainIndex.Item(index)) Then DeleteLine.Add(SelectedMainIndex.Item(index))
                                            Next
                                            'On alors simplement tout virer
                                            SheetView.RemoveSpanCell(Row + 1, SAVE_FPS_COL_REQUISITION_PN_SELECTION)
                                            ' For example, owner at 10 with splits 11 to 13 and
                                            ' only 12 selected: SelectedMain holds 11 and 13, so
                                            ' the span starts at 11 and covers 13 - 11 + 1 = 3
                                            ' rows.
                                            SheetView.AddSpanCell(SelectedMain.Item(0), SAVE_FPS_COL_REQUISITION_PN_SELECTION, SelectedMain.Item(SelectedMain.Count - 1) - SelectedMain.Item(0) + 1, K_COLSPAN)

                                        ElseIf SelectedMain.Count = 1 Then

                                            ' Exactly one split survives: TransformSplitToMain
                                            ' gets that split, the owner row and both lists.
                                            TransformSplitToMain(SelectedMain.Item(0), Row, SheetView, DeleteLine, SupprLigneReq)

                                        Else
                                            'on verifie que la ligne Main selectionne n'a pas un enfant selectionne
                                            Row2 = Row + 1
                                            ' Every split is selected, so count the owner's
                                            ' children that have a requisition line, a checked
                                            ' SELECTION cell and are not yet queued.
                                            Dim ChildSelected As Integer = 0
                                            While SheetView.Cells(Row2, SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Value <> 0 _
                                            Or SheetView.Cells(Row2, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing
                                                If SheetView.Cells(Row2, SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Value <> 0 And SheetView.Cells(Row2, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value <> -1 And SheetView.Cells(Row2, SAVE_FPS_COL_REQUISITION_PN_SELECTION).Value = True And Not (DeleteLine.Contains(Row2)) Then
                                                    ChildSelected = ChildSelected + 1
                                                End If
                                                ' Stops at the last grid row so the scan never reads
                                                ' past the sheet.
                                                If Row2 <> SheetView.RowCount - 1 Then
                                                    Row2 = Row2 + 1
                                                Else
                                                    Exit While
                                                End If
                                            End While

                                            'si on n'a pas de ligne enfant selectionne, alors on suprime toute la ligne main
                                            If ChildSelected = 0 Then
                                                'on supprime premier la ligne Main
                                                If Not DeleteLine.Contains(Row) Then DeleteLine.Add(Row)

                                                'on supprime toutes les lignes enfants
                                                Row2 = Row + 1
                                                ' No child stays selected, so the whole kit goes:
                                                ' the owner is queued for the grid, and each
                                                ' following child and split is queued, lines
                                                ' included where INDEX is not -1, with SupprimerKit
                                                ' called on each and then on the owner.
                                                While SheetView.Cells(Row2, SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Value <> 0 _
                                                Or SheetView.Cells(Row2, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing
                                                    If SheetView.Cells(Row2, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value <> -1 Then
                                                        If Not SupprLigneReq.Contains(Row2) Then SupprLigneReq.Add(Row2)
                                                    End If

                                                    If Not DeleteLine.Contains(Row2) Then DeleteLine.Add(Row2)
                                                    SupprimerKit(SheetView, Row2)

                                                    If Row2 <> SheetView.RowCount - 1 Then
                                                        Row2 = Row2 + 1
                                                    Else
                                                        Exit While
                                                    End If
                                                End While
                                                SupprimerKit(SheetView, Row)

                                            Else
                                                'sinon on transforme la ligne suivante en main

                                                KitPNIndex = SheetView.Cells(SelectedMainIndex(0), SAVE_FPS_COL_REQUISITION_PN_INDEX).Value

                                                ' Some children stay selected, so the owner row is
                                                ' kept and takes over the requisition line of the
                                                ' first selected split through its INDEX; its
                                                ' condition is cleared and its sale unit set to -1.
                                                SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value = KitPNIndex
                                                SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_COND).Value = ""
                                                SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_SALEUOM).Value = -1 'Unité de commande invalide (kit)

                                                ' InitLigneReq runs on that first split before its
                                                ' grid row is queued; its line is not queued for
                                                ' deletion because the owner now points to it.
                                                InitLigneReq(SelectedMainIndex.Item(0), SheetView)

                                                If Not DeleteLine.Contains(SelectedMainIndex.Item(0)) Then DeleteLine.Add(SelectedMainIndex.Item(0))

                                                ' The remaining selected splits, from the second one
                                                ' on, lose both their line and their grid row.
                                                For index As Integer = 1 To SelectedMainIndex.Count - 1
                                                    If Not SupprLigneReq.Contains(SelectedMainIndex.Item(index)) Then SupprLigneReq.Add(SelectedMainIndex.Item(index))
                                                    If Not DeleteLine.Contains(SelectedMainIndex.Item(index)) Then DeleteLine.Add(SelectedMainIndex.Item(index))
                                                Next

                                                ' The owner's row-header button has its picture
                                                ' cleared.
                                                CType(SheetView.RowHeader.Cells(Row, 0).CellType, ButtonCellType).Picture = Nothing
                                            End If
                                        End If
                                    Else
                                        ' A plain main row or kit header with its own line: the
                                        ' row goes with its line, and every following child and
                                        ' split goes too.
                                        If Not SupprLigneReq.Contains(n) Then SupprLigneReq.Add(n)
                                        If Not DeleteLine.Contains(n) Then DeleteLine.Add(n)

                                        If n <> SheetView.RowCount - 1 Then
                                            Dim Row As Integer = n + 1
                                            While SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Value <> 0 _
                                            Or SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing
                                                If SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value <> -1 Then
                                                    If Not SupprLigneReq.Contains(Row) Then SupprLigneReq.Add(Row)
                                                End If
                                                If Not DeleteLine.Contains(Row) Then DeleteLine.Add(Row)
                                                SupprimerKit(SheetView, Row)
                                                If Row <> SheetView.RowCount - 1 Then Row = Row + 1 Else Exit While
                                            End While
                                        End If

                                        ' As in the INDEX -1 case, SupprimerKit runs on the header
                                        ' only after all its children.
                                        SupprimerKit(SheetView, n)
                                    End If
                                End If


                            Else 'Ligne normales (ou kit si pn principal inclus)
                                ' A kit child with no requisition line of its own.
                                If SheetView.Cells(n, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value = -1 Then
                                    ' Climb to the kit header, the first row above with parent id
                                    ' 0 and a PN; such a row must exist above.
                                    Dim KitRow = n
                                    While SheetView.Cells(KitRow, SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Value <> 0 _
                                    Or SheetView.Cells(KitRow, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing
                                        KitRow = KitRow - 1
                                    End While

                                    ' Kitpresent becomes True when another selected, not yet
                                    ' queued row in the kit carries the same PN as row n. The scan
                                    ' runs over children and main-level splits after the header
                                    ' and stops at the next main row with a PN.
                                    Dim Kitpresent As Boolean = False
                                    Dim Row As Integer = KitRow + 1

                                    While SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Value <> 0 _
                                    Or (SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Value = 0 And SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing)
                                        If SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_PN).Value = SheetView.Cells(n, SAVE_FPS_COL_REQUISITION_PN_PN).Value _
                                        And SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_SELECTION).Value = True And Row <> n And Not DeleteLine.Contains(Row) Then
                                            Kitpresent = True
                                            Exit While
                                        End If
                                        If Row <> SheetView.RowCount - 1 Then Row = Row + 1 Else Exit While
                                    End While

                                    ' A matching row exists, so only row n and the splits directly
                                    ' under it are removed, and the kit stays.
                                    If Kitpresent Then

                                        Row = n
                                        If SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value <> -1 Then
                                            If Not SupprLigneReq.Contains(Row) Then SupprLigneReq.Add(Row)
                                        End If
                                        If Not DeleteLine.Contains(Row) Then DeleteLine.Add(Row)
                                        ' The splits under row n are those following rows whose PN
                                        ' is empty.
                                        If Row <> SheetView.RowCount - 1 Then
                                            Row += 1
                                            While SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing
                                                If Not SupprLigneReq.Contains(Row) Then SupprLigneReq.Add(Row)
                                                If Not DeleteLine.Contains(Row) Then DeleteLine.Add(Row)
                                                SupprimerKit(SheetView, Row)
                                                If Row <> SheetView.RowCount - 1 Then Row = Row + 1 Else Exit While
                                            End While
                                        End If

                                        SupprimerKit(SheetView, n)
                                    Else

                                        ' No matching row exists, so the whole kit is removed:
                                        ' header first, then every child and split.
                                        Row = KitRow
                                        If SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value <> -1 Then
                                            If Not SupprLigneReq.Contains(Row) Then SupprLigneReq.Add(Row)
                                        End If
                                        If Not DeleteLine.Contains(Row) Then DeleteLine.Add(Row)

                                        Row += 1
                                        While SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Value <> 0 _
                                        Or SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing
                                            If SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value <> -1 Then
                                                If Not SupprLigneReq.Contains(Row) Then SupprLigneReq.Add(Row)
                                            End If
                                            If Not DeleteLine.Contains(Row) Then DeleteLine.Add(Row)
                                            SupprimerKit(SheetView, Row)
                                            If Row <> SheetView.RowCount - 1 Then Row = Row + 1 Else Exit While
                                        End While
                                        ' SupprimerKit on the header comes after every child has
                                        ' been handled.
                                        SupprimerKit(SheetView, KitRow)

                                    End If
                                Else
                                    'Suppression d'une ligne complémentaire au kit principal
                                    If SheetView.Cells(n, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing Then
                                        ' A split of a kit child: climb to the nearest row above
                                        ' with a PN, which is the child that owns it.
                                        Dim Row As Integer = n
                                        While SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing
                                            Row = Row - 1
                                        End While

                                        ' Same split sorting and span rebuild as for splits of a
                                        ' main row.
                                        Dim SelectedMain As New ArrayList
                                        Dim SelectedMainIndex As New ArrayList
                                        Dim Row2 = Row + 1

                                        'Check si on à sélectionné ou non la ligne
                                        While SheetView.Cells(Row2, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing
                                            If SheetView.IsSelected(Row2, -1) Then SelectedMainIndex.Add(Row2) Else SelectedMain.Add(Row2)
                                            If Row2 <> SheetView.RowCount - 1 Then Row2 = Row2 + 1 Else Exit While
                                        End While

                                        If SelectedMain.Count > 1 Then
                                            For index As Integer = 0 To SelectedMainIndex.Count - 1
                                                If Not SupprLigneReq.Contains(SelectedMainIndex.Item(index)) Then SupprLigneReq.Add(SelectedMainIndex.Item(index))
                                                If Not DeleteLine.Contains(SelectedMainIndex.Item(index)) Then DeleteLine.Add(SelectedMainIndex.Item(index))
                                            Next
                                            SheetView.RemoveSpanCell(Row + 1, SAVE_FPS_COL_REQUISITION_PN_SELECTION)
                                            SheetView.AddSpanCell(SelectedMain.Item(0), SAVE_FPS_COL_REQUISITION_PN_SELECTION, SelectedMain.Item(SelectedMain.Count - 1) - SelectedMain.Item(0) + 1, K_COLSPAN)

                                        ElseIf SelectedMain.Count = 1 Then

                                            TransformSplitToMain(SelectedMain.Item(0), Row, SheetView, DeleteLine, SupprLigneReq)

                                        Else
                                            ' Every split is selected: find the kit header above
                                            ' the owning child, starting one row higher.
                                            Dim KitRow As Integer = Row - 1
                                            While SheetView.Cells(KitRow, SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Value <> 0 _
                                            Or SheetView.Cells(KitRow, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing
                                                KitRow = KitRow - 1
                                            End While

                                            ' Here the PN compared is the owning child's, and the
                                            ' owning child itself is excluded from the match.
                                            Dim Kitpresent As Boolean = False
                                            Row2 = KitRow + 1

                                            While SheetView.Cells(Row2, SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Value <> 0 _
                                            Or (SheetView.Cells(Row2, SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Value = 0 And SheetView.Cells(Row2, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing)
                                                If SheetView.Cells(Row2, SAVE_FPS_COL_REQUISITION_PN_PN).Value = SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_PN).Value _
                                                And SheetView.Cells(Row2, SAVE_FPS_COL_REQUISITION_PN_SELECTION).Value = True And Row2 <> Row And Not DeleteLine.Contains(Row2) Then
                                                    Kitpresent = True
                                                    Exit While
                                                End If
                                                If Row2 <> SheetView.RowCount - 1 Then Row2 = Row2 + 1 Else Exit While
                                            End While

                                            ' A matching selected row exists, so only the owning
                                            ' child and the splits under it go, and the kit stays.
                                            If Kitpresent Then

                                                Row2 = Row
                                                If SheetView.Cells(Row2, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value <> -1 Then
                                                    If Not SupprLigneReq.Contains(Row2) Then SupprLigneReq.Add(Row2)
                                                End If
                                                If Not DeleteLine.Contains(Row2) Then DeleteLine.Add(Row2)
                                                If Row2 <> SheetView.RowCount - 1 Then
                                                    Row2 += 1
                                                    While SheetView.Cells(Row2, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing
                                                        If Not SupprLigneReq.Contains(Row2) Then SupprLigneReq.Add(Row2)
                                                        If Not DeleteLine.Contains(Row2) Then DeleteLine.Add(Row2)
                                                        If Row2 <> SheetView.RowCount - 1 Then Row2 = Row2 + 1 Else Exit While
                                                    End While
                                                End If

                                                SupprimerKit(SheetView, Row)
                                            Else

                                                ' Otherwise the whole kit goes, header first, then
                                                ' its children and splits, as in the other branches.
                                                Row2 = KitRow
                                                If SheetView.Cells(Row2, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value <> -1 Then
                                                    If Not SupprLigneReq.Contains(Row2) Then SupprLigneReq.Add(Row2)
                                                End If
                                                If Not DeleteLine.Contains(Row2) Then DeleteLine.Add(Row2)

                                                Row2 += 1
                                                While SheetView.Cells(Row2, SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Value <> 0 _
                                                Or SheetView.Cells(Row2, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing
                                                    If SheetView.Cells(Row2, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value <> -1 Then
                                                        If Not SupprLigneReq.Contains(Row2) Then SupprLigneReq.Add(Row2)
                                                    End If
                                                    If Not DeleteLine.Contains(Row2) Then DeleteLine.Add(Row2)
                                                    SupprimerKit(SheetView, Row2)
                                                    If Row2 <> SheetView.RowCount - 1 Then Row2 = Row2 + 1 Else Exit While
                                                End While
                                                SupprimerKit(SheetView, KitRow)

                                            End If
                                        End If
                                    Else
                                        ' A kit child with its own PN and requisition line: same
                                        ' header lookup and Kitpresent test as for a child without
                                        ' a line.
                                        Dim KitRow As Integer = n
                                        While SheetView.Cells(KitRow, SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Value <> 0 _
                                        Or SheetView.Cells(KitRow, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing
                                            KitRow = KitRow - 1
                                        End While

                                        Dim Kitpresent As Boolean = False
                                        Dim Row As Integer = KitRow + 1

                                        While SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Value <> 0 _
                                        Or (SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Value = 0 And SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing)
                                            If SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_PN).Value = SheetView.Cells(n, SAVE_FPS_COL_REQUISITION_PN_PN).Value _
                                            And SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_SELECTION).Value = True And Row <> n And Not DeleteLine.Contains(Row) Then
                                                Kitpresent = True
                                                Exit While
                                            End If
                                            If Row <> SheetView.RowCount - 1 Then Row = Row + 1 Else Exit While
                                        End While

                                        ' A matching selected row keeps the kit, so only row n,
                                        ' its line and its splits go.
                                        If Kitpresent Then

                                            Row = n
                                            If SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value <> -1 Then
                                                If Not SupprLigneReq.Contains(Row) Then SupprLigneReq.Add(Row)
                                            End If
                                            If Not DeleteLine.Contains(Row) Then DeleteLine.Add(Row)
                                            If Row <> SheetView.RowCount - 1 Then
                                                Row += 1
                                                While SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing
                                                    If Not SupprLigneReq.Contains(Row) Then SupprLigneReq.Add(Row)
                                                    If Not DeleteLine.Contains(Row) Then DeleteLine.Add(Row)
                                                    SupprimerKit(SheetView, Row)
                                                    If Row <> SheetView.RowCount - 1 Then Row = Row + 1 Else Exit While
                                                End While
                                            End If

                                            SupprimerKit(SheetView, n)
                                        Else

                                            ' No match, so the header, its line and every child
                                            ' and split are queued.
                                            Row = KitRow
                                            If SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value <> -1 Then
                                                If Not SupprLigneReq.Contains(Row) Then SupprLigneReq.Add(Row)
                                            End If
                                            If Not DeleteLine.Contains(Row) Then DeleteLine.Add(Row)

                                            Row += 1
                                            While SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Value <> 0 _
                                            Or SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing
                                                If SheetView.Cells(Row, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value <> -1 Then
                                                    If Not SupprLigneReq.Contains(Row) Then SupprLigneReq.Add(Row)
                                                End If
                                                If Not DeleteLine.Contains(Row) Then DeleteLine.Add(Row)
                                                SupprimerKit(SheetView, Row)
                                                If Row <> SheetView.RowCount - 1 Then Row = Row + 1 Else Exit While
                                            End While
                                            SupprimerKit(SheetView, KitRow)

                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                Next

                ' Line deletions run in ascending row order while every grid row is still present,
                ' so each queued row number still points at its own cells.
                SupprLigneReq.Sort()

                For i As Integer = 0 To SupprLigneReq.Count - 1
                    'supprime notre ligne
                    Dim id = Requisition.Lignes(SheetView.Cells(SupprLigneReq(i), SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).IDPN

                    ' IDPN and the main-row flag are read before SupprimerLigneReq deletes the
                    ' line, because the check below needs them afterwards.
                    Dim LignePrinc As Boolean = LignePrincipale(SupprLigneReq(i), SheetView)

                    SupprimerLigneReq(SheetView, SupprLigneReq(i))

                    ' After the deletion, look for a remaining line with the same IDPN and the
                    ' same main-row flag; only when none is found is FermerFRMInfos raised with
                    ' that IDPN.
                    If Requisition.Lignes IsNot Nothing Then
                        For n As Integer = 0 To Requisition.Lignes.GetUpperBound(0)
                            If Requisition.Lignes(n).IDPN = id _
                                AndAlso LignePrincipale(n) = LignePrinc Then
                                trouver = True
                                Exit For
                            End If
                        Next
                    End If
                    If Not trouver Then
                        RaiseEvent FermerFRMInfos(id)
                    End If
                    ' Reset for the next queued row, since the flag is declared once for the whole
                    ' method.
                    trouver = False
                Next

                ' Grid rows are removed from the highest number down: removing row 3 before row 5
                ' would shift the old row 5 to 4, and the wrong row would go.
                DeleteLine.Sort()

                For i As Integer = DeleteLine.Count - 1 To 0 Step -1
                    SheetView.Rows.Remove(DeleteLine(i), 1)
                    ' Listeners receive each removed row number with -1 as its new index.
                    RaiseEvent IndexLigneSpreadChanged(DeleteLine(i), -1)
                Next

                ' AfficheNumeroItem is called only when at least one row was removed.
                If DeleteLine.Count > 0 Then
                    AfficheNumeroItem(SheetView)
                End If

                ' With the selection cleared, the visible context menu entries that act on a
                ' selection are disabled.
                SheetView.ClearSelection()

                If CTXMNU_REQUISITION_VIEW.Visible Then CTXMNU_REQUISITION_VIEW.Enabled = False
                If CTXMNU_REQUISITION_REMOVE.Visible Then CTXMNU_REQUISITION_REMOVE.Enabled = False
                If CTXMNU_REQUISITION_INSERTKITDATA.Visible Then CTXMNU_REQUISITION_INSERTKITDATA.Enabled = False


                ' The requisition is marked as changed, and SetChangement(True) is called for the
                ' form.
                ChangementRequisition = True

                SetChangement(True)
            End If
        End If
    End Sub

#End Region

End Class
