' Event handlers for the delivery lines grid, kept in sync with the Expedition.Lignes records
' through the hidden INDEX column. Header clicks toggle optional column groups and fold or unfold
' the rows under a group row. Right-click selection feeds the selection handler, which sets which
' context-menu items are enabled, and double-click reuses that enabled state. Edits to the
' delivered quantity or unit of measure are written back to Expedition.Lignes and EtatsLignes, may
' split a serialised line into one record per unit, and trigger a recount of the group totals. The
' ChargementEnCours flag stops the handler's own cell writes from being handled as new edits.
Imports TalvoVia

Imports PeldeRex.SpreadTool
Imports SPM_Core.Module1
Imports SPM_Core.Constantes
Imports FarPoint.Win.Spread.CellType
Imports SPMStatus_Library
Imports FarPoint.Win


Partial Public Class FRM_DELIVERY
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, IDoc


#Region "Attributs"

#Region "Spread"

    ''' <summary>
    ''' Handles three kinds of click: a right-click on a data cell, a click on a column header that
    ''' carries a toggle state in its Tag, and a click on a row header, which folds or unfolds
    ''' content rows.
    ''' </summary>
    Private Sub FPS_DELIVERY_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_DELIVERY.CellClick

        Dim Col As Integer

        ' Data cells only; header clicks go to the Else branch.
        If Not e.ColumnHeader And Not e.RowHeader Then

            If e.Button = Windows.Forms.MouseButtons.Right Then

                ' A right-click outside the current selection replaces it with the clicked row, so
                ' the context menu acts on that row. A right-click inside an existing multi-row
                ' selection keeps that selection. With -1 as the column and column count, the
                ' selection covers the whole row.
                If Not FPS_DELIVERY_Sheet1.IsSelected(e.Row, -1) Then


                    FPS_DELIVERY_Sheet1.ClearSelection()
                    FPS_DELIVERY_Sheet1.ActiveRowIndex = e.Row
                    FPS_DELIVERY_Sheet1.AddSelection(e.Row, -1, 1, -1)


                    ' Runs the menu-enabling logic for the row just selected, so the context menu
                    ' shows the right items when it opens.
                    FPS_DELIVERY_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, FPS_DELIVERY_Sheet1.GetSelection(0)))

                End If

            End If

        Else

            ' A column header with no Tag has no collapsible group and is ignored.
            If e.ColumnHeader And FPS_DELIVERY_Sheet1.ColumnHeader.Cells(0, e.Column).Tag <> Nothing Then

                ' The Tag toggles between Ferme and Ouvert, and the button picture follows it:
                ' Expand for an open group, Collapse for a closed one.
                If FPS_DELIVERY_Sheet1.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ferme Then

                    FPS_DELIVERY_Sheet1.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ouvert
                    CType(FPS_DELIVERY_Sheet1.ColumnHeader.Cells(0, e.Column).CellType, ButtonCellType).Picture = images.GetObject("Expand")

                Else

                    FPS_DELIVERY_Sheet1.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ferme
                    CType(FPS_DELIVERY_Sheet1.ColumnHeader.Cells(0, e.Column).CellType, ButtonCellType).Picture = images.GetObject("Collapse")

                End If

                ' The new Tag state decides visibility. On opening, each dependent column takes
                ' its configured *_VISIBLE flag rather than True, so a column switched off by
                ' configuration stays hidden.
                Select Case e.Column

                    Case SAVE_FPS_COL_DELIVERY_PN

                        If FPS_DELIVERY_Sheet1.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ouvert Then

                            FPS_DELIVERY_Sheet1.Columns(SAVE_FPS_COL_DELIVERY_DESCRIPTION).Visible = FPS_COL_DELIVERY_DESCRIPTION_VISIBLE

                        Else

                            FPS_DELIVERY_Sheet1.Columns(SAVE_FPS_COL_DELIVERY_DESCRIPTION).Visible = False

                        End If

                    ' The SN header controls the batch, IN, the three date columns and the
                    ' characteristic columns.
                    Case SAVE_FPS_COL_DELIVERY_SN

                        If FPS_DELIVERY_Sheet1.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ouvert Then

                            FPS_DELIVERY_Sheet1.Columns(SAVE_FPS_COL_DELIVERY_BN).Visible = FPS_COL_DELIVERY_BN_VISIBLE
                            FPS_DELIVERY_Sheet1.Columns(SAVE_FPS_COL_DELIVERY_IN).Visible = FPS_COL_DELIVERY_IN_VISIBLE
                            FPS_DELIVERY_Sheet1.Columns(SAVE_FPS_COL_DELIVERY_MANUFDATE).Visible = FPS_COL_DELIVERY_MANUFDATE_VISIBLE
                            FPS_DELIVERY_Sheet1.Columns(SAVE_FPS_COL_DELIVERY_CUREDATE).Visible = FPS_COL_DELIVERY_CUREDATE_VISIBLE
                            FPS_DELIVERY_Sheet1.Columns(SAVE_FPS_COL_DELIVERY_EXPDATE).Visible = FPS_COL_DELIVERY_EXPDATE_VISIBLE

                            ' Characteristic columns are a contiguous block. If the block starts
                            ' at column 20 and NBCHARACTERISTIC is 3, columns 20, 21 and 22 are
                            ' shown. The block is left untouched when there are none or when they
                            ' are configured hidden.
                            If FPS_COL_DELIVERY_NBCHARACTERISTIC <> 0 AndAlso FPS_COL_DELIVERY_CHARACTERISTIC_VISIBLE Then

                                For Col = SAVE_FPS_COL_DELIVERY_CHARACTERISTIC To SAVE_FPS_COL_DELIVERY_CHARACTERISTIC + FPS_COL_DELIVERY_NBCHARACTERISTIC - 1

                                    FPS_DELIVERY_Sheet1.Columns(Col).Visible = FPS_COL_DELIVERY_CHARACTERISTIC_VISIBLE

                                Next

                            End If

                        Else

                            FPS_DELIVERY_Sheet1.Columns(SAVE_FPS_COL_DELIVERY_BN).Visible = False
                            FPS_DELIVERY_Sheet1.Columns(SAVE_FPS_COL_DELIVERY_IN).Visible = False
                            FPS_DELIVERY_Sheet1.Columns(SAVE_FPS_COL_DELIVERY_MANUFDATE).Visible = False
                            FPS_DELIVERY_Sheet1.Columns(SAVE_FPS_COL_DELIVERY_CUREDATE).Visible = False
                            FPS_DELIVERY_Sheet1.Columns(SAVE_FPS_COL_DELIVERY_EXPDATE).Visible = False

                            ' Hides the same block that the opening branch shows, under the same
                            ' condition.
                            If FPS_COL_DELIVERY_NBCHARACTERISTIC <> 0 AndAlso FPS_COL_DELIVERY_CHARACTERISTIC_VISIBLE Then

                                For Col = SAVE_FPS_COL_DELIVERY_CHARACTERISTIC To SAVE_FPS_COL_DELIVERY_CHARACTERISTIC + FPS_COL_DELIVERY_NBCHARACTERISTIC - 1

                                    FPS_DELIVERY_Sheet1.Columns(Col).Visible = False

                                Next

                            End If

                        End If

                End Select

            Else

                ' Row header clicks on an empty sheet do nothing.
                If e.RowHeader AndAlso FPS_DELIVERY_Sheet1.RowCount <> 0 Then

                    PlieDeplieLigneDeContenu(e.Row)

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Folds or unfolds the content rows that follow a group row. Content rows are the consecutive
    ''' rows under idxLigne whose PN cell is empty. The visibility of the first row below decides
    ''' the direction.
    ''' </summary>
    Private Sub PlieDeplieLigneDeContenu(ByVal idxLigne As Integer)

        Dim row As Integer

        ' Only a row header holding a button with a picture marks a group row; every other row
        ' header click is ignored.
        If Not TypeOf FPS_DELIVERY_Sheet1.RowHeader.Cells(idxLigne, 0).CellType Is ButtonCellType Then Exit Sub

        If CType(FPS_DELIVERY_Sheet1.RowHeader.Cells(idxLigne, 0).CellType, ButtonCellType).Picture Is Nothing Then Exit Sub

        row = idxLigne + 1

        ' Example of folding: with group row 4, rows 5 and 6 with no PN and row 7 with a PN, rows
        ' 5 and 6 are hidden and the loop stops at row 7.
        If FPS_DELIVERY_Sheet1.Rows(row).Visible Then

            Do While FPS_DELIVERY_Sheet1.Cells(row, SAVE_FPS_COL_DELIVERY_PN).Value = Nothing

                FPS_DELIVERY_Sheet1.Rows(row).Visible = False

                ' Stops at the last row of the sheet, so the index never passes RowCount - 1.
                If row <> FPS_DELIVERY_Sheet1.RowCount - 1 Then

                    row += 1

                Else

                    Exit Do

                End If

            Loop

            ' The Collapse picture marks a folded group, the same convention the column headers
            ' use.
            CType(FPS_DELIVERY_Sheet1.RowHeader.Cells(idxLigne, 0).CellType, ButtonCellType).Picture = images.GetObject("Collapse")

        Else

            ' Unfolding shows consecutive hidden rows until it reaches a visible one, which is
            ' normally the next group or main row.
            Do While Not FPS_DELIVERY_Sheet1.Rows(row).Visible

                FPS_DELIVERY_Sheet1.Rows(row).Visible = True

                If row <> FPS_DELIVERY_Sheet1.RowCount - 1 Then

                    row += 1

                Else

                    Exit Do

                End If

            Loop

            CType(FPS_DELIVERY_Sheet1.RowHeader.Cells(idxLigne, 0).CellType, ButtonCellType).Picture = images.GetObject("Expand")

        End If

    End Sub

    ''' <summary>
    ''' A double-click on a data cell opens the PN information, but only for delivery types above 1.
    ''' It also requires the PN-infos menu item to be enabled, so it follows the same selection
    ''' rules as the context menu.
    ''' </summary>
    Private Sub FPS_DELIVERY_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_DELIVERY.CellDoubleClick

        If CBX_DELIVERYTYPE.SelectedValue > 1 Then

            If Not e.ColumnHeader And Not e.RowHeader Then

                If CTXMNU_DELIVERY_PNINFOS.Enabled Then

                    CTXMNU_DELIVERY_PNINFOS_Click(sender, New System.EventArgs())

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Sets the enabled state of the context-menu items from the number of selected rows and the
    ''' opening mode. Items are changed only while visible, so a hidden item keeps its current
    ''' state.
    ''' </summary>
    Private Sub FPS_DELIVERY_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_DELIVERY.SelectionChanged

        Dim nbRowsSelected As Integer = 0
        Dim i As Integer

        ' Adds up the rows of every selection range. For example, ranges of 2 and 3 rows give 5.
        For i = 0 To FPS_DELIVERY_Sheet1.GetSelections.GetUpperBound(0)

            nbRowsSelected += FPS_DELIVERY_Sheet1.GetSelections(i).RowCount

        Next

        Select Case ModeOuverture

            ' In NORMAL mode both branches enable the view items, whatever the count, while
            ' duplicate and PN infos are always disabled.
            Case ModeOuverture.NORMAL

                If nbRowsSelected = 1 Then

                    If CTXMNU_DELIVERY_VIEW.Visible Then

                        CTXMNU_DELIVERY_VIEW.Enabled = True

                    End If

                    If CTXMNU_DELIVERY_VIEW_PN.Visible Then

                        CTXMNU_DELIVERY_VIEW_PN.Enabled = True

                    End If

                    If CTXMNU_DELIVERY_VIEW_RF.Visible Then

                        CTXMNU_DELIVERY_VIEW_RF.Enabled = True

                    End If

                Else

                    If CTXMNU_DELIVERY_VIEW.Visible Then

                        CTXMNU_DELIVERY_VIEW.Enabled = True

                    End If

                    If CTXMNU_DELIVERY_VIEW_PN.Visible Then

                        CTXMNU_DELIVERY_VIEW_PN.Enabled = True

                    End If

                    If CTXMNU_DELIVERY_VIEW_RF.Visible Then

                        CTXMNU_DELIVERY_VIEW_RF.Enabled = True

                    End If

                End If

                If CTXMNU_DELIVERY_DUPLICATE.Visible Then

                    CTXMNU_DELIVERY_DUPLICATE.Enabled = False

                End If

                If CTXMNU_DELIVERY_PNINFOS.Visible Then

                    CTXMNU_DELIVERY_PNINFOS.Enabled = False

                End If

            Case Else

                ' In the other modes a single selected row enables viewing. It also enables
                ' duplication unless the active row is a group row, and enables PN infos for
                ' delivery types above 1.
                If nbRowsSelected = 1 Then

                    If CTXMNU_DELIVERY_VIEW.Visible Then

                        CTXMNU_DELIVERY_VIEW.Enabled = True

                    End If

                    If CTXMNU_DELIVERY_VIEW_PN.Visible Then

                        CTXMNU_DELIVERY_VIEW_PN.Enabled = True

                    End If

                    If CTXMNU_DELIVERY_VIEW_RF.Visible Then

                        CTXMNU_DELIVERY_VIEW_RF.Enabled = True

                    End If

                    If CTXMNU_DELIVERY_DUPLICATE.Visible Then

                        CTXMNU_DELIVERY_DUPLICATE.Enabled = Not LigneGroupe(FPS_DELIVERY_Sheet1.ActiveRowIndex, FPS_DELIVERY_Sheet1)

                    End If

                    ' This check is outside the Visible test, so on a kit work order duplication
                    ' is disabled even after the line above enabled it.
                    If Expedition.m_idKit_WorkOrder > 0 Then
                        'le menu 'Dupliquer' ne doit pas être cliquable dans le cas du kitting on ne veut pas que l'utilisateur puisse avoir plusieurs ligne sur une expédition
                        'pour le meme produit
                        CTXMNU_DELIVERY_DUPLICATE.Enabled = False

                    End If

                    If CTXMNU_DELIVERY_PNINFOS.Visible Then

                        CTXMNU_DELIVERY_PNINFOS.Enabled = CBX_DELIVERYTYPE.SelectedValue > 1

                    End If

                Else

                    ' With zero or several rows selected, only the RF view stays enabled among the
                    ' view items.
                    If CTXMNU_DELIVERY_VIEW.Visible Then

                        CTXMNU_DELIVERY_VIEW.Enabled = False

                    End If

                    If CTXMNU_DELIVERY_VIEW_PN.Visible Then

                        CTXMNU_DELIVERY_VIEW_PN.Enabled = False

                    End If

                    If CTXMNU_DELIVERY_VIEW_RF.Visible Then

                        CTXMNU_DELIVERY_VIEW_RF.Enabled = True

                    End If

                    If CTXMNU_DELIVERY_DUPLICATE.Visible Then

                        CTXMNU_DELIVERY_DUPLICATE.Enabled = False

                    End If

                    If Expedition.m_idKit_WorkOrder > 0 Then
                        'si plusieurs lignes ne sont pas selectionnees, on ne peut pas dupliquer
                        CTXMNU_DELIVERY_DUPLICATE.Enabled = False
                    End If

                    If CTXMNU_DELIVERY_PNINFOS.Visible Then

                        CTXMNU_DELIVERY_PNINFOS.Enabled = False

                    End If

                End If

        End Select

        ' Copying PNs needs at least one selected row, in any mode.
        If nbRowsSelected > 0 Then

            CTXMNU_DELIVERY_PNCOPY.Enabled = True

        Else

            CTXMNU_DELIVERY_PNCOPY.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Applies user edits of the delivered quantity or delivered UOM to the Expedition.Lignes
    ''' record that the row's INDEX cell points to. It then marks that record as changed in
    ''' EtatsLignes.
    ''' </summary>
    Private Sub FPS_PN_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_DELIVERY_Sheet1.CellChanged

        '20100609 ajout des num de série
        Dim RowIdx As Integer = e.Row

        Dim Indice As Integer
        ' The handler writes grid cells itself. Setting ChargementEnCours first makes any
        ' CellChanged raised by those writes skip all processing until the flag is cleared at the
        ' end.
        If ChargementEnCours = False Then
            ChargementEnCours = True

            ' The INDEX cell holds the position of the row's record in Expedition.Lignes, and
            ' EtatsLignes uses the same position.
            Indice = FPS_DELIVERY_Sheet1.Cells(e.Row, SAVE_FPS_COL_DELIVERY_INDEX).Value

            Select Case e.Column
                Case SAVE_FPS_COL_DELIVERY_DELIVEREDQTY
                    Dim Qte As Decimal = FPS_DELIVERY_Sheet1.Cells(e.Row, e.Column).Value
                    Dim DernierneLigneQte As Decimal
                    Dim PosRangPrincipale As Integer

                    'gestion du cas ou l'utilisateur rentre une valeur à la ligne fils
                    'dans ce cas, on remonte jusqu'à la ligne principale
                    If LigneSplit(e.Row, FPS_DELIVERY_Sheet1) OrElse LigneInterchange(e.Row, FPS_DELIVERY_Sheet1) Then
                        ' Walks upward to the nearest row that is a main row and not a split row.
                        ' Example: with a main row 3 and split rows 4 and 5, an edit on row 5
                        ' passes row 4 and stops at row 3.
                        PosRangPrincipale = e.Row - 1
                        Do While Not LignePrincipale(PosRangPrincipale, FPS_DELIVERY_Sheet1) OrElse LigneSplit(PosRangPrincipale, FPS_DELIVERY_Sheet1)
                            PosRangPrincipale -= 1
                        Loop
                    Else
                        PosRangPrincipale = e.Row
                    End If


                    ' The quantity is taken from the changed cell, whatever the source of the
                    ' change.
                    DernierneLigneQte = Qte
                    Dim LigneSplitModifiee As Boolean = False

                    ' An edit on a plain row turns it into a group row with index 2. Its group
                    ' information is filled from the INDEX of the row below, and its selection
                    ' cell is unlocked.
                    If Not LigneSplit(RowIdx, FPS_DELIVERY_Sheet1) Then
                        AfficheLigneGroupe(RowIdx, FPS_DELIVERY_Sheet1, 2)
                        AfficheInfosLigneGroupe(FPS_DELIVERY_Sheet1.Cells(RowIdx + 1, SAVE_FPS_COL_DELIVERY_INDEX).Value, RowIdx, FPS_DELIVERY_Sheet1)
                        FPS_DELIVERY_Sheet1.Cells(RowIdx, SAVE_FPS_COL_DELIVERY_SELECTION).Locked = False

                        ' From here RowIdx is the row below the new group row. Its selection cell
                        ' is spanned over 7 columns, and it is drawn as a split row.
                        RowIdx += 1
                        Me.FPS_DELIVERY_Sheet1.AddSpanCell(RowIdx, SAVE_FPS_COL_DELIVERY_SELECTION, 1, 7)
                        ' A serialised line puts a quantity of 1 on the split row and its record.
                        If Expedition.Lignes(Indice).Serialise Then
                            Expedition.Lignes(Indice).QteExpediee = 1
                            FPS_DELIVERY_Sheet1.Cells(RowIdx, e.Column).Value = 1
                        End If
                        AfficheLigneSplit(RowIdx, FPS_DELIVERY_Sheet1)

                        LigneSplitModifiee = True
                    End If

                    ' Non-serialised lines, and serialised lines with a quantity of 1 or less,
                    ' stay a single record that takes the typed quantity.
                    If (Not Expedition.Lignes(Indice).Serialise) OrElse (DernierneLigneQte <= 1) Then

                        If Not LigneSplitModifiee Then

                            Dim UOMIDX As Integer = CType(CType(FPS_DELIVERY_Sheet1.Cells(RowIdx, SAVE_FPS_COL_DELIVERY_DELIVEREDUOM).CellType, CSpreadCombo).getIndexFromValue(FPS_DELIVERY_Sheet1.Cells(RowIdx, SAVE_FPS_COL_DELIVERY_DELIVEREDUOM).Value), Integer)
                            Dim MaxDeliver As Decimal

                            If TypeOf FPS_DELIVERY_Sheet1.Cells(RowIdx, SAVE_FPS_COL_DELIVERY_DELIVEREDUOM).CellType Is CSpreadCombo Then
                                MaxDeliver = Expedition.Lignes(Indice).UOM(UOMIDX).Valeur
                            End If

                            ' Recounts the group totals from the main row found above. This is
                            ' skipped when the split row was just created.
                            RecalculSommeDesQteLgnGroupe(PosRangPrincipale)
                        End If

                        ' Renumbers the displayed items before the record is updated.
                        AfficheNumeroItem()
                        Expedition.Lignes(Indice).QteExpediee = DernierneLigneQte
                        EtatsLignes(Indice) = Etat.Change

                    Else

                        ' A serialised line with a quantity above 1 gets one extra record per
                        ' extra unit. Example: with upper bound 9 and a quantity of 3, DernierIdx
                        ' is 10 and the array grows to upper bound 11, adding records 10 and 11.
                        Dim DernierIdx As Integer = Expedition.Lignes.GetUpperBound(0) + 1
                        'on redimentionne sur un valeur Maximum
                        ReDim Preserve Expedition.Lignes(CInt(Expedition.Lignes.GetUpperBound(0) + DernierneLigneQte - 1))
                        ' EtatsLignes is resized to the same bound, so a record and its state keep
                        ' sharing one index.
                        ReDim Preserve EtatsLignes(Expedition.Lignes.GetUpperBound(0))

                        'on recopie le 1er exact
                        For i As Integer = DernierIdx To Expedition.Lignes.GetUpperBound(0)
                            Expedition.Lignes(i) = New CLigneDelivery

                            Expedition.Lignes(i).IDLigneEntree = Expedition.Lignes(Indice).IDLigneEntree
                            Expedition.Lignes(i).Depot = Expedition.Lignes(Indice).Depot

                            Expedition.Lignes(i).Description = Expedition.Lignes(Indice).Description
                            Expedition.Lignes(i).ConditionCommandee = Expedition.Lignes(Indice).ConditionCommandee
                            Expedition.Lignes(i).ConditionExpediee = Expedition.Lignes(Indice).ConditionExpediee
                            Expedition.Lignes(i).Devise = Expedition.Lignes(Indice).Devise
                            Expedition.Lignes(i).IDLigneCmdClient = Expedition.Lignes(Indice).IDLigneCmdClient
                            Expedition.Lignes(i).IDPN = Expedition.Lignes(Indice).IDPN
                            Expedition.Lignes(i).IDUOMExpedition = Expedition.Lignes(Indice).IDUOMExpedition
                            Expedition.Lignes(i).IDUOMCommande = Expedition.Lignes(Indice).IDUOMCommande
                            Expedition.Lignes(i).Localisation = Expedition.Lignes(Indice).Localisation
                            Expedition.Lignes(i).PN = Expedition.Lignes(Indice).PN
                            Expedition.Lignes(i).PrixUnitaire = Expedition.Lignes(Indice).PrixUnitaire
                            Expedition.Lignes(i).QteRestante = Expedition.Lignes(Indice).QteRestante
                            Expedition.Lignes(i).QteCommandee = Expedition.Lignes(Indice).QteCommandee
                            ' Each new record is ranked just after the source record. With a
                            ' source Rang of 5, records 10 and 11 get 6 and 7.
                            Expedition.Lignes(i).Rang = Expedition.Lignes(Indice).Rang + i - DernierIdx + 1
                            Expedition.Lignes(i).RangParent = Expedition.Lignes(Indice).RangParent
                            Expedition.Lignes(i).Selection = Expedition.Lignes(Indice).Selection
                            Expedition.Lignes(i).Serialise = Expedition.Lignes(Indice).Serialise
                            Expedition.Lignes(i).UOM = Expedition.Lignes(Indice).UOM
                            Expedition.Lignes(i).QteExpediee = 1

                            EtatsLignes(i) = Etat.Change

                        Next

                        ' The edited row shows 1, matching the one-unit records created above.
                        Me.FPS_DELIVERY_Sheet1.Cells(RowIdx, e.Column).Value = 1


                        ' Draws the records added from DernierIdx onward as new grid rows.
                        AfficheLignes(True, DernierIdx, -1, Nothing)
                    End If

                    ' Raises the form's change flag after any quantity edit.
                    SetFlagChangement(True)

                Case SAVE_FPS_COL_DELIVERY_DELIVEREDUOM

                    ' Acts only when the chosen UOM differs from the one stored on the record.
                    If Expedition.Lignes(Indice).IDUOMExpedition <> FPS_DELIVERY_Sheet1.Cells(e.Row, e.Column).Value Then

                        'pour le pb de mise à jour du cinquième chiffre après la virgule

                        Dim num As New FarPoint.Win.Spread.CellType.NumberCellType

                        ' The Divisible flag of the chosen UOM sets the number of decimals
                        ' allowed. For a non-divisible UOM the current remaining and delivered
                        ' quantities are converted with CInt, which rounds halves to even, so 2.5
                        ' becomes 2.
                        If Expedition.Lignes(Indice).UOM(CType(CType(FPS_DELIVERY_Sheet1.Cells(e.Row, e.Column).CellType, CSpreadCombo).getIndexFromValue(FPS_DELIVERY_Sheet1.Cells(e.Row, e.Column).Value), Integer)).Divisible Then
                            num.DecimalPlaces = 2
                        Else
                            num.DecimalPlaces = 0
                            FPS_DELIVERY_Sheet1.Cells(e.Row, SAVE_FPS_COL_DELIVERY_REMAININGQTY).Value = CInt(FPS_DELIVERY_Sheet1.Cells(e.Row, SAVE_FPS_COL_DELIVERY_REMAININGQTY).Value)
                            FPS_DELIVERY_Sheet1.Cells(e.Row, SAVE_FPS_COL_DELIVERY_DELIVEREDQTY).Value = CInt(FPS_DELIVERY_Sheet1.Cells(e.Row, SAVE_FPS_COL_DELIVERY_DELIVEREDQTY).Value)

                        End If

                        FPS_DELIVERY_Sheet1.Cells(e.Row, SAVE_FPS_COL_DELIVERY_REMAININGQTY).CellType = num

                        ' The delivered quantity is capped at QteMax times the factor of the
                        ' chosen UOM. For example, a QteMax of 10 with a factor of 12 gives 120.
                        num.MaximumValue = CDbl(Expedition.Lignes(Indice).QteMax * Expedition.Lignes(Indice).UOM(CType(CType(FPS_DELIVERY_Sheet1.Cells(e.Row, e.Column).CellType, CSpreadCombo).getIndexFromValue(FPS_DELIVERY_Sheet1.Cells(e.Row, e.Column).Value), Integer)).Valeur)
                        FPS_DELIVERY_Sheet1.Cells(e.Row, SAVE_FPS_COL_DELIVERY_DELIVEREDQTY).CellType = num

                        'recuperation du  idxUOM pour facteur de calcul

                        Dim PosUOM As Integer
                        Dim FacteurModification As Decimal
                        Dim FacteurConversion As Decimal
                        Dim PosRangPrincipale As Integer

                        ' The search starts at the edited row, so an ordinary principal row is
                        ' taken as its own principal row.
                        PosRangPrincipale = e.Row
                        Do While Not LignePrincipale(PosRangPrincipale, FPS_DELIVERY_Sheet1) OrElse LigneSplit(PosRangPrincipale, FPS_DELIVERY_Sheet1)
                            PosRangPrincipale -= 1
                        Loop

                        PosUOM = CType(CType(FPS_DELIVERY_Sheet1.Cells(e.Row, SAVE_FPS_COL_DELIVERY_DELIVEREDUOM).CellType, CSpreadCombo).getIndexFromValue(FPS_DELIVERY_Sheet1.Cells(e.Row, SAVE_FPS_COL_DELIVERY_DELIVEREDUOM).Value), Integer)

                        ' FacteurModification is the factor of the newly chosen delivery UOM.
                        If TypeOf FPS_DELIVERY_Sheet1.Cells(e.Row, SAVE_FPS_COL_DELIVERY_DELIVEREDUOM).CellType Is CSpreadCombo Then
                            FacteurModification = Expedition.Lignes(Indice).UOM(PosUOM).Valeur

                        End If

                        ' FacteurConversion is the factor of the ordered UOM shown on the main
                        ' row. When that cell is empty, the first UOM with factor 1 is used and
                        ' the search stops.
                        For i As Integer = 0 To Expedition.Lignes(Indice).UOM.GetUpperBound(0)
                            If FPS_DELIVERY_Sheet1.Cells(PosRangPrincipale, SAVE_FPS_COL_DELIVERY_ORDEREDUOM).Value = Expedition.Lignes(Indice).UOM(i).UOM Then
                                FacteurConversion = Expedition.Lignes(Indice).UOM(i).Valeur
                            ElseIf FPS_DELIVERY_Sheet1.Cells(PosRangPrincipale, SAVE_FPS_COL_DELIVERY_ORDEREDUOM).Value = Nothing _
                                                AndAlso Expedition.Lignes(Indice).UOM(i).Valeur = 1 Then
                                FacteurConversion = Expedition.Lignes(Indice).UOM(i).Valeur
                                Exit For
                            End If
                        Next

                        Dim Qte As Decimal
                        Qte = FPS_DELIVERY_Sheet1.Cells(e.Row, SAVE_FPS_COL_DELIVERY_DELIVEREDQTY).Value

                        ' Lines with an ordered quantity get a cap computed through
                        ' computeMaximumValueForCellule, which replaces the cap set above.
                        If Not Expedition.Lignes(Indice).QteCommandee = 0 Then
                            num.MaximumValue = CDbl(computeMaximumValueForCellule(Expedition.Lignes(Indice).QteMax * FacteurModification))
                        End If

                        FPS_DELIVERY_Sheet1.Cells(e.Row, SAVE_FPS_COL_DELIVERY_DELIVEREDQTY).CellType = num

                        ' Rescales the unit price from the ordered UOM to the delivery UOM. For
                        ' example, a price of 24 with a conversion factor of 1 and a modification
                        ' factor of 12 gives 24 × 1 / 12 = 2.
                        FPS_DELIVERY_Sheet1.Cells(e.Row, SAVE_FPS_COL_DELIVERY_UNITPRICE).Value = Expedition.Lignes(Indice).PrixUnitaire * FacteurConversion / FacteurModification

                        RecalculSommeDesQteLgnGroupe(PosRangPrincipale)

                        ' Stores the current quantity and the new UOM id on the record, then flags
                        ' the record and the form as changed.
                        Expedition.Lignes(Indice).QteExpediee = Qte
                        Expedition.Lignes(Indice).IDUOMExpedition = CInt(FPS_DELIVERY_Sheet1.Cells(e.Row, e.Column).Value)
                        EtatsLignes(Indice) = Etat.Change

                        SetFlagChangement(True)
                    End If
            End Select

            ' Clears the guard so the next user edit is processed again.
            ChargementEnCours = False
        End If

    End Sub

#End Region

#End Region

End Class
