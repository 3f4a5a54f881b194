' Removes the selected rows of a FarPoint Spread PO sheet, along with the rows tied to them, after
' an optional Yes/No confirmation. RemovePNPO walks every selected range and classifies each row
' with LignePrincipale, LigneGroupe, LigneSplit and LigneInterchange. Each row is then either
' queued for deletion or left in place while a neighbouring row is rewired to take over its PO
' line. Queued rows go into two lists: one of rows whose PO line goes through SupprimerLignePO,
' and one of all grid rows to drop. Only after every selection is scanned are the PO lines
' deleted, the grid rows removed from the bottom up, and the change state and context menu
' updated.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports DRADEREX.TagTools
Imports DRADEREX.DataGridViewTools
Imports DRADEREX.Adresse
Imports TalvoVia

Partial Public Class CTabPO
    Inherits System.Windows.Forms.UserControl

#Region "Méthodes publiques"

    ''' <summary>
    ''' Removes the rows selected in SheetView. When Question is True, a confirmation built from the
    ''' selection is shown first, and nothing changes if the user answers No. When it is False,
    ''' removal goes ahead directly. All row indices are collected against the unchanged sheet,
    ''' which is why every deletion waits until the scan of all selections is over.
    ''' </summary>
    Public Overloads Sub RemovePNPO(ByVal SheetView As SheetView, Optional ByVal Question As Boolean = True)

        Dim Msg As String
        Dim NoPN As String
        Dim Resp As Boolean
        Dim IDPN As Integer
        ' Every grid row to drop at the end, held as boxed Integers. Each Add is preceded by a
        ' Contains test, so a row appears once and the reverse-order removal never deletes the
        ' same index twice.
        Dim ListeLignes As ArrayList
        ' Subset of queued rows whose PO line is passed to SupprimerLignePO. Rows whose PO link is
        ' set to -1, or whose PO index is handed to another row, stay out of it and are only
        ' removed from the grid.
        Dim ListeLignesPrincipales As ArrayList
        ' Set when a non-principal grouped row has another unqueued row in its block with the same
        ' P/N and a True selection cell. It decides whether only that row's own split rows go, or
        ' the whole block from its first row.
        Dim Centralisation As Boolean
        ' Method-level flag, reset before each use in the approval branch for non-principal split
        ' rows. Once True, both lists are emptied and the first removed split row's PO index is
        ' handed to the row above the split run.
        Dim CmdManValidee As Boolean
        ' Set when a remaining PO line still carries the deleted row's IDPN with the same
        ' LignePrincipale result. It is method-level, so it is reset after each check in the
        ' deletion loop; otherwise one hit would suppress every later event.
        Dim Presence As Boolean
        Dim Counter As Integer
        Dim VehicleCond As String
        Dim Tiers As String
        Dim UOM As String
        ' Total selected rows across all ranges; it chooses between the multi-item question and
        ' the single-row questions. With no selection, GetUpperBound returns -1, the loop is
        ' skipped and the count stays 0. That also takes the single-row path, driven by
        ' ActiveRowIndex.
        Dim NbItems As Integer = 0


        'Support de la multi-sélection
        For Counter = 0 To SheetView.GetSelections.GetUpperBound(0)
            ' Example: ranges covering rows 3 to 5 and row 9 give RowCount 3 + 1 = 4, so the
            ' multi-item message is used.
            NbItems += SheetView.GetSelection(Counter).RowCount
        Next Counter

        ' The message text is built only when a confirmation will be asked; Msg is not read
        ' otherwise.
        If Question Then

            ' Any count above one uses a generic message. A single row gets a message naming its
            ' P/N, and for split rows also its condition, UOM and tiers.
            If NbItems > 1 Then
                Msg = ressource.GetString("Question_RemoveSelectedItems")
            ElseIf LigneInterchange(SheetView.ActiveRowIndex, SheetView) Then
                'Participation à un kit/ensemble
                Dim NoLigne As Integer = SheetView.ActiveRowIndex
                'Est-ce la première ligne
                If LigneSplit(NoLigne, SheetView) Then
                    ' The active row satisfies LigneInterchange. If it also satisfies LigneSplit,
                    ' walk upward while LigneSplit holds to the first row above the run, and take
                    ' the P/N, condition and UOM from that row.
                    Do While LigneSplit(NoLigne, SheetView)
                        NoLigne -= 1
                    Loop
                    ' LTrim drops leading blanks from the P/N before it is put into the message.
                    NoPN = LTrim(SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_PN).Value)
                    VehicleCond = SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_COND).Value
                    UOM = SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_UOM).Value
                    ' When the destination tiers cell has no value, the tiers name is looked up
                    ' through the CSpreadCombo cell type of the store-reception column, passing
                    ' its value converted with CInt to SearchValue. Both of these cells are read
                    ' on the active row, not on the row found above.
                    If SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_TIERSDEST).Value = Nothing Then
                        Dim CellType As CSpreadCombo
                        CellType = CType(SheetView.Cells(SheetView.ActiveRowIndex, SAVE_FPS_COL_PO_PN_STORERECE).CellType, CSpreadCombo)
                        Tiers = CellType.SearchValue(CInt(SheetView.Cells(SheetView.ActiveRowIndex, SAVE_FPS_COL_PO_PN_STORERECE).Value))
                    Else
                        Tiers = CStr(SheetView.Cells(SheetView.ActiveRowIndex, SAVE_FPS_COL_PO_PN_TIERSDEST).Value)
                    End If
                    ' %1 becomes a line break, %2 the P/N, %3 the condition, %4 the UOM and %5 the
                    ' tiers. For a template such as "Remove %2 (%3, %4)%1to %5?" with P/N "A1",
                    ' condition "NE", UOM "EA" and tiers "ST1", the result is "Remove A1 (NE,
                    ' EA)", then a new line, then "to ST1?".
                    Msg = ressource.GetString("Question_RemovePOLine").Replace("%1", vbCrLf) _
                    .Replace("%2", NoPN).Replace("%3", VehicleCond).Replace("%4", UOM) _
                    .Replace("%5", Tiers)
                Else
                    'Trouver la première ligne pour ces kits
                    Do While LigneInterchange(NoLigne, SheetView) Or LigneSplit(NoLigne, SheetView)
                        ' The active row is not LigneSplit, so walk upward while either
                        ' LigneInterchange or LigneSplit holds. NoLigne ends on the block's first
                        ' row, whose P/N names the message.
                        NoLigne -= 1
                    Loop
                    NoPN = SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_PN).Value
                    ' String.Replace substitutes every "%" in the template with the P/N, so the
                    ' template is expected to carry a single bare % marker.
                    Msg = ressource.GetString("Question_RemovePNPO").Replace("%", NoPN)
                End If
            Else
                'Si le P/N est un kit
                If LigneSplit(SheetView.ActiveRowIndex, SheetView) Then
                    ' The row is not an interchange row but is LigneSplit. The same upward walk
                    ' over LigneSplit rows finds the row whose P/N, condition and UOM describe the
                    ' item.
                    Dim NoLigne As Integer = SheetView.ActiveRowIndex
                    Do While LigneSplit(NoLigne, SheetView)
                        NoLigne -= 1
                    Loop
                    NoPN = SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_PN).Value
                    VehicleCond = SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_COND).Value
                    UOM = SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_UOM).Value
                    If SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_TIERSDEST).Value = Nothing Then
                        Dim CellType As CSpreadCombo
                        CellType = CType(SheetView.Cells(SheetView.ActiveRowIndex, SAVE_FPS_COL_PO_PN_STORERECE).CellType, CSpreadCombo)
                        Tiers = CellType.SearchValue(CInt(SheetView.Cells(SheetView.ActiveRowIndex, SAVE_FPS_COL_PO_PN_STORERECE).Value))
                    Else
                        Tiers = CStr(SheetView.Cells(SheetView.ActiveRowIndex, SAVE_FPS_COL_PO_PN_TIERSDEST).Value)
                    End If
                    Msg = ressource.GetString("Question_RemovePOLine").Replace("%1", vbCrLf) _
                    .Replace("%2", NoPN).Replace("%3", VehicleCond).Replace("%4", UOM) _
                    .Replace("%5", Tiers)
                Else
                    'Si le P/N fait partie d'un groupe
                    NoPN = SheetView.Cells(SheetView.ActiveRowIndex, SAVE_FPS_COL_PO_PN_PN).Value
                    ' VB Replace, starting at position 1 with count -1, replaces every "%" using
                    ' text comparison. For a "%" marker this gives the same result as
                    ' String.Replace.
                    Msg = Replace(ressource.GetString("Question_RemovePNPO"), "%", NoPN, 1, -1, CompareMethod.Text)
                End If
            End If

        End If

        ' Button2 is the default, so pressing Enter answers No. Without a question, Resp is forced
        ' to True.
        If Question Then
            Resp = (MessageBox.Show(Msg, ressource.GetString("Title_PO"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes)
        Else
            Resp = True
        End If

        If Resp Then

            ' Both lists are created fresh on each call. Rows are added during the scan and acted
            ' on only after it ends.
            ListeLignes = New ArrayList
            ListeLignesPrincipales = New ArrayList

            FPS_PO.ActiveSheet = FPS_PO_Sheet1

            ' Each selection range is expanded row by row, with i running from Row through Row +
            ' RowCount - 1. For example, Row 4 with RowCount 3 gives rows 4, 5 and 6.
            For Counter = 0 To SheetView.GetSelections.Length - 1
                For i As Integer = SheetView.GetSelection(Counter).Row To SheetView.GetSelection(Counter).Row + SheetView.GetSelection(Counter).RowCount - 1

                    ' A row already queued, possibly by a neighbour's block walk earlier in this
                    ' loop, is not classified again.
                    If Not ListeLignes.Contains(i) Then
                        ' Rows are sorted first by LignePrincipale, then by LigneGroupe, then by
                        ' LigneSplit, with a last case for rows matching neither of the latter
                        ' two. Each case has its own rules for what is queued and what is rewired.
                        If LignePrincipale(i, SheetView) Then

                            ' For a principal grouped row, the row itself goes only into
                            ' ListeLignes. Every following row for which LigneInterchange or
                            ' LigneSplit holds is queued too, and non-grouped ones are also queued
                            ' as PO lines to delete. SupprimerKit runs on each following row
                            ' before it runs on i.
                            If LigneGroupe(i, SheetView) Then

                                If Not ListeLignes.Contains(i) Then
                                    ListeLignes.Add(i)
                                End If
                                Dim j As Integer = i + 1
                                Do While LigneInterchange(j, SheetView) Or LigneSplit(j, SheetView)
                                    If Not LigneGroupe(j, SheetView) Then
                                        If Not ListeLignesPrincipales.Contains(j) Then ListeLignesPrincipales.Add(j)
                                    End If
                                    If Not ListeLignes.Contains(j) Then ListeLignes.Add(j)

                                    'Suppression des kits
                                    SupprimerKit(SheetView, j)
                                    ' The walk stops at the sheet's last row instead of probing
                                    ' past it. The same guard ends every downward walk in this
                                    ' method.
                                    If j <> SheetView.RowCount - 1 Then
                                        j += 1
                                    Else
                                        Exit Do
                                    End If
                                Loop
                                SupprimerKit(SheetView, i)

                            Else
                                ' For a principal split row, NoLigne is found by walking up while
                                ' LigneInterchange or LigneSplit holds. The LigneSplit rows after
                                ' it are then divided into selected rows, which are removed, and
                                ' unselected rows, which stay.
                                If LigneSplit(i, SheetView) Then
                                    Dim NoLigne As Integer = i
                                    Do While LigneInterchange(NoLigne, SheetView) Or LigneSplit(NoLigne, SheetView)
                                        NoLigne -= 1
                                    Loop
                                    Dim ListeLignesAuto As New ArrayList
                                    Dim ListeLignesCmdMan As New ArrayList

                                    Dim j As Integer = NoLigne + 1
                                    Do While LigneSplit(j, SheetView)
                                        ' Rows for which IsSelected(j, -1) is True go to
                                        ' ListeLignesCmdMan; all others go to ListeLignesAuto.
                                        ' Later steps read ListeLignesCmdMan(0), so at least one
                                        ' row must land there.
                                        If SheetView.IsSelected(j, -1) Then
                                            ListeLignesCmdMan.Add(j)
                                        Else
                                            ListeLignesAuto.Add(j)
                                        End If
                                        If j <> SheetView.RowCount - 1 Then
                                            j += 1
                                        Else
                                            Exit Do
                                        End If
                                    Loop

                                    ' With more than one unselected split row left, the selected
                                    ' ones are dropped both as PO lines and as grid rows, and the
                                    ' surviving rows stay split under NoLigne.
                                    If ListeLignesAuto.Count > 1 Then
                                        For z As Integer = 0 To ListeLignesCmdMan.Count - 1
                                            If Not ListeLignesPrincipales.Contains(ListeLignesCmdMan(z)) Then ListeLignesPrincipales.Add(ListeLignesCmdMan(z))
                                            If Not ListeLignes.Contains(ListeLignesCmdMan(z)) Then
                                                ListeLignes.Add(ListeLignesCmdMan(z))
                                                ' ModifierPriorite is called with the block's first
                                                ' row and the removed row. It runs only the first
                                                ' time that row is queued, so a row met twice does
                                                ' not adjust priorities twice.
                                                ModifierPriorite(NoLigne, ListeLignesCmdMan(z), SheetView)
                                            End If
                                        Next z

                                        ' The span in the selection column is rebuilt over the
                                        ' survivors. It is removed from the row below NoLigne and
                                        ' re-created at the first surviving row, five columns wide
                                        ' and tall enough to reach the last survivor. Example:
                                        ' survivors 12, 13 and 15 give 15 - 12 + 1 = 4 rows, so
                                        ' row 14 is covered too.
                                        SheetView.RemoveSpanCell(NoLigne + 1, SAVE_FPS_COL_PO_PN_SELECTION)
                                        SheetView.AddSpanCell(ListeLignesAuto(0), SAVE_FPS_COL_PO_PN_SELECTION, ListeLignesAuto(ListeLignesAuto.Count - 1) - ListeLignesAuto(0) + 1, 5)

                                        'Copie des commentaires
                                        If PO.Lignes(CInt(SheetView.Cells(ListeLignesCmdMan(0), SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires IsNot Nothing Then
                                            ' The comments of the first removed row's PO line are
                                            ' copied through CopyObject onto the first surviving
                                            ' row's PO line. IDCommentaire is then set to 0 on
                                            ' each copied entry, so none keeps the original's
                                            ' identifier.
                                            PO.Lignes(CInt(SheetView.Cells(ListeLignesAuto(0), SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires = CType(CopyObject(PO.Lignes(CInt(SheetView.Cells(ListeLignesCmdMan(0), SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires), CLignePO.SCommentaire())
                                            For k As Integer = 0 To PO.Lignes(CInt(SheetView.Cells(ListeLignesAuto(0), SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires.GetUpperBound(0)
                                                PO.Lignes(CInt(SheetView.Cells(ListeLignesAuto(0), SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires(k).IDCommentaire = 0
                                            Next
                                        End If

                                    ElseIf ListeLignesAuto.Count = 1 Then
                                        'Désactivation des commentaires
                                        EnregistrementParametresImpression()
                                        ' With exactly one split row left, the block collapses
                                        ' into NoLigne. Print parameters are saved and the comment
                                        ' panel is hidden before the survivor's values are copied
                                        ' over.
                                        AfficheCommentaires(False)
                                        AfficheParametresImpression()
                                        ' Two CopyRange calls copy the survivor onto NoLigne, with
                                        ' the last flag set to True. The first covers the first
                                        ' SAVE_FPS_COL_PO_PN_SELECTION columns, the second runs
                                        ' from FrozenColumnCount to the last column.
                                        SheetView.CopyRange(ListeLignesAuto(0), 0, NoLigne, 0, 1, SAVE_FPS_COL_PO_PN_SELECTION, True)
                                        SheetView.CopyRange(ListeLignesAuto(0), SheetView.FrozenColumnCount, NoLigne, SheetView.FrozenColumnCount, 1, SheetView.ColumnCount - SheetView.FrozenColumnCount, True)

                                        'Copie des commentaires
                                        If PO.Lignes(CInt(SheetView.Cells(ListeLignesCmdMan(0), SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires IsNot Nothing Then
                                            ' Here the removed row's comments are copied onto
                                            ' NoLigne's PO line, again with IDCommentaire reset to
                                            ' 0 on each entry.
                                            PO.Lignes(CInt(SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires = CType(CopyObject(PO.Lignes(CInt(SheetView.Cells(ListeLignesCmdMan(0), SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires), CLignePO.SCommentaire())
                                            For k As Integer = 0 To PO.Lignes(CInt(SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires.GetUpperBound(0)
                                                PO.Lignes(CInt(SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires(k).IDCommentaire = 0
                                            Next
                                        End If


                                        ' The survivor's grid row gets index -1 and is queued only
                                        ' in ListeLignes, so it leaves the grid without going
                                        ' through SupprimerLignePO. NoLigne gets priority 1 in
                                        ' both the grid and its PO line, and its state is marked
                                        ' Etat.Change.
                                        SheetView.Cells(ListeLignesAuto(0), SAVE_FPS_COL_PO_PN_INDEX).Value = -1
                                        SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_PRIORITY).Value = 1
                                        PO.Lignes(CInt(SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_INDEX).Value)).Priorite = 1
                                        EtatsLignes(CInt(SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_INDEX).Value)) = Etat.Change

                                        For k As Integer = 0 To ListeLignesCmdMan.Count - 1
                                            If Not ListeLignesPrincipales.Contains(ListeLignesCmdMan(k)) Then ListeLignesPrincipales.Add(ListeLignesCmdMan(k))
                                            If Not ListeLignes.Contains(ListeLignesCmdMan(k)) Then ListeLignes.Add(ListeLignesCmdMan(k))
                                        Next k

                                        If Not ListeLignes.Contains(ListeLignesAuto(0)) Then ListeLignes.Add(ListeLignesAuto(0))
                                        ' NoLigne's quantity, priority, store-reception and
                                        ' stock-UOM cells are unlocked, the last two take the
                                        ' survivor's cell types, and its row-header button loses
                                        ' its picture.
                                        SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_QTY).Locked = False
                                        SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_PRIORITY).Locked = False
                                        SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_STORERECE).CellType = SheetView.Cells(ListeLignesAuto(0), SAVE_FPS_COL_PO_PN_STORERECE).CellType
                                        SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_STORERECE).Locked = False
                                        SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_STOCKUOM).CellType = SheetView.Cells(ListeLignesAuto(0), SAVE_FPS_COL_PO_PN_STOCKUOM).CellType
                                        SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_STOCKUOM).Locked = False
                                        DirectCast(SheetView.RowHeader.Cells(NoLigne, 0).CellType, ButtonCellType).Picture = Nothing
                                        RefreshComment = False
                                    Else
                                        ' All split rows under NoLigne are being removed. In
                                        ' ViewApproval mode the rows after i are checked for
                                        ' IDCOND values first; in other modes the first removed
                                        ' row's PO line is handed to NoLigne directly.
                                        If ModeOuverture = ModeOuverture.ViewApproval Then
                                            'Si la commande manuelle est validée --> Libérer la ligne principale
                                            Dim CmdManValide As Boolean = True
                                            ' Scan forward from i + 1 to the first
                                            ' LigneInterchange row. If the sheet ends without one,
                                            ' the check is skipped and CmdManValide stays True.
                                            j = i + 1
                                            Do While Not LigneInterchange(j, SheetView)
                                                If j <> SheetView.RowCount - 1 Then
                                                    j += 1
                                                Else
                                                    Exit Do
                                                End If
                                            Loop
                                            If j = SheetView.RowCount - 1 AndAlso Not LigneInterchange(j, SheetView) Then
                                            Else
                                                ' From that interchange row onward, any row in the
                                                ' run whose IDCOND value differs from Nothing sets
                                                ' CmdManValide to False and ends the scan.
                                                Do While LigneInterchange(j, SheetView) Or LigneSplit(j, SheetView)
                                                    If SheetView.Cells(j, SAVE_FPS_COL_PO_PN_IDCOND).Value <> Nothing Then
                                                        CmdManValide = False
                                                        Exit Do
                                                    ElseIf j <> SheetView.RowCount - 1 Then
                                                        j += 1
                                                    Else
                                                        Exit Do
                                                    End If
                                                Loop
                                            End If
                                            ' When validated, the row above the split run, the
                                            ' removed split rows and every following
                                            ' LigneInterchange or LigneSplit row are all queued.
                                            ' Unlike the other paths that queue a whole block, no
                                            ' SupprimerKit call is made here.
                                            If CmdManValide Then
                                                j = i
                                                ' This walk goes up only over LigneSplit rows, so j
                                                ' stops on the row directly above the run. That row
                                                ' can differ from NoLigne, which was found with the
                                                ' wider test.
                                                Do While LigneSplit(j, SheetView)
                                                    j -= 1
                                                Loop
                                                If Not ListeLignes.Contains(j) Then ListeLignes.Add(j)
                                                For k As Integer = 0 To ListeLignesCmdMan.Count - 1
                                                    If Not ListeLignesPrincipales.Contains(ListeLignesCmdMan(k)) Then ListeLignesPrincipales.Add(ListeLignesCmdMan(k))
                                                    If Not ListeLignes.Contains(ListeLignesCmdMan(k)) Then ListeLignes.Add(ListeLignesCmdMan(k))
                                                Next
                                                j = i + 1
                                                Do While LigneInterchange(j, SheetView) Or LigneSplit(j, SheetView)
                                                    If LigneGroupe(j, SheetView) = False Then
                                                        If Not ListeLignesPrincipales.Contains(j) Then ListeLignesPrincipales.Add(j)
                                                    End If
                                                    If Not ListeLignes.Contains(j) Then ListeLignes.Add(j)
                                                    If j <> SheetView.RowCount - 1 Then
                                                        j += 1
                                                    Else
                                                        Exit Do
                                                    End If
                                                Loop
                                            Else
                                                ' When not validated, NoLigne takes over the PO
                                                ' index of the first removed row, is unlocked and is
                                                ' reinitialised with InitLignePO. That removed row
                                                ' is queued for the grid only, since its PO line now
                                                ' belongs to NoLigne, while the other removed rows
                                                ' are queued in both lists.
                                                Dim NoPOLine As Integer = SheetView.Cells(ListeLignesCmdMan(0), SAVE_FPS_COL_PO_PN_INDEX).Value
                                                SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_INDEX).Value = NoPOLine

                                                SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_QTY).Locked = False
                                                SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_STORERECE).Locked = False
                                                SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_PRIORITY).Locked = False
                                                SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_STOCKUOM).Locked = False
                                                InitLignePO(NoLigne, SheetView)
                                                If Not ListeLignes.Contains(ListeLignesCmdMan(0)) Then ListeLignes.Add(ListeLignesCmdMan(0))
                                                For z As Integer = 1 To ListeLignesCmdMan.Count - 1
                                                    If Not ListeLignesPrincipales.Contains(ListeLignesCmdMan(z)) Then ListeLignesPrincipales.Add(ListeLignesCmdMan(z))
                                                    If Not ListeLignes.Contains(ListeLignesCmdMan(z)) Then ListeLignes.Add(ListeLignesCmdMan(z))
                                                Next z
                                                DirectCast(SheetView.RowHeader.Cells(NoLigne, 0).CellType, ButtonCellType).Picture = Nothing
                                            End If
                                        Else
                                            ' Outside ViewApproval the same hand-over happens
                                            ' unconditionally. Any comments already on the
                                            ' handed-over PO line are deleted with
                                            ' SupprimerCommentaire before InitLignePO runs.
                                            Dim NoPOLine As Integer = SheetView.Cells(ListeLignesCmdMan(0), SAVE_FPS_COL_PO_PN_INDEX).Value
                                            SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_INDEX).Value = NoPOLine
                                            If PO.Lignes(NoPOLine).Commentaires IsNot Nothing Then
                                                SupprimerCommentaire(NoPOLine, -1)
                                            End If
                                            SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_QTY).Locked = False
                                            SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_STORERECE).Locked = False
                                            SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_PRIORITY).Locked = False
                                            SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_STOCKUOM).Locked = False
                                            InitLignePO(NoLigne, SheetView)
                                            If Not ListeLignes.Contains(ListeLignesCmdMan(0)) Then ListeLignes.Add(ListeLignesCmdMan(0))
                                            For z As Integer = 1 To ListeLignesCmdMan.Count - 1
                                                If Not ListeLignesPrincipales.Contains(ListeLignesCmdMan(z)) Then ListeLignesPrincipales.Add(ListeLignesCmdMan(z))
                                                If Not ListeLignes.Contains(ListeLignesCmdMan(z)) Then ListeLignes.Add(ListeLignesCmdMan(z))
                                            Next z
                                            DirectCast(SheetView.RowHeader.Cells(NoLigne, 0).CellType, ButtonCellType).Picture = Nothing
                                        End If

                                    End If
                                Else
                                    ' This is a principal row that is neither grouped nor split.
                                    ' In ViewApproval mode it is removed only if no following
                                    ' LigneInterchange or LigneSplit row has an IDCOND value;
                                    ' otherwise it is kept, reinitialised and stripped of
                                    ' comments.
                                    If ModeOuverture = ModeOuverture.ViewApproval Then
                                        Dim CmdManValide As Boolean = True


                                        ' On the last row there is nothing below to check, so
                                        ' CmdManValide stays True.
                                        If i <> SheetView.RowCount - 1 Then
                                            Dim j As Integer = i + 1
                                            Do While LigneInterchange(j, SheetView) Or LigneSplit(j, SheetView)

                                                If SheetView.Cells(j, SAVE_FPS_COL_PO_PN_IDCOND).Value <> Nothing Then
                                                    CmdManValide = False
                                                    Exit Do
                                                End If

                                                If j <> SheetView.RowCount - 1 Then
                                                    j += 1
                                                Else
                                                    Exit Do
                                                End If

                                            Loop
                                        End If
                                        ' When validated, i and its following block go into
                                        ' ListeLignes, with following rows also queued as PO lines
                                        ' when not grouped. SupprimerKit runs on each following
                                        ' row and then on i.
                                        If CmdManValide Then
                                            'Ajout des lignes principales dans la liste
                                            If Not ListeLignesPrincipales.Contains(i) Then ListeLignesPrincipales.Add(i)
                                            If Not ListeLignes.Contains(i) Then ListeLignes.Add(i)

                                            If i <> SheetView.RowCount - 1 Then
                                                Dim j As Integer = i + 1
                                                Do While LigneInterchange(j, SheetView) Or LigneSplit(j, SheetView)

                                                    If LigneGroupe(j, SheetView) = False Then
                                                        If Not ListeLignesPrincipales.Contains(j) Then ListeLignesPrincipales.Add(j)
                                                    End If
                                                    If Not ListeLignes.Contains(j) Then ListeLignes.Add(j)

                                                    'Suppression des kits
                                                    SupprimerKit(SheetView, j)
                                                    If j <> SheetView.RowCount - 1 Then
                                                        j += 1
                                                    Else
                                                        Exit Do
                                                    End If
                                                Loop
                                            End If
                                            SupprimerKit(SheetView, i)
                                        Else
                                            ' The kept row is reset with InitLignePO and its PO
                                            ' line's comments are removed with
                                            ' SupprimerCommentaire. The row itself is not queued.
                                            InitLignePO(i, SheetView)
                                            If PO.Lignes(CInt(SheetView.Cells(i, SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires IsNot Nothing Then
                                                SupprimerCommentaire(CInt(SheetView.Cells(i, SAVE_FPS_COL_PO_PN_INDEX).Value), -1)
                                            End If
                                        End If
                                    Else

                                        'Ajout des lignes principales dans la liste
                                        If Not ListeLignesPrincipales.Contains(i) Then ListeLignesPrincipales.Add(i)
                                        ' Outside ViewApproval, the row and its following block
                                        ' are always removed, with the same queueing and
                                        ' SupprimerKit order as the validated approval path.
                                        If Not ListeLignes.Contains(i) Then ListeLignes.Add(i)

                                        If i <> SheetView.RowCount - 1 Then
                                            Dim j As Integer = i + 1
                                            Do While LigneInterchange(j, SheetView) Or LigneSplit(j, SheetView)

                                                If LigneGroupe(j, SheetView) = False Then
                                                    If Not ListeLignesPrincipales.Contains(j) Then ListeLignesPrincipales.Add(j)
                                                End If
                                                If Not ListeLignes.Contains(j) Then ListeLignes.Add(j)

                                                'Suppression des kits
                                                SupprimerKit(SheetView, j)
                                                If j <> SheetView.RowCount - 1 Then
                                                    j += 1
                                                Else
                                                    Exit Do
                                                End If
                                            Loop
                                        End If
                                        SupprimerKit(SheetView, i)
                                    End If
                                End If
                            End If
                        Else
                            If LigneGroupe(i, SheetView) Then
                                'Il s'agit d'un kit --> Sélection de la première ligne
                                Dim NoLigne As Integer = i
                                ' For a non-principal grouped row, NoLigne is the block's first
                                ' row, found by walking up over LigneInterchange or LigneSplit
                                ' rows.
                                Do While LigneInterchange(NoLigne, SheetView) Or LigneSplit(NoLigne, SheetView)
                                    NoLigne -= 1
                                Loop
                                Dim z As Integer = NoLigne + 1
                                Centralisation = False
                                ' And binds tighter than Or, so this loop runs while
                                ' LigneInterchange holds, or while LignePrincipale and LigneSplit
                                ' both hold. It looks for another unqueued row with i's P/N whose
                                ' selection cell is True.
                                Do While LigneInterchange(z, SheetView) Or LignePrincipale(z, SheetView) And LigneSplit(z, SheetView)
                                    ' These comparisons use non-short-circuit And, so every
                                    ' operand is evaluated on each pass.
                                    If SheetView.Cells(z, SAVE_FPS_COL_PO_PN_PN).Value = SheetView.Cells(i, SAVE_FPS_COL_PO_PN_PN).Value And SheetView.Cells(z, SAVE_FPS_COL_PO_PN_SELECTION).Value = True And z <> i And Not ListeLignes.Contains(z) Then
                                        Centralisation = True
                                        Exit Do
                                    ElseIf z <> SheetView.RowCount - 1 Then
                                        z += 1
                                    Else
                                        Exit Do
                                    End If
                                Loop
                                ' When such a row exists, only i and the LigneSplit rows directly
                                ' below it are removed. SupprimerKit runs on each of those rows,
                                ' then on i, and i itself is not sent to SupprimerLignePO.
                                If Centralisation Then
                                    z = i
                                    If Not ListeLignes.Contains(z) Then ListeLignes.Add(z)
                                    z = z + 1
                                    Do While LigneSplit(z, SheetView)
                                        If Not ListeLignesPrincipales.Contains(z) Then ListeLignesPrincipales.Add(z)
                                        If Not ListeLignes.Contains(z) Then ListeLignes.Add(z)

                                        'Suppression des kits
                                        SupprimerKit(SheetView, z)
                                        If z <> SheetView.RowCount - 1 Then
                                            z += 1
                                        Else
                                            Exit Do
                                        End If

                                    Loop
                                    SupprimerKit(SheetView, i)
                                Else
                                    'Activation de toutes les lignes libres à cet endroit
                                    z = NoLigne
                                    ' When there is no match, the whole block from NoLigne down is
                                    ' removed, with non-grouped rows also queued as PO lines.
                                    ' SupprimerKit ends with NoLigne rather than i.
                                    If Not LigneGroupe(z, SheetView) AndAlso Not ListeLignesPrincipales.Contains(z) Then ListeLignesPrincipales.Add(z)
                                    If Not ListeLignes.Contains(z) Then ListeLignes.Add(z)
                                    z = z + 1
                                    Do While LigneInterchange(z, SheetView) Or LigneSplit(z, SheetView)
                                        If Not LigneGroupe(z, SheetView) AndAlso Not ListeLignesPrincipales.Contains(z) Then ListeLignesPrincipales.Add(z)
                                        If Not ListeLignes.Contains(z) Then ListeLignes.Add(z)

                                        'Suppression des kits
                                        SupprimerKit(SheetView, z)
                                        If z <> SheetView.RowCount - 1 Then
                                            z += 1
                                        Else
                                            Exit Do
                                        End If
                                    Loop

                                    SupprimerKit(SheetView, NoLigne)
                                End If
                            Else
                                'Le P/N fait partie d'un kit
                                If LigneSplit(i, SheetView) Then
                                    'Trouver la première ligne pour ces kits
                                    Dim NoLigne As Integer = i
                                    ' For a non-principal split row, the upward walk stops only on
                                    ' LigneSplit, so NoLigne is the row directly above the split
                                    ' run.
                                    Do While LigneSplit(NoLigne, SheetView)
                                        NoLigne -= 1
                                    Loop

                                    Dim ListeLignesAuto As New ArrayList
                                    Dim ListeLignesCmdMan As New ArrayList

                                    Dim j As Integer = NoLigne + 1
                                    Do While LigneSplit(j, SheetView)
                                        If SheetView.IsSelected(j, -1) Then
                                            ListeLignesCmdMan.Add(j)
                                        Else
                                            ListeLignesAuto.Add(j)
                                        End If
                                        If j <> SheetView.RowCount - 1 Then
                                            j += 1
                                        Else
                                            Exit Do
                                        End If
                                    Loop

                                    ' The cases with surviving rows mirror the principal split
                                    ' handling. With more than one survivor the run is kept and
                                    ' its span moved; with one survivor it is merged into NoLigne.
                                    If ListeLignesAuto.Count > 1 Then
                                        For z As Integer = 0 To ListeLignesCmdMan.Count - 1
                                            If Not ListeLignesPrincipales.Contains(ListeLignesCmdMan(z)) Then ListeLignesPrincipales.Add(ListeLignesCmdMan(z))
                                            If Not ListeLignes.Contains(ListeLignesCmdMan(z)) Then
                                                ListeLignes.Add(ListeLignesCmdMan(z))
                                                ModifierPriorite(NoLigne, ListeLignesCmdMan(z), SheetView)
                                            End If
                                        Next z

                                        SheetView.RemoveSpanCell(NoLigne + 1, SAVE_FPS_COL_PO_PN_SELECTION)
                                        SheetView.AddSpanCell(ListeLignesAuto(0), SAVE_FPS_COL_PO_PN_SELECTION, ListeLignesAuto(ListeLignesAuto.Count - 1) - ListeLignesAuto(0) + 1, 5)

                                        'Copie des commentaires
                                        If PO.Lignes(CInt(SheetView.Cells(ListeLignesCmdMan(0), SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires IsNot Nothing Then
                                            PO.Lignes(CInt(SheetView.Cells(ListeLignesAuto(0), SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires = CType(CopyObject(PO.Lignes(CInt(SheetView.Cells(ListeLignesCmdMan(0), SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires), CLignePO.SCommentaire())
                                            For k As Integer = 0 To PO.Lignes(CInt(SheetView.Cells(ListeLignesAuto(0), SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires.GetUpperBound(0)
                                                PO.Lignes(CInt(SheetView.Cells(ListeLignesAuto(0), SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires(k).IDCommentaire = 0
                                            Next
                                        End If

                                    ElseIf ListeLignesAuto.Count = 1 Then
                                        'Désactivation des commentaires
                                        EnregistrementParametresImpression()
                                        AfficheCommentaires(False)
                                        AfficheParametresImpression()
                                        SheetView.CopyRange(ListeLignesAuto(0), 0, NoLigne, 0, 1, SAVE_FPS_COL_PO_PN_SELECTION, True)
                                        SheetView.CopyRange(ListeLignesAuto(0), SheetView.FrozenColumnCount, NoLigne, SheetView.FrozenColumnCount, 1, SheetView.ColumnCount - SheetView.FrozenColumnCount, True)

                                        'Copie des commentaires
                                        If PO.Lignes(CInt(SheetView.Cells(ListeLignesCmdMan(0), SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires IsNot Nothing Then
                                            PO.Lignes(CInt(SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires = CType(CopyObject(PO.Lignes(CInt(SheetView.Cells(ListeLignesCmdMan(0), SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires), CLignePO.SCommentaire())
                                            For k As Integer = 0 To PO.Lignes(CInt(SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires.GetUpperBound(0)
                                                PO.Lignes(CInt(SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_INDEX).Value)).Commentaires(k).IDCommentaire = 0
                                            Next
                                        End If


                                        SheetView.Cells(ListeLignesAuto(0), SAVE_FPS_COL_PO_PN_INDEX).Value = -1
                                        SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_PRIORITY).Value = 1
                                        PO.Lignes(CInt(SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_INDEX).Value)).Priorite = 1
                                        EtatsLignes(CInt(SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_INDEX).Value)) = Etat.Change

                                        For k As Integer = 0 To ListeLignesCmdMan.Count - 1
                                            If Not ListeLignesPrincipales.Contains(ListeLignesCmdMan(k)) Then ListeLignesPrincipales.Add(ListeLignesCmdMan(k))
                                            If Not ListeLignes.Contains(ListeLignesCmdMan(k)) Then ListeLignes.Add(ListeLignesCmdMan(k))
                                        Next k

                                        If Not ListeLignes.Contains(ListeLignesAuto(0)) Then ListeLignes.Add(ListeLignesAuto(0))
                                        SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_QTY).Locked = False
                                        SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_PRIORITY).Locked = False
                                        SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_STORERECE).CellType = SheetView.Cells(ListeLignesAuto(0), SAVE_FPS_COL_PO_PN_STORERECE).CellType
                                        SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_STORERECE).Locked = False
                                        SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_STOCKUOM).CellType = SheetView.Cells(ListeLignesAuto(0), SAVE_FPS_COL_PO_PN_STOCKUOM).CellType
                                        SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_STOCKUOM).Locked = False
                                        DirectCast(SheetView.RowHeader.Cells(NoLigne, 0).CellType, ButtonCellType).Picture = Nothing

                                        RefreshComment = False

                                    Else
                                        ' All split rows are being removed. In ViewApproval mode
                                        ' the block's first row and the rest of the block are
                                        ' examined for IDCOND values before anything is rewired.
                                        If ModeOuverture = ModeOuverture.ViewApproval Then
                                            Dim NoLignePrincipale As Integer = i
                                            CmdManValidee = False
                                            ' This walk also crosses LigneInterchange rows, so
                                            ' NoLignePrincipale is the block's first row. If that
                                            ' row is not grouped and has an IDCOND value,
                                            ' CmdManValidee is set at once.
                                            Do While LigneInterchange(NoLignePrincipale, SheetView) Or LigneSplit(NoLignePrincipale, SheetView)
                                                NoLignePrincipale -= 1
                                            Loop
                                            If Not LigneGroupe(NoLignePrincipale, SheetView) Then
                                                If SheetView.Cells(NoLignePrincipale, SAVE_FPS_COL_PO_PN_IDCOND).Value <> Nothing Then CmdManValidee = True
                                                If Not ListeLignesPrincipales.Contains(NoLignePrincipale) Then ListeLignesPrincipales.Add(NoLignePrincipale)
                                            End If
                                            If Not ListeLignes.Contains(NoLignePrincipale) Then ListeLignes.Add(NoLignePrincipale)
                                            If Not CmdManValidee Then
                                                j = NoLignePrincipale + 1
                                                ' Rows being removed are skipped. For another
                                                ' non-grouped row with an IDCOND value, a match on
                                                ' IDPN with row i empties both lists, including rows
                                                ' queued from earlier selections, and stops the
                                                ' scan; without that match, CmdManValidee becomes
                                                ' True.
                                                Do While LigneInterchange(j, SheetView) Or LignePrincipale(j, SheetView) And LigneSplit(j, SheetView)
                                                    If Not ListeLignesCmdMan.Contains(j) Then
                                                        If Not LigneGroupe(j, SheetView) Then
                                                            If SheetView.Cells(j, SAVE_FPS_COL_PO_PN_IDCOND).Value <> Nothing Then
                                                                If SheetView.Cells(j, SAVE_FPS_COL_PO_PN_IDPN).Value = SheetView.Cells(i, SAVE_FPS_COL_PO_PN_IDPN).Value Then
                                                                    ListeLignesPrincipales.Clear()
                                                                    ListeLignes.Clear()
                                                                    Exit Do
                                                                End If
                                                                CmdManValidee = True
                                                            End If
                                                            If Not ListeLignesPrincipales.Contains(j) Then ListeLignesPrincipales.Add(j)
                                                        End If
                                                        If Not ListeLignes.Contains(j) Then ListeLignes.Add(j)
                                                    End If
                                                    If j <> SheetView.RowCount - 1 Then
                                                        j += 1
                                                    Else
                                                        Exit Do
                                                    End If
                                                Loop
                                            End If
                                            ' When the block holds such a row, both lists are
                                            ' emptied and the first removed split row's PO index
                                            ' goes to NoLigneKit, the row above the run. The
                                            ' unlocking, InitLignePO and queueing then follow the
                                            ' same pattern as the other hand-overs.
                                            If CmdManValidee Then
                                                ListeLignesPrincipales.Clear()
                                                ListeLignes.Clear()
                                                Dim NoLigneKit As Integer = i
                                                Do While LigneSplit(NoLigneKit, SheetView)
                                                    NoLigneKit -= 1
                                                Loop
                                                Dim NoPOLine As Integer = SheetView.Cells(ListeLignesCmdMan(0), SAVE_FPS_COL_PO_PN_INDEX).Value
                                                SheetView.Cells(NoLigneKit, SAVE_FPS_COL_PO_PN_INDEX).Value = NoPOLine
                                                SheetView.Cells(NoLigneKit, SAVE_FPS_COL_PO_PN_QTY).Locked = False
                                                SheetView.Cells(NoLigneKit, SAVE_FPS_COL_PO_PN_STORERECE).Locked = False
                                                SheetView.Cells(NoLigneKit, SAVE_FPS_COL_PO_PN_PRIORITY).Locked = False
                                                SheetView.Cells(NoLigneKit, SAVE_FPS_COL_PO_PN_STOCKUOM).Locked = False
                                                InitLignePO(NoLigneKit, SheetView)
                                                If Not ListeLignes.Contains(ListeLignesCmdMan(0)) Then ListeLignes.Add(ListeLignesCmdMan(0))
                                                For z As Integer = 1 To ListeLignesCmdMan.Count - 1
                                                    If Not ListeLignesPrincipales.Contains(ListeLignesCmdMan(z)) Then ListeLignesPrincipales.Add(ListeLignesCmdMan(z))
                                                    If Not ListeLignes.Contains(ListeLignesCmdMan(z)) Then ListeLignes.Add(ListeLignesCmdMan(z))
                                                Next z
                                                DirectCast(SheetView.RowHeader.Cells(NoLigneKit, 0).CellType, ButtonCellType).Picture = Nothing
                                            Else
                                                ' Otherwise i is queued as well, joining whatever
                                                ' the block scan left in the lists.
                                                If Not ListeLignesPrincipales.Contains(i) Then ListeLignesPrincipales.Add(i)
                                                If Not ListeLignes.Contains(i) Then ListeLignes.Add(i)
                                            End If
                                        Else
                                            ' Outside ViewApproval the hand-over to NoLigne always
                                            ' happens, after any comments already on the
                                            ' handed-over PO line are deleted.
                                            Dim NoPOLine As Integer = SheetView.Cells(ListeLignesCmdMan(0), SAVE_FPS_COL_PO_PN_INDEX).Value
                                            SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_INDEX).Value = NoPOLine
                                            If PO.Lignes(NoPOLine).Commentaires IsNot Nothing Then
                                                SupprimerCommentaire(NoPOLine, -1)
                                            End If

                                            SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_QTY).Locked = False
                                            SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_STORERECE).Locked = False
                                            SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_PRIORITY).Locked = False
                                            SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_STOCKUOM).Locked = False
                                            InitLignePO(NoLigne, SheetView)

                                            If Not ListeLignes.Contains(ListeLignesCmdMan(0)) Then ListeLignes.Add(ListeLignesCmdMan(0))

                                            For z As Integer = 1 To ListeLignesCmdMan.Count - 1
                                                If Not ListeLignesPrincipales.Contains(ListeLignesCmdMan(z)) Then ListeLignesPrincipales.Add(ListeLignesCmdMan(z))
                                                If Not ListeLignes.Contains(ListeLignesCmdMan(z)) Then ListeLignes.Add(ListeLignesCmdMan(z))
                                            Next z
                                            DirectCast(SheetView.RowHeader.Cells(NoLigne, 0).CellType, ButtonCellType).Picture = Nothing
                                        End If
                                    End If

                                Else
                                    ' This row is neither principal, grouped nor split. NoLigne is
                                    ' the first row of the block that contains i.
                                    Dim LigneTrouvee As Boolean = False
                                    Dim NoLigne As Integer = i
                                    Do While LigneInterchange(NoLigne, SheetView) Or LigneSplit(NoLigne, SheetView)
                                        NoLigne -= 1
                                    Loop
                                    ' In ViewApproval mode, LigneTrouvee becomes True when the
                                    ' block's first row, or another non-grouped row in the block,
                                    ' has an IDCOND value. If such a row also shares i's IDPN,
                                    ' both lists are emptied and the scan ends.
                                    If ModeOuverture = ModeOuverture.ViewApproval Then
                                        If Not LigneGroupe(NoLigne, SheetView) Then
                                            If SheetView.Cells(NoLigne, SAVE_FPS_COL_PO_PN_IDCOND).Value <> Nothing Then LigneTrouvee = True
                                            If Not ListeLignesPrincipales.Contains(NoLigne) Then ListeLignesPrincipales.Add(NoLigne)
                                        End If
                                        If Not ListeLignes.Contains(NoLigne) Then ListeLignes.Add(NoLigne)
                                        If Not LigneTrouvee Then
                                            Dim j As Integer = NoLigne + 1
                                            Do While LigneInterchange(j, SheetView) Or LignePrincipale(j, SheetView) And LigneSplit(j, SheetView)
                                                If j <> i Then
                                                    If Not LigneGroupe(j, SheetView) Then
                                                        If SheetView.Cells(j, SAVE_FPS_COL_PO_PN_IDCOND).Value <> Nothing Then
                                                            If SheetView.Cells(j, SAVE_FPS_COL_PO_PN_IDPN).Value = SheetView.Cells(i, SAVE_FPS_COL_PO_PN_IDPN).Value Then
                                                                ListeLignesPrincipales.Clear()
                                                                ListeLignes.Clear()
                                                                Exit Do
                                                            End If
                                                            LigneTrouvee = True
                                                        End If
                                                        If Not ListeLignesPrincipales.Contains(j) Then ListeLignesPrincipales.Add(j)
                                                    End If
                                                    If Not ListeLignes.Contains(j) Then ListeLignes.Add(j)
                                                End If
                                                If j <> SheetView.RowCount - 1 Then
                                                    j += 1
                                                Else
                                                    Exit Do
                                                End If
                                            Loop
                                        End If
                                        ' When such a row is found, i is reinitialised with
                                        ' InitLignePO and both lists are emptied, so nothing
                                        ' queued earlier in this call is removed. Otherwise i is
                                        ' queued.
                                        If LigneTrouvee Then
                                            InitLignePO(i, SheetView)
                                            ListeLignesPrincipales.Clear()
                                            ListeLignes.Clear()
                                        Else
                                            If Not ListeLignesPrincipales.Contains(i) Then ListeLignesPrincipales.Add(i)
                                            If Not ListeLignes.Contains(i) Then ListeLignes.Add(i)
                                        End If
                                    Else

                                        'Supprimer les items
                                        Dim j As Integer = NoLigne + 1
                                        ' Outside ViewApproval, look for another unqueued row in
                                        ' the block with i's P/N and a True selection cell, as in
                                        ' the grouped case.
                                        Do While LigneInterchange(j, SheetView) Or LignePrincipale(j, SheetView) And LigneSplit(j, SheetView)
                                            If SheetView.Cells(j, SAVE_FPS_COL_PO_PN_PN).Value = SheetView.Cells(i, SAVE_FPS_COL_PO_PN_PN).Value And SheetView.Cells(j, SAVE_FPS_COL_PO_PN_SELECTION).Value = True And j <> i And Not ListeLignes.Contains(j) Then
                                                LigneTrouvee = True
                                                Exit Do
                                            End If
                                            If j <> SheetView.RowCount - 1 Then
                                                j += 1
                                            Else
                                                Exit Do
                                            End If
                                        Loop
                                        ' If one exists, only i and the LigneSplit rows directly
                                        ' below it are removed, with SupprimerKit called on each
                                        ' and then on i.
                                        If LigneTrouvee Then
                                            j = i
                                            If LigneGroupe(j, SheetView) = False Then
                                                If Not ListeLignesPrincipales.Contains(j) Then ListeLignesPrincipales.Add(j)
                                            End If
                                            If Not ListeLignes.Contains(j) Then ListeLignes.Add(j)

                                            ' On the last row there are no rows below to collect,
                                            ' so only i is queued before SupprimerKit.
                                            If j <> SheetView.RowCount - 1 Then
                                                j = j + 1
                                                Do While LigneSplit(j, SheetView)
                                                    If Not ListeLignesPrincipales.Contains(j) Then ListeLignesPrincipales.Add(j)
                                                    If Not ListeLignes.Contains(j) Then ListeLignes.Add(j)

                                                    'Suppression des kits
                                                    SupprimerKit(SheetView, j)
                                                    If j <> SheetView.RowCount - 1 Then
                                                        j += 1
                                                    Else
                                                        Exit Do
                                                    End If
                                                Loop
                                            End If
                                            SupprimerKit(SheetView, i)
                                        Else
                                            ' Otherwise the whole block from NoLigne is removed,
                                            ' with non-grouped rows also queued as PO lines and
                                            ' SupprimerKit called last on NoLigne.
                                            j = NoLigne
                                            If LigneGroupe(j, SheetView) = False Then
                                                If Not ListeLignesPrincipales.Contains(j) Then ListeLignesPrincipales.Add(j)
                                            End If
                                            If Not ListeLignes.Contains(j) Then ListeLignes.Add(j)
                                            j = j + 1
                                            Do While LigneInterchange(j, SheetView) Or LigneSplit(j, SheetView)
                                                If LigneGroupe(j, SheetView) = False Then
                                                    If Not ListeLignesPrincipales.Contains(j) Then ListeLignesPrincipales.Add(j)
                                                End If
                                                If Not ListeLignes.Contains(j) Then ListeLignes.Add(j)

                                                'Suppression des kits
                                                SupprimerKit(SheetView, j)
                                                If j <> SheetView.RowCount - 1 Then
                                                    j += 1
                                                Else
                                                    Exit Do
                                                End If
                                            Loop
                                            SupprimerKit(SheetView, NoLigne)
                                        End If
                                    End If
                                End If

                            End If

                        End If
                    End If
                Next i

            Next Counter

            ' PO lines are deleted in ascending row order while every grid row is still where the
            ' scan found it; grid rows are removed only afterwards.
            ListeLignesPrincipales.Sort()

            For Counter = 0 To ListeLignesPrincipales.Count - 1
                Dim PNEnmoins As Boolean
                ' IDPN and the LignePrincipale result are captured before SupprimerLignePO runs,
                ' so they describe the row as it was.
                IDPN = CInt(PO.Lignes(CInt(SheetView.Cells(CInt(ListeLignesPrincipales(Counter)), SAVE_FPS_COL_PO_PN_INDEX).Value)).IDPN)
                PNEnmoins = LignePrincipale(CInt(ListeLignesPrincipales(Counter)), SheetView)
                SupprimerLignePO(SheetView, CInt(ListeLignesPrincipales(Counter)))

                ' After the deletion, the remaining PO lines are searched for one with the same
                ' IDPN whose LignePrincipale result for its index matches. A Lignes array that is
                ' Nothing counts as no match.
                If Not PO.Lignes Is Nothing Then
                    For j As Integer = 0 To PO.Lignes.GetUpperBound(0)
                        If PO.Lignes(j).IDPN = IDPN AndAlso LignePrincipale(j) = PNEnmoins Then
                            Presence = True
                            Exit For
                        End If
                    Next j
                End If

                If Not Presence Then
                    ' Example: deleting the only line for IDPN 42 raises FermerFRMPOInfos with 42.
                    ' If another line with IDPN 42 and the same LignePrincipale result remains,
                    ' the event is not raised.
                    RaiseEvent FermerFRMPOInfos(IDPN)
                End If
                ' Cleared here because Presence is declared for the whole method and would
                ' otherwise carry over to the next row.
                Presence = False

            Next Counter

            ' Rows are removed from the highest index down, so each removal leaves the indices
            ' still to be removed unchanged. Example: for rows 3, 7 and 8, removing 8, then 7,
            ' then 3 hits the intended rows, whereas removing 3 first would shift 7 and 8 up by
            ' one.
            ListeLignes.Sort()
            For Counter = ListeLignes.Count - 1 To 0 Step -1
                SheetView.Rows.Remove(CInt(ListeLignes(Counter)), 1)
                ' IndexLigneSpreadChanged is raised once per removed row, with that row and -1.
                RaiseEvent IndexLigneSpreadChanged(CInt(ListeLignes(Counter)), -1)
            Next Counter

            ' Item numbers are redrawn only when at least one row was removed. The lists can be
            ' empty after a Yes answer when the approval checks cleared them.
            If ListeLignes.Count > 0 Then
                AfficheNumeroItem(SheetView)
            End If

            ' The selection is cleared, and the view, remove and insert-kit-data menu items are
            ' disabled, but only those currently visible.
            SheetView.ClearSelection()
            'Insertion de la condition pour accéder aux kits.

            If CTXMNU_PO_VIEW.Visible = True Then
                CTXMNU_PO_VIEW.Enabled = False
            End If
            If CTXMNU_PO_REMOVE.Visible = True Then
                CTXMNU_PO_REMOVE.Enabled = False
            End If
            If CTXMNU_PO_INSERTKITDATA.Visible = True Then
                CTXMNU_PO_INSERTKITDATA.Enabled = False
            End If
            ' The control is flagged as changed whenever the user confirmed or no question was
            ' asked, even if no row ended up removed.
            ChangementPO = True
            SetChangement(True)

        End If

    End Sub

#End Region

End Class
