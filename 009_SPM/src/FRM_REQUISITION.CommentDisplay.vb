' Rebuilds the comment sheet (Sheet2) from the product lines on Sheet1 and the comment arrays held
' in Requisition.Lignes. Each product row on Sheet1 becomes a header row on Sheet2. The row header
' numbers base products 1, 2, … and labels alternatives "ALT n". Each comment with a nonzero Rang
' then gets an editable text row spanning the sheet below its header row. A group row on Sheet1
' expands into one header row per split row that follows it. Hidden INDEXLIGNE, INDEXCOM and RANG
' cells tie every Sheet2 row back to its requisition line and comment, and unselected products are
' hidden unless AfficherTout is True.
Imports SPM_Core.MdiManager
Imports AMS.TOOLS
Imports AMS.DocumentManager.AMS_Wizard.AMS_Wizard
Imports TalvoVia
Imports SpreadFonctions

Partial Public Class FRM_REQUISITION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, I_Document_InfosAble

    ''' <summary>
    ''' Clears and refills Sheet2 in one pass over Sheet1. NewRow always holds the next Sheet2 index
    ''' to write, and each row is added by growing RowCount by one first. So after each "RowCount +=
    ''' 1", NewRow equals RowCount - 1 and the cells written are in range. AfficherTout = True shows
    ''' rows of unselected products as well.
    ''' </summary>
    Private Sub AfficheCommentaires(Optional ByVal AfficherTout As Boolean = False)
        RefreshComment = False
        ' controle de tous les produit : s'il y a des commentaires, ajout de lignes
        Dim AddLig_Alt As Integer
        ' AddLig_Prod and AddLig_Alt hold the Sheet2 index of the last base-product and last
        ' alternative header rows, with -1 meaning none yet. AddLig_pn counts alternatives under
        ' the current base product, and NumProduit counts base products.
        Dim AddLig_Prod As Integer
        Dim num_pn As String
        Dim NewRow As Integer = 0
        ' Emptying Sheet2 first means repeated calls rebuild it from scratch instead of appending
        ' duplicates.
        FPS_REQUISITION_Sheet2.RowCount = 0
        Dim AddLig_pn As Integer
        Dim NumProduit As Integer = 0
        Dim Niveau_Saute As Boolean = False
        AddLig_pn = 0
        AddLig_Prod = -1
        AddLig_Alt = -1
        ' The upper bound is evaluated once, and r is reassigned inside the group branch to skip
        ' split rows already consumed.
        For r As Integer = 0 To FPS_REQUISITION_Sheet1.RowCount - 1
            'gestion des produits
            If Not FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_IDPN).Value = Nothing Then

                ' Niveau_Saute marks every Sheet2 row produced for this Sheet1 row, comments
                ' included, as hidden when the product is unchecked. It is reset at the end of
                ' each product row.
                If Not AfficherTout AndAlso FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_SELECTION).Value = False Then Niveau_Saute = True
                If LigneInterchange(r, FPS_REQUISITION_Sheet1) Then
                    If AddLig_Alt = -1 Then
                        AddLig_pn += 1
                    Else
                        ' Two consecutive alternatives with the same IDPN share a number. The IDPN
                        ' of the previous alternative is read through the requisition line index
                        ' stored in its Sheet2 INDEXLIGNE cell.
                        If Requisition.Lignes(FPS_REQUISITION_Sheet2.Cells(AddLig_Alt, FPS_COL_REQUISITION_COMMENT_PN_INDEXLIGNE).Value).IDPN <> FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_IDPN).Value Then AddLig_pn += 1
                    End If
                    ' Example: base A, alt X, alt X, alt Y gives the headers 1, ALT 1, ALT 1, ALT
                    ' 2.
                    num_pn = "ALT " & AddLig_pn
                    ' Recorded before the row is written. The INDEXLIGNE cell at this index is
                    ' filled later in this same iteration, so the next alternative can compare
                    ' against it.
                    AddLig_Alt = NewRow
                Else 'produit base
                    AddLig_pn = 0
                    If Not AddLig_Prod = -1 Then
                        ' A base product repeating the previous base product's IDPN keeps the same
                        ' number. Example: base A, base A, base B gives 1, 1, 2.
                        If Requisition.Lignes(FPS_REQUISITION_Sheet2.Cells(AddLig_Prod, FPS_COL_REQUISITION_COMMENT_PN_INDEXLIGNE).Value).IDPN <> FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_IDPN).Value Then NumProduit += 1
                    Else
                        ' The first base product seen starts the numbering at 1.
                        NumProduit += 1
                    End If
                    ' The integer is converted implicitly to its text form for the row header
                    ' label.
                    num_pn = NumProduit
                    AddLig_pn = 0
                    AddLig_Prod = NewRow
                    ' A new base product resets the alternative chain, so its first alternative is
                    ' numbered ALT 1 again.
                    AddLig_Alt = -1
                End If
                ' Non-group rows produce exactly one header row, filled from row r itself.
                If Not LigneGroupe(r, FPS_REQUISITION_Sheet1) Then
                    FPS_REQUISITION_Sheet2.RowCount += 1
                    ' The label built in num_pn is shown through a custom row-header cell type.
                    FPS_REQUISITION_Sheet2.RowHeader.Cells(NewRow, 0).CellType = getRowHeader(num_pn, Nothing)

                    'remplir la nouvelle ligne
                    If LigneInterchange(r, FPS_REQUISITION_Sheet1) Then
                        ' Alternatives are shown right-aligned in italics and base products
                        ' left-aligned in bold, so the hierarchy is visible in the header column.
                        FPS_REQUISITION_Sheet2.RowHeader.Cells(NewRow, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
                        FPS_REQUISITION_Sheet2.RowHeader.Cells(NewRow, 0).Font = New System.Drawing.Font(FPS_REQUISITION_Sheet2.RowHeader.DefaultStyle.Font, FontStyle.Italic)
                    Else
                        FPS_REQUISITION_Sheet2.RowHeader.Cells(NewRow, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                        FPS_REQUISITION_Sheet2.RowHeader.Cells(NewRow, 0).Font = New System.Drawing.Font(FPS_REQUISITION_Sheet2.RowHeader.DefaultStyle.Font, FontStyle.Bold)
                    End If
                    ' INDEXLIGNE stores the index into Requisition.Lignes. The numbering checks
                    ' above and the comment lookups below depend on it.
                    FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_INDEXLIGNE).Value = FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value
                    FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_PN).Value = FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_PN).Value
                    FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_DESCRIPTION).Value = FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_DESCRIPTION).Value
                    FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_COND).Value = FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_COND).Value
                    ' The unit of measure is converted to its display value only when the source
                    ' cell is a CSpreadCombo. Otherwise the Sheet2 cell stays empty.
                    If TypeOf FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_SALEUOM).CellType Is CSpreadCombo Then
                        FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_SALEUOM).Value = CType(FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_SALEUOM).CellType, CSpreadCombo).SearchValue(FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_SALEUOM).Value)
                    End If
                    FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_QTY).Value = FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_QTY).Value
                    FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_SALEUNITPRICE).Value = FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE).Value
                    ' Currency, lead-time unit and incoterm are stored as codes on Sheet1. The
                    ' form-level combos turn them into display text through SearchValue.
                    FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_SALEUNITPRICE_CURRENCY).Value = ComboSpreadRequisitionSaleUnitCurr.SearchValue(FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE_CURRENCY).Value)
                    ' Width is a column property, so this reapplies the same width for every row
                    ' written. The group branch below does not repeat it.
                    FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_SALEUNITPRICE_CURRENCY).Column.Width = FPS_COLWIDTH_PRICE
                    FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_TOTALSALEPRICE).Value = FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE).Value
                    FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_TOTALSALEPRICE_CURRENCY).Value = FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE_CURRENCY).Value
                    FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE).Value = FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE).Value
                    FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).Value = FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).Value
                    FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_SALELEADTIME).Value = FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_SALELEADTIME).Value
                    FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_SALELEADTIMEUNIT).Value = ComboSpreadRequisitionLeadTimeUnit.SearchValue(FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_SALELEADTIMEUNIT).Value)
                    FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_SALEMOQ).Value = FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_SALEMOQ).Value
                    FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_SALEMINQTY).Value = FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_SALEMINQTY).Value
                    FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_SALEMAXQTY).Value = FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_SALEMAXQTY).Value
                    FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_CERTIFICATION).Value = FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION).Value
                    FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_INCOTERM).Value = ComboSpreadRequisitionIncoterm.SearchValue(FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_INCOTERM).Value)
                    FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_DISCOUNT).Value = FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_DISCOUNT).Value


                    ' Hiding rather than skipping keeps the numbering and row indexes identical
                    ' whether or not AfficherTout is set.
                    If Niveau_Saute Then FPS_REQUISITION_Sheet2.Rows(NewRow).Visible = False

                    'ajout des commentaires en dessous
                    If Not Requisition.Lignes(FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Commentaires Is Nothing Then
                        ' Commentaires may be Nothing when a line has no comments, which is
                        ' checked just above. GetUpperBound(0) covers every element of the array.
                        For j As Integer = 0 To Requisition.Lignes(FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Commentaires.GetUpperBound(0)
                            ' Comments whose Rang is 0 get no row.
                            If Not Requisition.Lignes(FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Commentaires(j).Rang = 0 Then
                                FPS_REQUISITION_Sheet2.RowCount += 1
                                ' NewRow moves onto the row just added, so after the loop it
                                ' points at the last comment row, not past it.
                                NewRow += 1
                                ' The fixed height of 36 gives the multiline text cell room for a
                                ' few wrapped lines.
                                FPS_REQUISITION_Sheet2.Rows(NewRow).Height = 36
                                ' The comment cell spans from the PN column across ColumnCount - 1
                                ' columns, forming one wide text area.
                                FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_PN).ColumnSpan = FPS_REQUISITION_Sheet2.ColumnCount - 1

                                FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_PN).BackColor = K_COLOR_SPREAD_EVENROWBACKCOLOR
                                ' Unlocking only this cell makes the comment text editable while
                                ' the copied product values stay locked.
                                FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_PN).Locked = False
                                Dim celltext As New FarPoint.Win.Spread.CellType.TextCellType
                                ' The text cell caps input at 500 characters and wraps words. Text
                                ' that does not fit ends with an ellipsis at a word boundary, and
                                ' a vertical scrollbar is offered.
                                celltext.MaxLength = 500
                                celltext.Multiline = True
                                celltext.WordWrap = True
                                celltext.StringTrim = StringTrimming.EllipsisWord
                                celltext.ScrollBars = ScrollBars.Vertical
                                FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_PN).CellType = celltext

                                ' INDEXCOM keeps j and RANG keeps the comment's Rang. Together
                                ' with INDEXLIGNE on the header row, they locate the edited
                                ' comment in Requisition.Lignes(...).Commentaires.
                                FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_INDEXCOM).Value = j
                                FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_RANG).Value = Requisition.Lignes(FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Commentaires(j).Rang
                                ' The stored comment value passes through AjouteRetourLigne before
                                ' display.
                                FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_PN).Value = AjouteRetourLigne(Requisition.Lignes(FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Commentaires(j).Valeur)
                                If Niveau_Saute Then
                                    FPS_REQUISITION_Sheet2.Rows(NewRow).Visible = False
                                End If

                            End If

                        Next
                    End If

                    ' Moves past the last row written, whether header or comment, so NewRow is
                    ' again the next free index.
                    NewRow += 1

                Else
                    'GERER L'AJOUT DES COMMENTAIRE EN DESSOUS POUR LE GROUPE
                    Dim rr As Integer = r + 1
                    ' Every split row directly after the group row becomes its own header row with
                    ' the group's label. The loop stops at the first row that is not a split row.
                    Do While LigneSplit(rr, FPS_REQUISITION_Sheet1) 'pas de ligne vide entre, donc pas de rupture de groupe
                        'Ajout nouvelle ligne -1 car si LigneVide alors on incremente r et on refait tourner la boucle
                        FPS_REQUISITION_Sheet2.RowCount += 1

                        ' All split rows of a group share the same num_pn, and their style follows
                        ' the group row r.
                        FPS_REQUISITION_Sheet2.RowHeader.Cells(NewRow, 0).CellType = getRowHeader(num_pn, Nothing)

                        'remplir la nouvelle ligne
                        If LigneInterchange(r, FPS_REQUISITION_Sheet1) Then
                            FPS_REQUISITION_Sheet2.RowHeader.Cells(NewRow, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
                            FPS_REQUISITION_Sheet2.RowHeader.Cells(NewRow, 0).Font = New System.Drawing.Font(FPS_REQUISITION_Sheet2.RowHeader.DefaultStyle.Font, FontStyle.Italic)
                        Else
                            FPS_REQUISITION_Sheet2.RowHeader.Cells(NewRow, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                            FPS_REQUISITION_Sheet2.RowHeader.Cells(NewRow, 0).Font = New System.Drawing.Font(FPS_REQUISITION_Sheet2.RowHeader.DefaultStyle.Font, FontStyle.Bold)
                        End If
                        ' INDEXLIGNE points to the split row's requisition line, not the group's.
                        ' Its comments are the ones listed below this header.
                        FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_INDEXLIGNE).Value = FPS_REQUISITION_Sheet1.Cells(rr, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value
                        ' Part number, description and condition come from the group row r, while
                        ' quantities, prices and terms below come from the split row rr.
                        FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_PN).Value = FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_PN).Value
                        FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_DESCRIPTION).Value = FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_DESCRIPTION).Value
                        FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_COND).Value = FPS_REQUISITION_Sheet1.Cells(r, SAVE_FPS_COL_REQUISITION_PN_COND).Value
                        ' As in the single-row case, the unit of measure is filled only when the
                        ' split row's cell is a CSpreadCombo.
                        If TypeOf FPS_REQUISITION_Sheet1.Cells(rr, SAVE_FPS_COL_REQUISITION_PN_SALEUOM).CellType Is CSpreadCombo Then
                            FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_SALEUOM).Value = CType(FPS_REQUISITION_Sheet1.Cells(rr, SAVE_FPS_COL_REQUISITION_PN_SALEUOM).CellType, CSpreadCombo).SearchValue(FPS_REQUISITION_Sheet1.Cells(rr, SAVE_FPS_COL_REQUISITION_PN_SALEUOM).Value)
                        End If
                        FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_QTY).Value = FPS_REQUISITION_Sheet1.Cells(rr, SAVE_FPS_COL_REQUISITION_PN_QTY).Value
                        FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_SALEUNITPRICE).Value = FPS_REQUISITION_Sheet1.Cells(rr, SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE).Value
                        FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_SALEUNITPRICE_CURRENCY).Value = ComboSpreadRequisitionSaleUnitCurr.SearchValue(FPS_REQUISITION_Sheet1.Cells(rr, SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE_CURRENCY).Value)
                        FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_TOTALSALEPRICE).Value = FPS_REQUISITION_Sheet1.Cells(rr, SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE).Value
                        FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_TOTALSALEPRICE_CURRENCY).Value = FPS_REQUISITION_Sheet1.Cells(rr, SAVE_FPS_COL_REQUISITION_PN_TOTALSALEPRICE_CURRENCY).Value
                        FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE).Value = FPS_REQUISITION_Sheet1.Cells(rr, SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE).Value
                        FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).Value = FPS_REQUISITION_Sheet1.Cells(rr, SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE_CURRENCY).Value
                        FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_SALELEADTIME).Value = FPS_REQUISITION_Sheet1.Cells(rr, SAVE_FPS_COL_REQUISITION_PN_SALELEADTIME).Value
                        FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_SALELEADTIMEUNIT).Value = ComboSpreadRequisitionLeadTimeUnit.SearchValue(FPS_REQUISITION_Sheet1.Cells(rr, SAVE_FPS_COL_REQUISITION_PN_SALELEADTIMEUNIT).Value)
                        FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_SALEMOQ).Value = FPS_REQUISITION_Sheet1.Cells(rr, SAVE_FPS_COL_REQUISITION_PN_SALEMOQ).Value
                        FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_SALEMINQTY).Value = FPS_REQUISITION_Sheet1.Cells(rr, SAVE_FPS_COL_REQUISITION_PN_SALEMINQTY).Value
                        FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_SALEMAXQTY).Value = FPS_REQUISITION_Sheet1.Cells(rr, SAVE_FPS_COL_REQUISITION_PN_SALEMAXQTY).Value
                        FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_CERTIFICATION).Value = FPS_REQUISITION_Sheet1.Cells(rr, SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION).Value
                        FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_INCOTERM).Value = ComboSpreadRequisitionIncoterm.SearchValue(FPS_REQUISITION_Sheet1.Cells(rr, SAVE_FPS_COL_REQUISITION_PN_INCOTERM).Value)
                        FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_DISCOUNT).Value = FPS_REQUISITION_Sheet1.Cells(rr, SAVE_FPS_COL_REQUISITION_PN_DISCOUNT).Value

                        ' Visibility follows the group row's selection, so every split row of an
                        ' unchecked group is hidden along with its comments.
                        If Niveau_Saute Then FPS_REQUISITION_Sheet2.Rows(NewRow).Visible = False

                        ' ajoute du commentaire produit------------------------------------------------------------------------------------

                        If Not Requisition.Lignes(FPS_REQUISITION_Sheet1.Cells(rr, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Commentaires Is Nothing Then
                            ' The same comment rows as for a single product are built, but from
                            ' the split row's requisition line. The cell is filled before its cell
                            ' type and span are set.
                            For j As Integer = 0 To Requisition.Lignes(FPS_REQUISITION_Sheet1.Cells(rr, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Commentaires.GetUpperBound(0)
                                If Not Requisition.Lignes(FPS_REQUISITION_Sheet1.Cells(rr, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Commentaires(j).Rang = 0 Then
                                    FPS_REQUISITION_Sheet2.RowCount += 1
                                    NewRow += 1
                                    FPS_REQUISITION_Sheet2.Rows(NewRow).Height = 36
                                    FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_INDEXCOM).Value = j
                                    FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_RANG).Value = Requisition.Lignes(FPS_REQUISITION_Sheet1.Cells(rr, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Commentaires(j).Rang
                                    FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_PN).Value = AjouteRetourLigne(Requisition.Lignes(FPS_REQUISITION_Sheet1.Cells(rr, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Commentaires(j).Valeur)
                                    Dim celltext As New FarPoint.Win.Spread.CellType.TextCellType
                                    celltext.MaxLength = 500
                                    celltext.Multiline = True
                                    celltext.WordWrap = True
                                    celltext.StringTrim = StringTrimming.EllipsisWord
                                    celltext.ScrollBars = ScrollBars.Vertical
                                    FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_PN).CellType = celltext
                                    ' The comment cell spans the sheet and is unlocked as in the
                                    ' single-row branch, keeping both kinds of comment rows
                                    ' editable in the same way.
                                    FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_PN).ColumnSpan = FPS_REQUISITION_Sheet2.ColumnCount - 1
                                    FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_PN).BackColor = K_COLOR_SPREAD_EVENROWBACKCOLOR
                                    FPS_REQUISITION_Sheet2.Cells(NewRow, FPS_COL_REQUISITION_COMMENT_PN_PN).Locked = False

                                    If Niveau_Saute Then
                                        FPS_REQUISITION_Sheet2.Rows(NewRow).Visible = False
                                    End If
                                End If
                            Next
                        End If
                        ' fin ajoute du commentaire produit------------------------------------------------------------------------------------

                        NewRow += 1
                        ' rr moves to the next Sheet1 row. Reaching RowCount ends the loop before
                        ' LigneSplit is asked about a row past the end.
                        rr += 1
                        If rr = FPS_REQUISITION_Sheet1.RowCount Then Exit Do
                    Loop
                    ' rr is the first row not consumed by this group. Setting r to rr - 1 makes
                    ' the For loop's Next resume exactly there, so split rows are never processed
                    ' a second time as products.
                    r = rr - 1
                End If
                ' Reset here so the next Sheet1 row's visibility is decided by its own selection
                ' cell only.
                Niveau_Saute = False
            End If
        Next
    End Sub

End Class
