' Renders the lines held in PO.Lignes into the FarPoint Spread sheets of FPS_PO and records a
' state for each line and each of its comments. AfficheLignes walks the lines in order and sends
' each one to a sheet. Main lines go to the sheet it was given. Kit components, and interchanges
' under components, go to a sheet named after the kit's PN, which is created when OngletExiste
' finds none. AfficheInfosCommunesLigne fills a detail row from one line and calls a web service
' for the store list. AfficheLigneGroupe inserts a group header row and AfficheInfosLigneGroupe
' fills it. A PN_INDEX of -1 marks header rows, while detail rows carry their PO.Lignes index
' there. EtatsLignes, EtatsCommentaires, RangNouvelleLigne and DelaisMax are control state updated
' as rows are shown.
Imports System.Web.Services.Protocols
Imports SPM.Constantes
Imports TalvoVia
Imports FarPoint.Win.Spread


Partial Public Class CTabPO
    Inherits UserControl

#Region " Code généré par le Concepteur Windows Form "

    ''' <summary>
    ''' Etat des commentaires
    ''' </summary>
    ''' <remarks></remarks>



#End Region

    ''' <summary>
    ''' With ModeAjout True, lines from indexDepart are appended without clearing the grid, marked
    ''' Etat.Change, and the PO is flagged as changed. With False, FPS_PO_Sheet1 is emptied and each
    ''' line from indexDepart is marked Etat.Inchange. SheetView is ByRef, so a caller passing
    ''' Nothing gets FPS_PO_Sheet1 back in its own variable.
    ''' </summary>
    Public Sub AfficheLignes(Optional ByVal ModeAjout As Boolean = False, Optional ByVal indexDepart As Integer = 0, Optional ByRef SheetView As SheetView = Nothing)

        If Not PO.Lignes Is Nothing Then

            ' Both state arrays are resized to one slot per line while existing entries are kept,
            ' so their indexes match PO.Lignes indexes.
            ReDim Preserve EtatsLignes(PO.Lignes.GetUpperBound(0))
            ReDim Preserve EtatsCommentaires(PO.Lignes.GetUpperBound(0))

            If SheetView Is Nothing Then
                SheetView = Me.FPS_PO_Sheet1
            End If
            If ModeAjout = False Then
                ' Only FPS_PO_Sheet1 is emptied here; this method does not clear the other sheets.
                Me.FPS_PO_Sheet1.RowCount = 0
                ' RangNouvelleLigne restarts at 1 and gains one per line loaded, so loading 3
                ' lines from index 0 leaves it at 4.
                Me.RangNouvelleLigne = 1
            End If
            For i As Integer = indexDepart To PO.Lignes.GetUpperBound(0)

                AjouteColonnesCaracteristiques(i)

                If ModeAjout Then
                    EtatsLignes(i) = Etat.Change
                Else
                    Me.RangNouvelleLigne += 1
                    EtatsLignes(i) = Etat.Inchange
                End If


                ' Test order decides the branch. A line that is both main and component skips the
                ' first test, and interchange is tested before component, so an interchange
                ' component line takes the interchange branch.
                If LignePrincipale(i) And Not LigneComposant(i) Then
                    AfficheLignePrincipale(ModeAjout, i, SheetView)
                ElseIf (LigneInterchange(i)) Then
                    ' In add mode every interchange line goes to SheetView, with no kit-sheet
                    ' lookup.
                    If Not ModeAjout Then
                        ' An interchange of a component is placed on its kit's sheet in two hops.
                        ' Example: the line has RangParent 5, line k has Rang 5 and RangKitParent
                        ' 2, and line j has Rang 2 and PN X, so the row goes to sheet X.
                        If LigneInterchangeComposant(i) Then
                            Dim j, k, l As Integer
                            'determination du AM2 de la ligne de kit pere
                            For k = 0 To PO.Lignes.GetUpperBound(0)
                                If PO.Lignes(k).Rang = PO.Lignes(i).RangParent Then
                                    Exit For
                                End If
                            Next

                            'Determination du KIT pere
                            For j = 0 To PO.Lignes.GetUpperBound(0)
                                If PO.Lignes(j).Rang = PO.Lignes(k).RangKitParent Then
                                    Exit For
                                End If
                            Next

                            ' OngletExiste returns -1 when no sheet exists for the PN;
                            ' AjouteSheetView then creates one and its returned index is used.
                            l = OngletExiste(PO.Lignes(j).PN)

                            If l <> -1 Then
                                AfficheLigneInterchange(ModeAjout, i, Me.FPS_PO.Sheets(l))
                            Else
                                AfficheLigneInterchange(ModeAjout, i, Me.FPS_PO.Sheets(AjouteSheetView(PO.Lignes(j).PN)))
                            End If

                        Else
                            AfficheLigneInterchange(ModeAjout, i, SheetView)
                        End If
                    Else
                        AfficheLigneInterchange(ModeAjout, i, SheetView)
                    End If

                ElseIf (LigneComposant(i)) Then
                    Dim j As Integer
                    Dim k As Integer
                    'determination du KIT pere
                    For j = 0 To PO.Lignes.GetUpperBound(0)
                        If PO.Lignes(j).Rang = PO.Lignes(i).RangKitParent Then
                            Exit For
                        End If
                    Next

                    k = OngletExiste(PO.Lignes(j).PN)

                    If k <> -1 Then
                        AfficheLignePrincipale(ModeAjout, i, Me.FPS_PO.Sheets(k))
                    Else
                        AfficheLignePrincipale(ModeAjout, i, Me.FPS_PO.Sheets(AjouteSheetView(PO.Lignes(j).PN)))
                    End If
                End If

                'copie des commentaire
                If PO.Lignes(i).Commentaires IsNot Nothing Then
                    ' EtatsCommentaires is jagged. The inner array for line i is resized to its
                    ' comment count and each comment is marked Etat.Inchange, in add mode too.
                    ReDim Preserve EtatsCommentaires(i)(PO.Lignes(i).Commentaires.GetUpperBound(0))
                    For j As Integer = 0 To PO.Lignes(i).Commentaires.GetUpperBound(0)
                        EtatsCommentaires(i)(j) = Etat.Inchange
                    Next
                End If

            Next

            ' Only appended lines set ChangementPO and request a comment refresh; a full reload
            ' leaves ChangementPO as it was.
            If ModeAjout = True Then
                Me.ChangementPO = True
                SetChangement(Me.ChangementPO)
                Me.RefreshComment = True
            End If

            ' Item numbers are redrawn once all rows exist, on every sheet except the one at index
            ' 1.
            For k As Integer = 0 To Me.FPS_PO.Sheets.Count - 1
                If k <> 1 Then
                    AfficheNumeroItem(Me.FPS_PO.Sheets(k))
                End If
            Next

            ' The total is recomputed once, after every row is in place.
            CalculMontantTotalHT()
        End If
        ' Cleared even when PO.Lignes is Nothing and nothing was displayed.
        RefreshNeeded = False
    End Sub


