' Keeps the FPS_PO Spread grid in step with the PO.Lignes array. One path adds a column for each
' characteristic of a line that TabCaracteristiques does not yet track. It shifts the saved
' SAVE_FPS_COL_PO_PN_* column indexes that sit at or after the characteristic block, and widens
' the PN header span to cover the new columns. The other path deletes a grid row: it renumbers
' Rang and RangParent of the remaining lines, then either drops a never-stored line from
' PO.Lignes, EtatsLignes and EtatsCommentaires, or sets IDPN to 0 on a stored line and removes its
' comments. Grid changes touch every sheet except sheet 1, and each grid row finds its line
' through the number in its INDEX column.
Imports TalvoVia
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class CTabPO
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Inserts one column for each characteristic of line indexLigne whose IDCaracteristique is not
    ''' yet in TabCaracteristiques, placed right after the characteristic columns already present,
    ''' and records it so later lines sharing that characteristic reuse the column. It does nothing
    ''' when the line has no characteristics or all of them are already tracked.
    ''' </summary>
    Private Sub AjouteColonnesCaracteristiques(ByVal indexLigne As Integer)

        If PO.Lignes(indexLigne).Caracteristiques IsNot Nothing Then
            'regarder si la caractéristique n'est pas une colonne existante
            Dim Ajout As New ArrayList
            Dim colspan As Integer
            ' Ajout collects positions within this line's Caracteristiques array, not IDs, so the
            ' later loop reads each characteristic back by that position.
            For i As Integer = 0 To PO.Lignes(indexLigne).Caracteristiques.GetUpperBound(0)
                Dim existe As Boolean = False
                For j As Integer = 0 To TabCaracteristiques.Count - 1
                    If CType(TabCaracteristiques(j), CCharacteristic).IDCaracteristique = PO.Lignes(indexLigne).Caracteristiques(i).Caracteristique.IDCaracteristique Then
                        existe = True
                        Exit For
                    End If
                Next
                If Not existe Then
                    Ajout.Add(i)
                End If
            Next

            ' For example, a line with characteristics A, B and C where only B is tracked gives
            ' Ajout = {0, 2} and colspan 2.
            colspan = Ajout.Count

            ' Every saved column index at or after the characteristic start moves right by colspan
            ' so later reads of these fields still hit the same data. For example, with
            ' CHARACTERISTIC 5 and colspan 2, a QTY index of 8 becomes 10 while an index of 3
            ' stays; the start index itself never moves.
            If colspan > 0 Then
                'si oui, on décale les différents index
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_SELECTION Then Me.SAVE_FPS_COL_PO_PN_SELECTION += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_PN Then Me.SAVE_FPS_COL_PO_PN_PN += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_DESCRIPTION Then Me.SAVE_FPS_COL_PO_PN_DESCRIPTION += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_TYPEALTERNATE Then Me.SAVE_FPS_COL_PO_PN_TYPEALTERNATE += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_COND Then Me.SAVE_FPS_COL_PO_PN_COND += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_UOM Then Me.SAVE_FPS_COL_PO_PN_UOM += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_QTY Then Me.SAVE_FPS_COL_PO_PN_QTY += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_QTYRECEIVED Then Me.SAVE_FPS_COL_PO_PN_QTYRECEIVED += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_STOCKUOM Then Me.SAVE_FPS_COL_PO_PN_STOCKUOM += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_STORERECE Then Me.SAVE_FPS_COL_PO_PN_STORERECE += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_UNITPRICE Then Me.SAVE_FPS_COL_PO_PN_UNITPRICE += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_CURRENCY Then Me.SAVE_FPS_COL_PO_PN_CURRENCY += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_VENDOR Then Me.SAVE_FPS_COL_PO_PN_VENDOR += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_MOQ Then Me.SAVE_FPS_COL_PO_PN_MOQ += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_MOV Then Me.SAVE_FPS_COL_PO_PN_MOV += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_MLV Then Me.SAVE_FPS_COL_PO_PN_MLV += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_MIN Then Me.SAVE_FPS_COL_PO_PN_MIN += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_MAX Then Me.SAVE_FPS_COL_PO_PN_MAX += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_LEADTIME Then Me.SAVE_FPS_COL_PO_PN_LEADTIME += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_LEADTIMEUNIT Then Me.SAVE_FPS_COL_PO_PN_LEADTIMEUNIT += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_LEADTIMEDATE Then Me.SAVE_FPS_COL_PO_PN_LEADTIMEDATE += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_COSTS Then Me.SAVE_FPS_COL_PO_PN_COSTS += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_COSTS_CURRENCY Then Me.SAVE_FPS_COL_PO_PN_COSTS_CURRENCY += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_COSTS_BUTTON Then Me.SAVE_FPS_COL_PO_PN_COSTS_BUTTON += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_CERTIFICATION Then Me.SAVE_FPS_COL_PO_PN_CERTIFICATION += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_CERTIFICATION_BUTTON Then Me.SAVE_FPS_COL_PO_PN_CERTIFICATION_BUTTON += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_INCOTERM Then Me.SAVE_FPS_COL_PO_PN_INCOTERM += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_TIERSDEST Then Me.SAVE_FPS_COL_PO_PN_TIERSDEST += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_REQNUMBER Then Me.SAVE_FPS_COL_PO_PN_REQNUMBER += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_PRIORITY Then Me.SAVE_FPS_COL_PO_PN_PRIORITY += colspan
                If SAVE_FPS_COL_PO_PN_CHARACTERISTIC <= Me.SAVE_FPS_COL_PO_PN_RFQNUMBER Then Me.SAVE_FPS_COL_PO_PN_RFQNUMBER += colspan

                'on ajoute la caractéristique
                For j As Integer = 0 To FPS_PO.Sheets.Count - 1
                    ' The columns go in at CHARACTERISTIC + NBCHARACTERISTIC, just after the
                    ' existing characteristic columns, so those keep their positions; sheet 1 is
                    ' skipped here as in every loop of this file.
                    If j <> 1 Then
                        FPS_PO.Sheets(j).Columns.Add(Me.SAVE_FPS_COL_PO_PN_CHARACTERISTIC + FPS_COL_PO_PN_NBCHARACTERISTIC, colspan)
                    End If
                Next

                ' numcolonne grows by one per pass because TabCaracteristiques gains an entry at
                ' the end of each pass. It lands on the inserted columns when
                ' TabCaracteristiques.Count equals FPS_COL_PO_PN_NBCHARACTERISTIC on entry.
                For i As Integer = 0 To Ajout.Count - 1

                    Dim index As Integer = Ajout(i)
                    'on rajoute une colonne à la feuille spread
                    Dim CellType As CSpreadCombo = Nothing
                    ' A list characteristic gets a combo built from its Valeurs, one item per
                    ' value with its ID and label, and that single CSpreadCombo instance is shared
                    ' by the column on every sheet; other characteristics get a plain text cell.
                    If PO.Lignes(indexLigne).Caracteristiques(index).Caracteristique.Liste Then
                        Dim ListItem(PO.Lignes(indexLigne).Caracteristiques(index).Caracteristique.Valeurs.GetUpperBound(0)) As ComboItem

                        For k As Integer = 0 To PO.Lignes(indexLigne).Caracteristiques(index).Caracteristique.Valeurs.GetUpperBound(0)
                            ListItem(k) = New ComboItem
                            ListItem(k).m_ID = PO.Lignes(indexLigne).Caracteristiques(index).Caracteristique.Valeurs(k).IDValeur
                            ListItem(k).m_Libelle = PO.Lignes(indexLigne).Caracteristiques(index).Caracteristique.Valeurs(k).Libelle
                        Next
                        CellType = New CSpreadCombo(ListItem, -1)
                    End If

                    Dim numcolonne As Integer = Me.SAVE_FPS_COL_PO_PN_CHARACTERISTIC + TabCaracteristiques.Count

                    For j As Integer = 0 To FPS_PO.Sheets.Count - 1
                        If j <> 1 Then
                            'Modification de la largeur de la colonne et insertion de l'intitulé
                            FPS_PO.Sheets(j).Columns(numcolonne).Width = Constantes.FPS_COLWIDTH_CHARACTERISTIC
                            FPS_PO.Sheets(j).Columns(numcolonne).Label = PO.Lignes(indexLigne).Caracteristiques(index).Caracteristique.Caracteristique
                            ' The column is shown only when the constant allows characteristic
                            ' columns and this sheet's PN header cell is tagged Ouvert, so a new
                            ' column follows the current open or closed state of that header
                            ' group.
                            FPS_PO.Sheets(j).Columns(numcolonne).Visible = If(Not (Constantes.FPS_COL_PO_PN_CHARACTERISTIC_VISIBLE AndAlso FPS_PO.Sheets(j).ColumnHeader.Cells(0, Me.SAVE_FPS_COL_PO_PN_PN).Tag = EtatColonne.Ouvert), False, True)
                            'Type de data et verrouillage de la colonne
                            FPS_PO.Sheets(j).Columns(numcolonne).HorizontalAlignment = CellHorizontalAlignment.Right
                            FPS_PO.Sheets(j).Columns(numcolonne).Locked = True
                            If CellType IsNot Nothing Then
                                FPS_PO.Sheets(j).Columns(numcolonne).CellType = CellType
                            Else
                                FPS_PO.Sheets(j).Columns(numcolonne).CellType = New TextCellType()
                            End If

                            'Ajout de la colonne dans le span du parent
                            If numcolonne > Me.SAVE_FPS_COL_PO_PN_PN + FPS_PO.Sheets(j).ColumnHeader.Cells(0, Me.SAVE_FPS_COL_PO_PN_PN).ColumnSpan - 1 Then
                                ' The PN header cell covers PN through PN + ColumnSpan - 1. For
                                ' example, PN 3 with span 4 covers 3..6, so column 7 raises the
                                ' span to 5, while a column already inside leaves it unchanged.
                                FPS_PO.Sheets(j).ColumnHeader.Cells(0, Me.SAVE_FPS_COL_PO_PN_PN).ColumnSpan += 1
                            End If
                        End If

                    Next

                    'on ajoute la colonne dans le tableau de sauvegarde des colonnes
                    TabCaracteristiques.Add(PO.Lignes(indexLigne).Caracteristiques(Ajout(i)).Caracteristique)
                Next
                ' The count is raised only after all columns are set up, because the insertion
                ' point above was computed from the old count.
                Me.FPS_COL_PO_PN_NBCHARACTERISTIC += colspan
            End If
        End If
    End Sub

    Private Sub SupprimerLignePO(ByVal SheetView As SheetView, ByVal Ligne As Integer)
        ' IDLigne is the position in PO.Lignes read from the row's INDEX cell. Ranks are fixed
        ' before RetireLignesTableau shifts both the array and the INDEX cells, since the loop
        ' below needs the deleted line's Rang and the old index numbers.
        Dim IDLigne As Integer = CInt(SheetView.Cells(Ligne, Me.SAVE_FPS_COL_PO_PN_INDEX).Value)


        For i As Integer = 0 To FPS_PO.Sheets.Count - 1

            If i <> 1 Then
                'mise à jour du rang parent et du rang pour les parents et descendants
                For j As Integer = 0 To FPS_PO.Sheets(i).RowCount - 1

                    ' Rows holding -1 were marked by an earlier deletion of a new line and no
                    ' longer point into PO.Lignes.
                    If FPS_PO.Sheets(i).Cells(j, SAVE_FPS_COL_PO_PN_INDEX).Value <> -1 Then
                        ' Lines ranked after the deleted one move up by one, and parent ranks
                        ' follow. For example, deleting Rang 4 turns Rang 6 into 5 and RangParent
                        ' 5 into 4, while a RangParent of 4 or less is left alone. The
                        ' IDLIGNEPARENT cell is lowered together with RangParent, and each changed
                        ' line is flagged Etat.Change.
                        If PO.Lignes(CInt(FPS_PO.Sheets(i).Cells(j, SAVE_FPS_COL_PO_PN_INDEX).Value)).RangParent > PO.Lignes(IDLigne).Rang Then
                            PO.Lignes(CInt(FPS_PO.Sheets(i).Cells(j, Me.SAVE_FPS_COL_PO_PN_INDEX).Value)).RangParent -= 1
                            FPS_PO.Sheets(i).Cells(j, Me.SAVE_FPS_COL_PO_PN_IDLIGNEPARENT).Value -= 1
                            EtatsLignes(CInt(FPS_PO.Sheets(i).Cells(j, Me.SAVE_FPS_COL_PO_PN_INDEX).Value)) = Etat.Change
                        End If

                        If PO.Lignes(CInt(FPS_PO.Sheets(i).Cells(j, Me.SAVE_FPS_COL_PO_PN_INDEX).Value)).Rang > PO.Lignes(IDLigne).Rang Then
                            PO.Lignes(CInt(FPS_PO.Sheets(i).Cells(j, Me.SAVE_FPS_COL_PO_PN_INDEX).Value)).Rang -= 1
                            EtatsLignes(CInt(FPS_PO.Sheets(i).Cells(j, Me.SAVE_FPS_COL_PO_PN_INDEX).Value)) = Etat.Change
                        End If
                    End If
                Next
            End If
        Next

        ' One ranked line is gone, so the rank handed to the next new line drops by one as well.
        RangNouvelleLigne -= 1

        ' An IDLigne of 0 marks a line not yet stored, which is removed from the arrays outright.
        ' A stored line stays in the array with IDPN 0 and state Change, and its comments are
        ' taken out of the grid.
        If PO.Lignes(IDLigne).IDLigne = 0 Then
            'si elle vient d'être créée, la supprimer totalement
            Me.RetireLignesTableau(SheetView, IDLigne)
            ' RetireLignesTableau lowers only INDEX values above index, so this row still holds
            ' the old number. Setting -1 stops later loops from reading the line that now occupies
            ' that position.
            SheetView.Cells(Ligne, Me.SAVE_FPS_COL_PO_PN_INDEX).Value = -1
        Else
            PO.Lignes(IDLigne).IDPN = 0
            EtatsLignes(IDLigne) = Etat.Change
            If PO.Lignes(IDLigne).Commentaires IsNot Nothing Then
                For i As Integer = 0 To PO.Lignes(IDLigne).Commentaires.GetUpperBound(0)
                    Me.RetireCommentaireTableau(IDLigne, i, False)
                Next
            End If
        End If

        ' Once the arrays and ranks are consistent, the PO and control are flagged as changed, a
        ' comment refresh is requested, and quantities are rechecked.
        ChangementPO = True
        SetChangement(True)
        RefreshComment = True
        checkQtys()

    End Sub

    ''' <summary>
    ''' Removes entry index from the three parallel arrays and lowers the INDEX cells above it, in
    ''' this sheet and every other sheet but sheet 1. Rows holding -1 are never lowered.
    ''' </summary>
    Private Sub RetireLignesTableau(ByVal SheetView As SheetView, ByVal index As Integer)

        'on décrément la ligne
        For i As Integer = 0 To SheetView.RowCount - 1
            ' The passed sheet is handled first, and the other-sheet loop skips it and sheet 1, so
            ' no INDEX cell is lowered twice. For example, removing index 2 turns cells holding 3
            ' and 4 into 2 and 3, while a cell holding 2 stays.
            If SheetView.Cells(i, Me.SAVE_FPS_COL_PO_PN_INDEX).Value > index Then
                SheetView.Cells(i, Me.SAVE_FPS_COL_PO_PN_INDEX).Value -= 1
            End If
        Next
        For s As Integer = 0 To FPS_PO.Sheets.Count - 1
            If s <> 1 AndAlso FPS_PO.Sheets(s) IsNot SheetView Then
                For i As Integer = 0 To FPS_PO.Sheets(s).RowCount - 1
                    If FPS_PO.Sheets(s).Cells(i, Me.SAVE_FPS_COL_PO_PN_INDEX).Value > index Then
                        FPS_PO.Sheets(s).Cells(i, Me.SAVE_FPS_COL_PO_PN_INDEX).Value -= 1
                    End If
                Next
            End If
        Next

        'Mise à jour du tableau
        For ligne As Integer = index + 1 To PO.Lignes.GetUpperBound(0)
            ' The three arrays are indexed alike, so they shift down together over the removed
            ' slot. For example, with four entries and index 1, entries 2 and 3 move to 1 and 2,
            ' and the last slot is then trimmed.
            PO.Lignes(ligne - 1) = PO.Lignes(ligne)
            EtatsLignes(ligne - 1) = EtatsLignes(ligne)
            EtatsCommentaires(ligne - 1) = EtatsCommentaires(ligne)
        Next

        'redimension du tableau
        If PO.Lignes.GetUpperBound(0) > 0 Then
            ' When one element is left, the array is set to Nothing rather than resized, so an
            ' empty list of lines or states is represented by Nothing.
            ReDim Preserve PO.Lignes(PO.Lignes.GetUpperBound(0) - 1)
        Else
            PO.Lignes = Nothing
        End If
        If EtatsLignes.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsLignes(EtatsLignes.GetUpperBound(0) - 1)
        Else
            EtatsLignes = Nothing
        End If
        If EtatsCommentaires.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsCommentaires(EtatsCommentaires.GetUpperBound(0) - 1)
        Else
            EtatsCommentaires = Nothing
        End If
    End Sub

End Class
