' Computes and shows the requisition totals, compares spread rows with incoming lines, moves
' print-option flags between the comment sheet and the LignesPN array, and redraws the requisition
' lines across the spread's sheets. The spread rows point back to Requisition.Lignes through the
' hidden PN index column, and every lookup here uses that column. AfficheLignes walks
' Requisition.Lignes and routes each line to a sheet. It then numbers the items and calls
' CalculMontantTotalHT, which in turn calls CalculMontantTotalTTC. EtatsLignes, EtatsCommentaires
' and LignesPN are form-level state shared with the rest of the form.
Imports SPM.Cache

Imports SPM_Core.CacheTools.Tiers

Imports SPM.VESA.PN
Imports SPM.VESA.CHARACTERISTIC
Imports SPM.VESA.ROOTLOCATION

Partial Public Class FRM_REQUISITION

    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument
    Implements I_Document_InfosAble


#Region " Affiche totaux HT/ TTC "
    '************************************************************
    '**                 CacluMontantTotalHT                    **
    '************************************************************
    Private Sub CalculMontantTotalHT()

        'Declaration des variables
        Dim lMontantHT As Decimal
        Dim i As Integer
        ' Holds the rate date of the requisition line behind the current row; it is passed to the
        ' currency conversion so each amount is converted at that line's date.
        Dim dateDeTaux As Date
        Dim idx As Integer
        Dim IdxGlobal As Integer

        lMontantHT = 0

        ' The loop variable is reassigned inside the body after a group, so the For loop resumes
        ' from the row after the group instead of revisiting its split rows.
        For i = 0 To FPS_REQUISITION_Sheet1.RowCount - 1

            ' Only rows whose selection cell is ticked count toward the total. Unticked rows are
            ' skipped even when they belong to a group.
            If FPS_REQUISITION_Sheet1.Cells(i, SAVE_FPS_COL_REQUISITION_PN_SELECTION).Value Then

                ' For a group head, its own price is not added here. Only the rows below it are
                ' summed, for as long as they are split rows.
                If LigneGroupe(i, FPS_REQUISITION_Sheet1) Then

                    'cas des lignes composées: 
                    'on a déjà sélectionné le component master, donc on va additonner les lignes inferieures tant qu'elles font partie du groupe

                    idx = i + 1
                    ' The rate date comes from the first row below the master and is reused for
                    ' every row of the group, so the whole group is converted at one date.
                    IdxGlobal = FPS_REQUISITION_Sheet1.Cells(idx, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value
                    dateDeTaux = Requisition.Lignes(IdxGlobal).m_ExchangeRateDate
                    ' The walk stops at the last sheet row or at the first row that is not a split
                    ' row, whichever comes first.
                    While idx <= FPS_REQUISITION_Sheet1.RowCount - 1 AndAlso LigneSplit(idx, FPS_REQUISITION_Sheet1)
                        ' Each row's total discounted sale price is converted from its own sale
                        ' currency into the currency chosen in CBX_CURRENCY, then added to the
                        ' running total.
                        lMontantHT += m_InfosTauxConversion.ConversionDevise(FPS_REQUISITION_Sheet1.Cells(idx, SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE).Value, FPS_REQUISITION_Sheet1.Cells(idx, SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE_CURRENCY).Value, CBX_CURRENCY.SelectedValue, dateDeTaux, True)
                        idx += 1
                    End While
                    ' Example: master at row 3, split rows 4 and 5; idx ends at 6, i becomes 5,
                    ' and Next moves on to row 6.
                    i = idx - 1

                Else
                    'cas des lignes simples
                    'on a sélectionné une ligne simple non parent de kit, donc on ajoute son prix
                    IdxGlobal = FPS_REQUISITION_Sheet1.Cells(i, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value
                    ' A simple row is converted at the rate date of its own requisition line.
                    dateDeTaux = Requisition.Lignes(IdxGlobal).m_ExchangeRateDate

                    lMontantHT += m_InfosTauxConversion.ConversionDevise(FPS_REQUISITION_Sheet1.Cells(i, SAVE_FPS_COL_REQUISITION_PN_TOTALDISCOUNTEDSALEPRICE).Value, FPS_REQUISITION_Sheet1.Cells(i, SAVE_FPS_COL_REQUISITION_PN_SALEUNITPRICE_CURRENCY).Value, CBX_CURRENCY.SelectedValue, dateDeTaux, True)

                End If
            End If
        Next

        ' The custom format puts a space before the last three integer digits and keeps four
        ' decimals, e.g. 12345.5 shows as "12 345.5000". CalculMontantTotalTTC strips these spaces
        ' again before parsing.
        TBX_TOTAL_WT.Text = Format(lMontantHT, "# ##0.0000")

        ' The VAT-inclusive box is refreshed every time the pre-tax total changes, so the two
        ' boxes stay in step.
        CalculMontantTotalTTC()

    End Sub

    '************************************************************
    '**                 CalculMontantTotalTTC                    **
    '************************************************************
    Private Sub CalculMontantTotalTTC()

        ' A VAT combo at index 0 is treated as "no rate chosen". In that case, or when there is no
        ' pre-tax text, the inclusive total is blanked.
        If TBX_TOTAL_WT.Text <> "" AndAlso CBX_VAT.SelectedIndex <> 0 Then
            ' Example: pre-tax text "1 000.0000" and VAT text "20" give 1000 × (1 + 20/100) =
            ' 1200, shown as "1 200.0000".
            TBX_TOTAL_IAT.Text = Format(CDbl(TBX_TOTAL_WT.Text.Replace(" ", "")) * (1 + CDbl(CBX_VAT.Text) / 100), "# ##0.0000")
        Else
            TBX_TOTAL_IAT.Text = ""
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Looks up the requisition line referenced by the row's index cell on the given sheet. It then
    ''' hands that row's certification cell and the line's certification group to
    ''' Module1.afficheCertif for display.
    ''' </summary>
    Private Sub AfficheCertifications(ByVal IndexSheetView As Integer, ByVal IndexLigneSpread As Integer)

        Dim lCertification As FarPoint.Win.Spread.Cell
        Dim lCertGroupe As TalvoVia.CCertGroupe

        'Récup de la cellule certification
        lCertification = FPS_REQUISITION.Sheets(IndexSheetView).Cells(IndexLigneSpread, SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION)
        'Récup de l'objet certification
        lCertGroupe = Requisition.Lignes(FPS_REQUISITION.Sheets(IndexSheetView).Cells(IndexLigneSpread, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Certif
        'Affichage de la dernière certification de la colonne correspondante
        Module1.afficheCertif(lCertification, lCertGroupe)

    End Sub

    '************************************************************
    '**                 LigneASplitter                         **
    '************************************************************
    Private Function LigneASplitter(ByVal SheetView As FarPoint.Win.Spread.SheetView, ByVal IndexLigneAComparer As Integer, ByVal IDPNAjoute As Integer, ByVal IDCondAjoute As Integer) As Boolean

        ' True only when both the PN id and the condition id of the row equal the given values.
        ' The cell values are compared late-bound as Objects.
        LigneASplitter = (SheetView.Cells(IndexLigneAComparer, SAVE_FPS_COL_REQUISITION_PN_IDPN).Value = IDPNAjoute AndAlso SheetView.Cells(IndexLigneAComparer, SAVE_FPS_COL_REQUISITION_PN_IDCOND).Value = IDCondAjoute)

    End Function

    '************************************************************
    '**                 LigneIdentique                         **
    '************************************************************
    'Fonction qui nous retourne si la ligne est identique ou non à celle importée
    Private Function LigneIdentique(ByVal SheetView As FarPoint.Win.Spread.SheetView, ByVal IndexLigneAComparer As Integer, ByVal IDTiersOrigine As Integer, ByVal IDUOMAchat As Integer, ByVal Certif As TalvoVia.CCert, Optional ByVal numdocWO As String = "") As Boolean

        ' A row matches when its origin third party, its purchase UOM and its certification type
        ' all agree with the incoming line.
        LigneIdentique = (SheetView.Cells(IndexLigneAComparer, SAVE_FPS_COL_REQUISITION_PN_IDTIERSORIGIN).Value = IDTiersOrigine AndAlso SheetView.Cells(IndexLigneAComparer, SAVE_FPS_COL_REQUISITION_PN_IDPURCHASEUOM).Value = IDUOMAchat AndAlso CertificationsIdentiques(IndexLigneAComparer, Certif))

        ' The origin check applies only when a document number is passed; the default empty string
        ' skips it.
        If numdocWO <> "" Then
            LigneIdentique = (LigneIdentique AndAlso SheetView.Cells(IndexLigneAComparer, SAVE_FPS_COL_REQUISITION_PN_ORIGIN).Value = numdocWO)
        End If

    End Function

    '************************************************************
    '**                 CertificationsIdentiques                          **
    '************************************************************
    Private Function CertificationsIdentiques(ByVal IndexLigneAComparer As Integer, ByVal certif As TalvoVia.CCert) As Boolean

        'Declaration des variables
        Dim lCertGroupeLigneOK As TalvoVia.CCertGroupe
        ' The row index is read from FPS_REQUISITION_Sheet1 here, so IndexLigneAComparer must be a
        ' row of that sheet whatever sheet the caller compares.
        Dim lCertGroupeLigneAComparer As TalvoVia.CCertGroupe

        'Verification des certifications
        'Récup du certgroupe de la ligne comparée
        lCertGroupeLigneAComparer = Requisition.Lignes(FPS_REQUISITION_Sheet1.Cells(IndexLigneAComparer, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Certif
        'Préparationr de la certif de l'objet ligne à renvoyer
        lCertGroupeLigneOK = New TalvoVia.CCertGroupe
        'Chargement de la certif de retour avec la certif passée en paramètres
        lCertGroupeLigneOK.addCertifVendor(certif)

        'Certif ligneComparée and CertifRetour
        CertificationsIdentiques = TalvoVia.CCertGroupe.TypeEquals(lCertGroupeLigneAComparer, lCertGroupeLigneOK)

    End Function

    '************************************************************ 
    '**                 IsValidUOM                             **
    '************************************************************
    Private Function IsValidUOM(ByVal idxLigne As Integer) As Boolean

        ' Returns False only when the line's UOM entry whose id equals its sale UOM id has a value
        ' of 0. When no entry matches, the result is True.
        Dim i As Integer

        For i = 0 To Requisition.Lignes(idxLigne).UOM.GetUpperBound(0)
            If Requisition.Lignes(idxLigne).IDUOMVente = Requisition.Lignes(idxLigne).UOM(i).IDUOM Then
                If Requisition.Lignes(idxLigne).UOM(i).Valeur = 0 Then
                    Return False
                End If
                ' Only the first matching UOM entry is checked.
                Exit For
            End If
        Next

        Return True

    End Function

    '************************************************************ 
    '**                 GetIdxGridGroupePN                     **
    '************************************************************
    Private Function GetIdxGridGroupePN(ByVal idxGridGroupe As Integer) As Integer

        ' Walks upward until it reaches a principal row that is not a split row. Example:
        ' principal at 2 with split rows 3 and 4; starting from 4 it returns 2.
        While Not (LignePrincipale(idxGridGroupe, FPS_REQUISITION_Sheet1) AndAlso Not LigneSplit(idxGridGroupe, FPS_REQUISITION_Sheet1))
            idxGridGroupe = idxGridGroupe - 1
        End While

        Return idxGridGroupe

    End Function

#Region " comments parameters "

    '************************************************************************************
    '**                          Enregistrements des paramètres d'impression           **
    '************************************************************************************
    Private Sub EnregistrementParametresImpression()

        ' Rebuilds LignesPN with one entry per row of the comment sheet, copying the line index
        ' and the seven print flags.
        Dim idxLigneCmd As Integer

        'Chargement des valeurs des paramètres dans la structure POLignesPN:
        'Redim de POPN
        ReDim LignesPN(FPS_REQUISITION_Sheet2.RowCount - 1)

        'Parcours des lignes de composants
        For idxLigneCmd = 0 To FPS_REQUISITION_Sheet2.RowCount - 1
            LignesPN(idxLigneCmd) = New TalvoVia.CDevisClient.InfoslignePN
            LignesPN(idxLigneCmd).INDEXLIGNE = FPS_REQUISITION_Sheet2.Cells(idxLigneCmd, Constantes.FPS_COL_REQUISITION_COMMENT_PN_INDEXLIGNE).Value
            LignesPN(idxLigneCmd).ImpressionCertification = FPS_REQUISITION_Sheet2.Cells(idxLigneCmd, Constantes.FPS_COL_REQUISITION_COMMENT_PN_PRINTCERTIF).Value
            LignesPN(idxLigneCmd).ImpressionCharacteristic = FPS_REQUISITION_Sheet2.Cells(idxLigneCmd, Constantes.FPS_COL_REQUISITION_COMMENT_PN_PRINTCARACT).Value
            LignesPN(idxLigneCmd).ImpressionEffectivity = FPS_REQUISITION_Sheet2.Cells(idxLigneCmd, Constantes.FPS_COL_REQUISITION_COMMENT_PN_PRINTEFFECTIVITY).Value
            LignesPN(idxLigneCmd).ImpressionHazMaterial = FPS_REQUISITION_Sheet2.Cells(idxLigneCmd, Constantes.FPS_COL_REQUISITION_COMMENT_PN_PRINTHAZMATERIAL).Value
            LignesPN(idxLigneCmd).ImpressionKit = FPS_REQUISITION_Sheet2.Cells(idxLigneCmd, Constantes.FPS_COL_REQUISITION_COMMENT_PN_PRINTKIT).Value
            LignesPN(idxLigneCmd).ImpressionOtherData = FPS_REQUISITION_Sheet2.Cells(idxLigneCmd, Constantes.FPS_COL_REQUISITION_COMMENT_PN_PRINTOTHERDATA).Value
            LignesPN(idxLigneCmd).ImpressionTypeAlternate = FPS_REQUISITION_Sheet2.Cells(idxLigneCmd, Constantes.FPS_COL_REQUISITION_COMMENT_PN_PRINTTYPEALTERNATE).Value
        Next

    End Sub

    '************************************************************************************
    '**                          Affiches des paramètres d'impression                  **
    '************************************************************************************
    Private Sub AfficheParametresImpression()

        ' For each comment-sheet row, writes back the flags of the first LignesPN entry with the
        ' same line index. Rows without a matching entry keep their current flags.
        Dim IdxLigneFG As Integer
        Dim IdxLigneINFOPN As Integer

        'Affichage des paramètres d'impression:
        'Parcours des lignes du spread associées aux aux Infos PN
        If LignesPN.GetLength(0) > 0 Then
            For IdxLigneFG = 0 To FPS_REQUISITION_Sheet2.RowCount - 1

                For IdxLigneINFOPN = 0 To LignesPN.GetLength(0) - 1
                    'Si les lignes spreads des composants et frais généraux et de la structure Infos PN sont identiques:
                    If FPS_REQUISITION_Sheet2.Cells(IdxLigneFG, Constantes.FPS_COL_REQUISITION_COMMENT_PN_INDEXLIGNE).Value = LignesPN(IdxLigneINFOPN).INDEXLIGNE Then
                        'Affectation des valeurs d'impression des composants
                        FPS_REQUISITION_Sheet2.Cells(IdxLigneFG, Constantes.FPS_COL_REQUISITION_COMMENT_PN_PRINTCERTIF).Value = LignesPN(IdxLigneINFOPN).ImpressionCertification
                        FPS_REQUISITION_Sheet2.Cells(IdxLigneFG, Constantes.FPS_COL_REQUISITION_COMMENT_PN_PRINTCARACT).Value = LignesPN(IdxLigneINFOPN).ImpressionCharacteristic
                        FPS_REQUISITION_Sheet2.Cells(IdxLigneFG, Constantes.FPS_COL_REQUISITION_COMMENT_PN_PRINTEFFECTIVITY).Value = LignesPN(IdxLigneINFOPN).ImpressionEffectivity
                        FPS_REQUISITION_Sheet2.Cells(IdxLigneFG, Constantes.FPS_COL_REQUISITION_COMMENT_PN_PRINTHAZMATERIAL).Value = LignesPN(IdxLigneINFOPN).ImpressionHazMaterial
                        FPS_REQUISITION_Sheet2.Cells(IdxLigneFG, Constantes.FPS_COL_REQUISITION_COMMENT_PN_PRINTKIT).Value = LignesPN(IdxLigneINFOPN).ImpressionKit
                        FPS_REQUISITION_Sheet2.Cells(IdxLigneFG, Constantes.FPS_COL_REQUISITION_COMMENT_PN_PRINTOTHERDATA).Value = LignesPN(IdxLigneINFOPN).ImpressionOtherData
                        FPS_REQUISITION_Sheet2.Cells(IdxLigneFG, Constantes.FPS_COL_REQUISITION_COMMENT_PN_PRINTTYPEALTERNATE).Value = LignesPN(IdxLigneINFOPN).ImpressionTypeAlternate
                        Exit For
                    End If

                Next IdxLigneINFOPN

            Next IdxLigneFG
        End If

    End Sub

    '************************************************************************************
    '**                         Récupération des paramètres d'impression               **
    '************************************************************************************
    Private Sub RecupParametresImpression()

        ' Rebuilds LignesPN from the comment-sheet rows that carry a line index and match a row of
        ' the main sheet. Each entry stores the main row's line id (IDLGN) instead of the index.
        ' IdxArray grows in step with the array, so entries stay contiguous.
        Dim IdxArray As Integer = 0 'Index utilisé pour incrémenter seulement si les valeurs recherchées sont trouvées
        Dim IdxLigneFG As Integer
        Dim IdxLigne As Integer

        'Récupération des paramètres d'impression
        LignesPN = Nothing 'Initialisation du tableau des commentaires

        'Parcours des lignes de composants
        For IdxLigneFG = 0 To FPS_REQUISITION_Sheet2.RowCount - 1

            'Si on trouve bien la dernière ligne du bloc de commentaires:
            If Not (FPS_REQUISITION_Sheet2.Cells(IdxLigneFG, Constantes.FPS_COL_PO_COMMENT_INDEXLIGNE).Value Is Nothing) Then

                'Parcours des lignes de composants du spread PO
                For IdxLigne = 0 To FPS_REQUISITION_Sheet1.RowCount - 1

                    'Recherche dans le tableau du spread PO de l'index global de ligne
                    If FPS_REQUISITION_Sheet2.Cells(IdxLigneFG, Constantes.FPS_COL_REQUISITION_COMMENT_PN_INDEXLIGNE).Value = FPS_REQUISITION_Sheet1.Cells(IdxLigne, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value Then
                        'Redim des infos lignespn
                        If LignesPN Is Nothing Then
                            ' The array grows by one element for each match; the first match
                            ' creates it with a single slot.
                            ReDim LignesPN(0)
                        Else
                            ReDim Preserve LignesPN(LignesPN.GetUpperBound(0) + 1)
                        End If

                        LignesPN(IdxArray) = New TalvoVia.CDevisClient.InfoslignePN()
                        LignesPN(IdxArray).IDLGN = FPS_REQUISITION_Sheet1.Cells(IdxLigne, SAVE_FPS_COL_REQUISITION_PN_IDLIGNE).Value

                        LignesPN(IdxArray).ImpressionCertification = FPS_REQUISITION_Sheet2.Cells(IdxLigneFG, Constantes.FPS_COL_REQUISITION_COMMENT_PN_PRINTCERTIF).Value
                        LignesPN(IdxArray).ImpressionCharacteristic = FPS_REQUISITION_Sheet2.Cells(IdxLigneFG, Constantes.FPS_COL_REQUISITION_COMMENT_PN_PRINTCARACT).Value
                        LignesPN(IdxArray).ImpressionEffectivity = FPS_REQUISITION_Sheet2.Cells(IdxLigneFG, Constantes.FPS_COL_REQUISITION_COMMENT_PN_PRINTEFFECTIVITY).Value
                        LignesPN(IdxArray).ImpressionHazMaterial = FPS_REQUISITION_Sheet2.Cells(IdxLigneFG, Constantes.FPS_COL_REQUISITION_COMMENT_PN_PRINTHAZMATERIAL).Value
                        LignesPN(IdxArray).ImpressionKit = FPS_REQUISITION_Sheet2.Cells(IdxLigneFG, Constantes.FPS_COL_REQUISITION_COMMENT_PN_PRINTKIT).Value
                        LignesPN(IdxArray).ImpressionOtherData = FPS_REQUISITION_Sheet2.Cells(IdxLigneFG, Constantes.FPS_COL_REQUISITION_COMMENT_PN_PRINTOTHERDATA).Value
                        LignesPN(IdxArray).ImpressionTypeAlternate = FPS_REQUISITION_Sheet2.Cells(IdxLigneFG, Constantes.FPS_COL_REQUISITION_COMMENT_PN_PRINTTYPEALTERNATE).Value

                        IdxArray += 1

                        ' Only the first main-sheet row with the same index is used for a given
                        ' comment row.
                        Exit For 'Sortie de la boucle de recherche lorsque l'index de ligne spread est trouvé dans CDeviscmd
                    End If
                Next IdxLigne

            End If
        Next IdxLigneFG

    End Sub

#End Region

    Private Sub InitSplitBar()

    End Sub

    '************************************************************
    '**                 InitChampsObligatoires                 **
    '************************************************************
    Private Sub InitChampsObligatoires()

        ' Marks the number and customer boxes with the compulsory-field colour.
        TBX_NUMBER.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD
        TBX_CUSTOMER.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD

    End Sub

    '************************************************************
    '**                 LigneSelect                            **
    '************************************************************
    Private Function LigneSelect() As Boolean

        ' Returns True as soon as a selected row is found. With no selected row, or an empty
        ' sheet, the function falls through to its default False.
        Dim i As Integer

        For i = 0 To FPS_REQUISITION_Sheet1.RowCount - 1
            If FPS_REQUISITION_Sheet1.Cells(i, SAVE_FPS_COL_REQUISITION_PN_SELECTION).Value = True Then
                LigneSelect = True
                Exit Function
            End If
        Next

    End Function

    '************************************************************
    '**                 Affichage des lignes                   **
    '************************************************************
    Private Overloads Sub AfficheLignes(Optional ByVal ModeAjout As Boolean = False, Optional ByVal indexDepart As Integer = 0, Optional ByRef SheetView As FarPoint.Win.Spread.SheetView = Nothing)

        'Déclaration des Variables
        Dim i As Integer
        ' Ends as the position of the line whose Rang equals the current line's RangParent.
        Dim pereKit As Integer
        ' Ends as the position of the line whose Rang equals that parent's RangKitParent; its PN
        ' names the sheet used.
        Dim SVcresus As Integer
        Dim indexOnglet As Integer
        Dim j As Integer

        ' With no lines nothing is shown, and the totals and consolidation button are not
        ' refreshed.
        If Not Requisition.Lignes Is Nothing Then

            'REDIM de la structure quantités gérant les lignes commandes du spread
            ReDim Preserve EtatsLignes(Requisition.Lignes.GetUpperBound(0))
            ReDim Preserve EtatsCommentaires(Requisition.Lignes.GetUpperBound(0))

            ' Without a sheet argument, lines go to the main sheet.
            If SheetView Is Nothing Then SheetView = FPS_REQUISITION_Sheet1

            ' A full redraw restarts RangNouvelleLigne at 1 and adds one per line, so after 5
            ' lines it is 6. Add mode leaves it as it was.
            If ModeAjout = False Then
                RangNouvelleLigne = 1
            End If
            'Affichage des lignes
            For i = indexDepart To Requisition.Lignes.GetUpperBound(0)
                AjouteColonnesCaracteristiques(i) 'Affichage des colonnes en fonctions des caracteristiques

                'Affectation de l'état
                If ModeAjout = True Then
                    ' Appended lines are marked changed; a full redraw marks every line unchanged.
                    EtatsLignes(i) = Etat.Change
                Else
                    RangNouvelleLigne = RangNouvelleLigne + 1
                    EtatsLignes(i) = Etat.Inchange
                End If

                'Test si ligne principale
                If LignePrincipale(i) And Not LigneComposant(i) Then
                    AfficheLignePrincipale(i, SheetView)
                ElseIf LigneInterchange(i) Then
                    ' Only a full redraw looks up a separate sheet for an interchange component;
                    ' in add mode it goes to the target sheet.
                    If Not ModeAjout Then
                        'Récupération du père du kit
                        If LigneInterchangeComposant(i) Then
                            'Récup du 1er père kit
                            For pereKit = 0 To Requisition.Lignes.GetUpperBound(0)
                                If Requisition.Lignes(pereKit).Rang = Requisition.Lignes(i).RangParent Then
                                    Exit For
                                End If
                            Next
                            'Récup du pere CRESUS
                            For SVcresus = 0 To Requisition.Lignes.GetUpperBound(0)
                                If Requisition.Lignes(SVcresus).Rang = Requisition.Lignes(pereKit).RangKitParent Then
                                    Exit For
                                End If
                            Next
                            'Utilisation de l'index du père cresus pour récupérer le PN
                            'Si l'onglet du PN existe
                            indexOnglet = Me.OngletExiste(Requisition.Lignes(SVcresus).PN)
                            If Not indexOnglet = -1 Then
                                'Affichage de la ligne sur l'onglet trouvé
                                AfficheLigneInterchange(i, FPS_REQUISITION.Sheets(indexOnglet))
                            Else
                                'Sinon création d'un onglet
                                AfficheLigneInterchange(i, FPS_REQUISITION.Sheets(AjouteSheetView(Requisition.Lignes(SVcresus).PN)))
                            End If
                        Else
                            AfficheLigneInterchange(i, SheetView)
                        End If
                    Else
                        AfficheLigneInterchange(i, SheetView)
                    End If
                ElseIf LigneComposant(i) Then
                    indexOnglet = Me.OngletExiste(Requisition.Lignes(0).PN)
                    If Not indexOnglet = -1 Then
                        AfficheLignePrincipale(i, FPS_REQUISITION.Sheets(indexOnglet))
                    Else
                        AfficheLignePrincipale(i, FPS_REQUISITION.Sheets(AjouteSheetView(Requisition.Lignes(0).PN)))
                    End If
                End If

                If Not Requisition.Lignes(i).Commentaires Is Nothing Then
                    ' Each line's comment-state array is sized to its comments and reset to
                    ' unchanged, whatever the add mode.
                    ReDim Preserve EtatsCommentaires(i)(Requisition.Lignes(i).Commentaires.GetUpperBound(0))
                    For j = 0 To Requisition.Lignes(i).Commentaires.GetUpperBound(0)
                        EtatsCommentaires(i)(j) = Etat.Inchange
                    Next
                End If

            Next

            ' Adding lines flags the requisition as modified and asks for the comments to be
            ' refreshed.
            If ModeAjout Then
                ChangementRequisition = True
                SetChangement(True)
                RefreshComment = True
            End If

            'Affichages des numéros de lignes des spread
            For j = 0 To FPS_REQUISITION.Sheets.Count - 1
                ' Every sheet except the one at index 1 gets item numbers.
                If Not j = 1 Then AfficheNumeroItem(FPS_REQUISITION.Sheets(j))
            Next

            ' Totals are recomputed once after all lines are placed, so they reflect the rows just
            ' drawn; the consolidation button is then initialised.
            CalculMontantTotalHT()

            InitBtnConsolidation()

        End If

    End Sub

End Class
