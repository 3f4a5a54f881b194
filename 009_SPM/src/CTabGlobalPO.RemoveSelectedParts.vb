' Removes the selected rows from a purchase-order sheet and keeps the sheet's rows in step with
' the in-memory line collection GeneralPO.Lignes. RemovePNPO first counts the selected rows and,
' unless told not to, builds a confirmation message from the active row. If the removal goes
' ahead, it classifies every selected row with the LignePrincipale, LigneGroupe, LigneSplit and
' LigneInterchange helpers and sorts the row numbers into four work lists. It then applies those
' lists in a fixed order: rows handed to SupprimerLignesPO, rows re-initialised, GeneralPO lines
' deleted, and sheet rows removed. Split and group rows share a parent row, so removing some of
' them can move data, spans or the line index onto the parent rather than deleting it.
Imports SPM.Windows.Forms.Tools
Imports SPM.DRADEREXLogin
Imports SPM.DRADEREXMessageBox
Imports SPM.GridViewTools
Imports SPM.GestionDesErreurs
Imports SPM.Tools
Imports SPM.Reporting
Imports SPM.DAL
Imports SPMLibrary.SPMSearchItemAffichage
Imports System.collections.Generic
Imports System.Linq
Imports FarPoint.Win.Spread

Partial Public Class CTabGlobalPO
    Inherits System.Windows.Forms.UserControl

