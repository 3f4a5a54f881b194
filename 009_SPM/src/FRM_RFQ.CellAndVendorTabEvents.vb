' Keeps the RFQ's in-memory model (the lines of GeneralRFQ, with their characteristics and
' comments) in step with edits made in the supplier spread and in the per-vendor tab pages, and
' records what changed for a later save. The sheet's CellChanged handler copies an edited cell
' into its line, sets that line's entry in EtatsLignes and sets Changement, then raises
' CellChanged with the vendor ID, sheet index, line index, column and new value.
' TabPage_CellChanged works the other way and writes a value into the matching row of a given
' sheet. Two flags guard these paths: ChargementEnCours turns the handlers off during loads and
' programmatic rewrites, and ModificationEnCours keeps a tab's write-back from raising the event
' again. The comment handlers keep a Rang order among each line's comments, with a parallel
' EtatsCommentaires array holding one state per comment.
Imports FarPoint.Win.Spread
Imports TalvoVia
Imports DRADEREX_AlgoSyntheseDim
Imports SPM_Core.Module1
Imports VelveVik
Imports SPMStatus_Library
Imports SPM_Core
Imports SPM.Module1
Imports DRADEREX_DBTools
Imports WelreRex

Partial Public Class FRM_RFQ
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region "Attributs"

#End Region

#Region "Evènements"

#Region "Lignes Fournisseurs"
#Region "CellChanged"
    Private Sub FPS_RFQ_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_RFQ_Sheet1.CellChanged

        ' Nothing is copied into the model while ChargementEnCours is set, so values written
        ' during a load or a programmatic rewrite are not marked as changes.
        If Not ChargementEnCours Then
            Dim IndexLigneRFQ As Integer
            ' A group row holds no line index of its own, so the index is read from the row just
            ' below it. For example, a group header at row 4 takes its index from row 5.
            If LigneGroupe(e.Row, FPS_RFQ.ActiveSheet) Then
                IndexLigneRFQ = FPS_RFQ.ActiveSheet.Cells(e.Row + 1, SAVE_FPS_COL_RFQ_INDEX).Value
            Else
                IndexLigneRFQ = FPS_RFQ.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_RFQ_INDEX).Value
            End If
            Select Case e.Column
                Case SAVE_FPS_COL_RFQ_COND
                    ' Each case compares the cell with the model before assigning, so re-entering
                    ' the current value leaves EtatsLignes and Changement untouched.
                    If GeneralRFQ.Lignes(IndexLigneRFQ).IDCond <> FPS_RFQ.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        GeneralRFQ.Lignes(IndexLigneRFQ).IDCond = FPS_RFQ.ActiveSheet.Cells(e.Row, e.Column).Value
                        EtatsLignes(IndexLigneRFQ) = Etat.Change
                        Changement = True
                    End If
                Case SAVE_FPS_COL_RFQ_QTY
                    If GeneralRFQ.Lignes(IndexLigneRFQ).Qte <> FPS_RFQ.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        GeneralRFQ.Lignes(IndexLigneRFQ).Qte = FPS_RFQ.ActiveSheet.Cells(e.Row, e.Column).Value
                        EtatsLignes(IndexLigneRFQ) = Etat.Change
                        Changement = True
                    End If
                Case SAVE_FPS_COL_RFQ_UNITPRICE
                    If GeneralRFQ.Lignes(IndexLigneRFQ).PrixUnitaire <> FPS_RFQ.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        GeneralRFQ.Lignes(IndexLigneRFQ).PrixUnitaire = FPS_RFQ.ActiveSheet.Cells(e.Row, e.Column).Value
                        EtatsLignes(IndexLigneRFQ) = Etat.Change
                        Changement = True
                    End If
                Case SAVE_FPS_COL_RFQ_CURRENCY
                    If GeneralRFQ.Lignes(IndexLigneRFQ).IDDevise <> FPS_RFQ.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        GeneralRFQ.Lignes(IndexLigneRFQ).IDDevise = FPS_RFQ.ActiveSheet.Cells(e.Row, e.Column).Value
                        EtatsLignes(IndexLigneRFQ) = Etat.Change
                        Changement = True
                        'Appliquer la devise des frais à la valeur sélectionnée
                        FPS_RFQ.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_RFQ_COSTS_CURRENCY).Value = ComboSpreadRFQCurrency.SearchValue(FPS_RFQ.ActiveSheet.Cells(e.Row, e.Column).Value)

                        ' The costs amount is recomputed after the costs currency cell has been
                        ' set to match, using the line index, the sheet row and the active sheet
                        ' index.
                        CalculMontantFrais(IndexLigneRFQ, e.Row, FPS_RFQ.ActiveSheetIndex)
                    End If
                Case SAVE_FPS_COL_RFQ_MOQ
                    If GeneralRFQ.Lignes(IndexLigneRFQ).MOQ <> FPS_RFQ.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        GeneralRFQ.Lignes(IndexLigneRFQ).MOQ = FPS_RFQ.ActiveSheet.Cells(e.Row, e.Column).Value
                        EtatsLignes(IndexLigneRFQ) = Etat.Change
                        Changement = True
                    End If
                Case SAVE_FPS_COL_RFQ_MIN
                    If GeneralRFQ.Lignes(IndexLigneRFQ).MinQte <> FPS_RFQ.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        GeneralRFQ.Lignes(IndexLigneRFQ).MinQte = FPS_RFQ.ActiveSheet.Cells(e.Row, e.Column).Value
                        EtatsLignes(IndexLigneRFQ) = Etat.Change
                        Changement = True
                    End If
                Case SAVE_FPS_COL_RFQ_MAX
                    If GeneralRFQ.Lignes(IndexLigneRFQ).MaxQte <> FPS_RFQ.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        GeneralRFQ.Lignes(IndexLigneRFQ).MaxQte = FPS_RFQ.ActiveSheet.Cells(e.Row, e.Column).Value
                        EtatsLignes(IndexLigneRFQ) = Etat.Change
                        Changement = True
                    End If
                Case SAVE_FPS_COL_RFQ_UOM
                    If GeneralRFQ.Lignes(IndexLigneRFQ).IDUOM <> FPS_RFQ.ActiveSheet.Cells(e.Row, e.Column).Value Then
                        GeneralRFQ.Lignes(IndexLigneRFQ).IDUOM = FPS_RFQ.ActiveSheet.Cells(e.Row, e.Column).Value
                        EtatsLignes(IndexLigneRFQ) = Etat.Change
                        Changement = True
                    End If
                ' For the costs column there is no comparison and no write to the model here: any
                ' edit marks the line changed.
                Case SAVE_FPS_COL_RFQ_COSTS
                    EtatsLignes(IndexLigneRFQ) = Etat.Change
                    Changement = True
                Case SAVE_FPS_COL_RFQ_LEADTIME, SAVE_FPS_COL_RFQ_LEADTIMEUNIT
                    ' Delais is stored as the lead time multiplied by the lead-time unit cell, and
                    ' either column triggers the recomputation. For example, 3 with a unit value
                    ' of 7 gives 21.
                    If GeneralRFQ.Lignes(IndexLigneRFQ).Delais <> FPS_RFQ.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_RFQ_LEADTIME).Value * FPS_RFQ.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_RFQ_LEADTIMEUNIT).Value Then
                        GeneralRFQ.Lignes(IndexLigneRFQ).Delais = (FPS_RFQ.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_RFQ_LEADTIME).Value * FPS_RFQ.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_RFQ_LEADTIMEUNIT).Value)
                        EtatsLignes(IndexLigneRFQ) = Etat.Change
                        Changement = True
                    End If
            End Select

            'Mise à jour des caractéristiques
            If FPS_COL_RFQ_NBCHARACTERISTIC > 0 Then
                ' Characteristic columns form a contiguous block of FPS_COL_RFQ_NBCHARACTERISTIC
                ' columns starting at SAVE_FPS_COL_RFQ_CHARACTERISTIC. The column offset indexes
                ' TabCaracteristiques: with a start of 20 and a count of 3, column 21 maps to
                ' entry 1.
                If e.Column >= SAVE_FPS_COL_RFQ_CHARACTERISTIC AndAlso e.Column < SAVE_FPS_COL_RFQ_CHARACTERISTIC + FPS_COL_RFQ_NBCHARACTERISTIC Then
                    Dim IndexValeur As Integer

                    ' If the line has no characteristics array, or none of its entries has the
                    ' column's characteristic ID, the edit is ignored and no new entry is created.
                    If Not GeneralRFQ.Lignes(IndexLigneRFQ).Caracteristiques Is Nothing Then
                        'on regarde si la caractéristique existe
                        IndexValeur = -1
                        For J As Integer = 0 To GeneralRFQ.Lignes(IndexLigneRFQ).Caracteristiques.GetUpperBound(0)
                            If GeneralRFQ.Lignes(IndexLigneRFQ).Caracteristiques(J).Caracteristique.IDCaracteristique = CType(TabCaracteristiques(e.Column - SAVE_FPS_COL_RFQ_CHARACTERISTIC), CCharacteristic).IDCaracteristique Then
                                IndexValeur = J
                                Exit For
                            End If
                        Next J
                        ' The value is kept when the stored value is empty and the cell reads -1,
                        ' and also when the cell equals the stored value. Only a real difference
                        ' marks the line changed.
                        If IndexValeur <> -1 Then
                            'si la valeur n'est pas vide ou qu'il ne s'agit pas d'une caractéristique libre à vide, alors on change la valeur
                            If Not (GeneralRFQ.Lignes(IndexLigneRFQ).Caracteristiques(IndexValeur).Valeur = vbNullString AndAlso FPS_RFQ.ActiveSheet.Cells(e.Row, e.Column).Value = -1) _
                                AndAlso Not GeneralRFQ.Lignes(IndexLigneRFQ).Caracteristiques(IndexValeur).Valeur = FPS_RFQ.ActiveSheet.Cells(e.Row, e.Column).Value Then
                                GeneralRFQ.Lignes(IndexLigneRFQ).Caracteristiques(IndexValeur).Valeur = FPS_RFQ.ActiveSheet.Cells(e.Row, e.Column).Value
                                EtatsLignes(IndexLigneRFQ) = Etat.Change
                                Changement = True
                            End If
                        End If
                    End If
                End If
            End If

            ' TabPage_CellChanged sets ModificationEnCours while it writes into a sheet. If those
            ' writes reach this handler, the model is still updated but the event is not raised
            ' again.
            If Not ModificationEnCours Then
                ' The vendor ID comes from the same row the line index was read from: the next row
                ' for a group row, otherwise the edited row.
                RaiseEvent CellChanged(FPS_RFQ.ActiveSheet.Cells(If(LigneGroupe(e.Row, FPS_RFQ.ActiveSheet), e.Row + 1, e.Row), SAVE_FPS_COL_RFQ_IDVENDOR).Value, FPS_RFQ.ActiveSheetIndex, IndexLigneRFQ, e.Column, FPS_RFQ.ActiveSheet.Cells(e.Row, e.Column).Value)
            End If
        End If
    End Sub
