Imports TalvoVia

Partial Public Class FRM_QUOTATION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, I_Document_InfosAble


#Region "Evènements"
    '************************************************************************************
    '*                          Quand une info est ajoutée au PN 
    '*                           renvoyées par FRM_PNInfos
    '*                           A peut être mofifié pour remplir les infos 
    '*                           supplémentaires nécéssaires à une quotation
    '************************************************************************************
    Public Sub AjouteInfosPN(ByVal sender As Object) Implements I_Document_InfosAble.AjouteInfosPN
        ' Stays True for the whole method. The main PN branch lowers it early, and the last line
        ' lowers it again.
        ChargementEnCours = True
        'on a appelé l'historique pour un PN, un interchange dans la liste déroulante
        'à partir de l'une de ces 2 sources on le rajoute dans la requisition
        'le choix de l'item à ajouter pouvant être multiple
        'on récupère toutes les infos principales dans une arraylist dont un élément contient un tableau d'objet lui même
        'on met donc séparément chaque info dans des variables
        Dim Description As String
        Dim IDPN As Integer
        Dim PreviousRow As Integer
        Dim IndexOrigine As Integer
        Dim IndexPere As Integer
        ' The sender must be a FRM_RequisitionInfos, otherwise the cast throws.
        Dim InfosPN As ArrayList = CType(sender, FRM_RequisitionInfos).GetInfosPN

        Dim PN As String
        Dim pnStock As Boolean = False
        Dim pnDuGrp As Boolean
        Dim cert As CCert
        Dim bHasrelation As Boolean
        Dim fpsQuoteDetail As FarPoint.Win.Spread.SheetView
        Dim typeInterchange As String
        ' Layout of each entry: 0 origin party id, 1 origin text, 2 condition id, 3 condition
        ' text, 4 unit id, 5 purchase unit price, 7 certificate (CCert or CCertGroupe), 8 entry
        ' line id, 9 purchase currency text, and 10 to 13 lead time, MOQ, MOV and MLV. An upper
        ' bound under 10 marks a stock PN, so 10 to 13 are read only when pnStock is False. Only
        ' entry 0 is used even if several items were picked.
        Dim listeElement() As Object = InfosPN(0)
        Dim certGroupe As CCertGroupe


        'si ya plus de 10 colonnes dans liste élément c'est que ce n'est pas un PN en stocksi c'est un pn provenant de la suite du tableau
        If listeElement.GetUpperBound(0) < 10 Then pnStock = True 'de spmstock, etc ...


        IndexOrigine = CType(sender, FRM_RequisitionInfos).IndexLigneSpread
        fpsQuoteDetail = FPS_PN.Sheets(CType(sender, FRM_RequisitionInfos).IndexSheetView)
        IDPN = CInt(fpsQuoteDetail.Cells(IndexOrigine, SAVE_FPS_COL_QUOTATION_PN_IDPN).Value)


        ' affecter son index si c'est un pn splité
        If IsLigneSplit(IndexOrigine, fpsQuoteDetail) Then
            ' Split rows take PN, description and type from the topmost split row of their block.
            ' For example, if rows 4 to 6 are split and 6 is clicked, index stops at 3 and row 4
            ' is read.
            Dim index As Integer = IndexOrigine
            While IsLigneSplit(index, fpsQuoteDetail)
                index -= 1
            End While

            PN = LTrim(CType(fpsQuoteDetail.Cells(index + 1, SAVE_FPS_COL_QUOTATION_PN_PN).Value, String))
            Description = CStr(fpsQuoteDetail.Cells(index + 1, SAVE_FPS_COL_QUOTATION_PN_DESCRIPTION).Value)
            typeInterchange = CStr(fpsQuoteDetail.Cells(index + 1, SAVE_FPS_COL_QUOTATION_PN_TYPEALTERNATE).Value)
        Else
            PN = LTrim(CType(fpsQuoteDetail.Cells(IndexOrigine, SAVE_FPS_COL_QUOTATION_PN_PN).Value, String))
            Description = CStr(fpsQuoteDetail.Cells(IndexOrigine, SAVE_FPS_COL_QUOTATION_PN_DESCRIPTION).Value)
            typeInterchange = CStr(fpsQuoteDetail.Cells(IndexOrigine, SAVE_FPS_COL_QUOTATION_PN_TYPEALTERNATE).Value)
        End If


        PreviousRow = -1
        ' INDEX -1 marks a row with no quotation line behind it, so the next row is used. IDPN was
        ' already read from the clicked row before this shift.
        If fpsQuoteDetail.Cells(IndexOrigine, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value = -1 Then
            IndexOrigine += 1
        End If
        pnDuGrp = IsLignePrincipale(CInt(fpsQuoteDetail.Cells(IndexOrigine, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value))
        'la valeur -1 indique que le père n'est pas référencé dans la quotation
        IndexPere = -1
        ' From a certificate group only the entry under key -1 is taken. Without that key, cert
        ' stays Nothing and no certificate is added.
        If TypeOf (InfosPN.Item(0)(7)) Is CCertGroupe Then
            certGroupe = CType(InfosPN.Item(0)(7), CCertGroupe)

            If certGroupe.Dic.ContainsKey(-1) Then cert = certGroupe.Dic(-1)
        Else
            cert = CType(InfosPN.Item(0)(7), CCert)
        End If
        If Not cert Is Nothing Then
            'il faut limiter l'affichage des certificats à un seul (le premier normalement)
            cert = cert.CopyType()
            cert.isFromOtherTable = True
        End If


        'traitement des non interchanges
        If pnDuGrp Then
            'le pn est sur la ligne exact (c'est un non interchange)
            'il faut se repositionner sur la ligne du groupe père
            If InfosPN.Item(0)(8) = Nothing Then
                ' Every row is scanned. IndexPere keeps the last matching row, and bHasrelation is
                ' never set back to False, so one identical line anywhere in the sheet stops the
                ' add.
                For iref As Integer = 0 To fpsQuoteDetail.RowCount - 1
                    If Not IsLigneGroupe(iref, fpsQuoteDetail) AndAlso IsLignePrincipale(iref, fpsQuoteDetail) Then
                        If IsLigneASplitter(fpsQuoteDetail, iref, IDPN, CInt(InfosPN.Item(0)(2))) Then
                            IndexPere = iref
                            ' With no entry line id (stock and similar sources), an identical line
                            ' is one with the same origin party, unit and certificate.
                            If IsLigneIdentique(fpsQuoteDetail, iref, CInt(InfosPN.Item(0)(0)), CInt(InfosPN.Item(0)(4)), cert) Then
                                bHasrelation = True
                            End If
                        End If
                    End If
                Next
            Else
                For iref As Integer = 0 To fpsQuoteDetail.RowCount - 1
                    If Not IsLigneGroupe(iref, fpsQuoteDetail) AndAlso IsLignePrincipale(iref, fpsQuoteDetail) Then
                        If IsLigneASplitter(fpsQuoteDetail, iref, IDPN, CInt(InfosPN.Item(0)(2))) Then
                            IndexPere = iref
                            ' With an entry line id, an identical line is found by comparing the
                            ' IDLGNE column, read from the current sheet, with that id.
                            If fpsQuoteDetail.Cells(iref, SAVE_FPS_COL_QUOTATION_PN_IDLGNE).Value = InfosPN.Item(0)(8) Then
                                bHasrelation = True
                            End If
                        End If
                    End If
                Next
            End If
        Else
            'le pn est sur la ligne exact (c'est un interchange)
            'il faut se repositionner sur la ligne du pn interchangé
            Dim rangInterchangeGroup As Integer
            Dim ligneDebutGroup As Integer

            ' Climbs to the row just above the interchange block, then steps back down, so
            ' rangInterchangeGroup is the first interchange row. For example, if interchanges sit
            ' on rows 5 to 8 and row 7 is clicked, the result is 5.
            rangInterchangeGroup = IndexOrigine
            While IsLigneInterchange(rangInterchangeGroup, fpsQuoteDetail) = True
                rangInterchangeGroup -= 1
            End While
            rangInterchangeGroup += 1
            ' PreviousRow is the row above the interchange block, skipping split rows. It moves
            ' down one when it lands on a group row. It stays -1 on the main PN path, so
            ' RangParent is only set for interchanges.
            PreviousRow = rangInterchangeGroup - 1
            While IsLigneSplit(PreviousRow, fpsQuoteDetail) = True
                PreviousRow -= 1
            End While
            If True = IsLigneGroupe(PreviousRow, fpsQuoteDetail) Then
                PreviousRow += 1
            End If
            'c la premiere ligne du groupe
            ligneDebutGroup = rangInterchangeGroup
            If InfosPN.Item(0)(8) = Nothing Then 'cas des pn venant de stock ou autres
                ' Walks down while rows are group or interchange rows. Exit While on the last row
                ' keeps the index inside RowCount.
                While IsLigneGroupe(ligneDebutGroup, fpsQuoteDetail) = True _
                OrElse IsLigneInterchange(fpsQuoteDetail.Cells(ligneDebutGroup, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value) = True

                    If IsLigneASplitter(fpsQuoteDetail, ligneDebutGroup, IDPN, CInt(InfosPN.Item(0)(2))) Then
                        IndexPere = ligneDebutGroup
                        If IsLigneIdentique(fpsQuoteDetail, ligneDebutGroup, CInt(InfosPN.Item(0)(0)), CInt(InfosPN.Item(0)(4)), cert) Then
                            bHasrelation = True
                        End If
                    End If
                    If ligneDebutGroup < fpsQuoteDetail.RowCount - 1 Then
                        ligneDebutGroup += 1
                    Else
                        Exit While
                    End If
                End While
            Else
                'on veut repérer si un groupe a la même origine que le pn de stock
                '(si ajout de plusieurs PN d'un même groupe)
                While IsLigneGroupe(ligneDebutGroup, fpsQuoteDetail) = True _
                OrElse IsLigneInterchange(fpsQuoteDetail.Cells(ligneDebutGroup, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value) = True

                    If IsLigneASplitter(fpsQuoteDetail, ligneDebutGroup, IDPN, CInt(InfosPN.Item(0)(2))) Then
                        IndexPere = ligneDebutGroup
                        If fpsQuoteDetail.Cells(ligneDebutGroup, SAVE_FPS_COL_QUOTATION_PN_IDLGNE).Value = InfosPN.Item(0)(8) Then
                            bHasrelation = True
                        End If
                    End If
                    If ligneDebutGroup < fpsQuoteDetail.RowCount - 1 Then
                        ligneDebutGroup += 1
                    Else
                        Exit While
                    End If
                End While
            End If
        End If

        'dans la quotation avant d'ajouter le pn modifié il faut vérifier s'il n'existe pas déjà
        If bHasrelation = False Then

            ' An empty origin party means the clicked line has not been filled yet. That line is
            ' completed in place instead of a new line being appended.
            If fpsQuoteDetail.Cells(IndexOrigine, SAVE_FPS_COL_QUOTATION_PN_IDTIERSORIGIN).Value = Nothing Then 'des PN proviennent du stock

                ' This is an index into Quotation.Lignes, not a sheet row.
                Dim index As Integer = CInt(fpsQuoteDetail.Cells(IndexOrigine, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)

                CType(Quotation.Lignes(index), CLigneDevisClient).Selection = True
                CType(Quotation.Lignes(index), CLigneDevisClient).IDPN = IDPN
                CType(Quotation.Lignes(index), CLigneDevisClient).PN = PN
                CType(Quotation.Lignes(index), CLigneDevisClient).Description = Description

                CType(Quotation.Lignes(index), CLigneDevisClient).IDTiersOrigine = CInt(InfosPN.Item(0)(0)) 'recoit l'id du tiers d'origine
                CType(Quotation.Lignes(index), CLigneDevisClient).Origine = CStr(InfosPN.Item(0)(1))

                CType(Quotation.Lignes(index), CLigneDevisClient).IDCond = CInt(InfosPN.Item(0)(2)) 'recoit l'id de la cond
                CType(Quotation.Lignes(index), CLigneDevisClient).Condition = CStr(InfosPN.Item(0)(3))
                CType(Quotation.Lignes(index), CLigneDevisClient).IDUOMAchat = CInt(InfosPN.Item(0)(4)) 'recoit l'unite de la cond
                ' The sale unit starts equal to the purchase unit.
                CType(Quotation.Lignes(index), CLigneDevisClient).IDUOMVente = CInt(InfosPN.Item(0)(4)) 'recoit l'unite de la cond
                CType(Quotation.Lignes(index), CLigneDevisClient).PrixUnitaireAchat = CDec(InfosPN.Item(0)(5)) 'recoit le prix unitaire d'achat

                'il changera lorsque l'on choisira une fournisseur
                CType(Quotation.Lignes(index), CLigneDevisClient).IDDeviseAchat = ComboSpreadQuotationSaleUnitCurr.SearchText(CStr(InfosPN.Item(0)(9)))

                'mettre par défault la devise du client type pour le moment
                CType(Quotation.Lignes(index), CLigneDevisClient).IDDeviseVente = CInt(CBX_CURRENCY.SelectedValue)


                'certificat
                If CType(Quotation.Lignes(index), CLigneDevisClient).Certif Is Nothing Then CType(Quotation.Lignes(index), CLigneDevisClient).Certif = New CCertGroupe()
                ' The certificate is stored under key -1, the same key it was read from.
                If Not cert Is Nothing Then CType(Quotation.Lignes(index), CLigneDevisClient).Certif.addCertif(-1, cert)

                CType(Quotation.Lignes(index), CLigneDevisClient).PNDuStock = pnStock
                CType(Quotation.Lignes(index), CLigneDevisClient).IDLigneEntree = CInt(InfosPN.Item(0)(8))
                CType(Quotation.Lignes(index), CLigneDevisClient).m_CasParticulier = CLigneDevisClient.TypeCasParticulier.Normal


                ' The exchange rate date is stamped with the current time, so later conversions
                ' use today's rate date.
                CType(Quotation.Lignes(index), CLigneDevisClient).m_ExchangeRateDate = Date.Now


                'Dans le cas d'un PN standard
                If Not pnStock Then
                    CType(Quotation.Lignes(index), CLigneDevisClient).DelaisAchat = CInt(InfosPN.Item(0)(10)) 'la quantité est à ajouter a posteriori
                    CType(Quotation.Lignes(index), CLigneDevisClient).MOQAchat = CDec(InfosPN.Item(0)(11))
                    CType(Quotation.Lignes(index), CLigneDevisClient).MOVAchat = CDec(InfosPN.Item(0)(12))
                    CType(Quotation.Lignes(index), CLigneDevisClient).MLVAchat = CDec(InfosPN.Item(0)(13))
                End If

                ' Runs after the line object is filled, so the grid shows the new values.
                AfficheInfosCommunesLigne(index, IndexOrigine, fpsQuoteDetail)

                ' EtatsLignes is indexed like Quotation.Lignes.
                EtatsLignes(index) = Etat.Change

                ' The client incoterm is applied only when it is positive; otherwise the line
                ' keeps its own.
                If Not Client Is Nothing AndAlso Client.idincoterm > 0 Then
                    CType(Quotation.Lignes(index), CLigneDevisClient).IDIncoterm = Client.idincoterm
                End If

            Else 'des PN proviennent de la requisition


                'test si la ligne cliquée est ligne du pn d'origine du pn dupliqué
                'cela veut dire qu'il faut la dupliquer sur une autre ligne
                If IndexPere <> -1 Then
                    ' IndexPere <> -1 means a line with the same PN and condition already exists.
                    ' A new line is appended at the end of the array, and its place in the grid
                    ' comes from Rang, not from its array position.
                    Dim countQuotePN As Integer = Quotation.Lignes.GetUpperBound(0) + 1
                    'On redimensionne le tableau Quotation de manière à pouvoir le renseigner à partir de la fin
                    ReDim Preserve Quotation.Lignes(countQuotePN)
                    Quotation.Lignes(countQuotePN) = New CLigneQuotation

                    CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).IDLigne = 0
                    'on détérmine à quel niveau hiérarchique se trouve le nouveau pn
                    If FPS_PN.Sheets.IndexOf(fpsQuoteDetail) <> 1 Then CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).RangKitParent = CType(Quotation.Lignes(CInt(fpsQuoteDetail.Cells(IndexOrigine, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)), CLigneDevisClient).RangKitParent
                    If PreviousRow <> -1 Then
                        CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).RangParent = CType(Quotation.Lignes(CInt(fpsQuoteDetail.Cells(PreviousRow, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)), CLigneDevisClient).Rang
                    End If
                    CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).Selection = True


                    'maj du pn
                    CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).IDPN = IDPN
                    CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).PN = PN
                    CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).Description = Description
                    CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).TypeInterchange = typeInterchange

                    CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).IDTiersOrigine = CInt(InfosPN.Item(0)(0)) 'recoit l'id du tiers d'origine
                    CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).Origine = CStr(InfosPN.Item(0)(1))

                    CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).IDCond = CInt(InfosPN.Item(0)(2)) 'recoit l'id de la cond
                    CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).Condition = CStr(InfosPN.Item(0)(3))

                    CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).IDUOMAchat = CInt(InfosPN.Item(0)(4)) 'recoit l'unite de la cond
                    CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).IDUOMVente = CInt(InfosPN.Item(0)(4)) 'recoit l'unite de la cond
                    CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).PrixUnitaireAchat = CDec(InfosPN.Item(0)(5)) 'recoit le prix unitaire d'achat

                    'il changera lorsque l'on choisira une fournisseur
                    CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).IDDeviseAchat = ComboSpreadQuotationSaleUnitCurr.SearchText(CStr(InfosPN.Item(0)(9)))

                    'mettre par défault la devise du client type pour le moment
                    CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).IDDeviseVente = CInt(CBX_CURRENCY.SelectedValue)

                    'certificat
                    If CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).Certif Is Nothing Then CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).Certif = New CCertGroupe()
                    If Not cert Is Nothing Then CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).Certif.addCertif(-1, cert)

                    CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).PNDuStock = pnStock
                    CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).IDLigneEntree = CInt(InfosPN.Item(0)(8))

                    CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).m_ExchangeRateDate = Date.Now

                    'Dans le cas d'un PN standard
                    If Not pnStock Then
                        CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).DelaisAchat = CInt(InfosPN.Item(0)(10)) 'la quantité est à ajouter a posteriori
                        CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).MOQAchat = CDec(InfosPN.Item(0)(11))
                        CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).MOVAchat = CDec(InfosPN.Item(0)(12))
                        CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).MLVAchat = CDec(InfosPN.Item(0)(13))
                    End If


                    'le rang et l'uom
                    CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).Rang = CType(Quotation.Lignes(CInt(fpsQuoteDetail.Cells(IndexPere, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)), CLigneDevisClient).Rang + 1
                    ' Unit and characteristics come from the parent line. Rang is the parent's
                    ' plus one, for example 12 becomes 13.
                    CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).UOM = CType(Quotation.Lignes(CInt(fpsQuoteDetail.Cells(IndexPere, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)), CLigneDevisClient).UOM
                    CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).Caracteristiques = CType(CopyObject(CType(Quotation.Lignes(CInt(fpsQuoteDetail.Cells(IndexPere, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)), CLigneDevisClient).Caracteristiques), CLigneDevisClient.SCaracteristique())
                    ' Keeps the next-rank counter past the rank just used.
                    RangNouvelleLigne += 1

                    If Not Client Is Nothing AndAlso Client.idincoterm > 0 Then
                        CType(Quotation.Lignes(countQuotePN), CLigneDevisClient).IDIncoterm = Client.idincoterm
                    End If

                    'Gestion evènements état et commentaire
                    ReDim Preserve EtatsLignes(EtatsLignes.GetUpperBound(0) + 1)
                    ' EtatsLignes and EtatsCommentaires each grow by one to stay aligned with the
                    ' appended line.
                    EtatsLignes(EtatsLignes.GetUpperBound(0)) = Etat.Change

                    'Gestion evènements état et commentaire
                    ReDim Preserve EtatsCommentaires(EtatsCommentaires.GetUpperBound(0) + 1)


                    ' Main PNs and interchanges are drawn by different routines.
                    If pnDuGrp Then
                        AfficheLignePrincipale(countQuotePN, fpsQuoteDetail)
                    Else
                        AfficheLigneInterchange(countQuotePN, fpsQuoteDetail)
                    End If
                    ' Item numbers are recalculated before they are displayed.
                    recalculNroitem()
                    AfficheNumerosItem(fpsQuoteDetail)
                Else
                    If pnDuGrp Then
                        'PN principal : on récupère ses interchanges pour les ajouter à la quotation

                        Dim lignePN() As CLigneQuotation
                        Dim taillehistoPN As Integer

                        Dim lastRangParent As Integer

                        Dim oldrangmax As ValeurpourNrItem

                        Try
                            ' Fetches the interchanges of IDPN for the selected site. On failure
                            ' the error dialog is shown and the method ends without adding
                            ' anything.
                            lignePN = webQuotation.getInterchangePN(New Integer() {IDPN}, CInt(CBX_SITE.SelectedValue), 0)
                        Catch ex As Exception
                            Dim e As New FRM_Erreur(ressource.GetString("Error_GettingPNInfo"), _
                            ex.Message & ControlChars.Cr & ex.StackTrace, _
                            ressource.GetString("Title_Quotation"), FRM_Erreur.MessageErreurIcone.Error)

                            e.ShowDialog()
                            e.Dispose()
                            ChargementEnCours = False
                            Exit Sub
                        End Try

                        'en premiere etape on recupere la valeur de nr item
                        oldrangmax = CalculValeurpourNrItem()

                        ' Ranks are handed out in sequence from RangNouvelleLigne. A line with
                        ' RangParent 0 is a main line and becomes the parent of the lines after
                        ' it. For example, with RangNouvelleLigne at 20 and lines [main,
                        ' interchange, interchange], the ranks are 20, 21 and 22, and the two
                        ' interchanges get RangParent 20. lastRangParent starts at 0, so an
                        ' interchange that comes before any main line gets parent 0.
                        For i As Integer = 0 To lignePN.GetUpperBound(0)

                            CType(lignePN(i), CLigneDevisClient).Rang = RangNouvelleLigne
                            If CType(lignePN(i), CLigneDevisClient).RangParent <> 0 Then
                                CType(lignePN(i), CLigneDevisClient).RangParent = lastRangParent
                            Else
                                lastRangParent = RangNouvelleLigne
                            End If


                            RangNouvelleLigne += 1
                        Next

                        'si c'est le premier ajout PN, il faut initialiser l'objet
                        If Quotation.Lignes Is Nothing Then
                            taillehistoPN = 0
                        Else
                            ' Quotation.Lignes is Nothing before the first PN is added, so the
                            ' appended block then starts at 0.
                            taillehistoPN = Quotation.Lignes.GetUpperBound(0) + 1
                        End If
                        ' The new upper bound is the start index plus the last fetched index. For
                        ' example, with 5 existing lines and 3 fetched ones, the bound is 7 and
                        ' the fetched lines fill slots 5 to 7.
                        ReDim Preserve Quotation.Lignes(taillehistoPN + lignePN.GetUpperBound(0))
                        lignePN.CopyTo(Quotation.Lignes, taillehistoPN)
                        lignePN = Nothing


                        'on détérmine à quel niveau hiérarchique se trouve le nouveau pn
                        If FPS_PN.Sheets.IndexOf(fpsQuoteDetail) <> 1 Then CType(Quotation.Lignes(taillehistoPN), CLigneDevisClient).RangKitParent = CType(Quotation.Lignes(CInt(fpsQuoteDetail.Cells(IndexOrigine, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)), CLigneDevisClient).RangKitParent

                        ' Only the first fetched line, the picked PN, receives the picked origin,
                        ' condition, price and certificate. The interchanges keep the values
                        ' returned by the service.
                        CType(Quotation.Lignes(taillehistoPN), CLigneDevisClient).IDLigne = 0
                        CType(Quotation.Lignes(taillehistoPN), CLigneDevisClient).Selection = True

                        'il recoit l'origine du tiers
                        CType(Quotation.Lignes(taillehistoPN), CLigneDevisClient).IDTiersOrigine = CInt(InfosPN.Item(0)(0)) 'recoit l'id du tiers d'origine
                        CType(Quotation.Lignes(taillehistoPN), CLigneDevisClient).Origine = CStr(InfosPN.Item(0)(1))

                        'il recoit la cond
                        CType(Quotation.Lignes(taillehistoPN), CLigneDevisClient).IDCond = CInt(InfosPN.Item(0)(2)) 'recoit l'id de la cond
                        CType(Quotation.Lignes(taillehistoPN), CLigneDevisClient).Condition = CStr(InfosPN.Item(0)(3))

                        'il recoit les unites
                        CType(Quotation.Lignes(taillehistoPN), CLigneDevisClient).IDUOMAchat = CInt(InfosPN.Item(0)(4)) 'recoit l'unite de la cond
                        CType(Quotation.Lignes(taillehistoPN), CLigneDevisClient).IDUOMVente = CInt(InfosPN.Item(0)(4)) 'recoit l'unite de la cond
                        CType(Quotation.Lignes(taillehistoPN), CLigneDevisClient).PrixUnitaireAchat = CDec(InfosPN.Item(0)(5)) 'recoit le prix unitaire d'achat

                        'il changera lorsque l'on choisira une fournisseur
                        CType(Quotation.Lignes(taillehistoPN), CLigneDevisClient).IDDeviseAchat = ComboSpreadQuotationSaleUnitCurr.SearchText(CStr(InfosPN.Item(0)(9)))
                        'mettre par défaut la devise du client type pour le moment
                        CType(Quotation.Lignes(taillehistoPN), CLigneDevisClient).IDDeviseVente = CInt(CBX_CURRENCY.SelectedValue)

                        'certificat
                        If CType(Quotation.Lignes(taillehistoPN), CLigneDevisClient).Certif Is Nothing Then CType(Quotation.Lignes(taillehistoPN), CLigneDevisClient).Certif = New CCertGroupe()
                        If Not cert Is Nothing Then CType(Quotation.Lignes(taillehistoPN), CLigneDevisClient).Certif.addCertif(-1, cert)

                        CType(Quotation.Lignes(taillehistoPN), CLigneDevisClient).PNDuStock = pnStock
                        CType(Quotation.Lignes(taillehistoPN), CLigneDevisClient).IDLigneEntree = CInt(InfosPN.Item(0)(8))

                        CType(Quotation.Lignes(taillehistoPN), CLigneDevisClient).m_ExchangeRateDate = Date.Now

                        'Dans le cas d'un PN standard
                        If Not pnStock Then

                            CType(Quotation.Lignes(taillehistoPN), CLigneDevisClient).DelaisAchat = CInt(InfosPN.Item(0)(10)) 'la quantité est à ajouter a posteriori
                            CType(Quotation.Lignes(taillehistoPN), CLigneDevisClient).MOQAchat = CDec(InfosPN.Item(0)(11))
                            CType(Quotation.Lignes(taillehistoPN), CLigneDevisClient).MOVAchat = CDec(InfosPN.Item(0)(12))
                            CType(Quotation.Lignes(taillehistoPN), CLigneDevisClient).MLVAchat = CDec(InfosPN.Item(0)(13))

                        End If

                        ChargementEnCours = True
                        ' oldrangmax was taken before the append, so renumbering starts from the
                        ' item values held before these lines.
                        AfficheLignes(True, taillehistoPN, fpsQuoteDetail, True)
                        'Renumerote rang item, dont dans Nr Item, le Rang = RangItem
                        RenumeroItemSince(oldrangmax, True)

                        ChargementEnCours = False

                    Else
                        'C'est un interchange, contrairement au pn principal il est considéré comme ligne part et passe dans la partie intechangeable
                        'le developpement des pn interchangeable n'entre pas en compte puisqu'il s'agit d'un ajout manuel.

                        Dim nbrelignequotenew As Integer
                        'cela va etre l'index des lignes intechangeable
                        nbrelignequotenew = Quotation.Lignes.GetUpperBound(0) + 1

                        'On redimensionne le tableau Quotation de manière à pouvoir le renseigner à partir de la fin
                        ReDim Preserve Quotation.Lignes(nbrelignequotenew)
                        ' Here PreviousRow is the row above the interchange block, and its Rang
                        ' becomes the new line's RangParent.
                        Quotation.Lignes(nbrelignequotenew) = New CLigneQuotation


                        CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).IDLigne = 0

                        'on détérmine à quel niveau hiérarchique se trouve le nouveau pn
                        If FPS_PN.Sheets.IndexOf(fpsQuoteDetail) <> 1 Then CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).RangKitParent = CType(Quotation.Lignes(CInt(fpsQuoteDetail.Cells(IndexOrigine, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)), CLigneDevisClient).RangKitParent

                        If PreviousRow <> -1 Then
                            CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).RangParent = CType(Quotation.Lignes(CInt(fpsQuoteDetail.Cells(PreviousRow, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)), CLigneDevisClient).Rang
                        End If

                        CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).Selection = True


                        'maj du pn
                        CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).IDPN = IDPN
                        CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).PN = PN
                        CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).Description = Description
                        CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).TypeInterchange = typeInterchange

                        CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).IDTiersOrigine = CInt(InfosPN.Item(0)(0)) 'recoit l'id du tiers d'origine
                        CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).Origine = CStr(InfosPN.Item(0)(1))

                        CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).IDCond = CInt(InfosPN.Item(0)(2)) 'recoit l'id de la cond
                        CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).Condition = CStr(InfosPN.Item(0)(3))

                        CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).IDUOMAchat = CInt(InfosPN.Item(0)(4)) 'recoit l'unite de la cond
                        CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).IDUOMVente = CInt(InfosPN.Item(0)(4)) 'recoit l'unite de la cond
                        CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).PrixUnitaireAchat = CDec(InfosPN.Item(0)(5)) 'recoit le prix unitaire d'achat

                        'il changera lorsque l'on choisira une fournisseur
                        CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).IDDeviseAchat = ComboSpreadQuotationSaleUnitCurr.SearchText(CStr(InfosPN.Item(0)(9)))

                        'mettre par défault la devise du client type pour le moment
                        CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).IDDeviseVente = CInt(CBX_CURRENCY.SelectedValue)

                        'certificat
                        If CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).Certif Is Nothing Then CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).Certif = New CCertGroupe()
                        If Not cert Is Nothing Then CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).Certif.addCertif(-1, cert)

                        CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).PNDuStock = pnStock
                        CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).IDLigneEntree = CInt(InfosPN.Item(0)(8))

                        CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).m_ExchangeRateDate = Date.Now
                        CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).m_Item = CType(Quotation.Lignes(CInt(fpsQuoteDetail.Cells(PreviousRow, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)), CLigneDevisClient).m_Item

                        'Dans le cas d'un PN standard
                        If Not pnStock Then
                            CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).DelaisAchat = CInt(InfosPN.Item(0)(10))
                            CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).MOQAchat = CDec(InfosPN.Item(0)(11))
                            CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).MOVAchat = CDec(InfosPN.Item(0)(12))
                            CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).MLVAchat = CDec(InfosPN.Item(0)(13))
                        End If



                        'le rang et l'uom
                        'on se positionne juste avant l'interchageable équivalent (le ppcpal)

                        IndexPere = IndexOrigine ' ajouté le 20090709

                        ' Moves IndexPere down through the split block under the clicked row,
                        ' stopping at the last sheet row so no row past RowCount is read. For
                        ' example, if the clicked row is 7, rows 7 to 9 are split and row 10 is
                        ' not, the loop stops at 10 and the check below steps back to 9. The new
                        ' rank is then row 9's Rang + 1.
                        If (Not IndexPere = fpsQuoteDetail.RowCount - 1) AndAlso
                        IsLigneSplit(IndexPere, fpsQuoteDetail) Then
                            While (IsLigneSplit(IndexPere, fpsQuoteDetail))
                                If Not IndexPere = fpsQuoteDetail.RowCount - 1 Then
                                    IndexPere += 1
                                Else
                                    Exit While
                                End If
                            End While
                            If IsLigneSplit(IndexPere - 1, fpsQuoteDetail) And (IsLigneSplit(IndexPere, fpsQuoteDetail)) = False Then
                                IndexPere = IndexPere - 1
                            End If
                        End If

                        CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).Rang = CType(Quotation.Lignes(CInt(fpsQuoteDetail.Cells(IndexPere, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)), CLigneDevisClient).Rang + 1
                        CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).UOM = CType(Quotation.Lignes(CInt(fpsQuoteDetail.Cells(IndexPere, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)), CLigneDevisClient).UOM

                        CType(Quotation.Lignes(nbrelignequotenew), CLigneDevisClient).Caracteristiques = CType(CopyObject(CType(Quotation.Lignes(CInt(fpsQuoteDetail.Cells(IndexPere, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)), CLigneDevisClient).Caracteristiques), CLigneDevisClient.SCaracteristique())
                        RangNouvelleLigne += 1

                        'Gestion evènements état et commentaire
                        ReDim Preserve EtatsLignes(EtatsLignes.GetUpperBound(0) + 1)
                        EtatsLignes(EtatsLignes.GetUpperBound(0)) = Etat.Change

                        'Gestion evènements état et commentaire
                        ReDim Preserve EtatsCommentaires(EtatsCommentaires.GetUpperBound(0) + 1)

                        'on affiche en ligne intechangeable split, donc dans qq cas le contenu diffère de la logique des lignes pn fichiers
                        AfficheLigneInterchange(nbrelignequotenew, fpsQuoteDetail)
                        ' Unlike the other append path, item numbers are only redisplayed here and
                        ' not recalculated.
                        AfficheNumerosItem(fpsQuoteDetail)

                    End If
                End If
            End If
        End If
        ' Runs on every path but a failed fetch of the interchanges, including when an identical
        ' line stopped the add.
        ChangementQuotation = True
        SetChangement()
        ChargementEnCours = False
    End Sub


#End Region

End Class
