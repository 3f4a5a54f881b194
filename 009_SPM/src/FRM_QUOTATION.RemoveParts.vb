' Removes the selected rows of a quotation grid, along with the rows that depend on them, and
' keeps the quotation data and listeners in step. RemovePNQuotation may first ask for
' confirmation. It then walks every selected row and, depending on whether the row is top-level or
' a child, a kit row or a row with an empty PN, records rows in two lists: rows to take out of the
' sheet, and rows whose quotation lines must be deleted. Surviving split rows get their merged
' cell rebuilt or are passed to TransformSplitToMain. Quotation lines are deleted and sheet rows
' removed only after the walk, highest row first, so indices recorded during the walk still point
' at the same rows.
Imports SPM.Optimizer
Imports TalvoVia
Imports DRADEREX.TOOLS
Imports System.Math
Imports SPM.My.Resources
Imports System.Text
Imports System.Collections
Imports SPM.Formules
Imports DRADEREX.Document
Imports SPM.SQL
Imports SPM.SharedFunctions
Imports SPM_WPF

Partial Public Class FRM_QUOTATION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, I_Document_InfosAble

    ''' <summary>
    ''' Removes the current selection of SheetView; Question False skips the confirmation and
    ''' removes at once. The walk relies on this row layout. A top-level row (IDLIGNEPARENT 0, or an
    ''' empty cell, which equals 0 under late-bound comparison) with a PN opens a block. The
    ''' following rows with a non-zero IDLIGNEPARENT or an empty PN belong to that block. The block
    ''' ends at the next top-level row with a PN. "Empty PN" covers both Nothing and an empty
    ''' string, which VB's = treats alike.
    ''' </summary>
    Private Sub RemovePNQuotation(ByVal SheetView As FarPoint.Win.Spread.SheetView, Optional ByVal Question As Boolean = True)
        ' Held True for the whole run and cleared at the end, whether or not the user confirms.
        ChargementEnCours = True
        Dim L_intIndex As Integer
        Dim L_strPNMaster, L_strConditionReq As String
        Dim L_strUnknow, L_strSaleUOM As String
        ' Total number of selected rows across all selection ranges; it decides which confirmation
        ' message is built.
        Dim L_intNbLignes As Integer = 0
        ' Stays 0; it is only the start of the counting loop.
        Dim L_intCompteur As Integer = 0
        Dim L_strResultat As String
        'Récupération nombre de PN a supprimé
        For L_intIndex = L_intCompteur To SheetView.GetSelections.GetUpperBound(0)
            ' Sums RowCount over every range. Example: ranges covering rows 4–6 and row 9 give 3 +
            ' 1 = 4. With no selection the upper bound is -1, the loop does not run, the count
            ' stays 0, and the message is built from the active row.
            L_intNbLignes += SheetView.GetSelection(L_intIndex).RowCount
        Next
        ' Builds the confirmation text. More than one selected row gets a generic message; a
        ' single row gets a message naming the part found for the active row, which often needs a
        ' walk upward through the grid.
        If Question Then
            'Requete avant suppression
            If L_intNbLignes > 1 Then
                L_strResultat = ressource.GetString("Question_RemoveSelectedItems")
            Else
                ' The active row is a child row; which message is built depends on whether it has
                ' its own PN.
                If SheetView.Cells(SheetView.ActiveRowIndex, SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT).Value <> 0 Then
                    Dim L_intIndexLigne As Integer = SheetView.ActiveRowIndex
                    ' Child row with an empty PN: the message combines this row's origin and sale
                    ' unit with the PN and condition of the nearest row above that has a PN.
                    If SheetView.Cells(L_intIndexLigne, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Nothing Then
                        L_strUnknow = SheetView.Cells(SheetView.ActiveRowIndex, SAVE_FPS_COL_QUOTATION_PN_ORIGIN).Value
                        ' DirectCast throws if the SALEUOM cell's type is not a CSpreadCombo; the
                        ' text is read from the cell type rather than from the cell value.
                        L_strSaleUOM = DirectCast(SheetView.Cells(SheetView.ActiveRowIndex, SAVE_FPS_COL_QUOTATION_PN_SALEUOM).CellType, CSpreadCombo).Text
                        ' Walks up one row at a time until a PN is found; this requires a row with
                        ' a PN above the active row.
                        While SheetView.Cells(L_intIndexLigne, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Nothing
                            L_intIndexLigne -= 1
                        End While
                        ' LTrim strips leading spaces from the PN shown in the message.
                        L_strPNMaster = LTrim(SheetView.Cells(L_intIndexLigne, SAVE_FPS_COL_QUOTATION_PN_PN).Value)
                        L_strConditionReq = SheetView.Cells(L_intIndexLigne, SAVE_FPS_COL_QUOTATION_PN_COND).Value
                        ' Fills the placeholders: %1 becomes a line break, %2 the PN, %3 the
                        ' condition, %4 the sale unit and %5 the origin.
                        L_strResultat = ressource.GetString("Question_RemoveReqLine").Replace("%1", vbNewLine).Replace("%2", L_strPNMaster).Replace("%3", L_strConditionReq).Replace("%4", L_strSaleUOM).Replace("%5", L_strUnknow)
                    Else
                        ' Child row with its own PN: walks up past other child rows and empty-PN
                        ' rows to the top-level row that heads the block, and names that PN.
                        While SheetView.Cells(L_intIndexLigne, SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT).Value <> 0 Or SheetView.Cells(L_intIndexLigne, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Nothing
                            L_intIndexLigne -= 1
                        End While
                        L_strPNMaster = SheetView.Cells(L_intIndexLigne, SAVE_FPS_COL_QUOTATION_PN_PN).Value
                        ' String.Replace substitutes every '%' in the resource text with the PN.
                        L_strResultat = ressource.GetString("Question_RemovePNReq").Replace("%", L_strPNMaster)
                    End If
                ElseIf SheetView.Cells(SheetView.ActiveRowIndex, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Nothing Then
                    ' Top-level row with an empty PN: builds the same five-placeholder message as
                    ' the child case above, except that the PN is not trimmed here.
                    L_strUnknow = SheetView.Cells(SheetView.ActiveRowIndex, SAVE_FPS_COL_QUOTATION_PN_ORIGIN).Value
                    L_strSaleUOM = DirectCast(SheetView.Cells(SheetView.ActiveRowIndex, SAVE_FPS_COL_QUOTATION_PN_SALEUOM).CellType, CSpreadCombo).Text
                    Dim L_intIndexLigne As Integer = SheetView.ActiveRowIndex
                    ' Same upward walk to the nearest row with a PN; it stops at the first
                    ' non-empty PN, whether that row is top-level or a child.
                    While SheetView.Cells(L_intIndexLigne, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Nothing
                        L_intIndexLigne -= 1
                    End While
                    L_strPNMaster = SheetView.Cells(L_intIndexLigne, SAVE_FPS_COL_QUOTATION_PN_PN).Value
                    L_strConditionReq = SheetView.Cells(L_intIndexLigne, SAVE_FPS_COL_QUOTATION_PN_COND).Value
                    L_strResultat = ressource.GetString("Question_RemoveReqLine").Replace("%1", vbNewLine).Replace("%2", L_strPNMaster).Replace("%3", L_strConditionReq).Replace("%4", L_strSaleUOM).Replace("%5", L_strUnknow)
                Else
                    ' Top-level row with a PN: the message names the row's own PN.
                    L_strPNMaster = SheetView.Cells(SheetView.ActiveRowIndex, SAVE_FPS_COL_QUOTATION_PN_PN).Value
                    ' Replace with start 1 and count -1 substitutes every '%', as the method call
                    ' in the child branch does.
                    L_strResultat = Replace(ressource.GetString("Question_RemovePNReq"), "%", L_strPNMaster, 1, -1, CompareMethod.Text)
                End If

            End If
        End If
        ' OrElse skips the dialog when Question is False, so the message, which is then never
        ' built, is not read. Button2 (No) is the default, so pressing Enter alone does not
        ' delete.
        If Not Question OrElse MessageBox.Show(L_strResultat, ressource.GetString("Title_Quotation"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            ' Sheet rows queued for removal. Rows are only collected here; Rows.Remove runs after
            ' the walk. Every Add is guarded by Contains, so each row is queued once.
            Dim LO_CollectionLigneSpreadASup As New ArrayList
            ' Rows whose quotation lines SupprimerLigneQuot deletes later. That step reads INDEX
            ' as a position in Quotation.Lignes, so most branches check INDEX <> -1 before adding
            ' a row.
            Dim LO_CollectionLigneSpreadMAJ As New ArrayList
            Dim L_intNumCpt As Integer
            'Supprimer split.
            For L_intIndex = 0 To SheetView.GetSelections.Length - 1
                ' Visits every row of every selection range. A row already queued, for example as
                ' part of a block handled for an earlier selected row, is skipped.
                For L_intNumCpt = SheetView.GetSelection(L_intIndex).Row To SheetView.GetSelection(L_intIndex).Row + SheetView.GetSelection(L_intIndex).RowCount - 1
                    If Not LO_CollectionLigneSpreadASup.Contains(L_intNumCpt) Then
                        If SheetView.Cells(L_intNumCpt, SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT).Value = 0 Then 'Ligne Principale
                            ' Kit head row: the head and its whole block are queued for removal.
                            ' Block rows also go into the update list, but only when their INDEX
                            ' is not -1.
                            If SheetView.Cells(L_intNumCpt, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value = -1 Then  'Si ligne principale kit
                                If Not LO_CollectionLigneSpreadASup.Contains(L_intNumCpt) Then
                                    LO_CollectionLigneSpreadASup.Add(L_intNumCpt)
                                End If
                                Dim L_intIndexCpt As Integer = L_intNumCpt + 1
                                ' Block scan: continues while rows are children or have an empty
                                ' PN. It stops at the next top-level row with a PN or at the last
                                ' sheet row.
                                While SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT).Value <> 0 Or SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Nothing
                                    If SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value <> CInt(-1) Then 'Ajoute que les COMPOSANTS PN
                                        If Not LO_CollectionLigneSpreadMAJ.Contains(L_intIndexCpt) Then
                                            LO_CollectionLigneSpreadMAJ.Add(L_intIndexCpt)
                                        End If
                                    End If
                                    If Not LO_CollectionLigneSpreadASup.Contains(L_intIndexCpt) Then
                                        LO_CollectionLigneSpreadASup.Add(L_intIndexCpt)
                                    End If
                                    ' SupprimerKit runs on each block row during the scan and on
                                    ' the head row after the scan.
                                    SupprimerKit(SheetView, L_intIndexCpt)
                                    ' Stops explicitly at the last row, because the While
                                    ' condition would otherwise read a row past the end.
                                    If L_intIndexCpt = SheetView.RowCount - 1 Then
                                        Exit While
                                    End If
                                    L_intIndexCpt += 1
                                End While
                                SupprimerKit(SheetView, L_intNumCpt)
                            ElseIf SheetView.Cells(L_intNumCpt, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Nothing Then
                                'Ajouter COMPOSANT Last COMPOSANT PN
                                Dim L_intIndexLignePN As Integer = L_intNumCpt
                                ' Top-level row with an empty PN (a split line): walks up to the
                                ' top-level row with a PN that owns it.
                                While SheetView.Cells(L_intIndexLignePN, SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT).Value <> 0 Or SheetView.Cells(L_intIndexLignePN, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Nothing
                                    L_intIndexLignePN -= 1
                                End While
                                Dim LO_CollectionRow As New ArrayList
                                Dim LO_CollectionRowSelected As New ArrayList
                                'Lister les lignes PRINCIPALE + COMPOSANTS impactés
                                Dim L_IntIndexCPTPN As Integer = L_intIndexLignePN + 1
                                ' Collects the empty-PN rows directly after the PN row. They are
                                ' split into rows that are part of the grid selection (IsSelected
                                ' with column -1) and rows that are not.
                                While SheetView.Cells(L_IntIndexCPTPN, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Nothing
                                    If SheetView.IsSelected(L_IntIndexCPTPN, -1) Then
                                        LO_CollectionRowSelected.Add(L_IntIndexCPTPN)
                                    Else
                                        LO_CollectionRow.Add(L_IntIndexCPTPN)
                                    End If
                                    If L_IntIndexCPTPN = SheetView.RowCount - 1 Then Exit While
                                    L_IntIndexCPTPN += 1
                                End While

                                ' More than one split row is left unselected, so the selected ones
                                ' are queued and the merged cell after the SELECTION column is
                                ' rebuilt over the survivors. Example: PN at row 10, splits at
                                ' 11–14, row 11 selected. The span anchored at 11 is removed and a
                                ' new one is added at 12, covering 14 - 12 + 1 = 3 rows and
                                ' K_COLSPAN columns.
                                If LO_CollectionRow.Count > 1 Then
                                    'Retirer Le SPAN CELL
                                    For L_intCptLigneSup As Integer = 0 To LO_CollectionRowSelected.Count - 1
                                        ' Selected split rows go into both lists without an INDEX
                                        ' check.
                                        If Not LO_CollectionLigneSpreadMAJ.Contains(LO_CollectionRowSelected.Item(L_intCptLigneSup)) Then LO_CollectionLigneSpreadMAJ.Add(LO_CollectionRowSelected.Item(L_intCptLigneSup))
                                        If Not LO_CollectionLigneSpreadASup.Contains(LO_CollectionRowSelected.Item(L_intCptLigneSup)) Then LO_CollectionLigneSpreadASup.Add(LO_CollectionRowSelected.Item(L_intCptLigneSup))
                                    Next
                                    SheetView.RemoveSpanCell(L_intIndexLignePN + 1, SAVE_FPS_COL_QUOTATION_PN_SELECTION + 1)
                                    SheetView.AddSpanCell(LO_CollectionRow.Item(0), SAVE_FPS_COL_QUOTATION_PN_SELECTION + 1, LO_CollectionRow.Item(LO_CollectionRow.Count - 1) - LO_CollectionRow.Item(0) + 1, K_COLSPAN)
                                ElseIf LO_CollectionRow.Count = 1 Then
                                    ' Exactly one split row survives; it is passed to
                                    ' TransformSplitToMain with its PN row and both lists.
                                    TransformSplitToMain(LO_CollectionRow.Item(0), L_intIndexLignePN, SheetView, LO_CollectionLigneSpreadASup, LO_CollectionLigneSpreadMAJ)
                                Else
                                    'Algo autres
                                    Dim L_intCptRef As Integer
                                    'Compter PN DEL
                                    L_IntIndexCPTPN = L_intIndexLignePN + 1
                                    ' Every split row is selected. This scan counts the child rows
                                    ' in the block that have INDEX <> -1, a SELECTION cell that is
                                    ' True, and no place yet in the removal list.
                                    While SheetView.Cells(L_IntIndexCPTPN, SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT).Value <> 0 Or SheetView.Cells(L_IntIndexCPTPN, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Nothing
                                        If SheetView.Cells(L_IntIndexCPTPN, SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT).Value <> 0 And SheetView.Cells(L_IntIndexCPTPN, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value <> CInt(-1) And SheetView.Cells(L_IntIndexCPTPN, SAVE_FPS_COL_QUOTATION_PN_SELECTION).Value = True And Not LO_CollectionLigneSpreadASup.Contains(L_IntIndexCPTPN) Then
                                            L_intCptRef += 1
                                        End If
                                        If L_IntIndexCPTPN = SheetView.RowCount - 1 Then
                                            Exit While
                                        End If
                                        L_IntIndexCPTPN += 1
                                    End While
                                    ' No such row: the whole block, PN row included, is queued,
                                    ' and each of its rows goes through SupprimerKit.
                                    If L_intCptRef = 0 Then
                                        If Not LO_CollectionLigneSpreadASup.Contains(L_intIndexLignePN) Then LO_CollectionLigneSpreadASup.Add(L_intIndexLignePN)
                                        'Trouver nbPN supp derriere
                                        L_IntIndexCPTPN = L_intIndexLignePN + 1
                                        While SheetView.Cells(L_IntIndexCPTPN, SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT).Value <> 0 Or SheetView.Cells(L_IntIndexCPTPN, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Nothing
                                            If SheetView.Cells(L_IntIndexCPTPN, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value <> CInt(-1) Then 'Si PN
                                                If Not LO_CollectionLigneSpreadMAJ.Contains(L_IntIndexCPTPN) Then LO_CollectionLigneSpreadMAJ.Add(L_IntIndexCPTPN)
                                            End If
                                            If Not LO_CollectionLigneSpreadASup.Contains(L_IntIndexCPTPN) Then LO_CollectionLigneSpreadASup.Add(L_IntIndexCPTPN)
                                            SupprimerKit(SheetView, L_IntIndexCPTPN)
                                            'Si le pn est le dernier pn, on sort
                                            If L_IntIndexCPTPN = SheetView.RowCount - 1 Then Exit While
                                            L_IntIndexCPTPN += 1
                                        End While
                                        SupprimerKit(SheetView, L_intIndexLignePN)
                                    Else
                                        ' At least one such row: the first selected split row goes
                                        ' to TransformSplitToMain, and the PN row is then
                                        ' refreshed with InitLigneQuot.
                                        TransformSplitToMain(LO_CollectionRowSelected.Item(0), L_intIndexLignePN, SheetView, LO_CollectionLigneSpreadASup, LO_CollectionLigneSpreadMAJ)
                                        'MAJ info
                                        InitLigneQuot(L_intIndexLignePN, SheetView)
                                    End If

                                End If
                            Else 'Si ligne principale spli
                                ' Top-level row with a PN that is not a kit head: the row itself
                                ' and its whole block are queued for both update and removal.
                                If Not LO_CollectionLigneSpreadMAJ.Contains(L_intNumCpt) Then LO_CollectionLigneSpreadMAJ.Add(L_intNumCpt)
                                If Not LO_CollectionLigneSpreadASup.Contains(L_intNumCpt) Then LO_CollectionLigneSpreadASup.Add(L_intNumCpt)
                                ' The last sheet row has no block after it, and reading the next
                                ' row would go past the end.
                                If L_intNumCpt <> SheetView.RowCount - 1 Then
                                    Dim L_intIndexCpt As Integer = L_intNumCpt + 1
                                    While SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT).Value <> 0 Or SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Nothing
                                        If SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value <> CInt(-1) Then
                                            If Not LO_CollectionLigneSpreadMAJ.Contains(L_intIndexCpt) Then LO_CollectionLigneSpreadMAJ.Add(L_intIndexCpt)
                                        End If
                                        If Not LO_CollectionLigneSpreadASup.Contains(L_intIndexCpt) Then LO_CollectionLigneSpreadASup.Add(L_intIndexCpt)
                                        SupprimerKit(SheetView, L_intIndexCpt)
                                        If L_intIndexCpt = SheetView.RowCount - 1 Then
                                            Exit While
                                        End If
                                        L_intIndexCpt += 1
                                    End While
                                End If
                                ' SupprimerKit runs on the head row after its block rows.
                                SupprimerKit(SheetView, L_intNumCpt)
                            End If
                        Else
                            ' Child row with INDEX -1, a kit component. The code finds its
                            ' top-level row first, then decides whether to remove only this row or
                            ' the whole block.
                            If SheetView.Cells(L_intNumCpt, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value = CInt(-1) Then
                                'La row actuelle composant kit
                                Dim L_IntRowComposantKit As Integer = L_intNumCpt
                                While SheetView.Cells(L_IntRowComposantKit, SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT).Value <> 0 Or SheetView.Cells(L_IntRowComposantKit, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Nothing
                                    L_IntRowComposantKit -= 1
                                End While
                                Dim L_boolFlag As Boolean
                                Dim L_intIndexCpt As Integer = L_IntRowComposantKit + 1
                                ' Searches the block for another row with the same PN as the
                                ' current row, a SELECTION cell that is True, and no place yet in
                                ' the removal list; the current row itself is excluded.
                                While SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT).Value <> 0 _
                                Or (SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT).Value = 0 And SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Nothing)
                                    If SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_PN).Value = SheetView.Cells(L_intNumCpt, SAVE_FPS_COL_QUOTATION_PN_PN).Value _
                                    And SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_SELECTION).Value = True _
                                    And L_intIndexCpt <> L_intNumCpt _
                                    And Not LO_CollectionLigneSpreadASup.Contains(L_intIndexCpt) Then
                                        ' The first match is enough, so the search ends here.
                                        L_boolFlag = True
                                        Exit While
                                    End If
                                    If L_intIndexCpt = SheetView.RowCount - 1 Then Exit While
                                    L_intIndexCpt += 1
                                End While
                                ' Match found: only the current row and the empty-PN rows directly
                                ' after it are queued and passed to SupprimerKit.
                                If L_boolFlag Then
                                    L_intIndexCpt = L_intNumCpt
                                    If SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value <> CInt(-1) AndAlso Not LO_CollectionLigneSpreadMAJ.Contains(L_intIndexCpt) Then
                                        LO_CollectionLigneSpreadMAJ.Add(L_intIndexCpt)
                                    End If
                                    If Not LO_CollectionLigneSpreadASup.Contains(L_intIndexCpt) Then LO_CollectionLigneSpreadASup.Add(L_intIndexCpt)
                                    L_intIndexCpt += 1
                                    ' The RowCount test covers the case where the current row is
                                    ' the last sheet row, so the next index would be out of range.
                                    While L_intIndexCpt < SheetView.RowCount AndAlso SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Nothing
                                        If Not LO_CollectionLigneSpreadMAJ.Contains(L_intIndexCpt) Then LO_CollectionLigneSpreadMAJ.Add(L_intIndexCpt)
                                        If Not LO_CollectionLigneSpreadASup.Contains(L_intIndexCpt) Then LO_CollectionLigneSpreadASup.Add(L_intIndexCpt)
                                        SupprimerKit(SheetView, L_intIndexCpt)
                                        If L_intIndexCpt = SheetView.RowCount - 1 Then
                                            Exit While
                                        End If
                                        L_intIndexCpt += 1
                                    End While
                                    SupprimerKit(SheetView, L_intNumCpt)
                                Else
                                    ' No match: the whole block is queued, starting from its
                                    ' top-level row, which is the last row passed to SupprimerKit.
                                    L_intIndexCpt = L_IntRowComposantKit
                                    If SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value <> CInt(-1) AndAlso Not LO_CollectionLigneSpreadMAJ.Contains(L_intIndexCpt) Then
                                        LO_CollectionLigneSpreadMAJ.Add(L_intIndexCpt)
                                    End If
                                    If Not LO_CollectionLigneSpreadASup.Contains(L_intIndexCpt) Then LO_CollectionLigneSpreadASup.Add(L_intIndexCpt)
                                    L_intIndexCpt += 1
                                    While SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT).Value <> 0 Or SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Nothing
                                        If SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value <> CInt(-1) AndAlso Not LO_CollectionLigneSpreadMAJ.Contains(L_intIndexCpt) Then
                                            LO_CollectionLigneSpreadMAJ.Add(L_intIndexCpt)
                                        End If
                                        If Not LO_CollectionLigneSpreadASup.Contains(L_intIndexCpt) Then LO_CollectionLigneSpreadASup.Add(L_intIndexCpt)
                                        SupprimerKit(SheetView, L_intIndexCpt)
                                        If L_intIndexCpt = SheetView.RowCount - 1 Then
                                            Exit While
                                        End If
                                        L_intIndexCpt += 1
                                    End While
                                    SupprimerKit(SheetView, L_IntRowComposantKit)
                                End If
                            ElseIf SheetView.Cells(L_intNumCpt, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Nothing Then
                                'Ajouter COMPOSANT Last COMPOSANT PN
                                Dim L_intIndexLignePN As Integer = L_intNumCpt
                                ' Child row with an empty PN: this walk skips only empty PNs, so
                                ' the row found may itself be a child row with a PN.
                                While SheetView.Cells(L_intIndexLignePN, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Nothing
                                    L_intIndexLignePN -= 1
                                End While
                                Dim LO_CollectionRow As New ArrayList
                                Dim LO_CollectionRowSelected As New ArrayList
                                'Lister les lignes PRINCIPALE + COMPOSANTS impactés
                                Dim L_intIndexCpt As Integer = L_intIndexLignePN + 1
                                ' Same partition as in the top-level case: empty-PN rows after the
                                ' PN row, sorted by whether they are in the grid selection.
                                While SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Nothing
                                    If SheetView.IsSelected(L_intIndexCpt, -1) Then
                                        LO_CollectionRowSelected.Add(L_intIndexCpt)
                                    Else
                                        LO_CollectionRow.Add(L_intIndexCpt)
                                    End If
                                    If L_intIndexCpt = SheetView.RowCount - 1 Then Exit While
                                    L_intIndexCpt += 1
                                End While

                                ' One or more surviving split rows are handled as in the top-level
                                ' split case: span rebuild or TransformSplitToMain.
                                If LO_CollectionRow.Count > 1 Then
                                    'Retirer Le SPAN CELL
                                    For L_intCptLigneSup As Integer = 0 To LO_CollectionRowSelected.Count - 1
                                        If Not LO_CollectionLigneSpreadMAJ.Contains(LO_CollectionRowSelected.Item(L_intCptLigneSup)) Then LO_CollectionLigneSpreadMAJ.Add(LO_CollectionRowSelected.Item(L_intCptLigneSup))
                                        If Not LO_CollectionLigneSpreadASup.Contains(LO_CollectionRowSelected.Item(L_intCptLigneSup)) Then LO_CollectionLigneSpreadASup.Add(LO_CollectionRowSelected.Item(L_intCptLigneSup))
                                    Next
                                    ' Same span rebuild as for top-level split lines, starting
                                    ' after the SELECTION column.
                                    SheetView.RemoveSpanCell(L_intIndexLignePN + 1, SAVE_FPS_COL_QUOTATION_PN_SELECTION + 1)
                                    SheetView.AddSpanCell(LO_CollectionRow.Item(0), SAVE_FPS_COL_QUOTATION_PN_SELECTION + 1, LO_CollectionRow.Item(LO_CollectionRow.Count - 1) - LO_CollectionRow.Item(0) + 1, K_COLSPAN)
                                ElseIf LO_CollectionRow.Count = 1 Then
                                    TransformSplitToMain(LO_CollectionRow.Item(0), L_intIndexLignePN, SheetView, LO_CollectionLigneSpreadASup, LO_CollectionLigneSpreadMAJ)
                                Else
                                    'Trouver La premiere ligne PN ...
                                    Dim L_intIndexLignePrincipale As Integer = L_intIndexLignePN - 1
                                    While SheetView.Cells(L_intIndexLignePrincipale, SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT).Value <> 0 Or SheetView.Cells(L_intIndexLignePrincipale, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Nothing
                                        L_intIndexLignePrincipale -= 1
                                    End While
                                    Dim L_boolFlag As Boolean
                                    L_intIndexCpt = L_intIndexLignePrincipale + 1
                                    ' Searches the block for another row with the same PN as the
                                    ' PN row, a SELECTION cell that is True, and no place yet in
                                    ' the removal list; the PN row itself is excluded.
                                    While SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT).Value <> 0 _
                                    Or (SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT).Value = 0 And SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Nothing)
                                        'Si la ligne suivante corespond au meme Part number et n'est pas sélectionné
                                        If SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_PN).Value = SheetView.Cells(L_intIndexLignePN, SAVE_FPS_COL_QUOTATION_PN_PN).Value _
                                                And SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_SELECTION).Value = True _
                                                And L_intIndexCpt <> L_intIndexLignePN _
                                                And Not LO_CollectionLigneSpreadASup.Contains(L_intIndexCpt) Then
                                            L_boolFlag = True
                                            Exit While
                                        End If
                                        If L_intIndexCpt = SheetView.RowCount - 1 Then
                                            Exit While
                                        End If
                                        L_intIndexCpt += 1
                                    End While
                                    ' Match found: the PN row and the empty-PN rows directly after
                                    ' it are queued. In this branch only the PN row goes through
                                    ' SupprimerKit.
                                    If L_boolFlag Then
                                        L_intIndexCpt = L_intIndexLignePN
                                        If SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value <> CInt(-1) AndAlso Not LO_CollectionLigneSpreadMAJ.Contains(L_intIndexCpt) Then
                                            LO_CollectionLigneSpreadMAJ.Add(L_intIndexCpt)
                                        End If
                                        If Not LO_CollectionLigneSpreadASup.Contains(L_intIndexCpt) Then LO_CollectionLigneSpreadASup.Add(L_intIndexCpt)
                                        ' Guard for a PN row that is the last sheet row.
                                        If L_intIndexCpt <> SheetView.RowCount - 1 Then
                                            L_intIndexCpt += 1
                                            While SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Nothing
                                                If Not LO_CollectionLigneSpreadMAJ.Contains(L_intIndexCpt) Then LO_CollectionLigneSpreadMAJ.Add(L_intIndexCpt)
                                                If Not LO_CollectionLigneSpreadASup.Contains(L_intIndexCpt) Then LO_CollectionLigneSpreadASup.Add(L_intIndexCpt)
                                                If L_intIndexCpt = SheetView.RowCount - 1 Then
                                                    Exit While
                                                End If
                                                L_intIndexCpt += 1
                                            End While
                                        End If
                                        SupprimerKit(SheetView, L_intIndexLignePN)
                                    Else
                                        ' No match: the whole block, starting from its top-level
                                        ' row, is queued and passed to SupprimerKit.
                                        L_intIndexCpt = L_intIndexLignePrincipale
                                        If SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value <> CInt(-1) Then
                                            If Not LO_CollectionLigneSpreadMAJ.Contains(L_intIndexCpt) Then
                                                LO_CollectionLigneSpreadMAJ.Add(L_intIndexCpt)
                                            End If
                                        End If
                                        If Not LO_CollectionLigneSpreadASup.Contains(L_intIndexCpt) Then LO_CollectionLigneSpreadASup.Add(L_intIndexCpt)
                                        L_intIndexCpt += 1
                                        While SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT).Value <> 0 Or SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Nothing
                                            If SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value <> CInt(-1) Then
                                                If Not LO_CollectionLigneSpreadMAJ.Contains(L_intIndexCpt) Then
                                                    LO_CollectionLigneSpreadMAJ.Add(L_intIndexCpt)
                                                End If
                                            End If
                                            If Not LO_CollectionLigneSpreadASup.Contains(L_intIndexCpt) Then LO_CollectionLigneSpreadASup.Add(L_intIndexCpt)
                                            SupprimerKit(SheetView, L_intIndexCpt)
                                            If L_intIndexCpt = SheetView.RowCount - 1 Then
                                                Exit While
                                            End If
                                            L_intIndexCpt += 1
                                        End While
                                        SupprimerKit(SheetView, L_intIndexLignePrincipale)
                                    End If
                                End If
                            Else
                                ' Child row with its own PN and an INDEX other than -1. The code
                                ' finds its top-level row and runs the same match search used for
                                ' kit components.
                                Dim L_IntIndexLigneUnknow As Integer = L_intNumCpt
                                While SheetView.Cells(L_IntIndexLigneUnknow, SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT).Value <> 0 Or SheetView.Cells(L_IntIndexLigneUnknow, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Nothing
                                    L_IntIndexLigneUnknow -= 1
                                End While
                                Dim L_boolFlag As Boolean
                                Dim L_intIndexCpt As Integer = L_IntIndexLigneUnknow + 1
                                While SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT).Value <> 0 _
                                Or (SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT).Value = 0 And SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Nothing)
                                    If SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_PN).Value = SheetView.Cells(L_intNumCpt, SAVE_FPS_COL_QUOTATION_PN_PN).Value _
                                    And SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_SELECTION).Value = True _
                                    And L_intIndexCpt <> L_intNumCpt _
                                    And Not LO_CollectionLigneSpreadASup.Contains(L_intIndexCpt) Then
                                        L_boolFlag = True
                                        Exit While
                                    End If
                                    If L_intIndexCpt = SheetView.RowCount - 1 Then
                                        Exit While
                                    End If
                                    L_intIndexCpt += 1
                                End While
                                ' Match found: the current row and the empty-PN rows directly
                                ' after it are queued and passed to SupprimerKit.
                                If L_boolFlag Then
                                    L_intIndexCpt = L_intNumCpt
                                    If SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value <> CInt(-1) AndAlso Not LO_CollectionLigneSpreadMAJ.Contains(L_intIndexCpt) Then
                                        LO_CollectionLigneSpreadMAJ.Add(L_intIndexCpt)
                                    End If
                                    If Not LO_CollectionLigneSpreadASup.Contains(L_intIndexCpt) Then LO_CollectionLigneSpreadASup.Add(L_intIndexCpt)
                                    ' Guard for a current row that is the last sheet row.
                                    If L_intIndexCpt <> SheetView.RowCount - 1 Then
                                        L_intIndexCpt += 1
                                        While SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Nothing
                                            If Not LO_CollectionLigneSpreadMAJ.Contains(L_intIndexCpt) Then LO_CollectionLigneSpreadMAJ.Add(L_intIndexCpt)
                                            If Not LO_CollectionLigneSpreadASup.Contains(L_intIndexCpt) Then LO_CollectionLigneSpreadASup.Add(L_intIndexCpt)
                                            SupprimerKit(SheetView, L_intIndexCpt)
                                            If L_intIndexCpt = SheetView.RowCount - 1 Then
                                                Exit While
                                            End If
                                            L_intIndexCpt += 1
                                        End While
                                    End If
                                    SupprimerKit(SheetView, L_intNumCpt)
                                Else
                                    ' No match: the whole block, starting from its top-level row,
                                    ' is queued.
                                    L_intIndexCpt = L_IntIndexLigneUnknow
                                    If SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value <> CInt(-1) AndAlso Not LO_CollectionLigneSpreadMAJ.Contains(L_intIndexCpt) Then
                                        LO_CollectionLigneSpreadMAJ.Add(L_intIndexCpt)
                                    End If
                                    If Not LO_CollectionLigneSpreadASup.Contains(L_intIndexCpt) Then LO_CollectionLigneSpreadASup.Add(L_intIndexCpt)
                                    L_intIndexCpt += 1
                                    While SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT).Value <> 0 Or SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Nothing
                                        If SheetView.Cells(L_intIndexCpt, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value <> CInt(-1) Then
                                            If Not LO_CollectionLigneSpreadMAJ.Contains(L_intIndexCpt) Then
                                                LO_CollectionLigneSpreadMAJ.Add(L_intIndexCpt)
                                            End If
                                        End If
                                        If Not LO_CollectionLigneSpreadASup.Contains(L_intIndexCpt) Then LO_CollectionLigneSpreadASup.Add(L_intIndexCpt)
                                        SupprimerKit(SheetView, L_intIndexCpt)
                                        If L_intIndexCpt = SheetView.RowCount - 1 Then
                                            Exit While
                                        End If
                                        L_intIndexCpt += 1
                                    End While
                                    SupprimerKit(SheetView, L_IntIndexLigneUnknow)
                                End If
                            End If
                        End If
                    End If
                Next
            Next
            Dim L_intRefPN As Integer
            Dim L_boolPNMasterSplit As Boolean
            Dim L_boolFinded As Boolean
            ' Sorted ascending, so quotation lines are deleted starting from the lowest grid row.
            LO_CollectionLigneSpreadMAJ.Sort()
            'Mise à jour des lignes impactées
            For L_intIndex = 0 To LO_CollectionLigneSpreadMAJ.Count - 1
                ' IDPN and principal status are read before SupprimerLigneQuot, so the check below
                ' uses the values of the row being deleted.
                L_intRefPN = Quotation.Lignes(SheetView.Cells(LO_CollectionLigneSpreadMAJ.Item(L_intIndex), SAVE_FPS_COL_QUOTATION_PN_INDEX).Value).IDPN
                L_boolPNMasterSplit = IsLignePrincipale(LO_CollectionLigneSpreadMAJ.Item(L_intIndex), SheetView)
                SupprimerLigneQuot(SheetView, LO_CollectionLigneSpreadMAJ.Item(L_intIndex))
                ' If Quotation.Lignes is Nothing, the search is skipped, nothing is found, and the
                ' event below is raised.
                If Not Quotation.Lignes Is Nothing Then
                    For L_intCptDevis As Integer = 0 To Quotation.Lignes.GetUpperBound(0)
                        ' The one-argument IsLignePrincipale takes a line position. The
                        ' two-argument form used above takes a grid row.
                        If Quotation.Lignes(L_intCptDevis).IDPN = L_intRefPN AndAlso IsLignePrincipale(L_intCptDevis) = L_boolPNMasterSplit Then
                            L_boolFinded = True
                            Exit For
                        End If
                    Next
                End If
                ' FermerFRMInfos is raised with the IDPN only when no remaining line has that IDPN
                ' and the same principal status.
                If Not L_boolFinded Then
                    RaiseEvent FermerFRMInfos(L_intRefPN)
                End If
                ' Reset for the next queued row.
                L_boolFinded = False
            Next
            LO_CollectionLigneSpreadASup.Sort()
            ' Removes rows from the highest index down, because removing a lower row first would
            ' shift the rows still queued. Example: queued {3, 5}. Removing 5 then 3 hits both;
            ' removing 3 first would move old row 5 to 4.
            For L_intIndex = LO_CollectionLigneSpreadASup.Count - 1 To 0 Step -1
                SheetView.Rows.Remove(LO_CollectionLigneSpreadASup.Item(L_intIndex), 1)
                ' Each removed row is reported with -1.
                RaiseEvent IndexLigneSpreadChanged(LO_CollectionLigneSpreadASup.Item(L_intIndex), -1)
            Next
            ' AfficheNumerosItem runs only when at least one row was removed.
            If LO_CollectionLigneSpreadASup.Count > 0 Then AfficheNumerosItem(SheetView)
            ' The selection is cleared, so the context menu is updated for an empty selection and
            ' its view and remove items are disabled wherever they are shown.
            SheetView.ClearSelection()
            UpdateContextMenuFromSelection(0, 0)
            If CTXMNU_QUOTATION_VIEW.Visible Then CTXMNU_QUOTATION_VIEW.Enabled = False
            If CTXMNU_QUOTATION_REMOVE.Visible Then CTXMNU_QUOTATION_REMOVE.Enabled = False
            If CTXMNU_QUOTATION_UNKNOWNPN_REMOVE.Visible Then CTXMNU_QUOTATION_UNKNOWNPN_REMOVE.Enabled = False
            ' Flags the quotation as changed before calling SetChangement.
            ChangementQuotation = True
            SetChangement()
        End If
        ' Also reached when the user answers No, so the flag never stays set.
        ChargementEnCours = False
    End Sub

End Class
