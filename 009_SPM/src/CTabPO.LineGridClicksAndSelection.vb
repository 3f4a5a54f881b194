' Handles mouse and button events on the FPS_PO spreadsheet of the PO tab, and keeps the PO object
' and the grid in step. Cell clicks either select lines and open the certification dialog, or fold
' column groups and row groups through their header cells. SelectionChanged turns on the context
' menu items that fit the selection, the sheet and the open mode, and CellClick calls it directly
' after a right click so the menu is right before it appears. Ticking selection checkboxes and
' using the cost and certification buttons write back into PO.Lignes, found through the hidden
' index column, and flag the line as changed.
Imports DRADEREX.TextBox
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SqlClient
Imports DRADEREX.Utils
Imports SPM.SQL

Partial Public Class CTabPO
    Inherits System.Windows.Forms.UserControl


#Region "Events"

    ''' <summary>
    ''' Clicks on data cells go to selection or the certification dialog. Clicks on headers go to
    ''' column or row folding.
    ''' </summary>
    Private Sub FPS_PO_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_PO.CellClick
        If (Not e.ColumnHeader) And (Not e.RowHeader) Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' si on clique droit sur une ligne non selectionnee, on déselectionne toutes les autres lignes et selectionne celle-ci
                If Not FPS_PO.ActiveSheet.IsSelected(e.Row, -1) Or (e.ColumnHeader And e.RowHeader) Then
                    ' A right click on a row outside the selection makes that row the only
                    ' selection. A right click on a row that is already selected keeps the
                    ' multi-row selection, so the context menu acts on all of it.
                    FPS_PO.ActiveSheet.ClearSelection()
                    If Not (e.ColumnHeader And e.RowHeader) Then
                        FPS_PO.ActiveSheet.ActiveRowIndex = e.Row
                        FPS_PO.ActiveSheet.AddSelection(e.Row, -1, 1, -1)
                    End If
                End If

                ' SelectionChanged is called directly so the context menu items reflect the
                ' selection before the menu opens. Only the first selection range is passed in the
                ' event args, but the handler counts every range itself.
                FPS_PO_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, FPS_PO.ActiveSheet.GetSelection(0)))
            Else
                ' A left click on the certification button column opens the dialog in the tab's
                ' current ModeOuverture. FPS_PO_ButtonClicked always opens it in MODIF.
                If e.Column = SAVE_FPS_COL_PO_PN_CERTIFICATION_BUTTON Then
                    Dim fcert As frm_certifs
                    Dim Certif As TalvoVia.CCert
                    Dim nIdxSheet As Integer
                    Dim Row As Integer

                    ' The SAVE_FPS_COL_PO_PN_INDEX cell maps a grid row to its entry in PO.Lignes.
                    ' Every write-back in this file goes through that cell rather than the row
                    ' number.
                    Certif = PO.Lignes(FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_INDEX).Value).Certif
                    fcert = New frm_certifs(Certif, ModeOuverture, False)

                    ' The line is written back, redrawn and marked as changed only when the dialog
                    ' returns OK. On cancel the PO is left untouched.
                    If fcert.ShowDialog() = DialogResult.OK Then
                        nIdxSheet = FPS_PO.ActiveSheetIndex
                        Row = e.Row
                        PO.Lignes(FPS_PO.Sheets(nIdxSheet).Cells(Row, SAVE_FPS_COL_PO_PN_INDEX).Value).Certif = fcert.Certif
                        AfficheCertifications(nIdxSheet, Row)
                        ' Setting the line state to Etat.Change together with Changement lets the
                        ' save logic detect the edit.
                        EtatsLignes(FPS_PO.Sheets(nIdxSheet).Cells(Row, SAVE_FPS_COL_PO_PN_INDEX).Value) = Etat.Change
                        Changement = True
                    End If
                    ' The dialog is disposed on both the OK path and the cancel path.
                    fcert.Dispose()
                End If
            End If
        Else
            'gestion du pliage des colonnes
            If e.ColumnHeader And FPS_PO.ActiveSheet.ColumnHeader.Cells(0, e.Column).Tag <> Nothing Then
                ' The header Tag holds the fold state, and a header whose Tag is Nothing cannot be
                ' folded. A closed header becomes open with the "Expand" picture, and an open
                ' header becomes closed with the "Collapse" picture. The column visibility below
                ' reads the new Tag.
                If FPS_PO.ActiveSheet.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ferme Then
                    FPS_PO.ActiveSheet.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ouvert
                    CType(FPS_PO.ActiveSheet.ColumnHeader.Cells(0, e.Column).CellType, ButtonCellType).Picture = CType(images.GetObject("Expand"), Image)
                Else
                    FPS_PO.ActiveSheet.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ferme
                    CType(FPS_PO.ActiveSheet.ColumnHeader.Cells(0, e.Column).CellType, ButtonCellType).Picture = CType(images.GetObject("Collapse"), Image)

                End If
                ' Only the PN header and the VENDOR header drive folding. Clicks on other foldable
                ' headers only flip their Tag and picture.
                Select Case e.Column
                    Case SAVE_FPS_COL_PO_PN_PN
                        If FPS_PO.ActiveSheet.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ouvert Then
                            ' Opening the group restores each column to its configured *_VISIBLE
                            ' flag instead of True. A column hidden by configuration therefore
                            ' stays hidden after unfolding.
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_DESCRIPTION).Visible = FPS_COL_PO_PN_DESCRIPTION_VISIBLE
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_TYPEALTERNATE).Visible = FPS_COL_PO_PN_TYPEALTERNATE_VISIBLE
                            ' The characteristic columns are a contiguous block that starts at
                            ' SAVE_FPS_COL_PO_PN_CHARACTERISTIC. For example, a start of 10 and a
                            ' count of 3 gives columns 10 to 12. The block is skipped when the
                            ' count is 0 or the block is configured hidden.
                            If FPS_COL_PO_PN_NBCHARACTERISTIC <> 0 AndAlso FPS_COL_PO_PN_CHARACTERISTIC_VISIBLE Then
                                Dim itmp1 As Integer
                                itmp1 = SAVE_FPS_COL_PO_PN_CHARACTERISTIC
                                Dim itmp2 As Integer
                                itmp2 = SAVE_FPS_COL_PO_PN_CHARACTERISTIC + FPS_COL_PO_PN_NBCHARACTERISTIC - 1
                                For icarac As Integer = itmp1 To itmp2
                                    FPS_PO.ActiveSheet.Columns(icarac).Visible = FPS_COL_PO_PN_CHARACTERISTIC_VISIBLE
                                Next
                            End If
                        Else
                            ' Closing the group hides the same columns whatever their configured
                            ' flags say.
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_DESCRIPTION).Visible = False
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_TYPEALTERNATE).Visible = False
                            If FPS_COL_PO_PN_NBCHARACTERISTIC <> 0 AndAlso FPS_COL_PO_PN_CHARACTERISTIC_VISIBLE Then
                                Dim itmp1 As Integer
                                itmp1 = SAVE_FPS_COL_PO_PN_CHARACTERISTIC
                                Dim itmp2 As Integer
                                itmp2 = SAVE_FPS_COL_PO_PN_CHARACTERISTIC + FPS_COL_PO_PN_NBCHARACTERISTIC - 1
                                For icarac As Integer = itmp1 To itmp2
                                    FPS_PO.ActiveSheet.Columns(icarac).Visible = False
                                Next
                            End If
                        End If
                    ' The vendor group covers 14 columns. Lead time unit and lead time date follow
                    ' the lead time flag, the cost currency and cost button follow the costs flag,
                    ' and the certification button follows the certification flag.
                    Case SAVE_FPS_COL_PO_PN_VENDOR
                        If FPS_PO.ActiveSheet.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ouvert Then
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_MOQ).Visible = FPS_COL_PO_PN_MOQ_VISIBLE
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_MOV).Visible = FPS_COL_PO_PN_MOV_VISIBLE
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_MLV).Visible = FPS_COL_PO_PN_MLV_VISIBLE
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_MIN).Visible = FPS_COL_PO_PN_MIN_VISIBLE
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_MAX).Visible = FPS_COL_PO_PN_MAX_VISIBLE
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_LEADTIME).Visible = FPS_COL_PO_PN_LEADTIME_VISIBLE
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).Visible = FPS_COL_PO_PN_LEADTIME_VISIBLE
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_LEADTIMEDATE).Visible = FPS_COL_PO_PN_LEADTIME_VISIBLE
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_COSTS).Visible = FPS_COL_PO_PN_COSTS_VISIBLE
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_COSTS_CURRENCY).Visible = FPS_COL_PO_PN_COSTS_VISIBLE
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_COSTS_BUTTON).Visible = FPS_COL_PO_PN_COSTS_VISIBLE
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_CERTIFICATION).Visible = FPS_COL_PO_PN_CERTIFICATION_VISIBLE
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_CERTIFICATION_BUTTON).Visible = FPS_COL_PO_PN_CERTIFICATION_VISIBLE
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_INCOTERM).Visible = FPS_COL_PO_PN_INCOTERM_VISIBLE
                        Else
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_MOQ).Visible = False
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_MOV).Visible = False
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_MLV).Visible = False
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_MIN).Visible = False
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_MAX).Visible = False
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_LEADTIME).Visible = False
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).Visible = False
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_LEADTIMEDATE).Visible = False
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_COSTS).Visible = False
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_COSTS_CURRENCY).Visible = False
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_COSTS_BUTTON).Visible = False
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_CERTIFICATION).Visible = False
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_CERTIFICATION_BUTTON).Visible = False
                            FPS_PO.ActiveSheet.Columns(SAVE_FPS_COL_PO_PN_INCOTERM).Visible = False
                        End If
                End Select
            Else
                'gestion du pliage des lignes
                If e.RowHeader AndAlso FPS_PO.ActiveSheet.RowCount <> 0 Then
                    ' Only row headers holding a ButtonCellType with a picture act as group
                    ' toggles. Clicks on other row headers do nothing.
                    If TypeOf (FPS_PO.ActiveSheet.RowHeader.Cells(e.Row, 0).CellType) Is ButtonCellType AndAlso CType(FPS_PO.ActiveSheet.RowHeader.Cells(e.Row, 0).CellType, ButtonCellType).Picture IsNot Nothing Then
                        Dim row As Integer
                        ' The rows after a group header whose PN cell is empty are treated as its
                        ' children. The visibility of the first such row decides whether to fold
                        ' or unfold.
                        row = e.Row + 1
                        If FPS_PO.ActiveSheet.Rows(row).Visible Then
                            ' Folding hides consecutive rows with an empty PN. It stops at the
                            ' first row that has a PN or at the last row. For example, with the
                            ' header at row 4, rows 5 and 6 empty and row 7 filled, rows 5 and 6
                            ' are hidden and the loop stops on row 7.
                            While (FPS_PO.ActiveSheet.Cells(row, SAVE_FPS_COL_PO_PN_PN).Value = Nothing)
                                FPS_PO.ActiveSheet.Rows(row).Visible = False
                                ' Stopping at RowCount - 1 keeps the loop from stepping past the
                                ' last row of the sheet.
                                If (row <> FPS_PO.ActiveSheet.RowCount - 1) Then
                                    row = row + 1
                                Else
                                    Exit While
                                End If
                            End While
                            CType(FPS_PO.ActiveSheet.RowHeader.Cells(e.Row, 0).CellType, ButtonCellType).Picture = CType(images.GetObject("Collapse"), Image)
                        Else
                            ' Unfolding shows rows until it reaches one that is already visible,
                            ' such as the next group header, or the end of the sheet. With row 4
                            ' as header, rows 5 and 6 hidden and row 7 visible, rows 5 and 6 are
                            ' shown and the loop stops at 7.
                            While (True)
                                FPS_PO.ActiveSheet.Rows(row).Visible = True

                                If (row <> FPS_PO.ActiveSheet.RowCount - 1) Then
                                    row = row + 1
                                Else
                                    Exit While
                                End If

                                If (FPS_PO.ActiveSheet.Rows(row).Visible) Then
                                    Exit While
                                End If
                            End While
                            CType(FPS_PO.ActiveSheet.RowHeader.Cells(e.Row, 0).CellType, ButtonCellType).Picture = CType(images.GetObject("Expand"), Image)
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The number of selected rows is the sum of RowCount over every selection range. That total,
    ''' the sheet index and ModeOuverture decide which context menu items are enabled.
    ''' </summary>
    Private Sub FPS_PO_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_PO.SelectionChanged
        Dim nNbRow As Integer
        nNbRow = 0
        For i As Integer = 0 To FPS_PO.ActiveSheet.GetSelections.GetUpperBound(0)
            nNbRow += FPS_PO.ActiveSheet.GetSelections()(i).RowCount
        Next

        ' Each menu item is changed only when it is Visible, so hidden items keep whatever Enabled
        ' state they had. In MODIF mode, add and remove are always disabled on every sheet.
        Select Case ModeOuverture
            Case SPM_Core.Module1.ModeOuverture.MODIF
                ' Sheet index 0 holds the PO lines and index 1 holds comments. Any other index
                ' uses the kit menu items.
                Select Case FPS_PO.ActiveSheetIndex
                    Case 0
                        If nNbRow = 1 Then
                            If CTXMNU_PO_VIEW.Visible Then CTXMNU_PO_VIEW.Enabled = True
                            If CTXMNU_PO_VIEW_INFOS.Visible Then CTXMNU_PO_VIEW_INFOS.Enabled = True
                            If CTXMNU_PO_VIEW_PN.Visible Then CTXMNU_PO_VIEW_PN.Enabled = True
                            If CTXMNU_PO_VIEW_RFQ.Visible Then CTXMNU_PO_VIEW_RFQ.Enabled = True
                            If CTXMNU_PO_VIEW_Requisition.Visible Then CTXMNU_PO_VIEW_Requisition.Enabled = True
                        Else
                            If CTXMNU_PO_VIEW.Visible Then CTXMNU_PO_VIEW.Enabled = False
                            If CTXMNU_PO_VIEW_INFOS.Visible Then CTXMNU_PO_VIEW_INFOS.Enabled = False
                            If CTXMNU_PO_VIEW_PN.Visible Then CTXMNU_PO_VIEW_PN.Enabled = False
                            If CTXMNU_PO_VIEW_RFQ.Visible Then CTXMNU_PO_VIEW_RFQ.Enabled = False
                            If CTXMNU_PO_VIEW_Requisition.Visible Then CTXMNU_PO_VIEW_Requisition.Enabled = False
                        End If
                        If CTXMNU_PO_ADD.Visible Then CTXMNU_PO_ADD.Enabled = False
                        If CTXMNU_PO_REMOVE.Visible Then CTXMNU_PO_REMOVE.Enabled = False
                    Case 1 'Comment
                        If CTXMNU_COMMENT_ADD.Visible Then CTXMNU_COMMENT_ADD.Enabled = False
                        If CTXMNU_COMMENT_REMOVE.Visible Then CTXMNU_COMMENT_REMOVE.Enabled = False

                    Case Else
                        If nNbRow = 1 Then
                            If CTXMNU_KIT_VIEW.Visible Then CTXMNU_KIT_VIEW.Enabled = True
                            If CTXMNU_KIT_VIEW_INFOS.Visible Then CTXMNU_KIT_VIEW_INFOS.Enabled = True
                            If CTXMNU_KIT_VIEW_PN.Visible Then CTXMNU_KIT_VIEW_PN.Enabled = True
                        Else
                            If CTXMNU_KIT_VIEW.Visible Then CTXMNU_KIT_VIEW.Enabled = False
                            If CTXMNU_KIT_VIEW_INFOS.Visible Then CTXMNU_KIT_VIEW_INFOS.Enabled = False
                            If CTXMNU_KIT_VIEW_PN.Visible Then CTXMNU_KIT_VIEW_PN.Enabled = False
                        End If
                        If CTXMNU_KIT_REMOVE.Visible Then CTXMNU_KIT_REMOVE.Enabled = False
                End Select
            Case Else
                ' In every mode except MODIF, the view items still need exactly one selected row.
                ' Add and remove depend on the active row.
                Select Case FPS_PO.ActiveSheetIndex
                    Case 0
                        If nNbRow = 1 Then
                            If CTXMNU_PO_VIEW.Visible Then CTXMNU_PO_VIEW.Enabled = True
                            If CTXMNU_PO_VIEW_INFOS.Visible Then CTXMNU_PO_VIEW_INFOS.Enabled = True
                            If CTXMNU_PO_VIEW_PN.Visible Then CTXMNU_PO_VIEW_PN.Enabled = True
                            If CTXMNU_PO_VIEW_RFQ.Visible Then CTXMNU_PO_VIEW_RFQ.Enabled = True

                            ' Insert kit data is enabled only when the KIT cell of the active row
                            ' on FPS_PO_Sheet1 is True. The check uses ActiveRowIndex, not the
                            ' selection ranges.
                            If CTXMNU_PO_INSERTKITDATA.Visible Then CTXMNU_PO_INSERTKITDATA.Enabled = (FPS_PO_Sheet1.Cells(FPS_PO_Sheet1.ActiveRowIndex, SAVE_FPS_COL_PO_PN_KIT).Value = True)
                        Else
                            If CTXMNU_PO_VIEW.Visible Then CTXMNU_PO_VIEW.Enabled = False
                            If CTXMNU_PO_VIEW_INFOS.Visible Then CTXMNU_PO_VIEW_INFOS.Enabled = False
                            If CTXMNU_PO_VIEW_PN.Visible Then CTXMNU_PO_VIEW_PN.Enabled = False
                            If CTXMNU_PO_VIEW_RFQ.Visible Then CTXMNU_PO_VIEW_RFQ.Enabled = False

                            If CTXMNU_PO_INSERTKITDATA.Visible Then CTXMNU_PO_INSERTKITDATA.Enabled = False
                        End If
                        ' A line can be removed only outside CONSULT mode and only when its active
                        ' row has no requisition number.
                        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.CONSULT AndAlso FPS_PO_Sheet1.Cells(FPS_PO_Sheet1.ActiveRowIndex, SAVE_FPS_COL_PO_PN_REQNUMBER).Value = Nothing Then
                            If CTXMNU_PO_REMOVE.Visible Then CTXMNU_PO_REMOVE.Enabled = True
                        Else
                            If CTXMNU_PO_REMOVE.Visible Then CTXMNU_PO_REMOVE.Enabled = False
                        End If
                    Case 1 'Comment
                        ' Selecting several comment rows disables both comment items. With one row
                        ' or none, add is enabled, and remove is enabled only when the active
                        ' row's RANG text is not empty.
                        If nNbRow > 1 Then
                            If CTXMNU_COMMENT_ADD.Visible Then CTXMNU_COMMENT_ADD.Enabled = False
                            If CTXMNU_COMMENT_REMOVE.Visible Then CTXMNU_COMMENT_REMOVE.Enabled = False
                        Else
                            If CTXMNU_COMMENT_ADD.Visible Then CTXMNU_COMMENT_ADD.Enabled = True
                            If CTXMNU_COMMENT_REMOVE.Visible Then CTXMNU_COMMENT_REMOVE.Enabled = Not FPS_PO_Sheet2.Cells(FPS_PO_Sheet2.ActiveRowIndex, Constantes.FPS_COL_PO_COMMENT_RANG).Text = ""
                        End If
                    Case Else
                        If nNbRow = 1 Then
                            If CTXMNU_KIT_VIEW.Visible Then CTXMNU_KIT_VIEW.Enabled = True
                            If CTXMNU_KIT_VIEW_INFOS.Visible Then CTXMNU_KIT_VIEW_INFOS.Enabled = True
                            If CTXMNU_KIT_VIEW_PN.Visible Then CTXMNU_KIT_VIEW_PN.Enabled = True
                        Else
                            If CTXMNU_KIT_VIEW.Visible Then CTXMNU_KIT_VIEW.Enabled = False
                            If CTXMNU_KIT_VIEW_INFOS.Visible Then CTXMNU_KIT_VIEW_INFOS.Enabled = False
                            If CTXMNU_KIT_VIEW_PN.Visible Then CTXMNU_KIT_VIEW_PN.Enabled = False
                        End If
                        ' In these modes kit removal is enabled whatever the number of selected
                        ' rows.
                        If CTXMNU_KIT_REMOVE.Visible() Then CTXMNU_KIT_REMOVE.Enabled = True
                End Select
                ' The InterSite and DropShipment checks run after the sheet Select, so they
                ' override what case 0 set. InterSite disables both add and remove, while
                ' DropShipment disables only add.
                If InterSite Then
                    If CTXMNU_PO_ADD.Visible Then CTXMNU_PO_ADD.Enabled = False
                    If CTXMNU_PO_REMOVE.Visible Then CTXMNU_PO_REMOVE.Enabled = False
                End If
                If PO.DropShipment Then
                    If CTXMNU_PO_ADD.Visible Then CTXMNU_PO_ADD.Enabled = False
                End If
        End Select

    End Sub
    ''' <summary>
    ''' Clicking a tab swaps the grid's context menu: the PO menu for tab 0 and the comment menu for
    ''' tab 1. Other tabs keep the menu that is currently assigned.
    ''' </summary>
    Private Sub FPS_PO_SheetTabClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetTabClickEventArgs) Handles FPS_PO.SheetTabClick
        Select Case e.SheetTabIndex
            Case 0
                FPS_PO.ContextMenu = CTXMNU_PO
            Case 1
                FPS_PO.ContextMenu = CTXMNU_COMMENT
                ' ChargementEnCours is raised for the whole reload and cleared afterwards. Print
                ' parameters are saved before the comments are redrawn and shown again after.
                ' RefreshComment is read here but not reset.
                If RefreshComment Then
                    ChargementEnCours = True
                    EnregistrementParametresImpression()
                    AfficheCommentaires(False)
                    AfficheParametresImpression()
                    ChargementEnCours = False
                End If
        End Select
    End Sub
