#Region "Imports"

Imports SPM.Quotation
Imports SPM.ObjectTools
Imports TalvoVia
Imports SPM.SPM_MessageHandler
Imports FarPoint.Win
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.ExcelRender
Imports SPM.I_PrototypeSPM
Imports SPM.StatusTools
Imports SPM.FileTools
Imports SPM.ExcelTools
Imports SPM.NumberTools

#End Region
Partial Public Class FRM_QUOTATION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument
    Implements I_Document_InfosAble

#Region "Declaration des variables"
    '------------------------------------------------------------------------------------------------------------------------------------------------------------
    'Déclaration des variables
    '------------------------------------------------------------------------------------------------------------------------------------------------------------
    'Variable qui enregistre la Quotation

    'Permet de spécifier si ce qui est en cours dans cette fenêtre et non enregistré

    'Etat

    'Refresh


    'Déclaration de l'array pour stocker toutes les infos liées à l'onglet Commentaires > Pour la gestion de l'impression
    'Déclaration d'une variable qui va permettre de connaitre le rang max utilisé sur les lignes

    'Déclarations d'index dans le SPREAD pour sauvegarder certaines Information

    'Event

    ''' <summary>
    ''' True only when the sale UOM appears in the line's UOM list with a nonzero Valeur. An empty
    ''' list or an unknown IDUOMVente gives False. Any exception, including a Nothing UOM array,
    ''' gives True.
    ''' </summary>
    Private Function IsValidUOM(ByVal idxLigne As Integer) As Boolean
        Try
            For i = 0 To Quotation.Lignes(idxLigne).UOM.GetUpperBound(0)
                If Quotation.Lignes(idxLigne).IDUOMVente = Quotation.Lignes(idxLigne).UOM(i).IDUOM Then
                    If Quotation.Lignes(idxLigne).UOM(i).Valeur = 0 Then
                        Return False
                    Else
                        Return True
                    End If
                End If
            Next
            Return False
        Catch ex As Exception
            Return True  ' si exception retourner false va arreter tous le traitement (getItemSelect)
        End Try

    End Function

#End Region

#Region "Methodes"
    '------------------------------------------------------------------------------------------------------------------------------------------------------------
    'Methodes
    '------------------------------------------------------------------------------------------------------------------------------------------------------------
    'Affiches les certifications
    Private Sub AfficheCertifications(ByVal IndexSheetView As Integer, ByVal IndexLigneSpread As Integer)
        ' The INDEX column maps a sheet row to its Quotation.Lignes entry.
        Dim CellCertificationsTab As FarPoint.Win.Spread.Cell = FPS_PN.Sheets(IndexSheetView).Cells(IndexLigneSpread, SAVE_FPS_COL_QUOTATION_PN_CERTIFICATION)
        Dim Certifications As CCertGroupe = Quotation.Lignes(FPS_PN.Sheets(IndexSheetView).Cells(IndexLigneSpread, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value).Certif
        afficheCertif(CellCertificationsTab, Certifications)
    End Sub

    'Determine si une ligne doit être splittée ou non lors de l'ajout de lignes
    Private Function IsLigneASplitter(ByVal SheetView As FarPoint.Win.Spread.SheetView, ByVal IndexLigneAComparer As Integer, ByVal IDPNAjoute As Integer, ByVal IDCondAjoute As Integer) As Boolean
        ' Same IDPN and IDCond means the added line is split under this row.
        Return (SheetView.Cells(IndexLigneAComparer, SAVE_FPS_COL_QUOTATION_PN_IDPN).Value = IDPNAjoute AndAlso SheetView.Cells(IndexLigneAComparer, SAVE_FPS_COL_QUOTATION_PN_IDCOND).Value = IDCondAjoute)
    End Function

    'Determine si une ligne est identique à une ligne qui vient d'etre ajoutée dans le cas de demande alternates
    Private Function IsLigneIdentique(ByVal SheetView As FarPoint.Win.Spread.SheetView, ByVal IndexLigneAComparer As Integer, ByVal IDTiersOrigine As Integer, ByVal IDUOMAchat As Integer, ByVal Certifications As CCert) As Boolean
        ' Alternates count as identical only when origin tiers, purchase UOM and certification
        ' types all match.
        Return (SheetView.Cells(IndexLigneAComparer, SAVE_FPS_COL_QUOTATION_PN_IDTIERSORIGIN).Value = IDTiersOrigine AndAlso SheetView.Cells(IndexLigneAComparer, SAVE_FPS_COL_QUOTATION_PN_IDPURCHASEUOM).Value = IDUOMAchat AndAlso CertificationsIdentiques(IndexLigneAComparer, Certifications))
    End Function

    'Retourne vraie si la ligne en cours (IndexLigneAComparer) a les mêmes certifications que celles spécifiées par certifications
    Private Function CertificationsIdentiques(ByVal IndexLigneAComparer As Integer, ByVal Certifications As CCert) As Boolean
        ' IndexLigneAComparer is read as a row of FPS_PN_Sheet1, whichever sheet the caller
        ' compared.
        Dim CertifLigneEnCours As CCertGroupe = Quotation.Lignes(FPS_PN_Sheet1.Cells(IndexLigneAComparer, Constantes.FPS_COL_QUOTATION_PN_INDEX).Value).Certif
        Dim CertifLigneAComparer As New CCertGroupe
        ' The single CCert is wrapped in a group so the group-level TypeEquals comparison can be
        ' used.
        CertifLigneAComparer.addCertifVendor(Certifications)

        Return CCertGroupe.TypeEquals(CertifLigneEnCours, CertifLigneAComparer)
    End Function

    'Retourne vraie si la ligne en cours (IndexLigneAComparer) a les mêmes certifications que celles spécifiées par certifications
    Private Function CertificationsIdentiques(ByVal IndexLigneAComparer As Integer, ByVal Certifications As CCertGroupe) As Boolean
        Dim CertifLigneEnCours As CCertGroupe = Quotation.Lignes(FPS_PN_Sheet1.Cells(IndexLigneAComparer, Constantes.FPS_COL_QUOTATION_PN_INDEX).Value).Certif
        Return CCertGroupe.TypeEquals(CertifLigneEnCours, Certifications)
    End Function

    'Sauvegarde des commentaires pour les réutiliser par la suite
    Private Sub EnregistrementParametresImpression()
        'Redimensionne le tableau en lui specifiant la longueur de la ligne 0 la premiere
        'Dimension du tableau (soit le nombre de lignes)
        ReDim LignesPN(FPS_PN_Sheet2.RowCount - 1)

        ' Snapshot of the print flags of every comments row, keyed by INDEXLIGNE so
        ' AfficheParametresImpression can restore them.
        For i As Integer = 0 To FPS_PN_Sheet2.RowCount - 1
            LignesPN(i) = New TalvoVia.CDevisClient.InfoslignePN
            LignesPN(i).INDEXLIGNE = FPS_PN_Sheet2.Cells(i, Constantes.FPS_COL_QUOTATION_COMMENT_PN_INDEXLIGNE).Value
            LignesPN(i).ImpressionCertification = FPS_PN_Sheet2.Cells(i, Constantes.FPS_COL_QUOTATION_COMMENT_PN_PRINTCERTIF).Value
            LignesPN(i).ImpressionCharacteristic = FPS_PN_Sheet2.Cells(i, Constantes.FPS_COL_QUOTATION_COMMENT_PN_PRINTCARACT).Value
            LignesPN(i).ImpressionEffectivity = FPS_PN_Sheet2.Cells(i, Constantes.FPS_COL_QUOTATION_COMMENT_PN_PRINTEFFECTIVITY).Value
            LignesPN(i).ImpressionHazMaterial = FPS_PN_Sheet2.Cells(i, Constantes.FPS_COL_QUOTATION_COMMENT_PN_PRINTHAZMATERIAL).Value
            LignesPN(i).ImpressionKit = FPS_PN_Sheet2.Cells(i, Constantes.FPS_COL_QUOTATION_COMMENT_PN_PRINTKIT).Value
            LignesPN(i).ImpressionOtherData = FPS_PN_Sheet2.Cells(i, Constantes.FPS_COL_QUOTATION_COMMENT_PN_PRINTOTHERDATA).Value
            LignesPN(i).ImpressionTypeAlternate = FPS_PN_Sheet2.Cells(i, Constantes.FPS_COL_QUOTATION_COMMENT_PN_PRINTTYPEALTERNATE).Value
        Next

    End Sub

    Private Sub AfficheParametresImpression()
        ' Print options are matched by INDEXLIGNE, not by row position, so rows inserted or
        ' reordered since the save get their own flags back. Rows with no match keep their current
        ' values, and the first match wins.
        If LignesPN.GetLength(0) > 0 Then
            Dim j As Integer
            For i As Integer = 0 To FPS_PN_Sheet2.RowCount - 1
                For j = 0 To LignesPN.GetLength(0) - 1
                    If FPS_PN_Sheet2.Cells(i, Constantes.FPS_COL_QUOTATION_COMMENT_PN_INDEXLIGNE).Value = LignesPN(j).INDEXLIGNE Then
                        FPS_PN_Sheet2.Cells(i, Constantes.FPS_COL_QUOTATION_COMMENT_PN_PRINTCERTIF).Value = LignesPN(j).ImpressionCertification
                        FPS_PN_Sheet2.Cells(i, Constantes.FPS_COL_QUOTATION_COMMENT_PN_PRINTCARACT).Value = LignesPN(j).ImpressionCharacteristic
                        FPS_PN_Sheet2.Cells(i, Constantes.FPS_COL_QUOTATION_COMMENT_PN_PRINTEFFECTIVITY).Value = LignesPN(j).ImpressionEffectivity
                        FPS_PN_Sheet2.Cells(i, Constantes.FPS_COL_QUOTATION_COMMENT_PN_PRINTHAZMATERIAL).Value = LignesPN(j).ImpressionHazMaterial
                        FPS_PN_Sheet2.Cells(i, Constantes.FPS_COL_QUOTATION_COMMENT_PN_PRINTKIT).Value = LignesPN(j).ImpressionKit
                        FPS_PN_Sheet2.Cells(i, Constantes.FPS_COL_QUOTATION_COMMENT_PN_PRINTOTHERDATA).Value = LignesPN(j).ImpressionOtherData
                        FPS_PN_Sheet2.Cells(i, Constantes.FPS_COL_QUOTATION_COMMENT_PN_PRINTTYPEALTERNATE).Value = LignesPN(j).ImpressionTypeAlternate
                        Exit For
                    End If
                Next
            Next
        End If
    End Sub

    Private Sub InitSplitBar()
    End Sub

    'Initialisation des couleurs des champs obligatoires
    Private Sub InitChampsObligatoires()
        TBX_NUMBER.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD
        TbxT_Customer.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD
    End Sub

    'Retourne vrai si au moins une ligne a été sélectionnée 
    Private Function IsAtLeastOneLineSelect() As Boolean
        ' When no row is checked, the function ends without Return and VB yields False.
        For i As Integer = 0 To FPS_PN_Sheet1.RowCount - 1
            If FPS_PN_Sheet1.Cells(i, SAVE_FPS_COL_QUOTATION_PN_SELECTION).Value = True Then
                Return True
            End If
        Next
    End Function

    Private Sub AfficheLignes(Optional ByVal ModeAjout As Boolean = False, Optional ByVal indexDepart As Integer = 0, Optional ByRef SheetView As FarPoint.Win.Spread.SheetView = Nothing, Optional ByVal flagAfficheNrItem As Boolean = True)
        If Quotation.Lignes Is Nothing Then Exit Sub

        'initialiser les etats
        ReDim Preserve EtatsLignes(Quotation.Lignes.GetUpperBound(0))

        ' One inner array per quotation line. A new slot stays Nothing until its line has
        ' comments.
        ReDim Preserve EtatsCommentaires(Quotation.Lignes.GetUpperBound(0))

        If SheetView Is Nothing Then
            SheetView = FPS_PN_Sheet1
        End If

        ' On a full display the counter restarts at 1 and gains one per line. Example: 3 lines
        ' from index 0 leave RangNouvelleLigne at 4.
        If Not ModeAjout Then
            RangNouvelleLigne = 1
        End If


        ' In add mode indexDepart is the first appended line, so only new lines are drawn.
        For i = indexDepart To Quotation.Lignes.GetUpperBound(0)

            'Affiche les colonnes de caracteristiques
            AjouteColonnesCaracteristiques(i)

            'Initialisation de l'etat des lignes
            If ModeAjout Then
                ' Added lines start as Change so they are saved, while lines loaded for display
                ' start as Inchange.
                EtatsLignes(i) = Etat.Change
            Else
                RangNouvelleLigne = RangNouvelleLigne + 1
                EtatsLignes(i) = Etat.Inchange
            End If

            'Cas d'un PN principal
            If Me.IsLignePrincipale(i) And Not Me.IsLigneComposant(i) Then
                Me.AfficheLignePrincipale(i, SheetView)
                'Cas d'un PN Interchange
            ElseIf Me.IsLigneInterchange(i) Then
                ' In add mode, interchange lines always go into the given SheetView and never into
                ' a component tab.
                If Not ModeAjout Then
                    'Dans le cas de l'HS Guide si c'est un composant on l'affiche sous la ligne parent
                    If Me.IsLigneInterchangeComposant(i) Then
                        'Affichage de la ligne du PN interchangé
                        'Recherche du parent Interchanged
                        Dim indexParentInterchange As Integer
                        ' Finds the interchange parent by matching its Rang to RangParent. The tab
                        ' is then taken from that parent's RangKitParent line, and tabs are named
                        ' by the main line's PN.
                        For indexParentInterchange = 0 To Me.Quotation.Lignes.GetUpperBound(0)
                            If Me.Quotation.Lignes(indexParentInterchange).Rang = Me.Quotation.Lignes(i).RangParent Then
                                Exit For
                            End If

                        Next
                        'On doit récupérer la ligne principale à laquelle on rattachera le PN interchangé
                        Dim indexLignePrincipale As Integer
                        For indexLignePrincipale = 0 To Me.Quotation.Lignes.GetUpperBound(0)
                            If Me.Quotation.Lignes(indexLignePrincipale).Rang = Me.Quotation.Lignes(indexParentInterchange).RangKitParent Then
                                Exit For
                            End If
                        Next

                        ' OngletExiste returns -1 when no tab has that PN. The value returned by
                        ' AjouteSheetView is used as the new sheet's index.
                        Dim indexOnglet As Integer = Me.OngletExiste(Quotation.Lignes(indexLignePrincipale).PN)
                        If (indexOnglet <> -1) Then
                            'L'onglet existe
                            Me.AfficheLigneInterchange(i, FPS_PN.Sheets(indexOnglet))
                        Else
                            'l'onglet doit etre créé
                            Me.AfficheLigneInterchange(i, FPS_PN.Sheets(Me.AjouteSheetView(Quotation.Lignes(indexLignePrincipale).PN)))
                        End If
                    Else
                        Me.AfficheLigneInterchange(i, SheetView)
                    End If
                Else
                    Me.AfficheLigneInterchange(i, SheetView)
                End If
                'Cas d'un composant PN (HS Quote)
            ElseIf Me.IsLigneComposant(i) Then
                'On doit récupérer la ligne principale à laquelle on rattachera le PN interchangé
                Dim indexLignePrincipale As Integer
                For indexLignePrincipale = 0 To Me.Quotation.Lignes.GetUpperBound(0)
                    If Me.Quotation.Lignes(indexLignePrincipale).Rang = Me.Quotation.Lignes(i).RangKitParent Then
                        Exit For
                    End If
                Next

                Dim indexOnglet As Integer = Me.OngletExiste(Quotation.Lignes(indexLignePrincipale).PN)
                If (indexOnglet <> -1) Then
                    'L'onglet existe
                    Me.AfficheLignePrincipale(i, FPS_PN.Sheets(indexOnglet))
                Else
                    'l'onglet doit etre créé
                    Me.AfficheLignePrincipale(i, FPS_PN.Sheets(Me.AjouteSheetView(Quotation.Lignes(indexLignePrincipale).PN)))
                End If
            End If

            'Affectation d'un état au commentaires
            If Not Quotation.Lignes(i).Commentaires Is Nothing Then
                ' Comment states are reset to Inchange on every display of the line, including in
                ' add mode.
                ReDim Preserve EtatsCommentaires(i)(Quotation.Lignes(i).Commentaires.GetUpperBound(0))
                'Initialisation de l'Etat des commentaires
                For j = 0 To Quotation.Lignes(i).Commentaires.GetUpperBound(0)
                    EtatsCommentaires(i)(j) = Etat.Inchange
                Next
            End If

        Next

        If ModeAjout Then
            'On indque que la quotation a changé losqu'il y a un ajout de ligne
            Me.ChangementQuotation = True
            SetChangement()
            Me.RefreshComment = True
        End If

        If flagAfficheNrItem = True Then
            AfficheNrItemDansTab()
        End If

        CalculMontantTotalHT()
        afficheAvertissements()
    End Sub

    Private Sub AfficheNrItemDansTab()
        For i As Integer = 0 To FPS_PN.Sheets.Count - 1
            ' Sheet index 1 is skipped. AfficheLignePrincipale skips the same index when shifting
            ' ranks, so both must change together.
            If Not i = 1 Then
                AfficheNumerosItem(FPS_PN.Sheets(i))
            End If
        Next
    End Sub

    Private Sub AfficheLignePrincipale(ByVal indexLigne As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView)
        'Afficher une ligne dans la SheetView ici incrémenter une variable (NbLigneAjoutee) de 1 pour chaque ligne ajoutée
        Dim NbLigneAjoutee As Integer
        Dim LigneSplitter As Integer
        Dim IndexCoupureLigneGroupe As Integer

        ' Finds the insertion row, which is the first row whose line has a Rang not lower than the
        ' new line's. Rows with INDEX -1 are not tied to a quotation line and are passed over. If
        ' nothing matches, the row is appended at RowCount.
        If SheetView.RowCount > 0 Then
            While Not LigneSplitter = SheetView.RowCount
                If SheetView.Cells(LigneSplitter, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value = -1 Then
                    LigneSplitter = LigneSplitter + 1
                ElseIf Quotation.Lignes(SheetView.Cells(LigneSplitter, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value).Rang < Quotation.Lignes(indexLigne).Rang Then
                    LigneSplitter = LigneSplitter + 1
                Else
                    ' Inserting under a group row would break the group, so the new row goes above
                    ' that group row instead.
                    If IsLigneSplit(LigneSplitter, SheetView) AndAlso IsLigneGroupe(LigneSplitter - 1, SheetView) Then
                        LigneSplitter = LigneSplitter - 1
                    End If
                    Exit While
                End If
            End While
        End If

        'gestion des index d'appui
        For i As Integer = 0 To FPS_PN.Sheets.Count - 1
            If Not i = 1 Then
                For j As Integer = 0 To FPS_PN.Sheets(i).RowCount - 1
                    Dim IndexLigneAppui As Integer = FPS_PN.Sheets(i).Cells(j, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value

                    If IndexLigneAppui >= 0 Then
                        If Quotation.Lignes(IndexLigneAppui).RangParent >= Quotation.Lignes(indexLigne).Rang Then
                            Quotation.Lignes(IndexLigneAppui).RangParent = Quotation.Lignes(IndexLigneAppui).RangParent + 1
                            FPS_PN.Sheets(i).Cells(j, SAVE_FPS_COL_QUOTATION_PN_IDLIGNEPARENT).Value += 1
                            EtatsLignes(IndexLigneAppui) = Etat.Change
                        End If
                        If Quotation.Lignes(IndexLigneAppui).Rang >= Quotation.Lignes(indexLigne).Rang Then
                            Quotation.Lignes(IndexLigneAppui).Rang = Quotation.Lignes(IndexLigneAppui).Rang + 1
                            EtatsLignes(IndexLigneAppui) = Etat.Change
                            ' Keeps RangNouvelleLigne above the highest Rang after shifting.
                            If RangNouvelleLigne <= Quotation.Lignes(IndexLigneAppui).Rang Then
                                RangNouvelleLigne = Quotation.Lignes(IndexLigneAppui).Rang + 1
                            End If
                        End If
                    End If
                Next
            End If
        Next

        'Affichage d'une ligne splitter pour la nouvelle ligne
        SheetView.Rows.Add(LigneSplitter, 1)

        NbLigneAjoutee += 1
        ' Taken before LigneSplitter can move below. The event reports the row above the first
        ' inserted row and how many rows were inserted (1 or 2).
        IndexCoupureLigneGroupe = LigneSplitter - 1

        'Modifier le backcolor de la ligne splitter
        SheetView.Rows(LigneSplitter).BackColor = Constantes.K_COLOR_SPREAD_MAINPNROWBACKCOLOR
        'Centre le check
        SheetView.Cells(LigneSplitter, SAVE_FPS_COL_QUOTATION_PN_SELECTION).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

        'Remplit le PN de la ligne PN (suivra)
        SheetView.Cells(LigneSplitter, SAVE_FPS_COL_QUOTATION_PN_PN).Value = Quotation.Lignes(indexLigne).PN

        Dim nrLignePnPrec As Integer
        'INSERTION CLUSTER
        If LigneSplitter <> 0 Then
            nrLignePnPrec = LigneSplitter - 1
            ' Walks up to the nearest principal, non-split row and stops at row 0. Same IDPN gives
            ' a thin top border, otherwise a medium one separates the clusters.
            While IsLignePrincipale(nrLignePnPrec, SheetView) = False Or IsLigneSplit(nrLignePnPrec, SheetView) = True
                If nrLignePnPrec <> 0 Then
                    nrLignePnPrec = nrLignePnPrec - 1
                Else
                    Exit While
                End If
            End While

            If SheetView.Cells(nrLignePnPrec, SAVE_FPS_COL_QUOTATION_PN_IDPN).Value = Quotation.Lignes(indexLigne).IDPN Then
                SheetView.Rows(LigneSplitter).Border = Module1.BordureFineTop
            Else
                'Sinon, on met une ligne épaisse
                SheetView.Rows(LigneSplitter).Border = Module1.BordureMoyenneTop
            End If
        End If
        'END INSERTION CLUSTER

        Me.AfficheInfosCommunesLigne(indexLigne, LigneSplitter, SheetView)


        'Si une ligne PN principal vient d'etre ajoutée
        If LigneSplitter > 0 Then
            'on verifie si la ligne precendent dans le spread est une ligne principal
            If Me.IsLignePrincipale(SheetView.Cells(LigneSplitter - 1, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value) Then

                'si oui on verifie si la nouvelle ligne est une ligne d'interchange 
                'alors on verifie si la nouvelle ligne est une ligne sans certification et donc n'a pas été ajouté a la demande 
                'si c'est le cas on ajoute a la derniere ligne d'interchange  

                If (Quotation.Lignes(SheetView.Cells(LigneSplitter - 1, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value).PN = Quotation.Lignes(indexLigne).PN AndAlso _
                    SheetView.Cells(LigneSplitter - 1, SAVE_FPS_COL_QUOTATION_PN_IDCOND).Value = Quotation.Lignes(indexLigne).IDCond) Then

                    ' If the row above is already split, walk up to the first split row of the
                    ' chain. That row carries the RowSpan, and its header row above carries the
                    ' header span. Both grow by one to cover the new row.
                    If Me.IsLigneSplit(LigneSplitter - 1, SheetView) Then
                        Dim LigneAjouteeEnAlternate As Integer = LigneSplitter - 1
                        While Me.IsLigneSplit(LigneAjouteeEnAlternate, SheetView)
                            LigneAjouteeEnAlternate = LigneAjouteeEnAlternate - 1
                        End While
                        SheetView.Cells(LigneAjouteeEnAlternate + 1, Me.SAVE_FPS_COL_QUOTATION_PN_SELECTION + 1).RowSpan = SheetView.Cells(LigneAjouteeEnAlternate + 1, Me.SAVE_FPS_COL_QUOTATION_PN_SELECTION + 1).RowSpan + 1
                        ' Copies visibility, so a collapsed group stays collapsed when a row is
                        ' added to it.
                        SheetView.Rows(LigneSplitter).Visible = SheetView.Rows(LigneSplitter - 1).Visible
                        SheetView.RowHeader.Cells(LigneAjouteeEnAlternate, 0).RowSpan = SheetView.RowHeader.Cells(LigneAjouteeEnAlternate, 0).RowSpan + 1

                    Else
                        ' The single row above becomes a group. AfficheLigneGroupe adds one row,
                        ' which pushes the earlier row and the new row down by one. The counters
                        ' and the 2-row span follow from that.
                        Me.AfficheLigneGroupe(LigneSplitter - 1, SheetView, 3)
                        NbLigneAjoutee = NbLigneAjoutee + 1
                        LigneSplitter = LigneSplitter + 1
                        Me.AfficheInfosLigneGroupe(indexLigne, LigneSplitter - 2, SheetView)

                        SheetView.AddSpanCell(LigneSplitter - 1, Me.SAVE_FPS_COL_QUOTATION_PN_SELECTION + 1, 2, Me.K_COLSPAN)
                        Me.AfficheLigneSplit(LigneSplitter - 1, SheetView)
                    End If

                    ' In both branches the new row is marked as a split row of the group.
                    Me.AfficheLigneSplit(LigneSplitter, SheetView)
                End If

            End If
        End If

        If NbLigneAjoutee > 0 Then
            RaiseEvent IndexLigneSpreadChanged(IndexCoupureLigneGroupe, NbLigneAjoutee)
        End If
    End Sub
#End Region

End Class
