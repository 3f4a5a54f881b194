Imports System.Data.SqlClient
Imports SPM.General_Functions
Imports FarPoint.Win.Spread.CellType
Imports System.Globalization.CultureInfo
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports Microsoft.Win32
Imports DRADEREX.DataBase
Imports System.Threading.Thread
Imports FarPoint
Partial Public Class FRM_PersonnalData
    Inherits System.Windows.Forms.Form

#Region "Code Ajouté"

    Private Sub FPS_PERSONNAL_DATA_DragDropBlock(ByVal sender As Object, _
     ByVal e As FarPoint.Win.Spread.DragDropBlockEventArgs) Handles FPS_PERSONNAL_DATA.DragDropBlock


        ' The spread's own move is cancelled. This handler either moves the rows itself or only
        ' renumbers their ranks.
        e.Cancel = True
        ' The active workbook can be a child view. Its Parent is Nothing only for the top-level
        ' sheet, and every Parent test below depends on that.
        Dim MonSheet As SheetView = FPS_PERSONNAL_DATA.GetRootWorkbook.GetActiveWorkbook.Sheets(0)
        Dim InfoMinDragDrop As Integer = 0
        ' A tree node must be selected, because its Tag is read here. Tags not listed, and all
        ' child sheets, keep a minimum of 0.
        Select Case TRV_SPREAD.SelectedNode.Tag
            Case ("QUOTATION_PN")
                If MonSheet.Parent Is Nothing Then
                    InfoMinDragDrop = 3
                End If
            Case ("REQUISITION_PN")
                If MonSheet.Parent Is Nothing Then
                    InfoMinDragDrop = 3
                End If
            Case ("RFQ_PN")
                If MonSheet.Parent Is Nothing Then
                    InfoMinDragDrop = 2
                End If
            Case ("PO_PN")
                If MonSheet.Parent Is Nothing Then
                    InfoMinDragDrop = 4
                End If
            Case ("RECEIPT_PN")
                If MonSheet.Parent Is Nothing Then
                    InfoMinDragDrop = 5
                End If
            Case ("DELIVERY_PN")
                If MonSheet.Parent Is Nothing Then
                    InfoMinDragDrop = 5
                End If

            Case ("REPAIRQUOTATION_PN")
                If MonSheet.Parent Is Nothing Then
                    InfoMinDragDrop = 3
                End If
            Case ("REPAIRQUOTATION_KIT")
                If MonSheet.Parent Is Nothing Then
                    InfoMinDragDrop = 3
                End If
            Case ("REPAIRREQUISITION_PN")
                If MonSheet.Parent Is Nothing Then
                    InfoMinDragDrop = 3
                End If
            Case ("REPAIRREQUISITION_KIT")
                If MonSheet.Parent Is Nothing Then
                    InfoMinDragDrop = 3
                End If
            Case ("VENDORINVOICE_PN")
                If MonSheet.Parent Is Nothing Then
                    InfoMinDragDrop = 2
                End If
            Case ("CUSTOMERINVOICE_PN")
                If MonSheet.Parent Is Nothing Then
                    InfoMinDragDrop = 2
                End If
        End Select


        ' A drop is accepted only when both the block's first row and the destination's first row
        ' are at or below this index. That keeps the leading rows of the top-level sheet in place.
        If (e.RowBegin >= InfoMinDragDrop AndAlso e.DestinationRowBegin >= InfoMinDragDrop) Then

            ' Number of rows in the dragged block. For example, RowBegin 4 and RowEnd 6 give 3
            ' rows.
            Dim NbLignes As Integer = e.RowEnd - e.RowBegin + 1
            ' With no child relations, rows are physically moved and then renumbered. Otherwise
            ' rows stay where they are, only ranks change, and the order is saved and the display
            ' reloaded.
            If FPS_PERSONNAL_DATA_Sheet1.ChildRelationCount = 0 Then
                If e.DestinationRowBegin < e.RowBegin Then
                    'Insert rows

                    MonSheet.Rows.Add(e.DestinationRowBegin, NbLignes)
                    'Une fois les lignes ajoutées,il y a eu des décalages du nombre de lignes

                    'Copy rows
                    MonSheet.CopyRange(e.RowBegin + NbLignes, -1, e.DestinationRowBegin, -1, _
                                                    NbLignes, MonSheet.Columns.Count, False)

                    'Delete the original rows
                    MonSheet.Rows.Remove(e.RowBegin + NbLignes, NbLignes)
                Else 'Lignes deplacées plus bas
                    'Insérer les lignes
                    MonSheet.Rows.Add(e.DestinationRowEnd + 1, NbLignes)

                    'Copy rows
                    MonSheet.CopyRange(e.RowBegin, -1, e.DestinationRowEnd + 1, -1, _
                                                    NbLignes, MonSheet.Columns.Count, False)

                    'Delete the original rows
                    MonSheet.Rows.Remove(e.RowBegin, NbLignes)

                    'Remarque,il n'y a pas de décalage ,vu que l'insertion des lignes a été faite plus bas(que les originales)
                End If

                'Remplissage de la colonne rang
                For i As Integer = Math.Min(e.DestinationRowBegin, e.RowBegin) To Math.Max(e.DestinationRowEnd, e.RowEnd)
                    ' Ranks chain from the row above: rank = previous rank + previous weight. A
                    ' row above with rank 10 and weight 5 gives 15.
                    Dim Rang As Integer
                    ' Row 0 has no row above, so the chain starts at 0.
                    If i = 0 Then
                        Rang = 0
                    Else
                        Rang = MonSheet.Cells(i - 1, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value + MonSheet.Cells(i - 1, FPS_COL_PERSONNALDATA_SPREAD_POIDS).Value
                    End If
                    MonSheet.Cells(i, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value = Rang
                Next
                ' The flat case only marks the sheet as changed. The nested branch saves at once.
                ChangementSpread = True


            Else
                If MonSheet.Parent Is Nothing Then
                    'SPREAD PRINCIPAL
                    Dim ConstantePoid As Integer
                    ' In the top-level sheet, each child row uses rank space right after its
                    ' parent. So parent and child weights both count in the sums below.
                    Dim Indice As Integer

                    'SOUS TOTAL AUX RELATIONS ET NON RELATIONS DES LIGNES DEPLACEES
                    If e.DestinationRowBegin < e.RowBegin Then


                        'SOUS TOTAL SANS SOUS TOTAL AUX ENFANTS
                        '**************************************
                        ConstantePoid = 0
                        'Il ne faut pas inclure la ligne où l'on depale (parce que il y aura doublons sur POID QUI EST LA CLE 
                        'PRIMAIRE
                        For Indice = e.RowBegin To e.RowEnd
                            '**Ajout du Poids de la REL OU NON REL*
                            ConstantePoid = ConstantePoid + MonSheet.Cells(Indice, FPS_COL_PERSONNALDATA_SPREAD_POIDS).Value
                            '*Ajout du Poids des LIGNES ENFANT S'IL Y EN A****
                            If MonSheet.GetChildView(Indice, 0).RowCount <> 0 Then
                                ' The moved block's total must include its children's weights. For
                                ' example, weights 2 and 3 plus one child of weight 1 give 6.
                                For k As Integer = 0 To MonSheet.GetChildView(Indice, 0).RowCount - 1
                                    ConstantePoid = ConstantePoid + MonSheet.GetChildView(Indice, 0).Cells(k, FPS_COL_PERSONNALDATA_SPREAD_POIDS).Value
                                Next
                            End If
                        Next


                        'SOUS TOTAL AUX LIGNES SUIVANTES : ENFANTS ET NON ENFANTS
                        '*********************************************************

                        'ECRASEMENT DES POIDS DE LA LIGNE DESTINATION PAR LE POIDS DDE LA LIGNE ORIGINALE QUI DOIT BOUGER

                        MonSheet.Cells(e.RowBegin, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value = MonSheet.Cells(e.DestinationRowBegin, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value
                        'On fait pas mal de cas( ci-apres ) et on fait un traitement special,pour etre plus clair
                        'CAS  1 : Ligne deplacee a une position plus haute,et ne possede pas de relation
                        'CAS  2 : Ligne deplace au dessous de la meme ligne vers le haut.Celle ci a deja des enfants
                        '         ce qui va necessiter l'update des enfants

                        If MonSheet.GetChildView(e.RowBegin, 0).RowCount <> 0 Then ' UPDATE DES ENFANTS DANS CE CAS ;ON EST AU CAS 2
                            ' The first child ranks right after its parent: parent rank + parent
                            ' weight.
                            MonSheet.GetChildView(e.RowBegin, 0).Cells(0, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value = MonSheet.Cells(e.RowBegin, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value + MonSheet.Cells(e.RowBegin, FPS_COL_PERSONNALDATA_SPREAD_POIDS).Value
                            ' Each later child chains off the child before it.
                            For Indice = 1 To MonSheet.GetChildView(e.RowBegin, 0).RowCount - 1
                                MonSheet.GetChildView(e.RowBegin, 0).Cells(Indice, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value = MonSheet.GetChildView(e.RowBegin, 0).Cells(Indice - 1, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value + MonSheet.GetChildView(e.RowBegin, 0).Cells(Indice - 1, FPS_COL_PERSONNALDATA_SPREAD_POIDS).Value

                            Next
                        End If


                        'MAJ DES LIGNES SUIVANTES DEPLACEES QUI SONT ENFANT OU PAS ENFANT
                        '----------------------------------------------------------------
                        For Indice = e.RowBegin + 1 To e.RowEnd
                            ' If the previous moved row has children, the next row starts after
                            ' its last child instead of after the row itself.
                            If MonSheet.GetChildView(Indice - 1, 0).RowCount <> 0 Then
                                MonSheet.Cells(Indice, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value = MonSheet.GetChildView(Indice - 1, 0).Cells(MonSheet.GetChildView(Indice - 1, 0).RowCount - 1, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value + MonSheet.GetChildView(Indice - 1, 0).Cells(MonSheet.GetChildView(Indice - 1, 0).RowCount - 1, FPS_COL_PERSONNALDATA_SPREAD_POIDS).Value
                            Else
                                MonSheet.Cells(Indice, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value = MonSheet.Cells(Indice - 1, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value + MonSheet.Cells(Indice - 1, FPS_COL_PERSONNALDATA_SPREAD_POIDS).Value
                            End If

                            '********
                            If MonSheet.GetChildView(Indice, 0).RowCount <> 0 Then
                                ' Children of each moved row are renumbered from that row's new
                                ' rank.
                                MonSheet.GetChildView(Indice, 0).Cells(0, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value = MonSheet.Cells(Indice, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value + MonSheet.Cells(Indice, FPS_COL_PERSONNALDATA_SPREAD_POIDS).Value
                                For j As Integer = 1 To MonSheet.GetChildView(Indice, 0).RowCount - 1
                                    MonSheet.GetChildView(Indice, 0).Cells(j, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value = MonSheet.GetChildView(Indice, 0).Cells(j - 1, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value + MonSheet.GetChildView(Indice, 0).Cells(j - 1, FPS_COL_PERSONNALDATA_SPREAD_POIDS).Value
                                Next
                            End If
                        Next

                        'MAJ DES LIGNES COMPRISES ENTRE LA DESTINATION ET LE DEBUT  S : PAS ENFANT UNIQUEMENT VU QUE 
                        'L'ENFANT VA SUBLAGUER SI LE POIDS DE LA LIGNE DEPLACEEE CHANGE
                        '------------------------------------------------------------------------
                        For Indice = e.DestinationRowBegin To e.RowBegin - 1
                            ' This shift runs after the block has taken the destination's old
                            ' rank. In the reverse order, the block would copy the already shifted
                            ' rank. Each displaced row moves down by the whole block total: with a
                            ' total of 6, rank 10 becomes 16.
                            MonSheet.Cells(Indice, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value = MonSheet.Cells(Indice, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value + ConstantePoid

                            'C'EST UN CAS POSSIBLE DANS LE CADRE DU DRAG AND DROP QUAND LE RANG REL CHANGE,ILS ENTRAINENT LA MAJ DES
                            'RANGS DE LEURS ENFANT
                            If MonSheet.GetChildView(Indice, 0).RowCount <> 0 Then
                                ' A displaced row's children shift by the same total, so they stay
                                ' right after their parent.
                                For j As Integer = 0 To MonSheet.GetChildView(Indice, 0).RowCount - 1
                                    MonSheet.GetChildView(Indice, 0).Cells(j, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value = MonSheet.GetChildView(Indice, 0).Cells(j, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value + ConstantePoid
                                Next
                            End If

                        Next

                    Else 'DESTINATION + BAS QUE DEB
                        'SOUS TOTAL SANS SOUS TOTAL AUX ENFANTS
                        '**************************************
                        ConstantePoid = 0
                        'Il ne faut pas inclure la ligne où l'on depale (parce que il y aura doublons sur POID QUI EST LA CLE 
                        'PRIMAIRE
                        For Indice = e.RowBegin To e.RowEnd
                            '**Ajout du Poids de la REL OU NON REL*
                            ConstantePoid = ConstantePoid + MonSheet.Cells(Indice, FPS_COL_PERSONNALDATA_SPREAD_POIDS).Value
                            '*Ajout du Poids des LIGNES ENFANT S'IL Y EN A****
                            If MonSheet.GetChildView(Indice, 0).RowCount <> 0 Then
                                ' The total includes child weights for the same reason as the
                                ' upward case.
                                For k As Integer = 0 To MonSheet.GetChildView(Indice, 0).RowCount - 1
                                    ConstantePoid = ConstantePoid + MonSheet.GetChildView(Indice, 0).Cells(k, FPS_COL_PERSONNALDATA_SPREAD_POIDS).Value
                                Next
                            End If
                        Next


                        'SOUS TOTAL AUX LIGNES COMPRISES ENTRE " FIN ET LIGNE DESTINATION" : ENFANTS ET NON ENFANTS
                        '*******************************************************************************************

                        For Indice = e.RowEnd + 1 To e.DestinationRowEnd
                            '***Mise a jour du renag du niveau rel ou non rel****
                            MonSheet.Cells(Indice, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value = MonSheet.Cells(Indice, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value - ConstantePoid     'Soustraction du poids 
                            '***Mise a jour du renag des enfants du niveau rel ou non rel****
                            If MonSheet.GetChildView(Indice, 0).RowCount <> 0 Then
                                ' Rows between the block and the destination move up by the block
                                ' total, and so do their children.
                                For j As Integer = 0 To MonSheet.GetChildView(Indice, 0).RowCount - 1
                                    MonSheet.GetChildView(Indice, 0).Cells(j, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value = MonSheet.GetChildView(Indice, 0).Cells(j, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value - ConstantePoid
                                Next
                            End If
                        Next


                        'SOUS TOTAL AUX LIGNES SUIVANTES : ENFANTS ET NON ENFANTS
                        '*********************************************************

                        'ECRASEMENT DES POIDS DE LA LIGNE DESTINATION PAR LE POIDS DE LA LIGNE ORIGINALE QUI DOIT BOUGER
                        If MonSheet.GetChildView(e.DestinationRowEnd, 0).RowCount <> 0 Then
                            ' This must run after the shift above, because it reads the
                            ' destination-end row's updated rank. The block starts after that
                            ' row's last child when it has children.
                            MonSheet.Cells(e.RowBegin, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value = MonSheet.GetChildView(e.DestinationRowEnd, 0).Cells(MonSheet.GetChildView(e.DestinationRowEnd, 0).RowCount - 1, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value + MonSheet.GetChildView(e.DestinationRowEnd, 0).Cells(MonSheet.GetChildView(e.DestinationRowEnd, 0).RowCount - 1, FPS_COL_PERSONNALDATA_SPREAD_POIDS).Value
                        Else
                            ' With no children, the block starts right after the destination-end
                            ' row.
                            MonSheet.Cells(e.RowBegin, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value = MonSheet.Cells(e.DestinationRowEnd, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value + MonSheet.Cells(e.DestinationRowEnd, FPS_COL_PERSONNALDATA_SPREAD_POIDS).Value
                        End If
                        ' Children of the first moved row are renumbered from its new rank.
                        If MonSheet.GetChildView(e.RowBegin, 0).RowCount <> 0 Then
                            ' For example, a parent with rank 20 and weight 4 gives its first
                            ' child rank 24.
                            MonSheet.GetChildView(e.RowBegin, 0).Cells(0, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value = MonSheet.Cells(e.RowBegin, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value + MonSheet.Cells(e.RowBegin, FPS_COL_PERSONNALDATA_SPREAD_POIDS).Value
                            For i As Integer = 1 To MonSheet.GetChildView(e.RowBegin, 0).RowCount - 1
                                MonSheet.GetChildView(e.RowBegin, 0).Cells(i, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value = MonSheet.GetChildView(e.RowBegin, 0).Cells(i - 1, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value + MonSheet.GetChildView(e.RowBegin, 0).Cells(i - 1, FPS_COL_PERSONNALDATA_SPREAD_POIDS).Value
                            Next
                        End If
                        ' Later moved rows chain after the previous row or its last child, as in
                        ' the upward case.
                        For Indice = e.RowBegin + 1 To e.RowEnd
                            If MonSheet.GetChildView(Indice - 1, 0).RowCount <> 0 Then
                             MonSheet.Cells(Indice, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value = MonSheet.GetChildView(Indice - 1, 0).Cells(MonSheet.GetChildView(Indice - 1, 0).RowCount - 1, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value + MonSheet.GetChildView(Indice - 1, 0).Cells(MonSheet.GetChildView(Indice - 1, 0).RowCount - 1, FPS_COL_PERSONNALDATA_SPREAD_POIDS).Value
                            Else
                                MonSheet.Cells(Indice, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value = MonSheet.Cells(Indice - 1, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value + MonSheet.Cells(Indice - 1, FPS_COL_PERSONNALDATA_SPREAD_POIDS).Value
                            End If
                            ' Children of each later moved row are renumbered from that row's new
                            ' rank.
                            If MonSheet.GetChildView(Indice, 0).RowCount <> 0 Then
                                MonSheet.GetChildView(Indice, 0).Cells(0, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value = MonSheet.Cells(Indice, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value + MonSheet.Cells(Indice, FPS_COL_PERSONNALDATA_SPREAD_POIDS).Value
                                For j As Integer = 1 To MonSheet.GetChildView(Indice, 0).RowCount - 1
                                    MonSheet.GetChildView(Indice, 0).Cells(j, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value = MonSheet.GetChildView(Indice, 0).Cells(j - 1, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value + MonSheet.GetChildView(Indice, 0).Cells(j - 1, FPS_COL_PERSONNALDATA_SPREAD_POIDS).Value
                                Next
                            End If
                        Next


                    End If


                Else
                    'SPREAD SECONDAIRE
                    '*****************
                    Dim Indice As Integer

                    'SOUS TOTAL AUX RELATIONS DES LIGNES DEPLACEES
                    If e.DestinationRowBegin < e.RowBegin Then

                        'SOUS TOTAL SANS SOUS TOTAL AUX ENFANTS
                        '**************************************
                        Dim ConstantePoid As Integer = 0
                        ' In a child sheet, the rows have no children of their own. Only row
                        ' weights are summed.
                        For Indice = e.RowBegin To e.RowEnd
                            '*Ajout du Poids de la REL*
                            ConstantePoid = ConstantePoid + MonSheet.Cells(Indice, FPS_COL_PERSONNALDATA_SPREAD_POIDS).Value
                        Next

                        'SOUS TOTAL : LIGNES SUIVANTES
                        '********************************

                        'LIGNE DESTINATION QUI EST EN FIN DES LIGNES SELLECTIONNES
                        MonSheet.Cells(e.RowBegin, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value = MonSheet.Cells(e.DestinationRowBegin, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value

                        ' The rest of the block chains from the first moved row's new rank.
                        For Indice = e.RowBegin + 1 To e.RowEnd
                            MonSheet.Cells(Indice, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value = MonSheet.Cells(Indice - 1, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value + MonSheet.Cells(Indice - 1, FPS_COL_PERSONNALDATA_SPREAD_POIDS).Value
                        Next

                        ' Rows from the destination down to the old block start shift by the block
                        ' total. This runs after the block took the destination's old rank.
                        For Indice = e.DestinationRowBegin To e.RowBegin - 1
                            MonSheet.Cells(Indice, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value = MonSheet.Cells(Indice, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value + ConstantePoid
                        Next


                    Else
                        'SOUS TOTAL SANS SOUS TOTAL AUX ENFANTS
                        '**************************************
                        Dim ConstantePoid As Integer = 0
                        ' The block total in a child sheet counts row weights only.
                        For Indice = e.RowBegin To e.RowEnd
                            '*Ajout du Poids de la REL*
                            ConstantePoid = ConstantePoid + MonSheet.Cells(Indice, FPS_COL_PERSONNALDATA_SPREAD_POIDS).Value
                        Next

                        'SOUS TOTAL : LIGNES SUIVANTES
                        '********************************
                        For Indice = e.RowEnd + 1 To e.DestinationRowEnd
                            ' Rows between the block and the destination end move up by the block
                            ' total.
                            MonSheet.Cells(Indice, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value = MonSheet.Cells(Indice, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value - ConstantePoid
                        Next
                        ' This runs after the shift, so the block starts right after the
                        ' destination-end row's updated rank.
                        MonSheet.Cells(e.RowBegin, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value = MonSheet.Cells(e.DestinationRowEnd, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value + MonSheet.Cells(e.DestinationRowEnd, FPS_COL_PERSONNALDATA_SPREAD_POIDS).Value
                        ' The rest of the block chains on from there.
                        For Indice = e.RowBegin + 1 To e.RowEnd
                            MonSheet.Cells(Indice, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value = MonSheet.Cells(Indice - 1, FPS_COL_PERSONNALDATA_SPREAD_RANG).Value + MonSheet.Cells(Indice - 1, FPS_COL_PERSONNALDATA_SPREAD_POIDS).Value
                        Next
                    End If

                End If

                'SAUVEGARDONS LES MODIFICATIONS APPORTEES PAR LE DRAG AND DROP

                EnregistreChangementSpread()
                ' The tree selection handler runs again to rebuild the display from the saved
                ' order.
                TRV_SPREAD_AfterSelect(sender, New System.Windows.Forms.TreeViewEventArgs(TRV_SPREAD.SelectedNode))
            End If

            ' Runs for every accepted drop, whether flat or nested.
            ModifieConstantes()


        End If


    End Sub

#End Region
End Class