#End Region

    ''' <summary>
    ''' Returns False only when the line is being unticked (flagSelect False) and its QteReceived is
    ''' above zero. Ticking is always allowed. For example, unticking a line with QteReceived 2
    ''' gives False, and unticking one with 0 gives True.
    ''' </summary>
    Private Function IsSelectionForLine(ByVal idxGriddest As Integer, ByVal flagSelect As Boolean) As Boolean
        Dim idx As Integer
        idx = CInt(FPS_PO_Sheet1.Cells(idxGriddest, SAVE_FPS_COL_PO_PN_INDEX).Value)

        'flagSelect = 0 and qteReceived > 0 = le user veut enlever la ligne alors qu'elle est déjà reçue

        If Not flagSelect AndAlso (flagSelect OrElse PO.Lignes(idx).QteReceived > Decimal.Zero) Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Writes the tick state into the PO line found through the index column and marks the line as
    ''' Etat.Change. Unlike the certification paths, it flags the change through SetChangement(True)
    ''' rather than by setting Changement.
    ''' </summary>
    Private Sub SetSelectionOnLine(ByVal idxGrid As Integer, ByVal flagSelect As Boolean)
        Dim idx_LignePO As Integer

        idx_LignePO = CInt(FPS_PO_Sheet1.Cells(idxGrid, SAVE_FPS_COL_PO_PN_INDEX).Value)
        PO.Lignes(idx_LignePO).Selection = flagSelect
        EtatsLignes(idx_LignePO) = Etat.Change
        SetChangement(True)
    End Sub

    Private Sub FPS_PO_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_PO.ButtonClicked
        Dim nRow As Integer
        Dim bafterValidation As Boolean
        Dim selected As Boolean
        Dim alLine As ArrayList

        ' Only checkboxes on the sheet named "PN" are handled here. Buttons are handled on any
        ' sheet.
        If TypeOf e.EditingControl Is FarPoint.Win.FpCheckBox And FPS_PO.ActiveSheet.SheetName = "PN" Then
            If e.Column = SAVE_FPS_COL_PO_PN_SELECTION Then
                bafterValidation = True
                alLine = New ArrayList
                ' selected is the state the user just asked for. If the change is refused, the
                ' cell is set back to its opposite.
                selected = CType(FPS_PO_Sheet1.Cells(e.Row, e.Column).Value, Boolean)
                ' When LigneGroupe accepts the row, the change applies to the following rows with
                ' an empty PN, and the clicked row is not added to alLine. Otherwise only the
                ' clicked row is validated and added.
                If LigneGroupe(e.Row, FPS_PO_Sheet1) Then
                    nRow = e.Row + 1

                    ' Each child row is checked in turn, and the first refusal stops the walk.
                    ' Because lines are only collected here, a group with any received child that
                    ' is being unticked has none of its lines changed.
                    While (FPS_PO_Sheet1.Cells(nRow, SAVE_FPS_COL_PO_PN_PN).Value = Nothing)
                        bafterValidation = IsSelectionForLine(nRow, selected)

                        If Not bafterValidation Then
                            Exit While
                        End If
                        alLine.Add(nRow)
                        If Not nRow = FPS_PO_Sheet1.RowCount - 1 Then
                            nRow = nRow + 1
                        Else
                            Exit While
                        End If
                    End While
                Else
                    bafterValidation = IsSelectionForLine(e.Row, selected)
                    alLine.Add(e.Row)
                End If

                ' The selection is applied only after every collected row has passed validation,
                ' so a group changes all at once or not at all.
                If bafterValidation Then
                    For Each nRow In alLine
                        SetSelectionOnLine(nRow, selected)
                    Next
                Else
                    ' On refusal the user is warned and only the clicked checkbox is reverted. The
                    ' PO lines were never modified.
                    MsgBox("Message_UntickLineImpossible", "Title_Warning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    FPS_PO_Sheet1.Cells(e.Row, e.Column).Value = Not selected
                End If
            End If
        ElseIf TypeOf e.EditingControl Is FarPoint.Win.FpButton Then
            Select Case e.Column
                Case SAVE_FPS_COL_PO_PN_COSTS_BUTTON
                    Dim dtExchangeRates As DataTable
                    ' Exchange rates are fetched for the PO order date. The time part is dropped
                    ' by converting through ToShortDateString and back with CDate.
                    dtExchangeRates = getExchangeRates(CDate(PO.DateCmd.ToShortDateString))
                    ' The cost form opens non-modally with the row's currency id and currency, and
                    ' it is given the row index, sheet index and mode. FRM_Cost_Closing can then
                    ' use these to locate the line again when the form closes.
                    Dim fcost As New FRM_Cost(FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_IDCURRENCY).Value, FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_CURRENCY).Value, dtExchangeRates)
                    fcost.FenetreParent = FenetreParent
                    fcost.MdiParent = FenetreParent.MdiParent
                    fcost.GetSetIndexLigne = e.Row
                    fcost.GetSetIndexSheetView = FPS_PO.ActiveSheetIndex
                    fcost.Mode = ModeOuverture
                    fcost.GetSetFrais = PO.Lignes(FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_INDEX).Value).Frais
                    ' The Closing handler is attached before the form opens, so a form that is
                    ' already open has its handler. The form is added to FenParent.FenEnfants only
                    ' when open returns True.
                    AddHandler fcost.Closing, AddressOf FRM_Cost_Closing
                    If fcost.open Then FenParent.FenEnfants.Add(fcost)
                    Exit Select
                Case SAVE_FPS_COL_PO_PN_CERTIFICATION_BUTTON
                    Dim fcert As frm_certifs
                    Dim Certif As TalvoVia.CCert
                    Dim nIdxSheet As Integer
                    Dim Row As Integer

                    Certif = PO.Lignes(FPS_PO.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_PO_PN_INDEX).Value).Certif
                    ' Same flow as the certification click in FPS_PO_CellClick, except that here
                    ' the dialog is always opened in MODIF mode, whatever ModeOuverture is.
                    fcert = New frm_certifs(Certif, SPM_Core.Module1.ModeOuverture.MODIF, False)

                    If fcert.ShowDialog() = DialogResult.OK Then
                        nIdxSheet = FPS_PO.ActiveSheetIndex
                        Row = e.Row
                        PO.Lignes(FPS_PO.Sheets(nIdxSheet).Cells(Row, SAVE_FPS_COL_PO_PN_INDEX).Value).Certif = fcert.Certif
                        AfficheCertifications(nIdxSheet, Row)
                        EtatsLignes(FPS_PO.Sheets(nIdxSheet).Cells(Row, SAVE_FPS_COL_PO_PN_INDEX).Value) = Etat.Change
                        Changement = True
                    End If
                    fcert.Dispose()
            End Select
        End If
    End Sub
End Class
