' Rebuilds the comment sheet (FPS_PN_Sheet2) from the part-number sheet (FPS_PN_Sheet1) and the
' comments stored on each entry of Quotation.Lignes. Each data row of the first sheet becomes one
' header row on the second sheet. That row carries a numbered or "ALT n" label and copies of its
' figures. One editable, multiline row follows it for every comment whose rank is not zero. A
' group row gets no row of its own: each split row under it is written with the group's part
' number, description and condition, plus the split row's own figures, and the outer loop then
' skips past those split rows. Row visibility follows the first sheet's selection cell unless
' AfficherTout is set.
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports TalvoVia
Imports SPM_Core
Imports SPMStatus_Library

Partial Public Class FRM_QUOTATION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, I_Document_InfosAble

#Region "Variables à l'intérieur du programme"

#Region "Gestion des commentaires"

    ''' <summary>
    ''' AfficherTout = True shows every generated row; otherwise a header row and its comment rows
    ''' are visible only when the source row's SELECTION cell is True. The sheet is rebuilt from
    ''' scratch on each call.
    ''' </summary>
    Private Sub AfficheCommentaires(Optional ByVal AfficherTout As Boolean = False)
        ' The refresh flag is cleared before rebuilding.
        RefreshComment = False
        ' LigneAlt and LigneNormal hold the sheet-2 row index of the last interchangeable and last
        ' normal header row written, or -1 when there is none yet. Their INDEXLIGNE cell is read
        ' back to find the previous line's idPN.
        Dim LigneAlt As Integer
        Dim LigneNormal As Integer
        Dim ValeurName As String
        Dim IndexSpread2 As Integer
        ' IndexSpread2 is the next free row on sheet 2. At the start of each source row it equals
        ' FPS_PN_Sheet2.RowCount, because every RowCount += 1 below is paired with an increment of
        ' this index.
        IndexSpread2 = 0
        ' Setting the count to zero discards every previous header row, comment row, span and cell
        ' type, so nothing from an earlier display survives.
        FPS_PN_Sheet2.RowCount = 0
        Dim NbAlt As Integer
        Dim NbNormal As Integer

        ' NbAlt is not set here; as an Integer it starts at 0 and is reset by every normal row.
        NbNormal = 0
        LigneNormal = -1
        LigneAlt = -1
        Dim j As Integer
        Dim p As FarPoint.Win.Spread.CellType.TextCellType

        Dim ParentNormal As Integer

        For j = 0 To FPS_PN_Sheet1.RowCount - 1
            ' Rows with no part id in the IDPN cell produce no output and do not affect the
            ' numbering.
            If FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_IDPN).Value = Nothing Then Continue For
            ' The label is computed before the group test below, so a group row's label is the one
            ' its split rows receive.
            If IsLigneInterchange(j, FPS_PN_Sheet1) Then
                'Ligne interchangeable
                If LigneAlt <> -1 Then
                    ' The same "ALT n" is kept while consecutive interchangeable rows share an
                    ' idPN. Example: normal A, alt B, alt B, alt C gives labels 1, ALT 1, ALT 1,
                    ' ALT 2.
                    If Quotation.Lignes(FPS_PN_Sheet2.Cells(LigneAlt, Constantes.FPS_COL_QUOTATION_COMMENT_PN_INDEXLIGNE).Value).idPN <> FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_IDPN).Value Then
                        'ce n'est pas la même ligne que la ligne du dessus,on incrémente le compteur d'alternative
                        NbAlt = NbAlt + 1
                    End If
                Else
                    ' This is the first interchangeable row after a normal row (LigneAlt was reset
                    ' to -1), so it becomes ALT 1.
                    NbAlt = NbAlt + 1
                End If
                ' LigneAlt points at the row about to be written. Its INDEXLIGNE cell is filled
                ' below, before the next iteration reads it.
                ValeurName = "ALT " & NbAlt
                LigneAlt = IndexSpread2
            Else
                'Ligne normale
                NbAlt = 0

                If LigneNormal <> -1 Then
                    ' A normal row whose idPN matches the last normal row keeps that row's number
                    ' rather than taking a new one.
                    If Quotation.Lignes(FPS_PN_Sheet2.Cells(LigneNormal, Constantes.FPS_COL_QUOTATION_COMMENT_PN_INDEXLIGNE).Value).idPN <> FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_IDPN).Value Then
                        NbNormal = NbNormal + 1
                    End If
                Else
                    NbNormal = NbNormal + 1
                End If
                ' The integer counter is converted implicitly to its text form, e.g. 2 becomes
                ' "2".
                ValeurName = NbNormal
                NbAlt = 0
                LigneNormal = IndexSpread2
                ' Resetting LigneAlt makes the next interchangeable run start again at ALT 1.
                LigneAlt = -1
            End If
            ' Non-group rows are copied as a single header row; group rows take the Else branch,
            ' which walks their split rows.
            If Not IsLigneGroupe(j, FPS_PN_Sheet1) Then
                FPS_PN_Sheet2.RowCount += 1

                ' The row header shows the label through the cell type returned by getRowHeader.
                FPS_PN_Sheet2.RowHeader.Cells(IndexSpread2, 0).CellType = getRowHeader(ValeurName)

                ' Interchangeable rows are right-aligned in italics and normal rows left-aligned
                ' in bold, so alternatives read as indented under their main line.
                If IsLigneInterchange(j, FPS_PN_Sheet1) Then
                    FPS_PN_Sheet2.RowHeader.Cells(IndexSpread2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
                    FPS_PN_Sheet2.RowHeader.Cells(IndexSpread2, 0).Font = New Font(FPS_PN_Sheet2.RowHeader.DefaultStyle.Font, FontStyle.Italic)
                Else
                    FPS_PN_Sheet2.RowHeader.Cells(IndexSpread2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                    FPS_PN_Sheet2.RowHeader.Cells(IndexSpread2, 0).Font = New Font(FPS_PN_Sheet2.RowHeader.DefaultStyle.Font, FontStyle.Bold)
                End If


                ' INDEXLIGNE stores the Quotation.Lignes index of the source row. The alt/normal
                ' comparisons above read it back, and it ties the header row to its data line.
                FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_INDEXLIGNE).Value = FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value
                FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_PN).Value = FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_PN).Value
                FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_DESCRIPTION).Value = FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_DESCRIPTION).Value
                FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_COND).Value = FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_COND).Value


                ' When the unit cell is not a CSpreadCombo, the unit column on this new row is
                ' simply left unset.
                If TypeOf FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_SALEUOM).CellType Is CSpreadCombo Then
                    'Le document a encore des formats anciens et on n'a pas anancé la conversion
                    FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_SALEUOM).Value = CType(FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_SALEUOM).CellType, CSpreadCombo).SearchValue(FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_SALEUOM).Value)
                End If


                FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_QTY).Value = FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_QTY).Value
                FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_SALEUNITPRICE).Value = FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE).Value
                ' Currency, lead-time unit and incoterm are passed through the matching combo's
                ' SearchValue rather than copied raw. The two total-price currency columns below
                ' are copied as stored.
                FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_SALEUNITPRICE_CURRENCY).Value = ComboSpreadQuotationSaleUnitCurr.SearchValue(FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE_CURRENCY).Value)
                FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_TOTALSALEPRICE).Value = FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_TOTALSALEPRICE).Value
                FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_TOTALSALEPRICE_CURRENCY).Value = FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_TOTALSALEPRICE_CURRENCY).Value
                FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE).Value = FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE).Value
                FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).Value = FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).Value
                FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_SALELEADTIME).Value = FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_SALELEADTIME).Value
                FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_SALELEADTIMEUNIT).Value = ComboSpreadQuotationLeadTimeUnit.SearchValue(FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_SALELEADTIMEUNIT).Value)
                FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_SALEMOQ).Value = FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_SALEMOQ).Value
                FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_SALEMINQTY).Value = FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_SALEMINQTY).Value
                FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_SALEMAXQTY).Value = FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_SALEMAXQTY).Value
                FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_CERTIFICATION).Value = FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_CERTIFICATION).Value
                FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_INCOTERM).Value = ComboSpreadQuotationIncoterm.SearchValue(FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_INCOTERM).Value)
                FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_DISCOUNT).Value = FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_DISCOUNT).Value
                ' The header row's visibility comes from the source row's selection cell unless
                ' AfficherTout forces it on.
                FPS_PN_Sheet2.Rows(IndexSpread2).Visible = IIf(AfficherTout = True OrElse FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_SELECTION).Value = True, True, False)

                ' A line without a comment array gets no comment rows; IndexSpread2 still advances
                ' once at the end for its header row.
                If Quotation.Lignes(FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value).Commentaires Is Nothing = False Then

                    Dim Com As Integer

                    ' Comments are emitted in array order, not sorted by Rang.
                    For Com = 0 To Quotation.Lignes(FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value).Commentaires.GetUpperBound(0)

                        ' Entries with Rang 0 are skipped. Because INDEXCOM below stores the array
                        ' position, stored positions can have gaps (e.g. 0, 2).
                        If Quotation.Lignes(FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value).Commentaires(Com).Rang <> 0 Then

                            ' Adding the row and incrementing the index together keeps
                            ' IndexSpread2 pointing at the comment row just created.
                            FPS_PN_Sheet2.RowCount += 1
                            IndexSpread2 += 1
                            FPS_PN_Sheet2.Rows(IndexSpread2).Height = 36

                            ' The comment text cell spans all columns but one starting at the PN
                            ' column, giving the text the full row width.
                            FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_PN).ColumnSpan = FPS_PN_Sheet2.ColumnCount - 1
                            FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_PN).BackColor = Constantes.K_COLOR_SPREAD_EVENROWBACKCOLOR
                            ' Unlike the copied data cells, the comment cell is unlocked so the
                            ' user can edit the text in place.
                            FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_PN).Locked = False
                            ' A new TextCellType is created for each comment row, so each cell has
                            ' its own instance.
                            p = New FarPoint.Win.Spread.CellType.TextCellType
                            ' Comment text is limited to 500 characters, wraps by word, and shows
                            ' a vertical scrollbar within the 36-pixel-high row.
                            p.MaxLength = 500
                            p.Multiline = True
                            p.WordWrap = True
                            p.StringTrim = StringTrimming.EllipsisWord
                            p.ScrollBars = ScrollBars.Vertical
                            FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_PN).CellType = p
                            ' INDEXCOM and RANG record which entry of the line's Commentaires
                            ' array this row shows, so an edit can be written back to the right
                            ' comment.
                            FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_INDEXCOM).Value = Com
                            FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_RANG).Value = Quotation.Lignes(FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value).Commentaires(Com).Rang
                            ' The stored comment text is passed through AjouteRetourLigne before
                            ' display.
                            FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_PN).Value = AjouteRetourLigne(Quotation.Lignes(FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value).Commentaires(Com).valeur)

                            ' A comment row is shown or hidden together with the header row of its
                            ' line.
                            FPS_PN_Sheet2.Rows(IndexSpread2).Visible = IIf(AfficherTout = True OrElse FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_SELECTION).Value = True, True, False)

                        End If

                    Next


                End If
                ' The increment moves past the header row or the last comment row, restoring
                ' IndexSpread2 = RowCount for the next source row.
                IndexSpread2 += 1
            Else
                ' Split rows are the consecutive rows directly below the group row. ParentNormal
                ' walks them; the group row itself is never emitted.
                ParentNormal = j + 1
                Do While IsLigneSplit(ParentNormal, FPS_PN_Sheet1)

                    FPS_PN_Sheet2.RowCount += 1

                    FPS_PN_Sheet2.RowHeader.Cells(IndexSpread2, 0).CellType = getRowHeader(ValeurName)

                    If IsLigneInterchange(j, FPS_PN_Sheet1) Then
                        FPS_PN_Sheet2.RowHeader.Cells(IndexSpread2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
                        FPS_PN_Sheet2.RowHeader.Cells(IndexSpread2, 0).Font = New Font(FPS_PN_Sheet2.RowHeader.DefaultStyle.Font, FontStyle.Italic)
                    Else
                        FPS_PN_Sheet2.RowHeader.Cells(IndexSpread2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                        FPS_PN_Sheet2.RowHeader.Cells(IndexSpread2, 0).Font = New Font(FPS_PN_Sheet2.RowHeader.DefaultStyle.Font, FontStyle.Bold)
                    End If


                    FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_INDEXLIGNE).Value = FPS_PN_Sheet1.Cells(ParentNormal, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value
                    FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_PN).Value = FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_PN).Value
                    FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_DESCRIPTION).Value = FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_DESCRIPTION).Value
                    FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_COND).Value = FPS_PN_Sheet1.Cells(j, SAVE_FPS_COL_QUOTATION_PN_COND).Value

                    ' The unit cell type is checked on the split row, not the group row.
                    If TypeOf FPS_PN_Sheet1.Cells(ParentNormal, SAVE_FPS_COL_QUOTATION_PN_SALEUOM).CellType Is CSpreadCombo Then
                        'Le document a encore des formats anciens et on n'a pas anancé la conversion
                        FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_SALEUOM).Value = CType(FPS_PN_Sheet1.Cells(ParentNormal, SAVE_FPS_COL_QUOTATION_PN_SALEUOM).CellType, CSpreadCombo).SearchValue(FPS_PN_Sheet1.Cells(ParentNormal, SAVE_FPS_COL_QUOTATION_PN_SALEUOM).Value)
                    End If

                    FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_QTY).Value = FPS_PN_Sheet1.Cells(ParentNormal, SAVE_FPS_COL_QUOTATION_PN_QTY).Value
                    FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_SALEUNITPRICE).Value = FPS_PN_Sheet1.Cells(ParentNormal, SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE).Value
                    FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_SALEUNITPRICE_CURRENCY).Value = ComboSpreadQuotationSaleUnitCurr.SearchValue(FPS_PN_Sheet1.Cells(ParentNormal, SAVE_FPS_COL_QUOTATION_PN_SALEUNITPRICE_CURRENCY).Value)
                    FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_TOTALSALEPRICE).Value = FPS_PN_Sheet1.Cells(ParentNormal, SAVE_FPS_COL_QUOTATION_PN_TOTALSALEPRICE).Value
                    FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_TOTALSALEPRICE_CURRENCY).Value = FPS_PN_Sheet1.Cells(ParentNormal, SAVE_FPS_COL_QUOTATION_PN_TOTALSALEPRICE_CURRENCY).Value
                    FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE).Value = FPS_PN_Sheet1.Cells(ParentNormal, SAVE_FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE).Value
                    FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).Value = FPS_PN_Sheet1.Cells(ParentNormal, SAVE_FPS_COL_QUOTATION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).Value
                    FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_SALELEADTIME).Value = FPS_PN_Sheet1.Cells(ParentNormal, SAVE_FPS_COL_QUOTATION_PN_SALELEADTIME).Value
                    FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_SALELEADTIMEUNIT).Value = ComboSpreadQuotationLeadTimeUnit.SearchValue(FPS_PN_Sheet1.Cells(ParentNormal, SAVE_FPS_COL_QUOTATION_PN_SALELEADTIMEUNIT).Value)
                    FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_SALEMOQ).Value = FPS_PN_Sheet1.Cells(ParentNormal, SAVE_FPS_COL_QUOTATION_PN_SALEMOQ).Value
                    FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_SALEMINQTY).Value = FPS_PN_Sheet1.Cells(ParentNormal, SAVE_FPS_COL_QUOTATION_PN_SALEMINQTY).Value
                    FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_SALEMAXQTY).Value = FPS_PN_Sheet1.Cells(ParentNormal, SAVE_FPS_COL_QUOTATION_PN_SALEMAXQTY).Value
                    FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_CERTIFICATION).Value = FPS_PN_Sheet1.Cells(ParentNormal, SAVE_FPS_COL_QUOTATION_PN_CERTIFICATION).Value
                    FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_INCOTERM).Value = ComboSpreadQuotationIncoterm.SearchValue(FPS_PN_Sheet1.Cells(ParentNormal, SAVE_FPS_COL_QUOTATION_PN_INCOTERM).Value)
                    FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_DISCOUNT).Value = FPS_PN_Sheet1.Cells(ParentNormal, SAVE_FPS_COL_QUOTATION_PN_DISCOUNT).Value

                    ' Each split row's visibility follows its own selection cell, so rows under
                    ' one group can be shown or hidden independently.
                    FPS_PN_Sheet2.Rows(IndexSpread2).Visible = IIf(AfficherTout = True OrElse FPS_PN_Sheet1.Cells(ParentNormal, SAVE_FPS_COL_QUOTATION_PN_SELECTION).Value = True, True, False)

                    ' Comments are read from the split row's line, not from the group's line.
                    If Quotation.Lignes(FPS_PN_Sheet1.Cells(ParentNormal, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value).Commentaires Is Nothing = False Then

                        Dim Com As Integer

                        For Com = 0 To Quotation.Lignes(FPS_PN_Sheet1.Cells(ParentNormal, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value).Commentaires.GetUpperBound(0)

                            If Quotation.Lignes(FPS_PN_Sheet1.Cells(ParentNormal, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value).Commentaires(Com).Rang <> 0 Then

                                FPS_PN_Sheet2.RowCount += 1
                                IndexSpread2 += 1
                                FPS_PN_Sheet2.Rows(IndexSpread2).Height = 36

                                FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_INDEXCOM).Value = Com
                                FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_RANG).Value = Quotation.Lignes(FPS_PN_Sheet1.Cells(ParentNormal, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value).Commentaires(Com).Rang
                                FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_PN).Value = AjouteRetourLigne(Quotation.Lignes(FPS_PN_Sheet1.Cells(ParentNormal, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value).Commentaires(Com).valeur)
                                Dim CellType As FarPoint.Win.Spread.CellType.TextCellType
                                CellType = New FarPoint.Win.Spread.CellType.TextCellType
                                CellType.MaxLength = 500
                                CellType.Multiline = True
                                CellType.WordWrap = True
                                CellType.StringTrim = StringTrimming.EllipsisWord
                                CellType.ScrollBars = ScrollBars.Vertical
                                FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_PN).CellType = CellType
                                FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_PN).ColumnSpan = FPS_PN_Sheet2.ColumnCount - 1
                                FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_PN).BackColor = Constantes.K_COLOR_SPREAD_EVENROWBACKCOLOR
                                FPS_PN_Sheet2.Cells(IndexSpread2, Constantes.FPS_COL_QUOTATION_COMMENT_PN_PN).Locked = False

                                FPS_PN_Sheet2.Rows(IndexSpread2).Visible = IIf(AfficherTout = True OrElse FPS_PN_Sheet1.Cells(ParentNormal, SAVE_FPS_COL_QUOTATION_PN_SELECTION).Value = True, True, False)

                            End If

                        Next

                    End If

                    ' The increment moves past this split row's header or last comment row,
                    ' keeping IndexSpread2 equal to RowCount.
                    IndexSpread2 += 1

                    ParentNormal += 1
                    ' The walk stops at the last sheet row even if it is still a split row.
                    If ParentNormal = FPS_PN_Sheet1.RowCount Then Exit Do
                Loop

                ' Setting j to the last split row makes the For loop's Next resume at the first
                ' row after the group. Example: group at 3 with splits at 4 and 5 ends with
                ' ParentNormal = 6, so j = 5 and the loop continues at 6.
                j = ParentNormal - 1
            End If
        Next


    End Sub

#End Region


#End Region

End Class