#End Region

#Region "Gestion des onglets"
#Region "CellChanged"
    ''' <summary>
    ''' Scans the given sheet for the first non-group row whose index column equals IndexLigneRFQ,
    ''' applies the value there and stops. If no row matches, nothing happens.
    ''' </summary>
    Private Sub TabPage_CellChanged(ByVal IndexSheetView As Integer, ByVal IndexLigneRFQ As Integer, ByVal Colonne As Integer, ByVal NouvelleValeur As Object)
        If Not ChargementEnCours Then
            For J As Integer = 0 To FPS_RFQ.Sheets(IndexSheetView).RowCount - 1
                'Recherche de la ligne correspondante et modif du cellchanged qui est appelée de façon récursive que si n'est pas en mode chargement
                If Not LigneGroupe(J, FPS_RFQ.Sheets(IndexSheetView)) AndAlso FPS_RFQ.Sheets(IndexSheetView).Cells(J, SAVE_FPS_COL_RFQ_INDEX).Value = IndexLigneRFQ Then
                    ' ModificationEnCours stays set for the whole write, so changes made here do
                    ' not re-raise CellChanged from the sheet handler.
                    ModificationEnCours = True
                    ' The selection column is not written to the cell. Its value goes straight
                    ' into the line's Selection property and the line is marked changed.
                    If Not Colonne = SAVE_FPS_COL_RFQ_SELECTION Then
                        FPS_RFQ.Sheets(IndexSheetView).Cells(J, Colonne).Value = NouvelleValeur
                        ' When the unit of measure changes, the quantity cell's format follows it.
                        ' A divisible unit allows 2 decimals; otherwise 0 decimals, and the
                        ' quantity is converted with CInt, which rounds half to even (2.5 gives 2,
                        ' 3.5 gives 4).
                        If Colonne = SAVE_FPS_COL_RFQ_UOM Then
                            Dim T As New FarPoint.Win.Spread.CellType.NumberCellType
                            ' The combo's item position is used as an index into the line's UOM
                            ' array, so both must list units in the same order. A result of -1
                            ' leaves the quantity format as it was.
                            Dim IndexUOM As Integer = CType(FPS_RFQ.Sheets(IndexSheetView).Cells(J, Colonne).CellType, CSpreadCombo).getIndexFromValue(NouvelleValeur)
                            If Not IndexUOM = -1 Then
                                If GeneralRFQ.Lignes(IndexLigneRFQ).UOM(IndexUOM).Divisible Then
                                    T.DecimalPlaces = 2
                                Else
                                    'ON MET A JOUR LA QUANTITE QUI NE DOIT PLUS ETRE DECIMALE
                                    T.DecimalPlaces = 0
                                    FPS_RFQ.Sheets(IndexSheetView).Cells(J, SAVE_FPS_COL_RFQ_QTY).Value = CInt(FPS_RFQ.Sheets(IndexSheetView).Cells(J, SAVE_FPS_COL_RFQ_QTY).Value)
                                End If
                                FPS_RFQ.Sheets(IndexSheetView).Cells(J, SAVE_FPS_COL_RFQ_QTY).CellType = T
                            End If
                        ElseIf Colonne = SAVE_FPS_COL_RFQ_CERTIFICATION Then
                            ' Certification changes refresh that row's certification display and
                            ' mark the line changed. Columns other than UOM, certification and
                            ' selection get only the cell write here.
                            AfficheCertifications(IndexSheetView, J)
                            EtatsLignes(IndexLigneRFQ) = Etat.Change
                            Changement = True
                        End If
                    Else
                        GeneralRFQ.Lignes(IndexLigneRFQ).Selection = NouvelleValeur
                        EtatsLignes(IndexLigneRFQ) = Etat.Change
                        Changement = True
                    End If
                    ModificationEnCours = False
                    ' Only the first matching row is handled, since each line index is expected
                    ' once per sheet.
                    Exit For
                End If
            Next
        End If
    End Sub
