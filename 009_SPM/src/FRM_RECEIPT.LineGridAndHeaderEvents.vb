' Handles the events of a receipt form: the receipt line grid, the packages grid, their context
' menus and the header controls for number, type, site and tabs. Each grid row reaches its receipt
' line through the index column: the row's value in that column is its position in
' Reception.Lignes. An edit is written back to that line, then EtatsLignes at the same position is
' set to Etat.Change and Changement is set to True. Child windows (lists, inspection list, costs,
' number format) open non-modally, are added to FenetresEnfants and hand back their result through
' Closing handlers. Calendar and certificate dialogs are modal and write their result back at
' once. ChargementEnCours is raised while rows are rebuilt, so that CellChanged and the combo
' handlers ignore writes made by the code itself.
Imports SPM.Receipt
Imports SPM.SEQUENCER
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.ComponentModel

Partial Public Class FRM_RECEIPT
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, IDoc


    ''' <summary>
    ''' Handles two kinds of in-cell controls. A checkbox in the selection column copies its value
    ''' to receipt lines. A button cell opens the dialog tied to its column. Button columns are
    ''' matched one by one in the Select Case, and any other column does nothing.
    ''' </summary>
    Private Sub FPS_RECEIPT_ButtonClicked(sender As Object, e As EditorNotifyEventArgs) Handles FPS_RECEIPT.ButtonClicked
        If TypeOf (e.EditingControl) Is FarPoint.Win.FpCheckBox Then 'action from click on CheckBox combos
            Select Case e.Column
                Case SAVE_FPS_COL_RECEIPT_SELECTION 'traitement sélection dans le cas de ligne à la suite
                    ' For a group row, the checkbox value is copied to each consecutive split row
                    ' below it. For example, with a group at row 4, split rows 5 and 6, and a
                    ' non-split row 7, the lines indexed by rows 5 and 6 get the value. The loop
                    ' then stops at row 7.
                    If Me.LigneGroupe(e.Row, FPS_RECEIPT_Sheet1) Then
                        Dim ir As Integer = e.Row + 1
                        While LigneSplit(ir, FPS_RECEIPT_Sheet1)
                            Reception.Lignes(CInt(FPS_RECEIPT_Sheet1.Cells(ir, SAVE_FPS_COL_RECEIPT_INDEX).Value)).Selection = CBool(FPS_RECEIPT_Sheet1.Cells(e.Row, e.Column).Value)
                            EtatsLignes(CInt(FPS_RECEIPT_Sheet1.Cells(ir, SAVE_FPS_COL_RECEIPT_INDEX).Value)) = Module1.Etat.Change
                            Changement = True
                            ' The loop stops at the last grid row, so LigneSplit and Cells are
                            ' never asked for a row at or past RowCount.
                            If ir <> FPS_RECEIPT_Sheet1.RowCount - 1 Then
                                ir += 1
                            Else
                                Exit While
                            End If
                        End While
                    Else
                        ' A row that is not a group updates only its own line and marks only that
                        ' line as changed.
                        Reception.Lignes(CInt(FPS_RECEIPT_Sheet1.Cells(e.Row, SAVE_FPS_COL_RECEIPT_INDEX).Value)).Selection = CBool(FPS_RECEIPT_Sheet1.Cells(e.Row, e.Column).Value)
                        EtatsLignes(FPS_RECEIPT_Sheet1.Cells(e.Row, SAVE_FPS_COL_RECEIPT_INDEX).Value) = Module1.Etat.Change
                        Changement = True
                    End If
            End Select
        ElseIf TypeOf (e.EditingControl) Is FarPoint.Win.FpButton Then
            Select Case e.Column
                ' Each date button column sits just to the right of its date column. So e.Column -
                ' 1 gives the label shown in the calendar, the starting date and the cell that
                ' receives the result.
                Case SAVE_FPS_COL_RECEIPT_EXPDATE_BUTTON, SAVE_FPS_COL_RECEIPT_MANUFDATE_BUTTON, SAVE_FPS_COL_RECEIPT_CUREDATE_BUTTON
                    Dim cellLibelle As String = FPS_RECEIPT_Sheet1.Columns(e.Column - 1).Label
                    Dim CalendarForm As New FRM_Calendar
                    Dim iniDateValue As Date = FPS_RECEIPT_Sheet1.Cells(e.Row, e.Column - 1).Value
                    Dim btn As FarPoint.Win.FpButton = e.EditingControl
                    Dim position As Point
                    Dim width_border As Integer
                    Dim width_customform As Integer
                    Dim height_border As Integer

                    ' The calendar is placed from the button's screen corner. It is moved left by
                    ' the date column width, then shifted by border sizes taken from the gap
                    ' between the form size and its client size.
                    position = btn.PointToScreen(New Point(0, 0))

                    width_customform = Constantes.FPS_COLWIDTH_DATE
                    position.X -= width_customform

                    ' width_border is half the width gap, and X then gains half of that. For
                    ' example, Width 816 and ClientSize.Width 800 give width_border 8 and X + 4.
                    ' The "/" operator yields a Double that is rounded on assignment, so a gap of
                    ' 9 gives 4.5 and rounds to 4.
                    width_border = Me.Width - Me.ClientSize.Width
                    width_border = width_border / 2
                    position.X += width_border / 2

                    ' The height gap minus two border widths is added to Y, plus 2 more. For
                    ' example, 639 - 600 - 16 gives 23, so Y grows by 25 in all.
                    height_border = Me.Height - Me.ClientSize.Height - 2 * width_border
                    position.Y += height_border

                    position.Y += 2

                    CalendarForm.InitDialog(cellLibelle, iniDateValue)
                    CalendarForm.StartPosition = FormStartPosition.Manual

                    CalendarForm.DesktopLocation = position

                    CalendarForm.ShowDialog()

                    ' An empty date cell converts to the default Date, which equals Nothing. In
                    ' that case the calendar's date is written even if the user changed nothing;
                    ' otherwise it is written only when IsDateChanged.
                    If iniDateValue = Nothing OrElse CalendarForm.IsDateChanged Then
                        FPS_RECEIPT_Sheet1.Cells(e.Row, e.Column - 1).Value = CalendarForm.GetDate
                    End If
                    ' A form shown with ShowDialog is not disposed when it closes, so it is
                    ' disposed here after its result is read.
                    CalendarForm.Dispose()
                Case SAVE_FPS_COL_RECEIPT_STORE_BUTTON 'sélection de l'adresse de stockage d'une ligne
                    ' The store list is filtered by the clicked row's part id and the current
                    ' site. The chosen store comes back through FRM_SELECT_STORE_Closing.
                    Dim Lst As New FRM_Liste(New FRM_Liste.ListeDepotReception() With {.IDPN = FPS_RECEIPT_Sheet1.Cells(e.Row, SAVE_FPS_COL_RECEIPT_IDPN).Value, .IDSite = CBX_SITE.SelectedValue}, True, FarPoint.Win.Spread.OperationMode.SingleSelect, True, Nothing, True, -1, True, False, False)
                    Lst.MdiParent = MdiParent
                    Lst.FenetreParent = Me
                    AddHandler Lst.Closing, AddressOf FRM_SELECT_STORE_Closing
                    ' The list is added to FenetresEnfants only when Open returns True.
                    If Lst.Open Then
                        FenetresEnfants.Add(Lst)
                    End If
                Case SAVE_FPS_COL_RECEIPT_DISCREPANCY_BUTTON 'discrepancies (inspection list) d'une ligne
                    ' Pending discrepancy changes are saved through EnregistreReceipt(True) before
                    ' the inspection list opens. Answering No, or a failed save, ends the click
                    ' with nothing opened.
                    If ChangementDiscrepancy = True Then
                        If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_Receipt"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then
                            Exit Sub 'on interrompt le process
                        Else
                            'On enregistre les modifs pour recharger la page

                            If Me.EnregistreReceipt(True) = False Then Exit Sub
                        End If
                    End If
                    Dim idxRowArticleAEcarter As Integer
                    Dim indexLigneBase As Integer
                    Dim indexLigneGridGroupe As Integer

                    ' indexLigneBase is the receipt line behind the clicked row.
                    ' idxRowArticleAEcarter is passed in at -1 and read back afterwards when the
                    ' line is an interchange.
                    indexLigneBase = FPS_RECEIPT_Sheet1.Cells(e.Row, SAVE_FPS_COL_RECEIPT_INDEX).Value
                    idxRowArticleAEcarter = -1

                    'Récupération de la ligne primaire du groupe de pn
                    indexLigneGridGroupe = Me.GetIdxGridGroupePNAndAlt(e.Row, idxRowArticleAEcarter)
                    ' For an interchange line, the selection checkbox is read from the grid row of
                    ' the starting article rather than from the group's primary row.
                    If LigneInterchange(indexLigneBase) Then 'on doit ouvrir le form avec l'article écarté (l'article de départ si c'est une ligne de type interchange)
                        indexLigneGridGroupe = idxRowArticleAEcarter
                    End If

                    Dim idxRowSelAlt As Boolean = FPS_RECEIPT_Sheet1.Cells(indexLigneGridGroupe, SAVE_FPS_COL_RECEIPT_SELECTION).Value
                    Dim etatLigneEstAppliquable As Boolean
                    Dim saveThisState As Boolean

                    ' True when the line already holds unsaved edits. This takes part in choosing
                    ' saveThisState below.
                    etatLigneEstAppliquable = EtatsLignes(indexLigneBase) = Module1.Etat.Change

                    Dim idLigne As Integer = CType(FPS_RECEIPT_Sheet1.Cells(FPS_RECEIPT.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_RECEIPT_IDLIGNE).Value, Integer)
                    Dim numPN As String = Reception.Lignes(indexLigneBase).PN
                    ' This path is for lines whose id is in flagSelAndSave. An existing inspection
                    ' list is opened with saveThisState True; the mode is Consultation when the
                    ' discrepancy cell is empty and Modification otherwise. If the line has no
                    ' list, nothing opens.
                    If flagSelAndSave.Contains(idLigne) Then
                        'S'il y a déjà une liste associée, pas de re-sélection de contrôle R et Q
                        If Reception.Lignes(indexLigneBase).InspectionList Is Nothing = False Then
                            saveThisState = True
                            Dim FormInspectionList As New FRM_INSPECTIONLIST("R"c, CBX_SITE.SelectedValue, saveThisState, numPN)
                            If FPS_RECEIPT_Sheet1.Cells(e.Row, SAVE_FPS_COL_RECEIPT_DISCREPANCY).Value = "" Then
                                FormInspectionList.Mode = SPM_Core.Module1.ModeOuverture.Consultation
                            Else
                                FormInspectionList.Mode = SPM_Core.Module1.ModeOuverture.Modification
                            End If
                            FormInspectionList.MdiParent = MdiParent
                            FormInspectionList.FenetreParent = Me
                            FormInspectionList.IndexLigne = e.Row
                            If Reception.Lignes(indexLigneBase).InspectionList Is Nothing Then
                                'Création node racine
                                FormInspectionList.getSetInspectionList = New TalvoVia.CInspectionList
                            Else
                                'Chargement des inspections
                                FormInspectionList.getSetInspectionList = Reception.Lignes(indexLigneBase).InspectionList
                            End If
                            AddHandler FormInspectionList.Closing, AddressOf FRM_INSPECTIONLIST_Closing
                            If FormInspectionList.open Then
                                FenetresEnfants.Add(FormInspectionList)
                            End If
                        Else
                            Exit Sub
                        End If
                    Else
                        If ChangementDiscrepancy Then
                            If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_Receipt"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then
                                Exit Sub 'on interrompt le process
                            Else
                                'On enregistre les modifs pour recharger la page
                                If Me.EnregistreReceipt(True) = False Then Exit Sub
                            End If
                        End If
                        ' saveThisState is True only when the row's checkbox is ticked and the
                        ' line has no pending change. For example, a ticked row whose line state
                        ' is Change gives False.
                        If idxRowSelAlt And Not etatLigneEstAppliquable Then
                            saveThisState = True
                        Else
                            saveThisState = False
                        End If
                        Dim FormInspectionList As New FRM_INSPECTIONLIST("R"c, CBX_SITE.SelectedValue, saveThisState, numPN)
                        ' On this path the inspection list opens in the receipt's own mode,
                        ' whatever the discrepancy cell holds.
                        FormInspectionList.Mode = ModeOuverture
                        FormInspectionList.MdiParent = MdiParent
                        FormInspectionList.FenetreParent = Me
                        FormInspectionList.IndexLigne = e.Row
                        ' A line without a list gets a new empty CInspectionList. Otherwise the
                        ' form works on the list the line already holds.
                        If Reception.Lignes(indexLigneBase).InspectionList Is Nothing Then
                            'Création node racine
                            FormInspectionList.getSetInspectionList = New TalvoVia.CInspectionList
                        Else
                            'Chargement des inspections
                            FormInspectionList.getSetInspectionList = Reception.Lignes(indexLigneBase).InspectionList
                        End If
                        AddHandler FormInspectionList.Closing, AddressOf FRM_INSPECTIONLIST_Closing
                        If FormInspectionList.open Then
                            FenetresEnfants.Add(FormInspectionList)
                        End If
                    End If
                Case SAVE_FPS_COL_RECEIPT_COSTS_BUTTON 'costs 
                    ' The default currency is the value found by
                    ' ComboSpreadReceiptCurr.SearchValue for the row's currency cell. The cost
                    ' form receives it, the line's IDDevise and TauxChange.
                    Dim DeviseDefaut As String = ComboSpreadReceiptCurr.SearchValue(FPS_RECEIPT.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_RECEIPT_CURRENCY).Value)
                    Dim Couts As New FRM_Cost(Reception.Lignes(FPS_RECEIPT.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_RECEIPT_INDEX).Value).IDDevise, DeviseDefaut, TauxChange)
                    Couts.FenetreParent = Me
                    Couts.MdiParent = MdiParent
                    ' The row and sheet indexes are passed so that FRM_Cost_Closing can find the
                    ' line again when the form closes.
                    Couts.GetSetIndexLigne = e.Row
                    Couts.GetSetIndexSheetView = FPS_RECEIPT.ActiveSheetIndex
                    Dim indexRowGroupe As Integer
                    ' indexRowGroupe ends as the nearest primary row at or above the active row.
                    ' If no row qualifies, it stays 0.
                    For i As Integer = FPS_RECEIPT_Sheet1.ActiveRowIndex To 0 Step -1
                        If Me.LignePrincipale(i, FPS_RECEIPT_Sheet1) Then
                            indexRowGroupe = i
                            Exit For
                        End If
                    Next
                    ' When the group's primary row is ticked, Modif maps to Modification and
                    ' Consult maps to Consultation. Any other mode leaves Couts.Mode as the form
                    ' set it. When the row is not ticked, the receipt mode is passed unchanged.
                    If FPS_RECEIPT_Sheet1.Cells(indexRowGroupe, SAVE_FPS_COL_RECEIPT_SELECTION).Value = True Then
                        If ModeOuverture = SPM_Core.Module1.ModeOuverture.Modif Then
                            Couts.Mode = SPM_Core.Module1.ModeOuverture.Modification ' saisie
                        ElseIf ModeOuverture = SPM_Core.Module1.ModeOuverture.Consult Then
                            Couts.Mode = SPM_Core.Module1.ModeOuverture.Consultation ' consultation
                        End If
                    Else
                        Couts.Mode = ModeOuverture
                    End If

                    ' Existing costs are handed over only when the line has some; otherwise the
                    ' form keeps its own starting value.
                    If Not Reception.Lignes(FPS_RECEIPT.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_RECEIPT_INDEX).Value).Frais Is Nothing Then
                        Couts.GetSetFrais = Reception.Lignes(FPS_RECEIPT.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_RECEIPT_INDEX).Value).Frais
                    End If
                    AddHandler Couts.Closing, AddressOf FRM_Cost_Closing
                    If Couts.open Then
                        FenetresEnfants.Add(Couts)
                    End If
                Case SAVE_FPS_COL_RECEIPT_CERTIFICATION_BUTTON 'Certification
                    Dim indexLigneBase As Integer
                    Dim indexLigneGridGroupe As Integer
                    For indexLigneGridGroupe = FPS_RECEIPT_Sheet1.ActiveRowIndex To 0 Step -1
                        If Me.LignePrincipale(indexLigneGridGroupe, FPS_RECEIPT_Sheet1) Then 'récupération de la ligne de données du groupe de pn
                            indexLigneBase = indexLigneGridGroupe
                        End If
                    Next
                    ' The certificates shown are those of the clicked row's line.
                    Dim certifications As TalvoVia.CCert = Reception.Lignes(FPS_RECEIPT.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_RECEIPT_INDEX).Value).Certif

                    Dim CertForm As New frm_certifs(certifications, ModeOuverture, True)
                    ' Only an OK result writes back. The line takes the form's Certif,
                    ' AfficheCertifications redraws that row's certificate cells, and the line and
                    ' receipt are marked as changed.
                    If CertForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Dim indexSheetView As Integer = FPS_RECEIPT.ActiveSheetIndex
                        Dim indexRow As Integer = e.Row

                        Reception.Lignes(FPS_RECEIPT.Sheets(indexSheetView).Cells(indexRow, SAVE_FPS_COL_RECEIPT_INDEX).Value).Certif = CertForm.Certif

                        Me.AfficheCertifications(indexSheetView, indexRow)
                        EtatsLignes(FPS_RECEIPT.Sheets(indexSheetView).Cells(indexRow, SAVE_FPS_COL_RECEIPT_INDEX).Value) = Module1.Etat.Change
                        Changement = True
                        FPS_RECEIPT.Refresh()
                    End If
                    CertForm.Dispose()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Opens the active row's part in consultation as a child window, whatever the receipt mode.
    ''' </summary>
    Private Sub CTXMNU_RECEIPT_VIEW_PN_Click(sender As Object, e As EventArgs) Handles CTXMNU_RECEIPT_VIEW_PN.Click
        Dim newWindow As FRM_PN
        newWindow = New FRM_PN()
        newWindow.IDPN = Me.FPS_RECEIPT_Sheet1.Cells(FPS_RECEIPT_Sheet1.ActiveRowIndex, SAVE_FPS_COL_RECEIPT_IDPN).Value
        newWindow.Mode = SPM_Core.Module1.ModeOuverture.Consultation
        newWindow.MdiParent = MdiParent
        newWindow.FenetreParent = Me
        If newWindow.open Then FenetresEnfants.Add(newWindow)
    End Sub

    Private Sub CTXMNU_RECEIPT_ALTERNATE_Click(sender As Object, e As EventArgs) Handles CTXMNU_RECEIPT_ALTERNATE.Click
        ' Exchange-client receipts use the ListeInterchangePNAndObsoletes source and other types
        ' use ListeInterchangePN. Both use the same list settings, and
        ' FRM_SELECT_ALTERNATE_Closing receives the choice from either.
        If m_rfType = ReceiptType.ExchangeClient Then
            Dim Alternate As New FRM_Liste(New FRM_Liste.ListeInterchangePNAndObsoletes() With {.IDPN = Me.FPS_RECEIPT_Sheet1.Cells(FPS_RECEIPT_Sheet1.ActiveRowIndex, SAVE_FPS_COL_RECEIPT_IDPN).Value}, True, FarPoint.Win.Spread.OperationMode.SingleSelect, True, Nothing, True, -1, True, False, False)

            Alternate.MdiParent = MdiParent
            Alternate.FenetreParent = Me
            AddHandler Alternate.Closing, AddressOf FRM_SELECT_ALTERNATE_Closing
            If Alternate.Open() Then
                FenetresEnfants.Add(Alternate)
            End If
        Else
            Dim Alternate As New FRM_Liste(New FRM_Liste.ListeInterchangePN() With {.IDPN = Me.FPS_RECEIPT_Sheet1.Cells(FPS_RECEIPT_Sheet1.ActiveRowIndex, SAVE_FPS_COL_RECEIPT_IDPN).Value}, True, FarPoint.Win.Spread.OperationMode.SingleSelect, True, Nothing, True, -1, True, False, False)

            Alternate.MdiParent = MdiParent
            Alternate.FenetreParent = Me
            AddHandler Alternate.Closing, AddressOf FRM_SELECT_ALTERNATE_Closing
            If Alternate.Open() Then
                FenetresEnfants.Add(Alternate)
            End If
        End If
    End Sub

    Private Sub CTXMNU_RECEIPT_DUPLICATE_Click(sender As Object, e As EventArgs) Handles CTXMNU_RECEIPT_DUPLICATE.Click
        'ajout d'une ligne Receipt et duplication du contenu sélectionné de la grille

        Me.ChargementEnCours = True

        ' ReDim Preserve keeps the existing lines; the new last slot starts as Nothing until line
        ' ub is built.
        ReDim Preserve Reception.Lignes(Reception.Lignes.GetUpperBound(0) + 1)
        Dim ub As Integer
        Dim ir As Integer

        ub = Reception.Lignes.GetUpperBound(0)
        ' ir is the receipt line index read from the active row's index column, not the grid row
        ' number.
        ir = FPS_RECEIPT_Sheet1.Cells(CInt(FPS_RECEIPT_Sheet1.ActiveRowIndex), SAVE_FPS_COL_RECEIPT_INDEX).Value


        Reception.Lignes(ub) = New TalvoVia.CLigneReceipt
        Reception.Lignes(ub).IDPN = Reception.Lignes(ir).IDPN
        Reception.Lignes(ub).PN = Reception.Lignes(ir).PN
        Reception.Lignes(ub).Description = Reception.Lignes(ir).Description
        Reception.Lignes(ub).IDDepot = Reception.Lignes(ir).IDDepot
        Reception.Lignes(ub).IDLocalisation = Reception.Lignes(ir).IDLocalisation
        Reception.Lignes(ub).Depot = Reception.Lignes(ir).Depot
        Reception.Lignes(ub).Localisation = Reception.Lignes(ir).Localisation
        Reception.Lignes(ub).Serialise = Reception.Lignes(ir).Serialise

        Reception.Lignes(ub).Rang = Reception.Lignes(ir).Rang + 1 'le rang reflect n'a pas encore eu lieu.. redraw all grid line
        Reception.Lignes(ub).RangParent = Reception.Lignes(ir).RangParent

        Reception.Lignes(ub).IDLigneCmdFour = Reception.Lignes(ir).IDLigneCmdFour
        Reception.Lignes(ub).UOM = Reception.Lignes(ir).UOM

        'copie des caractéristiques
        Reception.Lignes(ub).Caracteristiques = CopyObject(Reception.Lignes(ir).Caracteristiques)

        Reception.Lignes(ub).IDConditionCommande = Reception.Lignes(ir).IDConditionCommande
        Reception.Lignes(ub).IDConditionRecu = Reception.Lignes(ir).IDConditionRecu
        Reception.Lignes(ub).IDDevise = Reception.Lignes(ir).IDDevise
        Reception.Lignes(ub).IDUOMReception = Reception.Lignes(ir).IDUOMReception
        Reception.Lignes(ub).IDUOMCommande = Reception.Lignes(ir).IDUOMCommande
        Reception.Lignes(ub).Priorite = Reception.Lignes(ir).Priorite
        Reception.Lignes(ub).TypeInterchange = Reception.Lignes(ir).TypeInterchange
        Reception.Lignes(ub).PrixUnitaire = Reception.Lignes(ir).PrixUnitaire

        Reception.Lignes(ub).BN = Reception.Lignes(ir).BN
        Reception.Lignes(ub).DateFab = Reception.Lignes(ir).DateFab
        Reception.Lignes(ub).DateSortie = Reception.Lignes(ir).DateSortie
        Reception.Lignes(ub).DatePeremption = Reception.Lignes(ir).DatePeremption

        'copy certificats
        If Not Reception.Lignes(ir).Certif Is Nothing Then
            Reception.Lignes(ub).Certif = Reception.Lignes(ir).Certif.Copy
        End If

        Reception.Lignes(ub).Frais = Reception.Lignes(ir).Frais

        Reception.Lignes(ub).SuiviTempsStockagePN = Reception.Lignes(ir).SuiviTempsStockagePN
        Reception.Lignes(ub).SuiviPeremptionPN = Reception.Lignes(ir).SuiviPeremptionPN

        Reception.Lignes(ub).AMDT = Reception.Lignes(ir).AMDT
        Reception.Lignes(ub).CSN = Reception.Lignes(ir).CSN
        Reception.Lignes(ub).TSN = Reception.Lignes(ir).TSN
        Reception.Lignes(ub).CSO = Reception.Lignes(ir).CSO
        Reception.Lignes(ub).TSO = Reception.Lignes(ir).TSO

        Dim inspections As TalvoVia.CInspectionList

        ' The inspection list is copied only when both the list and its array exist. The new line
        ' gets a new CInspectionList whose array has the same length.
        If Not Reception.Lignes(ir).InspectionList Is Nothing AndAlso _
           Not Reception.Lignes(ir).InspectionList.Inspections Is Nothing Then
            inspections = New TalvoVia.CInspectionList
            ' ReDim takes the source upper bound, so the array holds upper bound + 1 elements and
            ' GetLength(0) copies them all. For example, an upper bound of 2 copies 3 elements.
            ReDim inspections.Inspections(Reception.Lignes(ir).InspectionList.Inspections.GetUpperBound(0))
            Array.Copy(Reception.Lignes(ir).InspectionList.Inspections, inspections.Inspections, inspections.Inspections.GetLength(0))
            Reception.Lignes(ub).InspectionList = inspections
        End If

        ' A copy of a split row keeps its remaining and ordered quantities. A copy of a primary
        ' row starts both at 0. In both cases the received quantity and the selection are reset,
        ' so the new line starts unreceived and unticked.
        If Me.LigneSplit(FPS_RECEIPT_Sheet1.ActiveRowIndex, FPS_RECEIPT_Sheet1) Then 'traitement ligne split normal on ajoute une ligne vide 
            Reception.Lignes(ub).QteRestante = Reception.Lignes(ir).QteRestante
            Reception.Lignes(ub).QteCommandee = Reception.Lignes(ir).QteCommandee
        Else 'ajout direct d'une ligne en fin de sous grille primaire
            Reception.Lignes(ub).QteRestante = 0
            Reception.Lignes(ub).QteCommandee = 0
        End If
        Reception.Lignes(ub).QteRecue = 0
        Reception.Lignes(ub).Selection = 0

        ' AfficheLignes is called with the new line's index while ChargementEnCours is still True,
        ' and the flag is cleared only after Changement is set.
        Me.AfficheLignes(True, ub, Nothing)
        Changement = True
        Me.ChargementEnCours = False
    End Sub

    Private Sub CTXMNU_RECEIPT_ADD_Click(sender As Object, e As EventArgs) Handles CTXMNU_RECEIPT_ADD.Click
        ' The part list allows extended selection, so several parts can be added at once. It is
        ' filtered on the current site, and FRM_SELECT_PN_Closing handles the result.
        Dim Liste As New FRM_Liste(New FRM_Liste.Liste With {.TypeListe = FRM_Liste.TypeListe.ListePN}, True, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, CBX_SITE.SelectedValue, True, False, False)
        Liste.MdiParent = Me.MdiParent
        Liste.FenetreParent = Me
        AddHandler Liste.Closing, AddressOf FRM_SELECT_PN_Closing
        If Liste.Open Then
            FenetresEnfants.Add(Liste)
        End If
    End Sub

    ''' <summary>
    ''' A right-click on a packages row that is not yet selected selects the whole row (column -1)
    ''' and makes it active.
    ''' </summary>
    Private Sub FPS_PACKAGE_CellClick(sender As Object, e As CellClickEventArgs) Handles FPS_PACKAGES.CellClick
        If e.ColumnHeader = False And e.RowHeader = False Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                If FPS_PACKAGES_Sheet1.IsSelected(e.Row, -1) = False Or (e.ColumnHeader = True And e.RowHeader = True) Then
                    FPS_PACKAGES_Sheet1.ClearSelection()
                    FPS_PACKAGES_Sheet1.ActiveRowIndex = e.Row
                    FPS_PACKAGES_Sheet1.AddSelection(e.Row, -1, 1, -1)
                    ' SelectionChanged is called directly, so the package menu state follows the
                    ' row just selected.
                    Me.FPS_PACKAGES_SelectionChanged(sender, New SelectionChangedEventArgs(e.View, FPS_PACKAGES_Sheet1.GetSelection(0)))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Creating and deleting packages are turned off while the receipt is in Creation mode. Items
    ''' that are not visible are left unchanged.
    ''' </summary>
    Private Sub FPS_PACKAGES_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles FPS_PACKAGES.SelectionChanged
        If CTXMNU_PACKAGE_NEW.Visible Then
            CTXMNU_PACKAGE_NEW.Enabled = ModeOuverture <> SPM_Core.Module1.ModeOuverture.Creation
        End If
        If CTXMNU_PACKAGE_DELETE.Visible Then
            CTXMNU_PACKAGE_DELETE.Enabled = ModeOuverture <> SPM_Core.Module1.ModeOuverture.Creation
        End If
    End Sub


