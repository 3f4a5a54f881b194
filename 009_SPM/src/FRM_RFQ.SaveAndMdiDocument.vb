' Saves the request for quotation: it validates the form, gathers the changed vendor tabs, strips
' unchanged lines and comments, and sends the rest to the web service. Before sending, it
' snapshots the general request, the spreadsheet indexes and the change states. On failure the
' snapshots are restored; after a provisional save the request is reloaded from the service. It
' also holds the helpers that delete lines and comments from the parallel arrays
' GeneralRFQ.Lignes, EtatsLignes and EtatsCommentaires, which must stay the same length and order,
' and the members of the MDI document interface.
Imports System.Web.Services.Protocols
Imports VB = Microsoft.VisualBasic
Imports TalvoVia
Imports SPM_Core
Imports WelreRex.ExcelUtilities
Imports DRADEREX_AlgoSyntheseDim.AlgoSyntheseDim


Partial Public Class FRM_RFQ
    Inherits System.Windows.Forms.Form

#Region "membres"


#End Region

#Region "Header"

#End Region

#Region "Variables d'instances Spreads"

    'Variables utiles pour le menu "+"

    'Key annex columns

#End Region

#Region "Fonctions privées"

    ''' <summary>
    ''' Removes line index from the three parallel arrays by shifting later entries down one slot.
    ''' Only the given sheet's hidden index column is renumbered, so callers renumber other sheets
    ''' themselves. For example, with three lines, removing index 1 copies entry 2 into slot 1 and
    ''' shrinks each array to upper bound 1; removing the only line leaves the array Nothing.
    ''' </summary>
    Private Sub RetireLignesTableau(ByVal SheetView As FarPoint.Win.Spread.SheetView, ByVal index As Integer)
        For i As Integer = 0 To SheetView.RowCount - 1 Step 1
            If SheetView.Cells(i, SAVE_FPS_COL_RFQ_INDEX).Value > index Then
                With SheetView.Cells(i, SAVE_FPS_COL_RFQ_INDEX)
                    .Value -= 1
                End With
            End If
        Next i

        For i As Integer = index + 1 To GeneralRFQ.Lignes.GetUpperBound(0) Step 1
            GeneralRFQ.Lignes(i - 1) = GeneralRFQ.Lignes(i)
            EtatsLignes(i - 1) = EtatsLignes(i)
            EtatsCommentaires(i - 1) = EtatsCommentaires(i)
        Next i

        If GeneralRFQ.Lignes.GetUpperBound(0) > 0 Then
            ReDim Preserve GeneralRFQ.Lignes(GeneralRFQ.Lignes.GetUpperBound(0) - 1)
        Else
            GeneralRFQ.Lignes = Nothing
        End If

        If EtatsLignes.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsLignes(EtatsLignes.GetUpperBound(0) - 1)
        Else
            EtatsLignes = Nothing
        End If

        If EtatsCommentaires.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsCommentaires(EtatsCommentaires.GetUpperBound(0) - 1)
        Else
            EtatsCommentaires = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Deletes the line bound to spreadsheet row Ligne. Every row on every sheet with index -1 is
    ''' not bound to a line and is skipped. Lines ranked after the deleted one move up one rank, and
    ''' children whose parent ranked after it follow. For example, with ranks 1, 2 and 3, deleting
    ''' rank 2 turns rank 3 into 2, and a child with RangParent 3 gets 2 in both the line and its
    ''' IDLIGNEPARENT cell.
    ''' </summary>
    Private Sub SupprimerLigneRFQ(ByVal SheetView As FarPoint.Win.Spread.SheetView, ByVal Ligne As Integer)

        Dim IndexLigneRFQ As Integer
        IndexLigneRFQ = SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_INDEX).Value

        Dim i, j As Integer

        For i = 0 To FPS_RFQ.Sheets.Count - 1 Step 1
            For j = 0 To FPS_RFQ.Sheets(i).RowCount - 1 Step 1
                If FPS_RFQ.Sheets(i).Cells(j, SAVE_FPS_COL_RFQ_INDEX).Value <> -1 Then

                    If GeneralRFQ.Lignes(FPS_RFQ.Sheets(i).Cells(j, SAVE_FPS_COL_RFQ_INDEX).Value).RangParent > GeneralRFQ.Lignes(IndexLigneRFQ).Rang _
                    Then
                        With GeneralRFQ
                            .Lignes(FPS_RFQ.Sheets(i).Cells(j, SAVE_FPS_COL_RFQ_INDEX).Value).RangParent -= 1
                            With FPS_RFQ.Sheets(i).Cells(j, SAVE_FPS_COL_RFQ_IDLIGNEPARENT)
                                .Value -= 1
                            End With
                            EtatsLignes(FPS_RFQ.Sheets(i).Cells(j, SAVE_FPS_COL_RFQ_INDEX).Value) = Etat.Change
                        End With
                    End If

                    If GeneralRFQ.Lignes(FPS_RFQ.Sheets(i).Cells(j, SAVE_FPS_COL_RFQ_INDEX).Value).Rang > GeneralRFQ.Lignes(IndexLigneRFQ).Rang _
                    Then
                        With GeneralRFQ
                            .Lignes(FPS_RFQ.Sheets(i).Cells(j, SAVE_FPS_COL_RFQ_INDEX).Value).Rang -= 1
                            EtatsLignes(FPS_RFQ.Sheets(i).Cells(j, SAVE_FPS_COL_RFQ_INDEX).Value) = Etat.Change
                        End With
                    End If

                End If
            Next j
        Next i

        ' The next new line takes the rank just freed.
        RangNouvelleLigne -= 1

        ' A line with IDLigne 0 was never saved, so it is dropped from the arrays. Other sheets
        ' are renumbered here because RetireLignesTableau only renumbers SheetView, and the row is
        ' unbound with -1. A saved line stays in the arrays, with IDPN cleared and marked Change,
        ' so the strip before saving keeps it.
        If GeneralRFQ.Lignes(IndexLigneRFQ).IDLigne = 0 Then
            For i = 0 To FPS_RFQ.Sheets.Count - 1 Step 1
                If Not (FPS_RFQ.Sheets(i) Is SheetView) Then
                    For j = 0 To FPS_RFQ.Sheets(i).RowCount - 1 Step 1
                        If FPS_RFQ.Sheets(i).Cells(j, SAVE_FPS_COL_RFQ_INDEX).Value > IndexLigneRFQ Then
                            FPS_RFQ.Sheets(i).Cells(j, SAVE_FPS_COL_RFQ_INDEX).Value -= 1
                        End If
                    Next j
                End If
            Next i
            RetireLignesTableau(SheetView, IndexLigneRFQ)
            SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_INDEX).Value = -1
        Else
            With GeneralRFQ
                .Lignes(IndexLigneRFQ).IDPN = 0
                EtatsLignes(IndexLigneRFQ) = Etat.Change
            End With
        End If
        Changement = True
    End Sub

    ''' <summary>
    ''' Same rule as for lines: a comment with IDCommentaire 0 exists only locally and is removed. A
    ''' saved comment keeps its slot with Rang 0 and is marked changed, and so is its line.
    ''' </summary>
    Private Sub SupprimerCommentaire(ByVal ligne As Integer, ByVal index As Integer)


        If GeneralRFQ.Lignes(ligne).Commentaires(index).IDCommentaire = 0 Then
            RetireCommentaireTableau(ligne, index)
        Else
            With GeneralRFQ.Lignes(ligne)
                .Commentaires(index).Rang = 0
                EtatsCommentaires(ligne)(index) = Etat.Change
                EtatsLignes(ligne) = Etat.Change
                Changement = True
            End With
        End If

    End Sub

    ''' <summary>
    ''' Shifts the comments of one line down over slot index and shrinks both the comment array and
    ''' its state array, leaving them Nothing when the last comment goes. ModeEnregistrement is True
    ''' while unchanged items are stripped before saving, so the line's own state is left alone
    ''' there.
    ''' </summary>
    Private Sub RetireCommentaireTableau(ByVal indexLigneRFQ As Integer, ByVal index As Integer, Optional ByVal ModeEnregistrement As Boolean = False)

        Dim indexParent As Integer

        If Not (ModeEnregistrement) Then
            EtatsLignes(indexLigneRFQ) = Etat.Change
        End If

        For indexParent = index + 1 To GeneralRFQ.Lignes(indexLigneRFQ).Commentaires.GetUpperBound(0) Step 1
            GeneralRFQ.Lignes(indexLigneRFQ).Commentaires(indexParent - 1) = GeneralRFQ.Lignes(indexLigneRFQ).Commentaires(indexParent)
            EtatsCommentaires(indexLigneRFQ)(indexParent - 1) = EtatsCommentaires(indexLigneRFQ)(indexParent)
        Next indexParent

        If GeneralRFQ.Lignes(indexLigneRFQ).Commentaires.GetUpperBound(0) > 0 Then
            ReDim Preserve GeneralRFQ.Lignes(indexLigneRFQ).Commentaires(GeneralRFQ.Lignes(indexLigneRFQ).Commentaires.GetUpperBound(0) - 1)
        Else
            GeneralRFQ.Lignes(indexLigneRFQ).Commentaires = Nothing
        End If

        If EtatsCommentaires(indexLigneRFQ).GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsCommentaires(indexLigneRFQ)(EtatsCommentaires(indexLigneRFQ).GetUpperBound(0) - 1)
        Else
            EtatsCommentaires(indexLigneRFQ) = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Keeps only items marked as changed, so the service gets just those. compteur counts the
    ''' removals so far, and index - compteur points at the same element after the shift. For
    ''' example, states Inchange, Change, Inchange: index 0 removes slot 0; index 1 checks slot 0,
    ''' the Change, and keeps it; index 2 checks slot 1 and removes it.
    ''' </summary>
    Private Sub RetireElementsInchanges()

        Dim indexParent As Integer
        Dim compteur As Integer

        compteur = 0

        If Not (GeneralRFQ.Lignes Is Nothing) Then
            For indexParent = 0 To GeneralRFQ.Lignes.GetUpperBound(0) Step 1
                compteur = 0
                If Not (EtatsCommentaires(indexParent) Is Nothing) Then
                    For index As Integer = 0 To EtatsCommentaires(indexParent).GetUpperBound(0) Step 1
                        If EtatsCommentaires(indexParent)(index - compteur) = Etat.Inchange Then
                            RetireCommentaireTableau(indexParent, index - compteur, True)
                            compteur += 1
                        End If
                    Next index
                End If
            Next indexParent
        End If

        ' Second pass over the lines. UOM is cleared on every line visited, removed or not.
        ' Removals renumber FPS_RFQ_Sheet1's index column, which SaveIndex saved beforehand.
        compteur = 0
        If Not (GeneralRFQ.Lignes Is Nothing) Then
            For index As Integer = 0 To EtatsLignes.GetUpperBound(0) Step 1
                GeneralRFQ.Lignes(index - compteur).UOM = Nothing
                If EtatsLignes(index - compteur) = Etat.Inchange Then
                    RetireLignesTableau(FPS_RFQ_Sheet1, index - compteur)
                    compteur += 1
                End If
            Next index
        End If

    End Sub

    ''' <summary>
    ''' Returns False when a required field is missing or the save fails. On success with
    ''' EnregistrementProvisoire, the window moves to modification mode and everything is reloaded
    ''' from the service. Without it, GeneralRFQ keeps only the changed items that were sent.
    ''' </summary>
    Public Function EnregistreRFQ(ByVal EnregistrementProvisoire As Boolean) As Boolean
        Dim TabRFQSauve() As TalvoVia.CRFQ = Nothing

        ChargementEnCours = True
        DebutAttente()

        Dim Resultat As Boolean = True

        ' Records the request among the recent documents before any check, so this happens even
        ' when validation fails.
        CLastDocumentsManager.getInstance().addDocuments(GeneralRFQ.Numero, TypeDocument.RFQ)

        InitErrorProvider()
        If VerifChampsObligatoires() Then

            Dim i As Integer
            ' Page 0 is the general request; each later page holds one CTabRFQ. Only the changed
            ' tabs are prepared and added to TabRFQSauve, which grows one slot at a time and stays
            ' Nothing when no tab changed.
            If TAB_RFQ.TabPages.Count > 1 Then
                For i = 1 To TAB_RFQ.TabPages.Count - 1 Step 1
                    If CType(TAB_RFQ.TabPages(i).Controls(0), CTabRFQ).GetSetChangementRFQ Then

                        CType(TAB_RFQ.TabPages(i).Controls(0), CTabRFQ).PrepareEnregistrement(TABRFQDejaActive(i))

                        If TabRFQSauve Is Nothing Then
                            ReDim TabRFQSauve(0)
                        Else
                            ReDim Preserve TabRFQSauve(0 To TabRFQSauve.GetUpperBound(0) + 1)
                        End If
                        TabRFQSauve(TabRFQSauve.GetUpperBound(0)) = CType(TAB_RFQ.TabPages(i).Controls(0), CTabRFQ).DevisFournisseur(TABRFQDejaActive(i))

                    End If

                Next i
            End If

            ' The snapshots must be taken before RetireElementsInchanges, which removes lines and
            ' comments and renumbers the sheet. They are what the failure branch restores.
            GeneralRFQSave = CopyObject(GeneralRFQ)
            SaveIndex()
            SaveEtats()

            RetireElementsInchanges()
            If EnregistreDevis(TabRFQSauve) Then

                If EnregistrementProvisoire Then

                    ModeOuverture =ModeOuverture.Modification

                    InitMenus()
                    InitModeOuverture(False)

                    If TAB_RFQ.TabPages.Count > 1 Then
                        For i = 1 To TAB_RFQ.TabPages.Count - 1 Step 1
                            CType(TAB_RFQ.TabPages(i).Controls(0), CTabRFQ).Mode = ModeOuverture.Modification
                            CType(TAB_RFQ.TabPages(i).Controls(0), CTabRFQ).InitMenus()
                            CType(TAB_RFQ.TabPages(i).Controls(0), CTabRFQ).InitModeOuverture()
                        Next i
                    End If

                    ReinitBooleensChangement()
                    ReinitEtats()
                    ReinitEtatsOnglets()

                    Dim Dialog As FRM_Erreur
                    Try
                        ' Reloads using the id in RFQ(0), which EnregistreDevis sets after a first
                        ' save. Sheet1's rows and every sheet from index 2 up are cleared so
                        ' AfficheLignes rebuilds them.
                        GeneralRFQ = webRFQ.getInfosGlobal(RFQ(0), "RFQ_PN", User.IDUser)
                        ChargementEnCours = True
                        FPS_RFQ_Sheet1.RowCount = 0

                        If FPS_RFQ.Sheets.Count > 2 Then
                            For i = FPS_RFQ.Sheets.Count - 1 To 2 Step -1
                                FPS_RFQ.Sheets.RemoveAt(i)
                            Next i
                        End If

                        AfficheLignes(False, 0, Nothing)
                        ChargementEnCours = False
                    Catch ex As Exception
                        Dialog = New FRM_Erreur(ressource.GetString("Error_GettingRFQInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_RFQ"), FRM_Erreur.MessageErreurIcone.Error)
                        Dialog.ShowDialog()
                        Dialog.Dispose()
                    End Try

                    ' Tabs that were saved restore their post-save state; the others only reset.
                    ' Only the tab on screen is refreshed now, and the rest are flagged to refresh
                    ' when selected.
                    If TAB_RFQ.TabPages.Count > 1 Then
                        For i = 1 To TAB_RFQ.TabPages.Count - 1 Step 1

                            If CType(TAB_RFQ.TabPages(i).Controls(0), CTabRFQ).GetSetChangementRFQ Then
                                CType(TAB_RFQ.TabPages(i).Controls(0), CTabRFQ).RestaurationEnregistrementProvisoire()
                            Else
                                CType(TAB_RFQ.TabPages(i).Controls(0), CTabRFQ).ReinitEtatsOnglets()
                            End If
                            'si le tab choisi n'est pas le tab courant on pourra ne pas le rafraichir tout de suite
                            If i <> TAB_RFQ.SelectedIndex Then
                                CType(TAB_RFQ.TabPages(i).Controls(0), CTabRFQ).GetSetRefreshNeeded = True
                            End If
                            CType(TAB_RFQ.TabPages(i).Controls(0), CTabRFQ).GetSetChangementRFQ = False

                        Next i
                    End If

                    ' Calling the two event handlers directly redraws the selected tab and the
                    ' active sheet from the reloaded data.
                    TAB_RFQ_SelectedIndexChanged(Me, New System.EventArgs)

                    FPS_RFQ_SheetTabClick(Me, New FarPoint.Win.Spread.SheetTabClickEventArgs(FPS_RFQ.ActiveSheetIndex))
                End If

            Else
                ' Failure branch: tabs that were saved undo their preparation, and the general
                ' request, states and indexes return to their snapshots.
                If TAB_RFQ.TabPages.Count > 1 Then
                    For i = 1 To TAB_RFQ.TabPages.Count - 1 Step 1
                        If CType(TAB_RFQ.TabPages(i).Controls(0), CTabRFQ).GetSetChangementRFQ Then
                            CType(TAB_RFQ.TabPages(i).Controls(0), CTabRFQ).RestaurationErreurEnregistrement()
                        End If
                    Next i
                End If

                GeneralRFQ = GeneralRFQSave

                RestaurationEtats()
                RestaurationIndex()

                Resultat = False
            End If
        Else
            Resultat = False
        End If

        FinAttente(False)
        ChargementEnCours = False

        Return Resultat
    End Function

    ''' <summary>
    ''' Creates the request when IDGeneralRFQ is 0 and modifies it otherwise. On success it sets
    ''' DialogResult to Yes, and on the refusal value -1 to No. An exception shows an error dialog
    ''' and returns False.
    ''' </summary>
    Private Function EnregistreDevis(ByVal TableauRFQ() As TalvoVia.CRFQ) As Boolean
        Dim Resultat As Boolean = True

        If GeneralRFQ.IDGeneralRFQ = 0 Then
            Dim TabIDRFQ() As Integer
            Try
                ' Element 0 of the returned array is the general request's id; the rest are vendor
                ' request ids, which go into RFQ. For example, 57, 101, 102 gives IDGeneralRFQ 57
                ' and RFQ 101, 102. A single element gives an empty RFQ.
                TabIDRFQ = webRFQ.save(GeneralRFQ, TableauRFQ, GeneralRFQ.IDNumDoc, User.IDUser)
                GeneralRFQ.IDGeneralRFQ = TabIDRFQ(0)

                ReDim RFQ(TabIDRFQ.GetUpperBound(0) - 1)
                For i As Integer = 1 To TabIDRFQ.GetUpperBound(0) Step 1
                    RFQ(i - 1) = TabIDRFQ(i)
                Next i
                DialogResult = Windows.Forms.DialogResult.Yes
            Catch ex As Exception
                Dim Dialog As New FRM_Erreur(ressource.GetString("Error_SavingRFQ"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_RFQ"), FRM_Erreur.MessageErreurIcone.Error)
                Dialog.ShowDialog()
                Dialog.Dispose()
                Resultat = False
            End Try

            ' The service returns -1 when the document number is already used. The ids are reset to
            ' 0 (those of the vendor RFQs saved before the refusal were rolled back) so the next
            ' attempt creates the request again.
            If GeneralRFQ.IDGeneralRFQ = -1 Then
                Dim FRM_Warning As FRM_InfoErreur
                FRM_Warning = New FRM_InfoErreur(ressource.GetString("Title_RFQ"), ressource.GetString("Error_NumDocUsed"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, 0, False)
                FRM_Warning.ShowDialog()
                FRM_Warning.Dispose()
                GeneralRFQ.IDGeneralRFQ = 0
                ReDim RFQ(RFQ.GetUpperBound(0))
                DialogResult = Windows.Forms.DialogResult.No
                Resultat = False
            End If

        Else
            ' The local id stays 0 when the call throws, so an exception never also shows the
            ' number-in-use warning.
            Dim IDGeneralRFQ As Integer
            Try
                IDGeneralRFQ = webRFQ.modify(GeneralRFQ, TableauRFQ, GeneralRFQ.IDNumDoc, User.IDUser)

                DialogResult = Windows.Forms.DialogResult.Yes
            Catch ex As Exception
                Dim Dialog As New FRM_Erreur(ressource.GetString("Error_ModifyingRFQ"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_RFQ"), FRM_Erreur.MessageErreurIcone.Error)
                Dialog.ShowDialog()
                Dialog.Dispose()
                Resultat = False
            End Try

            If IDGeneralRFQ = -1 Then
                Dim FRM_Warning As FRM_InfoErreur
                FRM_Warning = New FRM_InfoErreur(ressource.GetString("Title_RFQ"), ressource.GetString("Error_NumDocUsed"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, 0, False)
                FRM_Warning.ShowDialog()
                FRM_Warning.Dispose()
                DialogResult = Windows.Forms.DialogResult.No
                Resultat = False
            End If
        End If

        Return Resultat
    End Function

    ''' <summary>
    ''' Clears the change flag of the form and of every vendor tab; called only after a successful
    ''' save.
    ''' </summary>
    Private Sub ReinitBooleensChangement()
        Dim i As Integer

        Changement = False

        If TAB_RFQ.TabPages.Count > 1 Then
            For i = 1 To TAB_RFQ.TabPages.Count - 1 Step 1
                CType(TAB_RFQ.TabPages(i).Controls(0), CTabRFQ).GetSetChangementRFQ = False
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Flags every vendor tab to refresh, and marks it as not yet activated, which the next save
    ''' passes to PrepareEnregistrement and DevisFournisseur.
    ''' </summary>
    Private Sub ReinitEtatsOnglets()
        If TAB_RFQ.TabPages.Count > 1 Then
            Dim i As Integer
            For i = 1 To TAB_RFQ.TabPages.Count - 1 Step 1
                CType(TAB_RFQ.TabPages(i).Controls(0), CTabRFQ).GetSetRefreshNeeded = True
                TABRFQDejaActive(i) = False
            Next i
        End If

    End Sub


    ''' <summary>
    ''' Drops the line states and rebuilds the outer comment-state array with one empty slot per
    ''' line.
    ''' </summary>
    Private Sub ReinitEtats()
        Dim IndexParent, index As Integer

        EtatsLignes = Nothing
        If Not (EtatsCommentaires Is Nothing) Then
            ReDim EtatsCommentaires(GeneralRFQ.Lignes.GetUpperBound(0))
            For IndexParent = 0 To GeneralRFQ.Lignes.GetUpperBound(0) Step 1
                If Not (EtatsCommentaires(IndexParent) Is Nothing) Then
                    ReDim EtatsCommentaires(IndexParent)(GeneralRFQ.Lignes(IndexParent).Commentaires.GetUpperBound(0))
                    For index = 0 To GeneralRFQ.Lignes(IndexParent).Commentaires.GetUpperBound(0) Step 1
                        EtatsCommentaires(IndexParent)(index) = Etat.Inchange
                    Next index
                End If
            Next IndexParent
        End If

    End Sub


    ''' <summary>
    ''' Saves the hidden index column of FPS_RFQ_Sheet1 into IndexLigne, one entry per row.
    ''' RestaurationIndex writes it back.
    ''' </summary>
    Private Sub SaveIndex()
        Dim i As Integer

        ReDim IndexLigne(FPS_RFQ_Sheet1.RowCount - 1)

        For i = 0 To FPS_RFQ_Sheet1.RowCount - 1 Step 1
            IndexLigne(i) = FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_INDEX).Value
        Next i

        Dim j, IndexLigneParent, IndexComParent As Integer
        Dim TabRFQ As CTabRFQ

        IndexLigneParent = -1
        IndexComParent = -1

        ' Walks the visible rows of each vendor tab's comment sheet. A row with text in the
        ' line-index column opens a new slot in IndexCommentaires; the other rows store their
        ' comment index in that slot. RestaurationIndex reads them back in the same order, so row
        ' visibility and order must not change between the two calls.
        For i = 1 To TAB_RFQ.TabPages.Count - 1 Step 1
            TabRFQ = CType(TAB_RFQ.TabPages(i).Controls(0), CTabRFQ)
            For j = 0 To TabRFQ.FPS_RFQ_Sheet2.RowCount - 1 Step 1
                If TabRFQ.FPS_RFQ_Sheet2.Rows(j).Visible Then
                    If TabRFQ.FPS_RFQ_Sheet2.Cells(j, FPS_COL_RFQ_COMMENT_INDEXLIGNE).Text <> "" Then
                        IndexLigneParent += 1
                        ReDim Preserve IndexCommentaires(0 To IndexLigneParent)
                    Else
                        IndexComParent += 1
                        ReDim Preserve IndexCommentaires(IndexLigneParent)(0 To IndexComParent)
                        IndexCommentaires(IndexLigneParent)(IndexComParent) = TabRFQ.FPS_RFQ_Sheet2.Cells(j, FPS_COL_RFQ_COMMENT_INDEXCOM).Value
                    End If
                End If
            Next j

        Next i
    End Sub


    ''' <summary>
    ''' Array Clone is shallow, so each inner comment-state array is cloned as well. Otherwise the
    ''' snapshot would share the inner arrays that RetireCommentaireTableau changes.
    ''' </summary>
    Private Sub SaveEtats()

        If Not (EtatsLignes Is Nothing) Then
            EtatsLignesSave = EtatsLignes.Clone
        End If

        If Not (EtatsCommentaires Is Nothing) Then
            EtatsCommentairesSave = EtatsCommentaires.Clone
            For i As Integer = 0 To EtatsCommentairesSave.GetUpperBound(0) Step 1
                If Not (EtatsCommentairesSave(i) Is Nothing) Then
                    EtatsCommentairesSave(i) = EtatsCommentairesSave(i).Clone
                End If
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Copies the snapshots back with the same two-level cloning, so the snapshot stays as it was
    ''' if the live arrays change later.
    ''' </summary>
    Private Sub RestaurationEtats()
        If Not (EtatsLignesSave Is Nothing) Then
            EtatsLignes = EtatsLignesSave.Clone
        End If
        If Not (EtatsCommentairesSave Is Nothing) Then
            EtatsCommentaires = EtatsCommentairesSave.Clone
            For i As Integer = 0 To EtatsCommentaires.GetUpperBound(0) Step 1
                If Not (EtatsCommentaires(i) Is Nothing) Then
                    EtatsCommentaires(i) = EtatsCommentaires(i).Clone
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Writes back the indexes saved by SaveIndex, walking FPS_RFQ_Sheet1 by row and the vendor
    ''' comment sheets in the same order. It assumes Sheet1 has no more rows than when they were
    ''' saved.
    ''' </summary>
    Private Sub RestaurationIndex()
        Dim i As Integer

        For i = 0 To FPS_RFQ_Sheet1.RowCount - 1 Step 1
            FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_INDEX).Value = IndexLigne(i)
        Next i

        Dim j, IndexLigneParent, IndexComParent As Integer
        Dim TabRFQ As CTabRFQ

        IndexLigneParent = -1
        IndexComParent = -1

        For i = 1 To TAB_RFQ.TabPages.Count - 1 Step 1
            TabRFQ = CType(TAB_RFQ.TabPages(i).Controls(0), CTabRFQ)
            For j = 0 To TabRFQ.FPS_RFQ_Sheet2.RowCount - 1 Step 1
                If TabRFQ.FPS_RFQ_Sheet2.Rows(j).Visible Then
                    If TabRFQ.FPS_RFQ_Sheet2.Cells(j, FPS_COL_RFQ_COMMENT_INDEXLIGNE).Text <> "" Then
                        IndexLigneParent += 1
                    Else
                        IndexComParent += 1
                        TabRFQ.FPS_RFQ_Sheet2.Cells(j, FPS_COL_RFQ_COMMENT_INDEXCOM).Value = IndexCommentaires(IndexLigneParent)(IndexComParent)
                    End If
                End If
            Next j

        Next i

    End Sub


