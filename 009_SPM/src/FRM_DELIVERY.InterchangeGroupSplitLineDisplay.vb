' Builds the delivery grid rows for shipment lines, mainly interchangeable part numbers and lines
' shipped in several fractions. A line's rank decides where its row goes; in add mode the ranks of
' the lines after it are shifted first. The row is then filled and either joined to the fraction
' block of the same customer-order line and PN just above it, or, when quantity is shipped, given
' a new collapsible header row above it. Each grid row points back to Expedition.Lignes through
' the index column, where -1 marks a header row that has no shipment line of its own. Main and
' interchange lines are told apart by RangParent, read either from the shipment line or from the
' grid's rank-parent cell.
Imports SPM.SPMTracking_DBTools
Imports SPM.SPMStatus_Library.StatusData
Imports SPM.TalvoVia
Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports SPM.Audit_Library
Imports System
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports SPM.CyvirexWS
Imports SPM.QDT_Library
Imports System.Net.Mail

Partial Public Class FRM_DELIVERY
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, IDoc

    ' Gestion des lignes
    Private Sub AfficheLigneInterchange(ByVal ModeAjout As Boolean, ByVal indexLigne As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView)
        ' Ends as the grid row where the new row is inserted, then follows the shipment line's own
        ' row, which moves down one when a header is put above it.
        Dim indexFirstLigne As Integer ' Index de la première ligne insérée correspondant à l'interchangeable
        ' Used only to walk back over the fraction rows that sit above the inserted row.
        Dim indexLigneInterchange As Integer ' Index de la première ligne insérée correspondant à l'interchangeable

        ' Vérifier qu'il n'y a pas des lignes fractionnés et groupé
        ' entre les lignes fractionnés et groupés du PN ayant la qté la plus faible et le PN qui vient d'être inséré
        If SheetView.RowCount > 0 Then
            indexFirstLigne = 0
            ' Stops at the first row whose line ranks at or after the new line; if there is none,
            ' the index equals RowCount and the row is appended at the end.
            While indexFirstLigne <> SheetView.RowCount
                ' Header rows hold -1 and have no shipment line, so they are skipped before the
                ' index is used on Expedition.Lignes.
                If SheetView.Cells(indexFirstLigne, SAVE_FPS_COL_DELIVERY_INDEX).Value = -1 Then
                    indexFirstLigne += 1
                ElseIf Expedition.Lignes(CInt(SheetView.Cells(indexFirstLigne, SAVE_FPS_COL_DELIVERY_INDEX).Value)).Rang < Expedition.Lignes(indexLigne).Rang Then
                    indexFirstLigne += 1
                Else
                    ' Revenir à la dernière première ligne du PN interchangeable
                    If LigneSplit(indexFirstLigne, SheetView) AndAlso LigneGroupe(indexFirstLigne - 1, SheetView) Then
                        indexFirstLigne -= 1
                    End If
                    Exit While
                End If
            End While
        End If

        ' The new line takes a rank already in use, so every displayed line whose Rang or
        ' RangParent is at or above it moves up one. Example: with new Rang 3, lines ranked 3 and
        ' 4 become 4 and 5, and an interchange whose RangParent was 3 now points to 4. This loop
        ' always walks FPS_DELIVERY_Sheet1.
        If ModeAjout Then
            ' Mettre à jour les rangs de tri de la grille
            For indexLigneDelivery As Integer = 0 To FPS_DELIVERY_Sheet1.RowCount - 1
                ' Header rows have no shipment line to renumber.
                If (FPS_DELIVERY_Sheet1.Cells(indexLigneDelivery, SAVE_FPS_COL_DELIVERY_INDEX).Value <> -1) Then
                    If Expedition.Lignes(CInt(FPS_DELIVERY_Sheet1.Cells(indexLigneDelivery, SAVE_FPS_COL_DELIVERY_INDEX).Value)).RangParent >= Expedition.Lignes(indexLigne).Rang Then
                        Expedition.Lignes(CInt(FPS_DELIVERY_Sheet1.Cells(indexLigneDelivery, SAVE_FPS_COL_DELIVERY_INDEX).Value)).RangParent += 1
                        ' The grid copy of RangParent is kept equal to the data, because the
                        ' grid-based LigneInterchange and LignePrincipale read this cell.
                        FPS_DELIVERY_Sheet1.Cells(indexLigneDelivery, SAVE_FPS_COL_DELIVERY_RANGPARENT).Value += 1
                        EtatsLignes(CInt(FPS_DELIVERY_Sheet1.Cells(indexLigneDelivery, SAVE_FPS_COL_DELIVERY_INDEX).Value)) = Etat.Change
                    End If
                    If Expedition.Lignes(CInt(FPS_DELIVERY_Sheet1.Cells(indexLigneDelivery, SAVE_FPS_COL_DELIVERY_INDEX).Value)).Rang >= Expedition.Lignes(indexLigne).Rang Then
                        Expedition.Lignes(CInt(FPS_DELIVERY_Sheet1.Cells(indexLigneDelivery, SAVE_FPS_COL_DELIVERY_INDEX).Value)).Rang += 1
                        EtatsLignes(CInt(FPS_DELIVERY_Sheet1.Cells(indexLigneDelivery, SAVE_FPS_COL_DELIVERY_INDEX).Value)) = Etat.Change
                    End If
                End If
            Next
        End If

        ' Every row at or below the insertion point moves down one, including the rows the scan
        ' above compared against.
        SheetView.Rows.Add(indexFirstLigne, 1)
        SheetView.Rows(indexFirstLigne).BackColor = K_COLOR_SPREAD_ALTERNATEROWBACKCOLOR
        ' Remplir la colonne rang parent : présente une information de Type rang final dans Delivery
        SheetView.Cells(indexFirstLigne, SAVE_FPS_COL_DELIVERY_RANGPARENT).Value = Expedition.Lignes(indexLigne).RangParent
        SheetView.Cells(indexFirstLigne, SAVE_FPS_COL_DELIVERY_SELECTION).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        ' The four-space indent shows an interchange PN under its main PN; interchange headers get
        ' the same indent in AfficheInfosLigneGroupe.
        SheetView.Cells(indexFirstLigne, SAVE_FPS_COL_DELIVERY_PN).Value = New String(" "c, 4) + Expedition.Lignes(indexLigne).PN
        SheetView.Rows(indexFirstLigne).Border = BordureFineTop

        ' Writes the index column, so later steps can resolve this row to its shipment line;
        ' AfficheLigneSplit and AfficheLigneGroupe read that index and the UOM combo from the row,
        ' so this call must come first.
        AfficheInfosCommunesLigne(indexLigne, indexFirstLigne, SheetView)
        ' Gestion d'affichage des lignes fraction.
        If indexFirstLigne > 0 AndAlso _
            LigneInterchange(CInt(SheetView.Cells(indexFirstLigne - 1, SAVE_FPS_COL_DELIVERY_INDEX).Value)) AndAlso _
            Expedition.Lignes(CInt(SheetView.Cells(indexFirstLigne - 1, SAVE_FPS_COL_DELIVERY_INDEX).Value)).IDLigneCmdClient = Expedition.Lignes(indexLigne).IDLigneCmdClient AndAlso _
            Expedition.Lignes(CInt(SheetView.Cells(indexFirstLigne - 1, SAVE_FPS_COL_DELIVERY_INDEX).Value)).IDPN = Expedition.Lignes(indexLigne).IDPN Then
            ' The row above is an interchange row of the same customer-order line and PN. If it is
            ' a fraction row, the new row joins that block instead of getting its own header.
            If LigneSplit(indexFirstLigne - 1, SheetView) Then
                ' Spans are widened only when the new row ends the block, meaning it is the last
                ' grid row or the row after it is not a fraction.
                If Not (indexFirstLigne <> SheetView.RowCount - 1 AndAlso LigneSplit(indexFirstLigne + 1, SheetView)) Then
                    ' Trouver la dernière ligne de split(complet)
                    indexLigneInterchange = indexFirstLigne - 1
                    ' Walks up over the block's fraction rows to the row just above it, which
                    ' holds the collapse row header.
                    While LigneSplit(indexLigneInterchange, SheetView)
                        indexLigneInterchange -= 1
                    End While
                    ' Both spans grow by one to cover the new row. Example: a header at row 10
                    ' spanning 3 rows (10 to 12) gains row 13 and spans 4.
                    SheetView.Cells(indexLigneInterchange + 1, SAVE_FPS_COL_DELIVERY_SELECTION).RowSpan += 1
                    SheetView.RowHeader.Cells(indexLigneInterchange, 0).RowSpan += 1
                End If
                ' La ligne à insérer est fractionné 
                SheetView.Rows(indexFirstLigne).Visible = SheetView.Rows(indexFirstLigne - 1).Visible
                ' The row takes its neighbour's visibility, so a collapsed block stays collapsed,
                ' then gets fraction formatting.
                AfficheLigneSplit(indexFirstLigne, SheetView)
            End If
        Else
            ' Check Qté expediee > 0 (ie) PN de type Split
            If Expedition.Lignes(indexLigne).QteExpediee > 0 Then
                ' A shipped line with no matching block above starts a new one. A header is
                ' inserted at indexFirstLigne, which pushes the line's own row down one and hides
                ' it under the collapsed header.
                AfficheLigneGroupe(indexFirstLigne, SheetView, 2)
                ' Follows the line's row; the header now sits at indexFirstLigne - 1 and is filled
                ' next.
                indexFirstLigne += 1
                AfficheInfosLigneGroupe(indexLigne, indexFirstLigne - 1, SheetView)
                ' The detail row's selection cell spans 7 columns over one row.
                SheetView.AddSpanCell(indexFirstLigne, SAVE_FPS_COL_DELIVERY_SELECTION, 1, 7)
                AfficheLigneSplit(indexFirstLigne, SheetView)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Inserts a collapsible header at indexLigne above the detail rows that then start at
    ''' indexLigne + 1. RowSpan counts the header plus its details, so 2 means one detail row. The
    ''' row below must already have its index column and UOM combo set.
    ''' </summary>
    Private Sub AfficheLigneGroupe(ByVal indexLigne As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView, ByVal RowSpan As Integer)
        SheetView.Rows.Add(indexLigne, 1)
        ' Colour and alignment follow the first detail row's shipment line. Interchange headers
        ' are right-aligned like interchange rows; main-PN headers are left-aligned.
        If LigneInterchange(CInt(SheetView.Cells(indexLigne + 1, SAVE_FPS_COL_DELIVERY_INDEX).Value)) Then
            SheetView.Rows(indexLigne).BackColor = K_COLOR_SPREAD_ALTERNATEROWBACKCOLOR
            SheetView.Cells(indexLigne, SAVE_FPS_COL_DELIVERY_SELECTION).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Else
            SheetView.Rows(indexLigne).BackColor = K_COLOR_SPREAD_MAINPNROWBACKCOLOR
            SheetView.Cells(indexLigne, SAVE_FPS_COL_DELIVERY_SELECTION).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        End If

        ' The header gets the detail row's cell types. AfficheInfosLigneGroupe later reads the
        ' delivered-UOM combo from the header to translate the ordered UOM, so these copies must
        ' be made first.
        SheetView.Cells(indexLigne, SAVE_FPS_COL_DELIVERY_DELIVEREDUOM).CellType = SheetView.Cells(indexLigne + 1, SAVE_FPS_COL_DELIVERY_DELIVEREDUOM).CellType
        SheetView.Cells(indexLigne, SAVE_FPS_COL_DELIVERY_ORDEREDQTY).CellType = SheetView.Cells(indexLigne + 1, SAVE_FPS_COL_DELIVERY_ORDEREDQTY).CellType
        SheetView.Cells(indexLigne, SAVE_FPS_COL_DELIVERY_DELIVEREDQTY).CellType = SheetView.Cells(indexLigne + 1, SAVE_FPS_COL_DELIVERY_DELIVEREDQTY).CellType
        SheetView.Cells(indexLigne, SAVE_FPS_COL_DELIVERY_REMAININGQTY).CellType = SheetView.Cells(indexLigne + 1, SAVE_FPS_COL_DELIVERY_REMAININGQTY).CellType
        ' The whole header is locked except its selection checkbox.
        SheetView.Rows(indexLigne).Locked = True
        SheetView.Cells(indexLigne, FPS_COL_DELIVERY_SELECTION).Locked = False
        SheetView.Rows(indexLigne).Border = SheetView.Rows(indexLigne + 1).Border
        ' Hides rows indexLigne + 1 through indexLigne + RowSpan - 1; with RowSpan 2, only the
        ' single row below is hidden.
        SheetView.Rows(indexLigne + 1, (indexLigne + RowSpan - 1)).Visible = False
        ' The collapse cell in the row header spans the header and all its detail rows.
        SheetView.RowHeader.Cells(indexLigne, 0).CellType = getRowHeader(Nothing, "Collapse")
        SheetView.RowHeader.Cells(indexLigne, 0).RowSpan = RowSpan
    End Sub
    ''' <summary>
    ''' Fills header row indexSpread from shipment line indexLigne.
    ''' </summary>
    Private Sub AfficheInfosLigneGroupe(ByVal indexLigne As Integer, ByVal indexSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView)
        If LigneInterchange(indexLigne) Then
            SheetView.Cells(indexSpread, SAVE_FPS_COL_DELIVERY_RANGPARENT).Value = Expedition.Lignes(indexLigne).RangParent
            SheetView.Cells(indexSpread, SAVE_FPS_COL_DELIVERY_PN).Value = New String(" "c, 4) + Expedition.Lignes(indexLigne).PN
        Else
            SheetView.Cells(indexSpread, SAVE_FPS_COL_DELIVERY_PN).Value = Expedition.Lignes(indexLigne).PN
        End If
        ' -1 marks the row as a header; the rank scan and the index-based lookups skip rows
        ' holding it.
        SheetView.Cells(indexSpread, SAVE_FPS_COL_DELIVERY_INDEX).Value = -1
        SheetView.Cells(indexSpread, SAVE_FPS_COL_DELIVERY_IDPN).Value = Expedition.Lignes(indexLigne).IDPN
        SheetView.Cells(indexSpread, SAVE_FPS_COL_DELIVERY_DESCRIPTION).Value = Expedition.Lignes(indexLigne).Description
        SheetView.Cells(indexSpread, SAVE_FPS_COL_DELIVERY_SELECTION).Value = Expedition.Lignes(indexLigne).Selection

        ' A selected line gets a locked header.
        If Expedition.Lignes(indexLigne).Selection Then LockLigne(SheetView, indexSpread)

        SheetView.Cells(indexSpread, SAVE_FPS_COL_DELIVERY_ORDEREDCOND).Value = Expedition.Lignes(indexLigne).ConditionCommandee
        SheetView.Cells(indexSpread, SAVE_FPS_COL_DELIVERY_DELIVEREDCOND).Value = Expedition.Lignes(indexLigne).ConditionExpediee

        ' The rank-parent cell is written above only for interchange lines, so ordered quantity
        ' and UOM appear only on main-PN headers. This check reads FPS_DELIVERY_Sheet1.
        If Not LigneInterchange(indexSpread, FPS_DELIVERY_Sheet1) Then
            If Expedition.Lignes(indexLigne).QteCommandee <> 0 Then
                SheetView.Cells(indexSpread, SAVE_FPS_COL_DELIVERY_ORDEREDQTY).Value = Expedition.Lignes(indexLigne).QteCommandee
            End If
            If TypeOf FPS_DELIVERY_Sheet1.Cells(indexSpread, SAVE_FPS_COL_DELIVERY_DELIVEREDUOM).CellType Is CSpreadCombo Then
                If Expedition.Lignes(indexLigne).IDUOMCommande <> 0 Then
                    ' SearchValue turns the ordered UOM ID into its combo label, using the combo
                    ' copied from the detail row.
                    SheetView.Cells(indexSpread, SAVE_FPS_COL_DELIVERY_ORDEREDUOM).Value = CType(FPS_DELIVERY_Sheet1.Cells(indexSpread, SAVE_FPS_COL_DELIVERY_DELIVEREDUOM).CellType, CSpreadCombo).SearchValue(Expedition.Lignes(indexLigne).IDUOMCommande)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Fills every data cell of grid row IndexSpread from shipment line IndexLigne. The UOM combo
    ''' is built first because the ordered-UOM lookup and the delivered-UOM value depend on it;
    ''' those lookups read the combo back from FPS_DELIVERY_Sheet1.
    ''' </summary>
    Private Sub AfficheInfosCommunesLigne(ByVal IndexLigne As Integer, ByVal IndexSpread As Integer, ByVal SheetView As FarPoint.Win.Spread.SheetView)
        Dim StaticComboCol As CSpreadCombo
        Dim IndexDeliveredUnitMeasure As Integer
        Dim tabItemsCombo() As ComboItem

        'Combo UOM
        If Expedition.Lignes(IndexLigne).UOM IsNot Nothing Then
            ' One combo item per UOM entry of the line, with the UOM ID as value and its label as
            ' text.
            ReDim tabItemsCombo(Expedition.Lignes(IndexLigne).UOM.GetUpperBound(0))
            For indexItemCombo As Integer = 0 To Expedition.Lignes(IndexLigne).UOM.GetUpperBound(0)
                tabItemsCombo(indexItemCombo).m_ID = Expedition.Lignes(IndexLigne).UOM(indexItemCombo).IDUOM
                tabItemsCombo(indexItemCombo).m_Libelle = Expedition.Lignes(IndexLigne).UOM(indexItemCombo).UOM
            Next

            ' Insertion de la combo UOM dans la grille
            StaticComboCol = New CSpreadCombo(tabItemsCombo, -1L)
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_DELIVEREDUOM).CellType = StaticComboCol
        End If

        ' Ajout du label 
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_INDEX).Value = IndexLigne
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_IDLIGNE).Value = Expedition.Lignes(IndexLigne).IDLigne
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_IDPN).Value = Expedition.Lignes(IndexLigne).IDPN
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_SELECTION).Value = Expedition.Lignes(IndexLigne).Selection
        If Expedition.Lignes(IndexLigne).Selection Then LockLigne(SheetView, IndexSpread)
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_DESCRIPTION).Value = Expedition.Lignes(IndexLigne).Description
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_SN).Value = Expedition.Lignes(IndexLigne).SN
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_BN).Value = Expedition.Lignes(IndexLigne).BN
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_IN).Value = Expedition.Lignes(IndexLigne).INTERNALNUMBER
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_STORE).Value = Expedition.Lignes(IndexLigne).Depot
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_LOCATION).Value = Expedition.Lignes(IndexLigne).Localisation
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_CURRENCY).Value = Expedition.Lignes(IndexLigne).Devise
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_ORDEREDCOND).Value = Expedition.Lignes(IndexLigne).ConditionCommandee
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_DELIVEREDCOND).Value = Expedition.Lignes(IndexLigne).ConditionExpediee
        If Expedition.Lignes(IndexLigne).UOM IsNot Nothing Then
        ' The ordered UOM label comes from IDUOMCommande, or from IDUOMBase when that ID is 0.
        If Expedition.Lignes(IndexLigne).IDUOMCommande <> 0 Then
            ' Récupérer UOM commandé  
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_ORDEREDUOM).Value = CType(FPS_DELIVERY_Sheet1.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_DELIVEREDUOM).CellType, CSpreadCombo).SearchValue(Expedition.Lignes(IndexLigne).IDUOMCommande)
        Else
            ' Par défaut l'IDUOM Base
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_ORDEREDUOM).Value = CType(FPS_DELIVERY_Sheet1.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_DELIVEREDUOM).CellType, CSpreadCombo).SearchValue(Expedition.Lignes(IndexLigne).IDUOMBase)
        End If
        End If
        ' Récupérer UOM Expedie 
        If Expedition.Lignes(IndexLigne).IDUOMExpedition <> 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_DELIVEREDUOM).Value = Expedition.Lignes(IndexLigne).IDUOMExpedition

        Dim ValeurRapportCmd As Decimal
        ' Parcourir les UOM de la ligne pour déterminer 
        ' IDUOM : Valeur UOM commandé
        If Expedition.Lignes(IndexLigne).UOM IsNot Nothing Then
        ' Finds ValeurRapportCmd, the factor of the ordered UOM, by matching its label; the loop
        ' does not stop on a match, so the last matching entry wins. If the ordered UOM is still
        ' empty, the base UOM entry fills it and sets the delivered UOM to IDUOMExpedition, or to
        ' the base ID when that is 0.
        For indexUOM As Integer = 0 To Expedition.Lignes(IndexLigne).UOM.GetUpperBound(0)
            If SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_ORDEREDUOM).Value = Expedition.Lignes(IndexLigne).UOM(indexUOM).UOM Then
                ValeurRapportCmd = Expedition.Lignes(IndexLigne).UOM(indexUOM).Valeur
            ElseIf SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_ORDEREDUOM).Value = Nothing Then
                If Expedition.Lignes(IndexLigne).UOM(indexUOM).IDUOM = Expedition.Lignes(IndexLigne).IDUOMBase Then
                    SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_ORDEREDUOM).Value = Expedition.Lignes(IndexLigne).UOM(indexUOM).UOM
                    If Expedition.Lignes(IndexLigne).IDUOMExpedition <> 0 Then
                        SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_DELIVEREDUOM).Value = Expedition.Lignes(IndexLigne).IDUOMExpedition
                    Else
                        SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_DELIVEREDUOM).Value = Expedition.Lignes(IndexLigne).UOM(indexUOM).IDUOM
                    End If
                    ValeurRapportCmd = Expedition.Lignes(IndexLigne).UOM(indexUOM).Valeur
                    IndexDeliveredUnitMeasure = Expedition.Lignes(IndexLigne).UOM(indexUOM).IDUOM
                    Exit For
                End If
            End If
        Next
        End If

        ' Récupérer l'index du IDUOM Expedie pour récupérer sa valeur rapport    
        Dim ValeurRapportExp As Decimal
        ' ValeurRapportExp stays 0 when IDUOMExpedition is not in the line's UOM list. The unit
        ' price below divides by it, so the price is shown only when that factor is not 0. As an
        ' example of that price, 5 with an ordered factor of 1 and a delivered factor of 10 shows
        ' 0.5.
        If Expedition.Lignes(IndexLigne).UOM IsNot Nothing Then
        ' The loop keeps going after a match, so the last entry with the delivered ID gives the
        ' factor.
        For indexUOM As Integer = 0 To Expedition.Lignes(IndexLigne).UOM.GetUpperBound(0)
            ' Récupérer la valeur du rapport délivré    
            If Expedition.Lignes(IndexLigne).IDUOMExpedition = Expedition.Lignes(IndexLigne).UOM(indexUOM).IDUOM Then
                ValeurRapportExp = Expedition.Lignes(IndexLigne).UOM(indexUOM).Valeur
            End If
        Next
        End If

        ' Only main rows, whose rank-parent cell is empty, show ordered and remaining quantity.
        If Not LigneInterchange(IndexSpread, FPS_DELIVERY_Sheet1) Then
            ' Ajout de la qteCommandée
            If Expedition.Lignes(IndexLigne).QteCommandee <> 0 Then
                ' The remaining quantity is QteRestante minus the shipped quantity converted by
                ' the delivered factor, never below 0. Example: 20 remaining and 3 shipped at
                ' factor 5 gives 5; at factor 10 it would be -10, so 0 is shown.
                SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_ORDEREDQTY).Value = Expedition.Lignes(IndexLigne).QteCommandee

                ' Calcul et ajout la quantité restante
                SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_REMAININGQTY).Value = Max(Expedition.Lignes(IndexLigne).QteRestante - Expedition.Lignes(IndexLigne).QteExpediee * ValeurRapportExp, 0D)
            End If
        End If

        ' Ajout du PrixUnitaire
        If Expedition.Lignes(IndexLigne).PrixUnitaire <> 0 AndAlso ValeurRapportExp <> 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_UNITPRICE).Value = Expedition.Lignes(IndexLigne).PrixUnitaire * ValeurRapportCmd / ValeurRapportExp

        ' Ajout de la qteExpediee
        If Expedition.Lignes(IndexLigne).QteExpediee <> 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_DELIVEREDQTY).Value = Expedition.Lignes(IndexLigne).QteExpediee

        ' Ajout de la date de fabrication
        If Expedition.Lignes(IndexLigne).DateFab <> Nothing Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_MANUFDATE).Value = Expedition.Lignes(IndexLigne).DateFab
        ' Ajout de la date de sortie
        If Expedition.Lignes(IndexLigne).DateSortie <> Nothing Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_CUREDATE).Value = Expedition.Lignes(IndexLigne).DateSortie
        ' Ajout de la date de Péremption
        If Expedition.Lignes(IndexLigne).DatePeremption <> Nothing Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_EXPDATE).Value = Expedition.Lignes(IndexLigne).DatePeremption

        ' Ajout du Discrepancy
        If Expedition.Lignes(IndexLigne).InspectionList IsNot Nothing AndAlso _
           Expedition.Lignes(IndexLigne).InspectionList.Discrepancy IsNot Nothing Then
            ' The discrepancy number is shown only when both the inspection list and its
            ' discrepancy exist.
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_DISCREPANCY).Value = Expedition.Lignes(IndexLigne).InspectionList.Discrepancy.Numero
        End If

        'Récupération des caractéristiques de la ligne 
        Dim IndexCaracteristique As Integer
        If Expedition.Lignes(IndexLigne).Caracteristiques IsNot Nothing Then
            ' Each characteristic goes in column SAVE_FPS_COL_DELIVERY_CHARACTERISTIC plus its
            ' position in TabCaracteristiques, found by IDCaracteristique. The last match wins,
            ' and a characteristic with no match is not shown. Example: position 2 writes the
            ' third characteristic column.
            For indexCaract As Integer = 0 To Expedition.Lignes(IndexLigne).Caracteristiques.GetUpperBound(0)
                IndexCaracteristique = -1
                For indexCaractTypePN As Integer = 0 To TabCaracteristiques.Count - 1
                    If CType(TabCaracteristiques(indexCaractTypePN), TalvoVia.CCharacteristic).IDCaracteristique = Expedition.Lignes(IndexLigne).Caracteristiques(indexCaract).Caracteristique.IDCaracteristique Then
                        IndexCaracteristique = indexCaractTypePN
                    End If
                Next
                ' Insertion de la valeur de la caractéristique
                If IndexCaracteristique <> -1 Then
                    SheetView.Cells(IndexSpread, SAVE_FPS_COL_DELIVERY_CHARACTERISTIC + IndexCaracteristique).Text = Expedition.Lignes(IndexLigne).Caracteristiques(indexCaract).Valeur
                End If
            Next
        End If
        'affichage des certifications
        AfficheCertifications(FPS_DELIVERY.Sheets.IndexOf(SheetView), IndexSpread)
    End Sub
    ''' <summary>
    ''' Turns a grid row into a fraction detail row. Selection, PN and description are cleared
    ''' because the header shows them. The checkbox becomes a locked text cell, so only the
    ''' discrepancy button and delivered quantity stay editable, and the delivered quantity is
    ''' capped.
    ''' </summary>
    Private Sub AfficheLigneSplit(ByVal indexLigne As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView)
        Dim ValeurRapportPNOrigine As Decimal

        SheetView.Rows(indexLigne).BackColor = K_COLOR_SPREAD_ALTERNATEROWBACKCOLOR
        SheetView.Cells(indexLigne, SAVE_FPS_COL_DELIVERY_SELECTION).ResetValue()
        SheetView.Cells(indexLigne, SAVE_FPS_COL_DELIVERY_PN).ResetValue()
        SheetView.Cells(indexLigne, SAVE_FPS_COL_DELIVERY_DESCRIPTION).ResetValue()
        SheetView.Cells(indexLigne, SAVE_FPS_COL_DELIVERY_SELECTION).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        SheetView.Cells(indexLigne, SAVE_FPS_COL_DELIVERY_SELECTION).Locked = True


        SheetView.Cells(indexLigne, SAVE_FPS_COL_DELIVERY_DISCREPANCY_BUTTON).Locked = False
        SheetView.Cells(indexLigne, SAVE_FPS_COL_DELIVERY_DELIVEREDQTY).Locked = False

        Dim indexLignePrincipale As Integer = indexLigne - 1
        ' Walks up to the owning main row, the first row above with an empty rank-parent cell that
        ' is not a fraction row. If that row is selected, this shipment line is marked selected
        ' too.
        While Not LignePrincipale(indexLignePrincipale, FPS_DELIVERY_Sheet1) OrElse LigneSplit(indexLignePrincipale, FPS_DELIVERY_Sheet1)
            indexLignePrincipale -= 1
        End While
        If CBool(SheetView.Cells(indexLignePrincipale, SAVE_FPS_COL_DELIVERY_SELECTION).Value) Then Expedition.Lignes(CInt(FPS_DELIVERY_Sheet1.Cells(indexLigne, SAVE_FPS_COL_DELIVERY_INDEX).Value)).Selection = True
        ' The factor of the chosen delivered UOM is found through the combo's item index. With no
        ' combo or no value it stays 0, which makes the cap below 0.
        If TypeOf FPS_DELIVERY_Sheet1.Cells(indexLigne, SAVE_FPS_COL_DELIVERY_DELIVEREDUOM).CellType Is CSpreadCombo AndAlso _
            FPS_DELIVERY_Sheet1.Cells(indexLigne, SAVE_FPS_COL_DELIVERY_DELIVEREDUOM).Value <> Nothing Then
            ' Recuperer la valeur du rapport
            ValeurRapportPNOrigine = Expedition.Lignes(CInt(FPS_DELIVERY_Sheet1.Cells(indexLigne, SAVE_FPS_COL_DELIVERY_INDEX).Value)).UOM(CInt(CType(FPS_DELIVERY_Sheet1.Cells(indexLigne, SAVE_FPS_COL_DELIVERY_DELIVEREDUOM).CellType, CSpreadCombo).getIndexFromValue(CInt(FPS_DELIVERY_Sheet1.Cells(indexLigne, SAVE_FPS_COL_DELIVERY_DELIVEREDUOM).Value)))).Valeur
        End If

        ' Mettre une valeur max à qte ajoutée
        Dim QteDelivree As Decimal = CDec(FPS_DELIVERY_Sheet1.Cells(indexLigne, SAVE_FPS_COL_DELIVERY_DELIVEREDQTY).Value)
        ' QteMax times the factor, rounded by Convert.ToInt32 to the nearest even integer.
        ' Example: QteMax 5 at factor 0.5 gives 2.5, which becomes 2; 3.5 would become 4.
        Dim qteMaxPn As Integer = Convert.ToInt32(Expedition.Lignes(CInt(FPS_DELIVERY_Sheet1.Cells(indexLigne, SAVE_FPS_COL_DELIVERY_INDEX).Value)).QteMax * ValeurRapportPNOrigine)
        Dim numCellType As New FarPoint.Win.Spread.CellType.NumberCellType
        ' The rounded cap goes through computeMaximumValueForCellule before it becomes the cell
        ' maximum.
        numCellType.MaximumValue = CDbl(computeMaximumValueForCellule(New Decimal(qteMaxPn)))


        ' After the cap is set, the group quantity sums are recomputed for the owning main row.
        SheetView.Cells(indexLigne, SAVE_FPS_COL_DELIVERY_DELIVEREDQTY).CellType = numCellType

        ' recalcul
        RecalculSommeDesQteLgnGroupe(indexLignePrincipale)
        SheetView.Rows(indexLigne).Border = BordureFineTop
        ' On a kit work order the minimum equals the maximum, so the delivered and ordered
        ' quantity cells accept only the cap value.
        If Expedition.m_idKit_WorkOrder > 0 Then
            numCellType.MinimumValue = numCellType.MaximumValue
            SheetView.Cells(indexLigne, SAVE_FPS_COL_DELIVERY_DELIVEREDQTY).CellType = numCellType
            SheetView.Cells(indexLigne, SAVE_FPS_COL_DELIVERY_ORDEREDQTY).CellType = numCellType
        End If
    End Sub

    ''' <summary>
    ''' Works on a shipment-line index: a line is a main line when its RangParent is 0, and an
    ''' interchange line otherwise.
    ''' </summary>
    Private Function LignePrincipale(ByVal indexLigne As Integer) As Boolean
        Return (Expedition.Lignes(indexLigne).RangParent = 0)
    End Function
    ''' <summary>
    ''' Works on a grid row: an empty rank-parent cell means a main row, which includes headers of
    ''' main PNs, since those never get that cell filled.
    ''' </summary>
    Private Function LignePrincipale(ByVal indexLigneSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView) As Boolean
        Return (SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_DELIVERY_RANGPARENT).Value = Nothing)
    End Function
    Private Function LigneInterchange(ByVal indexLigne As Integer) As Boolean
        Return (Expedition.Lignes(indexLigne).RangParent <> 0)
    End Function
    ''' <summary>
    ''' The exact inverse of the grid-row LignePrincipale; it is true when the rank-parent cell
    ''' holds a value.
    ''' </summary>
    Private Function LigneInterchange(ByVal indexLigneSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView) As Boolean
        Return (SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_DELIVERY_RANGPARENT).Value <> Nothing)
    End Function

End Class
