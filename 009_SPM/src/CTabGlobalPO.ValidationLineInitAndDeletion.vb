' Validates the vendor PO tabs and removes part-number lines from the general PO grid, from the
' per-vendor tabs and from the GeneralPO.Lignes and PO arrays, keeping them in step. Each grid row
' stores in its SAVE_FPS_COL_PO_PN_INDEX cell the position of its line in GeneralPO.Lignes, or -1
' once it no longer points at one. Each vendor tab page carries the vendor ID in its Tag.
' InsererLigneASupprimer builds deletion lists with each vendor's rows side by side, which is the
' grouping SupprimerLignesPO relies on. Removing an array entry shifts later entries down, so
' every stored index, rank and PO position past it is decremented.
Imports TalvoVia
Imports System.Linq
Imports FarPoint.Win.Spread

Partial Public Class CTabGlobalPO
    Inherits System.Windows.Forms.UserControl

#Region " PURCHASE ORDER "
#Region " Gestion PO "
    ''' <summary>
    ''' Retourne vrai si les onglets PO sont valides
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ValidatePO() As Boolean
        ' With fewer than two tab pages the loop never runs and the result stays False.
        ValidatePO = False
        Dim TabActiv As Integer
        If Me.TAB_PO.TabPages.Count > 1 Then
            ' Tab page 0 is skipped; pages from 1 upward are the vendor tabs.
            For TabActiv = 1 To Me.TAB_PO.TabPages.Count - 1
                ' A tab that was never activated has no data yet, so its PO is matched by vendor
                ' ID against the tab Tag, pushed into the control and loaded before validating. If
                ' no PO matches, GetSetPO is left as it was.
                If TABPODejaActive(TabActiv) = False Then
                    For x = 0 To PO.GetUpperBound(0)
                        If PO(x).IDFournisseur = Me.TAB_PO.TabPages(TabActiv).Tag Then
                            DirectCast(Me.TAB_PO.TabPages(TabActiv).Controls(0), CTabPO).GetSetPO = PO(x)
                            Exit For
                        End If
                    Next
                    DirectCast(Me.TAB_PO.TabPages(TabActiv).Controls(0), CTabPO).CTabPO_Load(Me, Nothing)
                    DirectCast(Me.TAB_PO.TabPages(TabActiv).Controls(0), CTabPO).AfficheGeneralInfos(False)
                End If
                ' The result is that of the last tab checked. The loop stops at the first failure,
                ' so later tabs are neither loaded nor validated.
                ValidatePO = DirectCast(Me.TAB_PO.TabPages(TabActiv).Controls(0), CTabPO).ValidatePO
                If Not ValidatePO Then Exit For
            Next
        End If
    End Function
    ''' <summary>
    ''' LignesASupprimer holds row numbers of FPS_PO_Sheet1. Each vendor's rows must sit next to
    ''' each other in the list, because the Do loop below only collects a run of consecutive entries
    ''' sharing one vendor.
    ''' </summary>
    Private Sub SupprimerLignesPO(ByVal LignesASupprimer As ArrayList)
        Dim CurrentVendorIDForDelete As Integer
        Dim CurrentPOIndexForDelete As Integer
        Dim V As CTabPO = New CTabPO
        Dim IndexOnglet As Integer = -1
        Dim LignesDejaTraitee As New ArrayList
        Dim ChargementEnCours As Boolean

        '******* SUPPRESSION DE LA LIGNE GENERAL PO *******
        '************** SUPPRESSION DE LA LIGNE TABLEAU GENERAL PO ***********'
        '************** SUPPRESSION DE LA LIGNE TABLEAU TAB PO ***********'
        '******************************SUPPRESSION DE LA LIGNE DANS LE CParentLine*********************
        For IndexLigneASupprimer As Integer = 0 To LignesASupprimer.Count - 1

            If Not LignesDejaTraitee.Contains(LignesASupprimer(IndexLigneASupprimer)) Then
                ' The vendor tab is looked up again only on the first pass, where IndexOnglet is
                ' still -1, or when the vendor changes. After a PO is removed and PO is compacted,
                ' GetIndexPO is called again for the next vendor, so the PO index it uses is
                ' current.
                If Not (IndexOnglet <> -1 AndAlso CurrentVendorIDForDelete = Me.FPS_PO_Sheet1.Cells(LignesASupprimer.Item(IndexLigneASupprimer), SAVE_FPS_COL_PO_PN_IDVENDOR).Value) Then
                    CurrentVendorIDForDelete = Me.FPS_PO_Sheet1.Cells(LignesASupprimer.Item(IndexLigneASupprimer), SAVE_FPS_COL_PO_PN_IDVENDOR).Value

                    CurrentPOIndexForDelete = GetIndexPO(CurrentVendorIDForDelete)

                    'récupération des index des onglets
                    If Me.TAB_PO.TabPages.Count > 1 Then
                        ' The matching tab's CTabPO becomes V. If no tab matches, V keeps its
                        ' previous value.
                        For IndexOnglet = 1 To Me.TAB_PO.TabPages.Count - 1
                            If Me.TAB_PO.TabPages.Item(IndexOnglet).Tag = CurrentVendorIDForDelete Then
                                V = DirectCast(Me.TAB_PO.TabPages.Item(IndexOnglet).Controls(0), CTabPO)
                                ChargementEnCours = True
                                Exit For
                            End If
                        Next IndexOnglet
                    End If

                    'init du spread avant ajout lignes
                    InitSpreadTabPO(V)
                    V.GetSetRefreshNeeded = True
                End If

                'selection de la ligne PN à supprimer
                Dim selModel As FarPoint.Win.Spread.Model.DefaultSheetSelectionModel
                ' A fresh multi-range row selection is installed on the tab's sheet so that
                ' RemovePNPO removes exactly the rows collected below.
                selModel = New FarPoint.Win.Spread.Model.DefaultSheetSelectionModel
                selModel.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
                selModel.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
                V.FPS_PO_Sheet1.Models.Selection = selModel
                Dim IndexLigne As Integer = IndexLigneASupprimer
                ' Example: list [5, 9, 3], where rows 5 and 9 belong to vendor 12 and row 3 to
                ' vendor 7. The first pass selects 5 and 9 and stops at 3. The second pass skips 9
                ' as already done. The third pass switches to vendor 7.
                Do While Me.FPS_PO_Sheet1.Cells(LignesASupprimer.Item(IndexLigne), SAVE_FPS_COL_PO_PN_IDVENDOR).Value = CurrentVendorIDForDelete
                    ' The general grid row is translated into the index used inside this PO, then
                    ' searched for in the tab's INDEX column.
                    Dim INDEXONGLETSUPPRESSION As Integer = GetIndexLignePO(CurrentPOIndexForDelete, LignesASupprimer.Item(IndexLigne), False)

                    For index As Integer = 0 To V.FPS_PO_Sheet1.RowCount - 1
                        If V.FPS_PO_Sheet1.Cells(index, SAVE_FPS_COL_PO_PN_INDEX).Value = INDEXONGLETSUPPRESSION Then
                            selModel.AddSelection(index, 0, 1, V.FPS_PO_Sheet1.ColumnCount)
                            ' Only rows found in the tab are recorded as done. The outer loop
                            ' skips recorded rows so that a vendor's run is not processed twice.
                            LignesDejaTraitee.Add(LignesASupprimer.Item(IndexLigne))
                            Exit For
                        End If
                    Next
                    If IndexLigne < LignesASupprimer.Count - 1 Then
                        IndexLigne += 1
                    Else
                        Exit Do
                    End If
                Loop
                '******************************SUPPRESSION SPREAD ONGLET PO*********************
                V.SetChargementEnCours = True
                V.RemovePNPO(V.FPS_PO_Sheet1, False)
                V.SetChargementEnCours = False

                'verif que Lignes PO n'est pas Nothing
                If PO(CurrentPOIndexForDelete).Lignes Is Nothing Then

                    SupprimeOnglet(CurrentVendorIDForDelete)

                    ' Later POs shift down one slot, and each shifted vendor is flagged for
                    ' refresh because its position changed. Example: upper bound 3, removing index
                    ' 1 moves entries 2 and 3 to 1 and 2, then the array is resized to upper bound
                    ' 2.
                    For i As Integer = CurrentPOIndexForDelete + 1 To PO.GetUpperBound(0)
                        PO(i - 1) = PO(i)
                        SetRefreshNeeded(PO(i - 1).IDFournisseur)
                    Next
                    'redim des lignes
                    If PO.GetUpperBound(0) > 0 Then
                        ReDim Preserve PO(PO.GetUpperBound(0) - 1)
                    Else
                        ' Removing the only PO clears the array and returns at once, so any later
                        ' entries in the list are not visited.
                        PO = Nothing
                        Exit Sub
                    End If


                End If
            End If
        Next IndexLigneASupprimer



    End Sub
    ''' <summary>
    ''' Initialise le composant spread PO
    ''' </summary>
    ''' <param name="TabPage">TabPage à rafraichir</param>
    ''' <remarks></remarks>
    Private Sub InitSpreadTabPO(ByRef TabPage As CTabPO)
        ' Redraws the tab's lines with the loading flag raised, and keeps the first 15 columns
        ' frozen.
        TabPage.SetChargementEnCours = True
        TabPage.FPS_PO_Sheet1.FrozenColumnCount = 15
        TabPage.AfficheLignes(False, 0, Nothing)
        TabPage.SetChargementEnCours = False
    End Sub

    ''' <summary>
    ''' Insere les lignes à supprimer ordonnées par fournisseur.
    ''' </summary>
    ''' <param name="LignesASupprimer"></param>
    ''' <param name="indexLigneAInserer"></param>
    ''' <remarks></remarks>
    Private Sub InsererLigneASupprimer(ByRef LignesASupprimer As ArrayList, ByVal indexLigneAInserer As Integer, ByRef SheetView As SheetView)
        ' Stays -1 unless an existing entry has the same vendor.
        Dim indexLigneAInsererApres As Integer = -1
        Dim IDVendor As Integer = SheetView.Cells(indexLigneAInserer, SAVE_FPS_COL_PO_PN_IDVENDOR).Value
        If LignesASupprimer.Count = 0 Then
            LignesASupprimer.Add(indexLigneAInserer)
            Exit Sub
        Else
            For i As Integer = 0 To LignesASupprimer.Count - 1
                ' Records the last position holding this vendor, so the new row goes right after
                ' that vendor's run. Example: [4 (vendor 7), 8 (vendor 3)] plus row 10 (vendor 7)
                ' gives [4, 10, 8]. A new vendor is appended at the end.
                If SheetView.Cells(CInt(LignesASupprimer(i)), SAVE_FPS_COL_PO_PN_IDVENDOR).Value = IDVendor Then indexLigneAInsererApres = i
            Next
        End If

        If Not indexLigneAInsererApres = -1 Then
            LignesASupprimer.Insert(indexLigneAInsererApres + 1, indexLigneAInserer)
        Else
            LignesASupprimer.Add(indexLigneAInserer)
        End If
    End Sub
    Private Sub InitLigneGeneralPO(ByVal Ligne As Integer, ByRef SheetView As SheetView)
        ' Blanks a row in place. The row keeps its INDEX, so its GeneralPO.Lignes entry is reset
        ' rather than removed.
        Dim index As Integer = SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_INDEX).Value
        ' The shared ChargementEnCours field is set while the cells are cleared.
        ChargementEnCours = True
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_IDVENDOR).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_VENDOR).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_IDCOND).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_COND).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_IDUOM).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_UOM).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_QTY).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_SELECTION).Value = False
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_MIN).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_MAX).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_UNITPRICE).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_CURRENCY).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_LEADTIME).Text = ""
        ' The lead time unit goes to -1 and priority to 1 rather than blank. The model fields
        ' below get the same values.
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).Value = -1
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_LEADTIMEDATE).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_MOQ).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_MOV).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_MLV).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_TIERSDEST).Value = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_REQNUMBER).Value = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_STORERECE).Value = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_STOCKUOM).Value = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_PRIORITY).Value = 1
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_COSTS).Value = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_COSTS_CURRENCY).Value = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_CERTIFICATION).Note = Nothing
        ' The certification note is dropped and the cell reverts to a general cell type.
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_CERTIFICATION).CellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        ' Characteristic columns are contiguous from SAVE_FPS_COL_PO_PN_CHARACTERISTIC, with
        ' FPS_COL_PO_PN_NBCHARACTERISTIC columns. This step is skipped when the count is 0.
        If Not FPS_COL_PO_PN_NBCHARACTERISTIC = 0 Then
            For carac As Integer = SAVE_FPS_COL_PO_PN_CHARACTERISTIC To SAVE_FPS_COL_PO_PN_CHARACTERISTIC + FPS_COL_PO_PN_NBCHARACTERISTIC - 1
                SheetView.Cells(Ligne, carac).Text = ""
            Next
        End If
        ChargementEnCours = False

        GeneralPO.Lignes(index).Selection = False
        GeneralPO.Lignes(index).IDFournisseur = Nothing
        GeneralPO.Lignes(index).Origine = Nothing
        GeneralPO.Lignes(index).IDCond = Nothing
        GeneralPO.Lignes(index).Condition = Nothing
        GeneralPO.Lignes(index).IDUOM = Nothing
        GeneralPO.Lignes(index).UOM = Nothing
        GeneralPO.Lignes(index).IDStockUOM = Nothing
        GeneralPO.Lignes(index).Qte = Nothing
        GeneralPO.Lignes(index).PrixUnitaire = Nothing
        GeneralPO.Lignes(index).MOQ = Nothing
        GeneralPO.Lignes(index).MOV = Nothing
        GeneralPO.Lignes(index).MLV = Nothing
        GeneralPO.Lignes(index).Delais = Nothing
        GeneralPO.Lignes(index).Destination = Nothing
        GeneralPO.Lignes(index).IDDepotReception = -1
        GeneralPO.Lignes(index).Priorite = 1
        GeneralPO.Lignes(index).IDLigneRFQ = 0
        GeneralPO.Lignes(index).Frais = Nothing

        ' The characteristics array is kept, and only its values are cleared.
        If Not GeneralPO.Lignes(index).Caracteristiques Is Nothing Then
            For c As Integer = 0 To GeneralPO.Lignes(index).Caracteristiques.GetUpperBound(0)
                GeneralPO.Lignes(index).Caracteristiques(c).Valeur = Nothing
            Next
        End If
    End Sub
    Private Sub SupprimerLigneGeneralPO(ByVal SheetView As SheetView, ByVal Ligne As Integer)
        ' The line's rank fix-up must run before RetireLignesTableauGeneralPO, because after the
        ' array shift this index points at the following line.
        Dim index As Integer = SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_INDEX).Value

        For i As Integer = 0 To FPS_PO.Sheets.Count - 1
            ' The sheet at position 1 is left out of the rank renumbering, and rows with INDEX -1
            ' are skipped.
            If Not i = 1 Then
                For p As Integer = 0 To FPS_PO.Sheets(i).RowCount - 1
                    If FPS_PO.Sheets(i).Cells(p, SAVE_FPS_COL_PO_PN_INDEX).Value <> -1 Then
                        ' Ranks are closed up around the deleted rank, with parent links and the
                        ' IDLIGNEPARENT cell following. Example: deleting Rang 3 turns Rang 5 into
                        ' 4 and RangParent 5 into 4. RangParent 3 is not greater, so it is
                        ' unchanged.
                        If GeneralPO.Lignes(FPS_PO.Sheets(i).Cells(p, SAVE_FPS_COL_PO_PN_INDEX).Value).RangParent > GeneralPO.Lignes(index).Rang Then
                            GeneralPO.Lignes(FPS_PO.Sheets(i).Cells(p, SAVE_FPS_COL_PO_PN_INDEX).Value).RangParent -= 1
                            FPS_PO.Sheets(i).Cells(p, SAVE_FPS_COL_PO_PN_IDLIGNEPARENT).Value -= 1
                        End If
                        If GeneralPO.Lignes(FPS_PO.Sheets(i).Cells(p, SAVE_FPS_COL_PO_PN_INDEX).Value).Rang > GeneralPO.Lignes(index).Rang Then
                            GeneralPO.Lignes(FPS_PO.Sheets(i).Cells(p, SAVE_FPS_COL_PO_PN_INDEX).Value).Rang -= 1
                        End If
                    End If
                Next
            End If
        Next
        RetireLignesTableauGeneralPO(SheetView, index)
        ' RetireLignesTableauGeneralPO only lowers INDEX values greater than the removed index, so
        ' this row still held it. Setting -1 marks the row as detached.
        SheetView.Cells(Ligne, SAVE_FPS_COL_PO_PN_INDEX).Value = -1
        ' The next new line's rank follows the shortened sequence.
        RangNouvelleLigne -= 1
    End Sub
    Private Sub RetireLignesTableauGeneralPO(ByVal SheetView As SheetView, ByVal indexLigneGeneralPO As Integer)
        'supression de spread
        For i As Integer = 0 To FPS_PO_Sheet1.RowCount - 1
            ' Rows are counted on FPS_PO_Sheet1 but read from SheetView. A value of -1 is never
            ' greater than a valid index, so detached rows stay -1.
            If SheetView.Cells(i, SAVE_FPS_COL_PO_PN_INDEX).Value > indexLigneGeneralPO Then
                'mise à jour des index de lignes des autres fournisseurs
                SheetView.Cells(i, SAVE_FPS_COL_PO_PN_INDEX).Value -= 1
            End If
        Next
        ' Kit sheets point into the same array, so their indexes drop too.
        For s As Integer = 0 To FPS_PO.Sheets.Count - 1
            ' The sheet passed in is skipped here, so its rows are not decremented twice.
            If FPS_PO.Sheets(s) IsNot SheetView Then
                For i As Integer = 0 To FPS_PO.Sheets(s).RowCount - 1
                    If FPS_PO.Sheets(s).Cells(i, SAVE_FPS_COL_PO_PN_INDEX).Value > indexLigneGeneralPO Then
                        FPS_PO.Sheets(s).Cells(i, SAVE_FPS_COL_PO_PN_INDEX).Value -= 1
                    End If
                Next
            End If
        Next
        '************** SUPPRESSION DE LA LIGNE TABLEAU GENERAL PO ***********
        For i2 As Integer = indexLigneGeneralPO + 1 To GeneralPO.Lignes.GetUpperBound(0)
            ' Example: upper bound 4, removing index 2 moves entries 3 and 4 to 2 and 3. A row
            ' that held INDEX 4 was lowered to 3 above, so it still points at the same line.
            GeneralPO.Lignes(i2 - 1) = GeneralPO.Lignes(i2)
        Next i2

        If GeneralPO.Lignes.GetUpperBound(0) > 0 Then
            ReDim Preserve GeneralPO.Lignes(GeneralPO.Lignes.GetUpperBound(0) - 1)
        Else
            ' Removing the only remaining entry leaves GeneralPO.Lignes as Nothing rather than an
            ' empty array.
            GeneralPO.Lignes = Nothing
        End If
    End Sub

#End Region
#End Region
End Class
