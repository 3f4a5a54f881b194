' Loads a request for quotation from the web service and lays it out on the form: header fields,
' one tab per supplier quote, and the request lines in the spread sheets. GetGeneralInfos fills
' GeneralRFQ, which AfficheGeneralInfos then reads; it also rebuilds the RFQ id array and the
' supplier tabs, then calls AfficheLignes. AfficheLignes sends each line to the main sheet or to a
' sheet named after its kit PN, and AfficheLignePrincipale inserts rows by rank, shifting ranks in
' GeneralRFQ.Lignes and grouping consecutive rows of the same PN. GeneralRFQ, EtatsLignes,
' EtatsCommentaires and RangNouvelleLigne are shared by these methods, and every scan over the
' sheets leaves sheet index 1 out.
Option Explicit On
Option Infer Off
Imports FarPoint.Win.Spread
Imports SPM_WPF
Imports TalvoVia

Partial Public Class FRM_RFQ
    Inherits System.Windows.Forms.Form
    Implements SPM.I_MdiDocument

#Region "Propriétés"

    'Index des colonnes du spread 

#End Region

#Region "Méthodes"
    ''' <summary>
    ''' Only acts when the row's kit cell is True. It then looks for the kit's own sheet among
    ''' sheets from index 2 up, matching the sheet name to the row's PN. It selects the whole sheet
    ''' so RemovePNRFQ works on every row, then removes the sheet. The loop exits right after
    ''' RemoveAt, so later sheet indexes are never read after the shift.
    ''' </summary>
    Private Function SupprimerKit(ByVal SheetView As SheetView, ByVal indexLigne As Integer)
        If SheetView.Cells(indexLigne, SAVE_FPS_COL_RFQ_KIT).Value = True Then
            If FPS_RFQ.Sheets.Count > 2 Then
                For I As Integer = 2 To FPS_RFQ.Sheets.Count - 1
                    If FPS_RFQ.Sheets(I).SheetName = SheetView.Cells(indexLigne, SAVE_FPS_COL_RFQ_PN).Value Then
                        FPS_RFQ.Sheets(I).AddSelection(0, 0, FPS_RFQ.Sheets(I).RowCount, FPS_RFQ.Sheets(I).ColumnCount)
                        RemovePNRFQ(FPS_RFQ.Sheets(I), False)
                        FPS_RFQ.Sheets.RemoveAt(I)
                        Exit For
                    End If
                Next
            End If

        End If
    End Function
    Private Sub GetGeneralInfos()
        Try
            ' RFQ(0) is the id used to fetch the global infos. The result replaces GeneralRFQ,
            ' which every display method below reads.
            GeneralRFQ = webRFQ.getInfosGlobal(RFQ(0), "RFQ_PN", User.IDUser)

            ' Only reached if the fetch succeeded, so a failed load is never added to the recent
            ' documents.
            CLastDocumentsManager.getInstance.addDocuments(GeneralRFQ.Numero, TypeDocument.RFQ)
        Catch ex As Exception
            ' Any failure is shown in a modal error dialog with the stack trace, and the dialog is
            ' disposed once closed. GeneralRFQ then keeps whatever value it had before.
            Dim FRM As New FRM_Erreur(ressource.GetString("Error_GettingRFQInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_RFQ"), FRM_Erreur.MessageErreurIcone.Error)
            FRM.ShowDialog()
            FRM.Dispose()
        End Try
    End Sub
    Private Sub AfficheGeneralInfos()
        Dim d As Object
        Dim ds As DataSet
        Me.Text = Me.Text & " -- " & GeneralRFQ.Numero & ""

        Me.TBX_NUMBER.Text = GeneralRFQ.Numero

        ' A site id of 0 leaves the combo as it is.
        If GeneralRFQ.IDSite <> 0 Then
            ' Selects each item in turn until its SelectedValue equals the site id. If nothing
            ' matches, the last item stays selected.
            For Each d In Me.CBX_SITE.Items
                Me.CBX_SITE.SelectedItem = d
                If Me.CBX_SITE.SelectedValue = GeneralRFQ.IDSite Then Exit For
            Next
        End If

        Try
            ds = webRFQ.getListeRFQ(RFQ(0))
            ' The RFQ array is resized to one slot per supplier quote row. Element 0 is kept
            ' during the resize and then overwritten by row 0. With no rows, the array ends up
            ' empty.
            ReDim Preserve Me.RFQ(ds.Tables(0).Rows.Count - 1)

            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                Me.RFQ(i) = ds.Tables(0).Rows(i)("IDDEVISFOUR")
                ' One tab is added per supplier, built from the supplier id, code and name in that
                ' order. SetRefreshNeeded and CalculMontantFrais later read Tag(0) of a tab as the
                ' supplier id.
                AjouteOnglet(New Object() {ds.Tables(0).Rows(i)("IDFOUR"), ds.Tables(0).Rows(i)("CODE"), ds.Tables(0).Rows(i)("NOM")}, False)
            Next
        Catch ex As Exception
            Dim FRM As New FRM_Erreur(ressource.GetString("Error_GettingRFQInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_RFQ"), FRM_Erreur.MessageErreurIcone.Error)
            FRM.ShowDialog()
            FRM.Dispose()
        End Try

        ' Runs even when loading the supplier list failed, so the lines are still shown.
        AfficheLignes()
    End Sub

    ''' <summary>
    ''' Tab 0 is skipped. Only the first tab whose Tag(0) equals the supplier id is flagged to
    ''' refresh.
    ''' </summary>
    Private Sub SetRefreshNeeded(ByVal IDFournisseur As Integer)
        If Me.TAB_RFQ.TabPages.Count > 1 Then
            For i As Integer = 1 To Me.TAB_RFQ.TabPages.Count - 1
                If Me.TAB_RFQ.TabPages(i).Tag(0) = IDFournisseur Then
                    CType(Me.TAB_RFQ.TabPages(i).Controls(0), CTabRFQ).GetSetRefreshNeeded = True
                    Exit For
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Totals the fees of one request line, converted into the currency of the spread row, and
    ''' writes the total into that row's costs cell.
    ''' </summary>
    Private Sub CalculMontantFrais(ByVal indexLigneRFQ As Integer, ByVal indexLigneSpread As Integer, ByVal indexSheetView As Integer)
        Dim I As Integer
        Dim IndexOngletFournisseur As Integer
        Dim MontantFrais As Decimal

        If Not GeneralRFQ.Lignes(indexLigneRFQ).Frais Is Nothing Then
            MontantFrais = 0
            ' Finds the tab of the row's supplier so that its exchange rate can be used. If no tab
            ' matches, IndexOngletFournisseur stays 0 and tab 0's control is cast instead.
            For I = 1 To TAB_RFQ.TabPages.Count - 1
                ' The supplier is read from the sheet given by indexSheetView.
                If CInt(TAB_RFQ.TabPages(I).Tag(0)) = FPS_RFQ.Sheets(indexSheetView).Cells(indexLigneSpread, SAVE_FPS_COL_RFQ_IDVENDOR).Value Then
                    IndexOngletFournisseur = I
                    Exit For
                End If
            Next

            ' Each fee is converted from its own currency id into the row's currency cell, using
            ' the supplier tab's rate.
            For I = 0 To GeneralRFQ.Lignes(indexLigneRFQ).Frais.GetUpperBound(0)
                MontantFrais = MontantFrais + _
                                    ConversionDevise(GeneralRFQ.Lignes(indexLigneRFQ).Frais(I).Valeur, _
                                                     GeneralRFQ.Lignes(indexLigneRFQ).Frais(I).IDDevise, _
                                                     CInt(FPS_RFQ.Sheets(indexSheetView).Cells(indexLigneSpread, SAVE_FPS_COL_RFQ_CURRENCY).Value), _
                                                    CType(TAB_RFQ.TabPages(IndexOngletFournisseur).Controls(0), CTabRFQ).GetTauxChange, _
                                                    True)
            Next

            ' A total of 0 leaves the cell untouched. For example, fees that convert to 10 and -10
            ' keep the previous cost value.
            If MontantFrais <> 0 Then
                FPS_RFQ.Sheets(indexSheetView).Cells(indexLigneSpread, SAVE_FPS_COL_RFQ_COSTS).Value = MontantFrais
            End If

        End If

    End Sub
    ''' <summary>
    ''' The row's INDEX cell gives the position in GeneralRFQ.Lignes whose certifications are shown
    ''' in the row's certification cell.
    ''' </summary>
    Private Sub AfficheCertifications(ByVal IndexSheetView As Integer, ByVal IndexLigneSpread As Integer)
        afficheCertif(FPS_RFQ.Sheets(IndexSheetView).Cells(IndexLigneSpread, SAVE_FPS_COL_RFQ_CERTIFICATION), GeneralRFQ.Lignes(FPS_RFQ.Sheets(IndexSheetView).Cells(IndexLigneSpread, SAVE_FPS_COL_RFQ_INDEX).Value).certif)
    End Sub
    Private Sub InitChampsObligatoires()
        TBX_NUMBER.BackColor = K_COLOR_FORM_COMPULSORYFIELD
    End Sub
  
    ''' <summary>
    ''' Shows lines from indexDepart to the end. In add mode they are marked Change; otherwise they
    ''' are marked Inchange and the rank counter is rebuilt. SheetView is ByRef, so a caller passing
    ''' Nothing gets the main sheet back.
    ''' </summary>
    Private Sub AfficheLignes(Optional ByVal ModeAjout As Boolean = False, Optional ByVal indexDepart As Integer = 0, Optional ByRef SheetView As SheetView = Nothing)
        Dim i As Integer
        Dim indexSheetView As Integer

        If Not GeneralRFQ.Lignes Is Nothing Then
            ' State arrays grow to one entry per line, and existing entries are kept.
            ReDim Preserve EtatsLignes(GeneralRFQ.Lignes.GetUpperBound(0))
            ReDim Preserve EtatsCommentaires(GeneralRFQ.Lignes.GetUpperBound(0))
            ' DONNE ETAT INCHANGE AUX LIGNES DEJA DANS LA RFQ
            If SheetView Is Nothing Then SheetView = FPS_RFQ_Sheet1
            ' Outside add mode the counter restarts at 1 and grows by 1 per line shown. Loading 3
            ' lines from index 0 leaves RangNouvelleLigne at 4.
            If Not ModeAjout Then RangNouvelleLigne = 1

            ' AFFICHE LES LIGNES, METS LES CARACS DANS SPREAD
            For i = indexDepart To GeneralRFQ.Lignes.GetUpperBound(0)
                AjouteColonnesCaracteristiques(i)
                If ModeAjout Then
                    EtatsLignes(i) = Etat.Change
                Else
                    RangNouvelleLigne = RangNouvelleLigne + 1
                    EtatsLignes(i) = Etat.Inchange
                End If
                ' Main lines that are not kit components go on the given sheet. Interchange lines
                ' and components are handled below.
                If LignePrincipale(i) And Not LigneComposant(i) Then
                    AfficheLignePrincipale(i, SheetView)
                ElseIf LigneInterchange(i) Then
                    If Not ModeAjout Then
                        ' An interchange of a component is placed on its kit's sheet. It goes
                        ' through two lookups: the line whose Rang equals this line's RangParent,
                        ' then the line whose Rang equals that line's RangKitParent.
                        If LigneInterchangeComposant(i) Then
                            ' trouver l'index de la ligne en pn
                            ' trouver l'index du Kit 
                            ' ajout de la ligne (sheetview.ligneInterchange)
                            Dim indexLignePN As Integer
                            Dim indexLigneKit As Integer
                            For iLigne As Integer = 0 To GeneralRFQ.Lignes.GetUpperBound(0)
                                If CInt(GeneralRFQ.Lignes(iLigne).Rang) = CInt(GeneralRFQ.Lignes(i).RangParent) Then
                                    indexLignePN = iLigne
                                    Exit For
                                End If
                            Next

                            'on cherche la ligne kit
                            For iLigne As Integer = 0 To GeneralRFQ.Lignes.GetUpperBound(0)
                                If CInt(GeneralRFQ.Lignes(iLigne).Rang) = CInt(GeneralRFQ.Lignes(indexLignePN).RangKitParent) Then
                                    indexLigneKit = iLigne
                                    Exit For
                                End If
                            Next

                            'on cherche la spreadsheet où l'affichée
                            indexSheetView = OngletExiste(GeneralRFQ.Lignes(indexLigneKit).PN)
                            ' OngletExiste returns -1 when no sheet carries the kit PN. In that
                            ' case a sheet is created and its index is used.
                            If Not indexSheetView = -1 Then
                                AfficheLigneInterchange(i, FPS_RFQ.Sheets(indexSheetView))
                            Else
                                indexSheetView = AjouteSheetView(GeneralRFQ.Lignes(indexLigneKit).PN)
                                AfficheLigneInterchange(i, FPS_RFQ.Sheets(indexSheetView))
                            End If

                        Else
                            AfficheLigneInterchange(i, SheetView)
                        End If
                    Else
                        AfficheLigneInterchange(i, SheetView)
                    End If
                ElseIf LigneComposant(i) Then
                    ' trouver l'index de la ligne kit
                    'idem qu'avant
                    Dim indexLigneKit As Integer
                    ' A component's kit is the line whose Rang equals its RangKitParent. The
                    ' component is shown as a main line on the kit's sheet, which is created if
                    ' missing.
                    For iLigne As Integer = 0 To GeneralRFQ.Lignes.GetUpperBound(0)
                        If CInt(GeneralRFQ.Lignes(iLigne).Rang) = CInt(GeneralRFQ.Lignes(i).RangKitParent) Then
                            indexLigneKit = iLigne
                            Exit For
                        End If
                    Next
                    indexSheetView = OngletExiste(GeneralRFQ.Lignes(indexLigneKit).PN)
                    If Not indexSheetView = -1 Then
                        AfficheLignePrincipale(i, FPS_RFQ.Sheets(indexSheetView))
                    Else
                        indexSheetView = AjouteSheetView(GeneralRFQ.Lignes(indexLigneKit).PN)
                        AfficheLignePrincipale(i, FPS_RFQ.Sheets(indexSheetView))
                    End If


                End If

                If Not GeneralRFQ.Lignes(i).Commentaires Is Nothing Then
                    ' Every comment of each shown line starts as Inchange, in add mode too.
                    ReDim Preserve EtatsCommentaires(i)(GeneralRFQ.Lignes(i).Commentaires.GetUpperBound(0))
                    For j As Integer = 0 To GeneralRFQ.Lignes(i).Commentaires.GetUpperBound(0)
                        EtatsCommentaires(i)(j) = Etat.Inchange
                    Next
                End If
            Next
            ' Added lines set the form's Changement flag.
            If ModeAjout Then Changement = True
            ' SPREAD RFQ
            For i = 0 To FPS_RFQ.Sheets.Count - 1
                If i <> 1 Then
                    ' Item numbers are recomputed on every sheet except index 1, after all rows
                    ' are placed.
                    AfficheNumeroItem(FPS_RFQ.Sheets(i))
                End If
            Next
        End If         
    End Sub

    ''' <summary>
    ''' Inserts one line in rank order and returns 0, 1 when the row joins an existing split group
    ''' of the same PN, or 2 when it creates a new group.
    ''' </summary>
    Private Function AfficheLignePrincipale(ByVal indexLigne As Integer, ByRef SheetView As SheetView) As Integer
        Dim IndexLigneSpread As Integer
        Dim indexLigneTraiteeTemp As Integer
        Dim indexSheetView As Integer
        Dim indexLigneSpreadTemp As Integer

        'CHERCHE L'INDEX LIGNE POUR L'INSERTION
        If SheetView.RowCount > 0 Then
            ' Walks down the rows. Rows with INDEX -1 are incomplete and are skipped, as are lines
            ' of lower rank. The walk stops at the first line whose rank is equal or higher, or at
            ' the end of the sheet.
            While IndexLigneSpread <> SheetView.RowCount
                If SheetView.Cells(IndexLigneSpread, SAVE_FPS_COL_RFQ_INDEX).Value = -1 Then
                    'Lignes incomplètes
                    IndexLigneSpread = IndexLigneSpread + 1
                ElseIf GeneralRFQ.Lignes(SheetView.Cells(IndexLigneSpread, SAVE_FPS_COL_RFQ_INDEX).Value).Rang < GeneralRFQ.Lignes(indexLigne).Rang Then
                    IndexLigneSpread = IndexLigneSpread + 1
                Else
                    ' If that row is a split row under a group header, the new row goes above the
                    ' header so the group stays together.
                    If LigneSplit(IndexLigneSpread, SheetView) AndAlso LigneGroupe(IndexLigneSpread - 1, SheetView) Then
                        IndexLigneSpread = IndexLigneSpread - 1
                    End If
                    Exit While
                End If
            End While
        End If

        'VERIFIE TOUS LES ONGLETS
        For indexSheetView = 0 To FPS_RFQ.Sheets.Count - 1
            If indexSheetView <> 1 Then
                For indexLigneSpreadTemp = 0 To FPS_RFQ.Sheets(indexSheetView).RowCount - 1
                    If FPS_RFQ.Sheets(indexSheetView).Cells(indexLigneSpreadTemp, SAVE_FPS_COL_RFQ_INDEX).Value <> -1 Then
                        'DECALER LE RANG PARENT
                        If GeneralRFQ.Lignes(FPS_RFQ.Sheets(indexSheetView).Cells(indexLigneSpreadTemp, SAVE_FPS_COL_RFQ_INDEX).Value).RangParent >= GeneralRFQ.Lignes(indexLigne).Rang Then
                            GeneralRFQ.Lignes(FPS_RFQ.Sheets(indexSheetView).Cells(indexLigneSpreadTemp, SAVE_FPS_COL_RFQ_INDEX).Value).RangParent += 1
                            FPS_RFQ.Sheets(indexSheetView).Cells(indexLigneSpreadTemp, SAVE_FPS_COL_RFQ_IDLIGNEPARENT).Value += 1
                            EtatsLignes(FPS_RFQ.Sheets(indexSheetView).Cells(indexLigneSpreadTemp, SAVE_FPS_COL_RFQ_INDEX).Value) = Etat.Change
                        End If
                        'DECALER UN RANG
                        If GeneralRFQ.Lignes(FPS_RFQ.Sheets(indexSheetView).Cells(indexLigneSpreadTemp, SAVE_FPS_COL_RFQ_INDEX).Value).Rang >= GeneralRFQ.Lignes(indexLigne).Rang Then
                            GeneralRFQ.Lignes(FPS_RFQ.Sheets(indexSheetView).Cells(indexLigneSpreadTemp, SAVE_FPS_COL_RFQ_INDEX).Value).Rang += 1
                            EtatsLignes(FPS_RFQ.Sheets(indexSheetView).Cells(indexLigneSpreadTemp, SAVE_FPS_COL_RFQ_INDEX).Value) = Etat.Change
                        End If
                    End If
                Next
            End If
        Next

        SheetView.Rows.Add(IndexLigneSpread, 1)

        SheetView.Rows(IndexLigneSpread).BackColor = K_COLOR_SPREAD_MAINPNROWBACKCOLOR
        SheetView.Cells(IndexLigneSpread, SAVE_FPS_COL_RFQ_PN).Value = GeneralRFQ.Lignes(indexLigne).PN

        If IndexLigneSpread <> 0 Then
            indexLigneTraiteeTemp = IndexLigneSpread - 1
            ' Steps back to the nearest main, non-split row, stopping at row 0. That row's IDPN
            ' decides the border.
            While Not LignePrincipale(indexLigneTraiteeTemp, SheetView) Or LigneSplit(indexLigneTraiteeTemp, SheetView)
                If indexLigneTraiteeTemp <> 0 Then
                    indexLigneTraiteeTemp = indexLigneTraiteeTemp - 1
                Else
                    Exit While
                End If
            End While

            ' The same PN gets a thin top border. A different PN gets a medium one, which visually
            ' separates the PNs.
            If SheetView.Cells(indexLigneTraiteeTemp, SAVE_FPS_COL_RFQ_IDPN).Value = GeneralRFQ.Lignes(indexLigne).IDPN Then
                SheetView.Rows(IndexLigneSpread).Border = BordureFineTop
            Else
                SheetView.Rows(IndexLigneSpread).Border = BordureMoyenneTop
            End If
        End If

        AfficheInfosCommunesLigne(indexLigne, IndexLigneSpread, SheetView)
        
        If IndexLigneSpread > 0 Then
            ' Grouping only applies when the row above holds a main line with the same PN.
            If LignePrincipale(CInt(SheetView.Cells(IndexLigneSpread - 1, SAVE_FPS_COL_RFQ_INDEX).Value)) Then
                If GeneralRFQ.Lignes(SheetView.Cells(IndexLigneSpread - 1, SAVE_FPS_COL_RFQ_INDEX).Value).PN = GeneralRFQ.Lignes(indexLigne).PN Then
                    If LigneSplit(IndexLigneSpread - 1, SheetView) Then
                        ' Extends the existing group's spans by one row, unless the next row is
                        ' also split. In that case the new row sits inside the group, which
                        ' already covers it.
                        If Not (IndexLigneSpread <> SheetView.RowCount - 1 AndAlso LigneSplit(IndexLigneSpread + 1, SheetView)) Then
                            'cherche l'index de la ligne non split precedente
                            Dim indexLigneNonSplitPrecedente As Integer
                            indexLigneNonSplitPrecedente = IndexLigneSpread - 1
                            Do While LigneSplit(indexLigneNonSplitPrecedente, SheetView)
                                indexLigneNonSplitPrecedente = indexLigneNonSplitPrecedente - 1
                            Loop
                            ' The selection span starts on the first split row and the header span
                            ' starts on the group row above it, so both grow from there.
                            SheetView.Cells(indexLigneNonSplitPrecedente + 1, SAVE_FPS_COL_RFQ_SELECTION).RowSpan += 1
                            SheetView.RowHeader.Cells(indexLigneNonSplitPrecedente, 0).RowSpan += 1

                        End If

                        ' A new member of a group follows the visibility of the row above it.
                        SheetView.Rows(IndexLigneSpread).Visible = SheetView.Rows(IndexLigneSpread - 1).Visible
                        AfficheLignePrincipale = 1
                    Else
                        ' The previous row becomes the group row. The new line is then treated as
                        ' one row lower, and the row two above it gets the group infos.
                        AfficheLigneGroupe(IndexLigneSpread - 1, SheetView, 3)
                        IndexLigneSpread = IndexLigneSpread + 1
                        AfficheInfosLigneGroupe(indexLigne, IndexLigneSpread - 2, SheetView)
                        ' Merges the selection-to-characteristic columns over the two split rows,
                        ' starting at the earlier row.
                        SheetView.AddSpanCell(IndexLigneSpread - 1, _
                                                        SAVE_FPS_COL_RFQ_SELECTION, _
                                                        2, _
                                                        SAVE_FPS_COL_RFQ_CHARACTERISTIC - SAVE_FPS_COL_RFQ_SELECTION)
                        AfficheLigneSplit(IndexLigneSpread - 1, SheetView)
                        AfficheLignePrincipale = 2
                    End If

                    ' In both grouping cases the new row is marked split.
                    AfficheLigneSplit(IndexLigneSpread, SheetView)
                End If
            End If
        End If
    End Function
 
#End Region

End Class
