' Builds the receipt grid rows for interchange lines and for the collapsible group rows that head
' them. AfficheLigneInterchange finds where a line belongs by its Rang, optionally shifts the Rang
' and RangParent of the lines already shown, inserts and fills the row, then either attaches it
' under the previous line's group or creates a new group row above it. AfficheLigneGroupe inserts
' that header row and copies its formatting from the row below, and AfficheInfosLigneGroupe fills
' it. Group rows hold -1 in the index column, and the Rang scan and later lookups rely on that
' marker to skip them.
Imports System.ComponentModel
Imports SPM.Module1

Partial Public Class FRM_RECEIPT
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument
    Implements IDoc

#Region "Colonnes"
#End Region


    Private Sub AfficheLigneInterchange(ByVal ModeAjout As Boolean, ByVal indexLigne As Integer, _
                                        ByRef SheetView As FarPoint.Win.Spread.SheetView)
        ' indexSpread ends at the first row whose line has Rang greater than or equal to the new
        ' line's Rang, or at RowCount to append. For example, with rows of Rang 1, 2, a group row,
        ' then 5, a new line of Rang 4 skips three rows and stops at row 3.
        Dim indexSpread As Integer
        If SheetView.RowCount > 0 Then
            indexSpread = 0
            While indexSpread <> SheetView.RowCount
                ' Group rows are not backed by a receipt line, so they are stepped over rather
                ' than compared.
                If SheetView.Cells(indexSpread, SAVE_FPS_COL_RECEIPT_INDEX).Value = -1 Then
                    indexSpread += 1
                ElseIf Reception.Lignes(CInt(SheetView.Cells(indexSpread, SAVE_FPS_COL_RECEIPT_INDEX).Value)).Rang < Reception.Lignes(indexLigne).Rang Then
                    indexSpread += 1
                Else
                    ' When the stop row is a split row directly under a group row, the insert
                    ' moves above that group row, so the new line never lands between a header and
                    ' its first split.
                    If LigneSplit(indexSpread, SheetView) AndAlso LigneGroupe(indexSpread - 1, SheetView) Then
                        indexSpread -= 1
                    End If
                    Exit While
                End If
            End While
        End If
        ' For an added line, every line at or after its position moves down one. With a new Rang
        ' 3, existing Rang 1, 2, 3, 4 become 1, 2, 4, 5, and RangParent 3 becomes 4. The new line
        ' is not in the grid yet, so it is not shifted itself.
        If ModeAjout Then
            For LigneExistante As Integer = 0 To CInt(FPS_RECEIPT_Sheet1.RowCount) - 1
                If FPS_RECEIPT_Sheet1.Cells(LigneExistante, SAVE_FPS_COL_RECEIPT_INDEX).Value <> -1 Then
                    If Reception.Lignes(CInt(FPS_RECEIPT_Sheet1.Cells(LigneExistante, SAVE_FPS_COL_RECEIPT_INDEX).Value)).RangParent >= Reception.Lignes(indexLigne).Rang Then
                        Reception.Lignes(CInt(FPS_RECEIPT_Sheet1.Cells(LigneExistante, SAVE_FPS_COL_RECEIPT_INDEX).Value)).RangParent += 1
                        FPS_RECEIPT_Sheet1.Cells(LigneExistante, SAVE_FPS_COL_RECEIPT_RANGPARENT).Value += 1
                        ' Each shifted line is flagged as changed so the new rank is persisted.
                        EtatsLignes(CInt(FPS_RECEIPT_Sheet1.Cells(LigneExistante, SAVE_FPS_COL_RECEIPT_INDEX).Value)) = Etat.Change
                    End If
                    If Reception.Lignes(CInt(FPS_RECEIPT_Sheet1.Cells(LigneExistante, SAVE_FPS_COL_RECEIPT_INDEX).Value)).Rang >= Reception.Lignes(indexLigne).Rang Then
                        Reception.Lignes(CInt(FPS_RECEIPT_Sheet1.Cells(LigneExistante, SAVE_FPS_COL_RECEIPT_INDEX).Value)).Rang += 1
                        EtatsLignes(CInt(FPS_RECEIPT_Sheet1.Cells(LigneExistante, SAVE_FPS_COL_RECEIPT_INDEX).Value)) = Etat.Change
                    End If
                End If
            Next
        End If

        SheetView.Rows.Add(indexSpread, 1)
        SheetView.Rows.Item(indexSpread).BackColor = Constantes.K_COLOR_SPREAD_ALTERNATEROWBACKCOLOR
        SheetView.Cells(indexSpread, SAVE_FPS_COL_RECEIPT_RANGPARENT).Value = Reception.Lignes(indexLigne).RangParent
        SheetView.Cells(indexSpread, SAVE_FPS_COL_RECEIPT_SELECTION).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        ' Four leading spaces indent the part number under its group header.
        SheetView.Cells(indexSpread, SAVE_FPS_COL_RECEIPT_PN).Value = New String(" "c, 4) & Reception.Lignes(indexLigne).PN
        SheetView.Rows(indexSpread).Border = BordureFineTop
        AfficheInfosCommunesLigne(indexLigne, indexSpread, SheetView)
        ' The line is a second interchange line when the row above is an interchange line for the
        ' same supplier order line and the same part number.
        If indexSpread > 0 AndAlso LigneInterchange(SheetView.Cells(indexSpread - 1, SAVE_FPS_COL_RECEIPT_INDEX).Value) AndAlso _
            Reception.Lignes(SheetView.Cells(indexSpread - 1, SAVE_FPS_COL_RECEIPT_INDEX).Value).IDLigneCmdFour = Reception.Lignes(indexLigne).IDLigneCmdFour AndAlso _
            Reception.Lignes(SheetView.Cells(indexSpread - 1, SAVE_FPS_COL_RECEIPT_INDEX).Value).IDPN = Reception.Lignes(indexLigne).IDPN Then '2nde Ligne Interchange
            If LigneSplit(indexSpread - 1, SheetView) Then
                ' Spans grow only when the new row is the last split row of its block. Otherwise a
                ' later split row below already lies inside the span.
                If indexSpread = SheetView.RowCount - 1 OrElse LigneSplit(indexSpread + 1, SheetView) = False Then
                    Dim i As Integer = indexSpread - 1
                    ' Walks back over split rows to reach the group row. With a group row at 10, a
                    ' split row at 11 and the new row at 12, i ends at 10. The selection span at
                    ' row 11 goes from 1 to 2, and the header span at row 10 goes from 2 to 3.
                    While LigneSplit(i, SheetView)
                        i -= 1
                    End While
                    SheetView.Cells(i + 1, SAVE_FPS_COL_RECEIPT_SELECTION).RowSpan += 1
                    SheetView.RowHeader.Cells(i, 0).RowSpan += 1
                End If
                ' Copies the visibility of the previous row so the new row follows the group's
                ' collapsed or expanded state.
                SheetView.Rows(indexSpread).Visible = SheetView.Rows(indexSpread - 1).Visible
                AfficheLigneSplit(indexSpread, SheetView)
                UpdateQteLigneAltFromLine(indexSpread)
            End If
        ElseIf Reception.Lignes(indexLigne).QteRecue > 0 Then '1er ligne
            ' Inserting the group row at indexSpread pushes the just-filled detail row down by
            ' one, hence the increment. AfficheInfosLigneGroupe then writes to the group row at
            ' indexSpread - 1.
            AfficheLigneGroupe(indexSpread, SheetView, 2)
            indexSpread += 1
            AfficheInfosLigneGroupe(indexLigne, indexSpread - 1, SheetView)
            SheetView.AddSpanCell(indexSpread, SAVE_FPS_COL_RECEIPT_SELECTION, 1, 9)
            AfficheLigneSplit(indexSpread, SheetView)
            UpdateQteLigneAltFromLine(indexSpread)
        End If
    End Sub

    Private Sub AfficheLigneGroupe(ByVal indexLigne As Integer, _
                                   ByRef SheetView As FarPoint.Win.Spread.SheetView, _
                                   ByVal RowSpan As Integer)
        ' Inserts a new row at indexLigne, a grid row index here. The existing row moves to
        ' indexLigne + 1, and every copy below reads from that row.
        SheetView.Rows.Add(indexLigne, 1)
        ' The header takes the interchange colour and right alignment when the row under it is an
        ' interchange line. Otherwise it takes the main part number styling.
        If LigneInterchange(SheetView.Cells(indexLigne + 1, SAVE_FPS_COL_RECEIPT_INDEX).Value) Then
            SheetView.Rows.Item(indexLigne).BackColor = Constantes.K_COLOR_SPREAD_ALTERNATEROWBACKCOLOR
            SheetView.Cells(indexLigne, SAVE_FPS_COL_RECEIPT_SELECTION).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Else
            SheetView.Rows.Item(indexLigne).BackColor = Constantes.K_COLOR_SPREAD_MAINPNROWBACKCOLOR
            SheetView.Cells(indexLigne, SAVE_FPS_COL_RECEIPT_SELECTION).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        End If
        SheetView.Cells(indexLigne, SAVE_FPS_COL_RECEIPT_RECEIVEDUOM).CellType = SheetView.Cells(indexLigne + 1, SAVE_FPS_COL_RECEIPT_RECEIVEDUOM).CellType
        SheetView.Cells(indexLigne, SAVE_FPS_COL_RECEIPT_ORDEREDQTY).CellType = SheetView.Cells(indexLigne + 1, SAVE_FPS_COL_RECEIPT_ORDEREDQTY).CellType
        SheetView.Cells(indexLigne, SAVE_FPS_COL_RECEIPT_RECEIVEDQTY).CellType = SheetView.Cells(indexLigne + 1, SAVE_FPS_COL_RECEIPT_RECEIVEDQTY).CellType
        SheetView.Cells(indexLigne, SAVE_FPS_COL_RECEIPT_REMAININGQTY).CellType = SheetView.Cells(indexLigne + 1, SAVE_FPS_COL_RECEIPT_REMAININGQTY).CellType
        ' Moves the part number note up to the header so it shows once per group.
        SheetView.Cells(indexLigne, SAVE_FPS_COL_RECEIPT_PN).Note = SheetView.Cells(indexLigne + 1, SAVE_FPS_COL_RECEIPT_PN).Note
        SheetView.Cells(indexLigne + 1, SAVE_FPS_COL_RECEIPT_PN).Note = Nothing
        ' The header is read-only except for its selection cell.
        SheetView.Rows(indexLigne).Locked = True
        SheetView.Cells(indexLigne, Constantes.FPS_COL_RECEIPT_SELECTION).Locked = False
        SheetView.Rows(indexLigne).Border = SheetView.Rows(indexLigne + 1).Border
        ' Hides the RowSpan - 1 rows under the header. With RowSpan 2, only the detail row at
        ' indexLigne + 1 is hidden.
        SheetView.Rows(indexLigne + 1, indexLigne + RowSpan - 1).Visible = False
        SheetView.RowHeader.Cells(indexLigne, 0).CellType = getRowHeader(Nothing, "Collapse")
        SheetView.RowHeader.Cells(indexLigne, 0).RowSpan = RowSpan
    End Sub

    Private Sub AfficheInfosLigneGroupe(ByVal indexLigne As Integer, _
                                        ByVal indexSpread As Integer, _
                                        ByRef SheetView As FarPoint.Win.Spread.SheetView)
        ' indexLigne is a position in Reception.Lignes and indexSpread is a grid row. An
        ' interchange group keeps its RangParent and the indented part number.
        If LigneInterchange(indexLigne) Then
            SheetView.Cells(indexSpread, SAVE_FPS_COL_RECEIPT_RANGPARENT).Value = Reception.Lignes(indexLigne).RangParent
            SheetView.Cells(indexSpread, SAVE_FPS_COL_RECEIPT_PN).Value = New String(" "c, 4) & Reception.Lignes(indexLigne).PN
        Else
            SheetView.Cells(indexSpread, SAVE_FPS_COL_RECEIPT_PN).Value = Reception.Lignes(indexLigne).PN
        End If
        ' -1 marks this as a group row with no backing line, which the row scans skip.
        SheetView.Cells(indexSpread, SAVE_FPS_COL_RECEIPT_INDEX).Value = -1
        SheetView.Cells(indexSpread, SAVE_FPS_COL_RECEIPT_IDPN).Value = Reception.Lignes(indexLigne).IDPN
        SheetView.Cells(indexSpread, SAVE_FPS_COL_RECEIPT_DESCRIPTION).Value = Reception.Lignes(indexLigne).Description
        SheetView.Cells(indexSpread, SAVE_FPS_COL_RECEIPT_SELECTION).Value = Reception.Lignes(indexLigne).Selection
        If Reception.Lignes(indexLigne).Selection Then
            LockLigne(SheetView, indexSpread)
        End If
        SheetView.Cells(indexSpread, SAVE_FPS_COL_RECEIPT_TYPEALTERNATE).Value = Reception.Lignes(indexLigne).TypeInterchange
        ' Order quantities, conditions, UOM and priority are filled only when the header row is
        ' not an interchange row.
        If LigneInterchange(indexSpread, FPS_RECEIPT_Sheet1) = False Then
            If Reception.Lignes(indexLigne).QteCommandee <> 0 Then
                SheetView.Cells(indexSpread, SAVE_FPS_COL_RECEIPT_ORDEREDQTY).Value = Reception.Lignes(indexLigne).QteCommandee
            End If
            SheetView.Cells(indexSpread, SAVE_FPS_COL_RECEIPT_REMAININGQTY).Value = Reception.Lignes(indexLigne).QteRestante
            If Reception.Lignes(indexLigne).IDConditionCommande <> 0 Then
                SheetView.Cells(indexSpread, SAVE_FPS_COL_RECEIPT_ORDEREDCOND).Value = ComboSpreadReceiptCond.SearchValue(Reception.Lignes(indexLigne).IDConditionCommande)
            End If
            If TypeOf FPS_RECEIPT_Sheet1.Cells(indexSpread, SAVE_FPS_COL_RECEIPT_RECEIVEDUOM).CellType Is CSpreadCombo Then
                ' An ordered UOM already present is looked up again in the received UOM combo.
                ' Otherwise, when an order UOM exists, the ordered and received UOM are both set.
                If SheetView.Cells(indexSpread, SAVE_FPS_COL_RECEIPT_ORDEREDUOM).Value <> 0 Then
                    SheetView.Cells(indexSpread, SAVE_FPS_COL_RECEIPT_ORDEREDUOM).Value = DirectCast(FPS_RECEIPT_Sheet1.Cells(indexSpread, SAVE_FPS_COL_RECEIPT_RECEIVEDUOM).CellType, CSpreadCombo).SearchValue(Reception.Lignes(indexLigne).IDUOMCommande)
                ElseIf Reception.Lignes(indexLigne).IDUOMCommande <> 0 Then
                    SheetView.Cells(indexSpread, SAVE_FPS_COL_RECEIPT_ORDEREDUOM).Value = DirectCast(FPS_RECEIPT_Sheet1.Cells(indexSpread, SAVE_FPS_COL_RECEIPT_RECEIVEDUOM).CellType, CSpreadCombo).SearchValue(Reception.Lignes(indexLigne).IDUOMCommande)
                    SheetView.Cells(indexSpread, SAVE_FPS_COL_RECEIPT_RECEIVEDUOM).Value = Reception.Lignes(indexLigne).IDUOMReception
                Else
                    ' With no order UOM, the received UOM is set only if IDUOMReception appears in
                    ' the line's UOM list. Otherwise the cell is left unchanged.
                    For iUOM As Integer = 0 To Reception.Lignes(indexLigne).UOM.GetUpperBound(0)
                        If Reception.Lignes(indexLigne).UOM(iUOM).IDUOM = Reception.Lignes(indexLigne).IDUOMReception Then
                            SheetView.Cells(indexSpread, SAVE_FPS_COL_RECEIPT_RECEIVEDUOM).Value = Reception.Lignes(indexLigne).UOM(iUOM).IDUOM
                        End If
                    Next
                End If
            End If
            SheetView.Cells(indexSpread, SAVE_FPS_COL_RECEIPT_PRIORITY).Value = Reception.Lignes(indexLigne).Priorite
        End If
    End Sub
End Class
