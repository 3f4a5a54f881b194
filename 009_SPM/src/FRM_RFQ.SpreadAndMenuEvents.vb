' Handles the RFQ form's grid and context-menu events. It collapses and expands column groups and
' child rows, and enables menu items from the selection count and the opening mode. It opens cost
' and certification editors from in-cell buttons and writes their results into GeneralRFQ.Lignes,
' and it appends part numbers picked in a list window. A grid row reaches its entry in
' GeneralRFQ.Lignes through the value in column SAVE_FPS_COL_RFQ_INDEX, and each write-back marks
' EtatsLignes at that index as changed and sets Changement. Child windows join FenetresEnfants
' only when their open call returns True. Cost edits come back later through a Closing handler,
' while certification edits use a modal dialog.
Imports AMS.Constantes
Imports System.ComponentModel
Imports FarPoint.Win

Partial Public Class FRM_RFQ
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "gestion des coûts"

    ''' <summary>
    ''' Attached to each cost window in FPS_RFQ_ButtonClicked. It finds the target row from the
    ''' sheet and row indexes stored in the window before it opened, so those indexes must still
    ''' point at the same row when the window closes.
    ''' </summary>
    Private Sub FRM_Cost_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' The implicit conversion holds because this handler is only wired to FRM_Cost.Closing;
        ' only DialogResult.Yes commits anything, and any other result discards the edit.
        Dim formFrais As FRM_Cost = sender
        'on tente de sauver uniquement si l'utilisateur a cliqué sur le bouton "ok"
        If formFrais.DialogResult = Windows.Forms.DialogResult.Yes Then
            'on supprime la cellule courante
            FPS_RFQ.Sheets(formFrais.GetSetIndexSheetView).Cells(formFrais.GetSetIndexLigne, SAVE_FPS_COL_RFQ_COSTS).Value = formFrais.GetTotalFrais

            'sauvegarde des données dans la collection
            GeneralRFQ.Lignes(FPS_RFQ.Sheets(formFrais.GetSetIndexSheetView).Cells(formFrais.GetSetIndexLigne, SAVE_FPS_COL_RFQ_INDEX).Value).Frais = formFrais.GetSetFrais

            'on coche qu'il y a eu un changement sur la ligne actuelle
            EtatsLignes(FPS_RFQ.Sheets(formFrais.GetSetIndexSheetView).Cells(formFrais.GetSetIndexLigne, SAVE_FPS_COL_RFQ_INDEX).Value) = Module1.Etat.Change
            ' Sets the form-wide change flag alongside the per-line state, so both levels record
            ' the pending modification.
            Changement = True
        End If
    End Sub
#End Region

#Region "Events liés aux spreads"


    ''' <summary>
    ''' Cancelling blocks sorting on every column; the row-header collapse logic below assumes child
    ''' rows directly follow their parent, an order a sort would not keep.
    ''' </summary>
    Private Sub FPS_RFQ_AutoSortingColumn(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AutoSortingColumnEventArgs) Handles FPS_RFQ.AutoSortingColumn
        'on empèche le tri automatique sur toutes les colonnes
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Handles three cases: a right-click on a data cell, a click on a column header that toggles a
    ''' column group, and a click on a row-header button that toggles a parent's child rows.
    ''' </summary>
    Private Sub FPS_RFQ_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_RFQ.CellClick
        'gestion des clicks droits dans la grille des composants
        If Not e.RowHeader And Not e.ColumnHeader Then
            ' A left click on a data cell falls through with nothing done here.
            If e.Button = Windows.Forms.MouseButtons.Right Then
                'si le clic droit se produit surDes cellules inactives, 
                'on change la selectione et on fait une remontée d'events artificielle pour mettre a jours la toolbar et le menu de presentataion
                If FPS_RFQ.ActiveSheet.IsSelected(e.Row, -1) = False Then
                    ' Right-clicking outside the current selection replaces it with the clicked
                    ' row, so the context menu acts on the row under the pointer.
                    FPS_RFQ.ActiveSheet.ClearSelection()
                    FPS_RFQ.ActiveSheet.ActiveRowIndex = e.Row
                    ' Column -1 with a column count of -1 selects the whole row rather than a
                    ' single cell.
                    FPS_RFQ.ActiveSheet.AddSelection(e.Row, -1, 1, -1)
                    ' Calls the selection handler directly so the menu item states match the new
                    ' single-row selection; after ClearSelection, GetSelection(0) is the range
                    ' just added.
                    FPS_RFQ_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, FPS_RFQ_Sheet1.GetSelection(0)))
                End If
            End If
        Else
            'sur le header
            'Si le clic se fait sur la ColumnHeader, alors est-ce que les valeurs sont plus de 0 pour une colonne non fermée
            If e.ColumnHeader And FPS_RFQ.ActiveSheet.ColumnHeader.Cells(0, e.Column).Tag <> Nothing Then
                'on change l'image du header
                If FPS_RFQ.ActiveSheet.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ferme Then
                    'on affiche le bouton 
                    FPS_RFQ.ActiveSheet.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ouvert
                    ' The Tag holds the group state; going from Ferme to Ouvert switches the
                    ' header picture to Expand, and the opposite switch below shows Collapse.
                    CType(FPS_RFQ.ActiveSheet.ColumnHeader.Cells(0, e.Column).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture = CType(images.GetObject("Expand"), Image)
                Else
                    'on enleve le bouton 
                    FPS_RFQ.ActiveSheet.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ferme
                    ' Only headers with a non-empty Tag reach this point, so columns without a
                    ' group state ignore header clicks.
                    CType(FPS_RFQ.ActiveSheet.ColumnHeader.Cells(0, e.Column).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture = CType(images.GetObject("Collapse"), Image)
                End If
                'gestion specifique de colonnes
                Select Case e.Column
                    ' The PN header controls the description, alternate-type and characteristic
                    ' columns; when opening, each column's visibility comes from its
                    ' FPS_COL_*_VISIBLE setting, so columns configured hidden stay hidden.
                    Case SAVE_FPS_COL_RFQ_PN
                        If FPS_RFQ.ActiveSheet.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ouvert Then
                            'on affiche toutes les colonnes
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_DESCRIPTION).Visible = FPS_COL_RFQ_DESCRIPTION_VISIBLE
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_TYPEALTERNATE).Visible = FPS_COL_RFQ_TYPEALTERNATE_VISIBLE
                            ' The characteristic columns form a contiguous block; with
                            ' SAVE_FPS_COL_RFQ_CHARACTERISTIC = 10 and a count of 3, the loop
                            ' covers columns 10, 11 and 12.
                            If FPS_COL_RFQ_NBCHARACTERISTIC <> 0 AndAlso FPS_COL_RFQ_CHARACTERISTIC_VISIBLE Then
                                For i = SAVE_FPS_COL_RFQ_CHARACTERISTIC To SAVE_FPS_COL_RFQ_CHARACTERISTIC + FPS_COL_RFQ_NBCHARACTERISTIC - 1
                                    FPS_RFQ.ActiveSheet.Columns(i).Visible = FPS_COL_RFQ_CHARACTERISTIC_VISIBLE
                                Next
                            End If
                        Else
                            'on masque toutes les colonnes
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_DESCRIPTION).Visible = False
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_TYPEALTERNATE).Visible = False
                            ' The same guard applies when hiding, so characteristic columns that
                            ' are configured hidden or absent are left untouched.
                            If FPS_COL_RFQ_NBCHARACTERISTIC <> 0 AndAlso FPS_COL_RFQ_CHARACTERISTIC_VISIBLE Then
                                For i = SAVE_FPS_COL_RFQ_CHARACTERISTIC To SAVE_FPS_COL_RFQ_CHARACTERISTIC + FPS_COL_RFQ_NBCHARACTERISTIC - 1
                                    FPS_RFQ.ActiveSheet.Columns(i).Visible = False
                                Next
                            End If
                        End If
                    ' The vendor header controls the pricing, quantity, lead-time, cost and
                    ' certification columns.
                    Case SAVE_FPS_COL_RFQ_VENDOR
                        If FPS_RFQ.ActiveSheet.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ouvert Then
                            'on affiche toutes les colonnes
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_UOM).Visible = FPS_COL_RFQ_UOM_VISIBLE
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_UNITPRICE).Visible = FPS_COL_RFQ_UNITPRICE_VISIBLE
                            ' Companion columns share their main column's flag: currency follows
                            ' unit price, lead-time unit follows lead time, and cost currency and
                            ' the cost and certification buttons follow their own groups.
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_CURRENCY).Visible = FPS_COL_RFQ_UNITPRICE_VISIBLE
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_MOQ).Visible = FPS_COL_RFQ_MOQ_VISIBLE
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_MIN).Visible = FPS_COL_RFQ_MIN_VISIBLE
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_MAX).Visible = FPS_COL_RFQ_MAX_VISIBLE
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_LEADTIME).Visible = FPS_COL_RFQ_LEADTIME_VISIBLE
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_LEADTIMEUNIT).Visible = FPS_COL_RFQ_LEADTIME_VISIBLE
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_COSTS).Visible = FPS_COL_RFQ_COSTS_VISIBLE
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_COSTS_CURRENCY).Visible = FPS_COL_RFQ_COSTS_VISIBLE
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_COSTS_BUTTON).Visible = FPS_COL_RFQ_COSTS_VISIBLE
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_CERTIFICATION).Visible = FPS_COL_RFQ_CERTIFICATION_VISIBLE
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_CERTIFICATION_BUTTON).Visible = FPS_COL_RFQ_CERTIFICATION_VISIBLE
                        Else
                            'on masque toutes les colonnes
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_UOM).Visible = False
                            ' Hiding ignores the configuration flags and hides every column in the
                            ' group unconditionally.
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_UNITPRICE).Visible = False
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_CURRENCY).Visible = False
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_MOQ).Visible = False
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_MIN).Visible = False
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_MAX).Visible = False
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_LEADTIME).Visible = False
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_LEADTIMEUNIT).Visible = False
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_COSTS).Visible = False
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_COSTS_CURRENCY).Visible = False
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_COSTS_BUTTON).Visible = False
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_CERTIFICATION).Visible = False
                            FPS_RFQ.ActiveSheet.Columns(SAVE_FPS_COL_RFQ_CERTIFICATION_BUTTON).Visible = False
                        End If
                End Select
            ElseIf e.RowHeader AndAlso FPS_RFQ.ActiveSheet.RowCount Then
                'sur un rowheader et souse la grille
                'on décode les lignes
                If TypeOf FPS_RFQ.ActiveSheet.RowHeader.Cells(e.Row, 0).CellType Is FarPoint.Win.Spread.CellType.ButtonCellType AndAlso DirectCast(FPS_RFQ.ActiveSheet.RowHeader.Cells(e.Row, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture IsNot Nothing Then
                    'si le bouton n'est pas null
                    Dim i As Integer
                    ' Starts at the row just below the clicked parent; whether that row is visible
                    ' decides between collapsing and expanding.
                    i = e.Row + 1
                    If FPS_RFQ.ActiveSheet.Rows(i).Visible Then
                        'il fautr supprimer les lignes visibles si le bouton est "collapse"
                        While FPS_RFQ.ActiveSheet.Cells(i, SAVE_FPS_COL_RFQ_PN).Value = Nothing
                            ' Child rows are those with an empty PN cell; hiding stops at the next
                            ' row that has a PN. For example, with the parent on row 4, empty PN
                            ' cells on rows 5 and 6 and a PN on row 7, rows 5 and 6 are hidden.
                            FPS_RFQ.ActiveSheet.Rows(i).Visible = False
                            ' Stops the walk at the last row so the index never passes RowCount -
                            ' 1.
                            If i = FPS_RFQ.ActiveSheet.RowCount - 1 Then
                                Exit While
                            Else
                                i = i + 1
                            End If
                        End While
                        ' After hiding, the button shows the Collapse picture, which is how the
                        ' next click is routed to the expand branch.
                        DirectCast(FPS_RFQ.ActiveSheet.RowHeader.Cells(e.Row, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture = images.GetObject("Collapse")
                    Else
                        'il fautt rendre visible les lignes cachées
                        While FPS_RFQ.ActiveSheet.Rows(i).Visible = False
                            ' Expanding reveals consecutive hidden rows without checking PN,
                            ' stopping at the first visible row or at the last row.
                            FPS_RFQ.ActiveSheet.Rows(i).Visible = True
                            If i = FPS_RFQ.ActiveSheet.RowCount - 1 Then
                                Exit While
                            Else
                                i = i + 1
                            End If
                        End While
                        ' Restores the Expand picture once the child rows are visible again.
                        DirectCast(FPS_RFQ.ActiveSheet.RowHeader.Cells(e.Row, 0).CellType, FarPoint.Win.Spread.CellType.ButtonCellType).Picture = images.GetObject("Expand")
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Adds up the row counts of all selection ranges; for example, ranges of 2 and 3 rows give 5,
    ''' and that total drives which menu items are enabled.
    ''' </summary>
    Private Sub FPS_RFQ_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_RFQ.SelectionChanged
        'obtention du nombre total de ligne selectionnees
        Dim CompteurLigneSelectionnees As Integer
        CompteurLigneSelectionnees = 0
        For i As Integer = 0 To FPS_RFQ.ActiveSheet.GetSelections.GetUpperBound(0)
            CompteurLigneSelectionnees += FPS_RFQ.ActiveSheet.GetSelections(i).RowCount
        Next

        'gestion des etats de la toolbar et du menu de presentataion suivants les lignes selectionnee
        Select Case ModeOuverture
            ' In Normal mode on the first sheet, the view items need exactly one selected row, and
            ' the add, add-vendor and remove items are always disabled.
            Case SPM_Core.Module1.ModeOuverture.Normal
                Select Case FPS_RFQ.ActiveSheetIndex
                    Case 0
                        ' Each item is changed only if it is Visible, so items hidden for this
                        ' mode keep whatever state they had.
                        If CompteurLigneSelectionnees = 1 Then
                            'une seule ligne (active)select) the row
                            If CTXMNU_RFQ_VIEW.Visible Then CTXMNU_RFQ_VIEW.Enabled = True
                            If CTXMNU_RFQ_VIEW_PN.Visible Then CTXMNU_RFQ_VIEW_PN.Enabled = True
                            If CTXMNU_RFQ_VIEW_PO.Visible Then CTXMNU_RFQ_VIEW_PO.Enabled = True
                        Else
                            If CTXMNU_RFQ_VIEW.Visible Then CTXMNU_RFQ_VIEW.Enabled = False
                            If CTXMNU_RFQ_VIEW_PN.Visible Then CTXMNU_RFQ_VIEW_PN.Enabled = False
                            If CTXMNU_RFQ_VIEW_PO.Visible Then CTXMNU_RFQ_VIEW_PO.Enabled = False
                        End If

                        If CTXMNU_RFQ_ADD.Visible Then CTXMNU_RFQ_ADD.Enabled = False
                        If CTXMNU_RFQ_ADDVENDOR.Visible Then CTXMNU_RFQ_ADDVENDOR.Enabled = False
                        If CTXMNU_RFQ_REMOVE.Visible Then CTXMNU_RFQ_REMOVE.Enabled = False

                    ' On any other sheet, both branches are empty, so menu states are left as they
                    ' were.
                    Case Else
                        If CompteurLigneSelectionnees = 1 Then
                            'une seule ligne (active)select) the row

                        Else

                        End If
                End Select

            ' In every other opening mode, remove and add-vendor are enabled whatever the
            ' selection count, and the add item is not touched.
            Case Else
                Select Case FPS_RFQ.ActiveSheetIndex
                    Case 0
                        If CompteurLigneSelectionnees = 1 Then
                            'une seule ligne (active)select) the row
                            If CTXMNU_RFQ_VIEW.Visible Then CTXMNU_RFQ_VIEW.Enabled = True
                            If CTXMNU_RFQ_VIEW_PN.Visible Then CTXMNU_RFQ_VIEW_PN.Enabled = True
                            If CTXMNU_RFQ_VIEW_PO.Visible Then CTXMNU_RFQ_VIEW_PO.Enabled = True
                        Else
                            If CTXMNU_RFQ_VIEW.Visible Then CTXMNU_RFQ_VIEW.Enabled = False
                            If CTXMNU_RFQ_VIEW_PN.Visible Then CTXMNU_RFQ_VIEW_PN.Enabled = False
                            If CTXMNU_RFQ_VIEW_PO.Visible Then CTXMNU_RFQ_VIEW_PO.Enabled = False
                        End If

                        If CTXMNU_RFQ_REMOVE.Visible Then CTXMNU_RFQ_REMOVE.Enabled = True
                        If CTXMNU_RFQ_ADDVENDOR.Visible Then CTXMNU_RFQ_ADDVENDOR.Enabled = True

                    Case Else
                        If CompteurLigneSelectionnees = 1 Then
                            'une seule ligne (active)select) the row

                        Else

                        End If
                End Select

        End Select
    End Sub

    ''' <summary>
    ''' Only FpButton editors are handled; the clicked column picks between the cost button and the
    ''' certification button.
    ''' </summary>
    Private Sub FPS_RFQ_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_RFQ.ButtonClicked
        'gestion des bouton a l'intérieur des cellules
        If TypeOf e.EditingControl Is FarPoint.Win.FpButton Then
            Select Case e.Column
                Case SAVE_FPS_COL_RFQ_COSTS_BUTTON
                    'on gère un bouton pour couts
                    Dim fenFrais As FRM_Cost
                    Dim j As Integer

                    ' Vendor tabs start at index 1; each tab's Tag(0) holds a vendor id, compared
                    ' here with the row's IDVENDOR cell to find the tab that supplies the exchange
                    ' rate.
                    For j = 1 To TAB_RFQ.TabPages.Count - 1
                        If CInt(TAB_RFQ.TabPages(j).Tag(0)) = FPS_RFQ.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_RFQ_IDVENDOR).Value Then
                            'si le selection est un grossiste
                            fenFrais = New FRM_Cost(FPS_RFQ.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_RFQ_CURRENCY).Value, ComboSpreadRFQCurrency.SearchValue(FPS_RFQ.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_RFQ_CURRENCY).Value), CType(TAB_RFQ.TabPages(j).Controls(0), CTabRFQ).GetTauxChange)
                            Exit For
                        End If
                    Next

                    ' Without a matching vendor tab, fenFrais stays Nothing and no cost window
                    ' opens.
                    If fenFrais Is Nothing Then Exit Select
                    fenFrais.FenetreParent = Me
                    fenFrais.MdiParent = Me.MdiParent
                    ' The row and sheet indexes stored here are what FRM_Cost_Closing later uses
                    ' to write the total and the costs back.
                    fenFrais.GetSetIndexLigne = e.Row
                    fenFrais.GetSetIndexSheetView = FPS_RFQ.ActiveSheetIndex
                    fenFrais.Mode = ModeOuverture
                    ' Loads the line's current costs so the window edits the existing data rather
                    ' than starting empty.
                    fenFrais.GetSetFrais = GeneralRFQ.Lignes(FPS_RFQ.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_RFQ_INDEX).Value).Frais
                    ' The handler is attached before open, so closing the window after a
                    ' successful open always runs the write-back.
                    AddHandler fenFrais.Closing, AddressOf FRM_Cost_Closing
                    If fenFrais.open Then
                        FenetresEnfants.Add(fenFrais)
                    End If

                Case SAVE_FPS_COL_RFQ_CERTIFICATION_BUTTON
                    'on gère un bouton pour certification
                    Dim ss As TalvoVia.CCert
                    ' The line's certification object goes into the dialog; only the dialog's
                    ' Certif result, taken after OK, is written back.
                    ss = GeneralRFQ.Lignes(FPS_RFQ.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_RFQ_INDEX).Value).certif
                    Dim frm_cert As frm_certifs = New frm_certifs(ss, ModeOuverture, False)

                    ' The dialog is modal, so the row and sheet cannot change while it is open,
                    ' and only OK commits.
                    If frm_cert.ShowDialog = Windows.Forms.DialogResult.OK Then
                        'paramatres de la sauvegarde
                        Dim col, index As Integer
                        ' Despite its name, col holds the sheet index; it and the row are passed
                        ' to AfficheCertifications to refresh the displayed certifications.
                        col = FPS_RFQ.ActiveSheetIndex
                        index = e.Row

                        'sauvegarde des données dans la collection
                        GeneralRFQ.Lignes(FPS_RFQ.Sheets(col).Cells(index, SAVE_FPS_COL_RFQ_INDEX).Value).certif = frm_cert.Certif
                        'on affiche les certifications
                        AfficheCertifications(col, index)

                        'on marque que l'on est en statut changement sur cette ligne
                        EtatsLignes(FPS_RFQ.Sheets(col).Cells(index, SAVE_FPS_COL_RFQ_INDEX).Value) = Module1.Etat.Change
                        Changement = True
                    End If
                    ' Disposed whatever the dialog result, because ShowDialog does not dispose the
                    ' form.
                    frm_cert.Dispose()
            End Select
        End If
    End Sub
#End Region

#Region "Events liés aux Menus"
    ''' <summary>
    ''' Copies the PN of every selected row to the clipboard, one per line, leaving out rows that
    ''' are split rows without being group rows.
    ''' </summary>
    Private Sub CTXMNU_RFQ_PNCOPY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_RFQ_PNCOPY.Click
        Dim plPnCopy As String = ""
        For i As Integer = 0 To FPS_RFQ.ActiveSheet.GetSelections.Length - 1
            Dim startIdx As Integer = FPS_RFQ.ActiveSheet.GetSelection(i).Row
            ' Converts a range into inclusive row bounds; Row = 3 with RowCount = 2 gives rows 3
            ' to 4.
            Dim endIdx As Integer = FPS_RFQ.ActiveSheet.GetSelection(i).Row + FPS_RFQ.ActiveSheet.GetSelection(i).RowCount - 1
            For ll As Integer = startIdx To endIdx
                Dim isLigneGroupe As Boolean = LigneGroupe(ll, FPS_RFQ.ActiveSheet)
                ' The condition reduces to "group row, or not a split row".
                If isLigneGroupe OrElse (Not isLigneGroupe And Not LigneSplit(ll, FPS_RFQ.ActiveSheet)) Then
                    Dim ligne As String = CStr(FPS_RFQ.ActiveSheet.Cells(ll, SAVE_FPS_COL_RFQ_PN).Value)
                    ' Leading spaces are trimmed from the PN before it is copied.
                    ligne = ligne.TrimStart(" "c)
                    ' The CRLF goes only between entries, so there is no trailing line break.
                    If plPnCopy <> "" Then
                        plPnCopy = plPnCopy & vbCrLf
                    End If
                    plPnCopy = plPnCopy & ligne
                End If
            Next
        Next
        ' With copy set to True the text stays on the clipboard after the application exits; if
        ' nothing was collected, the clipboard is not touched.
        If plPnCopy <> "" Then Clipboard.SetDataObject(plPnCopy, True)
    End Sub
    ''' <summary>
    ''' Opens the part window for the active row only, in Consultation mode, even if several rows
    ''' are selected.
    ''' </summary>
    Private Sub CTXMNU_RFQ_VIEW_PN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_RFQ_VIEW_PN.Click
        'faire apparaitre la fenetre d'un composant
        Dim newFRM_PN As FRM_PN
        newFRM_PN = New FRM_PN()
        newFRM_PN.IDPN = FPS_RFQ.ActiveSheet.Cells(FPS_RFQ.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_RFQ_IDPN).Value
        newFRM_PN.Mode = SPM_Core.Module1.ModeOuverture.Consultation
        newFRM_PN.MdiParent = Me.MdiParent
        newFRM_PN.FenetreParent = Me
        If newFRM_PN.open Then
            Me.FenetresEnfants.Add(newFRM_PN)
        End If

    End Sub
    ''' <summary>
    ''' Opens a multi-select PN list filtered by the selected site; the chosen ids come back through
    ''' BoutonSelectClick to FRM_LISTE_PN_Select.
    ''' </summary>
    Private Sub CTXMNU_RFQ_ADD_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CTXMNU_RFQ_ADD.Click
        Dim newFRM_Liste As FRM_Liste
        Dim ListeDefinition As New FRM_Liste.Liste
        ListeDefinition.TypeListe = FRM_Liste.TypeListe.ListePN
        newFRM_Liste = New FRM_Liste(ListeDefinition, True, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, CBX_SITE.SelectedValue, True, False, False)
        newFRM_Liste.MdiParent = Me.MdiParent
        newFRM_Liste.FenetreParent = Me
        AddHandler newFRM_Liste.BoutonSelectClick, AddressOf FRM_LISTE_PN_Select
        If newFRM_Liste.Open Then
            FenetresEnfants.Add(newFRM_Liste)
        End If
    End Sub

    ''' <summary>
    ''' ChargementEnCours is held True only while RemovePNRFQ runs, the same bracket used when
    ''' adding lines.
    ''' </summary>
    Private Sub CTXMNU_RFQ_REMOVE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_RFQ_REMOVE.Click
        ChargementEnCours = True
        Me.RemovePNRFQ(FPS_RFQ.ActiveSheet, True)
        ChargementEnCours = False
    End Sub

    ''' <summary>
    ''' Adds the picked parts in four steps: drop ids already present, expand the rest through the
    ''' web service, number the new lines, then append and display them.
    ''' </summary>
    Private Sub FRM_LISTE_PN_Select(ByVal sender As Object)
        Dim ListeIDPN As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        Dim IDPNToAdd As Integer()
        Dim Flag As Boolean
        If ListeIDPN IsNot Nothing Then
            DebutAttente()
            '1 - obtenir la liste de tous les id de pn
            For i As Integer = 0 To ListeIDPN.Count - 1
                'on verife si l'idpn existe déja
                Flag = False
                If GeneralRFQ.Lignes IsNot Nothing Then
                    For j As Integer = 0 To GeneralRFQ.Lignes.GetUpperBound(0)
                        ' An id counts as a duplicate only if an existing top-level line
                        ' (RangParent 0) has it; ListeIDPN(i)(0) is the id in each selected entry.
                        If GeneralRFQ.Lignes(j).IDPN = ListeIDPN(i)(0) AndAlso GeneralRFQ.Lignes(j).RangParent = 0 Then
                            Flag = True
                            Exit For
                        End If
                    Next
                End If
                'on l'ajoute si non existant
                If Flag = False Then
                    ' The array grows by one slot per new id; it stays Nothing when every pick is
                    ' a duplicate, in which case nothing is fetched.
                    If IDPNToAdd Is Nothing Then
                        ReDim IDPNToAdd(0)
                    Else
                        ReDim Preserve IDPNToAdd(IDPNToAdd.GetUpperBound(0) + 1)
                    End If
                    IDPNToAdd(IDPNToAdd.GetUpperBound(0)) = ListeIDPN(i)(0)
                End If
            Next

            If IDPNToAdd IsNot Nothing Then
                'si on a des id de pn a ajouter on execute le code
                Dim NeoLignes() As TalvoVia.CLigneRFQ
                Dim RangDernierParent As Integer
                '2 - obtenir la liste de tous les neopn
                Try
                    ' On failure, an error window shows, the wait state ends and the sub returns
                    ' with GeneralRFQ.Lignes unchanged.
                    NeoLignes = webRFQ.getInterchangePN(IDPNToAdd, CBX_SITE.SelectedValue)
                Catch ex As Exception
                    Dim FRM_NEW_ERROR As FRM_Erreur
                    FRM_NEW_ERROR = New FRM_Erreur(ressource.GetString("Error_GettingPNInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_RFQ"), FRM_Erreur.MessageErreurIcone.Error)
                    FRM_NEW_ERROR.ShowDialog()
                    FRM_NEW_ERROR.Dispose()
                    FinAttente(False)
                    Exit Sub
                End Try

                ' Numbers lines in order and links each child to the last top-level line seen.
                ' With RangNouvelleLigne = 20 and lines parent, child, child, parent, the ranks
                ' are 20 to 23, both children get RangParent 20, and the counter ends at 24.
                For j As Integer = 0 To NeoLignes.GetUpperBound(0)
                    NeoLignes(j).Rang = Me.RangNouvelleLigne
                    If NeoLignes(j).RangParent <> 0 Then
                        NeoLignes(j).RangParent = RangDernierParent
                    Else
                        RangDernierParent = Me.RangNouvelleLigne
                    End If
                    ' Every new line starts with a quantity of one.
                    NeoLignes(j).Qte = Decimal.One
                    Me.RangNouvelleLigne = Me.RangNouvelleLigne + 1
                Next

                '3 - ajouter toutes les lignes a la collection existante 
                Dim PositionLigneCourante As Integer
                ' New lines go after the existing ones, or at position 0 when the collection is
                ' empty.
                If GeneralRFQ.Lignes Is Nothing Then
                    PositionLigneCourante = 0
                Else
                    PositionLigneCourante = GeneralRFQ.Lignes.GetUpperBound(0) + 1
                End If
                '4 - gerer les tableaux
                ReDim Preserve GeneralRFQ.Lignes(PositionLigneCourante + NeoLignes.GetUpperBound(0))
                ' With 5 existing lines (upper bound 4) and 3 new ones, the array grows to upper
                ' bound 7 and the new lines fill slots 5 to 7.
                NeoLignes.CopyTo(GeneralRFQ.Lignes, PositionLigneCourante)
                NeoLignes = Nothing

                '5 - afficher les lignes ajoutee
                ChargementEnCours = True
                ' Only the lines from PositionLigneCourante onward are displayed, so existing rows
                ' are not rebuilt.
                Me.AfficheLignes(True, PositionLigneCourante, Nothing)
                ' Vendor tabs are flagged for refresh so they pick up the new lines later instead
                ' of being redrawn now.
                If Me.TAB_RFQ.TabPages.Count > 1 Then
                    For j As Integer = 1 To Me.TAB_RFQ.TabPages.Count - 1
                        CType(Me.TAB_RFQ.TabPages(j).Controls(0), CTabRFQ).GetSetRefreshNeeded = True
                    Next
                End If

                ChargementEnCours = False

            End If
            ' The wait state also ends here when every pick was a duplicate.
            FinAttente(False)
        End If
    End Sub

#End Region

#Region "gestion du tab"
    ''' <summary>
    ''' Only the first sheet gets CTXMNU_RFQ as its context menu; other sheet tabs leave the current
    ''' menu unchanged.
    ''' </summary>
    Private Sub FPS_RFQ_SheetTabClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetTabClickEventArgs) Handles FPS_RFQ.SheetTabClick
        Select Case e.SheetTabIndex
            Case 0
                FPS_RFQ.ContextMenu = CTXMNU_RFQ
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Opens a multi-select vendor list with -1 passed in the position that takes the site value in
    ''' the PN list; the result is handled in FRM_LISTE_VENDOR_Closing when the list closes.
    ''' </summary>
    Private Sub CTXMNU_RFQ_ADDVENDOR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_RFQ_ADDVENDOR.Click
        Dim newFRM_Liste As FRM_Liste
        Dim ListeDefinition As New FRM_Liste.Liste
        ListeDefinition.TypeListe = FRM_Liste.TypeListe.ListeFournisseur
        newFRM_Liste = New FRM_Liste(ListeDefinition, True, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1, True, False, False)
        newFRM_Liste.MdiParent = Me.MdiParent
        newFRM_Liste.FenetreParent = Me
        AddHandler newFRM_Liste.Closing, AddressOf FRM_LISTE_VENDOR_Closing
        If newFRM_Liste.Open Then
            Me.FenetresEnfants.Add(newFRM_Liste)
        End If
    End Sub

#End Region

End Class