#Region "Methods"


    ''' <summary>
    ''' Asks for confirmation when Question is True, then removes every selected row of SheetView
    ''' together with the rows tied to it. When Question is False the dialog is skipped and the
    ''' removal runs at once.
    ''' </summary>
    Private Sub RemovePNPO(ByVal SheetView As SheetView, Optional ByVal Question As Boolean = True)
        Dim bigselection As String
        Dim butt As System.Windows.Forms.DialogResult
        Dim l As Integer
        Dim lp As Integer
        Dim PNi, PNCvalue As String
        Dim UOMValue As String
        Dim PNValue As String
        Dim VendorValue As String
        Dim y As Integer
        ' Holds the line index copied from the first split row onto its group row when the group
        ' collapses back to a single line.
        Dim index As Integer = -1
        Dim nbl As Integer = 0
        Dim c As Integer
        Dim j As Integer
        Dim k As Integer
        Dim y2 As Integer
        ' Distinct vendor IDs already named in the confirmation text, so a vendor used by several
        ' split rows appears only once in the comma-separated Vendor list.
        Dim IDVendor As New ArrayList
        Dim Vendor As String

        ' Adds up RowCount across all selection ranges. With no selection GetUpperBound(0) is -1,
        ' the loop does not run, nbl stays 0, and the message falls back to the active-row
        ' branches.
        For c = 0 To SheetView.GetSelections().GetUpperBound(0)
            nbl = nbl + SheetView.GetSelection(c).RowCount
        Next
        If Question Then
            ' More than one selected row gets the generic message. A single row gets a message
            ' that names its part, condition, unit of measure and vendor(s).
            If (nbl > 1) Then
                bigselection = ressource.GetString("Question_RemoveSelectedItems")
            Else
                ' Interchange rows and ordinary rows are described the same way, but they are
                ' checked in a different order. For an interchange row the split test comes first.
                ' For other rows the group test comes first.
                If LigneInterchange(SheetView.ActiveRowIndex, SheetView) Then
                    l = SheetView.ActiveRowIndex
                    ' A split row shows its own vendor and UOM, but the part number and condition
                    ' sit on the parent row above it, so both are read before climbing.
                    If LigneSplit(l, SheetView) Then
                        VendorValue = SheetView.Cells(l, SAVE_FPS_COL_PO_PN_VENDOR).Value
                        UOMValue = SheetView.Cells(l, SAVE_FPS_COL_PO_PN_UOM).Value
                        ' Climbs past consecutive split rows until l points at the first non-split
                        ' row above, which is the parent. For example, split rows 6 and 7 under
                        ' row 5 leave l = 5.
                        Do While LigneSplit(l, SheetView)
                            l = l - 1
                        Loop
                        PNi = LTrim(SheetView.Cells(l, SAVE_FPS_COL_PO_PN_PN).Value)
                        PNCvalue = SheetView.Cells(l, SAVE_FPS_COL_PO_PN_COND).Value
                        bigselection = ressource.GetString("Question_RemovePOVendorLine").Replace("%1", vbCrLf).Replace("%2", PNi).Replace("%3", PNCvalue).Replace("%4", UOMValue).Replace("%5", VendorValue)
                    Else
                        ' A group row carries the part, condition and UOM. Its vendors live on the
                        ' split rows directly below it, and those are gathered next.
                        If LigneGroupe(l, SheetView) Then
                            'permet de savoir si plusieurs vendor sont supprimés

                            IDVendor = New ArrayList
                            PNi = LTrim(SheetView.Cells(l, SAVE_FPS_COL_PO_PN_PN).Value)
                            PNCvalue = SheetView.Cells(l, SAVE_FPS_COL_PO_PN_COND).Value
                            UOMValue = SheetView.Cells(l, SAVE_FPS_COL_PO_PN_UOM).Value
                            l = l + 1
                            ' Scans the split rows below the group and appends each new vendor
                            ' name once. For vendor IDs 10, 12, 10 this gives "A, B".
                            While LigneSplit(l, SheetView)
                                If Not IDVendor.Contains(SheetView.Cells(l, SAVE_FPS_COL_PO_PN_IDVENDOR).Value) Then
                                    IDVendor.Add(SheetView.Cells(l, SAVE_FPS_COL_PO_PN_IDVENDOR).Value)
                                    If Vendor Is Nothing Then
                                        Vendor = SheetView.Cells(l, SAVE_FPS_COL_PO_PN_VENDOR).Value
                                    Else
                                        Vendor = Vendor & ", " & SheetView.Cells(l, SAVE_FPS_COL_PO_PN_VENDOR).Value
                                    End If

                                End If
                                ' Stops at the last sheet row so that LigneSplit is never asked
                                ' about a row index past the end.
                                If l <> SheetView.RowCount - 1 Then
                                    l = l + 1
                                Else
                                    Exit While
                                End If

                            End While
                            ' Placeholders %1 to %5 receive a line break, part number, condition,
                            ' UOM and the joined vendor list.
                            bigselection = ressource.GetString("Question_RemovePOVendorLine").Replace("%1", vbCrLf).Replace("%2", PNi).Replace("%3", PNCvalue).Replace("%4", UOMValue).Replace("%5", Vendor)

                        Else
                            ' An interchange row with no condition ID gets no description, so
                            ' Question is cleared and the removal runs without a prompt.
                            If SheetView.Cells(l, SAVE_FPS_COL_PO_PN_IDCOND).Value <> Nothing Then
                                PNi = LTrim(SheetView.Cells(l, SAVE_FPS_COL_PO_PN_PN).Value)
                                PNCvalue = SheetView.Cells(l, SAVE_FPS_COL_PO_PN_COND).Value
                                VendorValue = SheetView.Cells(l, SAVE_FPS_COL_PO_PN_VENDOR).Value
                                UOMValue = SheetView.Cells(l, SAVE_FPS_COL_PO_PN_UOM).Value
                                bigselection = ressource.GetString("Question_RemovePOVendorLine").Replace("%1", vbCrLf).Replace("%2", PNi).Replace("%3", PNCvalue).Replace("%4", UOMValue).Replace("%5", VendorValue)
                            Else
                                Question = False
                            End If

                        End If

                    End If

                Else
                    ' Same description logic as the interchange branch, applied to a
                    ' non-interchange active row.
                    lp = SheetView.ActiveRowIndex
                    ' Builds the group message the same way as the interchange case, collecting
                    ' distinct vendors from the split rows below.
                    If LigneGroupe(lp, SheetView) Then
                        IDVendor = New ArrayList
                        PNi = LTrim(SheetView.Cells(lp, SAVE_FPS_COL_PO_PN_PN).Value)
                        PNCvalue = SheetView.Cells(lp, SAVE_FPS_COL_PO_PN_COND).Value
                        UOMValue = SheetView.Cells(lp, SAVE_FPS_COL_PO_PN_UOM).Value
                        lp = lp + 1
                        While LigneSplit(lp, SheetView)
                            If Not IDVendor.Contains(SheetView.Cells(lp, SAVE_FPS_COL_PO_PN_IDVENDOR).Value) Then
                                IDVendor.Add(SheetView.Cells(lp, SAVE_FPS_COL_PO_PN_IDVENDOR).Value)
                                If Vendor Is Nothing Then
                                    Vendor = SheetView.Cells(lp, SAVE_FPS_COL_PO_PN_VENDOR).Value
                                Else
                                    Vendor = Vendor & ", " & SheetView.Cells(lp, SAVE_FPS_COL_PO_PN_VENDOR).Value
                                End If

                            End If
                            If lp <> SheetView.RowCount - 1 Then
                                lp = lp + 1
                            Else
                                Exit While
                            End If

                        End While
                        bigselection = ressource.GetString("Question_RemovePOVendorLine").Replace("%1", vbCrLf).Replace("%2", PNi).Replace("%3", PNCvalue).Replace("%4", UOMValue).Replace("%5", Vendor)

                    Else
                        ' A split row, or a row that has a condition, names its vendor line. Its
                        ' part number comes from the parent row found by climbing past the splits.
                        ' Unlike the interchange branch, the part number here is not left-trimmed.
                        If LigneSplit(lp, SheetView) OrElse SheetView.Cells(lp, SAVE_FPS_COL_PO_PN_IDCOND).Value <> Nothing Then
                            VendorValue = SheetView.Cells(lp, SAVE_FPS_COL_PO_PN_VENDOR).Value
                            UOMValue = SheetView.Cells(lp, SAVE_FPS_COL_PO_PN_UOM).Value
                            Do While LigneSplit(lp, SheetView)
                                lp = lp - 1
                            Loop
                            PNi = SheetView.Cells(lp, SAVE_FPS_COL_PO_PN_PN).Value
                            PNCvalue = SheetView.Cells(lp, SAVE_FPS_COL_PO_PN_COND).Value
                            bigselection = ressource.GetString("Question_RemovePOVendorLine").Replace("%1", vbCrLf).Replace("%2", PNi).Replace("%3", PNCvalue).Replace("%4", UOMValue).Replace("%5", VendorValue)
                        Else
                            ' A plain row with no condition is described by its part number alone.
                            ' Every "%" in the message is replaced, compared case-insensitively.
                            PNValue = SheetView.Cells(SheetView.ActiveRowIndex, SAVE_FPS_COL_PO_PN_PN).Value
                            bigselection = Replace(ressource.GetString("Question_RemovePNReq"), "%", PNValue, 1, -1, CompareMethod.Text)
                        End If

                    End If

                End If

            End If
        End If

        ' The default button is the second one (No), so pressing Enter does not delete.
        If Question Then
            butt = MessageBox.Show(bigselection, ressource.GetString("Title_PO"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        End If
        ' Either no confirmation was needed or the user answered Yes. Everything below gathers row
        ' numbers first and changes the sheet only afterwards.
        If Not Question OrElse butt = System.Windows.Forms.DialogResult.Yes Then
            ' Sheet rows to remove physically. They are removed bottom-up at the end, and this
            ' list also stops a row from being processed twice.
            Dim RowList As New ArrayList
            ' Rows passed, through InsererLigneASupprimer, to SupprimerLignesPO. These are rows
            ' that carry a vendor and therefore a PO line.
            Dim SupprimerLigneList As New ArrayList
            ' Rows whose GeneralPO line is deleted through SupprimerLigneGeneralPO. The list is
            ' sorted before use.
            Dim ModificationProcessus2 As New ArrayList
            ' Rows that stay on the sheet but are re-initialised with InitLigneGeneralPO after
            ' their vendor line is removed or their index changes.
            Dim ModificationPN As New ArrayList
            Dim h As Integer = 0


            ' Walks every selection range and every row inside it. Row numbers already in RowList
            ' were handled as part of an earlier row's block and are skipped.
            For h = 0 To SheetView.GetSelections().Length() - 1

                Dim latest As Integer = SheetView.GetSelection(h).Row
                ' Last row of this range. For example, Row 4 with RowCount 3 covers rows 4 to 6.
                Dim nbRowsSelections As Integer = SheetView.GetSelection(h).Row + SheetView.GetSelection(h).RowCount - 1
                For i = latest To nbRowsSelections

                    If Not RowList.Contains(i) Then
                        If SheetView.Cells(i, SAVE_FPS_COL_PO_PN_IDVENDOR).Value <> Nothing Then
                            c = SheetView.Cells(i, SAVE_FPS_COL_PO_PN_IDVENDOR).Value
                        End If

                        ' Principal rows come first. Each branch below decides whether a row
                        ' disappears, collapses into its parent, or stays and is reset.
                        If LignePrincipale(i, SheetView) Then
                            ' Removing a principal group row takes the whole block: the group row
                            ' plus every interchange or split row that follows it until the first
                            ' row of another kind.
                            If LigneGroupe(i, SheetView) Then
                                If Not RowList.Contains(i) Then
                                    RowList.Add(i)
                                End If

                                ' Rows in the block that are themselves groups are only removed
                                ' from the sheet. Their own lines are not deleted here.
                                j = i + 1
                                While LigneInterchange(j, SheetView) Or LigneSplit(j, SheetView)
                                    If Not LigneGroupe(j, SheetView) Then
                                        If SheetView.Cells(j, SAVE_FPS_COL_PO_PN_IDVENDOR).Value <> Nothing Then
                                            If Not SupprimerLigneList.Contains(j) Then
                                                InsererLigneASupprimer(SupprimerLigneList, j, SheetView)
                                            End If

                                        End If
                                        If Not ModificationProcessus2.Contains(j) Then
                                            ModificationProcessus2.Add(j)
                                        End If
                                    End If
                                    If Not RowList.Contains(j) Then
                                        RowList.Add(j)
                                    End If
                                    ' Guards the last sheet row so the scan never tests a row past
                                    ' the end.
                                    If j <> SheetView.RowCount - 1 Then
                                        j = j + 1
                                    Else
                                        Exit While
                                    End If

                                End While
                            Else
                                ' A selected split row under a principal row. The parent is
                                ' located first, then the split's siblings are divided into
                                ' selected and unselected rows.
                                If LigneSplit(i, SheetView) Then
                                    ' Climbs over interchange and split rows, so j ends on the
                                    ' principal parent of this split block.
                                    j = i
                                    While LigneInterchange(j, SheetView) Or LigneSplit(j, SheetView)
                                        j = j - 1
                                    End While

                                    ' nbselection collects the unselected split rows that survive,
                                    ' and id collects the selected ones that will be removed.
                                    Dim nbselection As New ArrayList
                                    Dim id As New ArrayList
                                    ' The scan starts just below the parent and ends at the first
                                    ' non-split row, or at the last sheet row.
                                    y = j + 1
                                    While LigneSplit(y, SheetView)

                                        ' Passing column -1 asks whether the whole row y is
                                        ' selected.
                                        If SheetView.IsSelected(y, -1) Then
                                            id.Add(y)
                                        Else
                                            nbselection.Add(y)
                                        End If

                                        If y <> SheetView.RowCount - 1 Then
                                            y = y + 1
                                        Else
                                            Exit While
                                        End If
                                    End While


                                    ' Two or more splits survive. The selected splits are dropped,
                                    ' and the selection-column span is moved from the first split
                                    ' onto the surviving rows.
                                    If nbselection.Count > 1 Then
                                        For y2 = 0 To id.Count - 1
                                            If Not ModificationProcessus2.Contains(id(y2)) Then
                                                ModificationProcessus2.Add(id(y2))
                                            End If
                                            If Not RowList.Contains(id(y2)) Then
                                                RowList.Add(id(y2))
                                            End If
                                            If Not SupprimerLigneList.Contains(id(y2)) Then
                                                InsererLigneASupprimer(SupprimerLigneList, CInt(id(y2)), SheetView)
                                            End If
                                        Next
                                        SheetView.RemoveSpanCell(j + 1, SAVE_FPS_COL_PO_PN_SELECTION)
                                        ' The span covers first to last surviving row, 5 columns
                                        ' wide. For survivors 11, 13 and 14 the span starts at 11
                                        ' and is 14 - 11 + 1 = 4 rows tall.
                                        SheetView.AddSpanCell(CInt(nbselection(0)), SAVE_FPS_COL_PO_PN_SELECTION, CInt(nbselection(nbselection.Count - 1) - nbselection(0) + 1), 5)

                                    ElseIf nbselection.Count = 1 Then
                                        ' Only one split survives, so it is merged into the
                                        ' parent. The columns before the selection column and all
                                        ' non-frozen columns are copied onto row j as data only.
                                        SheetView.CopyRange(CInt(nbselection(0)), 0, j, 0, 1, SAVE_FPS_COL_PO_PN_SELECTION, True)
                                        SheetView.CopyRange(CInt(nbselection(0)), SheetView.FrozenColumnCount, j, SheetView.FrozenColumnCount, 1, SheetView.ColumnCount - SheetView.FrozenColumnCount, True)
                                        ' The surviving split's index is set to -1 before that row
                                        ' is queued for removal from the sheet, since its data now
                                        ' sits on the parent.
                                        SheetView.Cells(CInt(nbselection(0)), SAVE_FPS_COL_PO_PN_INDEX).Value = -1
                                        For y2 = 0 To id.Count - 1
                                            If Not ModificationProcessus2.Contains(id(y2)) Then
                                                ModificationProcessus2.Add(id(y2))
                                            End If
                                            If Not RowList.Contains(id(y2)) Then
                                                RowList.Add(id(y2))
                                            End If
                                            If Not SupprimerLigneList.Contains(id(y2)) Then
                                                InsererLigneASupprimer(SupprimerLigneList, CInt(id(y2)), SheetView)
                                            End If
                                        Next
                                        ' The surviving split row is also removed from the sheet,
                                        ' leaving the parent as a plain row again.
                                        If Not RowList.Contains(nbselection(0)) Then
                                            RowList.Add(nbselection(0))
                                        End If
                                        ' The parent holds a single line again, so its quantity
                                        ' becomes editable and its row-header button image is
                                        ' cleared.
                                        SheetView.Cells(j, SAVE_FPS_COL_PO_PN_QTY).Locked = False
                                        DirectCast(SheetView.RowHeader.Cells(j, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture = Nothing

                                    Else
                                        ' Every split was selected, so the parent takes over the
                                        ' line index of the first split and is re-initialised.
                                        Dim index_save As Integer = SheetView.Cells(CInt(id(0)), SAVE_FPS_COL_PO_PN_INDEX).Value

                                        SheetView.Cells(j, SAVE_FPS_COL_PO_PN_INDEX).Value = index_save
                                        ModificationPN.Add(j)
                                        ' The first split is removed from the sheet and from the
                                        ' PO but stays out of ModificationProcessus2. Its
                                        ' GeneralPO line is kept because the parent now points to
                                        ' it.
                                        If Not RowList.Contains(id(0)) Then
                                            RowList.Add(id(0))
                                        End If
                                        If Not SupprimerLigneList.Contains(id(0)) Then
                                            InsererLigneASupprimer(SupprimerLigneList, CInt(id(0)), SheetView)
                                        End If
                                        ' The other selected splits lose their sheet rows, their
                                        ' GeneralPO lines and their PO lines.
                                        For y2 = 1 To id.Count - 1
                                            If Not ModificationProcessus2.Contains(id(y2)) Then
                                                ModificationProcessus2.Add(id(y2))
                                            End If
                                            If Not RowList.Contains(id(y2)) Then
                                                RowList.Add(id(y2))
                                            End If
                                            If Not SupprimerLigneList.Contains(id(y2)) Then
                                                InsererLigneASupprimer(SupprimerLigneList, CInt(id(y2)), SheetView)
                                            End If
                                        Next
                                        DirectCast(SheetView.RowHeader.Cells(j, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture = Nothing

                                    End If

                                Else
                                    ' A principal row with a vendor stays on the sheet. Its PO
                                    ' line is removed and the row is reset.
                                    If SheetView.Cells(i, SAVE_FPS_COL_PO_PN_IDVENDOR).Value <> Nothing Then
                                        If Not SupprimerLigneList.Contains(i) Then
                                            InsererLigneASupprimer(SupprimerLigneList, i, SheetView)
                                        End If
                                        If Not ModificationPN.Contains(i) Then
                                            ModificationPN.Add(i)
                                        End If
                                    Else

                                        ' A principal row without a vendor is removed together
                                        ' with the interchange or split rows that follow it.
                                        If Not RowList.Contains(i) Then
                                            RowList.Add(i)
                                        End If
                                        If Not ModificationProcessus2.Contains(i) Then
                                            ModificationProcessus2.Add(i)
                                        End If

                                        ' On the last sheet row there is nothing below to scan, so
                                        ' only the row itself is queued.
                                        If i <> SheetView.RowCount - 1 Then
                                            k = i + 1
                                            While LigneInterchange(k, SheetView) Or LigneSplit(k, SheetView)
                                                If Not RowList.Contains(k) Then
                                                    RowList.Add(k)
                                                End If
                                                If Not LigneGroupe(k, SheetView) Then
                                                    If SheetView.Cells(k, SAVE_FPS_COL_PO_PN_IDVENDOR).Value <> Nothing Then
                                                        If Not SupprimerLigneList.Contains(k) Then
                                                            InsererLigneASupprimer(SupprimerLigneList, k, SheetView)
                                                        End If
                                                    End If
                                                    If Not ModificationProcessus2.Contains(k) Then
                                                        ModificationProcessus2.Add(k)
                                                    End If
                                                End If

                                                If k <> SheetView.RowCount - 1 Then
                                                    k = k + 1
                                                Else
                                                    Exit While
                                                End If

                                            End While

                                        Else
                                            If Not RowList.Contains(i) Then
                                                RowList.Add(i)
                                            End If
                                            If Not ModificationProcessus2.Contains(i) Then
                                                ModificationProcessus2.Add(i)
                                            End If

                                        End If
                                    End If
                                End If
                            End If
                        Else
                            ' A non-principal group row: its split rows are deleted and the group
                            ' row collapses back into a single line.
                            If LigneGroupe(i, SheetView) Then
                                j = i + 1
                                While LigneSplit(j, SheetView)
                                    ' The first split's GeneralPO line is kept (its index is
                                    ' copied to the group row below). Only the later splits lose
                                    ' their lines.
                                    If j <> i + 1 Then
                                        If Not ModificationProcessus2.Contains(j) Then
                                            ModificationProcessus2.Add(j)
                                        End If
                                    End If
                                    If Not SupprimerLigneList.Contains(j) Then
                                        InsererLigneASupprimer(SupprimerLigneList, j, SheetView)
                                    End If
                                    If Not RowList.Contains(j) Then
                                        RowList.Add(j)
                                    End If

                                    If j <> SheetView.RowCount - 1 Then
                                        j = j + 1
                                    Else
                                        Exit While
                                    End If

                                End While
                                ' The group row takes the first split's line index, and then it is
                                ' re-initialised, unlocked and stripped of its header image.
                                index = SheetView.Cells(i + 1, SAVE_FPS_COL_PO_PN_INDEX).Value
                                SheetView.Cells(i, SAVE_FPS_COL_PO_PN_INDEX).Value = index
                                ModificationPN.Add(i)
                                SheetView.Cells(i, SAVE_FPS_COL_PO_PN_QTY).Locked = False
                                DirectCast(SheetView.RowHeader.Cells(i, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture = Nothing

                            Else

                                ' A split row under a non-principal parent. It mirrors the
                                ' principal split case, but the climb passes only split rows, so y
                                ' stops at the first non-split row above.
                                If LigneSplit(i, SheetView) Then
                                    y = i
                                    ' For example, with split rows 8 and 9 and i = 9, y ends at 7,
                                    ' the parent.
                                    While LigneSplit(y, SheetView)
                                        y = y - 1
                                    End While

                                    Dim nbselection As New ArrayList
                                    Dim id As New ArrayList
                                    y2 = y + 1
                                    While LigneSplit(y2, SheetView)
                                        If SheetView.IsSelected(y2, -1) Then
                                            id.Add(y2)
                                        Else
                                            nbselection.Add(y2)
                                        End If
                                        If y2 <> SheetView.RowCount - 1 Then
                                            y2 = y2 + 1
                                        Else
                                            Exit While
                                        End If
                                    End While

                                    ' The same three outcomes as the principal split case: several
                                    ' survivors, one survivor, or none. Here rows are added to
                                    ' ModificationProcessus2 through InsererLigneASupprimer
                                    ' instead of Add.
                                    If nbselection.Count > 1 Then
                                        For y2 = 0 To id.Count - 1
                                            If Not ModificationProcessus2.Contains(CInt(id(y2))) Then
                                                InsererLigneASupprimer(ModificationProcessus2, CInt(id(y2)), SheetView)
                                            End If
                                            If Not RowList.Contains(CInt(id(y2))) Then
                                                RowList.Add(CInt(id(y2)))
                                            End If
                                            If Not SupprimerLigneList.Contains(CInt(id(y2))) Then
                                                InsererLigneASupprimer(SupprimerLigneList, CInt(id(y2)), SheetView)
                                            End If
                                        Next
                                        ' Moves the selection-column span from the first split row
                                        ' onto the surviving split rows.
                                        SheetView.RemoveSpanCell(y + 1, SAVE_FPS_COL_PO_PN_SELECTION)
                                        SheetView.AddSpanCell(CInt(nbselection(0)), SAVE_FPS_COL_PO_PN_SELECTION, CInt(nbselection(nbselection.Count - 1) - nbselection(0) + 1), 5)
                                    ElseIf nbselection.Count = 1 Then

                                        ' Copies the single surviving split onto parent y, with
                                        ' the same column ranges as the principal case.
                                        SheetView.CopyRange(CInt(nbselection(0)), 0, y, 0, 1, SAVE_FPS_COL_PO_PN_SELECTION, True)
                                        SheetView.CopyRange(CInt(nbselection(0)), SheetView.FrozenColumnCount, y, SheetView.FrozenColumnCount, 1, SheetView.ColumnCount - SheetView.FrozenColumnCount, True)
                                        SheetView.Cells(CInt(nbselection(0)), SAVE_FPS_COL_PO_PN_INDEX).Value = -1
                                        For y2 = 0 To id.Count - 1
                                            If Not ModificationProcessus2.Contains(CInt(id(y2))) Then
                                                InsererLigneASupprimer(ModificationProcessus2, CInt(id(y2)), SheetView)
                                            End If
                                            If Not RowList.Contains(CInt(id(y2))) Then
                                                RowList.Add(CInt(id(y2)))
                                            End If
                                            If Not SupprimerLigneList.Contains(CInt(id(y2))) Then
                                                InsererLigneASupprimer(SupprimerLigneList, CInt(id(y2)), SheetView)
                                            End If
                                        Next
                                        If Not RowList.Contains(nbselection(0)) Then
                                            RowList.Add(nbselection(0))
                                        End If
                                        SheetView.Cells(y, SAVE_FPS_COL_PO_PN_QTY).Locked = False
                                        DirectCast(SheetView.RowHeader.Cells(y, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture = Nothing

                                    Else
                                        ' Every split is selected. Parent y inherits the first
                                        ' split's line index, and that split's GeneralPO line is
                                        ' kept.
                                        Dim index_save As Integer = SheetView.Cells(CInt(id(0)), SAVE_FPS_COL_PO_PN_INDEX).Value
                                        SheetView.Cells(y, SAVE_FPS_COL_PO_PN_INDEX).Value = index_save
                                        ModificationPN.Add(y)
                                        If Not RowList.Contains(id(0)) Then
                                            RowList.Add(id(0))
                                        End If
                                        If Not SupprimerLigneList.Contains(CInt(id(0))) Then
                                            InsererLigneASupprimer(SupprimerLigneList, CInt(id(0)), SheetView)
                                        End If

                                        For y2 = 1 To id.Count - 1
                                            If Not ModificationProcessus2.Contains(CInt(id(y2))) Then
                                                InsererLigneASupprimer(ModificationProcessus2, CInt(id(y2)), SheetView)
                                            End If
                                            If Not RowList.Contains(CInt(id(y2))) Then
                                                RowList.Add(CInt(id(y2)))
                                            End If
                                            If Not SupprimerLigneList.Contains(CInt(id(y2))) Then
                                                InsererLigneASupprimer(SupprimerLigneList, CInt(id(y2)), SheetView)
                                            End If
                                        Next
                                        DirectCast(SheetView.RowHeader.Cells(y, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture = Nothing

                                    End If

                                Else
                                    ' A plain non-principal row with a vendor. If an interchange
                                    ' row with the same part ID sits directly above or below it,
                                    ' the row is fully removed. Otherwise it stays and is reset.
                                    If SheetView.Cells(i, SAVE_FPS_COL_PO_PN_IDVENDOR).Value <> Nothing Then
                                        ' The neighbour test compares the IDPN cells of row i-1
                                        ' and row i.
                                        If LigneInterchange(i - 1, SheetView) AndAlso SheetView.Cells(i - 1, SAVE_FPS_COL_PO_PN_IDPN).Value = SheetView.Cells(i, SAVE_FPS_COL_PO_PN_IDPN).Value Then
                                            If Not RowList.Contains(i) Then
                                                RowList.Add(i)
                                            End If
                                            If Not ModificationProcessus2.Contains(i) Then
                                                ModificationProcessus2.Add(i)
                                            End If
                                            If Not SupprimerLigneList.Contains(i) Then
                                                InsererLigneASupprimer(SupprimerLigneList, i, SheetView)
                                            End If
                                        Else
                                            If i <> SheetView.RowCount - 1 Then
                                                ' The row below is tested only when i is not the
                                                ' last sheet row.
                                                If LigneInterchange(i + 1, SheetView) AndAlso SheetView.Cells(i + 1, SAVE_FPS_COL_PO_PN_IDPN).Value = SheetView.Cells(i, SAVE_FPS_COL_PO_PN_IDPN).Value Then
                                                    If Not RowList.Contains(i) Then
                                                        RowList.Add(i)
                                                    End If
                                                    If Not ModificationProcessus2.Contains(i) Then
                                                        ModificationProcessus2.Add(i)
                                                    End If
                                                    If Not SupprimerLigneList.Contains(i) Then
                                                        InsererLigneASupprimer(SupprimerLigneList, i, SheetView)
                                                    End If
                                                Else
                                                    ' With no matching interchange neighbour, the row
                                                    ' keeps its place, loses its PO line and is
                                                    ' re-initialised.
                                                    If Not SupprimerLigneList.Contains(i) Then
                                                        InsererLigneASupprimer(SupprimerLigneList, i, SheetView)
                                                    End If
                                                    If Not ModificationPN.Contains(i) Then
                                                        ModificationPN.Add(i)
                                                    End If
                                                End If

                                            Else
                                                If Not SupprimerLigneList.Contains(i) Then
                                                    InsererLigneASupprimer(SupprimerLigneList, i, SheetView)
                                                End If
                                                If Not ModificationPN.Contains(i) Then
                                                    ModificationPN.Add(i)
                                                End If

                                            End If

                                        End If

                                    Else
                                        ' Without a vendor there is no PO line to delete. The row
                                        ' is removed only when an adjacent interchange row has the
                                        ' same part ID, and otherwise nothing is queued for it.
                                        If LigneInterchange(i - 1, SheetView) AndAlso SheetView.Cells(i - 1, SAVE_FPS_COL_PO_PN_IDPN).Value = SheetView.Cells(i, SAVE_FPS_COL_PO_PN_IDPN).Value Then
                                            If Not RowList.Contains(i) Then
                                                RowList.Add(i)
                                            End If
                                            If Not ModificationProcessus2.Contains(i) Then
                                                ModificationProcessus2.Add(i)
                                            End If
                                        Else
                                            If i <> SheetView.RowCount - 1 Then
                                                If LigneInterchange(i + 1, SheetView) AndAlso SheetView.Cells(i + 1, SAVE_FPS_COL_PO_PN_IDPN).Value = SheetView.Cells(i, SAVE_FPS_COL_PO_PN_IDPN).Value Then
                                                    If Not RowList.Contains(i) Then
                                                        RowList.Add(i)
                                                    End If
                                                    If Not ModificationProcessus2.Contains(i) Then
                                                        ModificationProcessus2.Add(i)
                                                    End If
                                                End If

                                            End If
                                        End If

                                    End If

                                End If


                            End If
                        End If

                    End If

                Next

            Next



            ' PO lines are removed first, while the sheet rows and their cell values are still in
            ' place.
            SupprimerLignesPO(SupprimerLigneList)

            ' Reset rows are re-initialised next, including parents that just received a split's
            ' line index.
            For i = 0 To ModificationPN.Count - 1
                InitLigneGeneralPO(ModificationPN(i), SheetView)
            Next



            ' GeneralPO lines are deleted in ascending row order.
            ModificationProcessus2.Sort()
            Dim PN As Integer
            Dim IsPN As Boolean
            Dim lock As Boolean
            For i = 0 To ModificationProcessus2.Count - 1
                ' The part ID and the principal flag are read before the deletion, because the
                ' line they come from is gone afterwards.
                PN = GeneralPO.Lignes(SheetView.Cells(ModificationProcessus2(i), SAVE_FPS_COL_PO_PN_INDEX).Value).IDPN
                IsPN = LignePrincipale(ModificationProcessus2(i), SheetView)
                SupprimerLigneGeneralPO(SheetView, ModificationProcessus2(i))
                ' Searches the remaining lines for another one with the same part ID and the same
                ' principal flag. If none is found, FermerFRMPOInfos is raised for that part.
                If Not GeneralPO.Lignes Is Nothing Then
                    For t = 0 To GeneralPO.Lignes.GetUpperBound(0)
                        If GeneralPO.Lignes(t).IDPN = PN AndAlso LignePrincipale(GeneralPO.Lignes(t)) = IsPN Then
                            lock = True
                            Exit For
                        End If
                    Next
                End If
                If Not lock Then
                    RaiseEvent FermerFRMPOInfos(PN)
                End If
                ' The flag is reset so that each deleted line is tested on its own.
                lock = False
            Next

            ' Rows are removed from the highest index down so that earlier removals do not shift
            ' rows still waiting. For rows 3 and 5, removing 5 first leaves 3 where it was.
            RowList.Sort()
            Dim ind As Integer
            For i = RowList.Count - 1 To 0 Step -1
                ind = RowList(i)
                ' The refresh mark uses the row's vendor ID, so it must be read before the row is
                ' removed.
                SetRefreshNeeded(SheetView.Cells(ind, SAVE_FPS_COL_PO_PN_IDVENDOR).Value)
                SheetView.Rows.Remove(ind, 1)
                ' Listeners get the removed row index with -1 as the new index.
                RaiseEvent IndexLigneSpreadChanged(ind, -1)
            Next

            ' Item numbers are recomputed only when at least one sheet row was removed.
            If RowList.Count > 0 Then
                AfficheNumeroItem(SheetView)
            End If

            ' Nothing remains selected, so the visible View and Remove context-menu entries are
            ' disabled until a new selection is made.
            SheetView.ClearSelection()
            If CTXMNU_PO_VIEW.Visible Then
                CTXMNU_PO_VIEW.Enabled = False
            End If
            If CTXMNU_PO_REMOVE.Visible Then
                CTXMNU_PO_REMOVE.Enabled = False
            End If

        End If
    End Sub

#End Region

End Class
