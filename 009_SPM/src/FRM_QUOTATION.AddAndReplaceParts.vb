Imports TalvoVia
Imports System.ComponentModel
Imports FarPoint.Win.Spread
Imports VB = Microsoft.VisualBasic

Partial Public Class FRM_QUOTATION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument
    Implements I_Document_InfosAble

#Region "Déclaration des attributs"

#End Region


#Region "Gestion Alternate"
    ''' <summary>
    ''' Finds the data index of the line whose Rang equals this line's RangParent. Returns -1 for a
    ''' negative index or when no line matches.
    ''' </summary>
    Private Function GetIndexLigneParentFromAlternate(ByVal idxDonnees As Integer) As Integer
        'Cette fonction doit retourner l'index de la ligne parent à partir de l'index d'une ligne enfant
        Dim RangParent, i As Integer
        If idxDonnees < 0 Then Return -1
        RangParent = CType(Quotation.Lignes(idxDonnees), CLigneDevisClient).RangParent
        For i = 0 To Quotation.Lignes.GetUpperBound(0)
            If CType(Quotation.Lignes(i), CLigneDevisClient).Rang = RangParent Then Return i
        Next
        Return -1
    End Function
#End Region

#Region "Gestion FPS_PN"

    Private Function CalculValeurpourNrItem() As ValeurpourNrItem
        'Cette procedure permet de savoir si la sélection portera après une ligne cloturée ou non
        'Elle renvoie 2 valeurs :
        '         - Spread_idx = index de la premiere nouvelle ligne
        '         - NrItem = Nr_item de cette premiere nouvelle ligne

        Dim ValPourNrItem As New ValeurpourNrItem
        Dim Spread_Idx As Integer
        Dim NrItem, NrItemDerLigneCloturee As Integer

        Spread_Idx = GetFirstSelectedGroupeLine_SpreadIndex()

        ' No selection means append. Example: 5 rows whose last item is 5 gives first new index 5
        ' and item 6.
        If Spread_Idx < 0 Then
            Spread_Idx = FPS_PN.Sheets(0).RowCount
            NrItemDerLigneCloturee = GetNrItem(Spread_Idx - 1)
            NrItem = NrItemDerLigneCloturee + 1
        Else
            NrItem = CInt(GetNrItem(Spread_Idx))
        End If

        ValPourNrItem.m_IndexPremierNouvelleLigne = Spread_Idx
        ValPourNrItem.m_NrItemDernireLigne = NrItem

        Return ValPourNrItem
    End Function

    Private Function AjouteListePn(ByVal Liste() As Integer, ByVal idxSpread As Integer, ByRef LastRangInsertedOrAdded As Integer, Optional ByVal flagspecialuse As Boolean = False, Optional ByVal num_item_reload As Integer = -1) As Integer
        'La fonction retourne le nombre de nouvelles lignes qui seront ajoutées
        '     - idxSpread = premiere ligne de la sélection
        Dim NewLignes() As CLigneQuotation
        Dim i As Integer
        Dim RangGroupeSelectionne, Nb As Integer
        Dim DeniereLigneInseree As Integer
        Dim ValPourNrItem As ValeurpourNrItem

        If flagspecialuse = False Then DebutAttente()

        Try
            NewLignes = webQuotation.getInterchangePN(Liste, CType(CBX_SITE.SelectedValue, Integer), Quotation.IDClient)
        Catch ex As Exception
            Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingPNInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Quotation"), FRM_Erreur.MessageErreurIcone.Error)
            FrmErreur.ShowDialog()
            FrmErreur.Dispose()
            If flagspecialuse = False Then FinAttente(False)
            Return 0
        End Try

        Nb = NewLignes.GetLength(0)

        'Determination du prochain rang
        ValPourNrItem = CalculValeurpourNrItem()

        If idxSpread = -1 Then
            'Aucune ligne selectionnée
            DeniereLigneInseree = RangNouvelleLigne
        Else
            'Une ou plusieurs lignes selectionnées
            If LastRangInsertedOrAdded < 0 Then
                'Dans le cas de plusieurs nouvelles lignes on utilise un fonction de position à la 
                'derniere ligne insérée
                Dim IdxAddition As Integer
                IdxAddition = GetLineOrGroupDataIndex(idxSpread)
                LastRangInsertedOrAdded = CType(Quotation.Lignes(IdxAddition), CLigneDevisClient).Rang
            End If
            DeniereLigneInseree = LastRangInsertedOrAdded
        End If

        'Numerote les items pour le cas spécial du reload (confirm price sur une ligne)
        If num_item_reload <> -1 Then
            For i = 0 To NewLignes.GetUpperBound(0)
                CType(NewLignes(i), CLigneDevisClient).m_Item = CStr(num_item_reload)
            Next
        End If

        ' Ranks run on from DeniereLigneInseree. A line with a non-zero RangParent is re-attached
        ' to the rank of the last main line before it. Example: starting at 10 with main,
        ' alternate, alternate, main gives ranks 10, 11, 12, 13, and both alternates get
        ' RangParent 10.
        For i = 0 To NewLignes.GetUpperBound(0)
            CType(NewLignes(i), CLigneDevisClient).Rang = DeniereLigneInseree
            If CType(NewLignes(i), CLigneDevisClient).RangParent <> 0 Then
                CType(NewLignes(i), CLigneDevisClient).RangParent = RangGroupeSelectionne
            Else
                RangGroupeSelectionne = DeniereLigneInseree
            End If
            DeniereLigneInseree = DeniereLigneInseree + 1
        Next

        For i = 0 To NewLignes.GetUpperBound(0)
            CType(NewLignes(i), CLigneDevisClient).m_ExchangeRateDate = Date.Now
            'mettre par défault la devise du devis (celle des PN du stock vient de Quotation.IDDevise)
            CType(NewLignes(i), CLigneDevisClient).IDDeviseVente = CInt(CBX_CURRENCY.SelectedValue)
        Next
        Quotation.IDDevise = CInt(CBX_CURRENCY.SelectedValue)

        FPS_PN.ActiveSheet.ClearSelection() 'suppression de la selection
        MajLibelleMenuContextuel(False)

        'ajout à la liste d'affichage
        Dim NbrAff As Integer
        NbrAff = copyNewLinesInData(NewLignes)
        Try
            Quotation.Lignes = webQuotation.getInfosQteStock(Quotation, Liste, NbrAff, CType(CBX_SITE.SelectedValue, Integer))
        Catch ex As Exception
            Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingPNInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Quotation"), FRM_Erreur.MessageErreurIcone.Error)
            FrmErreur.ShowDialog()
            FrmErreur.Dispose()
        End Try

        'Initialisation de la valeur de la prochaine ligne à ajouter (pour le multi rajout)
        RangNouvelleLigne = DeniereLigneInseree

        ' With flagspecialuse the redisplay, renumbering and wait cursor are all skipped, so the
        ' caller has to do them.
        If flagspecialuse = False Then
            ' ChargementEnCours is True only while the lines are redisplayed and renumbered.
            ChargementEnCours = True
            AfficheLignes(True, NbrAff, Nothing, True)
            If num_item_reload = -1 Then RenumeroItemSince(ValPourNrItem, True)
            ChargementEnCours = False
        End If

        If flagspecialuse = False Then FinAttente(False)

        ' ByRef result. The caller's rank moves past the Nb lines just added, for a following
        ' insertion.
        LastRangInsertedOrAdded = LastRangInsertedOrAdded + Nb
        Return Nb
    End Function

    Private Sub FRM_LISTE_PN_Select(ByVal sender As Object)
        Dim Obj As FRM_Liste
        Dim IDSelection As ArrayList
        Dim Selection() As Integer
        Dim j, iRow As Integer

        Obj = CType(sender, FRM_Liste)
        IDSelection = Obj.GetSelectedID

        If Not (IDSelection Is Nothing) Then
            ' A single duplicate rejects the whole selection and nothing is added.
            If VerifIDPNDoublonOnAddPN(IDSelection) = True Then
                Exit Sub
            End If
            ReDim Selection(IDSelection.Count - 1)
            For j = 0 To IDSelection.Count - 1
                Selection(j) = CInt(IDSelection(j)(0))
            Next

            'Determination du rang de la nouvelle ligne
            iRow = -1
            AjouteListePn(Selection, GetFirstSelectedGroupeLine_SpreadIndex(), iRow)
        End If
    End Sub

    ''' <summary>
    ''' Returns True and shows the message at the first part number already present in the
    ''' quotation. Column 0 of a selected row is compared with IDPN and column 2 fills "#1".
    ''' </summary>
    Private Function VerifIDPNDoublonOnAddPN(ByVal Selection As ArrayList) As Boolean
        Dim cpt, cpt2 As Integer
        Dim ErrMsg As String
        If Selection.Count > 0 Then
            If Not Quotation.Lignes Is Nothing Then
                If Quotation.Lignes.Length > 0 Then
                    For cpt = 0 To (Quotation.Lignes.Length - 1)
                        For cpt2 = 0 To (Selection.Count - 1)
                            If CType(Quotation.Lignes(cpt), CLigneDevisClient).IDPN = Selection.Item(cpt2)(0) Then
                                ErrMsg = ressource.GetString("Duplicate_PN_Forbidden")
                                ErrMsg = Replace(ErrMsg, "#1", Selection.Item(cpt2)(2))
                                MsgBox(ErrMsg, "Title_AddPNInformation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Return True
                            End If
                        Next
                    Next
                End If
            End If
        End If
        Return False
    End Function

    Private Sub FRM_LISTE_PN_SelectAndReplace(ByVal sender As Object)
        Dim Obj As FRM_Liste
        Dim IDSelection As ArrayList
        Dim Selection() As Integer
        Dim j As Integer
        Obj = CType(sender, FRM_Liste)
        IDSelection = Obj.GetSelectedID
        If Not (IDSelection Is Nothing) Then
            ReDim Selection(IDSelection.Count - 1)
            For j = 0 To IDSelection.Count - 1
                Selection(j) = CInt(IDSelection(j)(0))
            Next
            ReplaceSelectedLinebyPnList(Selection)
        End If
    End Sub

    Private Sub ReplaceLinebyPnList(ByVal idxSpread As Integer, ByVal Liste() As Integer, Optional ByVal item As Integer = -1)
        'idxSpread = Spread à remplacer
        If idxSpread >= 0 Then RemovePNQuotation(FPS_PN.ActiveSheet, False)
        If idxSpread >= FPS_PN_Sheet1.RowCount Then
            idxSpread = -1
        End If
        If item = -1 Then
            AjouteListePn(Liste, idxSpread, -1)
        Else
            AjouteListePn(Liste, idxSpread, -1, False, item)
        End If
    End Sub

    Private Sub ReplaceSelectedLinebyPnList(ByVal Liste() As Integer)
        'Remplace le PN selectionné par une liste de PN.
        Dim Rang, num_item As Integer

        Rang = GetFirstSelectedGroupeLine_SpreadIndex()
        ' Item number read before the removal so the replacement lines keep it.
        num_item = GetNrItem(Rang)

        ReplaceLinebyPnList(Rang, Liste, num_item)
    End Sub

    ''' <summary>
    ''' Returns -1 when there is no active row or no selection.
    ''' </summary>
    Private Function GetFirstSelectedGroupeLine_SpreadIndex() As Integer
        'Renvoie l'index Group ou Line de la premiere ligne selectionnée
        '--> Extraite à partir du code de GetGroup()
        'Attention : Si p1 = 2emme PN et p2 = 3emme ligne client
        'Résultat : min(p1, p2) = index spread du client qui appartient au PN
        Dim idx_bas As Integer
        If FPS_PN_Sheet1.ActiveRow Is Nothing Then Return -1
        If FPS_PN_Sheet1.GetSelections.GetLength(0) <= 0 Then Return -1
        '*
        'Les commentaire du code de GetGroup().
        'p1 = index de la premiere ligne selectionnée
        '*
        '*ATTENTION les commenatires disent qu'on doit trouver la ligne principale du bas
        '          cependant cela ne serait pas une bonne solution.
        '*Supposons deux interchange l'utilisateur sélectionne la premiere ligne du 2eme
        '          Avec les commentaires, on display etc le premier interchange ce qui n'est
        '          pas correct. En lieu et palce nous allons se rabattre sur la ligne principale
        '          qui est le parent de la ligne sur laquelle l'utiliseteur a cliqué.
        '*
        idx_bas = FPS_PN_Sheet1.GetSelections()(0).Row 'Excel VBA : Selection.start.end
        'Hypothese sur l'interface spread :
        'l'index de data est egal a l'index de la ligne spread.
        'GetIndex(rang_donnees) = point d'entrée : DataSource, spread->IdxDonnees()
        'Ture so far.
        Dim Idxdonnee As Integer
        Idxdonnee = GetDataIndex(idx_bas)

        '*
        'Si on est sur une ligne de PN recuperer sont pere et son fils (secondaire) 
        '*
        If IsLigneInterchange(idx_bas, FPS_PN_Sheet1) _
                    OrElse IsLigneSplit(idx_bas, FPS_PN_Sheet1) Then
            ' Walks up from the first selected row to the nearest main line that is not a split,
            ' so an alternate or split row resolves to its own group. It stops at row 0.
            While (idx_bas > 0)
                idx_bas = idx_bas - 1 '-> se mouvoir jusqu'au premier ligne du PN.
                'Trouvee la premiere ligne PN.
                If IsLignePrincipale(idx_bas, FPS_PN_Sheet1) _
                        AndAlso Not IsLigneSplit(idx_bas, FPS_PN_Sheet1) Then
                    Exit While
                End If
            End While
        End If
        Return idx_bas
    End Function

#End Region

#Region "Communication"
    Public Sub UpdateStatutAndBTN(ByVal InfosEnvoi As CDevisClient.SEnvoi, ByVal flgUpdateStatut As Boolean)
        'Mise à jour Statut Devis
        webQuotation.setPrintTraceInfo(Quotation.IDDevis, InfosEnvoi, flgUpdateStatut)

        ' The server trace is always written. Status and buttons are refreshed only when the
        ' status itself changes.
        If flgUpdateStatut = True Then
            Quotation.InfosStatut.IDStatut = Global.TalvoVia.Statut.Quotation.Envoyée
            UpdateTBXStatut()
            UpdateBtnChangeToReq()
            UpdateBtnSendQTN()
        End If

    End Sub
#End Region

#Region "Gestion Cost"
    Private Sub BTN_SEND_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Send.Click
        Call PrintDocument()
    End Sub

    Private Sub FRM_Cost_Closing(ByVal sender As Object, ByVal e As CancelEventArgs)
        Dim IndexDataLine As Integer
        Dim Obj As FRM_Cost
        Obj = CType(sender, FRM_Cost)

        ' Only a Yes result writes back. Any other close leaves the line unchanged.
        If Obj.DialogResult = Windows.Forms.DialogResult.Yes Then

            FPS_PN.Sheets(Obj.GetSetIndexSheetView).Cells(Obj.GetSetIndexLigne, SAVE_FPS_COL_QUOTATION_PN_COSTS).Value = Obj.GetTotalFrais
            ' The spread row maps to the data line through the value stored in the index column,
            ' not through the row position.
            IndexDataLine = CInt(FPS_PN.Sheets(Obj.GetSetIndexSheetView).Cells(Obj.GetSetIndexLigne, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)
            CType(Quotation.Lignes(IndexDataLine), CLigneDevisClient).Frais = Obj.GetSetFrais
            ' Marks the line as modified so it is picked up as a change.
            EtatsLignes(IndexDataLine) = Etat.Change
            SetChangement()
        End If
    End Sub

    Private Sub FRM_Certif_Closing(ByVal sender As Object, ByVal e As CancelEventArgs)
    End Sub
#End Region

#Region "Gestion Tray"
    Private Sub BTN_TRAY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_TRAY.Click
        Dim ListeInfos As FRM_Liste.ListeBanette
        Dim Liste As FRM_Liste

        ' Trays are listed for the site currently selected.
        ListeInfos.IDSite = CInt(CBX_SITE.SelectedValue)
        ListeInfos.SubDocType = "BD_Quotation"
        Liste = New FRM_Liste(ListeInfos, True, OperationMode.SingleSelect, True, Nothing, True, -1, True, False, False)
        Liste.MdiParent = Me.MdiParent
        Liste.FenetreParent = Me
        AddHandler Liste.Closing, AddressOf FRM_LISTE_TRAY_Closing
        ' The list is tracked as a child window only when it actually opened.
        If Liste.Open = True Then
            FenetresEnfants.Add(Liste)
        End If
    End Sub

    Private Sub FRM_LISTE_TRAY_Closing(ByVal sender As Object, ByVal e As CancelEventArgs)
        Dim Obj As FRM_Liste
        Dim IDSelection As ArrayList
        Obj = CType(sender, FRM_Liste)
        IDSelection = Obj.GetSelectedID

        If Not (IDSelection Is Nothing) Then
            'Affichage de la reference du PN sélectionné dans la textbox Part Number
            TBX_TRAY.Text = IDSelection(0)(1)
            ShowToolTip.SetToolTip(TBX_TRAY, IDSelection(0)(2))
            Quotation.IDBanette = IDSelection(0)(0)
            Quotation.DescriptionBanette = IDSelection(0)(2)
            Quotation.Banette = IDSelection(0)(1)
        End If
    End Sub
#End Region

#Region "Spread"
    Private Sub FPS_PN_AutoSortingColumn(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.AutoSortingColumnEventArgs) Handles FPS_PN.AutoSortingColumn
        ' Sorting is always cancelled. Row order carries the grouping of a main line followed by
        ' its alternates, and the upward walk to the group line relies on it.
        e.Cancel = True
    End Sub

    Private Sub FPS_PN_CellDoubleClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_PN.CellDoubleClick
        ' Only data cells open the line details, never headers, and never on sheet index 1.
        If e.ColumnHeader = False And e.RowHeader = False Then
            If FPS_PN.ActiveSheetIndex <> 1 Then
                CTXMNU_QUOTATION_VIEW_INFOS_Click(sender, New EventArgs)
            End If
        End If
    End Sub

    Private Sub UnSelectAllLines()
        FPS_PN.ActiveSheet.ClearSelection()
    End Sub

#End Region


End Class