#End Region

#Region "Comment"

#Region "Ajout commentaire"

    ''' <summary>
    ''' Appends a new comment at the end of the line's array with the given Rang, then shifts the
    ''' earlier comments. For example, ranks 1, 2, 3 at indices 0 to 2 plus an insert at Rang 2 give
    ''' a new entry at index 3 with Rang 2, and the others become 1, 3, 4. The array index keeps
    ''' insertion order while Rang carries display order.
    ''' </summary>
    Private Sub TabPage_CommentAdded(ByVal IndexLigne As Integer, ByVal Rang As Integer, ByVal LigneSpread As Integer)
        'update modèle objet
        If GeneralRFQ.Lignes(IndexLigne).Commentaires Is Nothing Then
            ' A line with no comments yet gets a one-element array; otherwise the array grows by
            ' one and keeps its existing entries.
            ReDim GeneralRFQ.Lignes(IndexLigne).Commentaires(0)
        Else
            ReDim Preserve GeneralRFQ.Lignes(IndexLigne).Commentaires(GeneralRFQ.Lignes(IndexLigne).Commentaires.GetUpperBound(0) + 1)
        End If
        GeneralRFQ.Lignes(IndexLigne).Commentaires(GeneralRFQ.Lignes(IndexLigne).Commentaires.GetUpperBound(0)) = New CLigneRFQ.SCommentaire
        GeneralRFQ.Lignes(IndexLigne).Commentaires(GeneralRFQ.Lignes(IndexLigne).Commentaires.GetUpperBound(0)).Rang = Rang
        'update état
        ReDim Preserve EtatsCommentaires(IndexLigne)(GeneralRFQ.Lignes(IndexLigne).Commentaires.GetUpperBound(0))
        ' EtatsCommentaires for the line was just resized to the same upper bound, keeping one
        ' state per comment, and the new comment starts as changed.
        EtatsCommentaires(IndexLigne)(GeneralRFQ.Lignes(IndexLigne).Commentaires.GetUpperBound(0)) = Etat.Change
        'update spread
        CType(TAB_RFQ.SelectedTab.Controls(0), CTabRFQ).FPS_RFQ_Sheet2.Cells(LigneSpread, Constantes.FPS_COL_RFQ_COMMENT_INDEXCOM).Value = GeneralRFQ.Lignes(IndexLigne).Commentaires.GetUpperBound(0)
        'màj état ligne
        EtatsLignes(IndexLigne) = Etat.Change
        'mise à jour autres rangs
        For J As Integer = 0 To GeneralRFQ.Lignes(IndexLigne).Commentaires.GetUpperBound(0) - 1
            ' The loop ends one short of the last index, so the comment just added is not shifted
            ' by its own insertion.
            If GeneralRFQ.Lignes(IndexLigne).Commentaires(J).Rang >= Rang Then
                GeneralRFQ.Lignes(IndexLigne).Commentaires(J).Rang += 1
                EtatsCommentaires(IndexLigne)(J) = Etat.Change
            End If
        Next
        'Il y a eu changement
        Changement = True
    End Sub
