Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports TalvoVia
Imports SPM.Constantes
Imports SPM.Module1

''' <summary>
''' Affichage de l'expédition (en-tête, lignes, colis) et impression, sur le modèle des mêmes
''' fonctions de FRM_RECEIPT.
''' </summary>
Partial Public Class FRM_DELIVERY

#Region "Affiche Expedition"

    ''' <summary>
    ''' Paints the delivery note number box and the delivery date picker in the compulsory-field
    ''' colour. It only changes colours and does no validation of its own.
    ''' </summary>
    Private Sub InitChampsObligatoires()
        'Colorisation des boxes obligatoires
        TBX_DELIVERY_NOTE.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD
        DTP_DATE.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD
    End Sub

    ''' <summary>
    ''' Remplit l'en-tête depuis Expedition (l'inverse de MiseAJourClasseExpedition), puis les lignes.
    ''' </summary>
    Private Sub AfficheGeneralInfos(Optional ByVal ModeAjout As Boolean = False)
        ' Each call appends " -- " and the delivery note number to the current window title, so
        ' the title grows if this runs more than once on the same form.
        Text = Text & " -- " & Expedition.NumeroBL
        TBX_DELIVERY_NOTE.Text = Expedition.NumeroBL
        TBX_ORDER.Text = Expedition.NumCmdClient
        ' Customer, customer reference and partial-delivery fields come from Commande, not
        ' Expedition. Commande must therefore already hold the order behind this delivery.
        TBX_CUSTOMER.Text = Commande.Client
        TBX_CUSTOMERREF.Text = Commande.RefClient
        CHB_PARTIAL.Checked = Commande.ExpeditionPartielle
        RTB_PARTIAL.Text = Commande.ComExpPartielle
        DTP_DATE.Value = Expedition.DateExpedition
        TBX_AWB.Text = Expedition.AWB
        TBX_EXPORTDOC.Text = Expedition.EX1EUR1
        DTP_CUSTOMSDATE.Value = Expedition.DateDocDouane
        ' MiseAJourClasseExpedition enregistre une boîte vide comme 0.
        If Not Expedition.NumeroItem = 0 Then TBX_ITEM.Text = Expedition.NumeroItem
        RTB_COMMENT.Text = Expedition.Commentaire
        TBX_COCENCLOSED.Text = Expedition.m_COCEnclosed

        ' Each of the three tracking dates is written only when its flag is set. With the flag
        ' off, the picker keeps whatever value it already showed.
        CHB_HANDDELIVERED.Checked = Expedition.m_flagHandDelivered
        If Expedition.m_flagHandDelivered Then DTP_HANDDELIVERED.Value = Expedition.m_DateHandDelivered
        CHB_COLLECTEDBYFA.Checked = Expedition.m_flagCollectedByFA
        If Expedition.m_flagCollectedByFA Then DTP_COLLECTEDBYFA.Value = Expedition.m_DateCollectedByFA
        CHB_SHIPPED.Checked = Expedition.m_flagShipped
        If Expedition.m_flagShipped Then DTP_SHIPPED.Value = Expedition.m_DateShipped
        ' Une date vide (Nothing) veut dire "pas prêt à expédier".
        If Expedition.DateReadyToShip <> Nothing Then
            chk_readyToShip.Checked = True
            dtp_readyToShip.Value = Expedition.DateReadyToShip
        Else
            chk_readyToShip.Checked = False
        End If

        'mise à jour des combos
        If Not Expedition.IDSite = 0 Then CBX_SITE.SelectedValue = Expedition.IDSite
        If Not Expedition.IDTypeSortie = 0 Then CBX_DELIVERYTYPE.SelectedValue = Expedition.IDTypeSortie
        If Not Expedition.IDTransitaire = 0 Then CBX_FORWARDAGENT.SelectedValue = Expedition.IDTransitaire
        If Not Expedition.IDCriticite = 0 Then CBX_PRIORITYLEVEL.SelectedValue = Expedition.IDCriticite

        ' Numéros des documents liés (un appel serveur par lien).
        If Not Expedition.m_idRep_CmdClient = 0 Then tbx_RepairReq.Text = rs_RepairReq.getNumdocFromId(Expedition.m_idRep_CmdClient)
        If Not Expedition.m_idRep_CmdFour = 0 Then TBX_RONumber.Text = rs_RepairCmdFour.getNumdocFromId(Expedition.m_idRep_CmdFour)
        If Not Expedition.m_idExc_CmdClient = 0 Then tbx_Exc_Flat.Text = rs_ExchangeClient.getNumdocFromId(Expedition.m_idExc_CmdClient)
        If Not Expedition.m_idExc_CmdFour = 0 Then tbx_EONumber.Text = rs_ExchangeFour.getNumdocFromId(Expedition.m_idExc_CmdFour)
        If Not Expedition.m_idKit_WorkOrder = 0 Then tbx_WorkOrder.Text = rs_WorkOrder.getNumdocFromId(Expedition.m_idKit_WorkOrder)

        ' Les lignes en dernier, après l'en-tête et les combos.
        AfficheLignes(ModeAjout, 0, -1, Nothing)
    End Sub

    Private Sub AfficheInfosColis()
        ' DebutAttente here is paired with FinAttente at the end of the method, which runs whether
        ' or not the server call failed.
        DebutAttente()
        Try
            ' If the call throws, the error dialog is shown and Expedition.Colis keeps whatever it
            ' held before. The grid below is then rebuilt from that earlier array, or emptied if
            ' it was Nothing.
            Expedition.Colis = webDelivery.getInfosColis(Expedition.IDExpedition, "DELIVERY_PACKAGE", User.IDUser)
        Catch myErr As Exception
            Dim MyErreur As New FRM_Erreur(ressource.GetString("Error_GettingPackagesList"), myErr.Message & vbCr & myErr.StackTrace, ressource.GetString("Title_Delivery"), FRM_Erreur.MessageErreurIcone.Error)
            MyErreur.ShowDialog()
            MyErreur.Dispose()
        End Try

        If Expedition.Colis IsNot Nothing Then
            ' Ligne i de la grille = Expedition.Colis(i) = EtatsColis(i).
            FPS_PACKAGES_Sheet1.RowCount = Expedition.Colis.GetUpperBound(0) + 1
            ' EtatsColis is resized without Preserve, so states from an earlier load are discarded
            ' and every package starts as Etat.Inchange.
            ReDim EtatsColis(0 To Expedition.Colis.GetUpperBound(0))
            For i As Integer = 0 To Expedition.Colis.GetUpperBound(0)
                EtatsColis(i) = Etat.Inchange
                ' The INDEX column stores the array position. SupprimerColis reads it back to
                ' reach Expedition.Colis and EtatsColis instead of relying on the grid row number.
                FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_DELIVERY_PACKAGE_INDEX).Value = i
                FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_DELIVERY_PACKAGE_NUMBER).Value = Expedition.Colis(i).Numero
                FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_DELIVERY_PACKAGE_LENGTH).Value = Expedition.Colis(i).Longueur
                FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_DELIVERY_PACKAGE_WIDTH).Value = Expedition.Colis(i).Largeur
                FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_DELIVERY_PACKAGE_HEIGHT).Value = Expedition.Colis(i).Hauteur
                FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_DELIVERY_PACKAGE_DIM_UNIT).Value = Expedition.Colis(i).IDUniteDimension
                FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_DELIVERY_PACKAGE_WEIGHT).Value = Expedition.Colis(i).Poids
                FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_DELIVERY_PACKAGE_WEIGHT_UNIT).Value = Expedition.Colis(i).IDUnitePoids
                FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_DELIVERY_PACKAGE_PRICE).Value = Expedition.Colis(i).PrixTransporteur
                ' A currency ID of 0 leaves the currency cell empty rather than holding an ID that
                ' has no entry.
                If Expedition.Colis(i).IDDevise <> 0 Then FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_DELIVERY_PACKAGE_CURRENCY).Value = Expedition.Colis(i).IDDevise
                FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_DELIVERY_PACKAGE_NOTE).Value = Expedition.Colis(i).Commentaire
                ' The volume unit is the dimension unit's label with "3" appended, so a package
                ' measured in "cm" shows "cm3". The volume-weight unit is simply the weight unit's
                ' label.
                FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_DELIVERY_PACKAGE_VOLUME_UNIT).Value = ComboUniteDimension.SearchValue(CType(FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_DELIVERY_PACKAGE_DIM_UNIT).Value, Integer)) + "3"
                FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_DELIVERY_PACKAGE_VOLUMEWEIGHT_UNIT).Value = ComboUnitePoids.SearchValue(CType(FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_DELIVERY_PACKAGE_WEIGHT_UNIT).Value, Integer))
                ' Volume and volume weight are computed last because both read the dimension,
                ' weight and unit cells filled just above.
                CalculVolume(i)
                CalculMasseVolumique(i)
            Next
        Else
            FPS_PACKAGES_Sheet1.RowCount = 0
        End If
        FinAttente(False)
    End Sub

#End Region

#Region "Lignes"

    ''' <summary>
    ''' Affiche les lignes d'Expedition de indexDepart à indexFin (-1 : jusqu'à la dernière).
    ''' </summary>
    Private Sub AfficheLignes(Optional ByVal ModeAjout As Boolean = False, Optional ByVal indexDepart As Integer = 0, Optional ByVal indexFin As Integer = -1, Optional ByRef SheetView As SheetView = Nothing)
        ' With no lines loaded, nothing is drawn and EtatsLignes is left as it is.
        If Expedition.Lignes Is Nothing Then Exit Sub
        ' ReDim Preserve keeps the states already recorded for earlier lines, so a call that shows
        ' only a range of new lines does not reset the others.
        ReDim Preserve EtatsLignes(Expedition.Lignes.GetUpperBound(0))
        If SheetView Is Nothing Then SheetView = FPS_DELIVERY_Sheet1
        ' A negative or too-large end index is clamped to the last line. For 5 lines, an indexFin
        ' of -1 or 9 both become 4.
        If indexFin < 0 OrElse indexFin > Expedition.Lignes.GetUpperBound(0) Then indexFin = Expedition.Lignes.GetUpperBound(0)
        ' Outside add mode, RangNouvelleLigne restarts at 1 and grows by one per displayed line,
        ' so after showing three live lines it is 4.
        If Not ModeAjout Then RangNouvelleLigne = 1
        For i As Integer = indexDepart To indexFin
            ' Lines whose IDPN is 0 are skipped. SupprimerLigneExpedition sets IDPN to 0 on saved
            ' lines it deletes, so those lines stay hidden until the save removes them.
            If Expedition.Lignes(i).IDPN <> 0 Then
                AjouteColonnesCaracteristiques(i)
                ' Lines shown in add mode are marked Change so that they are written on save.
                ' Lines loaded from the server start as Inchange.
                If ModeAjout Then
                    EtatsLignes(i) = Etat.Change
                Else
                    RangNouvelleLigne += 1
                    EtatsLignes(i) = Etat.Inchange
                End If
                If LignePrincipale(i) Then
                    AfficheLignePrincipale(ModeAjout, i, SheetView)
                Else
                    AfficheLigneInterchange(ModeAjout, i, SheetView)
                End If
            End If
        Next
        ' AfficheNumeroItem runs after every row is in place because item numbers depend on the
        ' final row order.
        If ModeAjout Then SetFlagChangement(True)
        AfficheNumeroItem()
    End Sub

    ''' <summary>
    ''' Inserts one main line into the sheet at its Rang position. In add mode it shifts the Rang
    ''' and RangParent of existing lines, then sets the PN border. It also opens or extends a split
    ''' block under a group row when the line belongs to one.
    ''' </summary>
    Private Sub AfficheLignePrincipale(ByVal ModeAjout As Boolean, ByVal indexLigne As Integer, ByRef SheetView As SheetView)
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        'Recherche de l'emplacement ou placer la nouvelle ligne : avant la première ligne de Rang supérieur ou égal
        If SheetView.RowCount > 0 Then
            i = 0
            ' The scan skips group rows, which carry no line of their own, and stops at the first
            ' row whose line has a Rang equal to or above the new line's. For rows with Rang 1, 2,
            ' 4 and a new Rang 3, it stops at row 2.
            While (i <> SheetView.RowCount) AndAlso (LigneGroupe(i, SheetView) OrElse Expedition.Lignes(CInt(SheetView.Cells(i, SAVE_FPS_COL_DELIVERY_INDEX).Value)).Rang < Expedition.Lignes(indexLigne).Rang)
                i += 1
            End While
            ' When the stop row is a split row directly under its group row, the new line would
            ' land between the two. Stepping back one row keeps the group row and its splits
            ' together.
            If i <> SheetView.RowCount AndAlso LigneSplit(i, SheetView) AndAlso i > 0 AndAlso LigneGroupe(i - 1, SheetView) Then
                i -= 1  'On s'insère avant la ligne groupe
            End If
        End If

        'Modif des index et RangParent
        If ModeAjout Then
            For j = 0 To FPS_DELIVERY_Sheet1.RowCount - 1
                ' Rows whose index cell is -1 are skipped, as they hold no line of
                ' Expedition.Lignes.
                If FPS_DELIVERY_Sheet1.Cells(j, SAVE_FPS_COL_DELIVERY_INDEX).Value <> -1 Then
                    Dim idx As Integer = CInt(FPS_DELIVERY_Sheet1.Cells(j, SAVE_FPS_COL_DELIVERY_INDEX).Value)
                    If Expedition.Lignes(idx).RangParent >= Expedition.Lignes(indexLigne).Rang Then
                        Expedition.Lignes(idx).RangParent += 1
                        ' The RANGPARENT cell is updated along with the array because
                        ' AfficheNumeroItem reads the parent rank from the cell.
                        FPS_DELIVERY_Sheet1.Cells(j, SAVE_FPS_COL_DELIVERY_RANGPARENT).Value += 1
                        EtatsLignes(idx) = Etat.Change
                    End If
                    If Expedition.Lignes(idx).Rang >= Expedition.Lignes(indexLigne).Rang Then
                        Expedition.Lignes(idx).Rang += 1
                        EtatsLignes(idx) = Etat.Change
                    End If
                End If
            Next
        End If

        'Ajout de la ligne
        SheetView.Rows.Add(i, 1)
        SheetView.Rows(i).BackColor = K_COLOR_SPREAD_MAINPNROWBACKCOLOR
        SheetView.Cells(i, SAVE_FPS_COL_DELIVERY_SELECTION).HorizontalAlignment = CellHorizontalAlignment.Left
        SheetView.Cells(i, SAVE_FPS_COL_DELIVERY_PN).Value = Expedition.Lignes(indexLigne).PN

        'regroupement par PN : bordure fine sous le même PN, moyenne pour un nouveau PN
        If i <> 0 Then
            ' The walk climbs over interchangeable and split rows to the nearest main, non-split
            ' row above, stopping at row 0. It then compares that row's IDPN with the new line's
            ' to choose the border.
            j = i - 1
            While Not LignePrincipale(j, SheetView) Or LigneSplit(j, SheetView)
                If j <> 0 Then
                    j -= 1
                Else
                    Exit While
                End If
            End While
            If SheetView.Cells(j, SAVE_FPS_COL_DELIVERY_IDPN).Value = Expedition.Lignes(indexLigne).IDPN Then
                SheetView.Rows(i).Border = BordureFineTop
            Else
                SheetView.Rows(i).Border = BordureMoyenneTop
            End If
        End If

        AfficheInfosCommunesLigne(indexLigne, i, SheetView)
        ' La ligne précédente est la même ligne de commande client et le même PN : la ligne continue ce split.
        If i > 0 AndAlso SheetView.Cells(i - 1, SAVE_FPS_COL_DELIVERY_INDEX).Value <> -1 AndAlso LignePrincipale(CInt(SheetView.Cells(i - 1, SAVE_FPS_COL_DELIVERY_INDEX).Value)) AndAlso Expedition.Lignes(CInt(SheetView.Cells(i - 1, SAVE_FPS_COL_DELIVERY_INDEX).Value)).IDLigneCmdClient = Expedition.Lignes(indexLigne).IDLigneCmdClient AndAlso Expedition.Lignes(CInt(SheetView.Cells(i - 1, SAVE_FPS_COL_DELIVERY_INDEX).Value)).IDPN = Expedition.Lignes(indexLigne).IDPN Then
            ' When the previous row is already a split row, the new row joins that block. The
            ' spans are widened only when the new row ends the block, that is, when it is the last
            ' row or the next row is not a split.
            If LigneSplit(i - 1, SheetView) Then
                If i = SheetView.RowCount - 1 OrElse Not LigneSplit(i + 1, SheetView) Then
                    ' k climbs to the group row heading the block. The selection cell spanning its
                    ' splits starts at k+1, and both that cell and the group row's header grow by
                    ' one row to cover the new row.
                    k = i - 1
                    While LigneSplit(k, SheetView)
                        k -= 1
                    End While
                    SheetView.Cells(k + 1, SAVE_FPS_COL_DELIVERY_SELECTION).RowSpan += 1
                    SheetView.RowHeader.Cells(k, 0).RowSpan += 1
                End If
                ' The new split row takes the visibility of the row above, so a collapsed block
                ' stays collapsed.
                SheetView.Rows(i).Visible = SheetView.Rows(i - 1).Visible
                AfficheLigneSplit(i, SheetView)
            End If
        ElseIf Expedition.Lignes(indexLigne).QteExpediee > 0 Then
            ' A main line with a delivered quantity that does not continue a block gets a new
            ' group row inserted at its position, and the line itself moves down one row. Its
            ' selection cell is spanned over one row and seven columns with AddSpanCell, and the
            ' row is then formatted as a split.
            AfficheLigneGroupe(i, SheetView, 2)
            i += 1
            ' The group row, now at i - 1, is filled from the same line.
            AfficheInfosLigneGroupe(indexLigne, i - 1, SheetView)
            SheetView.AddSpanCell(i, SAVE_FPS_COL_DELIVERY_SELECTION, 1, 7)
            AfficheLigneSplit(i, SheetView)
        End If
    End Sub

    ''' <summary>
    ''' Retour de FRM_DeliveryInfos : la ligne de stock choisie (GetInfosPN(0) = IDLGNE) sert la
    ''' ligne de la grille gardée dans GetSetIndexLigneSpread.
    ''' </summary>
    Public Sub AjouteInfosPN(ByVal sender As Object)
        Dim fenetre As FRM_DeliveryInfos = CType(sender, FRM_DeliveryInfos)
        Dim indexSpread As Integer = fenetre.GetSetIndexLigneSpread
        ' An index outside the current grid is ignored, as is a row whose index cell is negative,
        ' since such a row holds no line.
        If indexSpread < 0 OrElse indexSpread >= FPS_DELIVERY_Sheet1.RowCount Then Exit Sub
        Dim indexLigne As Integer = CInt(FPS_DELIVERY_Sheet1.Cells(indexSpread, SAVE_FPS_COL_DELIVERY_INDEX).Value)
        If indexLigne < 0 Then Exit Sub
        ' The fetched stock entry replaces the line's serial, batch and internal numbers, its
        ' dates, storage place, condition, serialised flag and maximum quantity.
        Dim stock As CLigneDelivery = webDelivery.getInfosPNStock(CInt(fenetre.GetInfosPN(0)))
        With Expedition.Lignes(indexLigne)
            .IDLigneEntree = stock.IDLigneEntree
            .SN = stock.SN
            .BN = stock.BN
            .INTERNALNUMBER = stock.INTERNALNUMBER
            .DateFab = stock.DateFab
            .DateSortie = stock.DateSortie
            .DatePeremption = stock.DatePeremption
            .Depot = stock.Depot
            .Localisation = stock.Localisation
            .ConditionExpediee = stock.ConditionExpediee
            .Serialise = stock.Serialise
            .QteMax = stock.QteMax
            ' UOM is overwritten only when the stock entry carries one; otherwise the line keeps
            ' its own unit.
            If stock.UOM IsNot Nothing Then .UOM = stock.UOM
        End With
        EtatsLignes(indexLigne) = Etat.Change
        ' Une ligne de split (sous sa ligne de groupe) reprend ensuite sa mise en forme, comme à l'affichage.
        Dim EstSplit As Boolean = LigneSplit(indexSpread, FPS_DELIVERY_Sheet1)
        AfficheInfosCommunesLigne(indexLigne, indexSpread, FPS_DELIVERY_Sheet1)
        If EstSplit Then AfficheLigneSplit(indexSpread, FPS_DELIVERY_Sheet1)
        SetFlagChangement(True)
    End Sub

    ''' <summary>
    ''' Writes the row-header item numbers. Main lines get 1, 2, 3 in bold on the left, and
    ''' interchangeable lines get "ALT n" in italics on the right, where n is normally their
    ''' parent's item number. Group rows and split rows are left untouched.
    ''' </summary>
    Private Sub AfficheNumeroItem()
        Dim NumeroP As Integer = 0
        Dim NumeroS As Integer = 0
        Dim EnregParent As Integer = -1
        Dim EnregExParent As Integer = -1
        ' For main rows with IDPN A, A, B, C the headers read 1, 1, 2, 3. An alternate whose
        ' RANGPARENT equals the Rang of the B row reads ALT 2.
        For i As Integer = 0 To FPS_DELIVERY_Sheet1.RowCount - 1
            If LignePrincipale(i, FPS_DELIVERY_Sheet1) = True And LigneSplit(i, FPS_DELIVERY_Sheet1) = False Then
                NumeroS = 0
                ' Des lignes principales consécutives du même IDPN partagent un numéro.
                If EnregExParent = -1 OrElse FPS_DELIVERY_Sheet1.Cells(EnregExParent, SAVE_FPS_COL_DELIVERY_IDPN).Value <> FPS_DELIVERY_Sheet1.Cells(i, SAVE_FPS_COL_DELIVERY_IDPN).Value Then
                    NumeroP = NumeroP + 1
                End If
                ' An existing button header is relabelled in place. Any other cell type is
                ' replaced by a new header from getRowHeader.
                If TypeOf FPS_DELIVERY_Sheet1.RowHeader.Cells(i, 0).CellType Is ButtonCellType Then
                    CType(FPS_DELIVERY_Sheet1.RowHeader.Cells(i, 0).CellType, ButtonCellType).Text = NumeroP
                Else
                    FPS_DELIVERY_Sheet1.RowHeader.Cells(i, 0).CellType = getRowHeader(NumeroP, Nothing)
                End If
                FPS_DELIVERY_Sheet1.RowHeader.Cells(i, 0).HorizontalAlignment = CellHorizontalAlignment.Left
                FPS_DELIVERY_Sheet1.RowHeader.Cells(i, 0).Font = New Font(FPS_DELIVERY_Sheet1.RowHeader.DefaultStyle.Font, System.Drawing.FontStyle.Bold)
                EnregExParent = i
                ' EnregParent is cleared so the first interchangeable line after a new main line
                ' always counts as a new alternate.
                EnregParent = -1
            ElseIf LigneInterchange(i, FPS_DELIVERY_Sheet1) = True And LigneSplit(i, FPS_DELIVERY_Sheet1) = False Then
                If EnregParent = -1 OrElse FPS_DELIVERY_Sheet1.Cells(EnregParent, SAVE_FPS_COL_DELIVERY_IDPN).Value <> FPS_DELIVERY_Sheet1.Cells(i, SAVE_FPS_COL_DELIVERY_IDPN).Value Then
                    ' This counter is only a fallback. When a main row with the matching Rang is
                    ' found above and has a button header, its number replaces the counter.
                    NumeroS = NumeroS + 1
                End If
                ' L'interchangeable prend le numéro de la ligne principale dont le Rang vaut son RANGPARENT.
                Dim ReferenceParent As Integer = CInt(FPS_DELIVERY_Sheet1.Cells(i, SAVE_FPS_COL_DELIVERY_RANGPARENT).Value)
                For j As Integer = 0 To i - 1
                    Dim ligne As Integer = CInt(FPS_DELIVERY_Sheet1.Cells(j, SAVE_FPS_COL_DELIVERY_INDEX).Value)
                    ' Only rows above i are searched, so a parent that sits lower in the grid is
                    ' not used and the fallback counter stays.
                    If ligne >= 0 AndAlso LignePrincipale(j, FPS_DELIVERY_Sheet1) AndAlso Expedition.Lignes(ligne).Rang = ReferenceParent Then
                        If TypeOf FPS_DELIVERY_Sheet1.RowHeader.Cells(j, 0).CellType Is ButtonCellType Then
                            NumeroS = CInt(CType(FPS_DELIVERY_Sheet1.RowHeader.Cells(j, 0).CellType, ButtonCellType).Text)
                        End If
                        Exit For
                    End If
                Next
                If TypeOf FPS_DELIVERY_Sheet1.RowHeader.Cells(i, 0).CellType Is ButtonCellType Then
                    CType(FPS_DELIVERY_Sheet1.RowHeader.Cells(i, 0).CellType, ButtonCellType).Text = "ALT " & NumeroS
                Else
                    FPS_DELIVERY_Sheet1.RowHeader.Cells(i, 0).CellType = getRowHeader("ALT " & NumeroS, Nothing)
                End If
                FPS_DELIVERY_Sheet1.RowHeader.Cells(i, 0).HorizontalAlignment = CellHorizontalAlignment.Right
                FPS_DELIVERY_Sheet1.RowHeader.Cells(i, 0).Font = New Font(FPS_DELIVERY_Sheet1.RowHeader.DefaultStyle.Font, System.Drawing.FontStyle.Italic)
                EnregParent = i
            End If
        Next
    End Sub

    Private Sub SupprimerLigneExpedition(ByVal SheetView As SheetView, ByVal Ligne As Integer)
        ' The line index is read from the SheetView passed in, while the rank shift below walks
        ' FPS_DELIVERY_Sheet1.
        Dim ligneExpedition As Integer = CInt(SheetView.Cells(Ligne, SAVE_FPS_COL_DELIVERY_INDEX).Value)
        'Reinitialisation des rangs des lignes suivantes (avant le retrait : on lit le Rang de la ligne retirée)
        For i As Integer = 0 To FPS_DELIVERY_Sheet1.RowCount - 1
            ' Group rows, and rows whose index cell is above the last line's index, are skipped.
            If LigneGroupe(i, FPS_DELIVERY_Sheet1) OrElse Not (FPS_DELIVERY_Sheet1.Cells(i, SAVE_FPS_COL_DELIVERY_INDEX).Value <= Expedition.Lignes.GetUpperBound(0)) Then Continue For
            Dim idx As Integer = CInt(FPS_DELIVERY_Sheet1.Cells(i, SAVE_FPS_COL_DELIVERY_INDEX).Value)
            If Expedition.Lignes(idx).RangParent > Expedition.Lignes(ligneExpedition).Rang Then
                Expedition.Lignes(idx).RangParent -= 1
                FPS_DELIVERY_Sheet1.Cells(i, SAVE_FPS_COL_DELIVERY_RANGPARENT).Value -= 1
                EtatsLignes(idx) = Etat.Change
            End If
            If Expedition.Lignes(idx).Rang > Expedition.Lignes(ligneExpedition).Rang Then
                Expedition.Lignes(idx).Rang -= 1
                EtatsLignes(idx) = Etat.Change
            End If
        Next
        ' RangNouvelleLigne drops by one to match the one fewer live line.
        RangNouvelleLigne = RangNouvelleLigne - 1
        ' Une ligne jamais enregistrée (IDLigne 0) est retirée ; une autre reste avec IDPN 0 pour être supprimée à l'enregistrement.
        If Expedition.Lignes(ligneExpedition).IDLigne = 0 Then
            RetireLignesTableau(SheetView, ligneExpedition)
        Else
            Expedition.Lignes(ligneExpedition).IDPN = 0
            EtatsLignes(ligneExpedition) = Etat.Change
        End If
        SetFlagChangement(True)
    End Sub

    ''' <summary>
    ''' La ligne groupe (indexLigneGroupe) affiche la somme des quantités expédiées des lignes split qui la suivent.
    ''' </summary>
    Private Sub RecalculSommeDesQteLgnGroupe(ByVal indexLigneGroupe As Integer)
        ' Does nothing for a negative index or for a row that is not a group row.
        If indexLigneGroupe < 0 OrElse Not LigneGroupe(indexLigneGroupe, FPS_DELIVERY_Sheet1) Then Exit Sub
        Dim somme As Decimal = 0
        Dim i As Integer = indexLigneGroupe + 1
        ' Split rows directly under the group row are summed until the first non-split row or the
        ' end of the sheet. Val reads each cell's leading number, so text without one counts as 0.
        ' With splits of 2 and 3.5, the group row shows 5.5.
        While i < FPS_DELIVERY_Sheet1.RowCount AndAlso LigneSplit(i, FPS_DELIVERY_Sheet1)
            somme += CDec(Val(FPS_DELIVERY_Sheet1.Cells(i, SAVE_FPS_COL_DELIVERY_DELIVEREDQTY).Value))
            i += 1
        End While
        FPS_DELIVERY_Sheet1.Cells(indexLigneGroupe, SAVE_FPS_COL_DELIVERY_DELIVEREDQTY).Value = somme
    End Sub

    ''' <summary>
    ''' Plafond d'une cellule numérique : la valeur, bornée au maximum que la cellule accepte.
    ''' </summary>
    Private Function computeMaximumValueForCellule(ByVal valeur As Decimal) As Decimal
        ' Values above fourteen nines are capped. Anything at or below that, negatives included,
        ' passes unchanged, so 1E15 becomes 99999999999999 and -5 stays -5.
        Const K_MAX_CELLULE As Decimal = 99999999999999D
        If valeur > K_MAX_CELLULE Then Return K_MAX_CELLULE
        Return valeur
    End Function

    ''' <summary>
    ''' Une ligne sélectionnée ne se modifie plus : sélection, unité et quantité expédiées.
    ''' </summary>
    Private Sub LockLigne(ByVal SheetView As SheetView, ByVal Index As Integer)
        ' Only these three cells are locked; every other column of the row stays as it was.
        SheetView.Cells(Index, SAVE_FPS_COL_DELIVERY_SELECTION).Locked = True
        SheetView.Cells(Index, SAVE_FPS_COL_DELIVERY_DELIVEREDUOM).Locked = True
        SheetView.Cells(Index, SAVE_FPS_COL_DELIVERY_DELIVEREDQTY).Locked = True
    End Sub

    Private Sub AfficheCertifications(ByVal IndexSheetView As Integer, ByVal IndexLigneSpread As Integer)
        ' The sheet is chosen by IndexSheetView on FPS_DELIVERY, and the row's index cell leads to
        ' the line whose Certif is shown.
        Dim objCert As CCert = Expedition.Lignes(CInt(FPS_DELIVERY.Sheets(IndexSheetView).Cells(IndexLigneSpread, SAVE_FPS_COL_DELIVERY_INDEX).Value)).Certif
        Dim monDataSet As dts_certif = Nothing
        Dim notecert As String = ""
        If objCert IsNot Nothing AndAlso objCert.DTS IsNot Nothing Then
            ' Copie : le dataset de la ligne garde ses changements en attente.
            monDataSet = objCert.DTS.Copy
            ' AcceptChanges on the copy removes rows marked as deleted. The count below therefore
            ' covers only certificates still attached, and reading IDCERTIF does not touch a
            ' deleted row.
            monDataSet.AcceptChanges()
        End If

        ' With at least one certificate, the cell shows the certificate image centred and a note
        ' listing each certificate's label on its own line. Otherwise a plain cell type with no
        ' note replaces any earlier icon.
        If monDataSet IsNot Nothing AndAlso monDataSet.TBL_CERTIF_LGNE.Rows.Count > 0 Then
            Dim monModele As New GeneralCellType
            monModele.BackgroundImage = New Global.FarPoint.Win.Picture(CType(images.GetObject("Certif"), System.Drawing.Image))
            monModele.BackgroundImage.AlignHorz = Global.FarPoint.Win.HorizontalAlignment.Center
            FPS_DELIVERY.Sheets(IndexSheetView).Cells(IndexLigneSpread, SAVE_FPS_COL_DELIVERY_CERTIFICATION).CellType = monModele
            For Each ligne As dts_certif.TBL_CERTIF_LGNERow In monDataSet.TBL_CERTIF_LGNE.Rows
                notecert &= DonneesStandard.getLibelleFromId(CDonneeStandard.eTypeDonneeStandard.CERTIFICATION, ligne.IDCERTIF) & ControlChars.CrLf
            Next
            FPS_DELIVERY.Sheets(IndexSheetView).Cells(IndexLigneSpread, SAVE_FPS_COL_DELIVERY_CERTIFICATION).Note = notecert
        Else
            FPS_DELIVERY.Sheets(IndexSheetView).Cells(IndexLigneSpread, SAVE_FPS_COL_DELIVERY_CERTIFICATION).CellType = New GeneralCellType
            FPS_DELIVERY.Sheets(IndexSheetView).Cells(IndexLigneSpread, SAVE_FPS_COL_DELIVERY_CERTIFICATION).Note = Nothing
        End If
    End Sub

#End Region

#Region "Colis"

    Private Sub SupprimerColis(ByVal ligne As Integer)
        ' The INDEX cell gives the package's position in Expedition.Colis and EtatsColis,
        ' independent of its grid row.
        Dim index As Integer = CInt(FPS_PACKAGES_Sheet1.Cells(ligne, FPS_COL_DELIVERY_PACKAGE_INDEX).Value)
        ' Les colis numérotés après le colis supprimé descendent d'un numéro.
        For i As Integer = 0 To FPS_PACKAGES_Sheet1.RowCount - 1
            Dim idx As Integer = CInt(FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_DELIVERY_PACKAGE_INDEX).Value)
            ' Deleting number 2 of 4 turns packages 3 and 4 into 2 and 3. The deleted package is
            ' not above itself, so it keeps its number until the branch below.
            If Expedition.Colis(idx).Numero > Expedition.Colis(index).Numero Then
                Expedition.Colis(idx).Numero -= 1
                FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_DELIVERY_PACKAGE_NUMBER).Value -= 1
                EtatsColis(idx) = Etat.Change
            End If
        Next
        ' A package never saved (IDColis 0) is removed from the arrays at once. A saved one gets
        ' Numero 0 and is marked Change, leaving its removal to the save.
        If Expedition.Colis(index).IDColis = 0 Then
            RetireColisTableau(index)
        Else
            Expedition.Colis(index).Numero = 0
            EtatsColis(index) = Etat.Change
        End If
        SetFlagChangement(True)
    End Sub

    Private Sub CalculVolume(ByVal indexLigne As Integer)
        ' The volume is the plain product of the three dimension cells in the row's own unit; for
        ' example, 60 × 40 × 50 cm gives 120000. The unit shown beside it is set by
        ' AfficheInfosColis.
        FPS_PACKAGES_Sheet1.Cells(indexLigne, FPS_COL_DELIVERY_PACKAGE_VOLUME).Value = _
                FPS_PACKAGES_Sheet1.Cells(indexLigne, FPS_COL_DELIVERY_PACKAGE_LENGTH).Value _
                * FPS_PACKAGES_Sheet1.Cells(indexLigne, FPS_COL_DELIVERY_PACKAGE_WIDTH).Value _
                * FPS_PACKAGES_Sheet1.Cells(indexLigne, FPS_COL_DELIVERY_PACKAGE_HEIGHT).Value
    End Sub

    ''' <summary>
    ''' Poids volumétrique : volume ramené en cm3, divisé par 6000, dans l'unité de poids de la ligne.
    ''' </summary>
    Private Sub CalculMasseVolumique(ByVal indexLigne As Integer)
        Dim volumeWeigthDivider As Decimal = 6000
        Dim divdim As Decimal
        ' divdim converts one unit of the row's dimension into centimetres by division, so 1 in /
        ' (1 / 2.54) gives 2.54 cm. An unlisted unit leaves divdim at 0, and the volume weight
        ' ends at 0.
        Select Case ComboUniteDimension.SearchValue(CInt(FPS_PACKAGES_Sheet1.Cells(indexLigne, FPS_COL_DELIVERY_PACKAGE_DIM_UNIT).Value))
            Case "mm" : divdim = 10
            Case "cm" : divdim = 1
            Case "dm" : divdim = 0.1D
            Case "m" : divdim = 0.01D
            Case "km" : divdim = 0.00001D
            Case "in" : divdim = 1 / 2.54D
            Case "ft" : divdim = 1 / 30.48D
            Case "yd" : divdim = 1 / 91.44D
            Case "mi" : divdim = 1D / 160900D
        End Select

        Dim divpoids As Decimal
        ' divpoids is the size of the row's weight unit in kilograms, so dividing a kilogram
        ' figure by it expresses the result in that unit. An unlisted unit leaves it at 0, and the
        ' result ends at 0.
        Select Case ComboUnitePoids.SearchValue(CInt(FPS_PACKAGES_Sheet1.Cells(indexLigne, FPS_COL_DELIVERY_PACKAGE_WEIGHT_UNIT).Value))
            Case "mg" : divpoids = 0.000001D
            Case "g" : divpoids = 0.001D
            Case "kg" : divpoids = 1
            Case "oz" : divpoids = 0.02834953D
            Case "lb" : divpoids = 0.4535924D
        End Select

        Dim massevolumique As Decimal
        ' All three dimension cells must hold text; if any is empty, the cm3 volume stays 0.
        If divdim <> 0 AndAlso FPS_PACKAGES_Sheet1.Cells(indexLigne, FPS_COL_DELIVERY_PACKAGE_LENGTH).Text <> "" AndAlso FPS_PACKAGES_Sheet1.Cells(indexLigne, FPS_COL_DELIVERY_PACKAGE_WIDTH).Text <> "" AndAlso FPS_PACKAGES_Sheet1.Cells(indexLigne, FPS_COL_DELIVERY_PACKAGE_HEIGHT).Text <> "" Then
            massevolumique = (((FPS_PACKAGES_Sheet1.Cells(indexLigne, FPS_COL_DELIVERY_PACKAGE_LENGTH).Value / divdim) * FPS_PACKAGES_Sheet1.Cells(indexLigne, FPS_COL_DELIVERY_PACKAGE_WIDTH).Value / divdim) * FPS_PACKAGES_Sheet1.Cells(indexLigne, FPS_COL_DELIVERY_PACKAGE_HEIGHT).Value / divdim)
        End If

        Dim poidsreel As Decimal
        If divpoids <> 0 AndAlso FPS_PACKAGES_Sheet1.Cells(indexLigne, FPS_COL_DELIVERY_PACKAGE_WEIGHT_UNIT).Value <> Nothing Then
            ' For a 60 × 40 × 50 cm box in kg: 120000 cm3 / 1 / 6000 gives 20 kg. The same box
            ' with weight in lb gives 120000 / 0.4535924 / 6000, about 44.09 lb.
            poidsreel = massevolumique / divpoids
        End If
        FPS_PACKAGES_Sheet1.Cells(indexLigne, FPS_COL_DELIVERY_PACKAGE_VOLUMEWEIGHT).Value = poidsreel / volumeWeigthDivider
    End Sub

