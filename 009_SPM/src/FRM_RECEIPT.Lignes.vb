Imports FarPoint.Win.Spread
Imports TalvoVia
Imports SPM.Module1

''' <summary>
''' Numéro, regroupement des lignes et retours des fenêtres filles de la réception, sur le modèle
''' des mêmes fonctions de FRM_DELIVERY et FRM_REQUISITION.
''' </summary>
Partial Public Class FRM_RECEIPT

    ''' <summary>
    ''' Modes d'ouverture propres à la réception. Une réception générée automatiquement
    ''' (m_AutoGenerate) s'ouvre en lecture.
    ''' </summary>
    Private Enum PARAMETRE_OUVERTURE
        AUTO_GENERATE = SPM_Core.Module1.ModeOuverture.Consultation
    End Enum

    Private Sub InitDocNumber()
        m_numTools = New CNumdocTool("BD_Receipt")
        getNumdoc()
    End Sub

#Region "Groupes de lignes"

    ''' <summary>
    ''' Ligne de grille principale (non split) du groupe de PN de idxGrid. Si idxGrid appartient à un
    ''' interchangeable, idxGridAlt reçoit la ligne (non split) de cet interchangeable, sinon -1.
    ''' </summary>
    Private Function GetIdxGridGroupePNAndAlt(ByVal idxGrid As Integer, ByRef idxGridAlt As Integer) As Integer
        idxGridAlt = -1
        If idxGrid < 0 Then Return idxGrid
        While idxGrid > 0 AndAlso LigneSplit(idxGrid, FPS_RECEIPT_Sheet1)
            idxGrid -= 1
        End While
        If LigneInterchange(idxGrid, FPS_RECEIPT_Sheet1) Then
            idxGridAlt = idxGrid
            While idxGrid > 0 AndAlso Not (LignePrincipale(idxGrid, FPS_RECEIPT_Sheet1) AndAlso Not LigneSplit(idxGrid, FPS_RECEIPT_Sheet1))
                idxGrid -= 1
            End While
        End If
        Return idxGrid
    End Function

    ''' <summary>
    ''' La ligne groupe de idxGridLigne (celle de l'interchangeable s'il y en a un, sinon celle du PN
    ''' principal) affiche la somme des quantités reçues de ses lignes split.
    ''' </summary>
    Private Sub UpdateQteLigneGroupePNAndAltFromLine(ByVal idxGridLigne As Integer, ByVal idxGridGroupePN As Integer, ByVal idxGridAlt As Integer)
        Dim idxGroupe As Integer = If(idxGridAlt <> -1, idxGridAlt, idxGridGroupePN)
        If idxGroupe < 0 OrElse idxGroupe >= FPS_RECEIPT_Sheet1.RowCount OrElse Not LigneGroupe(idxGroupe, FPS_RECEIPT_Sheet1) Then Exit Sub
        Dim somme As Decimal = 0
        Dim i As Integer = idxGroupe + 1
        While i < FPS_RECEIPT_Sheet1.RowCount AndAlso LigneSplit(i, FPS_RECEIPT_Sheet1)
            somme += CDec(Val(FPS_RECEIPT_Sheet1.Cells(i, SAVE_FPS_COL_RECEIPT_RECEIVEDQTY).Value))
            i += 1
        End While
        FPS_RECEIPT_Sheet1.Cells(idxGroupe, SAVE_FPS_COL_RECEIPT_RECEIVEDQTY).Value = somme
    End Sub

    ''' <summary>
    ''' Met à jour la ligne groupe de l'interchangeable auquel appartient la ligne idxGrid.
    ''' </summary>
    Private Sub UpdateQteLigneAltFromLine(ByVal idxGrid As Integer)
        Dim idxGridAlt As Integer = -1
        Dim idxGridGroupe As Integer = GetIdxGridGroupePNAndAlt(idxGrid, idxGridAlt)
        UpdateQteLigneGroupePNAndAltFromLine(idxGrid, idxGridGroupe, idxGridAlt)
    End Sub

    ''' <summary>
    ''' Vrai quand une autre ligne de la réception (autre que celle de la ligne de grille idxGrid)
    ''' porte le même PN et le même numéro de série.
    ''' </summary>
    Private Function IsSerialNumberUsed(ByVal sn As String, ByVal idxGrid As Integer) As Boolean
        Dim indexLigne As Integer = CInt(FPS_RECEIPT_Sheet1.Cells(idxGrid, SAVE_FPS_COL_RECEIPT_INDEX).Value)
        If indexLigne < 0 OrElse Reception.Lignes Is Nothing Then Return False
        For i As Integer = 0 To Reception.Lignes.GetUpperBound(0)
            If i <> indexLigne AndAlso Reception.Lignes(i).IDPN <> 0 AndAlso Reception.Lignes(i).IDPN = Reception.Lignes(indexLigne).IDPN _
               AndAlso String.Equals(Reception.Lignes(i).SN, sn, StringComparison.OrdinalIgnoreCase) Then
                Return True
            End If
        Next
        Return False
    End Function

#End Region

#Region "Retours des fenêtres filles"

    Private Sub FRM_INSPECTIONLIST_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        With CType(sender, FRM_INSPECTIONLIST)
            If .DialogResult = Windows.Forms.DialogResult.OK Then
                Dim currentRow As Integer = .IndexLigne
                Dim indexLigne As Integer = CInt(FPS_RECEIPT_Sheet1.Cells(currentRow, SAVE_FPS_COL_RECEIPT_INDEX).Value)
                Dim inspection As TalvoVia.CInspectionList = .getSetInspectionList
                ' Un nouveau discrepancy (ou un autre numéro) demande l'enregistrement avant réouverture.
                If Reception.Lignes(indexLigne).InspectionList Is Nothing OrElse Not (Reception.Lignes(indexLigne).InspectionList.Discrepancy.IDNumDoc = inspection.Discrepancy.IDNumDoc) OrElse Not (inspection.Discrepancy.Numero = Nothing OrElse inspection.Discrepancy.IDNumDoc <> Nothing) Then
                    ChangementDiscrepancy = True
                End If
                Reception.Lignes(indexLigne).InspectionList = inspection
                FPS_RECEIPT_Sheet1.Cells(currentRow, SAVE_FPS_COL_RECEIPT_DISCREPANCY).Value = inspection.Discrepancy.Numero
                EtatsLignes(indexLigne) = Etat.Change
                Changement = True
            End If
        End With
    End Sub

    Private Sub FRM_Cost_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim frm As FRM_Cost = CType(sender, FRM_Cost)
        If frm.DialogResult <> Windows.Forms.DialogResult.Yes Then Exit Sub
        Dim sheet As SheetView = FPS_RECEIPT.Sheets(frm.GetSetIndexSheetView)
        Dim indexLigne As Integer = CInt(sheet.Cells(frm.GetSetIndexLigne, SAVE_FPS_COL_RECEIPT_INDEX).Value)
        Reception.Lignes(indexLigne).Frais = frm.GetSetFrais
        sheet.Cells(frm.GetSetIndexLigne, SAVE_FPS_COL_RECEIPT_COSTS).Value = frm.GetTotalFrais
        EtatsLignes(indexLigne) = Etat.Change
        Changement = True
    End Sub

    ''' <summary>
    ''' Les PN choisis dans la liste du site deviennent de nouvelles lignes (sans dépôt : il se
    ''' choisit ensuite sur la ligne).
    ''' </summary>
    Private Sub FRM_SELECT_PN_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim selected As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        If selected Is Nothing OrElse selected.Count = 0 Then Exit Sub

        Dim ids(selected.Count - 1) As Integer
        For i As Integer = 0 To selected.Count - 1
            ids(i) = CInt(selected(i)(0))
        Next
        Dim lignes() As CLigneReceipt = webReceipt.getPNInfos(ids, 0)
        If lignes Is Nothing Then Exit Sub

        ChargementEnCours = True
        Dim premier As Integer = 0
        If Reception.Lignes IsNot Nothing Then premier = Reception.Lignes.GetUpperBound(0) + 1
        ReDim Preserve Reception.Lignes(premier + lignes.GetUpperBound(0))
        For i As Integer = 0 To lignes.GetUpperBound(0)
            lignes(i).Rang = RangNouvelleLigne
            RangNouvelleLigne += 1
            Reception.Lignes(premier + i) = lignes(i)
        Next
        AfficheLignes(True, premier, Nothing)
        ChargementEnCours = False
        Changement = True
    End Sub

#End Region

End Class
