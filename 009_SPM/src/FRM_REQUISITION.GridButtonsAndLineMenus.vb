' Handles clicks, context-menu commands and cell edits on the requisition spreadsheet
' FPS_REQUISITION. Check boxes, row buttons and edits are written back into Requisition.Lignes and
' their comments, then flagged through EtatsLignes, EtatsCommentaires and SetChangement. Tab 0
' shows PN lines, tab 1 shows comments, and any later tab is a kit sheet built on demand from
' web-service components. Operations that rewrite the grid set ChargementEnCours first, so the
' CellChanged handler ignores those writes as user edits.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports TalvoVia
Imports SPM_Core.Module1
Imports VelveVik
Imports SPMStatus_Library
Imports TalvoVia.CLigneCmdClient
Imports DRADEREX_Wizard

Partial Public Class FRM_REQUISITION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, I_Document_InfosAble
#Region "Variables"


    'Sauvegarde des colonnes de la spread sheet

#End Region

    ''' <summary>
    ''' Dispatches on the editor type: a check box click copies the selection state into the
    ''' requisition lines, and a button click opens the costs or certification window for the row.
    ''' The Ctrl+click fill on the comment sheet runs afterwards for every click.
    ''' </summary>
    Private Sub FPS_REQUISITION_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_REQUISITION.ButtonClicked

        If TypeOf e.EditingControl Is FarPoint.Win.FpCheckBox Then 'clic case à cocher
            If e.Column = SAVE_FPS_COL_REQUISITION_PN_SELECTION And FPS_REQUISITION.ActiveSheet.SheetName = "PN" Then
                ' A row whose index cell holds -1 is a group header rather than a real line. Its
                ' check state is pushed down to the rows beneath it instead of to itself.
                If FPS_REQUISITION_Sheet1.Cells(e.Row, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value = -1 Then 'Par défaut, la première ligne de la sous spread sheet est sélectionnée
                    Dim rang As Integer = e.Row + 1 'On commence à la prochaine ligne par rapport à la sélectionnée
                    ' Rows under the header with an empty PN cell belong to its group. The walk
                    ' stops at the first row with a PN or at the last row of the sheet, so it
                    ' never indexes past RowCount - 1.
                    While (FPS_REQUISITION_Sheet1.Cells(rang, SAVE_FPS_COL_REQUISITION_PN_PN).Value = Nothing)
                        Requisition.Lignes(FPS_REQUISITION_Sheet1.Cells(rang, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Selection = CType(FPS_REQUISITION_Sheet1.Cells(e.Row, e.Column).Value, Boolean)
                        EtatsLignes(FPS_REQUISITION_Sheet1.Cells(rang, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value) = Etat.Change
                        SetChangement(True)
                        If Not rang = FPS_REQUISITION_Sheet1.RowCount - 1 Then
                            rang += 1
                        Else
                            Exit While
                        End If
                    End While

                Else
                    'Affectation de la sélection dans un array
                    'Le module SPMCompare lit l'array et ajoute ou supprime les pn sélectionnés dans la requisition
                    Requisition.Lignes(FPS_REQUISITION_Sheet1.Cells(e.Row, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Selection = CType(FPS_REQUISITION_Sheet1.Cells(e.Row, e.Column).Value, Boolean)
                    ' The line is only marked changed here; adding or removing the PN is left to
                    ' whoever reads Selection later.
                    EtatsLignes(FPS_REQUISITION_Sheet1.Cells(e.Row, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value) = Etat.Change
                    SetChangement(True)
                End If
            End If
        ElseIf TypeOf e.EditingControl Is FarPoint.Win.FpButton Then 'Clic bouton
            ' The button's column decides which dialog opens. Buttons in other columns do nothing.
            Select Case e.Column
                Case Is = SAVE_FPS_COL_REQUISITION_PN_COSTS_BUTTON
                    'Chargement des taux de change
                    Dim dt As Date = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).m_ExchangeRateDate
                    ' Rates are looked up for the line's own exchange-rate date, passed as a short
                    ' date string. Costs therefore use the rates of that date, not today's.
                    Dim table As DataTable = getExchangeRates(dt.ToShortDateString())
                    'chargement du formulaire des couts (un par ligne de requi)
                    Dim formFrais As New FRM_Cost(Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).IDDeviseAchat, FPS_REQUISITION.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_REQUISITION_PN_PURCHASEUNITPRICE_CURRENCY).Text, table)
                    ' affectation par reference du dictionnaire (donc pas necessaire de le recuperer une fois le formulaire ferme)
                    formFrais.FenetreParent = Me
                    formFrais.MdiParent = Me.MdiParent
                    ' The row and sheet index are stored on the cost form so it can tell which
                    ' grid line it was opened from.
                    formFrais.GetSetIndexLigne = e.Row
                    formFrais.GetSetIndexSheetView = FPS_REQUISITION.ActiveSheetIndex
                    formFrais.Mode = ModeOuverture
                    If Not Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Frais Is Nothing Then
                        formFrais.GetSetFrais = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Frais
                    End If
                    ' The Closing handler is attached before open(), so it is in place for the
                    ' whole life of the form.
                    AddHandler formFrais.Closing, AddressOf FRM_Cost_Closing
                    ' The form is tracked as a child window only when open() reports success.
                    If formFrais.open() Then
                        FenetresEnfants.Add(formFrais)
                    End If

                Case Is = SAVE_FPS_COL_REQUISITION_PN_CERTIFICATION_BUTTON
                    'Affichage des certifications
                    Dim certifGroupe As CCertGroupe = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Certif
                    ' A line with no certification group opens nothing and skips the redisplay at
                    ' the end.
                    If certifGroupe Is Nothing Then
                        Return 'il n'y a aucune certif a afficher
                    End If

                    Dim ModeOuvertureFormCertifs As ModeOuverture = SPM_Core.Module1.ModeOuverture.Consultation

                    ' For a PN not taken from stock, the certificate stored under key -1 is edited
                    ' in the requisition's own mode. On OK, a copy replaces it, so the dialog's
                    ' object is not shared with the group. A stock PN instead shows all its
                    ' certificates joined together, read-only.
                    If Not Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).PNDuStock Then
                        Dim fc As New frm_certifs(certifGroupe.certif(-1), ModeOuverture, False)
                        If fc.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                            'une certif a été modifiée
                            certifGroupe.replaceCertif(-1, fc.Certif.Copy())
                            EtatsLignes(FPS_REQUISITION.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value) = Etat.Change
                            SetChangement(True)
                        End If
                        fc.Dispose()
                    Else
                        Dim fc As New frm_certifs(certifGroupe.certifConcat(), SPM_Core.Module1.ModeOuverture.Consultation, True)
                        fc.ShowDialog()
                        fc.Dispose()
                    End If

                    ' The certification cells of the row are redrawn whether or not the dialog
                    ' changed anything.
                    AfficheCertifications(FPS_REQUISITION.ActiveSheetIndex, e.Row)
            End Select
        End If


        ' Ctrl+click on a check box in the comment sheet ticks that column in every row of the
        ' sheet.
        If FPS_REQUISITION.ActiveSheet Is FPS_REQUISITION_Sheet2 AndAlso _
            My.Computer.Keyboard.CtrlKeyDown AndAlso _
            TypeOf e.EditingControl Is FarPoint.Win.FpCheckBox Then 'Check all row of the same column
            ' m_already keeps the fill from starting again while it is still writing cells.
            If m_already Then
                Return
            End If
            m_already = True
            Dim i As Integer
            For i = 0 To FPS_REQUISITION_Sheet2.RowCount - 1
                FPS_REQUISITION_Sheet2.Cells(i, e.Column).Value = True
            Next
            m_already = False

        End If
    End Sub

#Region "Menu contextuel des pn"
    ''' <summary>
    ''' Shared by the requisition and kit menus. It opens the PN of the active row read-only, using
    ''' the IDPN cell of whichever sheet is active.
    ''' </summary>
    Private Sub CTXMNU_REQUISITION_VIEW_PN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_REQUISITION_VIEW_PN.Click, CTXMNU_KIT_VIEW_PN.Click
        Dim fenetre As New FRM_PN()
        fenetre.Mode = SPM_Core.Module1.ModeOuverture.Consultation
        fenetre.IDPN = FPS_REQUISITION.ActiveSheet.Cells(FPS_REQUISITION.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_IDPN).Value
        fenetre.MdiParent = MdiParent
        fenetre.FenetreParent = Me
        If fenetre.open Then
            FenetresEnfants.Add(fenetre)
        End If
    End Sub
#End Region
#Region "Menu contextuel du haut"
    ''' <summary>
    ''' Opens the PN list with multi-select, filtered by the selected site. The chosen PNs come back
    ''' through the BoutonSelectClick event into FRM_LISTE_PN_Select.
    ''' </summary>
    Private Sub CTXMNU_REQUISITION_ADD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_REQUISITION_ADD.Click
        Dim AttributsListe As FRM_Liste.Liste
        AttributsListe.TypeListe = FRM_Liste.TypeListe.ListePN
        Dim formListePN As New FRM_Liste(AttributsListe, True, OperationMode.ExtendedSelect, True, Nothing, True, CBX_SITE.SelectedValue, True, False, False)
        formListePN.MdiParent = Me.MdiParent
        formListePN.FenetreParent = Me
        AddHandler formListePN.BoutonSelectClick, AddressOf FRM_LISTE_PN_Select
        If formListePN.Open Then
            FenetresEnfants.Add(formListePN)
        End If
    End Sub

    Private Sub CTXMNU_REQUISITION_REMOVE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_REQUISITION_REMOVE.Click, CTXMNU_KIT_REMOVE.Click


        ChargementEnCours = True ' pour eviter appel fonctions du fps pendant qu'il effectue ses modifs
        ' Works on the active sheet, so the same command removes lines from the main sheet or from
        ' a kit sheet.
        RemovePNRequisition(FPS_REQUISITION.ActiveSheet, True)
        ChargementEnCours = False

    End Sub
#End Region
    ''' <summary>
    ''' Each tab gets its own context menu: index 0 is the PN sheet, 1 the comment sheet, and any
    ''' higher index a kit sheet.
    ''' </summary>
    Private Sub FPS_REQUISITION_SheetTabClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetTabClickEventArgs) Handles FPS_REQUISITION.SheetTabClick
        'le contextmenuaction change suivant le tab sur lequel on clique
        Select Case e.SheetTabIndex
            Case Is = 0
                FPS_REQUISITION.ContextMenu = CTXMNU_REQUISITION
            Case Is = 1
                FPS_REQUISITION.ContextMenu = CTXMNU_COMMENT
                ' When RefreshComment is set, the print settings are saved, the comment sheet is
                ' rebuilt, then the settings are restored. The rebuild would otherwise lose them.
                ' ChargementEnCours stops CellChanged from treating the rebuilt cells as edits.
                If (RefreshComment) Then
                    ChargementEnCours = True
                    EnregistrementParametresImpression()
                    AfficheCommentaires(False)
                    AfficheParametresImpression()
                    ChargementEnCours = False
                End If
            Case Else
                FPS_REQUISITION.ContextMenu = CTXMNU_KIT

        End Select
    End Sub

    ''' <summary>
    ''' The flag around the insert keeps the new row's cell writes from reaching
    ''' FPS_REQUISITION_Sheet2_CellChanged.
    ''' </summary>
    Private Sub CTXMNU_COMMENT_ADD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_COMMENT_ADD.Click
        ChargementEnCours = True
        AjouterCommentaire(FPS_REQUISITION_Sheet2.ActiveRowIndex)
        ChargementEnCours = False
    End Sub

    ''' <summary>
    ''' Deletes the active comment row, shifts the ranks of the comments below it, and updates the
    ''' model before removing the grid row.
    ''' </summary>
    Private Sub CTXMNU_COMMENT_REMOVE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_COMMENT_REMOVE.Click

        Dim rang As Integer
        Dim index_ligne, rang_parent As Integer
        Dim index As Integer = FPS_REQUISITION_Sheet2.ActiveRowIndex
        ' Only the PN row of a group carries a line index, so the walk climbs from the active row
        ' to its owning PN row. If the active row is that PN row, it does not move.
        While FPS_REQUISITION_Sheet2.Cells(index, FPS_COL_REQUISITION_COMMENT_PN_INDEXLIGNE).Text = ""
            index -= 1
            'le rang d'un PN parent est vide : c'est la ligne du pn lui-meme
        End While
        index_ligne = FPS_REQUISITION_Sheet2.Cells(index, FPS_COL_REQUISITION_COMMENT_PN_INDEXLIGNE).Value
        'si on n'a pas supprimé le dernier commentaire
        If FPS_REQUISITION_Sheet2.ActiveRowIndex <> FPS_REQUISITION_Sheet2.RowCount - 1 Then
            'on décrémente les index des commentaires suivants dans la page
            rang = FPS_REQUISITION_Sheet2.ActiveRowIndex + 1
            rang_parent = FPS_REQUISITION_Sheet2.Cells(FPS_REQUISITION_Sheet2.ActiveRowIndex, FPS_COL_REQUISITION_COMMENT_PN_RANG).Value
            ' Following comments, up to the next row with an empty rank or the sheet end, move up
            ' one rank in both grid and model and are marked changed. For example, deleting rank 2
            ' of ranks 1-4 turns ranks 3 and 4 into 2 and 3.
            While FPS_REQUISITION_Sheet2.Cells(rang, FPS_COL_REQUISITION_COMMENT_PN_RANG).Value <> Nothing
                FPS_REQUISITION_Sheet2.Cells(rang, FPS_COL_REQUISITION_COMMENT_PN_RANG).Value -= 1
                Requisition.Lignes(index_ligne).Commentaires(FPS_REQUISITION_Sheet2.Cells(rang, FPS_COL_REQUISITION_COMMENT_PN_INDEXCOM).Value).Rang -= 1
                EtatsCommentaires(index_ligne)(FPS_REQUISITION_Sheet2.Cells(rang, FPS_COL_REQUISITION_COMMENT_PN_INDEXCOM).Value) = Etat.Change
                If rang <> FPS_REQUISITION_Sheet2.RowCount - 1 Then
                    rang += 1
                Else
                    Exit While
                End If
            End While
        End If
        ' The model entry is deleted before the grid row, while the active row still points at the
        ' comment being removed.
        SupprimerCommentaire(FPS_REQUISITION_Sheet2.Cells(index, FPS_COL_REQUISITION_COMMENT_PN_INDEXLIGNE).Value, FPS_REQUISITION_Sheet2.Cells(FPS_REQUISITION_Sheet2.ActiveRowIndex, FPS_COL_REQUISITION_COMMENT_PN_INDEXCOM).Value)
        FPS_REQUISITION_Sheet2.Rows(FPS_REQUISITION_Sheet2.ActiveRowIndex).Remove()
        ' The remove item is disabled after every removal while it is visible.
        If CTXMNU_COMMENT_REMOVE.Visible Then
            CTXMNU_COMMENT_REMOVE.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Reacts only to user edits of the comment text column. Rows rewritten under ChargementEnCours
    ''' are ignored.
    ''' </summary>
    Private Sub FPS_REQUISITION_Sheet2_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_REQUISITION_Sheet2.CellChanged
        If Not ChargementEnCours And e.Column = FPS_COL_REQUISITION_COMMENT_PN_PN Then
            Dim indexligne As Integer
            Dim index As Integer = e.Row
            ' Same upward walk as in comment removal, to find the requisition line that owns the
            ' edited comment.
            While FPS_REQUISITION_Sheet2.Cells(index, FPS_COL_REQUISITION_COMMENT_PN_INDEXLIGNE).Text = ""
                index -= 1    'le rang d'un PN parent est vide : c'est la ligne du pn lui-meme
            End While
            indexligne = FPS_REQUISITION_Sheet2.Cells(index, FPS_COL_REQUISITION_COMMENT_PN_INDEXLIGNE).Value
            Requisition.Lignes(indexligne).Commentaires(FPS_REQUISITION_Sheet2.Cells(e.Row, FPS_COL_REQUISITION_COMMENT_PN_INDEXCOM).Value).Valeur = FPS_REQUISITION_Sheet2.Cells(e.Row, FPS_COL_REQUISITION_COMMENT_PN_PN).Value
            EtatsCommentaires(indexligne)(FPS_REQUISITION_Sheet2.Cells(e.Row, FPS_COL_REQUISITION_COMMENT_PN_INDEXCOM).Value) = Etat.Change
            ' Both the comment and its parent line are flagged, so the line is saved along with
            ' the changed comment.
            EtatsLignes(indexligne) = Etat.Change
            ChangementRequisition = True
            SetChangement(True)
        End If
    End Sub

    Private Sub CTXMNU_REQUISITION_INSERTKITDATA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_REQUISITION_INSERTKITDATA.Click
        Dim sheetexisting As Boolean = False
        ' Kit sheets are named after the kit's PN. If a sheet with the active row's PN already
        ' exists, the command does nothing.
        For j = 0 To FPS_REQUISITION.Sheets.Count - 1
            If FPS_REQUISITION.Sheets(j).SheetName = FPS_REQUISITION_Sheet1.Cells(FPS_REQUISITION_Sheet1.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_PN).Value Then
                sheetexisting = True
            End If
        Next
        'check kit exist
        If Not sheetexisting Then
            'chargement du sheetview
            Dim index_ligne As Integer = FPS_REQUISITION_Sheet1.ActiveRowIndex
            DebutAttente()
            ChargementEnCours = True
            Dim reqKIT() As CLigneRequisition ' liste de ligne de requisition correspondant au kit (dont le parent est un kit)
            Dim SheetNbr As Integer 'nombre de sheet dans le spread

            'traitement des kits multi niveaux
            Dim indexTempParent As Integer 'index temportaire du parent des sous kits
            ' The sheet is created before the components are fetched. SheetNbr is needed both to
            ' fill it and to remove it on failure.
            SheetNbr = AjouteSheetView(Requisition.Lignes(FPS_REQUISITION_Sheet1.Cells(index_ligne, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).PN)
            Try
                reqKIT = webRequisition.getPNComponents(FPS_REQUISITION_Sheet1.Cells(index_ligne, SAVE_FPS_COL_REQUISITION_PN_IDPN).Value, CBX_SITE.SelectedValue)
                For i As Integer = 0 To reqKIT.GetUpperBound(0)
                    'la sheetview est le seul endroit ou on aura le rang du kit parent (le rang de la ligne du pngk)
                    reqKIT(i).RangKitParent = Requisition.Lignes(FPS_REQUISITION_Sheet1.Cells(index_ligne, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Rang
                    ' Each component takes the next rank from the form-wide RangNouvelleLigne
                    ' counter, so new ranks never clash with existing lines.
                    reqKIT(i).Rang = RangNouvelleLigne

                    'Traitement des sous-kit
                    'si la reqKIT(i).Rangparent = 0, alors reqKIT(i) depend directement du kit
                    'sinon, il depend d'un sous kit dont on stocke temp le rang
                    If Not reqKIT(i).RangParent = 0 Then
                        reqKIT(i).RangParent = indexTempParent

                    Else
                        indexTempParent = RangNouvelleLigne
                    End If
                    RangNouvelleLigne += 1
                Next
            Catch ex As Exception
                ' On a fetch error, the components are discarded and the empty sheet is removed,
                ' so later steps add no lines.
                Dim form As New FRM_Erreur(ressource.GetString("Error_GettingPNInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
                form.ShowDialog()
                form.Dispose()
                reqKIT = Nothing
                FPS_REQUISITION.Sheets.Remove(FPS_REQUISITION.Sheets(SheetNbr))
            End Try
            Dim tailleReq As Integer
            'copie des données de kit
            If Requisition.Lignes Is Nothing Then
                tailleReq = 0
            Else
                tailleReq = Requisition.Lignes.GetUpperBound(0) + 1
            End If
            If Not reqKIT Is Nothing Then
                ' The array grows by exactly the component count. With 5 lines and 3 components,
                ' the new upper bound is 5 + 2 = 7, and the copy starts at index 5.
                ReDim Preserve Requisition.Lignes(tailleReq + reqKIT.GetUpperBound(0))
                reqKIT.CopyTo(Requisition.Lignes, tailleReq)
                reqKIT = Nothing
                ' Only the appended lines, from index tailleReq on, are drawn, and they go onto
                ' the new kit sheet.
                AfficheLignes(True, tailleReq, FPS_REQUISITION.Sheets(SheetNbr))
            End If
            ChargementEnCours = False
            FinAttente(False)
        End If
    End Sub
#Region "Menu contextuel des certifs"
    ''' <summary>
    ''' Opens the active line's quotation read-only. Unlike the other viewers, it is not added to
    ''' FenetresEnfants, and the result of open() is not checked.
    ''' </summary>
    Private Sub CTXMNU_REQUISITION_VIEW_QUOT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_REQUISITION_VIEW_QUOT.Click
        Dim newForm As New FRM_QUOTATION
        newForm.Mode = SPM_Core.Module1.ModeOuverture.Consultation
        newForm.IDQuotation = Requisition.Lignes(FPS_REQUISITION.ActiveSheet.Cells(FPS_REQUISITION.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).IDQuotation
        newForm.MdiParent = MdiParent
        newForm.open()
    End Sub
#End Region

End Class