#End Region

#Region "Impression"

    ''' <summary>
    ''' Imprime un rapport Crystal choisi parmi ceux de nomRapport, avec les données que rend
    ''' webDelivery.&lt;methodeDonnees&gt;(IDExpedition).
    ''' </summary>
    Private Sub Impression(ByVal nomRapport As String, ByVal cleTitre As String, ByVal methodeDonnees As String)
        Dim FEN_SelectOnlyReport As Frm_SelectOnlyReport
        ' Unsaved changes must be saved first. Answering No cancels printing, and a failed
        ' EnregistreDelivery also stops it, so the report is built from what the server holds
        ' after the save.
        If Changement Then
            If MessageBox.Show(ressource.GetString("Question_Save"), ressource.GetString("Title_Delivery"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                If EnregistreDelivery(True) = False Then Exit Sub
            Else
                Exit Sub
            End If
        End If
        Try
            ' Nothing prints if the report choice is cancelled or returns an empty file name.
            FEN_SelectOnlyReport = New Frm_SelectOnlyReport(nomRapport)
            If FEN_SelectOnlyReport.ShowDialog() = DialogResult.OK AndAlso FEN_SelectOnlyReport.FileName <> "" Then
                DebutAttente()
                Dim rptDoc As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                rptDoc.Load(FEN_SelectOnlyReport.FileName)
                ' CallByName invokes the webDelivery method named by methodeDonnees with the
                ' delivery ID at run time. A misspelt name, or a result that is not a DataSet,
                ' fails only here and lands in the Catch below.
                rptDoc.SetDataSource(CType(CallByName(webDelivery, methodeDonnees, CallType.Method, Expedition.IDExpedition), DataSet))
                AfficheOuImprime(rptDoc, FEN_SelectOnlyReport.GetPrinter, ressource.GetString(cleTitre))
            End If
            FEN_SelectOnlyReport.Dispose()
        Catch ex As Exception
            Dim FEN_Erreur As New FRM_Erreur(ressource.GetString("Error_GettingReport"), ex.Message & Chr(13) & ex.StackTrace, ressource.GetString(cleTitre), FRM_Erreur.MessageErreurIcone.Error)
            FEN_Erreur.ShowDialog()
            FEN_Erreur.Dispose()
        End Try
        ' FinAttente runs after success, after an error, and also when the report choice was
        ' cancelled.
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Imprime le bordereau d'expédition (webDelivery.getBordereau_Print).
    ''' </summary>
    Private Sub ImpressionBordereau()
        Dim FEN_SelectOnlyReport As Frm_SelectOnlyReport
        If Changement Then
            If MessageBox.Show(ressource.GetString("Question_Save"), ressource.GetString("Title_Delivery"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                If EnregistreDelivery(True) = False Then Exit Sub
            Else
                Exit Sub
            End If
        End If
        Try
            ' Uses the same save check and report choice as Impression, but fixed to the
            ' "Delivery" report list and the delivery-note title.
            FEN_SelectOnlyReport = New Frm_SelectOnlyReport("Delivery")
            If FEN_SelectOnlyReport.ShowDialog() = DialogResult.OK AndAlso FEN_SelectOnlyReport.FileName <> "" Then
                DebutAttente()
                Dim rptDoc As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                rptDoc.Load(FEN_SelectOnlyReport.FileName)
                ' The server result is read into a new typed DTS_Bordereau_print, which becomes
                ' the report source, instead of being cast from a late-bound call.
                Dim donnees As New DTS_Bordereau_print
                webDelivery.getBordereau_Print(Expedition.IDExpedition).ReadDataIntoDataSet(donnees)
                rptDoc.SetDataSource(donnees)
                AfficheOuImprime(rptDoc, FEN_SelectOnlyReport.GetPrinter, ressource.GetString("Title_DeliveryNote"))
            End If
            FEN_SelectOnlyReport.Dispose()
        Catch ex As Exception
            Dim FEN_Erreur As New FRM_Erreur(ressource.GetString("Error_GettingReport"), ex.Message & Chr(13) & ex.StackTrace, ressource.GetString("Title_DeliveryNote"), FRM_Erreur.MessageErreurIcone.Error)
            FEN_Erreur.ShowDialog()
            FEN_Erreur.Dispose()
        End Try
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Sans imprimante choisie : aperçu à l'écran dans une fenêtre fille ; sinon impression directe.
    ''' </summary>
    Private Sub AfficheOuImprime(ByVal rptDoc As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal selectedPrinter As String, ByVal titre As String)
        ' A Nothing printer means preview. The report opens in an FRM_Report child of the same MDI
        ' parent and is exported under the delivery note number, and the document stays open for
        ' the viewer.
        If selectedPrinter Is Nothing Then
            Dim FEN_RPT As New FRM_Report(titre)
            FEN_RPT.MdiParent = Me.MdiParent
            FEN_RPT.FenetreParent = Me
            FEN_RPT.CRV_Viewer.ReportSource = rptDoc
            FEN_RPT.ExportFileName = Expedition.NumeroBL
            FEN_RPT.Show()
        Else
            rptDoc.PrintOptions.PrinterName = selectedPrinter
            ' Prints one copy, without collation, with start and end pages 0, which Crystal treats
            ' as all pages. The document is then closed and disposed here, as the print path keeps
            ' no reference to it.
            rptDoc.PrintToPrinter(1, False, 0, 0)
            rptDoc.Close()
            rptDoc.Dispose()
        End If
    End Sub

#End Region

End Class