#End Region

#Region "Propriétés"

    ''' <summary>
    ''' Opening mode as an Integer, stored in ModeOuverture.
    ''' </summary>
    Public Property Mode() As Integer
        Get
            Return ModeOuverture
        End Get
        Set(ByVal Value As Integer)
            ModeOuverture = Value
        End Set
    End Property

    ''' <summary>
    ''' Replaces RFQ with a single-element array, the id EnregistreRFQ reloads with after a
    ''' provisional save.
    ''' </summary>
    Public WriteOnly Property IDRFQ() As Integer
        Set(ByVal Value As Integer)
            ReDim RFQ(0)
            RFQ(0) = Value
        End Set
    End Property

    Public WriteOnly Property FenetreParent() As System.Windows.Forms.Form
        Set(ByVal Value As System.Windows.Forms.Form)
            FenParent = Value
        End Set
    End Property

    Public ReadOnly Property FenEnfants() As ArrayList
        Get
            Return FenetresEnfants
        End Get
    End Property

    ''' <summary>
    ''' Replaces the lines without resizing EtatsLignes or EtatsCommentaires, which must then be
    ''' brought to the same length.
    ''' </summary>
    Public WriteOnly Property Lignes() As TalvoVia.CLigneRFQ()
        Set(ByVal Value As TalvoVia.CLigneRFQ())
            GeneralRFQ.Lignes = Value
        End Set
    End Property

    ''' <summary>
    ''' Default indexed property that returns element index of TabCaracteristiques cast to
    ''' CCharacteristic.
    ''' </summary>
    Default Public ReadOnly Property GetCaracteristique(ByVal index As Integer) As TalvoVia.CCharacteristic
        Get
            Return CType(TabCaracteristiques(index), TalvoVia.CCharacteristic)
        End Get
    End Property

    Public ReadOnly Property GetNbCaracteristiques() As Integer
        Get
            Return TabCaracteristiques.Count
        End Get
    End Property

#End Region

#Region "Implémente I_MdiDocument"

    Public ReadOnly Property CanBePrint() As Object Implements I_MdiDocument.CanBePrint
        Get
            Return True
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

    ''' <summary>
    ''' Printing goes through the print button's click handler with no sender or arguments.
    ''' </summary>
    Public Sub PrintDocument() Implements I_MdiDocument.PrintDocument
        PCT_PRINT_Click(Nothing, Nothing)
    End Sub

    Public Sub RefreshDocument() Implements I_MdiDocument.RefreshDocument
    End Sub

    Public Sub CancelDocument() Implements I_MdiDocument.CancelDocument
    End Sub

    ''' <summary>
    ''' Asks only when there are changes and saves provisionally, so the window stays open and is
    ''' reloaded.
    ''' </summary>
    Public Sub SaveDocument() Implements I_MdiDocument.SaveDocument
        If Changement OrElse isDocModified() Then
            If MessageBox.Show(ressource.GetString("Question_Save"), ressource.GetString("Title_RFQ"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                EnregistreRFQ(True)
            End If
        End If
    End Sub

    Public Sub CloseDocument() Implements I_MdiDocument.CloseDocument
        Me.Close()
    End Sub

#End Region


    ''' <summary>
    ''' Fields, colour and context menus of the window in its opening mode; with Onglets, the
    ''' vendor tabs take the same mode.
    ''' </summary>
    Private Sub InitModeOuverture(ByVal Onglets As Boolean)
        ' Sheet1's lines take the opening mode together with the window's controls; with Onglets
        ' False the caller sets up the tabs itself, as EnregistreRFQ does.
        AppliqueModeOuverture(Me, ModeOuverture)
        AppliqueModeLignes(FPS_RFQ_Sheet1, ModeOuverture, eCategories.Category_RFQ)
        If Onglets Then
            For i As Integer = 1 To TAB_RFQ.TabPages.Count - 1
                Dim Onglet As CTabRFQ = CType(TAB_RFQ.TabPages(i).Controls(0), CTabRFQ)
                Onglet.Mode = ModeOuverture
                Onglet.InitMenus()
                Onglet.InitModeOuverture()
            Next
        End If
    End Sub

End Class