#End Region

#Region "Suppression commentaire"
    ''' <summary>
    ''' Before the comment is deleted, every other comment ranked at or above it moves down one, so
    ''' ranks 1, 2, 3 become 1, 2 when rank 2 is removed. SupprimerCommentaire is called only
    ''' afterwards because the loop reads the removed comment's Rang.
    ''' </summary>
    Private Sub TabPage_CommentRemoved(ByVal IndexLigne As Integer, ByVal IndexCom As Integer)
        For J As Integer = 0 To GeneralRFQ.Lignes(IndexLigne).Commentaires.GetUpperBound(0)
            If J <> IndexCom AndAlso GeneralRFQ.Lignes(IndexLigne).Commentaires(J).Rang >= GeneralRFQ.Lignes(IndexLigne).Commentaires(IndexCom).Rang Then
                GeneralRFQ.Lignes(IndexLigne).Commentaires(J).Rang -= 1
                EtatsCommentaires(IndexLigne)(J) = Etat.Change
            End If
        Next
        'appel à la méthode commune
        SupprimerCommentaire(IndexLigne, IndexCom)
    End Sub
#End Region

#Region "modification commentaire"
    ''' <summary>
    ''' Comments are addressed by array index (the value stored in the spread's comment-index
    ''' column), and both the comment and its line are marked changed.
    ''' </summary>
    Private Sub TabPage_CommentChanged(ByVal IndexLigne As Integer, ByVal IndexCom As Integer, ByVal Valeur As String)
        'update modèle objet
        GeneralRFQ.Lignes(IndexLigne).Commentaires(IndexCom).valeur = Valeur
        'update état
        EtatsCommentaires(IndexLigne)(IndexCom) = Etat.Change
        'màj état ligne
        EtatsLignes(IndexLigne) = Etat.Change
        Changement = True

    End Sub
#End Region

#End Region

#End Region

    ''' <summary>
    ''' Applies the same divisible or whole-number quantity rule as TabPage_CellChanged, but to the
    ''' active row of the active sheet. Because the spread's handlers are muted here, this method
    ''' also updates Qte in the model itself.
    ''' </summary>
    Private Sub ComboSpreadRFQSaleUOM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not ChargementEnCours Then
            ' While ChargementEnCours is set, the CellChanged handlers ignore the quantity rewrite
            ' below, so the model is updated here and the other tabs are not updated by it.
            ChargementEnCours = True
            ' The line index is read directly from the active row's index column.
            Dim IndexLigneRFQ As Integer = FPS_RFQ.ActiveSheet.Cells(FPS_RFQ.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_RFQ_INDEX).Value
            Dim T As New FarPoint.Win.Spread.CellType.NumberCellType
            Dim Index As Integer = CType(FPS_RFQ.ActiveSheet.Cells(FPS_RFQ.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_RFQ_UOM).CellType, CSpreadCombo).getIndexFromValue(FPS_RFQ.ActiveSheet.Cells(FPS_RFQ.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_RFQ_UOM).Value)
            If Not Index = -1 Then
                If GeneralRFQ.Lignes(IndexLigneRFQ).UOM(Index).Divisible Then
                    T.DecimalPlaces = 2
                Else
                    'ON MET A JOUR LA QUANTITE QUI NE DOIT PLUS ETRE DECIMALE
                    T.DecimalPlaces = 0
                    FPS_RFQ.ActiveSheet.Cells(FPS_RFQ.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_RFQ_QTY).Value = CInt(FPS_RFQ.ActiveSheet.Cells(FPS_RFQ.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_RFQ_QTY).Value)
                    ' After the quantity is converted to a whole number, the model and the change
                    ' flags are updated only if Qte actually differs.
                    If GeneralRFQ.Lignes(IndexLigneRFQ).Qte <> FPS_RFQ.ActiveSheet.Cells(FPS_RFQ.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_RFQ_QTY).Value Then
                        GeneralRFQ.Lignes(IndexLigneRFQ).Qte = FPS_RFQ.ActiveSheet.Cells(FPS_RFQ.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_RFQ_QTY).Value
                        EtatsLignes(IndexLigneRFQ) = Etat.Change
                        Changement = True
                    End If
                End If
                FPS_RFQ.ActiveSheet.Cells(FPS_RFQ.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_RFQ_QTY).CellType = T
            End If
            ' ChargementEnCours was False on entry, so resetting it restores the normal state.
            ChargementEnCours = False
        End If
    End Sub