#Region "Numéro et type"
    ''' <summary>
    ''' Opens the number format picker for a reception order on the current site. The choice comes
    ''' back through FRM_SELECTFORMAT_Closing.
    ''' </summary>
    Private Sub BTN_NUMBER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_NUMBER.Click
        Dim NomFenetre As New FRM_SelectFormat(FRM_SelectFormat.TypeDeDoc.Order, FRM_SelectFormat.SousTypeDeDoc.Reception, CBX_SITE.SelectedValue)

        NomFenetre.MdiParent = MdiParent
        NomFenetre.FenetreParent = Me
        AddHandler NomFenetre.Closing, AddressOf FRM_SELECTFORMAT_Closing
        If NomFenetre.Open Then
            FenetresEnfants.Add(NomFenetre)
        End If
    End Sub

    ''' <summary>
    ''' As for the delivery note: the next number is taken through the numbering tool, or an
    ''' unused number picked in the list replaces the one reserved.
    ''' </summary>
    Private Sub FRM_SELECTFORMAT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim ResultatSelectionFormat As FRM_SelectFormat = CType(sender, FRM_SelectFormat)
        ' Only a Yes result acts. RDB_NEXT takes the next number through getNumdoc(True) and keeps
        ' getNumber(0) as IDNumDoc. RDB_UNUSED first releases the reservation on the number shown
        ' for this site, then takes IDNumDoc, Numero and IDFormat from getNumber(0), (1) and (2)
        ' in that order.
        If ResultatSelectionFormat.DialogResult = DialogResult.Yes Then
            If ResultatSelectionFormat.RDB_NEXT.Checked Then
                getNumdoc(True)
                Reception.IDNumDoc = ResultatSelectionFormat.getNumber(0)
            ElseIf ResultatSelectionFormat.RDB_UNUSED.Checked Then
                m_numTools.tryToAnnuleResa(CBX_SITE.SelectedValue, TBX_NUMBER.Text)
                Reception.IDNumDoc = ResultatSelectionFormat.getNumber(0)
                Reception.Numero = ResultatSelectionFormat.getNumber(1)
                Reception.IDFormat = ResultatSelectionFormat.getNumber(2)
                TBX_NUMBER.Text = Reception.Numero
            End If
        End If
    End Sub

    ''' <summary>
    ''' A new receipt type shows its own tab and add rules. Moving to or from a purchase receipt
    ''' drops the lines taken from the order, after the user has agreed to lose them.
    ''' </summary>
    Private Sub CBX_RECEIPTTYPE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_RECEIPTTYPE.SelectedIndexChanged
        ' The second guard also ends the nested call raised when SelectedValue is set back at the
        ' Cancel step below, because the value then equals the stored type.
        If ChargementEnCours Then Exit Sub
        If CBX_RECEIPTTYPE.SelectedValue = Reception.IDTypeEntree Then Exit Sub

        Dim achat As Boolean = (CBX_RECEIPTTYPE.SelectedValue = ReceiptType.Purchase)
        ' Lines are dropped only when the change crosses the line between purchase and
        ' non-purchase types and lines exist. For example, going from Purchase to ExchangeClient
        ' with 3 lines asks first. Going between two non-purchase types keeps the lines.
        If (Reception.IDTypeEntree = ReceiptType.Purchase) <> achat AndAlso Reception.Lignes IsNot Nothing AndAlso Reception.Lignes.Length > 0 Then
            If Module1.MsgBox("Message_DeleteLgnExp", "Title_Warning", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Cancel Then
                CBX_RECEIPTTYPE.SelectedValue = Reception.IDTypeEntree
                Exit Sub
            End If
            ' The lines, their states, the grid rows and the order number are cleared together, so
            ' the grid and the array stay the same length.
            Reception.Lignes = Nothing
            EtatsLignes = Nothing
            FPS_RECEIPT_Sheet1.RowCount = 0
            TBX_ORDER.Text = Nothing
        End If

        ' The new type is recorded on the receipt before the type, tab and menu refresh calls run,
        ' and only then is the receipt marked as changed.
        Reception.IDTypeEntree = CType(CBX_RECEIPTTYPE.SelectedValue, Integer)
        initReceiptType()
        updateTabs(False)
        UpdateMenuContextAdd()
        Changement = True
    End Sub

    ''' <summary>
    ''' A new site takes a new number: the one reserved on the old site is released first. Lines
    ''' that do not come from a purchase order are dropped, as their stores belong to the old site.
    ''' </summary>
    Private Sub CBX_SITE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_SITE.SelectedIndexChanged
        ' In Creation mode, the number reserved for the old site is released through
        ' webDocType.tryToAnnuleResa with the current format and number, and then InitDocNumber
        ' runs.
        If ChargementEnCours Then Exit Sub
        If ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation Then
            webDocType.tryToAnnuleResa(Reception.IDFormat, TBX_NUMBER.Text, 0)
            InitDocNumber()
        End If
        ' RangNouvelleLigne goes back to 1 on every site change, whatever the receipt type.
        RangNouvelleLigne = 1
        ' Only purchase receipts keep their lines on a site change. Unlike a type change, the user
        ' is not asked first.
        If Not CBX_RECEIPTTYPE.SelectedValue = ReceiptType.Purchase Then
            Reception.Lignes = Nothing
            EtatsLignes = Nothing
            FPS_RECEIPT_Sheet1.RowCount = 0
        End If
        Changement = True
    End Sub

    ''' <summary>
    ''' The packages are read once, the first time their tab is shown, for a saved receipt.
    ''' </summary>
    Private Sub TAB_RECEIPT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAB_RECEIPT.SelectedIndexChanged
        If TAB_RECEIPT.SelectedTab Is TAB_PACKAGES Then
            ' The flag is set only after the packages are loaded. So visiting the tab on an
            ' unsaved receipt leaves it False, and a later visit after saving still loads them.
            If Not TABPACKAGEDejaActive AndAlso Reception.IDReception <> 0 Then
                AfficheInfosColis()
                TABPACKAGEDejaActive = True
            End If
        End If
    End Sub
#End Region

#Region "Lignes"
    ''' <summary>
    ''' Header clicks never reorder rows: groups and split rows must stay together.
    ''' </summary>
    Private Sub FPS_RECEIPT_AutoSortingColumn(ByVal sender As Object, ByVal e As AutoSortingColumnEventArgs) Handles FPS_RECEIPT.AutoSortingColumn
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' A right-click selects the row under the cursor; a tagged column header folds or unfolds
    ''' its columns and a row header button folds or unfolds its group.
    ''' </summary>
    Private Sub FPS_RECEIPT_CellClick(ByVal sender As Object, ByVal e As CellClickEventArgs) Handles FPS_RECEIPT.CellClick
        ' A right-click on an unselected data cell selects its whole row and updates the menus. A
        ' right-click on a row already selected keeps the current selection.
        If Not e.ColumnHeader And Not e.RowHeader Then
            If e.Button = Windows.Forms.MouseButtons.Right AndAlso Not FPS_RECEIPT_Sheet1.IsSelected(e.Row, -1) Then
                FPS_RECEIPT_Sheet1.ClearSelection()
                FPS_RECEIPT_Sheet1.ActiveRowIndex = e.Row
                FPS_RECEIPT_Sheet1.AddSelection(e.Row, -1, 1, -1)
                FPS_RECEIPT_SelectionChanged(sender, New SelectionChangedEventArgs(e.View, FPS_RECEIPT_Sheet1.GetSelection(0)))
            End If

        ElseIf e.ColumnHeader AndAlso FPS_RECEIPT_Sheet1.ColumnHeader.Cells(0, e.Column).Tag <> Nothing Then
            If FPS_RECEIPT_Sheet1.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ferme Then
                FPS_RECEIPT_Sheet1.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ouvert
                CType(FPS_RECEIPT_Sheet1.ColumnHeader.Cells(0, e.Column).CellType, ButtonCellType).Picture = images.GetObject("Expand")
            Else
                FPS_RECEIPT_Sheet1.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ferme
                CType(FPS_RECEIPT_Sheet1.ColumnHeader.Cells(0, e.Column).CellType, ButtonCellType).Picture = images.GetObject("Collapse")
            End If
            ' A column shows only when the header is open and its own visibility setting is True.
            ' For example, an open PN header with FPS_COL_RECEIPT_DESCRIPTION_VISIBLE False keeps
            ' the description hidden.
            Dim ouvert As Boolean = (FPS_RECEIPT_Sheet1.ColumnHeader.Cells(0, e.Column).Tag = EtatColonne.Ouvert)
            Select Case e.Column
                Case SAVE_FPS_COL_RECEIPT_PN
                    FPS_RECEIPT_Sheet1.Columns(SAVE_FPS_COL_RECEIPT_DESCRIPTION).Visible = ouvert AndAlso FPS_COL_RECEIPT_DESCRIPTION_VISIBLE
                Case SAVE_FPS_COL_RECEIPT_SN
                    FPS_RECEIPT_Sheet1.Columns(SAVE_FPS_COL_RECEIPT_BN).Visible = ouvert AndAlso FPS_COL_RECEIPT_BN_VISIBLE
                    FPS_RECEIPT_Sheet1.Columns(SAVE_FPS_COL_RECEIPT_IN).Visible = ouvert AndAlso FPS_COL_RECEIPT_IN_VISIBLE
                    FPS_RECEIPT_Sheet1.Columns(SAVE_FPS_COL_RECEIPT_MANUFDATE).Visible = ouvert AndAlso FPS_COL_RECEIPT_MANUFDATE_VISIBLE
                    FPS_RECEIPT_Sheet1.Columns(SAVE_FPS_COL_RECEIPT_CUREDATE).Visible = ouvert AndAlso FPS_COL_RECEIPT_CUREDATE_VISIBLE
                    FPS_RECEIPT_Sheet1.Columns(SAVE_FPS_COL_RECEIPT_EXPDATE).Visible = ouvert AndAlso FPS_COL_RECEIPT_EXPDATE_VISIBLE
                    ' The characteristic columns are a run of FPS_COL_RECEIPT_NBCHARACTERISTIC
                    ' columns starting at SAVE_FPS_COL_RECEIPT_CHARACTERISTIC. For example, a
                    ' start of 30 with 3 columns toggles columns 30, 31 and 32.
                    If FPS_COL_RECEIPT_NBCHARACTERISTIC <> 0 AndAlso FPS_COL_RECEIPT_CHARACTERISTIC_VISIBLE Then
                        For Col As Integer = SAVE_FPS_COL_RECEIPT_CHARACTERISTIC To SAVE_FPS_COL_RECEIPT_CHARACTERISTIC + FPS_COL_RECEIPT_NBCHARACTERISTIC - 1
                            FPS_RECEIPT_Sheet1.Columns(Col).Visible = ouvert
                        Next
                    End If
            End Select

        ElseIf e.RowHeader AndAlso FPS_RECEIPT_Sheet1.RowCount <> 0 AndAlso TypeOf FPS_RECEIPT_Sheet1.RowHeader.Cells(e.Row, 0).CellType Is ButtonCellType _
            AndAlso CType(FPS_RECEIPT_Sheet1.RowHeader.Cells(e.Row, 0).CellType, ButtonCellType).Picture IsNot Nothing AndAlso e.Row < FPS_RECEIPT_Sheet1.RowCount - 1 Then
            ' The direction is set by the row just below. If it is visible, the group is folded;
            ' if not, it is unfolded. The last row is excluded by the condition above, so row
            ' always exists.
            Dim row As Integer = e.Row + 1
            If FPS_RECEIPT_Sheet1.Rows(row).Visible Then
                ' Child rows have an empty part number cell.
                Do While FPS_RECEIPT_Sheet1.Cells(row, SAVE_FPS_COL_RECEIPT_PN).Value = Nothing
                    FPS_RECEIPT_Sheet1.Rows(row).Visible = False
                    If row = FPS_RECEIPT_Sheet1.RowCount - 1 Then Exit Do
                    row += 1
                Loop
                CType(FPS_RECEIPT_Sheet1.RowHeader.Cells(e.Row, 0).CellType, ButtonCellType).Picture = images.GetObject("Collapse")
            Else
                ' Unfolding shows each hidden row in turn until it reaches a visible row or the
                ' last row of the sheet.
                Do While Not FPS_RECEIPT_Sheet1.Rows(row).Visible
                    FPS_RECEIPT_Sheet1.Rows(row).Visible = True
                    If row = FPS_RECEIPT_Sheet1.RowCount - 1 Then Exit Do
                    row += 1
                Loop
                CType(FPS_RECEIPT_Sheet1.RowHeader.Cells(e.Row, 0).CellType, ButtonCellType).Picture = images.GetObject("Expand")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Viewing acts on one row, duplicating on one row that is not a group, and the add rules of
    ''' the receipt type (UpdateMenuContextAdd) are applied last.
    ''' </summary>
    Private Sub FPS_RECEIPT_SelectionChanged(ByVal sender As Object, ByVal e As SelectionChangedEventArgs) Handles FPS_RECEIPT.SelectionChanged
        ' nb adds the row counts of every selection range. For example, ranges of 2 rows and 1 row
        ' give 3, which turns off every item that needs exactly one row.
        Dim nb As Integer = 0
        For i As Integer = 0 To FPS_RECEIPT_Sheet1.GetSelections.GetUpperBound(0)
            nb += FPS_RECEIPT_Sheet1.GetSelections(i).RowCount
        Next
        Dim uneLigne As Boolean = (nb = 1)
        Dim edition As Boolean = (ModeOuverture <> SPM_Core.Module1.ModeOuverture.Consultation)

        If CTXMNU_RECEIPT_VIEW.Visible Then CTXMNU_RECEIPT_VIEW.Enabled = uneLigne
        If CTXMNU_RECEIPT_VIEW_PN.Visible Then CTXMNU_RECEIPT_VIEW_PN.Enabled = uneLigne
        If CTXMNU_RECEIPT_PNCOPY.Visible Then CTXMNU_RECEIPT_PNCOPY.Enabled = (nb > 0)
        ' Duplicating needs one row, a mode other than Consultation, and an active row that is not
        ' a group, since a group row has no single line to copy.
        If CTXMNU_RECEIPT_DUPLICATE.Visible Then CTXMNU_RECEIPT_DUPLICATE.Enabled = uneLigne AndAlso edition AndAlso Not LigneGroupe(FPS_RECEIPT_Sheet1.ActiveRowIndex, FPS_RECEIPT_Sheet1)
        If CTXMNU_RECEIPT_ALTERNATE.Visible Then CTXMNU_RECEIPT_ALTERNATE.Enabled = uneLigne AndAlso edition
        If CTXMNU_RECEIPT_SetManufacturer.Visible Then CTXMNU_RECEIPT_SetManufacturer.Enabled = uneLigne AndAlso edition
        UpdateMenuContextAdd()
    End Sub

    ''' <summary>
    ''' Copies an edited cell into its receipt line (found through the index column) and marks the
    ''' line and the receipt as changed. Writes made while loading are ignored.
    ''' </summary>
    Private Sub FPS_RECEIPT_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_RECEIPT_Sheet1.CellChanged
        If ChargementEnCours Then Exit Sub
        ' A row without an index, or a group row, has no line of its own, so edits made on it are
        ' not stored.
        If FPS_RECEIPT_Sheet1.Cells(e.Row, SAVE_FPS_COL_RECEIPT_INDEX).Value Is Nothing OrElse LigneGroupe(e.Row, FPS_RECEIPT_Sheet1) Then Exit Sub
        Dim indice As Integer = CInt(FPS_RECEIPT_Sheet1.Cells(e.Row, SAVE_FPS_COL_RECEIPT_INDEX).Value)
        Dim valeur As Object = FPS_RECEIPT_Sheet1.Cells(e.Row, e.Column).Value
        Dim ligne As TalvoVia.CLigneReceipt = Reception.Lignes(indice)

        Select Case e.Column
            Case SAVE_FPS_COL_RECEIPT_RECEIVEDQTY
                ' If(valeur, 0D) turns an emptied cell into 0 rather than failing in CDec. The
                ' numeric and id columns below follow the same rule.
                ligne.QteRecue = CDec(If(valeur, 0D))
                ' A received quantity on an order line not yet split shows it as its group and split rows,
                ' the rows that the save checks.
                If ligne.QteRecue > 0 AndAlso Not LigneSplit(e.Row, FPS_RECEIPT_Sheet1) Then
                    ChargementEnCours = True
                    FPS_RECEIPT_Sheet1.RowCount = 0
                    AfficheLignes(True, 0, Nothing)
                    ChargementEnCours = False
                End If
            Case SAVE_FPS_COL_RECEIPT_RECEIVEDUOM
                ligne.IDUOMReception = CInt(If(valeur, 0))
            Case SAVE_FPS_COL_RECEIPT_RECEIVEDCOND
                ligne.IDConditionRecu = CInt(If(valeur, 0))
            Case SAVE_FPS_COL_RECEIPT_PRIORITY
                ligne.Priorite = CInt(If(valeur, 0))
            Case SAVE_FPS_COL_RECEIPT_SN
                ligne.SN = CStr(valeur)
            Case SAVE_FPS_COL_RECEIPT_BN
                ligne.BN = CStr(valeur)
            Case SAVE_FPS_COL_RECEIPT_IN
                ligne.InternalNumber = CStr(valeur)
            Case SAVE_FPS_COL_RECEIPT_MANUFDATE
                ' An emptied date cell stores Nothing on the line rather than going through CDate,
                ' which would fail.
                ligne.DateFab = If(valeur Is Nothing, Nothing, CDate(valeur))
            Case SAVE_FPS_COL_RECEIPT_CUREDATE
                ligne.DateSortie = If(valeur Is Nothing, Nothing, CDate(valeur))
            Case SAVE_FPS_COL_RECEIPT_EXPDATE
                ligne.DatePeremption = If(valeur Is Nothing, Nothing, CDate(valeur))
            Case SAVE_FPS_COL_RECEIPT_UNITPRICE
                ligne.PrixUnitaire = CDec(If(valeur, 0D))
            Case SAVE_FPS_COL_RECEIPT_CURRENCY
                ligne.IDDevise = CInt(If(valeur, 0))
            Case SAVE_FPS_COL_RECEIPT_AMDT
                ligne.AMDT = CStr(valeur)
            Case SAVE_FPS_COL_RECEIPT_CSN
                ligne.CSN = CStr(valeur)
            Case SAVE_FPS_COL_RECEIPT_TSN
                ligne.TSN = CStr(valeur)
            Case SAVE_FPS_COL_RECEIPT_CSO
                ligne.CSO = CStr(valeur)
            Case SAVE_FPS_COL_RECEIPT_TSO
                ligne.TSO = CStr(valeur)
            ' Columns not listed here leave the line and its state untouched, so a change in them
            ' does not mark the receipt as changed.
            Case Else
                Exit Sub
        End Select
        ' The line's state is set to Change for every mapped column, including after a redraw, and
        ' only then is the receipt marked as changed.
        EtatsLignes(indice) = Etat.Change
        Changement = True
    End Sub
#End Region
End Class
