' Inserts requisition lines into a Spread sheet at the position given by their Rang, for main PN
' lines and for interchange lines, and folds consecutive lines that share a PN and condition into
' a collapsible group. Both insertion routines follow the same order: find the row by Rang, shift
' Rang and RangParent of the displayed lines at or after that rank across the sheets and flag them
' in EtatsLignes, insert and style the row, fill the common data, then build or extend a group.
' Group header rows carry -1 in the INDEX column, which is how the searches and the renumbering
' skip them. Each insertion ends by raising IndexLigneSpreadChanged with the row before the insert
' point and the number of rows added.
Imports SPM.Constantes

Partial Public Class FRM_REQUISITION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, I_Document_InfosAble

#Region "Attributs globaux"

#End Region

#Region "Attributs Sauvegarde Feuille Requisition"

#End Region

#Region "Parametres Cout"
#End Region

#Region "Fonctions Cout"
#End Region

#Region "Parametres Requisition"
#End Region

#Region "Fonctions Requisition"
#End Region

#Region "Fonctions Lignes"
#Region "Lignes Principales"
    ''' <summary>
    ''' Displays Requisition.Lignes(indexLigne) as a main PN row of SheetView. The line must already
    ''' be in Requisition.Lignes with its target Rang, because both the position and the renumbering
    ''' are derived from that Rang.
    ''' </summary>
    Private Sub AfficheLignePrincipale(ByVal indexLigne As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView)
        Dim i As Integer
        Dim j As Integer, k As Integer
        Dim PositionSpread As Integer
        Dim NbLignesSplit As Integer
        Dim IndexLigneSpread As Integer

        'recherche de la position dans la feuille où afficher la ligne
        If SheetView.RowCount > 0 Then
            i = 0
            While i <> SheetView.RowCount
                ' The walk stops at the first line row whose Rang is not below the new line's
                ' Rang. Header rows (INDEX -1) and lower ranks are passed over, so a sheet holding
                ' only lower ranks yields RowCount, which appends at the end.
                If SheetView.Cells(i, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value = -1 Then 'i-ème ligne de la feuille n'est pas une ligne de Requisition --> Ajout non nécessaire
                    i += 1
                ElseIf Requisition.Lignes(SheetView.Cells(i, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Rang < Requisition.Lignes(indexLigne).Rang Then  'i-ème ligne Du spread < LigneCmdClient
                    i += 1
                ElseIf LigneSplit(i, SheetView) AndAlso LigneGroupe(i - 1, SheetView) Then
                    i -= 1
                    Exit While
                Else
                    Exit While
                End If
            End While
            PositionSpread = i
        Else
            PositionSpread = 0
        End If

        'réajustement des renumérotation de lignes dans les autres feuilles
        For j = 0 To FPS_REQUISITION.Sheets.Count - 1
            ' Sheet index 1 is left out of the renumbering. The line rows of every other sheet are
            ' compared against the new line's Rang.
            If j <> 1 Then 'deuxième feuille flexible
                For k = 0 To FPS_REQUISITION.Sheets(j).RowCount - 1
                    If FPS_REQUISITION.Sheets(j).Cells(k, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value <> -1 Then
                        ' Lines whose parent rank is at or after the inserted rank get their
                        ' parent moved down by one, both in the model and in the IDLIGNEPARENT
                        ' cell, so alternates keep pointing at the same parent after the shift.
                        If Requisition.Lignes(FPS_REQUISITION.Sheets(j).Cells(k, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).RangParent >= Requisition.Lignes(indexLigne).Rang Then
                            With Requisition
                                'la ligne splittée précédente est repérée par une ligne kit avec une LRKParent inchangée
                                'et une Rang changé à son niveau
                                .Lignes(FPS_REQUISITION.Sheets(j).Cells(k, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).RangParent += 1
                                FPS_REQUISITION.Sheets(j).Cells(k, SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Value += 1
                                EtatsLignes(FPS_REQUISITION.Sheets(j).Cells(k, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value) = Etat.Change
                            End With
                        End If
                        ' Ranks at or after the inserted rank are pushed up by one. With ranks 1,
                        ' 2, 3 and a new line of rank 2, the old 2 and 3 become 3 and 4, leaving 2
                        ' free. Each shifted line is flagged Etat.Change.
                        If Requisition.Lignes(FPS_REQUISITION.Sheets(j).Cells(k, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Rang >= Requisition.Lignes(indexLigne).Rang Then
                            With Requisition
                                .Lignes(FPS_REQUISITION.Sheets(j).Cells(k, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Rang += 1
                                EtatsLignes(FPS_REQUISITION.Sheets(j).Cells(k, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value) = Etat.Change
                            End With
                        End If
                    End If
                Next k
            End If
        Next j

        'ajout de la ligne dans la feuille
        SheetView.Rows.Add(PositionSpread, 1)
        ' The event anchor is the row just before the insert point, which is -1 when inserting at
        ' the top. The added-row count starts at one and becomes two when a group header is also
        ' inserted.
        IndexLigneSpread = PositionSpread - 1

        'ligne splittée ajoutée
        NbLignesSplit = 1

        SheetView.Rows(PositionSpread).BackColor = K_COLOR_SPREAD_MAINPNROWBACKCOLOR

        SheetView.Cells(PositionSpread, SAVE_FPS_COL_REQUISITION_PN_SELECTION).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        SheetView.Cells(PositionSpread, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Requisition.Lignes(indexLigne).PN 'Removed RowHeaderSpace for Main PN

        If PositionSpread <> 0 Then
            'MODIF 20080701 Bordure
            'groupe?
            i = PositionSpread - 1
            ' Walks upward past alternate and split rows to the nearest main non-split row, or
            ' stops at row 0. Comparing that row's IDPN with the new line's IDPN picks the border:
            ' the same PN gets a thin top border, a different PN gets the medium one that
            ' separates PN blocks.
            Do While Not LignePrincipale(i, SheetView) Or LigneSplit(i, SheetView)
                If i <> 0 Then
                    i -= 1
                Else
                    Exit Do
                End If
            Loop
            If SheetView.Cells(i, SAVE_FPS_COL_REQUISITION_PN_IDPN).Value = Requisition.Lignes(indexLigne).IDPN Then 'Identique
                SheetView.Rows(PositionSpread).Border = BordureFineTop
            Else
                SheetView.Rows(PositionSpread).Border = BordureMoyenneTop
            End If
            'FIN MODIF 20080701 Bordure
        End If

        'affichage des infos communes PN
        AfficheInfosCommunesLigne(indexLigne, PositionSpread, SheetView)

        'MODIF 20080521
        'gestion des groupes de Pn
        If PositionSpread > 0 Then
            'MODIF 20080328
            If LignePrincipale(SheetView.Cells(PositionSpread - 1, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value) Then
                ' A group forms only when the row just above holds a main line with the same PN
                ' text and the same condition id as the new line.
                If Requisition.Lignes(SheetView.Cells(PositionSpread - 1, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).PN = Requisition.Lignes(indexLigne).PN AndAlso SheetView.Cells(PositionSpread - 1, SAVE_FPS_COL_REQUISITION_PN_IDCOND).Value = Requisition.Lignes(indexLigne).IDCond Then
                    ' When the previous row is already grouped, j walks up over the split rows to
                    ' the header. The selection span starting at the first split row (j+1) and the
                    ' header's row-header span then both grow by one. The new row copies its
                    ' neighbour's visibility, so a collapsed group stays collapsed.
                    If LigneSplit(PositionSpread - 1, SheetView) Then
                        'MODIF 20080606 Bug Groupe
                        'Locate first row of the group
                        j = PositionSpread - 1
                        Do While LigneSplit(j, SheetView)
                            j -= 1
                        Loop
                        With SheetView.Cells(j + 1, SAVE_FPS_COL_REQUISITION_PN_SELECTION)
                            .RowSpan += 1
                        End With
                        SheetView.Rows(PositionSpread).Visible = SheetView.Rows(PositionSpread - 1).Visible
                        With SheetView.RowHeader.Cells(j, 0)
                            .RowSpan += 1
                        End With
                        'FIN MODIF 20080606 Bug Groupe
                    Else
                        ' When the previous row is standalone, a header spanning 3 rows (header,
                        ' old row, new row) is inserted above it. This pushes the old row to
                        ' PositionSpread and the new row to PositionSpread+1, hence the increment.
                        ' For example, inserting at 5 with row 4 matching puts the header at 4,
                        ' the old row at 5 and the new row at 6. Rows 5-6 are hidden, and the
                        ' event reports anchor 4 with 2 rows.
                        AfficheLigneGroupe(PositionSpread - 1, SheetView, 3)
                        NbLignesSplit += 1
                        PositionSpread += 1
                        ' The header row, now two above the new row, is filled from the new line's
                        ' data and receives INDEX -1.
                        AfficheInfosLigneGroupe(indexLigne, PositionSpread - 2, SheetView)
                        ' The old row's selection cell is spanned over both grouped rows, 2 rows
                        ' high and K_COLSPAN columns wide.
                        SheetView.AddSpanCell(PositionSpread - 1, SAVE_FPS_COL_REQUISITION_PN_SELECTION, 2, K_COLSPAN)
                        AfficheLigneSplit(PositionSpread - 1, SheetView)
                    End If
                    ' The new row is marked split in both branches, so LigneSplit recognises it as
                    ' a group member on later insertions.
                    AfficheLigneSplit(PositionSpread, SheetView)
                End If
            End If
            'FIN MODIF 20080328
        End If

        'indication du Spread d'un ajout de lignes
        If NbLignesSplit > 0 Then
            RaiseEvent IndexLigneSpreadChanged(IndexLigneSpread, NbLignesSplit)
        End If
    End Sub
#End Region

#Region "Lignes Alternates"
    ''' <summary>
    ''' Follows the same sequence as AfficheLignePrincipale for an alternate line. The differences
    ''' are the alternate colour, right alignment, a PN indented by four spaces, RangParent written
    ''' to the row, a thin top border in every case, and a group test that uses LigneInterchange on
    ''' the previous row.
    ''' </summary>
    Private Sub AfficheLigneInterchange(ByVal indexLigne As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView)
        Dim i As Integer
        Dim j As Integer, k As Integer
        Dim PositionSpread As Integer
        Dim NbLignesSplit As Integer
        Dim IndexLigneSpread As Integer

        'La problématique remonte aussi pour les commandes fournisseurs et avoirs
        'recherche de la position dans la feuille où afficher la ligne
        If SheetView.RowCount > 0 Then
            i = 0
            'MODIF 20080402
            While i <> SheetView.RowCount
                If SheetView.Cells(i, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value = -1 Then 'i-ème ligne du spread n'est pas une ligne de la commande client --> Ajout non nécessaire
                    i += 1
                ElseIf Requisition.Lignes(SheetView.Cells(i, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Rang < Requisition.Lignes(indexLigne).Rang Then  'i-ème ligne Du spread < LigneCmdClient
                    i += 1
                ElseIf LigneSplit(i, SheetView) AndAlso LigneGroupe(i - 1, SheetView) Then  'Ligne à (i-1) splittée ET GROUPE --> Position position dans le spréad est située à (i-1)
                    i -= 1
                    Exit While
                Else
                    Exit While
                End If
            End While
            'FIN MODIF 20080402
            PositionSpread = i
        Else
            PositionSpread = 0
        End If

        'réajustement des renumérotation de lignes dans les autres feuilles
        For j = 0 To FPS_REQUISITION.Sheets.Count - 1
            If j <> 1 Then 'deuxième feuille flexible
                For k = 0 To FPS_REQUISITION.Sheets(j).RowCount - 1
                    If FPS_REQUISITION.Sheets(j).Cells(k, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value <> -1 Then
                        If Requisition.Lignes(FPS_REQUISITION.Sheets(j).Cells(k, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).RangParent >= Requisition.Lignes(indexLigne).Rang Then
                            With Requisition
                                'la ligne splittée précédente est repérée par une ligne kit avec une LRKParent inchangée
                                'et une Rang changé à son niveau
                                .Lignes(FPS_REQUISITION.Sheets(j).Cells(k, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).RangParent += 1
                                FPS_REQUISITION.Sheets(j).Cells(k, SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Value += 1
                                EtatsLignes(FPS_REQUISITION.Sheets(j).Cells(k, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value) = Etat.Change
                            End With
                        End If
                        If Requisition.Lignes(FPS_REQUISITION.Sheets(j).Cells(k, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Rang >= Requisition.Lignes(indexLigne).Rang Then
                            With Requisition
                                .Lignes(FPS_REQUISITION.Sheets(j).Cells(k, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Rang += 1
                                EtatsLignes(FPS_REQUISITION.Sheets(j).Cells(k, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value) = Etat.Change
                            End With
                        End If
                    End If
                Next k
            End If
        Next j

        'ajout de la ligne dans la feuille
        SheetView.Rows.Add(PositionSpread, 1)
        IndexLigneSpread = PositionSpread - 1

        'ligne splittée ajoutée
        NbLignesSplit = 1
        SheetView.Rows(PositionSpread).BackColor = K_COLOR_SPREAD_ALTERNATEROWBACKCOLOR

        ' Storing the parent rank on the row lets the renumbering loop shift it when a line is
        ' inserted before the parent.
        SheetView.Cells(PositionSpread, SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Value = Requisition.Lignes(indexLigne).RangParent
        SheetView.Cells(PositionSpread, SAVE_FPS_COL_REQUISITION_PN_SELECTION).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        SheetView.Cells(PositionSpread, SAVE_FPS_COL_REQUISITION_PN_PN).Value = New String(" ", 4) + Requisition.Lignes(indexLigne).PN

        'bordure
        SheetView.Rows(PositionSpread).Border = BordureFineTop

        'affichage des infos communes PN
        AfficheInfosCommunesLigne(indexLigne, PositionSpread, SheetView)

        'MODIF 20080521
        'gestion des groupes de Pn
        If PositionSpread > 0 Then
            ' For alternates, the previous row must itself be an alternate with the same PN and
            ' condition; otherwise the new row stays standalone.
            If LigneInterchange(SheetView.Cells(PositionSpread - 1, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value) AndAlso (Requisition.Lignes(SheetView.Cells(PositionSpread - 1, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).PN = Requisition.Lignes(indexLigne).PN _
            AndAlso SheetView.Cells(PositionSpread - 1, SAVE_FPS_COL_REQUISITION_PN_IDCOND).Value = Requisition.Lignes(indexLigne).IDCond) Then
                If LigneSplit(PositionSpread - 1, SheetView) Then
                    'MODIF 20080531 Bug Groupe
                    'Locate first row of the group
                    j = PositionSpread - 1
                    Do While LigneSplit(j, SheetView)
                        j -= 1
                    Loop
                    With SheetView.Cells(j + 1, SAVE_FPS_COL_REQUISITION_PN_SELECTION)
                        .RowSpan += 1
                    End With
                    SheetView.Rows(PositionSpread).Visible = SheetView.Rows(PositionSpread - 1).Visible
                    With SheetView.RowHeader.Cells(j, 0)
                        .RowSpan += 1
                    End With
                    'FIN MODIF 20080531 Bug Groupe
                Else
                    ' Header construction is shared with main lines. AfficheLigneGroupe picks the
                    ' alternate styling here because the row it pushes down is an alternate.
                    AfficheLigneGroupe(PositionSpread - 1, SheetView, 3)
                    NbLignesSplit += 1
                    PositionSpread += 1
                    AfficheInfosLigneGroupe(indexLigne, PositionSpread - 2, SheetView)
                    SheetView.AddSpanCell(PositionSpread - 1, SAVE_FPS_COL_REQUISITION_PN_SELECTION, 2, K_COLSPAN)
                    AfficheLigneSplit(PositionSpread - 1, SheetView)
                End If
                ' As for main lines, the new row is marked split whether the group was created or
                ' extended.
                AfficheLigneSplit(PositionSpread, SheetView)
            End If
        End If

        'indication du Spread d'un ajout de lignes
        If NbLignesSplit > 0 Then
            RaiseEvent IndexLigneSpreadChanged(IndexLigneSpread, NbLignesSplit)
        End If
    End Sub
#End Region

#Region "Lignes Splittées"

    ''' <summary>
    ''' Inserts a group header row at indexLigne above an existing line row, which moves that row
    ''' and all following rows down by one. RowSpan counts the header plus the grouped rows.
    ''' </summary>
    Private Sub AfficheLigneGroupe(ByVal indexLigne As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView, ByVal RowSpan As Integer)
        SheetView.Rows.Add(indexLigne, 1)

        ' Styling follows the pushed-down row at indexLigne+1, so a header above an alternate gets
        ' the alternate colour and right alignment.
        If LigneInterchange(SheetView.Cells(indexLigne + 1, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value) Then
            SheetView.Rows(indexLigne).BackColor = K_COLOR_SPREAD_ALTERNATEROWBACKCOLOR
            SheetView.Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_SELECTION).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Else
            SheetView.Rows(indexLigne).BackColor = K_COLOR_SPREAD_MAINPNROWBACKCOLOR
            SheetView.Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_SELECTION).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        End If

        ' The whole header row is read-only except its selection cell.
        SheetView.Rows(indexLigne).Locked = True
        SheetView.Cells(indexLigne, SAVE_FPS_COL_REQUISITION_PN_SELECTION).Locked = False

        'bordure
        SheetView.Rows(indexLigne).Border = SheetView.Rows(indexLigne + 1).Border

        ' Rows indexLigne+1 to indexLigne+RowSpan-1 are hidden, so a new group starts collapsed.
        ' With RowSpan 3, the two rows under the header are hidden.
        SheetView.Rows(indexLigne + 1, indexLigne + RowSpan - 1).Visible = False
        ' The row-header cell gets the collapse cell type and spans the whole group, giving one
        ' expand/collapse control for the header and its members.
        SheetView.RowHeader.Cells(indexLigne, 0).CellType = getRowHeader(Nothing, "Collapse")
        SheetView.RowHeader.Cells(indexLigne, 0).RowSpan = RowSpan
    End Sub

    ''' <summary>
    ''' Fills the header row at indexSpread from Requisition.Lignes(indexLigne). Its INDEX is set to
    ''' -1 so that position searches and renumbering treat it as a non-line row. For an alternate,
    ''' the parent rank and the indented PN follow the alternate row layout.
    ''' </summary>
    Private Sub AfficheInfosLigneGroupe(ByVal indexLigne As Integer, ByVal indexSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView)
        If LigneInterchange(indexLigne) Then
            SheetView.Cells(indexSpread, SAVE_FPS_COL_REQUISITION_PN_IDLIGNEPARENT).Value = Requisition.Lignes(indexLigne).RangParent
            SheetView.Cells(indexSpread, SAVE_FPS_COL_REQUISITION_PN_PN).Value = New String(" ", 4) + Requisition.Lignes(indexLigne).PN
        Else
            SheetView.Cells(indexSpread, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Requisition.Lignes(indexLigne).PN '!! Traiter Main PN à part classique dans ces cas.
        End If

        'la ligne inutile est celle ayant l'intitulé de produit et la condition
        SheetView.Cells(indexSpread, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value = -1
        ' The identifiers and descriptive values are copied so the header shows the same product,
        ' condition, purchase unit, kit and selection data as the line it was built from.
        SheetView.Cells(indexSpread, SAVE_FPS_COL_REQUISITION_PN_IDPN).Value = Requisition.Lignes(indexLigne).IDPN
        SheetView.Cells(indexSpread, SAVE_FPS_COL_REQUISITION_PN_IDCOND).Value = Requisition.Lignes(indexLigne).IDCond
        SheetView.Cells(indexSpread, SAVE_FPS_COL_REQUISITION_PN_IDPURCHASEUOM).Value = Requisition.Lignes(indexLigne).IDUOMAchat
        SheetView.Cells(indexSpread, SAVE_FPS_COL_REQUISITION_PN_IDKITPARENT).Value = Requisition.Lignes(indexLigne).RangKitParent
        SheetView.Cells(indexSpread, SAVE_FPS_COL_REQUISITION_PN_KIT).Value = Requisition.Lignes(indexLigne).Kit
        SheetView.Cells(indexSpread, SAVE_FPS_COL_REQUISITION_PN_DESCRIPTION).Value = Requisition.Lignes(indexLigne).Description
        SheetView.Cells(indexSpread, SAVE_FPS_COL_REQUISITION_PN_TYPEALTERNATE).Value = Requisition.Lignes(indexLigne).TypeInterchange
        SheetView.Cells(indexSpread, SAVE_FPS_COL_REQUISITION_PN_COND).Value = Requisition.Lignes(indexLigne).Condition
        SheetView.Cells(indexSpread, SAVE_FPS_COL_REQUISITION_PN_SELECTION).Value = Requisition.Lignes(indexLigne).Selection
    End Sub
#End Region
#End Region

End Class
