' Handles mouse clicks and selection changes on the part-number grid FPS_PN of the quotation form.
' A click on a column header that carries a state tag flips it between open and closed, swaps its
' button picture, and shows or hides that header's group of detail columns. A click on a
' row-header button hides or shows the rows below it. A right-click on a cell selects the cell's
' whole row and passes the new selection to FPS_PN_SelectionChanged, which calls
' UpdateMenuAfterSelectionChange. UpdateContextMenuFromSelection chooses the context menu from the
' selected row count and the active quotation line, then has MajLibelleMenuContextuel set the add
' items' labels.
Imports CrystalDecisions.CrystalReports.Engine
Imports TalvoVia
Imports RegistryTools
Imports ExcelTools
Imports System.Resources
Imports FarPoint.Win.Spread
Imports System.Drawing.Printing
Imports WPF_Library

Imports SPM_DBUpdater
Imports DRADEREX.TOOLS

Partial Public Class FRM_QUOTATION : Inherits System.Windows.Forms.Form : Implements I_MdiDocument, I_Document_InfosAble
#Region "Declaration d'un devis"
#End Region

#Region "Déclaration des constantes"
    'pour la colone
#End Region

#Region "Selection d'une cellule:Réduction ou agrandissement"
    ''' <summary>
    ''' The first block runs for clicks on ordinary cells and on the corner cell, where both header
    ''' flags are set. Only the right button is handled there. The column-header and row-header
    ''' branches below then run on their own, depending on where the click landed.
    ''' </summary>
    Private Sub FPS_PN_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_PN.CellClick
        'On réduit ou on agrandit en cliquant sur une colonne
        If Not e.ColumnHeader Or (e.ColumnHeader And e.RowHeader) Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' A right-click inside a row that is already selected keeps a multi-row selection,
                ' so the context menu can act on all those rows. A right-click on any other row,
                ' or on the corner, starts a new selection.
                If Not (FPS_PN.ActiveSheet.IsSelected(e.Row, -1)) Or (e.ColumnHeader And e.RowHeader) Then
                    FPS_PN.ActiveSheet.ClearSelection()

                    If Not (e.ColumnHeader And e.RowHeader) Then
                        FPS_PN.ActiveSheet.ActiveRowIndex = e.Row
                        ' Column -1 with a column count of -1 selects the full row. The clicked
                        ' row is also made active, because UpdateContextMenuFromSelection reads
                        ' the quotation line index from the active row.
                        FPS_PN.ActiveSheet.AddSelection(e.Row, -1, 1, -1)
                    End If
                End If
                'set the menu depending on what is selected
                FPS_PN_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, FPS_PN_Sheet1.GetSelection(0)))
            End If

        End If

        ' Only header cells whose Tag holds an EtatColonne value act as expand or collapse
        ' toggles. Headers without a tag ignore the click.
        If e.ColumnHeader And FPS_PN.ActiveSheet.ColumnHeader.Cells.Item(0, e.Column).Tag <> Nothing Then

            ' The tag is flipped first, and the Select Case below reads the new value to decide
            ' whether the group is shown or hidden.
            If FPS_PN.ActiveSheet.ColumnHeader.Cells.Item(0, e.Column).Tag = EtatColonne.Ferme Then
                FPS_PN.ActiveSheet.ColumnHeader.Cells.Item(0, e.Column).Tag = EtatColonne.Ouvert
                CType(FPS_PN.ActiveSheet.ColumnHeader.Cells.Item(0, e.Column).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture = Module1.images.GetObject("Expand")
            Else
                FPS_PN.ActiveSheet.ColumnHeader.Cells.Item(0, e.Column).Tag = EtatColonne.Ferme
                CType(FPS_PN.ActiveSheet.ColumnHeader.Cells.Item(0, e.Column).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture = Module1.images.GetObject("Collapse")
            End If

            ' Opening a group does not force its columns to True. It restores each column's
            ' configured visibility flag, so a column that is switched off stays hidden. Closing a
            ' group always forces its columns to False.
            Select Case e.Column
                Case SAVE_FPS_COL_QUOTATION_PN_PN
                    If FPS_PN.ActiveSheet.ColumnHeader.Cells.Item(0, e.Column).Tag = EtatColonne.Ouvert Then
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_DESCRIPTION).Visible = FPS_COL_QUOTATION_PN_DESCRIPTION_VISIBLE
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_TYPEALTERNATE).Visible = FPS_COL_QUOTATION_PN_TYPEALTERNATE_VISIBLE
                        ' The characteristic columns form a contiguous run that starts at the
                        ' saved characteristic index. For example, a start of 10 with 3
                        ' characteristics covers columns 10, 11 and 12. When the count is 0 or the
                        ' characteristic flag is False, this step is skipped both when opening and
                        ' when closing.
                        If FPS_COL_QUOTATION_PN_NBCHARACTERISTIC <> 0 AndAlso FPS_COL_QUOTATION_PN_CHARACTERISTIC_VISIBLE Then
                            For i As Integer = SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC To SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC + FPS_COL_QUOTATION_PN_NBCHARACTERISTIC - 1
                                FPS_PN.ActiveSheet.Columns.Item(i).Visible = FPS_COL_QUOTATION_PN_CHARACTERISTIC_VISIBLE
                            Next i
                        End If
                    Else
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_DESCRIPTION).Visible = False
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_TYPEALTERNATE).Visible = False
                        If FPS_COL_QUOTATION_PN_NBCHARACTERISTIC <> 0 AndAlso FPS_COL_QUOTATION_PN_CHARACTERISTIC_VISIBLE Then
                            For i As Integer = SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC To SAVE_FPS_COL_QUOTATION_PN_CHARACTERISTIC + FPS_COL_QUOTATION_PN_NBCHARACTERISTIC - 1
                                FPS_PN.ActiveSheet.Columns.Item(i).Visible = False
                            Next i
                        End If
                    End If
                Case SAVE_FPS_COL_QUOTATION_PN_ORIGIN
                    If FPS_PN.ActiveSheet.ColumnHeader.Cells.Item(0, e.Column).Tag = EtatColonne.Ouvert Then
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_PURCHASEUOM).Visible = FPS_COL_QUOTATION_PN_PURCHASEUOM_VISIBLE
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_PURCHASELEADTIME).Visible = FPS_COL_QUOTATION_PN_PURCHASELEADTIME_VISIBLE
                        ' The lead-time unit column has no flag of its own; it follows the
                        ' lead-time flag.
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_PURCHASELEADTIMEUNIT).Visible = FPS_COL_QUOTATION_PN_PURCHASELEADTIME_VISIBLE
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_PURCHASEMOQ).Visible = FPS_COL_QUOTATION_PN_PURCHASEMOQ_VISIBLE
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_PURCHASEMOV).Visible = FPS_COL_QUOTATION_PN_PURCHASEMOV_VISIBLE
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_PURCHASEMLV).Visible = FPS_COL_QUOTATION_PN_PURCHASEMLV_VISIBLE
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_COSTS).Visible = FPS_COL_QUOTATION_PN_COSTS_VISIBLE
                        ' The cost currency and cost button columns follow the cost column's flag,
                        ' so all three are shown or hidden together.
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_COSTS_CURRENCY).Visible = FPS_COL_QUOTATION_PN_COSTS_VISIBLE
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_COSTS_BUTTON).Visible = FPS_COL_QUOTATION_PN_COSTS_VISIBLE
                    Else
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_PURCHASEUOM).Visible = False
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_PURCHASELEADTIME).Visible = False
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_PURCHASELEADTIMEUNIT).Visible = False
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_PURCHASEMOQ).Visible = False
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_PURCHASEMOV).Visible = False
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_PURCHASEMLV).Visible = False
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_COSTS).Visible = False
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_COSTS_CURRENCY).Visible = False
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_COSTS_BUTTON).Visible = False
                    End If
                Case SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE
                    If FPS_PN.ActiveSheet.ColumnHeader.Cells.Item(0, e.Column).Tag = EtatColonne.Ouvert Then
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_TOTALSALEPRICE).Visible = FPS_COL_QUOTATION_PN_TOTALSALEPRICE_VISIBLE
                        ' Each currency column follows the flag of the price column it belongs to.
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_TOTALSALEPRICE_CURRENCY).Visible = FPS_COL_QUOTATION_PN_TOTALSALEPRICE_VISIBLE
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE).Visible = FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE_VISIBLE
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).Visible = FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE_VISIBLE
                    Else
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_TOTALSALEPRICE).Visible = False
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_TOTALSALEPRICE_CURRENCY).Visible = False
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE).Visible = False
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).Visible = False
                    End If

                Case SAVE_FPS_COL_QUOTATION_PN_MARGIN
                    If FPS_PN.ActiveSheet.ColumnHeader.Cells.Item(0, e.Column).Tag = EtatColonne.Ouvert Then
                        ' The agent margin and discount columns are shown under the margin header,
                        ' each according to its own flag.
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_AGENTMARGIN).Visible = FPS_COL_QUOTATION_PN_AGENTMARGIN_VISIBLE
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_DISCOUNT).Visible = FPS_COL_QUOTATION_PN_DISCOUNT_VISIBLE
                    Else
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_AGENTMARGIN).Visible = False
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_DISCOUNT).Visible = False
                    End If
                Case SAVE_FPS_COL_QUOTATION_PN_SALEMOQ
                    If FPS_PN.ActiveSheet.ColumnHeader.Cells.Item(0, e.Column).Tag = EtatColonne.Ouvert Then
                        ' The minimum and maximum sale quantity columns are grouped under the sale
                        ' MOQ header.
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_SALEMINQTY).Visible = FPS_COL_QUOTATION_PN_SALEMINQTY_VISIBLE
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_SALEMAXQTY).Visible = FPS_COL_QUOTATION_PN_SALEMAXQTY_VISIBLE
                    Else
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_SALEMINQTY).Visible = False
                        FPS_PN.ActiveSheet.Columns.Item(SAVE_FPS_COL_QUOTATION_PN_SALEMAXQTY).Visible = False
                    End If
            End Select

        ElseIf e.RowHeader AndAlso FPS_PN.ActiveSheet.RowCount <> 0 Then
            ' Only row headers that have a button cell with a picture act as group toggles; other
            ' row headers ignore the click.
            If TypeOf FPS_PN.ActiveSheet.RowHeader.Cells.Item(e.Row, 0).CellType Is FarPoint.Win.Spread.CellType.ButtonCellType AndAlso CType(FPS_PN.ActiveSheet.RowHeader.Cells.Item(e.Row, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture IsNot Nothing Then
                Dim i As Integer = e.Row + 1
                ' The visibility of the row just below the header decides the action: a visible
                ' row means collapse, a hidden one means expand.
                If FPS_PN.ActiveSheet.Rows.Item(i).Visible Then
                    ' Collapsing hides each following row whose part-number cell is empty and
                    ' stops at the first row that has a part number. For example, with the button
                    ' on row 3, empty rows 4 and 5, and a part number on row 6, rows 4 and 5 are
                    ' hidden.
                    Do While FPS_PN.ActiveSheet.Cells.Item(i, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Nothing
                        FPS_PN.ActiveSheet.Rows.Item(i).Visible = False
                        ' Reaching the last row ends the loop, so the index never goes past
                        ' RowCount - 1. If the last row is empty it is still hidden before the
                        ' exit.
                        If i <> FPS_PN.ActiveSheet.RowCount - 1 Then i += 1 Else Exit Do
                    Loop
                    CType(FPS_PN.ActiveSheet.RowHeader.Cells.Item(e.Row, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture = Module1.images.GetObject("Collapse")
                Else
                    ' Expanding shows the consecutive hidden rows and stops at the first visible
                    ' row. Whether a row's part-number cell is empty is not checked here.
                    Do While Not FPS_PN.ActiveSheet.Rows.Item(i).Visible
                        FPS_PN.ActiveSheet.Rows.Item(i).Visible = True
                        If i <> FPS_PN.ActiveSheet.RowCount - 1 Then
                            i += 1
                        Else
                            Exit Do
                        End If
                    Loop
                    CType(FPS_PN.ActiveSheet.RowHeader.Cells.Item(e.Row, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture = Module1.images.GetObject("Expand")
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' A negative totalCount, which is the default, means the total is computed by adding up the
    ''' RowCount of every selection range. For example, ranges of 2 and 3 rows give 5. If there are
    ''' no ranges, the upper bound is -1, the loop is skipped and the total is 0.
    ''' </summary>
    Private Sub UpdateContextMenuFromSelection(ByVal idxActiveSheet As Integer, Optional totalCount As Integer = -1)
        Dim selectedCount As Integer
        If totalCount < 0 Then
            totalCount = 0
            For i As Integer = 0 To FPS_PN.Sheets.Item(idxActiveSheet).GetSelections.GetUpperBound(0)
                totalCount += FPS_PN.Sheets(idxActiveSheet).GetSelections(i).RowCount
            Next
        End If

        ' The quotation menu is assigned only on sheet 0. On other sheets the grid keeps whatever
        ' menu it already has.
        If idxActiveSheet = 0 Then
            DirectCast(FPS_PN, Control).ContextMenu = CTXMNU_QUOTATION
        End If

        ' For exactly one selected row, the line index is read from the INDEX column of the active
        ' row. A value of -1 means the row has no quotation line. A line flagged as an unknown
        ' part number, or as having no prices, gets the dedicated unknown-PN menu instead.
        If idxActiveSheet = 0 And totalCount = 1 Then
            Dim IdxPN As Integer = FPS_PN.Sheets.Item(idxActiveSheet).Cells(FPS_PN.Sheets.Item(idxActiveSheet).ActiveRowIndex, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value
            If IdxPN <> -1 AndAlso CType(Me.Quotation.Lignes(IdxPN), CLigneDevisClient).m_CasParticulier = CLigneDevisClient.TypeCasParticulier.pn_INEXISTANT_ou_noPrices Then
                DirectCast(FPS_PN, Control).ContextMenu = Me.CTXMNU_QUOTATION_UNKNOWNPN
            End If
        End If
        ' Reading GetSelections(0) throws when there is no selection range. The catch turns that
        ' case into a count of 0.
        Try
            selectedCount = FPS_PN.Sheets(idxActiveSheet).GetSelections(0).RowCount
        Catch
            selectedCount = 0
        End Try

        ' On sheet 0, the first range decides the labels: 0 rows gives the plain add labels and 1
        ' row gives the insert labels. In every other case, including other sheets or a first
        ' range of 3 rows, the insert labels are used whenever the total selected row count is
        ' above 0.
        If idxActiveSheet = 0 And selectedCount = 0 Then
            MajLibelleMenuContextuel(False)
        ElseIf idxActiveSheet = 0 And selectedCount = 1 Then
            MajLibelleMenuContextuel(True)
        Else
            MajLibelleMenuContextuel(totalCount > 0)
        End If

    End Sub

    ''' <summary>
    ''' True picks the insert wording and False the plain add wording, for both the add-PN item and
    ''' the search-and-add item. The texts come from the form's resource strings.
    ''' </summary>
    Private Sub MajLibelleMenuContextuel(ByVal flagAddOrInsert As Boolean)

        Dim idxLigne As Integer
        idxLigne = FPS_PN.ActiveSheet.ActiveRowIndex

        If flagAddOrInsert Then
            Me.CTXMNU_QUOTATION_ADDPN.Text = ressource.GetString("CTXMNU_QUOTATION_ADDPN_INSERT")
            Me.CTXMNU_QUOTATION_SEARCH_ADDPN.Text = ressource.GetString("CTXMNU_QUOTATION_ADD_INSERT")
        Else
            Me.CTXMNU_QUOTATION_ADDPN.Text = ressource.GetString("CTXMNU_QUOTATION_ADDPN")
            Me.CTXMNU_QUOTATION_SEARCH_ADDPN.Text = ressource.GetString("CTXMNU_QUOTATION_ADD")
        End If

    End Sub

    Private Sub FPS_PN_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles FPS_PN.SelectionChanged
        ' In FarPoint a range with RowCount -1 covers an entire column. Such a selection is
        ' cleared before the menus are updated, and the update receives True. A range of Nothing,
        ' which can come from the synthesized call in FPS_PN_CellClick, takes the False branch.
        If e.Range IsNot Nothing AndAlso e.Range.RowCount = -1 Then
            'entire column selected
            FPS_PN.ActiveSheet.ClearSelection()
            UpdateMenuAfterSelectionChange(True)
        Else
            UpdateMenuAfterSelectionChange(False)
        End If
    End Sub

#End Region

End Class
