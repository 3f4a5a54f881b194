' Builds the quotation spread rows for interchange lines, and the header rows that group
' consecutive interchange lines sharing a PN and condition. AfficheLigneInterchange picks the
' insertion row by rank and raises Rang and RangParent of the later lines shown on the FPS_PN
' sheets. It then inserts and fills the row, and either extends an existing group or calls
' AfficheLigneGroupe and AfficheInfosLigneGroupe to build a new header. Header rows hold -1 in the
' index column, which the rank scans use to tell them apart from rows tied to Quotation.Lignes.
' IndexLigneSpreadChanged then reports where rows were added and how many.
Imports TalvoVia
Imports FarPoint.Win.Spread.CellType
Imports DRADEREX.DataBaseTools.SQLTools
Imports FarPoint.Win.Spread
Imports System.ComponentModel
Imports SPM_Core
Imports DRADEREX.Tools
Partial Public Class FRM_QUOTATION
    Inherits Form
    Implements I_MdiDocument, I_Document_InfosAble

#Region "Declaration Variables"

#Region "Constantes Colonne Spread"

#Region "Constantes Colonne Spread Devis Collapse"

#End Region

#End Region

#Region "Events"

#End Region

#End Region

#Region "Subs Affichage Spread"
    ''' <summary>
    ''' indexLigne is a position in Quotation.Lignes, not a spread row; the spread row is found from
    ''' its Rang.
    ''' </summary>
    Private Sub AfficheLigneInterchange(ByVal indexLigne As Integer, ByRef SheetView As SheetView)
        Dim IndexPrecedentLigneNonFacturee As Integer
        Dim RowIndex As Integer
        Dim NbLigneAffichee As Integer

        ' With no rows, RowIndex stays 0 and the line goes on top; if no row has a rank at least
        ' equal to the new one, the loop ends at RowCount and the row is appended.
        If SheetView.RowCount > 0 Then
            'on recherche la ligne à la quelle il faut ajouter la ligne facturable
            'on recherche une fois la ligne non facturée
            Do While Not (RowIndex = SheetView.RowCount)
                ' Header rows (-1) are skipped since they point to no quotation line.
                If Not (SheetView.Cells(RowIndex, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value = -1) Then
                    If Not (CType(Quotation.Lignes(CInt(SheetView.Cells(RowIndex, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)), CLigneDevisClient).Rang < CType(Quotation.Lignes(indexLigne), CLigneDevisClient).Rang) Then
                        'si la colonne d'avant est une colonne splitée, on insere la ligne avec un rowindex décale d'un cran en arrière pour etre 
                        'au dessus des colonnes splitées
                        If (IsLigneSplit(RowIndex, SheetView) AndAlso IsLigneGroupe(RowIndex - 1, SheetView)) Then
                            ' RowIndex is the first member of a group and the row above is its
                            ' header, so stepping back inserts above the header instead of inside
                            ' the group.
                            RowIndex -= 1
                        End If
                        Exit Do
                    End If
                End If
                RowIndex += 1
            Loop
        End If


        'on redecale avec la sheet view des kits
        For k As Integer = 0 To FPS_PN.Sheets.Count - 1
            ' Sheet index 1 is left out of the rank shift.
            If Not (k = 1) Then
                For row As Integer = 0 To FPS_PN.Sheets(k).RowCount - 1
                    If FPS_PN.Sheets(k).Cells(row, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value <> -1 Then
                        ' Example: the new line has Rang 5; a shown line with Rang 5 becomes 6 and
                        ' one with RangParent 7 becomes 8, while Rang 4 is untouched.
                        If CType(Quotation.Lignes(CInt(FPS_PN.Sheets(k).Cells(row, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)), CLigneDevisClient).RangParent >= CType(Quotation.Lignes(indexLigne), CLigneDevisClient).Rang Then
                            'on incrémente le rangparent
                            CType(Quotation.Lignes(CInt(FPS_PN.Sheets(k).Cells(row, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)), CLigneDevisClient).RangParent += 1
                            ' Keeps the parent cell in step with the RangParent just incremented.
                            FPS_PN.Sheets(k).Cells(row, SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT).Value += 1
                            ' Each shifted line is flagged as changed.
                            EtatsLignes(CInt(FPS_PN.Sheets(k).Cells(row, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)) = Etat.Change
                        End If
                        If CType(Quotation.Lignes(CInt(FPS_PN.Sheets(k).Cells(row, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)), CLigneDevisClient).Rang >= CType(Quotation.Lignes(indexLigne), CLigneDevisClient).Rang Then
                            'on incrémente le rang
                            CType(Quotation.Lignes(CInt(FPS_PN.Sheets(k).Cells(row, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)), CLigneDevisClient).Rang += 1
                            EtatsLignes(CInt(FPS_PN.Sheets(k).Cells(row, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)) = Etat.Change
                        End If
                    End If
                Next
            End If
        Next

        ' Rows are added only after the shift, so the new line itself, not yet in a sheet, is not
        ' shifted.
        SheetView.Rows.Add(RowIndex, 1)
        ' Taken before any header row is inserted, so the event reports the row just above the
        ' insertion point.
        IndexPrecedentLigneNonFacturee = RowIndex - 1

        'on incrémente le nombre de ligne affichées
        NbLigneAffichee += 1
        SheetView.Rows(RowIndex).BackColor = Constantes.K_COLOR_SPREAD_ALTERNATEROWBACKCOLOR
        SheetView.Cells(RowIndex, SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT).Value = CType(Quotation.Lignes(indexLigne), CLigneDevisClient).RangParent
        SheetView.Cells(RowIndex, SAVE_FPS_COL_QUOTATION_PN_SELECTION).HorizontalAlignment = CellHorizontalAlignment.Right
        ' The four leading spaces indent the interchange PN under its main PN.
        SheetView.Cells(RowIndex, SAVE_FPS_COL_QUOTATION_PN_PN).Value = New String(" "c, 4) & (CType(Quotation.Lignes(indexLigne), CLigneDevisClient).PN)
        SheetView.Rows(RowIndex).Border = BordureFineTop

        AfficheInfosCommunesLigne(indexLigne, RowIndex, SheetView)

        If RowIndex > 0 Then
            'si la ligne du dessus est facturée, on affiche la ligne juste en dessous
            If IsLigneInterchange(CInt(SheetView.Cells(RowIndex - 1, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)) Then
                'si l'element du dessus a le meme pn et la meme cond, on groupe
                If CType(Quotation.Lignes(CInt(SheetView.Cells(RowIndex - 1, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)), CLigneDevisClient).PN = CType(Quotation.Lignes(indexLigne), CLigneDevisClient).PN AndAlso SheetView.Cells(RowIndex - 1, SAVE_FPS_COL_QUOTATION_PN_IDCOND).Value = CType(Quotation.Lignes(indexLigne), CLigneDevisClient).IDCond Then
                    ' The row above is already part of a group, so the new row joins it instead of
                    ' making a header.
                    If IsLigneSplit(RowIndex - 1, SheetView) Then
                        Dim count As Integer = RowIndex - 1
                        ' Walks up past the split rows; count ends on the header row.
                        Do While IsLigneSplit(count, SheetView)
                            count -= 1
                        Loop
                        ' The merged cell starts on the first member row (count + 1) and grows by
                        ' one row.
                        SheetView.Cells(count + 1, SAVE_FPS_COL_QUOTATION_PN_SELECTION + 1).RowSpan += 1
                        ' Copying the visibility keeps a collapsed group collapsed.
                        SheetView.Rows(RowIndex).Visible = SheetView.Rows(RowIndex - 1).Visible
                        ' The header's row header spans the group, so it also grows by one.
                        SheetView.RowHeader.Cells(count, 0).RowSpan += 1
                    Else
                        'ajout des - pour la premiere ligne groupée
                        AfficheLigneGroupe(RowIndex - 1, SheetView, 3)
                        ' Example: row above at 4, new row at 5; the header goes in at 4, pushing
                        ' them to 5 and 6, and RowIndex becomes 6.
                        NbLigneAffichee += 1
                        RowIndex += 1

                        ' RowIndex - 2 is the new header row, filled from the new line's data.
                        AfficheInfosLigneGroupe(indexLigne, RowIndex - 2, SheetView)
                        ' Merges the cell across the two members, RowIndex - 1 and RowIndex.
                        SheetView.AddSpanCell(RowIndex - 1, SAVE_FPS_COL_QUOTATION_PN_SELECTION + 1, 2, K_COLSPAN)
                        AfficheLigneSplit(RowIndex - 1, SheetView)
                    End If
                    AfficheLigneSplit(RowIndex, SheetView)
                End If
            End If
        End If
        ' NbLigneAffichee is 1 here, or 2 when a header row was added.
        If NbLigneAffichee > 0 Then
            RaiseEvent IndexLigneSpreadChanged(IndexPrecedentLigneNonFacturee, NbLigneAffichee)
        End If
    End Sub
    ''' <summary>
    ''' indexLigne is a spread row here; the new header goes there and the row already at that spot
    ''' moves down.
    ''' </summary>
    Private Sub AfficheLigneGroupe(ByVal indexLigne As Integer, ByRef SheetView As SheetView, ByVal RowSpan As Integer)
        SheetView.Rows.Add(indexLigne, 1)
        SheetView.Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_SELECTION).ResetValue()
        SheetView.Cells(indexLigne, SAVE_FPS_COL_QUOTATION_PN_SELECTION).CellType = New TextCellType

        ' After the insertion, indexLigne + 1 is the first member, and its kind sets the header
        ' color.
        If IsLigneInterchange(CInt(SheetView.Cells(indexLigne + 1, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)) Then
            SheetView.Rows(indexLigne).BackColor = Constantes.K_COLOR_SPREAD_ALTERNATEROWBACKCOLOR
        Else
            SheetView.Rows(indexLigne).BackColor = Constantes.K_COLOR_SPREAD_MAINPNROWBACKCOLOR
        End If
        SheetView.Rows(indexLigne).Locked = True
        SheetView.Rows(indexLigne).Border = SheetView.Rows(indexLigne + 1).Border
        ' The group starts collapsed: with RowSpan 3, rows indexLigne + 1 and indexLigne + 2 are
        ' hidden and only the header shows.
        SheetView.Rows(indexLigne + 1, indexLigne + RowSpan - 1).Visible = False


        SheetView.RowHeader.Cells(indexLigne, 0).CellType = getRowHeader(Nothing, "Collapse")
        ' The row header cell spans the header and its members.
        SheetView.RowHeader.Cells(indexLigne, 0).RowSpan = RowSpan
    End Sub

    Private Sub AfficheInfosLigneGroupe(ByVal indexLigne As Integer, ByVal indexSpread As Integer, ByRef SheetView As SheetView)
        ' Interchange lines give the header the indented PN and the parent rank; other lines give
        ' the plain PN.
        If IsLigneInterchange(indexLigne) Then
            SheetView.Cells(indexSpread, SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT).Value = CType(Quotation.Lignes(indexLigne), CLigneDevisClient).RangParent
            SheetView.Cells(indexSpread, SAVE_FPS_COL_QUOTATION_PN_PN).Value = New String(" "c, 4) & (CType(Quotation.Lignes(indexLigne), CLigneDevisClient).PN)
        Else
            SheetView.Cells(indexSpread, SAVE_FPS_COL_QUOTATION_PN_PN).Value = CType(Quotation.Lignes(indexLigne), CLigneDevisClient).PN
        End If
        ' -1 marks the header as tied to no quotation line, so the rank scans pass over it.
        SheetView.Cells(indexSpread, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value = -1
        SheetView.Cells(indexSpread, SAVE_FPS_COL_QUOTATION_PN_IDPN).Value = CType(Quotation.Lignes(indexLigne), CLigneDevisClient).IDPN
        SheetView.Cells(indexSpread, SAVE_FPS_COL_QUOTATION_PN_IDCOND).Value = CType(Quotation.Lignes(indexLigne), CLigneDevisClient).IDCond
        SheetView.Cells(indexSpread, SAVE_FPS_COL_QUOTATION_PN_IDPURCHASEUOM).Value = CType(Quotation.Lignes(indexLigne), CLigneDevisClient).IDUOMAchat
        SheetView.Cells(indexSpread, SAVE_FPS_COL_QUOTATION_PN_IDKITPARENT).Value = CType(Quotation.Lignes(indexLigne), CLigneDevisClient).RangKitParent
        SheetView.Cells(indexSpread, SAVE_FPS_COL_QUOTATION_PN_KIT).Value = CType(Quotation.Lignes(indexLigne), CLigneDevisClient).Kit
        SheetView.Cells(indexSpread, SAVE_FPS_COL_QUOTATION_PN_DESCRIPTION).Value = CType(Quotation.Lignes(indexLigne), CLigneDevisClient).Description

        SheetView.Cells(indexSpread, SAVE_FPS_COL_QUOTATION_PN_TYPEALTERNATE).Value = CType(Quotation.Lignes(indexLigne), CLigneDevisClient).TypeInterchange
        SheetView.Cells(indexSpread, SAVE_FPS_COL_QUOTATION_PN_COND).Value = CType(Quotation.Lignes(indexLigne), CLigneDevisClient).Condition
    End Sub
#End Region

End Class
