' Saves a customer invoice edited in spread grids, shows its lines with split lines grouped under
' a header row, and keeps the totals excluding tax, including tax, paid and still due in text
' boxes. Each grid row points to its element in Facture.Lignes, Frais or Paiements through an
' index cell, where -1 marks a group header row. The Etats arrays hold one state per element, in
' the same order as those element arrays. Saving snapshots the invoice, the index cells and the
' states, then strips every unchanged element so only changed ones are sent. If the save fails,
' the snapshots are restored; a provisional save reloads the lines instead. Totals are chained:
' excluding tax, then including tax, then due.
Imports SPM_Core.Module1
Imports TalvoVia
Imports FarPoint.Win.Spread

Partial Public Class frm_customerInvoice
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Déclaration des variables systèmes"
#Region "Variables-objets"


    'Gestion de l'état des objets.

#End Region

#End Region

#Region "Save and restore Informations"
    ''' <summary>
    ''' Removes every element whose state is Inchange from the lines, costs and payments, so only
    ''' new or changed elements remain for EnregistreFacture. The grid rows stay in place; only
    ''' their index cells are renumbered.
    ''' </summary>
    Private Sub RetireElementsInchanges()
        Dim k As Integer
        Dim i As Integer
        Dim l As Integer
        Dim m As Integer

        ' k counts the removals so far, and i - k is the current position in the shrinking array.
        ' Example: states [Inchange, Change, Inchange]. At i=0, element 0 is removed and k becomes
        ' 1. At i=1, position 0 is Change and is kept. At i=2, position 1 is removed, leaving
        ' [Change].
        k = 0 'sert de compteur pour la mise à jour des indices des tableaux Etats (suppression d'éléments au cours de la boucle)
        If Facture.Lignes IsNot Nothing Then
            ' A For loop evaluates its upper bound once, so this is the original count. That is
            ' why the shift by k is needed.
            For i = 0 To EtatsLignes.GetUpperBound(0)
                If EtatsLignes(i - k) = Etat.Inchange Then
                    RetireLignesTableau(FPS_INVOICE_Sheet1, i - k)
                    k = k + 1
                End If
            Next i
        End If

        k = 0 'sert de compteur pour la mise à jour des indices des tableaux Etats (suppression d'éléments au cours de la boucle)
        If Facture.Frais IsNot Nothing Then
            For l = 0 To EtatsFrais.GetUpperBound(0)
                If EtatsFrais(l - k) = Etat.Inchange Then
                    RetireFraisTableau(l - k)
                    k = k + 1
                End If
            Next l
        End If

        k = 0 'sert de compteur pour la mise à jour des indices des tableaux Etats (suppression d'éléments au cours de la boucle)
        If Facture.Paiements IsNot Nothing Then
            For m = 0 To EtatsPaiements.GetUpperBound(0)
                If EtatsPaiements(m - k) = Etat.Inchange Then
                    RetirePaiementTableau(m - k)
                    k = k + 1
                End If
            Next m
        End If
    End Sub

    ''' <summary>
    ''' Removes line number index from Facture.Lignes and EtatsLignes by shifting later elements
    ''' down one place. Index cells that point past it are decremented, so they keep pointing at the
    ''' same line.
    ''' </summary>
    Private Sub RetireLignesTableau(ByVal SheetView As SheetView, ByVal index As Integer)
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim cell As Cell

        ' Sheet 1 is skipped. Group header rows hold -1, which is never greater than a valid
        ' index, so they are left as they are.
        For j = 0 To FPS_INVOICE.Sheets.Count - 1
            If Not (j = 1) Then
                For k = 0 To FPS_INVOICE.Sheets(j).RowCount - 1
                    If FPS_INVOICE.Sheets(j).Cells(k, SAVE_FPS_COL_INVOICE_INDEX).Value > index Then
                        cell = FPS_INVOICE.Sheets(j).Cells(k, SAVE_FPS_COL_INVOICE_INDEX)
                        cell.Value = cell.Value - 1
                    End If
                Next k
            End If
        Next j

        ' Shifts lines and states together, so the states stay in step with the lines they
        ' describe.
        For i = index + 1 To Facture.Lignes.GetUpperBound(0)
            Facture.Lignes(i - 1) = Facture.Lignes(i)
            EtatsLignes(i - 1) = EtatsLignes(i)
        Next i

        ' ReDim Preserve cannot give a zero-length array, so removing the last remaining element
        ' leaves the array as Nothing.
        If Facture.Lignes.GetUpperBound(0) > 0 Then
            ReDim Preserve Facture.Lignes(Facture.Lignes.GetUpperBound(0) - 1)
        Else : Facture.Lignes = Nothing
        End If

        If EtatsLignes.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsLignes(EtatsLignes.GetUpperBound(0) - 1)
        Else
            EtatsLignes = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same removal as for lines, applied to the global costs grid, Facture.Frais and EtatsFrais.
    ''' </summary>
    Private Sub RetireFraisTableau(ByVal index As Integer)
        Dim i As Integer
        Dim j As Integer
        Dim cell As Cell

        For i = 0 To FPS_COSTS_Sheet1.RowCount - 1
            If FPS_COSTS_Sheet1.Cells(i, FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_INDEX).Value > index Then
                cell = FPS_COSTS_Sheet1.Cells(i, FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_INDEX)
                cell.Value = cell.Value - 1
            End If
        Next i

        For j = index + 1 To Facture.Frais.GetUpperBound(0)
            Facture.Frais(j - 1) = Facture.Frais(j)
            EtatsFrais(j - 1) = EtatsFrais(j)
        Next j

        If Facture.Frais.GetUpperBound(0) > 0 Then
            ReDim Preserve Facture.Frais(Facture.Frais.GetUpperBound(0) - 1)
        Else
            Facture.Frais = Nothing
        End If

        If EtatsFrais.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsFrais(EtatsFrais.GetUpperBound(0) - 1)
        Else
            EtatsFrais = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same removal as for lines, applied to the payments grid, Facture.Paiements and
    ''' EtatsPaiements.
    ''' </summary>
    Private Sub RetirePaiementTableau(ByVal index As Integer)
        Dim i As Integer
        Dim j As Integer
        Dim cell As Cell

        For i = 0 To FPS_PAYMENT_Sheet1.RowCount - 1
            If FPS_PAYMENT_Sheet1.Cells(i, FPS_COL_CUSTOMERINVOICE_PAYMENT_INDEX).Value > index Then
                cell = FPS_PAYMENT_Sheet1.Cells(i, FPS_COL_CUSTOMERINVOICE_PAYMENT_INDEX)
                cell.Value = cell.Value - 1
            End If
        Next i

        For j = index + 1 To Facture.Paiements.GetUpperBound(0)
            Facture.Paiements(j - 1) = Facture.Paiements(j)
            EtatsPaiements(j - 1) = EtatsPaiements(j)
        Next j

        If Facture.Paiements.GetUpperBound(0) > 0 Then
            ReDim Preserve Facture.Paiements(Facture.Paiements.GetUpperBound(0) - 1)
        Else
            Facture.Paiements = Nothing
        End If

        If EtatsPaiements.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsPaiements(EtatsPaiements.GetUpperBound(0) - 1)
        Else
            EtatsPaiements = Nothing
        End If
    End Sub
#End Region

#Region "Enregistrement"
    ''' <summary>
    ''' Validates and saves the invoice, and returns True only if validation and the server save
    ''' both succeed. A provisional save reopens the form in modification mode with the lines
    ''' reloaded. A failed save puts back the invoice, states and index cells as they were before
    ''' the unchanged elements were stripped.
    ''' </summary>
    Private Function EnregistreInvoice(ByVal EnregistrementProvisoire As Boolean) As Boolean
        Dim mustGenerateCaract As Boolean = False
        ' In advancement mode the characteristics message is shown after a successful save.
        If m_ModeOuverture = ModeOuverture.Avancement Then
            'On accepte de générer les caracteristiques si on est en mode avancement pour ne pas bloquer l utilisateur
            mustGenerateCaract = True
        End If

        ' Kept True during the save so the change handlers do not react to the grid and text edits
        ' made here.
        ChargementEnCours = True 'gère le rafraichissement (empêche d'exécuter des blocs de code lors des modifications de texte...)
        Dim IsSuccess As Boolean = True


        InitErrorProvider()


        ' And, not AndAlso, so both checks always run, even when the mandatory-field check fails.
        If (VerifChampsObligatoires() And ValidateFacture()) Then

            DebutAttente()

            MiseAJourClasseFacture()

            ' The copy and the two snapshots must be taken before RetireElementsInchanges, because
            ' it rewrites Facture, the state arrays and the index cells.
            FactureSave = CopyObject(Facture)
            SaveIndex()

            SaveEtats()

            'Retire des tableaux les lignes inchangées
            RetireElementsInchanges()

            'Sauve la facture dans la couche serveur.
            If EnregistreFacture() Then

                ' After a provisional save the form continues as an opened invoice, and the change
                ' flags are cleared so SaveDocument does not ask again.
                If EnregistrementProvisoire Then

                    m_ModeOuverture = ModeOuverture.Modification
                    InitMenus()
                    InitModeOuverture()
                    ReinitBooleensChangement()

                    'Vide les informations d'envoi
                    If Not Facture.InfosEnvoi Is Nothing Then
                        Facture.InfosEnvoi.DateEnvoi = Nothing
                        Facture.InfosEnvoi.IDOperateur = Nothing
                        Facture.InfosEnvoi.Methode = Nothing
                        Facture.InfosEnvoi.Remarque = Nothing
                    Else : Facture.InfosEnvoi = New CCustomerInvoice.SEnvoi
                    End If

                    'recherche les nouveaux index donnés aux lignes/frais sauvegardés --> on va recharger le dataset avec - de risques d'erreur
                    Try
                        ' The saved lines may now carry indexes given by the server, so the grid
                        ' is emptied and every line is displayed again from the reloaded invoice.
                        ' ChargementEnCours is set again because this step can run after it was
                        ' cleared.
                        GetGeneralInfos()
                        ChargementEnCours = True
                        FPS_INVOICE_Sheet1.RowCount = 0
                        AfficheLignes()
                        ChargementEnCours = False
                    Catch ex As Exception
                        Dim FRM As New FRM_Erreur(ressource.GetString("Error_GettingInvoiceInfo"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_CustomerInvoice"), FRM_Erreur.MessageErreurIcone.Error)
                        FRM.ShowDialog()
                        FRM.Dispose()
                    End Try

                End If

            Else
                'Si l'enregistrement ne s'est pas passé, on retombe sur les backup.
                Facture = FactureSave
                ' The states and index cells are restored together with the invoice, so the grid
                ' rows point at the same elements as before the save.
                RestaurationEtats()
                RestaurationIndex()

                IsSuccess = False
            End If
            FinAttente(False)
        Else
            IsSuccess = False
            MessageBox.Show(ressource.GetString("Message_CantBeSaved"), ressource.GetString("Title_CustomerInvoice"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ChargementEnCours = False

        'finalement on ne génère pas les caracteristique a l'enregistrement
        If IsSuccess AndAlso mustGenerateCaract Then
            ' Shown only after a successful save in advancement mode.
            MsgBox("Information_GenerateCaract", "Title_GenerateCaract", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        Return IsSuccess
    End Function

    Private Sub ReinitBooleensChangement()
        Changement = False
        ChangementListeCommande = False
    End Sub
#End Region

#Region "Save and retore index"
    ''' <summary>
    ''' Copies the index cell of every row of the three grids, including the -1 of group rows. This
    ''' lets RestaurationIndex undo the renumbering made by the Retire methods. An empty grid gives
    ''' an empty array.
    ''' </summary>
    Private Sub SaveIndex()
        Dim i As Integer

        ReDim IndexLigne(FPS_INVOICE_Sheet1.RowCount - 1)

        For i = 0 To FPS_INVOICE_Sheet1.RowCount - 1
            IndexLigne(i) = FPS_INVOICE_Sheet1.Cells(i, SAVE_FPS_COL_INVOICE_INDEX).Value
        Next

        ReDim IndexFrais(FPS_COSTS_Sheet1.RowCount - 1)

        For i = 0 To FPS_COSTS_Sheet1.RowCount - 1
            IndexFrais(i) = FPS_COSTS_Sheet1.Cells(i, FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_INDEX).Value
        Next

        ReDim IndexPaiement(FPS_PAYMENT_Sheet1.RowCount - 1)

        For i = 0 To FPS_PAYMENT_Sheet1.RowCount - 1
            IndexPaiement(i) = FPS_PAYMENT_Sheet1.Cells(i, FPS_COL_CUSTOMERINVOICE_PAYMENT_INDEX).Value
        Next
    End Sub

    ''' <summary>
    ''' Clones the state arrays, so the removals made during the save leave the backups untouched. A
    ''' Nothing array leaves its backup as it was.
    ''' </summary>
    Private Sub SaveEtats()
        If Not EtatsLignes Is Nothing Then

            EtatsLignesSave = EtatsLignes.Clone
        End If

        If Not EtatsFrais Is Nothing Then

            EtatsFraisSave = EtatsFrais.Clone
        End If

        If Not EtatsPaiements Is Nothing Then

            EtatsPaiementsSave = EtatsPaiements.Clone
        End If
    End Sub

    Private Sub RestaurationEtats()
        If Not EtatsLignesSave Is Nothing Then

            EtatsLignes = EtatsLignesSave.Clone
        End If

        If Not EtatsFraisSave Is Nothing Then

            EtatsFrais = EtatsFraisSave.Clone
        End If

        If Not EtatsPaiementsSave Is Nothing Then

            EtatsPaiements = EtatsPaiementsSave.Clone
        End If
    End Sub

    ''' <summary>
    ''' Writes the snapshotted indexes back row by row. It relies on the row counts being unchanged
    ''' since SaveIndex, which holds because the Retire methods renumber cells without deleting
    ''' rows.
    ''' </summary>
    Private Sub RestaurationIndex()
        Dim i As Integer

        For i = 0 To FPS_INVOICE_Sheet1.RowCount - 1
            FPS_INVOICE_Sheet1.Cells(i, SAVE_FPS_COL_INVOICE_INDEX).Value = IndexLigne(i)
        Next

        For i = 0 To FPS_COSTS_Sheet1.RowCount - 1
            FPS_COSTS_Sheet1.Cells(i, FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_INDEX).Value = IndexFrais(i)
        Next

        For i = 0 To FPS_PAYMENT_Sheet1.RowCount - 1
            FPS_PAYMENT_Sheet1.Cells(i, FPS_COL_CUSTOMERINVOICE_PAYMENT_INDEX).Value = IndexPaiement(i)
        Next
    End Sub
#End Region

#Region "Affichage des données"
#Region "Affichage Lignes"
    ''' <summary>
    ''' Displays the lines of Facture from indexDepart onward into SheetView, by default the main
    ''' invoice sheet, then recomputes the totals. In add mode the lines are marked Change and the
    ''' form is flagged as changed. Otherwise they are marked Inchange as freshly loaded.
    ''' </summary>
    Private Sub AfficheLignes(Optional ByVal ModeAjout As Boolean = False,
                       Optional ByVal indexDepart As Integer = 0,
                       Optional ByRef SheetView As SheetView = Nothing)
        Dim i As Integer

        If Not Facture.Lignes Is Nothing Then

            ' Grows or shrinks EtatsLignes to one state per line, keeping the existing states.
            ReDim Preserve EtatsLignes(Facture.Lignes.GetUpperBound(0))

            If SheetView Is Nothing Then SheetView = FPS_INVOICE_Sheet1

            If ModeAjout = False Then
                ' On a full load, RangNouvelleLigne ends as the number of lines displayed plus
                ' one. Example: three lines give 4.
                RangNouvelleLigne = 1
            End If

            ' Affiche les lignes 
            For i = indexDepart To Facture.Lignes.GetUpperBound(0)

                If ModeAjout = True Then
                    'Si on est en mode ajout de pn, la ligne est forcément à l'état 'changé'
                    EtatsLignes(i) = Etat.Change
                Else
                    RangNouvelleLigne = RangNouvelleLigne + 1

                    'Par défaut, un élément chargé au démarrage devient inchangé.
                    EtatsLignes(i) = Etat.Inchange
                End If

                ' Sets its own line's state first. AfficheLignePrincipale may then mark other
                ' lines as Change when it shifts their ranks.
                AfficheLignePrincipale(i, SheetView) '/!\ si on rajoute un PN à une facture, tout le tableau est modifié d'un coup, il faut donc rajouter la ligne à la main 
            Next i

            If ModeAjout = True Then Changement = True 'Si on est en mode ajout de pn, il ya forcément eu un changement

            ' Credit notes use their own total calculation.
            If Not m_flagCN Then
                CalculMontantTotalHT()
            Else
                CalculMontantTotalHT_CN()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Inserts the row of line indexLigne at the place given by its Rang. It shifts the ranks of
    ''' the rows already shown, sets the top border, and groups the row with the row above when both
    ''' have the same PN and Condition.
    ''' </summary>
    Private Sub AfficheLignePrincipale(ByVal indexLigne As Integer,
                                       ByRef SheetView As SheetView)
        Dim index As Integer = 0
        Dim id As Integer

        ' Finds the first data row whose line rank is at least the new rank, skipping group
        ' headers (-1). Example: with shown ranks 1, 2, 4 and a new rank 3, the search stops at
        ' the row of rank 4.
        If SheetView.RowCount > 0 Then
            Do Until index = SheetView.RowCount
                If SheetView.Cells(index, SAVE_FPS_COL_INVOICE_INDEX).Value = -1 Then
                    index = index + 1
                ElseIf Facture.Lignes(SheetView.Cells(index, SAVE_FPS_COL_INVOICE_INDEX).Value).Rang < Facture.Lignes(indexLigne).Rang Then
                    index = index + 1
                Else
                    ' If that row opens a split block under a header, the insertion goes above the
                    ' header, so the group is not cut in two.
                    If LigneSplit(index, SheetView) AndAlso LigneGroupe(index - 1, SheetView) Then
                        index = index - 1
                    End If
                    Exit Do
                End If
            Loop
        End If

        ' Every row shown on the main sheet with a rank at least the new one moves down a rank and
        ' is marked Change. Example: new rank 3 with ranks 3 and 4 shown makes them 4 and 5. The
        ' new line is not in the grid yet, so it is not shifted.
        For id = 0 To FPS_INVOICE_Sheet1.RowCount - 1
            If Not FPS_INVOICE_Sheet1.Cells(id, SAVE_FPS_COL_INVOICE_INDEX).Value = -1 Then
                If Facture.Lignes(FPS_INVOICE_Sheet1.Cells(id, SAVE_FPS_COL_INVOICE_INDEX).Value).Rang >= Facture.Lignes(indexLigne).Rang Then
                    Facture.Lignes(FPS_INVOICE_Sheet1.Cells(id, SAVE_FPS_COL_INVOICE_INDEX).Value).Rang += 1
                    EtatsLignes(FPS_INVOICE_Sheet1.Cells(id, SAVE_FPS_COL_INVOICE_INDEX).Value) = Etat.Change
                End If
            End If
        Next

        SheetView.Rows.Add(index, 1)
        Dim i_row As Integer = index - 1
        Dim i_add As Integer = 1
        Dim i As Integer
        Dim indexTemp As Integer
        Dim rSpanCell As Cell

        SheetView.Rows(index).BackColor = K_COLOR_SPREAD_MAINPNROWBACKCOLOR
        SheetView.Cells(index, SAVE_FPS_COL_INVOICE_PN).Value = Facture.Lignes(indexLigne).PN

        If Not index = 0 Then

            i = index - 1

            ' Walks up past split rows to the first non-split row above, or to row 0. A thin
            ' border then marks the same IDPN as that row, and a medium border marks a new part
            ' number.
            Do Until Not LigneSplit(i, SheetView)

                If Not i = 0 Then
                    i = i - 1
                Else
                    Exit Do
                End If
            Loop

            If SheetView.Cells(i, SAVE_FPS_COL_INVOICE_IDPN).Value = Facture.Lignes(indexLigne).IDPN Then
                SheetView.Rows(index).Border = BordureFineTop
            Else
                SheetView.Rows(index).Border = BordureMoyenneTop
            End If
        End If

        AfficheInfosCommunesLigne(indexLigne, index, SheetView)

        If index > 0 Then

            ' The row above must have the same PN and the same Condition for the new row to join
            ' or start a group.
            If Facture.Lignes(SheetView.Cells(index - 1, SAVE_FPS_COL_INVOICE_INDEX).Value).PN = Facture.Lignes(indexLigne).PN And
                Facture.Lignes(SheetView.Cells(index - 1, SAVE_FPS_COL_INVOICE_INDEX).Value).Condition = Facture.Lignes(indexLigne).Condition Then

                If LigneSplit(index - 1, SheetView) Then
                    ' The row is added to an existing group only when it lands at the end of the
                    ' split block, either as the last row or with no split row below it.
                    If index = SheetView.RowCount - 1 OrElse Not LigneSplit(index + 1, SheetView) Then

                        'Split groupé.
                        indexTemp = index - 1

                        Do Until Not LigneSplit(indexTemp, SheetView)
                            indexTemp = indexTemp - 1
                        Loop

                        ' indexTemp stops on the group header. The PN span starts on the first
                        ' split row below it, and the header's row-header span grows by one to
                        ' cover the new row.
                        rSpanCell = SheetView.Cells(indexTemp + 1, SAVE_FPS_COL_INVOICE_PN)
                        rSpanCell.RowSpan = rSpanCell.RowSpan + 1

                        rSpanCell = SheetView.RowHeader.Cells(indexTemp, 0)
                        rSpanCell.RowSpan = rSpanCell.RowSpan + 1
                    End If

                    ' A row added to a group that is folded stays hidden like its neighbour.
                    SheetView.Rows(index).Visible = SheetView.Rows(index - 1).Visible
                Else
                    ' Turns the plain row above into a group. A header is inserted at index-1 with
                    ' a span of 3, which pushes the old row to index and the new row to index+1.
                    ' Example: old row 4 and new row 5 give a header at 4, the old row at 5 and
                    ' the new row at 6.
                    AfficheLigneGroupe(indexLigne, index - 1, SheetView, 3)

                    i_add = i_add + 1
                    index = index + 1

                    AfficheInfosLigneGroupe(indexLigne, index - 2, SheetView)

                    ' Merges the PN cell over the two split rows under the new header.
                    SheetView.AddSpanCell(index - 1, SAVE_FPS_COL_INVOICE_PN, 2, K_COLSPAN)
                    AfficheLigneSplit(index - 1, SheetView)
                End If

                AfficheLigneSplit(index, SheetView)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Inserts a locked header row at indexSpread. It takes the quantity cell types and the border
    ''' of the row below, and hides the RowSpan-1 rows it covers. Its row header gets the collapse
    ''' cell type and spans the whole group.
    ''' </summary>
    Private Sub AfficheLigneGroupe(ByVal indexLigne As Integer,
                                   ByVal indexSpread As Integer,
                                   ByRef SheetView As SheetView,
                                   ByVal RowSpan As Integer)

        SheetView.Rows.Add(indexSpread, 1)

        SheetView.Rows(indexSpread).BackColor = K_COLOR_SPREAD_MAINPNROWBACKCOLOR

        SheetView.Cells(indexSpread, SAVE_FPS_COL_INVOICE_INVOICEDQTY).CellType = SheetView.Cells(indexSpread + 1, SAVE_FPS_COL_INVOICE_INVOICEDQTY).CellType
        SheetView.Cells(indexSpread, SAVE_FPS_COL_INVOICE_QTY).CellType = SheetView.Cells(indexSpread + 1, SAVE_FPS_COL_INVOICE_QTY).CellType
        SheetView.Cells(indexSpread, SAVE_FPS_COL_INVOICE_REMAININGQTY).CellType = SheetView.Cells(indexSpread + 1, SAVE_FPS_COL_INVOICE_REMAININGQTY).CellType

        SheetView.Rows(indexSpread).Locked = True

        SheetView.Rows(indexSpread).Border = SheetView.Rows(indexSpread + 1).Border

        SheetView.Rows(indexSpread + 1, indexSpread + RowSpan - 1).Visible = False

        SheetView.RowHeader.Cells(indexSpread, 0).HorizontalAlignment = CellHorizontalAlignment.Left
        SheetView.RowHeader.Cells(indexSpread, 0).CellType = getRowHeader(Facture.Lignes(indexLigne).m_Item, "Collapse")
        SheetView.RowHeader.Cells(indexSpread, 0).RowSpan = RowSpan

    End Sub

    Private Sub AfficheInfosLigneGroupe(ByVal indexLigne As Integer,
                                        ByVal indexSpread As Integer,
                                        ByRef SheetView As SheetView)
        ' -1 marks the header as not being an element, so the rank search, the prices and the
        ' totals all skip it.
        SheetView.Cells(indexSpread, SAVE_FPS_COL_INVOICE_INDEX).Value = -1

        SheetView.Cells(indexSpread, SAVE_FPS_COL_INVOICE_IDPN).Value = Facture.Lignes(indexLigne).IDPN

        SheetView.Cells(indexSpread, SAVE_FPS_COL_INVOICE_PN).Value = Facture.Lignes(indexLigne).PN

        SheetView.Cells(indexSpread, SAVE_FPS_COL_INVOICE_DESCRIPTION).Value = Facture.Lignes(indexLigne).Description

        ' Looks up the display value of the line's base unit in the UOM combo of the first split
        ' row. The header then shows it in all three unit columns.
        SheetView.Cells(indexSpread, SAVE_FPS_COL_INVOICE_INVOICEDQTY_UOM).Value = CType(SheetView.Cells(indexSpread + 1, SAVE_FPS_COL_INVOICE_UOM).CellType, CSpreadCombo).SearchValue(Facture.Lignes(indexLigne).IDUOMBase)
        SheetView.Cells(indexSpread, SAVE_FPS_COL_INVOICE_REMAININGQTY_UOM).Value = SheetView.Cells(indexSpread, SAVE_FPS_COL_INVOICE_INVOICEDQTY_UOM).Value

        SheetView.Cells(indexSpread, SAVE_FPS_COL_INVOICE_UOM).Value = SheetView.Cells(indexSpread, SAVE_FPS_COL_INVOICE_INVOICEDQTY_UOM).Value
    End Sub
