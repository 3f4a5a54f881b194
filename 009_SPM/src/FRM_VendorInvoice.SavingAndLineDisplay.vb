#Region "Imports"

Option Explicit On

Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports TalvoVia
Imports SPM_Core.Module1

#End Region ' Imports

Partial Public Class FRM_VendorInvoice
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Contrôles"

#End Region ' Contrôles

#Region "Attributs"

#Region "Variables de sauvegarde des index des colonnes du Spread"

#End Region ' Variables de sauvegarde des index des colonnes du Spread

#End Region ' Attributs

#Region "Méthodes"

    ''' <summary>
    ''' Supprime le paiement indiquée du tableau
    ''' Si le paiement n'est pas connu de la base de données, on le supprime totalement, sinon, on met à vide la date du paiement
    ''' </summary>
    ''' <param name="index">Index du paiement à supprimer</param>
    ''' <remarks></remarks>
    Private Sub SupprimerPaiement(ByVal index As Integer)
        If Facture.Paiements(index).IDPaiement = 0 Then 'Cas ou le paiement n'existe pas dans la bdd, on le retire du tableau
            Me.RetirePaiementTableau(index)
        Else ' Cas ou le paiement existe déjà dans la bdd, on met à vide la date du paiement. Il sera supprimé lors du prochain enregistrement
            Me.Facture.Paiements(index).DatePaiement = Nothing
            ' Marking it Change keeps it from being trimmed by RetireElementsInchanges, so the
            ' cleared date reaches the save.
            Me.EtatsPaiements(index) = Etat.Change
            Me.Changement = True
        End If
    End Sub

    ''' <summary>
    ''' Supprime du tableau de la facture tous les éléments inchangés
    ''' Appelé avant l'enregistrement de la facture
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RetireElementsInchanges()

        Dim cpt As Integer = 0 'Compteur, utilisé car lorsqu'on retire 1 élément présent dans le tableau, ceux ci sont déplacés et l'indexage est donc décalé

        ' Suppression des lignes inchangées dans le tableau et dans le grid
        cpt = 0
        ' The states array must be the same length as the item array it tracks.
        If Not Me.Facture.Lignes Is Nothing Then
            ' The upper bound is read once, when the loop starts, so i runs over the original
            ' count while the array shrinks. Each removal shifts later items down, which i - cpt
            ' makes up for. With states [Inchange, Change, Inchange], i=0 removes item 0, i=1
            ' reads item 0 (Change), and i=2 reads item 1 and removes it.
            For i As Integer = 0 To Me.EtatsLignes.GetUpperBound(0)
                If Me.EtatsLignes(i - cpt) = Etat.Inchange Then
                    Me.RetireLignesTableau(Me.FPS_INVOICE_Sheet1, i - cpt)
                    cpt += 1
                End If
            Next
        End If

        ' Suppression des frais inchangés dans le tableau et dans le grid
        cpt = 0
        If Not Me.Facture.Frais Is Nothing Then
            For i As Integer = 0 To Me.EtatsFrais.GetUpperBound(0)
                If Me.EtatsFrais(i - cpt) = Etat.Inchange Then
                    Me.RetireFraisTableau(i - cpt)
                    cpt += 1
                End If
            Next
        End If

        ' Suppression des paiements inchangés dans le tableau et dans le grid
        cpt = 0
        If Not Me.Facture.Paiements Is Nothing Then
            For i As Integer = 0 To Me.EtatsPaiements.GetUpperBound(0)
                If Me.EtatsPaiements(i - cpt) = Etat.Inchange Then
                    Me.RetirePaiementTableau(i - cpt)
                    cpt += 1
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Retire de la Facture la ligne indiquée et met à jour les index du spread
    ''' </summary>
    ''' <param name="SheetView">Feuille du spread de la ligne de Facture indiquée</param>
    ''' <param name="index">Index de la FacturePrincipale du tableau</param>
    ''' <remarks>Les index du tableau et du spread doivent être les mêmes</remarks>
    Private Sub RetireLignesTableau(ByVal SheetView As FarPoint.Win.Spread.SheetView, ByVal index As Integer)

        ' On met tout d'abord à jour les index du spread des items plus loins que ceux qui seront retirés
        For y As Integer = 0 To FPS_INVOICE.Sheets.Count - 1
            ' Every sheet of the invoice spread is renumbered except the one at position 1. Title
            ' rows hold -1, which is never greater than a valid index, so they are not touched.
            If y <> 1 Then
                For z As Integer = 0 To FPS_INVOICE.Sheets(y).RowCount - 1
                    ' Only the index cells are renumbered here. The grid rows stay in place, so
                    ' the row counts captured by SaveIndex still match during a restore.
                    If FPS_INVOICE.Sheets(y).Cells(z, Me.SAVE_FPS_COL_INVOICE_INDEX).Value > index Then
                        With FPS_INVOICE.Sheets(y).Cells(z, Me.SAVE_FPS_COL_INVOICE_INDEX)
                            .Value -= 1
                        End With
                    End If
                Next
            End If
        Next

        ' On retire ensuite la ligne de la Facture et de son tableau d'états
        For i As Integer = index + 1 To Facture.Lignes.GetUpperBound(0)
            ' The states are shifted with the same bound as the lines, so EtatsLignes must be at
            ' least as long as Facture.Lignes.
            Facture.Lignes(i - 1) = Facture.Lignes(i)
            Me.EtatsLignes(i - 1) = Me.EtatsLignes(i)
        Next

        ' When the last item goes, the array is set to Nothing rather than left empty, and callers
        ' test IsNot Nothing.
        If Facture.Lignes.GetUpperBound(0) > 0 Then
            ReDim Preserve Facture.Lignes(Facture.Lignes.GetUpperBound(0) - 1)
        Else
            Facture.Lignes = Nothing
        End If

        ' The states array shrinks independently of the lines, on its own bound.
        If EtatsLignes.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsLignes(EtatsLignes.GetUpperBound(0) - 1)
        Else
            EtatsLignes = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Retire de la facturePrincipale du tableau le frais indiqué
    ''' </summary>
    ''' <param name="index">Index du frais à retirer</param>
    ''' <remarks>Les index du tableau et du spread doivent être les mêmes</remarks>
    Private Sub RetireFraisTableau(ByVal index As Integer)

        ' On met tout d'abord à jour les index du spread des items plus loins que ceux qui seront retirés
        For y As Integer = 0 To Me.FPS_COSTS_Sheet1.RowCount - 1
            ' Only the costs sheet is renumbered. The rows themselves stay.
            If Me.FPS_COSTS_Sheet1.Cells(y, Constantes.FPS_COL_VENDORINVOICE_GLOBALCOSTS_INDEX).Value > index Then
                With Me.FPS_COSTS_Sheet1.Cells(y, Constantes.FPS_COL_VENDORINVOICE_GLOBALCOSTS_INDEX)
                    .Value -= 1
                End With
            End If
        Next

        ' On retire ensuite la ligne de la facture et de son tableau d'états
        For i As Integer = index + 1 To Facture.Frais.GetUpperBound(0)
            Facture.Frais(i - 1) = Facture.Frais(i)
            Me.EtatsFrais(i - 1) = Me.EtatsFrais(i)
        Next

        ' When the last cost goes, the array is set to Nothing, the same as for lines.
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
    ''' Retire de la facturePrincipale du tableau le paiement indiqué
    ''' </summary>
    ''' <param name="index">Index du paiement à retirer</param>
    ''' <remarks>Les index du tableau et du spread doivent être les mêmes</remarks>
    Private Sub RetirePaiementTableau(ByVal index As Integer)

        ' On met tout d'abord à jour les index du spread des items plus loins que ceux qui seront retirés
        For y As Integer = 0 To Me.FPS_PAYMENT_Sheet1.RowCount - 1
            ' Only the payment sheet is renumbered. The rows themselves stay.
            If Me.FPS_PAYMENT_Sheet1.Cells(y, Constantes.FPS_COL_VENDORINVOICE_PAYMENT_INDEX).Value > index Then
                With Me.FPS_PAYMENT_Sheet1.Cells(y, Constantes.FPS_COL_VENDORINVOICE_PAYMENT_INDEX)
                    .Value -= 1
                End With
            End If
        Next

        ' On retire ensuite la ligne de la facture et de son tableau d'états
        For i As Integer = index + 1 To Facture.Paiements.GetUpperBound(0)
            Facture.Paiements(i - 1) = Facture.Paiements(i)
            Me.EtatsPaiements(i - 1) = Me.EtatsPaiements(i)
        Next

        ' When the last payment goes, the array is set to Nothing, the same as for lines.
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

    ''' <summary>
    ''' Enregistre ou met à jour une Facture vendeur dans la base de données
    ''' </summary>    
    ''' <returns>True si enregistrement réussi, sinon False</returns>
    ''' <remarks></remarks>
    Private Function EnregistreInvoice(ByVal EnregistrementProvisoire As Boolean) As Boolean

        ' Stays True for the whole save, so handlers that test it stay idle while the grid is
        ' rewritten.
        Me.ChargementEnCours = True
        Dim Retour As Boolean = True ' Valeur de retour de la fonction

        Me.InitErrorProvider()

        ' And, unlike AndAlso, calls both checks even when the first one fails.
        If VerifChampsObligatoires() And ValidateFacture() Then

            Module1.DebutAttente()

            MiseAJourClasseFacture() 'Mise à jour de la classe Facture avec les données du spread

            ' The snapshot is taken after the grid values are written into Facture and before
            ' unchanged items are trimmed. A failed save can then bring back the full invoice.
            Me.FactureSave = CType(Module1.CopyObject(Facture), TalvoVia.CVendorInvoice) 'Sauvegarde de la facture
            ' Index cells are captured before RetireElementsInchanges renumbers them.
            Me.SaveIndex()
            Me.SaveEtats()

            Me.RetireElementsInchanges()

            ' Facture now holds only new, changed or cleared items, so only those are sent. After
            ' a save that is not provisional, Facture keeps only those items.
            If EnregistreFacture() Then
                If EnregistrementProvisoire Then
                    'Cas d'un update : le document est déjà en cours de modification et doit le rester après l'enregistrement
                    Me.ModeOuverture = SPM_Core.Module1.ModeOuverture.ModificationEnCours
                    ' A provisional save leaves the screen in edit mode and clears the change flag
                    ' before reloading.
                    InitMenus()
                    InitModeOuverture()
                    ReinitBooleensChangement()

                    Try
                        'Puis, réinitialisation de l'affichage
                        Me.GetGeneralInfos()

                        Me.ChargementEnCours = True
                        ' The grid is emptied first, because each line is inserted among the
                        ' existing rows by rank. Leftover rows would be mixed in and have their
                        ' ranks bumped.
                        Me.FPS_INVOICE_Sheet1.RowCount = 0
                        Me.AfficheLignes()

                        Me.ChargementEnCours = False

                    Catch ex As Exception
                        Dim frmErreur As New FRM_Erreur(ressource.GetString("Error_GettingInvoiceInfo"),
                                                        ex.Message & vbCr & ex.StackTrace,
                                                        ressource.GetString("Title_VendorInvoice"),
                                                        FRM_Erreur.MessageErreurIcone.Error)
                        frmErreur.ShowDialog()
                        frmErreur.Dispose()
                    End Try
                End If
            Else
                ' Restores the invoice, the states and the index column together, because the trim
                ' changed all three.
                Me.Facture = Me.FactureSave 'Restauration de la sauvegarde de la facture

                Me.RestaurationEtats()
                Me.RestaurationIndex()

                Retour = False
            End If

            ' Reached whether the save succeeded or failed.
            Module1.FinAttente(False)
        Else
            ' Validation failed, so nothing was snapshotted or trimmed.
            Retour = False
        End If

        ' Reached on every path, whether the save succeeded, failed or did not pass validation.
        Me.ChargementEnCours = False
        Return Retour

    End Function

    ''' <summary>
    ''' Remet les booléens de changement à False
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReinitBooleensChangement()
        ' Only Changement is reset. The state arrays are left as they are.
        Me.Changement = False
    End Sub

    ''' <summary>
    ''' Sauvegarde les index des lignes/frais/paiements
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SaveIndex()

        ' Sauvegarde des index des lignes
        ReDim Me.IndexLigne(Me.FPS_INVOICE_Sheet1.RowCount - 1)
        ' The index of every row is captured, including the -1 of title rows. With zero rows the
        ' array is empty and the loop does not run.
        For i As Integer = 0 To Me.FPS_INVOICE_Sheet1.RowCount - 1
            Me.IndexLigne(i) = CInt(Me.FPS_INVOICE_Sheet1.Cells(i, Me.SAVE_FPS_COL_INVOICE_INDEX).Value)
        Next

        ' Sauvegarde des index des fpsGlobalCosts
        ReDim Me.IndexFrais(Me.FPS_COSTS_Sheet1.RowCount - 1)
        For i As Integer = 0 To (Me.FPS_COSTS_Sheet1.RowCount - 1)
            Me.IndexFrais(i) = CInt(Me.FPS_COSTS_Sheet1.Cells(i, Constantes.FPS_COL_VENDORINVOICE_GLOBALCOSTS_INDEX).Value)
        Next

        ' Sauvegarde des index des fpsPayments
        ReDim Me.IndexPaiement(Me.FPS_PAYMENT_Sheet1.RowCount - 1)
        For i As Integer = 0 To (Me.FPS_PAYMENT_Sheet1.RowCount - 1)
            Me.IndexPaiement(i) = CInt(Me.FPS_PAYMENT_Sheet1.Cells(i, Constantes.FPS_COL_VENDORINVOICE_PAYMENT_INDEX).Value)
        Next
    End Sub

    ''' <summary>
    ''' Sauvegarde les tableaux d'états
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SaveEtats()
        ' Clone gives a separate array, so trimming the live states leaves the saved ones intact.
        ' A live array that is Nothing keeps the previous saved copy.
        If Me.EtatsLignes IsNot Nothing Then Me.EtatsLignesSave = CType(Me.EtatsLignes.Clone, Etat())
        If Me.EtatsFrais IsNot Nothing Then Me.EtatsFraisSave = CType(Me.EtatsFrais.Clone, Etat())
        If Me.EtatsPaiements IsNot Nothing Then Me.EtatsPaiementsSave = CType(Me.EtatsPaiements.Clone, Etat())
    End Sub

    ''' <summary>
    ''' Restaure les tableaux d'états
    ''' Permet de garder l'état avant le lancement de l'enregistrement si cet enregistrement plante
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RestaurationEtats()
        ' Cloning again keeps the saved copy unchanged if a later save fails as well.
        If Me.EtatsLignesSave IsNot Nothing Then Me.EtatsLignes = CType(Me.EtatsLignesSave.Clone, Etat())
        If Me.EtatsFraisSave IsNot Nothing Then Me.EtatsFrais = CType(Me.EtatsFraisSave.Clone, Etat())
        If Me.EtatsPaiementsSave IsNot Nothing Then Me.EtatsPaiements = CType(Me.EtatsPaiementsSave.Clone, Etat())
    End Sub

    ''' <summary>
    ''' Remet les valeurs de la colonnes index du Spread à leur valeur d'origine
    ''' Permet de garder les valeurs avant le lancement de l'enregistrement si cet enregistrement plante
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RestaurationIndex()

        ' On réaffecte à la colonne Index du Spread les valeurs sauvegardées lors du lancement de l'enregistrement
        For i As Integer = 0 To Me.FPS_INVOICE_Sheet1.RowCount - 1
            ' The grid must have no more rows than when SaveIndex ran, or the saved arrays are
            ' read past their end.
            Me.FPS_INVOICE_Sheet1.Cells(i, Me.SAVE_FPS_COL_INVOICE_INDEX).Value = Me.IndexLigne(i)
        Next
        For i As Integer = 0 To Me.FPS_COSTS_Sheet1.RowCount - 1
            Me.FPS_COSTS_Sheet1.Cells(i, Constantes.FPS_COL_VENDORINVOICE_GLOBALCOSTS_INDEX).Value = Me.IndexFrais(i)
        Next
        For i As Integer = 0 To Me.FPS_PAYMENT_Sheet1.RowCount - 1
            Me.FPS_PAYMENT_Sheet1.Cells(i, Constantes.FPS_COL_VENDORINVOICE_PAYMENT_INDEX).Value = Me.IndexPaiement(i)
        Next
    End Sub

#Region "Lignes"

    ''' <summary>
    ''' Affiche en grille les lignes de la Facture
    ''' </summary>
    ''' <remarks>Les index du tableau et du spread doivent être les mêmes</remarks>
    Private Sub AfficheLignes(Optional ByVal ModeAjout As Boolean = False, Optional ByVal indexDepart As Integer = 0, Optional ByRef SheetView As FarPoint.Win.Spread.SheetView = Nothing)

        If Me.Facture.Lignes IsNot Nothing Then

            ' Sizes the states to the lines and keeps existing states when lines are appended.
            ' This also works when EtatsLignes is Nothing.
            ReDim Preserve Me.EtatsLignes(Me.Facture.Lignes.GetUpperBound(0))

            ' When no sheet is given, the main invoice sheet is used and is handed back through
            ' the ByRef argument.
            If SheetView Is Nothing Then
                SheetView = Me.FPS_INVOICE_Sheet1
            End If

            ' On a full redisplay the counter restarts at 1 and grows once per line, so with 3
            ' lines it ends at 4. In add mode it is left untouched.
            If Not ModeAjout Then
                ' En mode Réaffichage des lignes, on réinitialise le compteur de rang pour les stocker dans l'ordre
                RangNouvelleLigne = 1
            End If
            ' In add mode only lines from indexDepart on are shown and marked Change. Earlier
            ' lines keep their states.
            For i As Integer = indexDepart To Me.Facture.Lignes.GetUpperBound(0)
                If ModeAjout Then
                    ' On ne met pas a jour le RangNouvelleLigne car il est déjà à la valeur de la dernière ligne de la Facture
                    Me.EtatsLignes(i) = Etat.Change
                Else
                    ' On met a jour le RangNouvelleLigne pour qu'il soit a la valeur de la dernière ligne de la Facture
                    RangNouvelleLigne += 1
                    Me.EtatsLignes(i) = Etat.Inchange
                End If
                ' Each call inserts by rank, so the display order follows Rang, not the array
                ' order.
                Me.AfficheLignePrincipale(i, SheetView)
            Next

            If ModeAjout Then
                Changement = True
            End If

            ' The total is recomputed only when there are lines.
            Me.CalculMontantTotalHT()
        End If
    End Sub

    ''' <summary>
    ''' Affiche sur le spread une feuille pour une ligne donnée
    ''' Prends en compte les regroupements pour réucpérer le nom des pièces, les PN et l'index de la ligne de la feuille parente
    ''' </summary>
    ''' <param name="IndexLigne">index de la ligne dans la collection (db)</param>
    ''' <param name="SheetView">Feuille sur laquelle on ajoute ou modifie une ligne de Facture</param>
    ''' <remarks></remarks>
    Private Sub AfficheLignePrincipale(ByVal indexLigne As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView)

        Dim ligneSpread As Integer            ' Index utilisé pour parcourir la feuille de calcul lors de la recherche de la position dans laquelle insérer la nouvelle ligne
        Dim indexSpread As Integer            ' Correspond à la position dans laquelle la nouvelle ligne sera ajoutée dans le tableau de la Facture
        Dim NouvelIndexSpread As Integer      ' Correspond à l'index de la ligne dans le tableau de la Facture

        ligneSpread = 0

        ' In an empty sheet the new line goes to row 0.
        If SheetView.RowCount > 0 Then

            'Boucle sur toutes les lignes du Spread dont le rang est inférieur à celui de la ligne ajoutée/modifiée
            Do While ligneSpread <> SheetView.RowCount
                ' -1 marks a PN title row, which has no invoice line.
                If SheetView.Cells(ligneSpread, Me.SAVE_FPS_COL_INVOICE_INDEX).Value = -1 Then 'Item regroupé : on avance
                    ligneSpread = ligneSpread + 1
                ElseIf Facture.Lignes(CInt(SheetView.Cells(ligneSpread, Me.SAVE_FPS_COL_INVOICE_INDEX).Value)).Rang < Facture.Lignes(indexLigne).Rang Then 'Item non regroupé : on avance
                    ligneSpread = ligneSpread + 1
                Else
                    'Si la ligne trouvée est splitée avec la précédente, celle ci n'a pas besoin de ligne de titre. Sinon, on insére une ligne de titre
                    If LigneSplit(ligneSpread, SheetView) AndAlso LigneGroupe(ligneSpread - 1, SheetView) Then
                        ' Il faut décrementer de 1 pour que les lignes qui suivent soient insérées au dessus de la ligne de titre.
                        ligneSpread = ligneSpread - 1
                    End If
                    Exit Do
                End If
            Loop

        End If


        ' On met à jour les rangs des items qui seront placés après la ligne insérée
        For i As Integer = 0 To Me.FPS_INVOICE_Sheet1.RowCount - 1
            ' Ranks are bumped before Rows.Add, so the new line is not yet in the sheet and keeps
            ' its own rank. With existing ranks 1, 2, 3 and a new rank 2, the others become 1, 3,
            ' 4 and are marked Change so they are saved. This loop always reads
            ' FPS_INVOICE_Sheet1, whatever SheetView was passed.
            If Me.FPS_INVOICE_Sheet1.Cells(i, Me.SAVE_FPS_COL_INVOICE_INDEX).Value <> -1 Then ' Item non regroupé : on incrémente le rang
                If Facture.Lignes(CInt(Me.FPS_INVOICE_Sheet1.Cells(i, Me.SAVE_FPS_COL_INVOICE_INDEX).Value)).Rang >= Facture.Lignes(indexLigne).Rang Then
                    Facture.Lignes(CInt(Me.FPS_INVOICE_Sheet1.Cells(i, Me.SAVE_FPS_COL_INVOICE_INDEX).Value)).Rang += 1
                    Me.EtatsLignes(CInt(Me.FPS_INVOICE_Sheet1.Cells(i, Me.SAVE_FPS_COL_INVOICE_INDEX).Value)) = Etat.Change
                End If
            End If
        Next


        ' The new row is inserted above the row found, or at the end if none was found.
        SheetView.Rows.Add(ligneSpread, 1)
        indexSpread = ligneSpread - 1
        NouvelIndexSpread = NouvelIndexSpread + 1

        ' Affichage des informations communes de la ligne Pn
        SheetView.Rows(ligneSpread).BackColor = Constantes.K_COLOR_SPREAD_MAINPNROWBACKCOLOR

        ' Affichage du PN
        SheetView.Cells(ligneSpread, Me.SAVE_FPS_COL_INVOICE_PN).Value = Facture.Lignes(indexLigne).PN

        If ligneSpread <> 0 Then
            Dim LignePrecedente As Integer = ligneSpread - 1
            ' Walks up past split rows to the first row that is not split, stopping at row 0.
            Do While LigneSplit(LignePrecedente, SheetView)
                If LignePrecedente <> 0 Then
                    LignePrecedente -= 1
                Else
                    Exit Do
                End If
            Loop

            ' A thin top border follows a row with the same IDPN and a medium one marks a new
            ' part, so different parts stand apart.
            If SheetView.Cells(LignePrecedente, Me.SAVE_FPS_COL_INVOICE_IDPN).Value = Facture.Lignes(indexLigne).IDPN Then
                SheetView.Rows(ligneSpread).Border = Module1.BordureFineTop
            Else
                SheetView.Rows(ligneSpread).Border = Module1.BordureMoyenneTop
            End If
        End If


        AfficheInfosCommunesLigne(indexLigne, ligneSpread, SheetView)

        If ligneSpread > 0 Then
            ' Si la ligne créée est splitée de son parent, on affiche la ligne parente sur 2 lignes (PN sur une ligne au dessus des autres infos)
            If Facture.Lignes(CInt(SheetView.Cells(ligneSpread - 1, Me.SAVE_FPS_COL_INVOICE_INDEX).Value)).PN = Facture.Lignes(indexLigne).PN Then
                If LigneSplit(ligneSpread - 1, SheetView) Then
                    ' The group's PN span and header span grow only when the new row is the last
                    ' of the group, either at the end of the sheet or with no split row below it.
                    If ligneSpread = SheetView.RowCount - 1 OrElse Not LigneSplit(ligneSpread + 1, SheetView) Then
                        Dim RowPn As Integer = ligneSpread - 1
                        ' Walks up from the previous line to the PN title row of the group.
                        Do While LigneSplit(RowPn, SheetView)
                            RowPn -= 1
                        Loop
                        ' On change le PN de l'érafle d'avant au niveau de l'affichage
                        SheetView.Cells(RowPn + 1, Me.SAVE_FPS_COL_INVOICE_PN).RowSpan += 1
                        'On agrandit aussi le RowHeader pour qu'il affiche la petite flèche pour coller le groupe
                        SheetView.RowHeader.Cells(RowPn, 0).RowSpan += 1
                    End If
                    ' On met à jour la visibilité de la ligne créée 
                    SheetView.Rows(ligneSpread).Visible = SheetView.Rows(ligneSpread - 1).Visible
                Else
                    'Création de la ligne regroupé
                    AfficheLigneGroupe(ligneSpread - 1, SheetView, 3)
                    ' AfficheLigneGroupe inserted a title row above the previous line, pushing
                    ' both lines down one. For example, with the previous line at row 4 and the
                    ' new one at 5, the title goes to row 4, the old line to 5 and the new one to
                    ' 6. ligneSpread becomes 6, the title info goes to row 4, and the PN span
                    ' starts at row 5 over 2 rows.
                    NouvelIndexSpread += 1
                    ligneSpread += 1
                    AfficheInfosLigneGroupe(indexLigne, ligneSpread - 2, SheetView)
                    'Fusion des taches de la ligne groupée
                    SheetView.AddSpanCell(ligneSpread - 1, Me.SAVE_FPS_COL_INVOICE_PN, 2, Me.K_COLSPAN)
                    'Additionner les quantités
                    AfficheLigneSplit(ligneSpread - 1, SheetView)
                End If
                ' The new row is shown as split whenever it shares its PN with the row above.
                AfficheLigneSplit(ligneSpread, SheetView)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ajoute dans le spread une ligne de regroupement PN au dessus des lignes splitées
    ''' et cache les lignes regroupées
    ''' </summary>
    ''' <param name="indexLigne">Index de la ligne à créer dans le Spread</param>
    ''' <param name="SheetView">Feuille sur laquelle on ajoute ou modifie une ligne de Facture</param>
    ''' <remarks></remarks>
    Private Sub AfficheLigneGroupe(ByVal indexLigne As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView, ByVal RowSpan As Integer)

        ' Ajout dans la feuille de spread de la ligne
        SheetView.Rows.Add(indexLigne, 1)

        ' Affichage de la couleur de fond
        SheetView.Rows(indexLigne).BackColor = Constantes.K_COLOR_SPREAD_MAINPNROWBACKCOLOR

        'Affichage de champs nécessaire au calcul et devant apparaitre lors de la replie de la ligne groupe
        SheetView.Cells(indexLigne, Me.SAVE_FPS_COL_INVOICE_INVOICEDQTY).CellType = SheetView.Cells(indexLigne + 1, Me.SAVE_FPS_COL_INVOICE_INVOICEDQTY).CellType
        SheetView.Cells(indexLigne, Me.SAVE_FPS_COL_INVOICE_QTY).CellType = SheetView.Cells(indexLigne + 1, Me.SAVE_FPS_COL_INVOICE_QTY).CellType
        SheetView.Cells(indexLigne, Me.SAVE_FPS_COL_INVOICE_REMAININGQTY).CellType = SheetView.Cells(indexLigne + 1, Me.SAVE_FPS_COL_INVOICE_REMAININGQTY).CellType

        SheetView.Rows(indexLigne).Locked = True ' Pas de modifications sur la partie groupée PN

        ' Affichage des bordures
        SheetView.Rows(indexLigne).Border = SheetView.Rows(indexLigne + 1).Border

        ' On cache la ligne Splited et toutes les lignes full splitées
        SheetView.Rows(indexLigne + 1, indexLigne + RowSpan - 1).Visible = False

        ' Ajout du RowHeader pour pouvoir replier la ligne et adaptation de sa taille pour couvrir la partie balayée par l'érafle
        SheetView.RowHeader.Cells(indexLigne, 0).CellType = getRowHeader(Nothing, "Collapse")
        ' The header spans the title and the lines below it, so the collapse arrow covers the
        ' whole group. A span of 3 is the title plus two lines, and rows indexLigne+1 to
        ' indexLigne+2 are hidden, so a new group starts collapsed.
        SheetView.RowHeader.Cells(indexLigne, 0).RowSpan = RowSpan
    End Sub

    ''' <summary>
    ''' Affiche sur le spread les infos d'une ligne regroupée par PN avec la première de la série
    ''' </summary>
    ''' <param name="indexLigne">Index de la ligne dans la collection de la Facture</param>
    ''' <param name="indexSpread">Index de la ligne dans le Spread</param>
    ''' <param name="SheetView">Feuille sur laquelle on ajoute ou modifie une ligne de Facture</param>
    ''' <remarks></remarks>
    Private Sub AfficheInfosLigneGroupe(ByVal indexLigne As Integer, ByVal indexSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView)

        'Logiquement à -1. Cela permetra de savoir qu'il s'agit d'une ligne groupe pn (donc sans index de Facture)
        SheetView.Cells(indexSpread, Me.SAVE_FPS_COL_INVOICE_INDEX).Value = -1

        ' Information Pn
        SheetView.Cells(indexSpread, Me.SAVE_FPS_COL_INVOICE_IDPN).Value = Me.Facture.Lignes(indexLigne).IDPN
        SheetView.Cells(indexSpread, Me.SAVE_FPS_COL_INVOICE_PN).Value = Me.Facture.Lignes(indexLigne).PN
        SheetView.Cells(indexSpread, Me.SAVE_FPS_COL_INVOICE_DESCRIPTION).Value = Me.Facture.Lignes(indexLigne).Description

        ' Information Quantité et unité
        SheetView.Cells(indexSpread, Me.SAVE_FPS_COL_INVOICE_INVOICEDQTY_UOM).Value = DirectCast(SheetView.Cells(indexSpread + 1, Me.SAVE_FPS_COL_INVOICE_UOM).CellType, CSpreadCombo).SearchValue(Me.Facture.Lignes(indexLigne).IDUOMBase)
        ' The unit is looked up through the combo of the row below, which must be a CSpreadCombo
        ' or the DirectCast above throws. The remaining and ordered quantity units then copy it.
        SheetView.Cells(indexSpread, Me.SAVE_FPS_COL_INVOICE_REMAININGQTY_UOM).Value = SheetView.Cells(indexSpread, Me.SAVE_FPS_COL_INVOICE_INVOICEDQTY_UOM).Value
        SheetView.Cells(indexSpread, Me.SAVE_FPS_COL_INVOICE_UOM).Value = SheetView.Cells(indexSpread, Me.SAVE_FPS_COL_INVOICE_INVOICEDQTY_UOM).Value

    End Sub

#End Region ' Lignes

#Region "Frais"

#End Region ' Frais

#Region "Paiements"

#End Region ' Paiements

#End Region ' Méthodes

End Class