#Region "Affichage d'une ligne de PN"


    ''' <summary>
    ''' Inserts a collapsed header row above the detail row currently at indexLigne, so the detail
    ''' rows must already be present. RowSpan counts the header plus its rows. With indexLigne 4 and
    ''' RowSpan 3, a row is inserted at 4, the old rows now at 5 and 6 are hidden, and the header
    ''' cell spans rows 4 to 6.
    ''' </summary>
    Private Sub AfficheLigneGroupe(ByVal indexLigne As Integer, ByRef SheetView As SheetView, ByVal RowSpan As Integer)

        SheetView.Rows.Add(indexLigne, 1)

        ' After the insertion the original detail row sits at indexLigne + 1. Its PN_INDEX cell
        ' holds the PO.Lignes index, which decides the colour and alignment for interchange rows.
        If LigneInterchange(SheetView.Cells(indexLigne + 1, SAVE_FPS_COL_PO_PN_INDEX).Value) Then
            SheetView.Rows(indexLigne).BackColor = K_COLOR_SPREAD_ALTERNATEROWBACKCOLOR
            SheetView.Cells(indexLigne, SAVE_FPS_COL_PO_PN_SELECTION).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Else
            SheetView.Rows(indexLigne).BackColor = K_COLOR_SPREAD_MAINPNROWBACKCOLOR
            SheetView.Cells(indexLigne, SAVE_FPS_COL_PO_PN_SELECTION).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        End If
        ' The whole header row is read-only except the selection cell, so selection can still be
        ' toggled on a collapsed group.
        SheetView.Rows(indexLigne).Locked = True
        SheetView.Cells(indexLigne, SAVE_FPS_COL_PO_PN_SELECTION).Locked = False


        ' Copies the border of the detail row below so the header matches the rows it hides.
        SheetView.Rows(indexLigne).Border = SheetView.Rows(indexLigne + 1).Border

        SheetView.Rows(indexLigne + 1, indexLigne + RowSpan - 1).Visible = False

        ' The row header cell gets the "Collapse" cell type from getRowHeader and spans the whole
        ' group.
        SheetView.RowHeader.Cells(indexLigne, 0).CellType = getRowHeader(Nothing, "Collapse")
        SheetView.RowHeader.Cells(indexLigne, 0).RowSpan = RowSpan

    End Sub

    ''' <summary>
    ''' Fills header row indexSpread from line indexLigne. PN_INDEX is set to -1 to tell this row
    ''' apart from detail rows. Unlike detail rows, the vendor comes from the line's IDFournisseur
    ''' and the conversion factor from IDUOM rather than IDStockUOM.
    ''' </summary>
    Private Sub AfficheInfosLigneGroupe(ByVal indexLigne As Integer, ByVal indexSpread As Integer, ByRef SheetView As SheetView)
        If LigneInterchange(indexLigne) Then
            SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_IDLIGNEPARENT).Value = PO.Lignes(indexLigne).RangParent
            ' Interchange headers keep their parent rank and show their PN indented by four
            ' spaces.
            SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_PN).Value = New String(Chr(32), 4) & PO.Lignes(indexLigne).PN
        Else
            SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_PN).Value = PO.Lignes(indexLigne).PN

        End If
        SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_INDEX).Value = -1
        SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_IDPN).Value = PO.Lignes(indexLigne).IDPN
        SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_IDCOND).Value = PO.Lignes(indexLigne).IDCond
        SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_IDUOM).Value = PO.Lignes(indexLigne).IDUOM
        SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_IDVENDOR).Value = PO.Lignes(indexLigne).IDFournisseur
        SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_IDKITPARENT).Value = PO.Lignes(indexLigne).RangKitParent
        SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_KIT).Value = PO.Lignes(indexLigne).Kit
        SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_DESCRIPTION).Value = PO.Lignes(indexLigne).Description
        SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_TYPEALTERNATE).Value = PO.Lignes(indexLigne).TypeInterchange
        SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_COND).Value = PO.Lignes(indexLigne).Condition
        SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_UOM).Value = PO.Lignes(indexLigne).UOM
        SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_SELECTION).Value = PO.Lignes(indexLigne).Selection
        SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_CONVUOMREF).Value = GetFacteurConvUOMRef(indexLigne, PO.Lignes(indexLigne).IDUOM)
        SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_DIVUOM).Value = IsUOMDiv(indexLigne, PO.Lignes(indexLigne).IDUOM)
        SheetView.Cells(indexSpread, SAVE_FPS_COL_PO_PN_QTYRECEIVED).Value = PO.Lignes(indexLigne).QteReceived
        SetTypeCellQte(indexSpread, SheetView)

    End Sub

    ''' <summary>
    ''' Fills detail row IndexSpread from PO.Lignes(IndexLigne). It builds combo cell types for the
    ''' row, writes IDs, and shows optional values only when they are non-zero or non-empty so
    ''' blanks stay empty. It then colours the received quantity, unlocks editable cells, and
    ''' updates costs, certifications and DelaisMax.
    ''' </summary>
    Private Sub AfficheInfosCommunesLigne(ByVal IndexLigne As Integer, ByVal IndexSpread As Integer, ByVal SheetView As SheetView)

        Dim Combo_SpreadStores As CSpreadCombo

        Dim WS_Data As DataSet

        'ECR001.c
        Try
            ' Each row gets its own store combo, built from the web service list for the line's
            ' IDPN and PO.IDSite. On a SoapException FRM_Erreur is shown and filling continues
            ' with the store cell type unchanged.
            WS_Data = New DataSet
            WS_Data = webPN.getListeDepots(PO.Lignes(IndexLigne).IDPN, PO.IDSite)
            Combo_SpreadStores = New CSpreadCombo(WS_Data, -1)
            AddHandler Combo_SpreadStores.SelectedIndexChanged, AddressOf ComboSpreadPOStore_SelectedIndexChanged

            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_STORERECE).CellType = Combo_SpreadStores
            WS_Data = Nothing
        Catch ex As SoapException
            Dim frmErr As New FRM_Erreur(ressource.GetString("Error_GettingStoresList"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_StoresList"), FRM_Erreur.MessageErreurIcone.Error)
            frmErr.ShowDialog()
            frmErr.Dispose()
        End Try
        'ECR001.c
        If Not PO.Lignes(IndexLigne).StockUOM Is Nothing Then
            ' The stock UOM combo is built only when the line has stock UOMs; each entry pairs an
            ' IDUOM with its UOM label.
            Dim ListeUOMS(PO.Lignes(IndexLigne).StockUOM.GetUpperBound(0)) As ComboItem
            For j As Integer = 0 To PO.Lignes(IndexLigne).StockUOM.GetUpperBound(0)
                ListeUOMS(j).m_ID = PO.Lignes(IndexLigne).StockUOM(j).IDUOM
                ListeUOMS(j).m_Libelle = PO.Lignes(IndexLigne).StockUOM(j).UOM
            Next
            Dim Combo_SpreadStock As New CSpreadCombo(ListeUOMS, -1)
            AddHandler Combo_SpreadStock.SelectedIndexChanged, AddressOf ComboSpreadStockUOM_SelectedIndexChanged
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_STOCKUOM).CellType = Combo_SpreadStock
        End If

        ' PN_INDEX holds the PO.Lignes index, which AfficheLigneGroupe reads back; header rows
        ' hold -1 instead.
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_INDEX).Value = IndexLigne
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_IDLIGNE).Value = PO.Lignes(IndexLigne).IDLigne
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_IDPN).Value = PO.Lignes(IndexLigne).IDPN
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_IDCOND).Value = PO.Lignes(IndexLigne).IDCond
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_IDUOM).Value = PO.Lignes(IndexLigne).IDUOM

        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_IDCURRENCY).Value = PO.Lignes(IndexLigne).IDDevise

        ' Detail rows take the vendor from PO.IDFournisseur, not from the line.
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_IDVENDOR).Value = PO.IDFournisseur
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_IDKITPARENT).Value = PO.Lignes(IndexLigne).RangKitParent
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_KIT).Value = PO.Lignes(IndexLigne).Kit
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_DESCRIPTION).Value = PO.Lignes(IndexLigne).Description
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_TYPEALTERNATE).Value = PO.Lignes(IndexLigne).TypeInterchange

        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_SELECTION).Value = PO.Lignes(IndexLigne).Selection
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_VENDOR).Value = PO.Lignes(IndexLigne).Origine
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_RFQNUMBER).Value = PO.Lignes(IndexLigne).RFQNumber

        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_IDLIGNEREAPPRO).Value = PO.Lignes(IndexLigne).IDLigneReappro
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_CONVUOMREF).Value = GetFacteurConvUOMRef(IndexLigne, PO.Lignes(IndexLigne).IDStockUOM)
        ' -1 is stored when no stock UOM is set (IDStockUOM 0).
        If PO.Lignes(IndexLigne).IDStockUOM <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_STOCKUOM).Value = PO.Lignes(IndexLigne).IDStockUOM
        Else
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_STOCKUOM).Value = -1
        End If


        ' The colour comes from successive rules, and later ones win. It starts black, turns green
        ' when received reaches ordered, red when PO.DateLimite is past and received is short, and
        ' black again when nothing is received and the deadline is ahead. Example: Qte 10 and
        ' received 4 past the deadline gives red; received 10 gives green.
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_QTYRECEIVED).ForeColor = Color.Black


        If PO.Lignes(IndexLigne).QteReceived = 0 Then
        Else
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_QTYRECEIVED).Value = PO.Lignes(IndexLigne).QteReceived
        End If

        If PO.Lignes(IndexLigne).QteReceived >= PO.Lignes(IndexLigne).Qte Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_QTYRECEIVED).ForeColor = Color.Green

        End If

        If PO.DateLimite < System.DateTime.Now And PO.Lignes(IndexLigne).QteReceived < PO.Lignes(IndexLigne).Qte Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_QTYRECEIVED).ForeColor = Color.Red
            If PO.Lignes(IndexLigne).QteReceived = 0 Then
                SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_QTYRECEIVED).Value = 0
            End If
        End If

        If PO.Lignes(IndexLigne).QteReceived = 0 And PO.DateLimite > System.DateTime.Now Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_QTYRECEIVED).ForeColor = Color.Black
        End If


        ' Quantity and certification cells are unlocked only when the line has a condition, no
        ' destination third party and no requisition number. Otherwise their lock state is left as
        ' set elsewhere.
        If PO.Lignes(IndexLigne).IDCond <> 0 AndAlso _
        PO.Lignes(IndexLigne).IDTiersDestination = 0 AndAlso _
        PO.Lignes(IndexLigne).RequisitionNumber = "" Then
            'Réapro
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_QTY).Locked = False
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_CERTIFICATION).Locked = False
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_CERTIFICATION_BUTTON).Locked = False
        End If

        If PO.Lignes(IndexLigne).Condition <> "" Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_COND).Value = PO.Lignes(IndexLigne).Condition
        End If

        If PO.Lignes(IndexLigne).UOM <> "" Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_UOM).Value = PO.Lignes(IndexLigne).UOM
        End If

        If PO.Lignes(IndexLigne).Qte <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_QTY).Value = PO.Lignes(IndexLigne).Qte
        End If

        If PO.Lignes(IndexLigne).QteReceived <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_QTYRECEIVED).Value = PO.Lignes(IndexLigne).QteReceived
        End If

        If PO.Lignes(IndexLigne).PrixUnitaire <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_UNITPRICE).Value = PO.Lignes(IndexLigne).PrixUnitaire
        End If

        ' The currency goes into both currency columns only when a unit price exists, so a zero
        ' price leaves price and currencies blank.
        If PO.Lignes(IndexLigne).PrixUnitaire <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_CURRENCY).Value = PO.Lignes(IndexLigne).Devise
        End If

        'ECR008
        If PO.Lignes(IndexLigne).PrixUnitaire <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_COSTS_CURRENCY).Value = PO.Lignes(IndexLigne).Devise
        End If

        If (PO.Lignes(IndexLigne).MOQ) <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_MOQ).Value = PO.Lignes(IndexLigne).MOQ
        End If

        If (PO.Lignes(IndexLigne).MOV) <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_MOV).Value = PO.Lignes(IndexLigne).MOV
        End If

        If (PO.Lignes(IndexLigne).MLV) <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_MLV).Value = PO.Lignes(IndexLigne).MLV
        End If

        'ECR008
        If (PO.Lignes(IndexLigne).MinQte) <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_MIN).Value = PO.Lignes(IndexLigne).MinQte
        End If

        'ECR008
        If (PO.Lignes(IndexLigne).MaxQte) <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_MAX).Value = PO.Lignes(IndexLigne).MaxQte
        End If


        If (PO.Lignes(IndexLigne).Delais) <> 0 Then
            ' Delais is shown divided by the unit getLeadTimeUnit picks for it, and that unit goes
            ' into the unit column. If it returned 5 for a Delais of 15, the cell would show 3.
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_LEADTIME).Value = CDbl(PO.Lignes(IndexLigne).Delais) / CDbl(getLeadTimeUnit(PO.Lignes(IndexLigne).Delais))
        End If

        If (PO.Lignes(IndexLigne).Delais) <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_LEADTIMEUNIT).Value = getLeadTimeUnit(PO.Lignes(IndexLigne).Delais)
        End If


        'ECR008
        If (PO.Lignes(IndexLigne).Delais) <> 0 Then
            ' The date comes from PO.CalculDelais applied to the raw Delais, not to the displayed
            ' value.
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_LEADTIMEDATE).Value = PO.CalculDelais(PO.Lignes(IndexLigne).Delais)
        End If

        If PO.Lignes(IndexLigne).IDDepotReception <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_STORERECE).Value = PO.Lignes(IndexLigne).IDDepotReception
        End If


        If PO.Lignes(IndexLigne).Priorite <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_PRIORITY).Value = PO.Lignes(IndexLigne).Priorite
        End If

        If PO.Lignes(IndexLigne).IDTiersDestination <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_TIERSDEST).Value = PO.Lignes(IndexLigne).Destination
        End If

        If PO.Lignes(IndexLigne).RequisitionNumber <> "" Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_REQNUMBER).Value = PO.Lignes(IndexLigne).RequisitionNumber
        End If

        If PO.Lignes(IndexLigne).IDIncoterm <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_INCOTERM).Value = PO.Lignes(IndexLigne).IDIncoterm
        End If

        If PO.Lignes(IndexLigne).Caracteristiques IsNot Nothing Then
            For j As Integer = 0 To PO.Lignes(IndexLigne).Caracteristiques.GetUpperBound(0)
                Dim index As Integer = -1
                ' Matched by IDCaracteristique against TabCaracteristiques, without an early exit,
                ' so with duplicate IDs the last match wins. The column is
                ' SAVE_FPS_COL_PO_PN_CHARACTERISTIC plus that index, and unmatched characteristics
                ' are skipped.
                For i As Integer = 0 To TabCaracteristiques.Count - 1
                    If CType(TabCaracteristiques(i), CCharacteristic).IDCaracteristique = PO.Lignes(IndexLigne).Caracteristiques(j).Caracteristique.IDCaracteristique Then
                        index = i
                    End If
                Next

                If index <> -1 Then

                    ' Text is written only when Valeur is set, but the cell is unlocked for any
                    ' matched characteristic.
                    If PO.Lignes(IndexLigne).Caracteristiques(j).Valeur <> Nothing Then
                        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_CHARACTERISTIC + index).Text = PO.Lignes(IndexLigne).Caracteristiques(j).Valeur
                    End If
                    SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_CHARACTERISTIC + index).Locked = False
                End If
            Next
        End If


        ' This unconditional write is the value the cell ends with, whatever the branches above
        ' wrote.
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_PO_PN_QTYRECEIVED).Value = PO.Lignes(IndexLigne).QteReceived

        ' The sheet index is recovered with IndexOf because CalculMontantFrais and
        ' AfficheCertifications take an index rather than the SheetView.
        CalculMontantFrais(IndexLigne, IndexSpread, Me.FPS_PO.Sheets.IndexOf(SheetView))

        AfficheCertifications(Me.FPS_PO.Sheets.IndexOf(SheetView), IndexSpread)


        ' DelaisMax only grows here, keeping the largest Delais among the rows filled; this file
        ' never lowers it.
        If PO.Lignes(IndexLigne).Delais > DelaisMax Then
            DelaisMax = PO.Lignes(IndexLigne).Delais
        End If

    End Sub

#End Region

End Class
