' Inserts rows for entries of PO.Lignes into a FarPoint Spread sheet, either as main rows or as
' indented interchange rows, and classifies rows either from the model (Rang, RangParent,
' RangKitParent) or from spread cells (INDEX, IDLIGNEPARENT, PN). Both insertion methods follow
' the same steps. They find the position by Rang. When adding, they renumber later lines on every
' sheet except sheet 1. They insert the row, and when the line above shares PN, condition and UOM,
' they merge the two into a split group. State is shared through PO.Lignes, through EtatsLignes,
' which flags changed lines, and through the FPS_PO sheets, whose INDEX column links each row to
' PO.Lignes, with -1 marking rows without a line.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports TalvoVia

Partial Public Class CTabPO
    Inherits UserControl



    ''' <summary>
    ''' Inserts the row for PO.Lignes(indexLigne) as a main line in SheetView and joins it into a
    ''' split group when the line above matches. It then reports the insertion through
    ''' IndexLigneSpreadChanged. ModeAjout must be True for a new line so that existing Rang values
    ''' make room for it first.
    ''' </summary>
    Private Sub AfficheLignePrincipale(ByVal ModeAjout As Boolean, ByVal indexLigne As Integer, ByRef SheetView As SheetView)

        Dim iOnglet As Integer
        Dim iLigneAvantEnCours As Integer
        Dim iLigneGroupeEnCours As Integer
        Dim iLigneAvantEnCours2 As Integer
        ' lvCount ends as the row just before the insertion point, or 0 at the top, and lvCount2
        ' counts the rows added, 1 or 2. Both become the IndexLigneSpreadChanged arguments.
        Dim lvCount As Integer
        Dim lvCount2 As Integer


        '-- boucle qui permet de se deplacer au bon endroit dans le tableau pour ajouter la ligne --
        For iLigneAvantEnCours = 0 To SheetView.RowCount - 1

            ' Rows with INDEX -1 have no line in PO.Lignes and are skipped. The loop never exits
            ' early, so the row goes after the last row with a lower Rang. For example, with rows
            ' of Rang 1, 2, 4 and a new Rang 3, the position is 2. With no match the row goes to
            ' the top.
            If SheetView.Cells(iLigneAvantEnCours, SAVE_FPS_COL_PO_PN_INDEX).Value <> (-1) AndAlso PO.Lignes(indexLigne).Rang > PO.Lignes(SheetView.Cells(iLigneAvantEnCours, SAVE_FPS_COL_PO_PN_INDEX).Value).Rang Then

                iLigneGroupeEnCours = iLigneAvantEnCours + 1

            End If

        Next


        '-- Si on est en ajout on met a jour tout le Spread --
        If ModeAjout Then

            ' Sheet 1 is left out. On every other sheet, existing lines from the new Rang upward
            ' move up by one.
            For iOnglet = 0 To FPS_PO.Sheets.Count - 1

                If iOnglet = 1 Then Continue For

                For iLigneAvantEnCours2 = 0 To FPS_PO.Sheets(iOnglet).RowCount - 1

                    '-- Incrementation de la position des lignes Spread --
                    If FPS_PO.Sheets(iOnglet).Cells(iLigneAvantEnCours2, SAVE_FPS_COL_PO_PN_INDEX).Value <> (-1) Then

                        ' A row whose RangParent is at or after the new Rang follows its shifted
                        ' parent. For example, with new Rang 3, a RangParent of 3 becomes 4 and
                        ' the IDLIGNEPARENT cell is bumped to match. Each touched line is flagged
                        ' Change in EtatsLignes.
                        If PO.Lignes(FPS_PO.Sheets(iOnglet).Cells(iLigneAvantEnCours2, SAVE_FPS_COL_PO_PN_INDEX).Value).RangParent >= PO.Lignes(indexLigne).Rang Then

                            With PO.Lignes(FPS_PO.Sheets(iOnglet).Cells(iLigneAvantEnCours2, SAVE_FPS_COL_PO_PN_INDEX).Value)
                                .RangParent += 1
                                FPS_PO.Sheets(iOnglet).Cells(iLigneAvantEnCours2, SAVE_FPS_COL_PO_PN_IDLIGNEPARENT).Value += 1
                                EtatsLignes(FPS_PO.Sheets(iOnglet).Cells(iLigneAvantEnCours2, SAVE_FPS_COL_PO_PN_INDEX).Value) = Module1.Etat.Change
                            End With

                        End If


                        ' The new line's Rang is read from PO.Lignes(indexLigne) on every pass, so
                        ' with a new Rang of 3, existing Rang 3 and 4 become 4 and 5.
                        If PO.Lignes(FPS_PO.Sheets(iOnglet).Cells(iLigneAvantEnCours2, SAVE_FPS_COL_PO_PN_INDEX).Value).Rang >= PO.Lignes(indexLigne).Rang Then

                            With PO.Lignes(FPS_PO.Sheets(iOnglet).Cells(iLigneAvantEnCours2, SAVE_FPS_COL_PO_PN_INDEX).Value)
                                .Rang += 1
                                EtatsLignes(FPS_PO.Sheets(iOnglet).Cells(iLigneAvantEnCours2, SAVE_FPS_COL_PO_PN_INDEX).Value) = Module1.Etat.Change
                            End With

                        End If

                    End If


                Next

            Next

        End If


        '-- On ajout la ligne principale --
        SheetView.Rows.Add(iLigneGroupeEnCours, 1)

        '-- Affichage des infos communes a la ligne pricipale, la ligne Label, ligne SPLIT --

        If iLigneGroupeEnCours > 0 Then
            ' For example, insertion at row 5 gives 4.
            lvCount = iLigneGroupeEnCours - 1
        Else
            lvCount = iLigneGroupeEnCours
        End If

        ' Counts the new row itself; the new-group case below adds one more.
        lvCount2 += 1
        SheetView.Rows(iLigneGroupeEnCours).BackColor = Constantes.K_COLOR_SPREAD_MAINPNROWBACKCOLOR
        SheetView.Cells(iLigneGroupeEnCours, SAVE_FPS_COL_PO_PN_SELECTION).HorizontalAlignment = CellHorizontalAlignment.Left
        SheetView.Cells(iLigneGroupeEnCours, SAVE_FPS_COL_PO_PN_PN).Value = PO.Lignes(indexLigne).PN

        ' Row 0 gets no border. Otherwise the code walks up to the nearest row with an empty
        ' IDLIGNEPARENT cell, stopping at row 0. It uses a thin top border when that row has the
        ' same IDPN and a medium one when IDPN differs.
        If iLigneGroupeEnCours <> 0 Then

            iLigneAvantEnCours = iLigneGroupeEnCours - 1

            Do While Not LignePrincipale(iLigneAvantEnCours, SheetView)

                If iLigneAvantEnCours <> 0 Then
                    iLigneAvantEnCours -= 1
                Else
                    Exit Do
                End If

            Loop

            If SheetView.Cells(iLigneAvantEnCours, SAVE_FPS_COL_PO_PN_IDPN).Value = PO.Lignes(indexLigne).IDPN Then
                SheetView.Rows(iLigneGroupeEnCours).Border = BordureFineTop
            Else
                SheetView.Rows(iLigneGroupeEnCours).Border = BordureMoyenneTop
            End If

        End If

        ' Runs before the split handling below, which may then clear several cells of this row
        ' through AfficheLigneSplit.
        AfficheInfosCommunesLigne(indexLigne, iLigneGroupeEnCours, SheetView)

        If iLigneGroupeEnCours > 0 Then

            ' This overload tests the model through the INDEX cell (RangParent 0), not the
            ' IDLIGNEPARENT cell. A split group forms only when the line above is a main line with
            ' the same PN, IDCond and IDUOM.
            If LignePrincipale(CInt(SheetView.Cells(iLigneGroupeEnCours - 1, SAVE_FPS_COL_PO_PN_INDEX).Value)) Then

                If PO.Lignes(SheetView.Cells(iLigneGroupeEnCours - 1, SAVE_FPS_COL_PO_PN_INDEX).Value).PN = PO.Lignes(indexLigne).PN AndAlso _
                SheetView.Cells(iLigneGroupeEnCours - 1, SAVE_FPS_COL_PO_PN_IDCOND).Value = PO.Lignes(indexLigne).IDCond AndAlso _
                SheetView.Cells(iLigneGroupeEnCours - 1, SAVE_FPS_COL_PO_PN_IDUOM).Value = PO.Lignes(indexLigne).IDUOM Then

                    ' If the row above is already a split row (empty PN), a group exists and the
                    ' new row joins it; otherwise the two rows start a new group.
                    If LigneSplit(iLigneGroupeEnCours - 1, SheetView) Then

                        iLigneAvantEnCours = iLigneGroupeEnCours - 1

                        ' Walks up past the run of split rows to the first row with a PN. Then
                        ' iLigneAvantEnCours + 1 is the first split row, whose SELECTION span
                        ' grows by one, as does the row-header span of the row above it, to cover
                        ' the new row. The new row is hidden when the row above is hidden.
                        Do While LigneSplit(iLigneAvantEnCours, SheetView)
                            iLigneAvantEnCours -= 1
                        Loop

                        SheetView.Cells(iLigneAvantEnCours + 1, SAVE_FPS_COL_PO_PN_SELECTION).RowSpan += 1
                        SheetView.Rows(iLigneGroupeEnCours).Visible = SheetView.Rows(iLigneGroupeEnCours - 1).Visible
                        SheetView.RowHeader.Cells(iLigneAvantEnCours, 0).RowSpan += 1


                    Else

                        AfficheLigneGroupe(iLigneGroupeEnCours - 1, SheetView, 3)
                        lvCount2 += 1
                        iLigneGroupeEnCours += 1
                        AfficheInfosLigneGroupe(indexLigne, (iLigneGroupeEnCours - 2), SheetView)
                        ' The earlier line's SELECTION cell spans 2 rows and every column from
                        ' SELECTION through UOM, covering both split rows.
                        SheetView.AddSpanCell((iLigneGroupeEnCours - 1), SAVE_FPS_COL_PO_PN_SELECTION, 2, (SAVE_FPS_COL_PO_PN_UOM - SAVE_FPS_COL_PO_PN_SELECTION + 1))

                        AfficheLigneSplit(iLigneGroupeEnCours - 1, SheetView)

                    End If

                    ' In both cases the new row becomes a split row, and its cleared PN is what
                    ' LigneSplit tests when the next line is added.
                    AfficheLigneSplit(iLigneGroupeEnCours, SheetView)

                End If

            End If

        End If

        ' lvCount2 is at least 1 here, so the event is always raised, carrying the row before the
        ' insertion and the number of rows added.
        If lvCount2 > 0 Then

            RaiseEvent IndexLigneSpreadChanged(lvCount, lvCount2)

        End If

    End Sub

    ''' <summary>
    ''' Follows the same steps as AfficheLignePrincipale for an interchange line. It differs in
    ''' look: an alternate back color, a right-aligned SELECTION cell, a PN indented by four spaces
    ''' and a thin top border. It also writes RangParent into IDLIGNEPARENT, the cell read by the
    ''' spread overloads of LignePrincipale and LigneInterchange.
    ''' </summary>
    Private Sub AfficheLigneInterchange(ByVal ModeAjout As Boolean, ByVal indexLigne As Integer, ByRef SheetView As SheetView)

        Dim iOnglet As Integer
        Dim iLigneAvantEnCours As Integer
        Dim iLigneGroupeEnCours As Integer
        Dim iLigneAvantEnCours2 As Integer
        Dim lvCount As Integer
        Dim lvCount2 As Integer


        '-- boucle qui permet de se deplacer au bon endroit dans le tableau pour ajouter la ligne --
        For iLigneAvantEnCours = 0 To SheetView.RowCount - 1

            If SheetView.Cells(iLigneAvantEnCours, SAVE_FPS_COL_PO_PN_INDEX).Value <> (-1) AndAlso PO.Lignes(indexLigne).Rang > PO.Lignes(SheetView.Cells(iLigneAvantEnCours, SAVE_FPS_COL_PO_PN_INDEX).Value).Rang Then

                iLigneGroupeEnCours = iLigneAvantEnCours + 1

            End If

        Next


        '-- Si on est en ajout on met a jour tout le Spread --
        If ModeAjout Then

            For iOnglet = 0 To FPS_PO.Sheets.Count - 1

                If iOnglet = 1 Then Continue For

                For iLigneAvantEnCours2 = 0 To FPS_PO.Sheets(iOnglet).RowCount - 1

                    '-- Incrementation de la position des lignes Spread --
                    If FPS_PO.Sheets(iOnglet).Cells(iLigneAvantEnCours2, SAVE_FPS_COL_PO_PN_INDEX).Value <> (-1) Then

                        If PO.Lignes(FPS_PO.Sheets(iOnglet).Cells(iLigneAvantEnCours2, SAVE_FPS_COL_PO_PN_INDEX).Value).RangParent >= PO.Lignes(indexLigne).Rang Then

                            With PO.Lignes(FPS_PO.Sheets(iOnglet).Cells(iLigneAvantEnCours2, SAVE_FPS_COL_PO_PN_INDEX).Value)
                                .RangParent += 1
                                FPS_PO.Sheets(iOnglet).Cells(iLigneAvantEnCours2, SAVE_FPS_COL_PO_PN_IDLIGNEPARENT).Value += 1
                                EtatsLignes(FPS_PO.Sheets(iOnglet).Cells(iLigneAvantEnCours2, SAVE_FPS_COL_PO_PN_INDEX).Value) = Module1.Etat.Change
                            End With


                        End If

                        If PO.Lignes(FPS_PO.Sheets(iOnglet).Cells(iLigneAvantEnCours2, SAVE_FPS_COL_PO_PN_INDEX).Value).Rang >= PO.Lignes(indexLigne).Rang Then

                            With PO.Lignes(FPS_PO.Sheets(iOnglet).Cells(iLigneAvantEnCours2, SAVE_FPS_COL_PO_PN_INDEX).Value)
                                .Rang += 1
                                EtatsLignes(FPS_PO.Sheets(iOnglet).Cells(iLigneAvantEnCours2, SAVE_FPS_COL_PO_PN_INDEX).Value) = Module1.Etat.Change
                            End With

                        End If

                    End If


                Next

            Next

        End If


        '-- On ajout la ligne principale --
        SheetView.Rows.Add(iLigneGroupeEnCours, 1)

        '-- Affichage des infos communes a la ligne pricipale, la ligne Label, ligne SPLIT --

        If iLigneGroupeEnCours > 0 Then
            lvCount = iLigneGroupeEnCours - 1
        Else
            lvCount = iLigneGroupeEnCours
        End If

        lvCount2 += 1
        SheetView.Rows(iLigneGroupeEnCours).BackColor = Constantes.K_COLOR_SPREAD_ALTERNATEROWBACKCOLOR
        SheetView.Cells(iLigneGroupeEnCours, SAVE_FPS_COL_PO_PN_IDLIGNEPARENT).Value = PO.Lignes(indexLigne).RangParent
        SheetView.Cells(iLigneGroupeEnCours, SAVE_FPS_COL_PO_PN_SELECTION).HorizontalAlignment = CellHorizontalAlignment.Right
        ' Only the cell text is padded; the split test below compares the unpadded PN values from
        ' PO.Lignes.
        SheetView.Cells(iLigneGroupeEnCours, SAVE_FPS_COL_PO_PN_PN).Value = New String(" "c, 4) & PO.Lignes(indexLigne).PN
        SheetView.Rows(iLigneGroupeEnCours).Border = BordureFineTop

        AfficheInfosCommunesLigne(indexLigne, iLigneGroupeEnCours, SheetView)

        If iLigneGroupeEnCours > 0 Then

            ' Groups only with an interchange line (RangParent <> 0) directly above that shares
            ' PN, IDCond and IDUOM.
            If LigneInterchange(CInt(SheetView.Cells(iLigneGroupeEnCours - 1, SAVE_FPS_COL_PO_PN_INDEX).Value)) Then

                If PO.Lignes(SheetView.Cells(iLigneGroupeEnCours - 1, SAVE_FPS_COL_PO_PN_INDEX).Value).PN = PO.Lignes(indexLigne).PN AndAlso _
                SheetView.Cells(iLigneGroupeEnCours - 1, SAVE_FPS_COL_PO_PN_IDCOND).Value = PO.Lignes(indexLigne).IDCond AndAlso _
                SheetView.Cells(iLigneGroupeEnCours - 1, SAVE_FPS_COL_PO_PN_IDUOM).Value = PO.Lignes(indexLigne).IDUOM Then

                    If LigneSplit(iLigneGroupeEnCours - 1, SheetView) Then

                        iLigneAvantEnCours = iLigneGroupeEnCours - 1

                        Do While LigneSplit(iLigneAvantEnCours, SheetView)
                            iLigneAvantEnCours -= 1
                        Loop

                        SheetView.Cells(iLigneAvantEnCours + 1, SAVE_FPS_COL_PO_PN_SELECTION).RowSpan += 1
                        SheetView.Rows(iLigneGroupeEnCours).Visible = SheetView.Rows(iLigneGroupeEnCours - 1).Visible
                        SheetView.RowHeader.Cells(iLigneAvantEnCours, 0).RowSpan += 1


                    Else

                        AfficheLigneGroupe(iLigneGroupeEnCours - 1, SheetView, 3)
                        lvCount2 += 1
                        iLigneGroupeEnCours += 1
                        AfficheInfosLigneGroupe(indexLigne, (iLigneGroupeEnCours - 2), SheetView)
                        SheetView.AddSpanCell((iLigneGroupeEnCours - 1), SAVE_FPS_COL_PO_PN_SELECTION, 2, (SAVE_FPS_COL_PO_PN_UOM - SAVE_FPS_COL_PO_PN_SELECTION + 1))

                        AfficheLigneSplit(iLigneGroupeEnCours - 1, SheetView)

                    End If

                    AfficheLigneSplit(iLigneGroupeEnCours, SheetView)

                End If

            End If

        End If

        If lvCount2 > 0 Then

            RaiseEvent IndexLigneSpreadChanged(lvCount, lvCount2)

        End If

    End Sub

    ''' <summary>
    ''' Turns a spread row into a split row: clearing PN makes LigneSplit true for it. SELECTION
    ''' becomes a locked text cell.
    ''' </summary>
    Private Sub AfficheLigneSplit(ByVal indexLigne As Integer, ByRef SheetView As SheetView)

        SheetView.Cells(indexLigne, SAVE_FPS_COL_PO_PN_SELECTION).ResetValue()
        SheetView.Cells(indexLigne, SAVE_FPS_COL_PO_PN_PN).ResetValue()
        SheetView.Cells(indexLigne, SAVE_FPS_COL_PO_PN_DESCRIPTION).ResetValue()
        SheetView.Cells(indexLigne, SAVE_FPS_COL_PO_PN_COND).ResetValue()
        SheetView.Cells(indexLigne, SAVE_FPS_COL_PO_PN_UOM).ResetValue()
        SheetView.Cells(indexLigne, SAVE_FPS_COL_PO_PN_SELECTION).CellType = New TextCellType()

        SheetView.Cells(indexLigne, SAVE_FPS_COL_PO_PN_SELECTION).Locked = True

        ' Quantity and stock UOM are unlocked only when neither TIERSDEST nor REQNUMBER holds a
        ' value; STORERECE is unlocked either way.
        If SheetView.Cells(indexLigne, SAVE_FPS_COL_PO_PN_TIERSDEST).Value = Nothing AndAlso SheetView.Cells(indexLigne, SAVE_FPS_COL_PO_PN_REQNUMBER).Value = Nothing Then

            SheetView.Cells(indexLigne, SAVE_FPS_COL_PO_PN_QTY).Locked = False
            SheetView.Cells(indexLigne, SAVE_FPS_COL_PO_PN_STOCKUOM).Locked = False

        End If

        SheetView.Cells(indexLigne, SAVE_FPS_COL_PO_PN_STORERECE).Locked = False
        SheetView.Rows(indexLigne).Border = BordureFineTop

    End Sub

    ''' <summary>
    ''' Model-based test: a main line has RangParent 0.
    ''' </summary>
    Private Function LignePrincipale(ByVal indexLigne As Integer) As Boolean

        '-- Si vrai c'est une ligne parent --
        LignePrincipale = PO.Lignes(indexLigne).RangParent = 0

    End Function

    ''' <summary>
    ''' Spread-based test on the IDLIGNEPARENT cell, which AfficheLigneInterchange fills with
    ''' RangParent.
    ''' </summary>
    Private Function LignePrincipale(ByVal indexLigneSpread As Integer, ByRef SheetView As SheetView) As Boolean

        '-- Si vrai c'est une ligne parent --
        LignePrincipale = (SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_PO_PN_IDLIGNEPARENT).Value = Nothing)

    End Function

    Private Function LigneInterchange(ByVal indexLigne As Integer) As Boolean

        '-- Si vrai c'est une ligne interchange --
        LigneInterchange = PO.Lignes(indexLigne).RangParent <> 0

    End Function

    Private Function LigneInterchange(ByVal indexLigneSpread As Integer, ByRef SheetView As SheetView) As Boolean

        '-- Si vrai c'est une ligne interchange --
        LigneInterchange = (SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_PO_PN_IDLIGNEPARENT).Value <> Nothing)

    End Function

    ''' <summary>
    ''' A component line has a nonzero RangKitParent.
    ''' </summary>
    Private Function LigneComposant(ByVal indexLigne As Integer) As Boolean

        '-- Si vrai c'est une ligne composant --
        LigneComposant = PO.Lignes(indexLigne).RangKitParent <> 0

    End Function

    ''' <summary>
    ''' Split rows are recognised by an empty PN cell, as left by AfficheLigneSplit.
    ''' </summary>
    Private Function LigneSplit(ByVal indexLigneSpread As Integer, ByRef SheetView As SheetView) As Boolean

        '-- Si vrai c'est une ligne split --
        LigneSplit = SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_PO_PN_PN).Value = Nothing

    End Function

    ''' <summary>
    ''' Rows with INDEX -1 have no entry in PO.Lignes, and the insertion loops skip them.
    ''' </summary>
    Private Function LigneGroupe(ByVal indexLigneSpread As Integer, ByRef SheetView As SheetView) As Boolean

        '-- Si vrai c'est une ligne groupe --
        LigneGroupe = SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_PO_PN_INDEX).Value = (-1)

    End Function


    ''' <summary>
    ''' Finds the parent line by matching its Rang to this line's RangParent. Returns True only when
    ''' this line is an interchange and that parent has a nonzero RangKitParent; otherwise the
    ''' default False is returned.
    ''' </summary>
    Private Function LigneInterchangeComposant(ByVal indexLigne As Integer) As Boolean

        Dim iLigne As Integer

        For iLigne = 0 To PO.Lignes.GetUpperBound(0)

            If PO.Lignes(iLigne).Rang = PO.Lignes(indexLigne).RangParent Then

                Exit For

            End If

        Next

        '---------- Si la ligneparente et compose ET que le kit est differend de 0 c'est un interchange d'un composant d'un Kit -----------
        If PO.Lignes(indexLigne).RangParent <> 0 AndAlso PO.Lignes(iLigne).RangKitParent <> 0 Then

            LigneInterchangeComposant = True

        End If

    End Function

    ''' <summary>
    ''' Returns the index of the sheet named Nom, searching from sheet 2 on, or -1. Sheets 0 and 1
    ''' are never matched. For example, with three sheets where sheet 2 is named Nom the result is
    ''' 2, and with two or fewer sheets it is -1.
    ''' </summary>
    Private Function OngletExiste(ByVal Nom As String) As Integer

        Dim i As Integer
        Dim lvExiste As Boolean

        If Me.FPS_PO.Sheets.Count > 2 Then

            For i = 2 To Me.FPS_PO.Sheets.Count - 1
                If Me.FPS_PO.Sheets(i).SheetName = Nom Then
                    lvExiste = True
                    Exit For
                End If
            Next i

        End If

        ' Without this, a failed search would return the loop's end value Sheets.Count, or 0 when
        ' the loop never ran.
        If Not lvExiste Then i = -1
        Return i

    End Function

End Class