#End Region

#Region "Pictogramme"

#Region "Affichage"
    ''' <summary>
    ''' Switches the open form to display mode, then rebuilds the menus and the screen in that order
    ''' with the new mode already set.
    ''' </summary>
    Private Sub PCT_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ModeOuverture = SPM_Core.Module1.ModeOuverture.AFFICHAGE
        'changement des infos du frm
        InitMenus()
        'Reinitialisation de l'affichage
        InitModeOuverture(False)
    End Sub
#End Region

#Region "Modification"
    ''' <summary>
    ''' Same sequence as the display pictogram, but switching the form to modification mode.
    ''' </summary>
    Private Sub PCT_MODIFY_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ModeOuverture = SPM_Core.Module1.ModeOuverture.MODIFICATION
        'changement des infos du frm
        InitMenus()
        'Reinitialisation de l'affichage
        InitModeOuverture(False)
    End Sub
#End Region

#Region "Création"
    ''' <summary>
    ''' Opens a separate form in creation mode with IDRFQ 0 under the same MDI parent. The current
    ''' form and its data are left as they are.
    ''' </summary>
    Private Sub PCT_NEW_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Frm As New FRM_RFQ
        Frm.Mode = SPM_Core.Module1.ModeOuverture.Creation
        Frm.IDRFQ = 0
        Frm.MdiParent = MdiParent
        Frm.Show()
    End Sub

#End Region

#Region "Enregistrer"
    ''' <summary>
    ''' Saving happens only when Changement is set and the user answers Yes. With no recorded change
    ''' there is neither a prompt nor a save.
    ''' </summary>
    Private Sub PCT_SAVE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Changement AndAlso MessageBox.Show(ressource.GetString("Question_Save"), ressource.GetString("Title_RFQ"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            EnregistreRFQ(True)

        End If
    End Sub
#End Region

#End Region


#End Region

#Region "Attributs DB"
#End Region

#Region "Init document"
    ''' <summary>
    ''' Looks up the number format for the "ORD"/"BD_RFQ" document type at the selected site. If no
    ''' format row exists, nothing is changed and the number field keeps its text.
    ''' </summary>
    Private Sub InitDocNumber()
        'récupération  du numéro à gérer
        Dim DT As DataTable = webDocType.getFormatSubTypeDoc("ORD", "BD_RFQ", CBX_SITE.SelectedValue).Tables(0)
        If DT.Rows.Count = 0 Then
            'impossible de continuer

        Else
            'récupération des infos nécessaires sur le doc
            Dim IDFormat As Integer = DT.Rows(0)("IDFORMAT")
            ' The first format row's IDFORMAT is used to ask for the next number. That number, the
            ' format and the site are then copied into GeneralRFQ, and IDNumDoc is reset to 0.
            TBX_NUMBER.Text = webDocType.getNextDocNumber(IDFormat, False)
            GeneralRFQ.IDNumDoc = 0
            GeneralRFQ.Numero = TBX_NUMBER.Text
            GeneralRFQ.IDFormat = IDFormat
            GeneralRFQ.IDSite = CBX_SITE.SelectedValue
        End If
    End Sub
#End Region


End Class