#End Region

#End Region

#Region "Implémente I_MdiDocument"

    ''' <summary>
    ''' Printing and refreshing are not offered for this window, and the matching methods below do
    ''' nothing.
    ''' </summary>
    Public ReadOnly Property CanBePrint() As Object Implements I_MdiDocument.CanBePrint
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanBeRefresh() As Object Implements I_MdiDocument.CanBeRefresh
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property MenuEnable() As Object Implements I_MdiDocument.MenuEnable
        Get
            Return True
        End Get
    End Property

    Public Sub PrintDocument() Implements I_MdiDocument.PrintDocument
    End Sub

    Public Sub RefreshDocument() Implements I_MdiDocument.RefreshDocument
    End Sub

    Public Sub CancelDocument() Implements I_MdiDocument.CancelDocument
    End Sub

    ''' <summary>
    ''' Asks only when something changed. A Yes answer makes a provisional save, which keeps the
    ''' form open in modification mode.
    ''' </summary>
    Public Sub SaveDocument() Implements I_MdiDocument.SaveDocument
        If Changement Then
            If MessageBox.Show(ressource.GetString("Question_Save"), ressource.GetString("Title_CustomerInvoice"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                EnregistreInvoice(True)
            End If
        End If
    End Sub

    Public Sub CloseDocument() Implements I_MdiDocument.CloseDocument
        Me.Close()
    End Sub

#End Region

    ''' <summary>
    ''' Reads and sets the opening mode as an integer. Setting it does not reapply the mode;
    ''' InitModeOuverture does that.
    ''' </summary>
    Public Property Mode() As Integer
        Get
            Return m_ModeOuverture
        End Get
        Set(ByVal value As Integer)
            m_ModeOuverture = value
        End Set
    End Property

    ''' <summary>
    ''' Sets only the invoice id; nothing is reloaded here.
    ''' </summary>
    Public WriteOnly Property IDFacture() As Integer
        Set(ByVal value As Integer)
            Facture.IDFacture = value
        End Set
    End Property


    ''' <summary>
    ''' Fields, colour and context menus of the window in its opening mode.
    ''' </summary>
    Private Sub InitModeOuverture()
        AppliqueModeOuverture(Me, m_ModeOuverture)
    End Sub


#Region "Calculs des montants"

    ''' <summary>
    ''' The discounted unit price of the line of a row: its unit price less its discount (the
    ''' discount cell holds a fraction; its sign is ignored).
    ''' </summary>
    Private Sub CalculPrixRemise(ByVal Ligne As Integer, ByVal IndexSheetView As Integer)
        ' Group header rows hold -1 and a missing index reads as -1, so neither changes a line.
        ' Only the invoice line is updated; the grid is not. Example: price 200 with a discount
        ' cell of 0.15 or -0.15 gives 170.
        Dim Sheet As FarPoint.Win.Spread.SheetView = FPS_INVOICE.Sheets(IndexSheetView)
        Dim id As Integer = CInt(ConvertDBNull(Sheet.Cells(Ligne, SAVE_FPS_COL_INVOICE_INDEX).Value, -1))
        If id < 0 Then Exit Sub
        Dim PrixUnitaire As Decimal = CDec(ConvertDBNull(Sheet.Cells(Ligne, SAVE_FPS_COL_INVOICE_UNITPRICE).Value, 0D))
        Dim Remise As Decimal = System.Math.Abs(CDec(ConvertDBNull(Sheet.Cells(Ligne, SAVE_FPS_COL_INVOICE_DISCOUNT).Value, 0D)))
        Facture.Lignes(id).PrixUnitaire = PrixUnitaire
        Facture.Lignes(id).PrixUnitaireRemise = PrixUnitaire * (1 - Remise)
    End Sub

    ''' <summary>
    ''' The total of a row: quantity times the discounted unit price, plus the costs of the line.
    ''' </summary>
    Private Sub CalculPrixTotal(ByVal Ligne As Integer, ByVal IndexSheetView As Integer)
        ' Reads every input from the grid. Example: quantity 3, price 200, discount 0.1 and costs
        ' 25 give 3 × 200 × 0.9 + 25 = 565.
        Dim Sheet As FarPoint.Win.Spread.SheetView = FPS_INVOICE.Sheets(IndexSheetView)
        Dim Qte As Decimal = CDec(ConvertDBNull(Sheet.Cells(Ligne, SAVE_FPS_COL_INVOICE_QTY).Value, 0D))
        Dim PrixUnitaire As Decimal = CDec(ConvertDBNull(Sheet.Cells(Ligne, SAVE_FPS_COL_INVOICE_UNITPRICE).Value, 0D))
        Dim Remise As Decimal = System.Math.Abs(CDec(ConvertDBNull(Sheet.Cells(Ligne, SAVE_FPS_COL_INVOICE_DISCOUNT).Value, 0D)))
        Dim Frais As Decimal = CDec(ConvertDBNull(Sheet.Cells(Ligne, SAVE_FPS_COL_INVOICE_COSTS).Value, 0D))
        Sheet.Cells(Ligne, SAVE_FPS_COL_INVOICE_TOTALPRICE).Value = Qte * PrixUnitaire * (1 - Remise) + Frais
    End Sub

    ''' <summary>
    ''' The amount of the invoice excluding tax, in its currency: the totals of its lines, each
    ''' converted at the exchange-rate date of its line, and the global costs, converted at the
    ''' invoice date. The amounts including tax and still due follow.
    ''' </summary>
    Private Sub CalculMontantTotalHT()
        ' Uses the total cell of each row as it stands; those cells are not recomputed here.
        Dim Montant As Decimal = 0D
        For Ligne As Integer = 0 To FPS_INVOICE_Sheet1.RowCount - 1
            If LigneGroupe(Ligne, FPS_INVOICE_Sheet1) Then Continue For
            Dim id As Integer = CInt(ConvertDBNull(FPS_INVOICE_Sheet1.Cells(Ligne, SAVE_FPS_COL_INVOICE_INDEX).Value, -1))
            If id < 0 Then Continue For
            Dim Total As Decimal = CDec(ConvertDBNull(FPS_INVOICE_Sheet1.Cells(Ligne, SAVE_FPS_COL_INVOICE_TOTALPRICE).Value, 0D))
            Montant += m_InfosTauxConversion.ConversionDevise(Total, Facture.Lignes(id).IDDevise, CBX_CURRENCY.SelectedValue, Facture.Lignes(id).m_ExchangeRateDate, True)
        Next
        For Ligne As Integer = 0 To FPS_COSTS_Sheet1.RowCount - 1
            Montant += m_InfosTauxConversion.ConversionDevise(CDec(ConvertDBNull(FPS_COSTS_Sheet1.Cells(Ligne, Constantes.FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_VALUE).Value, 0D)), _
                                                              CInt(ConvertDBNull(FPS_COSTS_Sheet1.Cells(Ligne, Constantes.FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_CURRENCY).Value, 0)), _
                                                              CBX_CURRENCY.SelectedValue, Me.DTP_DATE.Value, True)
        Next
        ' The totals that follow read this text back, so this call order matters: excluding tax,
        ' then including tax, then due.
        TBX_TOTALAMOUNT_ET.Text = Format(Montant, "# ##0.0000")
        CalculMontantTotalTTC()
        CalculMontantDuHT()
    End Sub

    ''' <summary>
    ''' What is still due excluding tax: the amount less what is paid; then the same including tax.
    ''' </summary>
    Private Sub CalculMontantDuHT()
        Dim Total As Decimal = 0D, Paye As Decimal = 0D
        ' The formatted amounts may contain spaces, which are removed before parsing. An empty box
        ' counts as 0. Example: 1 000.0000 less 400.0000 paid gives 600.0000.
        If TBX_TOTALAMOUNT_ET.Text <> "" Then Total = CDec(TBX_TOTALAMOUNT_ET.Text.Replace(" ", ""))
        If TBX_TOTALPAID_ET.Text <> "" Then Paye = CDec(TBX_TOTALPAID_ET.Text.Replace(" ", ""))
        TBX_DUETOTAL_ET.Text = Format(Total - Paye, "# ##0.0000")
        CalculMontantDuTTC()
    End Sub

#End Region


#Region "Montants (facture et avoir)"

    'convert values when changing currency
    Private Sub CalculMontantTotalHT_CN()
        ' Credit-note total in the selected currency. When m_flagCN is set, only the lines
        ' selected for the credit note are counted. The global costs are added as in
        ' CalculMontantTotalHT.
        Dim montantETCdf As Decimal = 0D
        Dim montantET As Decimal

        ' table des résa
        For currentrow As Integer = 0 To FPS_INVOICE_Sheet1.RowCount - 1

            If LigneGroupe(currentrow, FPS_INVOICE_Sheet1) = False Then
                Dim id As Integer = FPS_INVOICE_Sheet1.Cells(currentrow, Me.SAVE_FPS_COL_INVOICE_INDEX).Value

                If Not Facture.Lignes(id).m_SelectionCreditNote And m_flagCN Then
                    Continue For
                End If

                montantET = 0D
                If Facture.Lignes(id).Qte < 0 Then
                    Dim prixU As Decimal = Facture.Lignes(id).PrixUnitaire
                    ' The ratio is the discounted price over the unit price, that is 1 less the
                    ' discount; a zero price gives 0.
                    Dim remise As Decimal = If(prixU = 0D, 0D, Facture.Lignes(id).PrixUnitaireRemise / prixU)

                    Dim qtetotale As Decimal = Facture.Lignes(id).QteTotale
                    Dim qteFacturee As Decimal = Facture.Lignes(id).Qte

                    ' Example: QteTotale 10, Qte -4, price 100 and discounted price 90 give ((10 -
                    ' 4) × 0.9 - 10) × 100 = -460.
                    montantET = ((qtetotale + qteFacturee) * remise - qtetotale) * prixU
                Else
                    ' Without a negative quantity, the full total quantity counts at the
                    ' undiscounted unit price.
                    montantET = Facture.Lignes(id).QteTotale * Facture.Lignes(id).PrixUnitaire
                End If
                montantETCdf += m_InfosTauxConversion.ConversionDevise(montantET, Facture.Lignes(id).IDDevise, CBX_CURRENCY.SelectedValue, Facture.Lignes(id).m_ExchangeRateDate, True)

            End If
        Next currentrow

        ' table des couts
        For currentrow As Integer = 0 To Me.FPS_COSTS_Sheet1.RowCount - 1
            ' Unlike CalculMontantTotalHT, these cells are used without DBNull conversion.
            montantETCdf += m_InfosTauxConversion.ConversionDevise(FPS_COSTS_Sheet1.Cells(currentrow, Constantes.FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_VALUE).Value, FPS_COSTS_Sheet1.Cells(currentrow, Constantes.FPS_COL_CUSTOMERINVOICE_GLOBALCOSTS_CURRENCY).Value, CBX_CURRENCY.SelectedValue, Me.DTP_DATE.Value, True)
        Next currentrow
        TBX_TOTALAMOUNT_ET.Text = Format(montantETCdf, "# ##0.0000")
        CalculMontantTotalTTC()
        CalculMontantDuHT()
    End Sub

    Private Sub CalculMontantTotalTTC()

        ' The rate is the percentage text of the VAT combo. Example: 1 000 at 20 gives 1 200. The
        ' first combo entry gives 0, not the amount excluding tax.
        If TBX_TOTALAMOUNT_ET.Text <> "" AndAlso Me.CBX_VAT.SelectedIndex <> 0 Then
            TBX_TOTALAMOUNT_IT.Text = Format(CDbl(TBX_TOTALAMOUNT_ET.Text.Replace(" ", "")) * (1 + CDbl(Me.CBX_VAT.Text) / 100), "# ##0.0000")

        Else
            TBX_TOTALAMOUNT_IT.Text = Format(0, "# ##0.0000")
        End If

    End Sub

    ''' <summary>
    ''' Same rule as the total including tax, applied to the amount still due.
    ''' </summary>
    Private Sub CalculMontantDuTTC()
        If TBX_DUETOTAL_ET.Text <> "" AndAlso Me.CBX_VAT.SelectedIndex <> 0 Then
            TBX_DUETOTAL_IT.Text = Format(CDbl(TBX_DUETOTAL_ET.Text.Replace(" ", "")) * (1 + CDbl(Me.CBX_VAT.Text) / 100), "# ##0.0000")
        Else
            TBX_DUETOTAL_IT.Text = Format(0, "# ##0.0000")
        End If
    End Sub

    ''' <summary>
    ''' Reverse of the tax calculation. Example: 1 200 paid at 20 gives 1 000 excluding tax. The
    ''' first VAT entry gives 0. The due amounts then follow.
    ''' </summary>
    Private Sub CalculMontantPayeHT()
        If TBX_TOTALPAID_IT.Text <> "" AndAlso Me.CBX_VAT.SelectedIndex <> 0 Then
            TBX_TOTALPAID_ET.Text = Format(CDbl(TBX_TOTALPAID_IT.Text.Replace(" ", "")) / (1 + CDbl(Me.CBX_VAT.Text) / 100), "# ##0.0000")
        Else
            TBX_TOTALPAID_ET.Text = Format(0, "# ##0.0000")
        End If
        CalculMontantDuHT()
    End Sub

    ''' <summary>
    ''' Payment values are summed as amounts including tax. The amount excluding tax is derived from
    ''' that sum, and the due amounts are recomputed from it.
    ''' </summary>
    Private Sub CalculMontantPayeTTC()
        Dim montantIT As Decimal
        For currentrow As Integer = 0 To Me.FPS_PAYMENT_Sheet1.RowCount - 1
            montantIT += FPS_PAYMENT_Sheet1.Cells(currentrow, FPS_COL_CUSTOMERINVOICE_PAYMENT_VALUE).Value
        Next currentrow
        TBX_TOTALPAID_IT.Text = Format(montantIT, "# ##0.0000")
        CalculMontantPayeHT()
        CalculMontantDuHT()
    End Sub

#End Region

End Class
