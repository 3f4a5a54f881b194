' Prepares and saves a delivery note from the delivery form. The delivery grid and the Expedition
' object are linked through the index column, the state arrays EtatsLignes and EtatsColis, and the
' SAVE_FPS_COL_* column positions. EnregistreDelivery first validates and syncs the object, then
' snapshots it with CopyObject, SaveIndex and SaveEtats. RetireElementsInchanges then strips
' unchanged lines and packages, compacting the arrays and renumbering the grid indexes.
' EnregistreExpedition sends the result to the web service's save or modify method. On failure the
' snapshot is put back; on a provisional save the form is reinitialised and the grid is refilled.
Option Explicit On

Imports SPM.Module1
Imports System.Globalization.CultureInfo
Imports System.math
Imports TalvoVia
Imports TalvoVia.CommonConst
Imports FarPoint.Win.Spread
Imports SPM_Core

Partial Public Class FRM_DELIVERY : Inherits Form : Implements I_MdiDocument, IDoc

    '**************************************************************
    '*  FUNCTION NAME    :   LigneSplit
    '*  Purpose          :   Vérifie si une ligne est une ligne splitée
    '                       ou bien la ligne principale
    '                       True = la ligne est un split
    '**************************************************************
    Private Function LigneSplit(ByVal indexLigneSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView) As Boolean

        ' A row is treated as a split when its part-number cell compares equal to Nothing. The
        ' main line of a group carries the part number and its splits leave it blank.
        Return (SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_DELIVERY_PN).value = Nothing)

    End Function
    '**************************************************************
    '*  FUNCTION NAME    :   LigneGroupe
    '*  Purpose          :   Vérifie si une ligne est une ligne groupée
    '*                           True = la ligne est un groupe
    '**************************************************************
    Private Function LigneGroupe(ByVal indexLigneSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView) As Boolean

        ' Group rows are marked with -1 in the index column instead of a position in
        ' Expedition.Lignes. Because of this, the renumbering in RetireLignesTableau, which only
        ' touches values greater than a removed index of 0 or more, never changes them.
        Return (SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_DELIVERY_INDEX).value = cInt(-1))

    End Function
    '**************************************************************
    '*  SUBROUTINE NAME  :   AjouteColonnesCaracteristiques
    '*  Purpose          :   ajoute les colonnes correspondant aux
    '                       caractéristiques au tableau spread
    '**************************************************************
    Private Sub AjouteColonnesCaracteristiques(ByVal indexLigne As Integer)
        Dim TabIndexNew As ArrayList
        Dim comboCarac As CSpreadCombo
        Dim t_item() As ComboItem
        Dim nb_car_added As Integer
        Dim car_count As Integer

        ' A line without characteristics adds no columns, and the grid layout and column positions
        ' stay as they are.
        If Expedition.Lignes(indexLigne).Caracteristiques Is Nothing Then Exit Sub

        ' TabIndexNew collects positions in this line's Caracteristiques array, not characteristic
        ' IDs. Those positions are used below to read the label and the value list of each new
        ' column.
        TabIndexNew = New ArrayList

        For car_count = 0 To Expedition.Lignes(indexLigne).Caracteristiques.GetUpperBound(0)
            Dim Found As Boolean = False
            ' Matching is done by IDCaracteristique against the characteristics already given a
            ' column. A characteristic already shown by an earlier line therefore gets no second
            ' column.
            For j As Integer = 0 To TabCaracteristiques.Count - 1
                'L'identifiant de caractéristique est maintenant porté par un CCharacteristic
                'la clé primaire est donc l'ID, et non plus l'index de la liste
                If DirectCast(TabCaracteristiques(j), CCharacteristic).IDCaracteristique = _
                    Expedition.Lignes(indexLigne).Caracteristiques(car_count).Caracteristique.IDCaracteristique Then
                    Found = True
                    Exit For
                End If
            Next
            If Found = False Then _
                TabIndexNew.Add(car_count)
        Next

        nb_car_added = TabIndexNew.Count

        ' Every saved column position at or right of the start of the characteristic block moves
        ' right by the number of new columns. For example, with the block starting at 10, PN at 12
        ' and 2 new characteristics, PN becomes 14. This must happen before any cell is addressed
        ' through these positions again.
        If nb_car_added > 0 Then
            'décalage des colonnes (autres que caractéristiques) après l'insertion des nouvelles colonnes
            If SAVE_FPS_COL_DELIVERY_CHARACTERISTIC <= SAVE_FPS_COL_DELIVERY_SELECTION Then SAVE_FPS_COL_DELIVERY_SELECTION += nb_car_added
            If SAVE_FPS_COL_DELIVERY_CHARACTERISTIC <= SAVE_FPS_COL_DELIVERY_PN Then SAVE_FPS_COL_DELIVERY_PN += nb_car_added
            If SAVE_FPS_COL_DELIVERY_CHARACTERISTIC <= SAVE_FPS_COL_DELIVERY_DESCRIPTION Then SAVE_FPS_COL_DELIVERY_DESCRIPTION += nb_car_added
            If SAVE_FPS_COL_DELIVERY_CHARACTERISTIC <= SAVE_FPS_COL_DELIVERY_ORDEREDCOND Then SAVE_FPS_COL_DELIVERY_ORDEREDCOND += nb_car_added
            If SAVE_FPS_COL_DELIVERY_CHARACTERISTIC <= SAVE_FPS_COL_DELIVERY_ORDEREDQTY Then SAVE_FPS_COL_DELIVERY_ORDEREDQTY += nb_car_added
            If SAVE_FPS_COL_DELIVERY_CHARACTERISTIC <= SAVE_FPS_COL_DELIVERY_ORDEREDUOM Then SAVE_FPS_COL_DELIVERY_ORDEREDUOM += nb_car_added
            If SAVE_FPS_COL_DELIVERY_CHARACTERISTIC <= SAVE_FPS_COL_DELIVERY_REMAININGQTY Then SAVE_FPS_COL_DELIVERY_REMAININGQTY += nb_car_added
            If SAVE_FPS_COL_DELIVERY_CHARACTERISTIC <= SAVE_FPS_COL_DELIVERY_DELIVEREDQTY Then SAVE_FPS_COL_DELIVERY_DELIVEREDQTY += nb_car_added
            If SAVE_FPS_COL_DELIVERY_CHARACTERISTIC <= SAVE_FPS_COL_DELIVERY_DELIVEREDUOM Then SAVE_FPS_COL_DELIVERY_DELIVEREDUOM += nb_car_added
            If SAVE_FPS_COL_DELIVERY_CHARACTERISTIC <= SAVE_FPS_COL_DELIVERY_DELIVEREDCOND Then SAVE_FPS_COL_DELIVERY_DELIVEREDCOND += nb_car_added
            If SAVE_FPS_COL_DELIVERY_CHARACTERISTIC <= SAVE_FPS_COL_DELIVERY_SN Then SAVE_FPS_COL_DELIVERY_SN += nb_car_added
            If SAVE_FPS_COL_DELIVERY_CHARACTERISTIC <= SAVE_FPS_COL_DELIVERY_BN Then SAVE_FPS_COL_DELIVERY_BN += nb_car_added
            If SAVE_FPS_COL_DELIVERY_CHARACTERISTIC <= SAVE_FPS_COL_DELIVERY_IN Then SAVE_FPS_COL_DELIVERY_IN += nb_car_added
            If SAVE_FPS_COL_DELIVERY_CHARACTERISTIC <= SAVE_FPS_COL_DELIVERY_MANUFDATE Then SAVE_FPS_COL_DELIVERY_MANUFDATE += nb_car_added
            If SAVE_FPS_COL_DELIVERY_CHARACTERISTIC <= SAVE_FPS_COL_DELIVERY_CUREDATE Then SAVE_FPS_COL_DELIVERY_CUREDATE += nb_car_added
            If SAVE_FPS_COL_DELIVERY_CHARACTERISTIC <= SAVE_FPS_COL_DELIVERY_EXPDATE Then SAVE_FPS_COL_DELIVERY_EXPDATE += nb_car_added
            If SAVE_FPS_COL_DELIVERY_CHARACTERISTIC <= SAVE_FPS_COL_DELIVERY_UNITPRICE Then SAVE_FPS_COL_DELIVERY_UNITPRICE += nb_car_added
            If SAVE_FPS_COL_DELIVERY_CHARACTERISTIC <= SAVE_FPS_COL_DELIVERY_CURRENCY Then SAVE_FPS_COL_DELIVERY_CURRENCY += nb_car_added
            If SAVE_FPS_COL_DELIVERY_CHARACTERISTIC <= SAVE_FPS_COL_DELIVERY_CERTIFICATION Then SAVE_FPS_COL_DELIVERY_CERTIFICATION += nb_car_added
            If SAVE_FPS_COL_DELIVERY_CHARACTERISTIC <= SAVE_FPS_COL_DELIVERY_CERTIFICATION_BUTTON Then SAVE_FPS_COL_DELIVERY_CERTIFICATION_BUTTON += nb_car_added
            If SAVE_FPS_COL_DELIVERY_CHARACTERISTIC <= SAVE_FPS_COL_DELIVERY_STORE Then SAVE_FPS_COL_DELIVERY_STORE += nb_car_added
            If SAVE_FPS_COL_DELIVERY_CHARACTERISTIC <= SAVE_FPS_COL_DELIVERY_LOCATION Then SAVE_FPS_COL_DELIVERY_LOCATION += nb_car_added
            If SAVE_FPS_COL_DELIVERY_CHARACTERISTIC <= SAVE_FPS_COL_DELIVERY_DISCREPANCY Then SAVE_FPS_COL_DELIVERY_DISCREPANCY += nb_car_added
            If SAVE_FPS_COL_DELIVERY_CHARACTERISTIC <= SAVE_FPS_COL_DELIVERY_DISCREPANCY_BUTTON Then SAVE_FPS_COL_DELIVERY_DISCREPANCY_BUTTON += nb_car_added

            ' The new columns are inserted right after the characteristic columns already present,
            ' that is at block start plus the current count. For example, with a start of 10 and 3
            ' existing characteristics, 2 columns are inserted at 13.
            FPS_DELIVERY_Sheet1.Columns.Add(SAVE_FPS_COL_DELIVERY_CHARACTERISTIC + FPS_COL_DELIVERY_NBCHARACTERISTIC, nb_car_added)

            ' Déclaration des colonnes des différentes caractéristiques
            For k As Integer = 0 To TabIndexNew.Count - 1
                comboCarac = Nothing
                Dim index As Integer = CInt(TabIndexNew(k))
                If Expedition.Lignes(indexLigne).Caracteristiques(index).Caracteristique.Liste = True Then
                    ReDim t_item(Expedition.Lignes(indexLigne).Caracteristiques(index).Caracteristique.Valeurs.GetUpperBound(0))
                    ' Création de la combo liste des valeurs pour cette caractéristique
                    For l As Integer = 0 To Expedition.Lignes(indexLigne).Caracteristiques(index).Caracteristique.Valeurs.GetUpperBound(0)
                        t_item(l) = New ComboItem
                        t_item(l).m_ID = Expedition.Lignes(indexLigne).Caracteristiques(index).Caracteristique.Valeurs(l).IDValeur
                        t_item(l).m_Libelle = Expedition.Lignes(indexLigne).Caracteristiques(index).Caracteristique.Valeurs(l).Libelle
                    Next
                    comboCarac = New CSpreadCombo(t_item, -1)
                End If

                Dim indexColonne As Integer = SAVE_FPS_COL_DELIVERY_CHARACTERISTIC + TabCaracteristiques.Count
                FPS_DELIVERY_Sheet1.Columns(indexColonne).Width = FPS_COLWIDTH_CHARACTERISTIC
                FPS_DELIVERY_Sheet1.Columns(indexColonne).Label = Expedition.Lignes(indexLigne).Caracteristiques(index).Caracteristique.Caracteristique

                'Visibilité des colonnes porteuses de caractéristiques selon le choix utilisateur
                FPS_DELIVERY_Sheet1.Columns(indexColonne).Visible = (FPS_COL_DELIVERY_CHARACTERISTIC_VISIBLE AndAlso FPS_DELIVERY_Sheet1.ColumnHeader.Cells(0, SAVE_FPS_COL_DELIVERY_SN).Tag = EtatColonne.Ouvert)

                FPS_DELIVERY_Sheet1.Columns(indexColonne).HorizontalAlignment = CellHorizontalAlignment.Right
                ' The column is locked, so users cannot type into it directly.
                FPS_DELIVERY_Sheet1.Columns(indexColonne).Locked = True
                If comboCarac IsNot Nothing Then
                    FPS_DELIVERY_Sheet1.Columns(indexColonne).CellType = comboCarac
                Else
                    FPS_DELIVERY_Sheet1.Columns(indexColonne).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                End If

                ' If the new column falls past the last column covered by the SN header, the
                ' header span is widened by one. For example, with SN at 8 and a span of 5
                ' covering 8 to 12, a column at 13 raises the span to 6.
                If indexColonne > SAVE_FPS_COL_DELIVERY_SN + FPS_DELIVERY_Sheet1.ColumnHeader.Cells(0, SAVE_FPS_COL_DELIVERY_SN).ColumnSpan - 1 Then
                    FPS_DELIVERY_Sheet1.ColumnHeader.Cells(0, SAVE_FPS_COL_DELIVERY_SN).ColumnSpan += 1
                End If

                ' Registering the characteristic here both moves the next column position on by
                ' one and lets later lines recognise it as already present.
                TabCaracteristiques.Add(Expedition.Lignes(indexLigne).Caracteristiques(TabIndexNew(k)).Caracteristique)

            Next

            ' The stored count is raised once for the whole batch, so it matches
            ' TabCaracteristiques again for the next call.
            FPS_COL_DELIVERY_NBCHARACTERISTIC += nb_car_added

        End If

    End Sub
    '**************************************************************
    '*  SUBROUTINE NAME  :   RetireElementsInchanges
    '*  Purpose          :   Retire de l'objet Expedition les lignes et les colis
    '                       inchangés
    '**************************************************************
    Private Sub RetireElementsInchanges()
        Dim nbRetiresLignes As Integer = 0
        Dim nbRetiresColis As Integer = 0

        'Supprime les elements de FPS_DELIVERY et les index
        For i As Integer = 0 To FPS_DELIVERY_Sheet1.RowCount - 1
            If LigneGroupe(i, FPS_DELIVERY_Sheet1) = False Then
                If FPS_DELIVERY_Sheet1.Cells(i, SAVE_FPS_COL_DELIVERY_DELIVEREDQTY).Value = 0 Then
                    SupprimerLigneExpedition(FPS_DELIVERY_Sheet1, i)
                End If
            End If
        Next


        ' Each removal shifts the later entries down by one, so j minus the removals so far gives
        ' the current position of original entry j. For example, with states [Inchange, Modifie,
        ' Inchange]: j=0 removes position 0; j=1 reads position 0 (Modifie) and keeps it; j=2
        ' reads position 1 (Inchange) and removes it. The loop bound is read once, at its start.
        If Expedition.Lignes IsNot Nothing Then
            For j As Integer = 0 To EtatsLignes.GetUpperBound(0)

                ' UOM is cleared on each line that is visited, whether or not the line is removed
                ' afterwards.
                Expedition.Lignes(j - nbRetiresLignes).UOM = Nothing

                If EtatsLignes(j - nbRetiresLignes) = Etat.Inchange Then
                    RetireLignesTableau(FPS_DELIVERY_Sheet1, j - nbRetiresLignes)
                    nbRetiresLignes += 1
                End If

            Next
        End If

        ' Retire les colis et les index inchangés
        nbRetiresColis = 0
        ' Packages use the same rule: a running removal count maps each original state position
        ' onto the compacted array.
        If Expedition.Colis IsNot Nothing Then

            For j As Integer = 0 To EtatsColis.GetUpperBound(0)
                If EtatsColis(j - nbRetiresColis) = Etat.Inchange Then
                    RetireColisTableau(j - nbRetiresColis)
                    nbRetiresColis += 1
                End If
            Next
        End If
    End Sub
    '**************************************************************
    '*  SUBROUTINE NAME  :   RetireLignesTableau
    '*  Purpose          :   Retire de l'objet Expedition la ligne spécifiée
    '**************************************************************
    Private Sub RetireLignesTableau(ByVal SheetView As FarPoint.Win.Spread.SheetView, ByVal index As Integer)
        ' Rows that point past the removed line are decremented, so they still refer to the same
        ' Expedition line after the shift. The row count is read from FPS_DELIVERY_Sheet1 while
        ' the cells are read from SheetView, so the two have to be the same sheet, as the only
        ' caller here passes.
        For i As Integer = 0 To FPS_DELIVERY_Sheet1.RowCount - 1
            If SheetView.Cells(i, SAVE_FPS_COL_DELIVERY_INDEX).Value > index Then
                SheetView.Cells(i, SAVE_FPS_COL_DELIVERY_INDEX).Value -= 1
            End If
        Next

        ' Lines and their states are shifted left together, so position i of EtatsLignes keeps
        ' describing Expedition.Lignes(i). Both arrays must have the same length on entry.
        For i As Integer = index + 1 To Expedition.Lignes.GetUpperBound(0)
            Expedition.Lignes(i - 1) = Expedition.Lignes(i)
            EtatsLignes(i - 1) = EtatsLignes(i)
        Next

        ' Removing the only remaining element sets the array to Nothing rather than leaving a
        ' zero-length array, so later code has to test for Nothing.
        If Expedition.Lignes.GetUpperBound(0) > 0 Then
            ReDim Preserve Expedition.Lignes(Expedition.Lignes.GetUpperBound(0) - 1)
        Else
            Expedition.Lignes = Nothing
        End If

        If EtatsLignes.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsLignes(EtatsLignes.GetUpperBound(0) - 1)
        Else
            EtatsLignes = Nothing
        End If
    End Sub
    '**************************************************************
    '*  SUBROUTINE NAME  :   RetireColisTableau
    '*  Purpose          :   Retire de l'objet Expedition le colis spécifié
    '**************************************************************
    Private Sub RetireColisTableau(ByVal index As Integer)
        ' The package grid's index column is renumbered in the same way as the lines, so each row
        ' keeps pointing at the same package once the array is compacted.
        For i As Integer = 0 To FPS_PACKAGES_Sheet1.RowCount - 1
            If FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_DELIVERY_PACKAGE_INDEX).Value > index Then
                FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_DELIVERY_PACKAGE_INDEX).Value -= 1
            End If
        Next

        ' Packages and their states are shifted and shrunk in parallel. As with lines, the last
        ' removal leaves both arrays at Nothing.
        For i As Integer = index + 1 To Expedition.Colis.GetUpperBound(0)
            Expedition.Colis(i - 1) = Expedition.Colis(i)
            EtatsColis(i - 1) = EtatsColis(i)
        Next

        If Expedition.Colis.GetUpperBound(0) > 0 Then
            ReDim Preserve Expedition.Colis(Expedition.Colis.GetUpperBound(0) - 1)
        Else
            Expedition.Colis = Nothing
        End If

        If EtatsColis.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsColis(EtatsColis.GetUpperBound(0) - 1)
        Else
            EtatsColis = Nothing
        End If
    End Sub
    '**************************************************************
    '*  FUNCTION   :   EnregistreDelivery
    '*  Purpose    :   Enregistre l'expédition
    '**************************************************************
    Private Function EnregistreDelivery(ByVal EnregistrementProvisoire As Boolean) As Boolean

        ' ChargementEnCours stays True during the whole save and is set back to False at the end
        ' on every path that returns normally.
        ChargementEnCours = True

        Dim flag_Ok = True

        ' Efface les erreurs dans les providers
        InitErrorProvider()

        ' Vérifie la validité des champs et affiche un message si le champ n'est pas valide
        If VerifChampsObligatoires() AndAlso ValidateDelivery() Then

            ' Met à jour les informations de la classe CDelivery pour l'enregistrement
            MiseAJourClasseExpedition()

            ExpeditionSave = CType(CopyObject(Expedition), CDelivery)

            ' Enregistre l'état de l'objet Expedition afin de pouvoir le restaurer si une erreur se produit
            SaveIndex()
            SaveEtats()

            ' Only new or changed lines and packages are left in Expedition, so the web service
            ' receives just those.
            RetireElementsInchanges()

            ' Déclaration de la variable DocAuto (tableau des documents automatiquement créés)
            ' servant à garder une trace de ces documents pour la création d'un lien
            Dim DocAuto() As Object = Nothing

            ' Essaie d'enregistrer l'expédition
            If EnregistreExpedition(DocAuto) Then

                'désactivation du mode consultation
                ModeOuverture = SPM_Core.Module1.ModeOuverture.Modif
                flagtrysave = True

                ' A provisional save keeps the form open. Menus, header data and the opening mode
                ' are reloaded, the change flags and states are reset, and the grid is emptied and
                ' redrawn from Expedition.
                If EnregistrementProvisoire = True Then

                    ModeOuverture = SPM_Core.Module1.ModeOuverture.Modif

                    InitMenus()
                    GetGeneralInfos()
                    InitModeOuverture()
                    ReinitBooleensChangement()
                    ReinitEtats()

                    ' ReinitBooleensChangement leaves ChargementEnCours True; it is set again here
                    ' to make sure the grid rebuild runs in loading mode.
                    ChargementEnCours = True

                    'On vide le spread delivery
                    FPS_DELIVERY_Sheet1.RowCount = 0

                    ' Remplit les différents spreads
                    AfficheLignes(False, 0, -1, Nothing)

                    ChargementEnCours = False
                End If

            Else
                ' Si un incident est survenu pendant la sauvegarde, l'objet Expedition
                ' est replacé avec son état précédent l'enregistrement
                Expedition = ExpeditionSave
                ' The states and grid indexes are put back from the snapshots so they match the
                ' restored Expedition, which still holds the unchanged items.
                RestaurationEtats()
                RestaurationIndex()
                flag_Ok = False

            End If

            ' Affiche la liste des documents automatiquement créés lors de la sauvegarde de cette
            ' expédition si leur liste n'est pas vide
            If DocAuto IsNot Nothing Then
                FinAttente(True)
                Dim Resultat As New FRM_InfoDocAuto(DocAuto)
                Resultat.ShowDialog()
            End If
        Else
            flag_Ok = False
        End If

        ChargementEnCours = False

        Return flag_Ok

    End Function

    '**************************************************************
    '*  FUNCTION   :   EnregistreExpedition
    '*  Purpose    :   Enregistre l'expédition
    '**************************************************************
    Private Function EnregistreExpedition(ByRef ListDocAuto() As Object) As Boolean
        ' The delivery is added to the recently visited documents before the save is attempted, so
        ' this also happens when the save fails.
        Dim Flag_sauvegardeOk As Boolean = True

        ' On rajoute le doc courant à la liste des documents récemment visités
        CLastDocumentsManager.getInstance().addDocuments(Expedition.NumeroBL, TypeDocument.BonLivraison)

        ' Enregistrement de l'expédition
        ' Initialisation à 0 pour supprimer les Warnings du compilateur

        If Expedition.IDExpedition = 0 Then
            'sauvegarde initiale
            Dim nIdDelivery As Integer = 0

            Try ' vérifier si delivery is for DS 
                Dim Flag As Boolean
                Flag = Module1.webDelivery.IsDNFromRequisitionIntersiteWithDS(Expedition.IDCmdClient)

                ' For a delivery from an intersite requisition with DS, the user chooses how to
                ' save. Yes passes False as the last save argument and No passes True. Cancel
                ' returns False at once, without changing DialogResult or calling
                ' updatePakingButton, and the caller then restores the pre-save state.
                If Flag Then
                    Dim result As DialogResult = MessageBox.Show(ressource.GetString("Question_GenerateDocAuto"), "Information", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                    If result = Windows.Forms.DialogResult.Yes Then
                        DebutAttente()
                        nIdDelivery = Module1.webDelivery.save(Expedition, Expedition.IDNumDoc, Module1.User.IDUser, ListDocAuto, False)
                        Me.DialogResult = Windows.Forms.DialogResult.Yes
                        FinAttente(False)
                    ElseIf result = Windows.Forms.DialogResult.No Then
                        DebutAttente()
                        nIdDelivery = Module1.webDelivery.save(Expedition, Expedition.IDNumDoc, Module1.User.IDUser, ListDocAuto, True)
                        Me.DialogResult = Windows.Forms.DialogResult.Yes
                        FinAttente(False)
                    Else
                        Return False
                    End If
                Else
                    ' In the ordinary path the save always passes True. Refresh requests are then
                    ' sent for the related client order, supplier order, both execution documents
                    ' and the kit work order, each tagged with the delivery note number. The DS
                    ' branch sends no refresh.
                    DebutAttente()
                    nIdDelivery = Module1.webDelivery.save(Expedition, Expedition.IDNumDoc, Module1.User.IDUser, ListDocAuto, True)
                    Module1.m_MDI.ExectuteRequest(Me, New CRequestObject(Expedition.m_idRep_CmdClient, TalvoVia.CDeleteDoc_Infos.eTypeDocument.CmdClient, eRequestType.refresh, TalvoVia.CDeleteDoc_Infos.eTypeDocument.BonLivraison, TBX_DELIVERY_NOTE.Text))
                    Module1.m_MDI.ExectuteRequest(Me, New CRequestObject(Expedition.m_idRep_CmdFour, TalvoVia.CDeleteDoc_Infos.eTypeDocument.CmdFournisseur, eRequestType.refresh, TalvoVia.CDeleteDoc_Infos.eTypeDocument.BonLivraison, TBX_DELIVERY_NOTE.Text))
                    Module1.m_MDI.ExectuteRequest(Me, New CRequestObject(Expedition.m_idExc_CmdClient, TalvoVia.CDeleteDoc_Infos.eTypeDocument.BonExpedCmdClient, eRequestType.refresh, TalvoVia.CDeleteDoc_Infos.eTypeDocument.BonLivraison, TBX_DELIVERY_NOTE.Text))
                    Module1.m_MDI.ExectuteRequest(Me, New CRequestObject(Expedition.m_idExc_CmdFour, TalvoVia.CDeleteDoc_Infos.eTypeDocument.BonReceptCmdFour, eRequestType.refresh, TalvoVia.CDeleteDoc_Infos.eTypeDocument.BonLivraison, TBX_DELIVERY_NOTE.Text))
                    Module1.m_MDI.ExectuteRequest(Me, New CRequestObject(Expedition.m_idKit_WorkOrder, TalvoVia.CDeleteDoc_Infos.eTypeDocument.ConstructionKit, eRequestType.refresh, TalvoVia.CDeleteDoc_Infos.eTypeDocument.BonLivraison, TBX_DELIVERY_NOTE.Text))

                    FinAttente(False)
                End If
            Catch SOAPex As System.Web.Services.Protocols.SoapException
                FinAttente(False)
                Dim Erreur As New FRM_Erreur(ressource.GetString("Error_SavingDelivery"), _
                                             SOAPex.Message & ControlChars.Cr & SOAPex.StackTrace, _
                                             ressource.GetString("Title_Delivery"), _
                                             FRM_Erreur.MessageErreurIcone.Error)
                Erreur.ShowDialog()
                Erreur.Dispose()
                Flag_sauvegardeOk = False
            End Try

            ' Si le numéro renvoyé par la procedure stockée est 0, cela signifie
            ' que l'expédition existe déjà
            If Not Flag_sauvegardeOk Then
                Me.DialogResult = Windows.Forms.DialogResult.No
            ElseIf nIdDelivery = 0 Then
                Dim Erreur As New FRM_InfoErreur(ressource.GetString("Title_Delivery"), _
                ressource.GetString("Error_ExistingDelivery"), 0, _
                FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.Aucun, False)
                Erreur.ShowDialog()
                Erreur.Dispose()
                ' The ID is reset to 0 so that the next attempt takes the creation path again.
                Expedition.IDExpedition = 0
                Me.DialogResult = Windows.Forms.DialogResult.No
                Flag_sauvegardeOk = False
            ElseIf nIdDelivery < 0 Then
                Dim Erreur As New FRM_InfoErreur(ressource.GetString("Title_Delivery"), _
                ressource.GetString("Error_NumDocUsed"), nIdDelivery, _
                FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.Intersites, True)
                Erreur.ShowDialog()
                Erreur.Dispose()
                Me.DialogResult = Windows.Forms.DialogResult.No
                Flag_sauvegardeOk = False
                ' After a document-number conflict, the discrepancy change flag is cleared.
                ChangementDiscrepancy = False
            Else
                ' Storing the returned ID makes later saves of this form go through the modify
                ' path.
                Expedition.IDExpedition = nIdDelivery
            End If
        Else
            Dim nIDDelivery As Integer = 0

            Try
                ' Unlike creation, modification shows no wait display, and a positive return value
                ' is not stored because the delivery already has its ID.
                nIDDelivery = Module1.webDelivery.modify(Expedition, Expedition.IDNumDoc, Module1.User.IDUser, ListDocAuto)
                Me.DialogResult = Windows.Forms.DialogResult.Yes
            Catch SOAPex As System.Web.Services.Protocols.SoapException
                Dim Erreur As New FRM_Erreur(ressource.GetString("Error_ModifyingDelivery"), _
                                             SOAPex.Message & ControlChars.Cr & SOAPex.StackTrace, _
                                             ressource.GetString("Title_Delivery"), _
                                             FRM_Erreur.MessageErreurIcone.Error)
                Erreur.ShowDialog()
                Erreur.Dispose()
                Flag_sauvegardeOk = False
            End Try

            If Not Flag_sauvegardeOk Then
                Me.DialogResult = Windows.Forms.DialogResult.No
            ElseIf nIDDelivery = 0 Then

                Dim Erreur As New FRM_InfoErreur(ressource.GetString("Title_Delivery"), _
                ressource.GetString("Error_ExistingDelivery"), 0, _
                FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.Aucun, False)

                Erreur.ShowDialog()

                Erreur.Dispose()

                Me.DialogResult = Windows.Forms.DialogResult.No
                Flag_sauvegardeOk = False
            ElseIf nIDDelivery < 0 Then

                Dim Erreur As New FRM_InfoErreur(ressource.GetString("Title_Delivery"), _
                ressource.GetString("Error_NumDocUsed"), nIDDelivery, _
                FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.Intersites, True)
                Erreur.ShowDialog()
                Erreur.Dispose()
                Me.DialogResult = Windows.Forms.DialogResult.No
                Flag_sauvegardeOk = False
                ChangementDiscrepancy = False
            End If

        End If

        ' The packing button is refreshed after every outcome except the Cancel choice, which has
        ' already returned.
        updatePakingButton()
        Return Flag_sauvegardeOk

    End Function

    '**************************************************************
    '*  FUNCTION NAME    :   ReinitBooleensChangement
    '*  Purpose          :   Réinitialise les valeurs des booléens 
    '*                       de changement liés aux lignes
    '**************************************************************
    Private Sub ReinitBooleensChangement()
        ' SetFlagChangement is called with ChargementEnCours False. ChargementEnCours is then left
        ' True on exit, so the caller has to clear it; EnregistreDelivery does this after
        ' AfficheLignes.
        ChargementEnCours = False
        SetFlagChangement(False)
        ChargementEnCours = True
        ChangementDiscrepancy = False
    End Sub

    '**************************************************************
    '*  SUBROUTINE NAME  :   SaveIndex
    '*  Purpose          :   Sauvegarde la valeur des indexes avant
    '                       de retirer les ligne et les colis inchangés
    '**************************************************************
    Private Sub SaveIndex()
        ' The index column of every row in both grids is stored before RetireLignesTableau and
        ' RetireColisTableau decrement those values. An empty grid gives ReDim an upper bound of
        ' -1, which produces an empty array.
        ReDim IndexLigne(FPS_DELIVERY_Sheet1.RowCount - 1)

        For i As Integer = 0 To FPS_DELIVERY_Sheet1.RowCount - 1
            IndexLigne(i) = FPS_DELIVERY_Sheet1.Cells(i, SAVE_FPS_COL_DELIVERY_INDEX).Value
        Next

        ReDim IndexColis(FPS_PACKAGES_Sheet1.RowCount - 1)

        For i As Integer = 0 To FPS_PACKAGES_Sheet1.RowCount - 1
            IndexColis(i) = FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_DELIVERY_PACKAGE_INDEX).Value
        Next

    End Sub

    '**************************************************************
    '*  SUBROUTINE NAME  :   SaveEtats
    '*  Purpose          :   Sauvegarde les états des lignes et 
    '                       des colis avant de retirer les ligne
    '                       et les colis inchangés
    '**************************************************************
    Private Sub SaveEtats()

        ' Clone gives separate arrays, so the compaction done while removing items does not touch
        ' the saved copies. When a state array is Nothing, the earlier saved copy is left as it
        ' was.
        If EtatsLignes IsNot Nothing Then
            EtatsLignesSave = CType(EtatsLignes.Clone, Etat())
        End If

        If EtatsColis IsNot Nothing Then
            EtatsColisSave = CType(EtatsColis.Clone, Etat())
        End If

    End Sub

    '**************************************************************
    '*  SUBROUTINE NAME  :   ReinitEtats
    '*  Purpose          :   Réinitialise les états des lignes et 
    '                       colis à l'état inchangé
    '**************************************************************
    Private Sub ReinitEtats()
        ' Réinitialise le tableau des états pour les lignes et les colis
        EtatsLignes = Nothing

        If EtatsColis IsNot Nothing Then
            ReDim EtatsColis(Expedition.Colis.GetUpperBound(0))

            For i As Integer = 0 To EtatsColis.GetUpperBound(0)
                EtatsColis(i) = Etat.Inchange
            Next
        End If

    End Sub

End Class
