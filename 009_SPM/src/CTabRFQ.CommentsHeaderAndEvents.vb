' Runs one vendor's page of a request for quotation: the header, the lines sheet, a comments sheet
' rebuilt from the lines, the contacts, and the sending of the report. AfficheGeneralInfos copies
' RFQ into the controls and lines, then replays the sheet-tab and page-tab handlers to finish the
' display. Edits made here go up to the main window as CellChanged and comment events, while the
' main window's NumberChanged, CellChanged and CaracteristiqueAdded events come down into this
' page. ChargementEnCours is raised around every programmatic fill so the change handlers stay
' silent. Changement marks pending edits, and RFQ.Contact and EtatsContacts are kept at the same
' length.
Imports System.Windows.Forms
Imports ProjetSPM.BDD.DBSPM

Imports AMS_Tools

Imports FarPoint
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.CalcEngine

Imports ProjetSPM.BDD.DBReferentials

Imports System.Data.SqlClient
Imports ProjetSPM.BDD

Imports SPM.Parametres.Constantes
Imports ProjetSPM.Primitaire.Constantes

Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports AMS.Tools
Imports ProjetSPM.Organisation.CategoryCodes

Partial Public Class CTabRFQ
    Inherits System.Windows.Forms.UserControl

#Region "Tableau de commentaires"
    ''' <summary>
    ''' Rebuilds the comments sheet from the lines sheet. Each selected row of this vendor gets a
    ''' header row with its item number, part, description, condition and quantity, followed by one
    ''' editable row per non-general comment; a group row is replaced by its split rows of this
    ''' vendor. Main items are numbered 1, 2, … and alternatives ALT 1, ALT 2, … restarting after
    ''' each main item, and a number is reused while the part stays the same. Example: main P1, main
    ''' P1, alt P2, alt P2, alt P3, main P4 give 1, 1, ALT 1, ALT 1, ALT 2, 2.
    ''' </summary>
    Public Sub AfficheCommentaires()
        ' Cleared first, so the comments tab does not rebuild again until something sets
        ' RefreshComment back.
        RefreshComment = False
        ' Keeps FPS_RFQ_Sheet2_CellChanged from sending each filled cell to the main window as a
        ' comment edit.
        ChargementEnCours = True

        Dim i As Integer
        Dim j As Integer
        Dim srow As Integer
        Dim indexCom As Integer

        ' Next row to write in the comments sheet; it only grows, one step per header row and one
        ' per comment row.
        Dim ligneComment As Integer = 0

        ' Emptied first, so the sheet is written again from row 0 on every call.
        FPS_RFQ_Sheet2.RowCount = 0
        ' index numbers main items and index2 alternatives; line and linealt hold the
        ' comments-sheet row of the last main and the last alternative header, -1 before any.
        Dim index As Integer = 0

        Dim index2 As Integer = 0
        Dim line As Integer = -1
        Dim linealt As Integer = -1
        Dim ctrlNum As String


        For i = 0 To FPS_RFQ_Sheet1.RowCount - 1

            ' A row is taken only when its selection box is ticked and it belongs to this page's
            ' vendor or is a group row; a group row's own vendor is not tested, because its split
            ' rows are filtered in the inner loop.
            If (FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_IDVENDOR).Value = RFQ.IDFournisseur OrElse LigneGroupe(i, FPS_RFQ_Sheet1)) AndAlso FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_SELECTION).Value = True Then
                If LigneInterchange(i, FPS_RFQ_Sheet1) Then
                    ' The first alternative after a main item always opens a new ALT number, since
                    ' the main branch resets linealt to -1; later alternatives get a new number
                    ' only when their part differs from the one on the previous alternative's
                    ' header row.
                    If linealt = -1 Then
                        index2 = index2 + 1
                    ElseIf LignesRFQ(Me.FPS_RFQ_Sheet2.Cells(linealt, FPS_COL_RFQ_COMMENT_INDEXLIGNE).Value).IDPN <> FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_IDPN).Value Then
                        index2 = index2 + 1
                    End If

                    ctrlNum = "ALT " & index2
                    ' Remembers where this alternative's header row goes, so the next alternative
                    ' compares its part with it.
                    linealt = ligneComment
                Else
                    index2 = 0

                    ' Main items compare only the part with the previous main header, not the
                    ' condition as AfficheNumeroItem does, so two main rows of the same part share
                    ' a number here.
                    If line = -1 Then
                        index = index + 1
                    ElseIf LignesRFQ(Me.FPS_RFQ_Sheet2.Cells(line, FPS_COL_RFQ_COMMENT_INDEXLIGNE).Value).IDPN <> FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_IDPN).Value Then
                        index = index + 1
                    End If
                    ctrlNum = index

                    index2 = 0
                    line = ligneComment
                    ' Forgets the last alternative, so the alternatives of this item start again
                    ' at ALT 1.
                    linealt = -1
                End If
                ' A plain row writes itself; a group row writes its split rows instead and never
                ' gets a row of its own.
                If Not LigneGroupe(i, FPS_RFQ_Sheet1) Then
                    FPS_RFQ_Sheet2.RowCount += 1
                    ' The header cell type comes from getRowHeader with the item number computed
                    ' above.
                    FPS_RFQ_Sheet2.RowHeader.Cells(ligneComment, 0).CellType = getRowHeader(ctrlNum, Nothing)
                    If LigneInterchange(i, FPS_RFQ_Sheet1) Then
                        ' Alternatives are right-aligned in italics and main items left-aligned in
                        ' bold, the same styling AfficheNumeroItem gives the lines sheet.
                        FPS_RFQ_Sheet2.RowHeader.Cells(ligneComment, 0).HorizontalAlignment = CellHorizontalAlignment.Right
                        FPS_RFQ_Sheet2.RowHeader.Cells(ligneComment, 0).Font = New Font(FPS_RFQ_Sheet2.RowHeader.DefaultStyle.Font, FontStyle.Italic)
                    Else
                        FPS_RFQ_Sheet2.RowHeader.Cells(ligneComment, 0).HorizontalAlignment = CellHorizontalAlignment.Left
                        FPS_RFQ_Sheet2.RowHeader.Cells(ligneComment, 0).Font = New Font(FPS_RFQ_Sheet2.RowHeader.DefaultStyle.Font, FontStyle.Bold)
                    End If

                    ' The header row keeps the line's index into LignesRFQ, and comment rows leave
                    ' this column empty. IndexLigneCommentaire and the rank loops of the add and
                    ' remove commands rely on this to tell the two kinds of row apart.
                    FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_INDEXLIGNE).Value = FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_INDEX).Value
                    FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_PN).Value = FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_PN).Value
                    FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_DESCRIPTION).Value = FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_DESCRIPTION).Value
                    ' The condition code is shown through the condition combo's SearchValue rather
                    ' than as the raw code.
                    FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_COND).Value = ComboSpreadRFQCond.SearchValue(FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_COND).Value)
                    FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_QTY).Value = FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_QTY).Value

                    ' A line without comments gets its header row only.
                    If LignesRFQ(FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_INDEX).Value).Commentaires IsNot Nothing Then
                        For indexCom = 0 To LignesRFQ(FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_INDEX).Value).Commentaires.GetUpperBound(0)
                            ' General-rank comments are skipped. Every other comment gets its own
                            ' row whose INDEXCOM is its position in the Commentaires array, gaps
                            ' included. Example: comment 0 general, comments 1 and 2 not, give two
                            ' rows with INDEXCOM 1 and 2.
                            If LignesRFQ(FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_INDEX).Value).Commentaires(indexCom).Rang <> eTypeLigneRFQ.GENERAL Then
                                FPS_RFQ_Sheet2.RowCount += 1
                                ' Moves to the row under the previous one before writing, so the
                                ' comments sit directly below their header.
                                ligneComment += 1
                                FPS_RFQ_Sheet2.Rows(ligneComment).Height = 36
                                ' The text cell spans ColumnCount - 1 columns from the PN column,
                                ' is unlocked for typing, and holds up to 500 characters over
                                ' several wrapped lines with a vertical scroll bar.
                                FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_PN).ColumnSpan = FPS_RFQ_Sheet2.ColumnCount - 1
                                FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_PN).BackColor = K_COLOR_SPREAD_EVENROWBACKCOLOR
                                FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_PN).Locked = False
                                Dim CELL_TYPE_NOTE_CENTER As TextCellType
                                CELL_TYPE_NOTE_CENTER = New TextCellType
                                CELL_TYPE_NOTE_CENTER.MaxLength = 500
                                CELL_TYPE_NOTE_CENTER.Multiline = True
                                CELL_TYPE_NOTE_CENTER.WordWrap = True
                                CELL_TYPE_NOTE_CENTER.StringTrim = StringTrimming.EllipsisWord
                                CELL_TYPE_NOTE_CENTER.ScrollBars = ScrollBars.Vertical
                                FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_PN).CellType = CELL_TYPE_NOTE_CENTER
                                ' INDEXCOM and RANG let the edit, add and remove handlers find
                                ' this comment again when they report to the main window.
                                FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_INDEXCOM).Value = indexCom
                                FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_RANG).Value = LignesRFQ(FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_INDEX).Value).Commentaires(indexCom).Rang
                                ' The stored text goes through AjouteRetourLigne before it is
                                ' shown.
                                FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_PN).Value = AjouteRetourLigne(LignesRFQ(FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_INDEX).Value).Commentaires(indexCom).valeur)
                            End If
                        Next
                    End If
                    ' Moves past the header, or past the last comment row, to where the next line
                    ' starts.
                    ligneComment += 1
                Else
                    ' Split rows follow their group row directly; the walk stops at the first row
                    ' that is not a split row or at the end of the sheet.
                    j = i + 1
                    Do While LigneSplit(j, FPS_RFQ_Sheet1)
                        ' Only the split rows of this page's vendor are shown. Each gets a header
                        ' row with the group's number, part, description and condition, but with
                        ' its own index and quantity, so the comments listed under it are its own.
                        If FPS_RFQ_Sheet1.Cells(j, SAVE_FPS_COL_RFQ_IDVENDOR).Value = RFQ.IDFournisseur Then
                            FPS_RFQ_Sheet2.RowCount += 1

                            FPS_RFQ_Sheet2.RowHeader.Cells(ligneComment, 0).CellType = getRowHeader(ctrlNum, Nothing)

                            ' The style follows the group row, not the split row.
                            If LigneInterchange(i, FPS_RFQ_Sheet1) Then
                                FPS_RFQ_Sheet2.RowHeader.Cells(ligneComment, 0).HorizontalAlignment = CellHorizontalAlignment.Right
                                FPS_RFQ_Sheet2.RowHeader.Cells(ligneComment, 0).Font = New Font(FPS_RFQ_Sheet2.RowHeader.DefaultStyle.Font, FontStyle.Italic)
                            Else
                                FPS_RFQ_Sheet2.RowHeader.Cells(ligneComment, 0).HorizontalAlignment = CellHorizontalAlignment.Left
                                FPS_RFQ_Sheet2.RowHeader.Cells(ligneComment, 0).Font = New Font(FPS_RFQ_Sheet2.RowHeader.DefaultStyle.Font, FontStyle.Bold)
                            End If

                            FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_INDEXLIGNE).Value = FPS_RFQ_Sheet1.Cells(j, SAVE_FPS_COL_RFQ_INDEX).Value
                            FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_PN).Value = FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_PN).Value
                            FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_DESCRIPTION).Value = FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_DESCRIPTION).Value
                            FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_COND).Value = ComboSpreadRFQCond.SearchValue(FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_COND).Value)
                            FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_QTY).Value = FPS_RFQ_Sheet1.Cells(j, SAVE_FPS_COL_RFQ_QTY).Value

                            If LignesRFQ(FPS_RFQ_Sheet1.Cells(j, SAVE_FPS_COL_RFQ_INDEX).Value).Commentaires IsNot Nothing Then
                                For srow = 0 To LignesRFQ(FPS_RFQ_Sheet1.Cells(j, SAVE_FPS_COL_RFQ_INDEX).Value).Commentaires.GetUpperBound(0)
                                    If LignesRFQ(FPS_RFQ_Sheet1.Cells(j, SAVE_FPS_COL_RFQ_INDEX).Value).Commentaires(srow).Rang <> eTypeLigneRFQ.GENERAL Then
                                        FPS_RFQ_Sheet2.RowCount += 1

                                        ' Comment rows are written with the same settings as in
                                        ' the plain case above, set in a different order.
                                        ligneComment += 1
                                        FPS_RFQ_Sheet2.Rows(ligneComment).Height = 36
                                        FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_INDEXCOM).Value = srow
                                        FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_RANG).Value = LignesRFQ(FPS_RFQ_Sheet1.Cells(j, SAVE_FPS_COL_RFQ_INDEX).Value).Commentaires(srow).Rang
                                        FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_PN).Value = AjouteRetourLigne(LignesRFQ(FPS_RFQ_Sheet1.Cells(j, SAVE_FPS_COL_RFQ_INDEX).Value).Commentaires(srow).valeur)

                                        Dim CELL_TYPE_NOTE_CENTER As TextCellType
                                        CELL_TYPE_NOTE_CENTER = New TextCellType
                                        CELL_TYPE_NOTE_CENTER.MaxLength = 500
                                        CELL_TYPE_NOTE_CENTER.Multiline = True
                                        CELL_TYPE_NOTE_CENTER.WordWrap = True
                                        CELL_TYPE_NOTE_CENTER.StringTrim = StringTrimming.EllipsisWord
                                        CELL_TYPE_NOTE_CENTER.ScrollBars = ScrollBars.Vertical
                                        FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_PN).CellType = CELL_TYPE_NOTE_CENTER
                                        FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_PN).ColumnSpan = FPS_RFQ_Sheet2.ColumnCount - 1
                                        FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_PN).BackColor = K_COLOR_SPREAD_EVENROWBACKCOLOR
                                        FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_PN).Locked = False
                                    End If
                                Next
                            End If
                            ligneComment += 1
                        End If
                        j = j + 1
                        ' Reaching the last row ends the walk, since there is no row left to test.
                        If j = FPS_RFQ_Sheet1.RowCount Then
                            Exit Do
                        End If
                    Loop
                    ' The For loop's own step then lands on j, the first row after the split rows,
                    ' so they are not read again as rows of their own. Example: group at 4, splits
                    ' at 5 and 6, plain row at 7 give j = 7 and i = 6, so the next pass has i = 7.
                    i = j - 1
                End If
            End If
        Next

        ' Cell changes made after this point reach the comment handlers again.
        ChargementEnCours = False
    End Sub

    ''' <summary>
    ''' Puts the comment image on the comments tab when RTB_COMMENT holds text and removes it when
    ''' the box is empty. The title is trimmed before eight spaces are put in front, so repeated
    ''' calls give the same title. Example: ' Notes' becomes eight spaces followed by 'Notes' on
    ''' every call, and trimming alone brings back 'Notes'.
    ''' </summary>
    Private Sub MiseAJourInfosBulle()
        Dim Texte As String

        If RTB_COMMENT.Text <> "" Then
            TAB_COMMENT.ImageIndex = Images.COMMENTAIRE
            Texte = TAB_COMMENT.Text
            Texte = Texte.Trim
            Texte = ("        ") & Texte
            TAB_COMMENT.Text = Texte
        Else
            Texte = TAB_COMMENT.Text
            TAB_COMMENT.Text = Texte.Trim
            TAB_COMMENT.ImageIndex = Images.NOIMAGE
        End If
    End Sub

#End Region

#Region "Cadre Devis"


    ''' <summary>
    ''' Copies RFQ into the header controls, the validation boxes and the lines sheet. It then
    ''' replays the sheet-tab and page-tab handlers so the context menu, the comments sheet and any
    ''' open contact or address tab match the new data. ModeAjout is only passed on to
    ''' AfficheLignes.
    ''' </summary>
    Public Sub AfficheGeneralInfos(ByVal ModeAjout As Boolean)
        Dim Item As Object

        ' Every header control raises Changement_TextChanged; with the flag raised, these fills
        ' neither write back into RFQ nor mark the page as changed.
        ChargementEnCours = True

        'Affichage du numéro du devis
        TBX_NUMBER.Text = RFQ.Numero

        TBX_USER.Text = RFQ.Operateur

        'Affichage du fournisseur
        TBX_VENDOR.Text = RFQ.Fournisseur
        RTB_COMMENT.Text = RFQ.Commentaire

        'Affichage de la date
        If Not RFQ.DateDevis = Nothing Then DTP_DATE.Value = RFQ.DateDevis

        'Affichage de la deadline
        If Not RFQ.DeadLine = Nothing Then DTP_DEADLINE.Value = RFQ.DeadLine

        TBX_VENDOR_REF.Text = RFQ.RefFournisseur
        'Affichage de la criticité
        TBX_TRAY.Text = RFQ.Banette
        ' The tray's description becomes the tooltip of the tray box, as FRM_LISTE_TRAY_Closing
        ' also does when a tray is picked.
        ShowToolTip.SetToolTip(TBX_TRAY, RFQ.DescriptionBanette)
        ' Sets the comments tab's image from the comment just loaded.
        MiseAJourInfosBulle()

        ' Selects each item in turn until its value is the RFQ's priority; when none matches, the
        ' last item stays selected. A priority of 0 leaves the combo as it was.
        If RFQ.IDCriticite <> 0 Then
            For Each Item In CBX_PRIORITYLEVEL.Items
                CBX_PRIORITYLEVEL.SelectedItem = Item
                If CBX_PRIORITYLEVEL.SelectedValue = RFQ.IDCriticite Then
                    Exit For
                End If
            Next
        End If

        'Affichage du statut
        TBX_STATUS.Text = ressource.GetString(ComboSpreadStatus.SearchValue(RFQ.InfosStatut.IDStatut))

        'vérification de l'affichage en fonction du status
        Select Case RFQ.InfosStatut.IDStatut

            ' A request at this status ticks neither box; the boxes are not cleared here, so they
            ' keep whatever state they already had.
            Case eStatut.DEMANDE_DEVIS
                'incomplet 
            Case eStatut.DEMANDE_VALIDATION
                'waitingvalisé
                CHB_WAITINGVALIDATION.Checked = True
            ' Every other status counts as validated: both boxes are ticked and the validator is
            ' shown.
            Case Else
                'validé
                CHB_WAITINGVALIDATION.Checked = True
                CHB_VALIDATED.Checked = True
                TBX_VALIDATEDBY.Text = RFQ.InfosStatut.Operateur
        End Select

        ' Applied directly as well, since the CheckedChanged handler only runs when a box actually
        ' changes state. Example: a validated request gives waiting disabled and validated
        ' enabled.
        CHB_WAITINGVALIDATION.Enabled = Not CHB_VALIDATED.Checked
        CHB_VALIDATED.Enabled = CHB_WAITINGVALIDATION.Checked


        ' Every entry of LignesRFQ, from index 0 to its upper bound, is shown; without lines the
        ' sheet is emptied.
        If LignesRFQ IsNot Nothing Then
            AfficheLignes(ModeAjout, 0, LignesRFQ.GetUpperBound(0), Nothing, True)
        Else
            FPS_RFQ_Sheet1.RowCount = 0
        End If

        ' Replays a tab click on the active sheet so its context menu is set and, on the comments
        ' sheet, the comments are rebuilt when RefreshComment asks for it.
        FPS_RFQ_SheetTabClick(Me, New FarPoint.Win.Spread.SheetTabClickEventArgs(FPS_RFQ.ActiveSheetIndex))

        ' Reads the contacts or the address now if their tab is already the selected one.
        TAB_RFQ_SelectedIndexChanged(Me, New System.EventArgs)

        ChargementEnCours = False


    End Sub


#End Region

#Region "Cadre Lignes"
    ''' <summary>
    ''' Writes the item numbers in the row headers of a sheet. Main rows count 1, 2, … and the other
    ''' rows ALT 1, ALT 2, … restarting after each main row. A row reuses the previous number of its
    ''' kind when both its part and its condition match that row. Example: main P1/new, main P1/new,
    ''' alt P2/new, alt P2/used, main P3 give 1, 1, ALT 1, ALT 2, 2.
    ''' </summary>
    Private Sub AfficheNumeroItem(ByRef SheetView As FarPoint.Win.Spread.SheetView)
        Dim i As Integer = 0
        Dim index As Integer = 0 ' Les lignes principales
        Dim uni As Integer = 0 ' les lignes alternatives
        ' Rows of the last main and the last alternative seen, -1 before any.
        Dim line As Integer = -1
        Dim linealt As Integer = -1

        For i = 0 To SheetView.RowCount - 1


            Dim isctrlNUM As Boolean

            If LignePrincipale(i, SheetView) Then
                uni = 0
                If line <> -1 AndAlso (SheetView.Cells(line, SAVE_FPS_COL_RFQ_IDPN).Value <> SheetView.Cells(i, SAVE_FPS_COL_RFQ_IDPN).Value Or SheetView.Cells(line, SAVE_FPS_COL_RFQ_COND).Value <> SheetView.Cells(i, SAVE_FPS_COL_RFQ_COND).Value) Then
                    index = index + 1
                ElseIf line = -1 Then
                    index = index + 1
                End If
                ' An existing button header keeps its cell type and only gets a new text; any
                ' other header is replaced with one from getRowHeader.
                isctrlNUM = TypeOf SheetView.RowHeader.Cells(i, 0).CellType Is ButtonCellType
                If isctrlNUM Then CType(SheetView.RowHeader.Cells(i, 0).CellType, ButtonCellType).Text = index Else SheetView.RowHeader.Cells(i, 0).CellType = getRowHeader(index, Nothing)
                SheetView.RowHeader.Cells(i, 0).HorizontalAlignment = CellHorizontalAlignment.Left
                SheetView.RowHeader.Cells(i, 0).Font = New Font(SheetView.RowHeader.DefaultStyle.Font, FontStyle.Bold)
                line = i
                ' Alternatives after this main row start again at ALT 1.
                linealt = -1
            Else
                If linealt <> -1 AndAlso (SheetView.Cells(linealt, SAVE_FPS_COL_RFQ_IDPN).Value <> SheetView.Cells(i, SAVE_FPS_COL_RFQ_IDPN).Value Or SheetView.Cells(linealt, SAVE_FPS_COL_RFQ_COND).Value <> SheetView.Cells(i, SAVE_FPS_COL_RFQ_COND).Value) Then
                    uni = uni + 1
                Else
                    If linealt = -1 Then
                        uni = uni + 1
                    End If
                End If
                isctrlNUM = TypeOf SheetView.RowHeader.Cells(i, 0).CellType Is ButtonCellType
                If isctrlNUM Then CType(SheetView.RowHeader.Cells(i, 0).CellType, ButtonCellType).Text = "ALT " & uni Else SheetView.RowHeader.Cells(i, 0).CellType = getRowHeader("ALT " & uni, Nothing)
                SheetView.RowHeader.Cells(i, 0).HorizontalAlignment = CellHorizontalAlignment.Right
                SheetView.RowHeader.Cells(i, 0).Font = New Font(SheetView.RowHeader.DefaultStyle.Font, FontStyle.Italic)
                linealt = i
            End If

        Next
    End Sub
    ''' <summary>
    ''' Ajoute une sheetview
    ''' </summary>
    ''' <param name="Name"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function AjouteSheetView(ByVal Name As String) As Integer
        ' Creates a sheet named Name, adds it to FPS_RFQ and formats it like the lines sheet. The
        ' layout comes from MiseEnFormeSpreadRFQ, the combo columns from InitComboSpread, and the
        ' operation mode and selection settings are copied from FPS_RFQ_Sheet1. The return value
        ' is the new sheet's position in FPS_RFQ.Sheets.
        Dim SheetView As FarPoint.Win.Spread.SheetView
        SheetView = New FarPoint.Win.Spread.SheetView(Name)

        Dim indexAddSheet As Integer
        indexAddSheet = FPS_RFQ.Sheets.Add(SheetView)
        MiseEnFormeSpreadRFQ(FPS_RFQ.Sheets(indexAddSheet))

        InitComboSpread(FPS_RFQ.Sheets(indexAddSheet))

        FPS_RFQ.Sheets(indexAddSheet).OperationMode = FPS_RFQ_Sheet1.OperationMode
        FPS_RFQ.Sheets(indexAddSheet).SelectionPolicy = FPS_RFQ_Sheet1.SelectionPolicy
        FPS_RFQ.Sheets(indexAddSheet).SelectionUnit = FPS_RFQ_Sheet1.SelectionUnit

        Return indexAddSheet
    End Function


    ''' <summary>
    ''' Puts the shared currency, condition and lead-time unit combo cell types on their columns.
    ''' The column numbers are read at call time, so they follow any shift already made by
    ''' FormPrincipale_CaracteristiqueAdded.
    ''' </summary>
    Private Sub InitComboSpread(ByVal SheetView As SheetView)
        SheetView.Columns(SAVE_FPS_COL_RFQ_CURRENCY).CellType = ComboSpreadRFQCurrency
        SheetView.Columns(SAVE_FPS_COL_RFQ_COND).CellType = ComboSpreadRFQCond

        SheetView.Columns(SAVE_FPS_COL_RFQ_LEADTIMEUNIT).CellType = ComboSpreadRFQLeadTimeUnit
    End Sub

    ''' <summary>
    ''' Resets one row of a sheet to an empty line. The coded columns take the OBSOLETE value of
    ''' their enumeration and the text columns are blanked. The selection box takes EtatSelection,
    ''' which is False when omitted. The certification cell loses its note and falls back to a
    ''' general cell type, and each characteristic column is blanked. The line index in the row is
    ''' left as it was.
    ''' </summary>
    Private Sub InitLigneRFQ(ByVal Ligne As Integer, ByRef SheetView As SheetView, Optional ByVal EtatSelection As Boolean = False)
        Dim Index As Integer
        Dim i As Integer

        Index = SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_INDEX).Value

        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_COND).Value = eConditionerRef.OBSOLETE
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_UOM).Value = eUnite.OBSOLETE
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_CURRENCY).Value = eDevise.OBSOLETE
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_IDVENDOR).Text = ""

        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_VENDOR).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_SELECTION).Value = EtatSelection
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_QTY).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_MIN).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_MAX).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_UNITPRICE).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_LEADTIME).Text = ""

        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_LEADTIMEUNIT).Value = eLeadTimeUnit.OBSOLETE
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_MOQ).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_COSTS).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_COSTS_CURRENCY).Text = ""
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_CERTIFICATION).Note = Nothing
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_CERTIFICATION).CellType = New GeneralCellType

        ' The characteristic columns are the FPS_COL_RFQ_NBCHARACTERISTIC columns starting at
        ' SAVE_FPS_COL_RFQ_CHARACTERISTIC; with a start of 20 and 3 columns, columns 20 to 22 are
        ' blanked.
        If FPS_COL_RFQ_NBCHARACTERISTIC <> 0 Then


            For i = SAVE_FPS_COL_RFQ_CHARACTERISTIC To SAVE_FPS_COL_RFQ_CHARACTERISTIC + FPS_COL_RFQ_NBCHARACTERISTIC - 1
                SheetView.Cells(Ligne, i).Text = ""
            Next
        End If

    End Sub

#End Region


#Region "Evènements de l'onglet"
    ''' <summary>
    ''' Sets up the page: menus from the rights, combos, the date format and the two sheets. The
    ''' request itself is shown by AfficheGeneralInfos when the main window selects the page.
    ''' </summary>
    Private Sub CTabRFQ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Raised for the whole setup, so filling the combos and the date picker does not run
        ' Changement_TextChanged and mark the page as changed.
        ChargementEnCours = True
        InitMenuExtender(MenuExtender1)
        AfficheIcones()
        InitCombos()
        InitFormatDateHeure_DTP_Date()
        MiseEnFormeSpread()
        InitMenus()
        InitChampsObligatoires()
        ChargementEnCours = False
    End Sub

    ''' <summary>
    ''' Lines changed in the main window meanwhile are shown again when the page is entered.
    ''' </summary>
    Private Sub CTabRFQ_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        ' The whole page is redrawn, header included, and only when lines exist; ModeAjout is
        ' passed as False.
        If RefreshNeeded AndAlso LignesRFQ IsNot Nothing Then
            AfficheGeneralInfos(False)
        End If
    End Sub

    ''' <summary>
    ''' Shared by every header control. Outside loading, it copies the controls back into RFQ
    ''' through MiseAJourClasseRFQ and refreshes the comments tab image when the comment box is the
    ''' sender. It then marks the page as changed.
    ''' </summary>
    Private Sub Changement_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBX_NUMBER.TextChanged, TBX_TRAY.TextChanged, TBX_VENDOR.TextChanged, TBX_VENDOR_REF.TextChanged, RTB_COMMENT.TextChanged, DTP_DATE.ValueChanged, DTP_DEADLINE.ValueChanged, CBX_PRIORITYLEVEL.SelectedIndexChanged
        If ChargementEnCours Then Exit Sub
        MiseAJourClasseRFQ()
        If sender Is RTB_COMMENT Then MiseAJourInfosBulle()
        Changement = True
    End Sub

    ''' <summary>
    ''' Waiting for validation can be changed only until validated is ticked, and validated only
    ''' while waiting is ticked.
    ''' </summary>
    Private Sub CHB_VALIDATED_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CHB_VALIDATED.CheckedChanged, CHB_WAITINGVALIDATION.CheckedChanged
        CHB_WAITINGVALIDATION.Enabled = Not CHB_VALIDATED.Checked
        CHB_VALIDATED.Enabled = CHB_WAITINGVALIDATION.Checked
        ' Boxes ticked by AfficheGeneralInfos during loading do not count as a user change.
        If Not ChargementEnCours Then Changement = True
    End Sub

    ''' <summary>
    ''' Contacts and address are read the first time their tab is shown.
    ''' </summary>
    Private Sub TAB_RFQ_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TAB_RFQ.SelectedIndexChanged
        ' The flag is set after reading, so the next selection of the same tab skips the read.
        If TAB_RFQ.SelectedTab Is TAB_CONTACT AndAlso Not TABCONTACTDejaActive Then
            AfficheInfosContact()
            TABCONTACTDejaActive = True
        ElseIf TAB_RFQ.SelectedTab Is TAB_ADDRESS AndAlso Not TABADDRESSDejaActive Then
            AfficheInfosCoord()
            TABADDRESSDejaActive = True
        End If
    End Sub

    ''' <summary>
    ''' Opens a single-select list of trays for the site chosen in the main window, for documents of
    ''' type BD_RFQ; FRM_LISTE_TRAY_Closing takes the choice when the list closes.
    ''' </summary>
    Private Sub BTN_TRAY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_TRAY.Click
        Dim ListeInfos As FRM_Liste.ListeBanette
        ListeInfos.IDSite = CInt(FormPrincipale.CBX_SITE.SelectedValue)
        ListeInfos.SubDocType = "BD_RFQ"
        Dim Liste As New FRM_Liste(ListeInfos, True, OperationMode.SingleSelect, True, Nothing, True, -1, True, False, False)
        Liste.MdiParent = m_MDI
        Liste.FenetreParent = Me.ParentForm
        AddHandler Liste.Closing, AddressOf FRM_LISTE_TRAY_Closing
        Liste.Open()
    End Sub

    ''' <summary>
    ''' Takes the first selected row only: its columns 0, 1 and 2 are the tray's ID, name and
    ''' description, written both to the tray box with its tooltip and to RFQ. Nothing changes when
    ''' the list returns no selection.
    ''' </summary>
    Private Sub FRM_LISTE_TRAY_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim IDSelection As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        If IDSelection Is Nothing Then Exit Sub
        ' ChargementEnCours is not raised here, so setting the tray box text also runs
        ' Changement_TextChanged.
        TBX_TRAY.Text = IDSelection(0)(1)
        ShowToolTip.SetToolTip(TBX_TRAY, IDSelection(0)(2))
        RFQ.IDBanette = IDSelection(0)(0)
        RFQ.DescriptionBanette = IDSelection(0)(2)
        RFQ.Banette = IDSelection(0)(1)
        Changement = True
    End Sub

    ''' <summary>
    ''' The address the request goes to is picked among the vendor's site addresses.
    ''' </summary>
    Private Sub BTN_ADDRESS_SITE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_ADDRESS_SITE.Click
        Dim DemandeListe As New FRM_Liste.ListeCoordTiers
        ' Only the addresses of this RFQ's vendor are listed.
        DemandeListe.IDTiers = RFQ.IDFournisseur
        Dim Liste As New FRM_Liste(DemandeListe, True, OperationMode.SingleSelect, True, Nothing, True, -1, True, False, False)
        Liste.MdiParent = m_MDI
        Liste.FenetreParent = Me.ParentForm
        AddHandler Liste.Closing, AddressOf FRM_LISTE_ADDRESS_Closing
        Liste.Open()
    End Sub

    ''' <summary>
    ''' The first selected entry is read through webCoord.getInfo and shown by AfficheInfosCoord;
    ''' this handler does not set Changement.
    ''' </summary>
    Private Sub FRM_LISTE_ADDRESS_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim selected As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        If selected Is Nothing Then Exit Sub
        AfficheInfosCoord(webCoord.getInfo(selected.Item(0)))
    End Sub
#End Region

#Region "Evènements de la fenêtre principale"
    ''' <summary>
    ''' The page number is the main number followed by the vendor part (" - code") that the RFQ
    ''' holds from its creation, whether the page was shown or not; a site change empties the main
    ''' number only.
    ''' </summary>
    Private Sub FormPrincipale_NumberChanged(ByVal Numero As String) Handles FormPrincipale.NumberChanged
        Dim ancien As String = RFQ.Numero
        ' Keeps everything from the first ' - ' of the current number onward. Example: current
        ' 'R100 - V7' with new main number 'R101' gives 'R101 - V7'; a current number without ' -
        ' ', or no number at all, gives 'R101'.
        Dim pos As Integer = If(ancien Is Nothing, -1, ancien.IndexOf(" - "))
        Dim suffixe As String = If(pos >= 0, ancien.Substring(pos), "")
        ' With the flag raised the text change does not go through MiseAJourClasseRFQ, so
        ' RFQ.Numero is set by hand on the next line.
        ChargementEnCours = True
        TBX_NUMBER.Text = Numero & suffixe
        RFQ.Numero = TBX_NUMBER.Text
        ChargementEnCours = False
    End Sub

    Private Sub FormPrincipale_SiteChanged(ByVal Site As String) Handles FormPrincipale.SiteChanged
        ' Display only; RFQ is not changed.
        TBX_SITE.Text = Site
    End Sub

    ''' <summary>
    ''' A cell changed in the main window on a line of this vendor is copied to the same line here,
    ''' without being sent back.
    ''' </summary>
    Private Sub FormPrincipale_CellChanged(ByVal IDFournisseur As Integer, ByVal IndexSheetView As Integer, ByVal IndexLigneRFQ As Integer, ByVal Colonne As Integer, ByVal NouvelleValeur As Object) Handles FormPrincipale.CellChanged
        ' Changes for another vendor's page, or for a sheet index this control does not have, are
        ' ignored.
        If IDFournisseur <> RFQ.IDFournisseur OrElse IndexSheetView >= FPS_RFQ.Sheets.Count Then Exit Sub
        Dim sv As SheetView = FPS_RFQ.Sheets(IndexSheetView)
        For J As Integer = 0 To sv.RowCount - 1
            ' Group rows are passed over; the first other row holding the line index gets the
            ' value, and the search stops there.
            If Not LigneGroupe(J, sv) AndAlso sv.Cells(J, SAVE_FPS_COL_RFQ_INDEX).Value = IndexLigneRFQ Then
                ' The flag stops FPS_RFQ_Sheet1_CellChanged from raising CellChanged for this
                ' write.
                ChargementEnCours = True
                sv.Cells(J, Colonne).Value = NouvelleValeur
                ChargementEnCours = False
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' A characteristic column added in the main window is added here too, after the ones already
    ''' there, with the main column's title and cell type; the columns after it move right.
    ''' </summary>
    Private Sub FormPrincipale_CaracteristiqueAdded(ByVal IndexCaracteristique As Integer) Handles FormPrincipale.CaracteristiqueAdded
        ' The new column goes right after the last characteristic column. Example: characteristics
        ' starting at 10 with 2 columns put the new one at 10 + 2 = 12.
        Dim nouvelle As Integer = SAVE_FPS_COL_RFQ_CHARACTERISTIC + FPS_COL_RFQ_NBCHARACTERISTIC
        ' Every saved column index at or after the first characteristic column moves one to the
        ' right to follow the inserted column, and columns before the characteristic block keep
        ' their index. Example: with characteristics at 10 and 11, a quantity column at 5 stays,
        ' while a unit price at 12 becomes 13 because the new column takes 12.
        If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_COND Then SAVE_FPS_COL_RFQ_COND += 1
        If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_QTY Then SAVE_FPS_COL_RFQ_QTY += 1
        If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_VENDOR Then SAVE_FPS_COL_RFQ_VENDOR += 1
        If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_UOM Then SAVE_FPS_COL_RFQ_UOM += 1
        If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_UNITPRICE Then SAVE_FPS_COL_RFQ_UNITPRICE += 1
        If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_CURRENCY Then SAVE_FPS_COL_RFQ_CURRENCY += 1
        If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_MOQ Then SAVE_FPS_COL_RFQ_MOQ += 1
        If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_MIN Then SAVE_FPS_COL_RFQ_MIN += 1
        If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_MAX Then SAVE_FPS_COL_RFQ_MAX += 1
        If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_LEADTIME Then SAVE_FPS_COL_RFQ_LEADTIME += 1
        If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_LEADTIMEUNIT Then SAVE_FPS_COL_RFQ_LEADTIMEUNIT += 1
        If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_COSTS Then SAVE_FPS_COL_RFQ_COSTS += 1
        If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_COSTS_CURRENCY Then SAVE_FPS_COL_RFQ_COSTS_CURRENCY += 1
        If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_COSTS_BUTTON Then SAVE_FPS_COL_RFQ_COSTS_BUTTON += 1
        If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_CERTIFICATION Then SAVE_FPS_COL_RFQ_CERTIFICATION += 1
        ' Only the indexes listed here move. The others used in this class, such as IDPN, INDEX
        ' and SELECTION, keep their value, which matches the sheet only while those columns lie
        ' before the characteristic block.
        If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_CERTIFICATION_BUTTON Then SAVE_FPS_COL_RFQ_CERTIFICATION_BUTTON += 1

        FPS_RFQ_Sheet1.Columns.Add(nouvelle, 1)
        ' Counted after the insert position was computed, so InitLigneRFQ and the next added
        ' column see the new count.
        FPS_COL_RFQ_NBCHARACTERISTIC += 1
        ' The model column is read from the main window's own sheet, using its constant start of
        ' characteristics plus the index it reported, not this control's shifted index.
        Dim source As Column = FormPrincipale.FPS_RFQ_Sheet1.Columns(Constantes.FPS_COL_RFQ_CHARACTERISTIC + IndexCaracteristique)
        FPS_RFQ_Sheet1.Columns(nouvelle).Label = source.Label
        FPS_RFQ_Sheet1.Columns(nouvelle).Width = source.Width
        FPS_RFQ_Sheet1.Columns(nouvelle).CellType = source.CellType
        FPS_RFQ_Sheet1.Columns(nouvelle).Visible = source.Visible
        ' Characteristics are right-aligned and locked, so they cannot be typed into on this page.
        FPS_RFQ_Sheet1.Columns(nouvelle).HorizontalAlignment = CellHorizontalAlignment.Right
        FPS_RFQ_Sheet1.Columns(nouvelle).Locked = True
    End Sub
#End Region

#Region "Lignes"
    Private Sub FPS_RFQ_AutoSortingColumn(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AutoSortingColumnEventArgs) Handles FPS_RFQ.AutoSortingColumn
        ' Row order carries the groups and split lines, so sorting is refused.
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Sheet 0 holds the lines with the line menu, sheet 1 the comments with theirs (rebuilt if
    ''' the lines changed meanwhile).
    ''' </summary>
    Private Sub FPS_RFQ_SheetTabClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetTabClickEventArgs) Handles FPS_RFQ.SheetTabClick
        Select Case e.SheetTabIndex
            Case 0
                FPS_RFQ.ContextMenu = CTXMNU_RFQ
            Case 1
                FPS_RFQ.ContextMenu = CTXMNU_COMMENT
                If RefreshComment Then AfficheCommentaires()
        End Select
    End Sub

    Private Sub FPS_RFQ_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles FPS_RFQ.EditModeOn
        ' While a comment is edited the Del key goes to the editor, not to the remove command.
        If FPS_RFQ.ActiveSheetIndex = 1 Then CTXMNU_COMMENT_REMOVE.Shortcut = Shortcut.None
    End Sub

    Private Sub FPS_RFQ_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles FPS_RFQ.EditModeOff
        ' Once editing ends, the Del shortcut of the remove command comes back.
        If FPS_RFQ.ActiveSheetIndex = 1 Then CTXMNU_COMMENT_REMOVE.Shortcut = Shortcut.Del
    End Sub

    Private Sub FPS_RFQ_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_RFQ.CellClick
        ' A right click on a row that is not selected makes that row, with all its columns, the
        ' only selection and the active row. It then runs SelectionChanged by hand so the menu
        ' items match before the context menu shows. A right click inside an existing selection
        ' keeps it, so a multi-row copy still works.
        If e.Button = MouseButtons.Right AndAlso Not e.ColumnHeader AndAlso Not e.RowHeader AndAlso Not FPS_RFQ.ActiveSheet.IsSelected(e.Row, -1) Then
            FPS_RFQ.ActiveSheet.ClearSelection()
            FPS_RFQ.ActiveSheet.ActiveRowIndex = e.Row
            FPS_RFQ.ActiveSheet.AddSelection(e.Row, -1, 1, -1)
            FPS_RFQ_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, FPS_RFQ.ActiveSheet.GetSelection(0)))
        End If
    End Sub

    Private Sub FPS_RFQ_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_RFQ.SelectionChanged
        Dim nb As Integer = 0
        ' Counts the selected rows over every selection range; the menus then depend on exactly
        ' one row or at least one.
        For i As Integer = 0 To FPS_RFQ.ActiveSheet.GetSelections.GetUpperBound(0)
            nb += FPS_RFQ.ActiveSheet.GetSelections(i).RowCount
        Next
        ' Nothing on the comments sheet can be edited when the page is opened for consultation.
        Dim edition As Boolean = (ModeOuverture <> SPM_Core.Module1.ModeOuverture.Consultation)
        If FPS_RFQ.ActiveSheetIndex = 0 Then
            ' Only visible items are touched; hidden ones keep their state.
            If CTXMNU_RFQ_VIEW_PN.Visible Then CTXMNU_RFQ_VIEW_PN.Enabled = (nb = 1)
            If CTXMNU_KIT_VIEW_PN.Visible Then CTXMNU_KIT_VIEW_PN.Enabled = (nb = 1)
            If CTXMNU_RFQ_PNCOPY.Visible Then CTXMNU_RFQ_PNCOPY.Enabled = (nb > 0)
        Else
            If CTXMNU_COMMENT_ADD.Visible Then CTXMNU_COMMENT_ADD.Enabled = edition AndAlso nb = 1
            ' Removal needs the active row to be a comment row with its comment index filled.
            ' Header rows cannot be removed, nor can a comment just added whose index the main
            ' window has not yet written.
            If CTXMNU_COMMENT_REMOVE.Visible Then CTXMNU_COMMENT_REMOVE.Enabled = edition AndAlso nb = 1 AndAlso FPS_RFQ_Sheet2.Cells(FPS_RFQ_Sheet2.ActiveRowIndex, Constantes.FPS_COL_RFQ_COMMENT_INDEXCOM).Text <> ""
        End If
    End Sub

    ''' <summary>
    ''' The certification button opens the line's certificates; on OK they are kept on the line
    ''' and the main window is told (CellChanged on the certification column), which shows and
    ''' records them.
    ''' </summary>
    Private Sub FPS_RFQ_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_RFQ.ButtonClicked
        ' Only the certification button column opens the dialog; other buttons and check boxes
        ' raise this event too and are ignored.
        If Not TypeOf e.EditingControl Is FarPoint.Win.FpButton OrElse e.Column <> SAVE_FPS_COL_RFQ_CERTIFICATION_BUTTON Then Exit Sub
        ' The hidden index column gives the line's position in LignesRFQ.
        Dim index As Integer = CInt(FPS_RFQ.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_RFQ_INDEX).Value)
        Dim frm_cert As New frm_certifs(LignesRFQ(index).certif, ModeOuverture, False)
        If frm_cert.ShowDialog = Windows.Forms.DialogResult.OK Then
            LignesRFQ(index).certif = frm_cert.Certif
            AfficheCertifications(FPS_RFQ.ActiveSheetIndex, e.Row)
            RaiseEvent CellChanged(FPS_RFQ.ActiveSheetIndex, index, SAVE_FPS_COL_RFQ_CERTIFICATION, FPS_RFQ.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_RFQ_CERTIFICATION).Value)
        End If
        ' The dialog is disposed whatever its result.
        frm_cert.Dispose()
    End Sub

    ''' <summary>
    ''' A line cell edited here is sent to the main window, which keeps the lines (CellChanged).
    ''' </summary>
    Private Sub FPS_RFQ_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_RFQ_Sheet1.CellChanged
        If ChargementEnCours Then Exit Sub
        ' An edit on a group row is reported under the index of the row below it, its first split
        ' row, while the value sent is the one on the group row itself. Example: a change on group
        ' row 4 sends row 5's index with row 4's value. The sheet index sent is always 0.
        Dim ligne As Integer = If(LigneGroupe(e.Row, FPS_RFQ_Sheet1), e.Row + 1, e.Row)
        RaiseEvent CellChanged(0, CInt(FPS_RFQ_Sheet1.Cells(ligne, SAVE_FPS_COL_RFQ_INDEX).Value), e.Column, FPS_RFQ_Sheet1.Cells(e.Row, e.Column).Value)
    End Sub

    ''' <summary>
    ''' A comment typed here is sent to the main window (CommentChanged).
    ''' </summary>
    Private Sub FPS_RFQ_Sheet2_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_RFQ_Sheet2.CellChanged
        ' Only the text column counts, and only on comment rows, since header rows have no comment
        ' index.
        If ChargementEnCours OrElse e.Column <> Constantes.FPS_COL_RFQ_COMMENT_PN Then Exit Sub
        If FPS_RFQ_Sheet2.Cells(e.Row, Constantes.FPS_COL_RFQ_COMMENT_INDEXCOM).Text = "" Then Exit Sub
        ' The owning line is found by walking up to the header row. The comment index is the array
        ' position written by the rebuild or by the main window.
        RaiseEvent CommentChanged(IndexLigneCommentaire(e.Row), CInt(FPS_RFQ_Sheet2.Cells(e.Row, Constantes.FPS_COL_RFQ_COMMENT_INDEXCOM).Value), CStr(FPS_RFQ_Sheet2.Cells(e.Row, e.Column).Value))
    End Sub

    ''' <summary>
    ''' Comment rows carry no line index; the owning line is the nearest row above with one.
    ''' </summary>
    Private Function IndexLigneCommentaire(ByVal ligne As Integer) As Integer
        Dim i As Integer = ligne
        ' Stops at row 0 without testing it, and the rebuild always writes a header row first.
        ' Example: a header with index 7 at row 0 and comments at rows 1 and 2: from row 2 the
        ' walk reaches row 0 and returns 7.
        While i > 0 AndAlso FPS_RFQ_Sheet2.Cells(i, Constantes.FPS_COL_RFQ_COMMENT_INDEXLIGNE).Text = ""
            i -= 1
        End While
        Return CInt(FPS_RFQ_Sheet2.Cells(i, Constantes.FPS_COL_RFQ_COMMENT_INDEXLIGNE).Value)
    End Function

    ''' <summary>
    ''' Adds an empty comment under the active row; the main window records it (CommentAdded) and
    ''' writes its comment index in the new row.
    ''' </summary>
    Private Sub CTXMNU_COMMENT_ADD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_COMMENT_ADD.Click
        Dim ligne As Integer = FPS_RFQ_Sheet2.ActiveRowIndex
        If ligne < 0 Then Exit Sub
        ' The new comment takes the rank after the active row's; on a header row, which has no
        ' rank, it becomes rank 1. Example: an active comment of rank 3 gives rank 4.
        Dim rang As Integer = CInt(If(FPS_RFQ_Sheet2.Cells(ligne, Constantes.FPS_COL_RFQ_COMMENT_RANG).Value, 0)) + 1
        Dim indexLigne As Integer = IndexLigneCommentaire(ligne)
        ' Raised so the cells written below do not reach FPS_RFQ_Sheet2_CellChanged.
        ChargementEnCours = True
        FPS_RFQ_Sheet2.AddRows(ligne + 1, 1)
        FPS_RFQ_Sheet2.Rows(ligne + 1).Height = 36
        FPS_RFQ_Sheet2.Cells(ligne + 1, Constantes.FPS_COL_RFQ_COMMENT_PN).ColumnSpan = FPS_RFQ_Sheet2.ColumnCount - 1
        FPS_RFQ_Sheet2.Cells(ligne + 1, Constantes.FPS_COL_RFQ_COMMENT_PN).Locked = False
        ' A plain text cell, unlike the multi-line one the rebuild puts on comment rows; the next
        ' rebuild sets that one.
        FPS_RFQ_Sheet2.Cells(ligne + 1, Constantes.FPS_COL_RFQ_COMMENT_PN).CellType = New TextCellType
        FPS_RFQ_Sheet2.Cells(ligne + 1, Constantes.FPS_COL_RFQ_COMMENT_RANG).Value = rang
        ' The ranks after the new comment move down by one, as in the main window.
        Dim j As Integer = ligne + 2
        ' The walk stops at the next header row (its line index is filled), at a row without rank,
        ' or at the end of the sheet. Example: ranks 1, 2 and 3 under a header; adding after rank
        ' 1 gives a new rank 2 and moves the old 2 and 3 to 3 and 4.
        While j <= FPS_RFQ_Sheet2.RowCount - 1 AndAlso FPS_RFQ_Sheet2.Cells(j, Constantes.FPS_COL_RFQ_COMMENT_INDEXLIGNE).Text = "" AndAlso FPS_RFQ_Sheet2.Cells(j, Constantes.FPS_COL_RFQ_COMMENT_RANG).Value IsNot Nothing
            FPS_RFQ_Sheet2.Cells(j, Constantes.FPS_COL_RFQ_COMMENT_RANG).Value += 1
            j += 1
        End While
        ChargementEnCours = False
        ' Raised after the flag is lowered; the new row's number lets the main window put the
        ' comment index in it.
        RaiseEvent CommentAdded(indexLigne, rang, ligne + 1)
    End Sub

    Private Sub CTXMNU_COMMENT_REMOVE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_COMMENT_REMOVE.Click
        Dim ligne As Integer = FPS_RFQ_Sheet2.ActiveRowIndex
        ' Works only on comment rows with a comment index; headers and new comments not yet
        ' indexed are left alone.
        If ligne < 0 OrElse FPS_RFQ_Sheet2.Cells(ligne, Constantes.FPS_COL_RFQ_COMMENT_INDEXCOM).Text = "" Then Exit Sub
        ' Both indexes are read while the row is still in place, since the walk up starts from it.
        Dim indexLigne As Integer = IndexLigneCommentaire(ligne)
        Dim indexCom As Integer = CInt(FPS_RFQ_Sheet2.Cells(ligne, Constantes.FPS_COL_RFQ_COMMENT_INDEXCOM).Value)
        ChargementEnCours = True
        Dim j As Integer = ligne + 1
        ' The ranks below, up to the next header, move up by one before the row goes. Example:
        ' with ranks 1, 2 and 3, removing 2 leaves 1 and 2.
        While j <= FPS_RFQ_Sheet2.RowCount - 1 AndAlso FPS_RFQ_Sheet2.Cells(j, Constantes.FPS_COL_RFQ_COMMENT_INDEXLIGNE).Text = "" AndAlso FPS_RFQ_Sheet2.Cells(j, Constantes.FPS_COL_RFQ_COMMENT_RANG).Value IsNot Nothing
            FPS_RFQ_Sheet2.Cells(j, Constantes.FPS_COL_RFQ_COMMENT_RANG).Value -= 1
            j += 1
        End While
        FPS_RFQ_Sheet2.Rows.Remove(ligne, 1)
        ChargementEnCours = False
        RaiseEvent CommentRemoved(indexLigne, indexCom)
    End Sub

    ''' <summary>
    ''' Opens the part of the active row read-only; the kit menu item uses the same handler.
    ''' </summary>
    Private Sub CTXMNU_RFQ_VIEW_PN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_RFQ_VIEW_PN.Click, CTXMNU_KIT_VIEW_PN.Click
        Dim newFRM_PN As New FRM_PN()
        newFRM_PN.IDPN = FPS_RFQ.ActiveSheet.Cells(FPS_RFQ.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_RFQ_IDPN).Value
        newFRM_PN.Mode = SPM_Core.Module1.ModeOuverture.Consultation
        newFRM_PN.MdiParent = m_MDI
        newFRM_PN.open()
    End Sub

    ''' <summary>
    ''' Copies the part numbers of the selected rows to the clipboard, one per line, with leading
    ''' spaces trimmed. Group rows and plain rows are taken and split rows left out, so a group
    ''' gives its part once. Example: group A with two split rows, then plain row B, gives 'A', a
    ''' line break, then 'B'.
    ''' </summary>
    Private Sub CTXMNU_RFQ_PNCOPY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_RFQ_PNCOPY.Click
        Dim plPnCopy As String = ""
        For i As Integer = 0 To FPS_RFQ.ActiveSheet.GetSelections.Length - 1
            For ll As Integer = FPS_RFQ.ActiveSheet.GetSelection(i).Row To FPS_RFQ.ActiveSheet.GetSelection(i).Row + FPS_RFQ.ActiveSheet.GetSelection(i).RowCount - 1
                Dim isLigneGroupe As Boolean = LigneGroupe(ll, FPS_RFQ.ActiveSheet)
                If isLigneGroupe OrElse (Not isLigneGroupe And Not LigneSplit(ll, FPS_RFQ.ActiveSheet)) Then
                    Dim ligne As String = CStr(FPS_RFQ.ActiveSheet.Cells(ll, SAVE_FPS_COL_RFQ_PN).Value)
                    If plPnCopy <> "" Then plPnCopy = plPnCopy & vbCrLf
                    plPnCopy = plPnCopy & ligne.TrimStart(" "c)
                End If
            Next
        Next
        ' Nothing is put on the clipboard when no part was found; the second argument keeps the
        ' data after the program ends.
        If plPnCopy <> "" Then Clipboard.SetDataObject(plPnCopy, True)
    End Sub
#End Region

#Region "Contacts"
    ''' <summary>
    ''' Same right-click rule as the lines sheet: an unselected row becomes the only selection
    ''' before the menu opens.
    ''' </summary>
    Private Sub FPS_CONTACT_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_CONTACT.CellClick
        If e.Button = MouseButtons.Right AndAlso Not e.ColumnHeader AndAlso Not FPS_CONTACT_Sheet1.IsSelected(e.Row, -1) Then
            FPS_CONTACT_Sheet1.ClearSelection()
            FPS_CONTACT_Sheet1.ActiveRowIndex = e.Row
            FPS_CONTACT_Sheet1.AddSelection(e.Row, -1, 1, -1)
            FPS_CONTACT_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, FPS_CONTACT_Sheet1.GetSelection(0)))
        End If
    End Sub

    Private Sub FPS_CONTACT_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_CONTACT.CellDoubleClick
        ' Opens the contact only when the view command is available and the sheet has rows.
        If Not e.ColumnHeader AndAlso FPS_CONTACT_Sheet1.RowCount <> 0 AndAlso CTXMNU_CONTACT_VIEW.Visible Then CTXMNU_CONTACT_VIEW_Click(sender, e)
    End Sub

    Private Sub FPS_CONTACT_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_CONTACT.SelectionChanged
        Dim nb As Integer = 0
        For i As Integer = 0 To FPS_CONTACT_Sheet1.GetSelections.GetUpperBound(0)
            nb += FPS_CONTACT_Sheet1.GetSelections(i).RowCount
        Next
        If CTXMNU_CONTACT_VIEW.Visible Then CTXMNU_CONTACT_VIEW.Enabled = (nb = 1)
        ' Removal needs at least one selected row and a page not opened for consultation.
        If CTXMNU_CONTACT_REMOVE.Visible Then CTXMNU_CONTACT_REMOVE.Enabled = (nb > 0) AndAlso ModeOuverture <> SPM_Core.Module1.ModeOuverture.Consultation
    End Sub

    ''' <summary>
    ''' Only one contact can be the default: ticking one clears the other.
    ''' </summary>
    Private Sub FPS_CONTACT_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_CONTACT.ButtonClicked
        ' Acts only when a check box has just been ticked; unticking leaves the others as they
        ' are. Each box cleared below raises FPS_CONTACT_Sheet1_CellChanged, which writes False
        ' into that contact too.
        If Not TypeOf e.EditingControl Is FarPoint.Win.FpCheckBox OrElse FPS_CONTACT_Sheet1.Cells(e.Row, e.Column).Value <> True Then Exit Sub
        For Compteur As Integer = 0 To FPS_CONTACT_Sheet1.RowCount - 1
            If Compteur <> e.Row AndAlso FPS_CONTACT_Sheet1.Cells(Compteur, e.Column).Value = True Then
                FPS_CONTACT_Sheet1.Cells(Compteur, e.Column).Value = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' The default box of a row goes into its contact.
    ''' </summary>
    Private Sub FPS_CONTACT_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_CONTACT_Sheet1.CellChanged
        If ChargementEnCours OrElse e.Column <> FPS_COL_RFQ_CONTACT_DEFAULT OrElse RFQ.Contact Is Nothing Then Exit Sub
        ' The hidden index column gives the position in RFQ.Contact written by
        ' AfficheContactsSansRelire; EtatsContacts shares that position.
        Dim index As Integer = CInt(FPS_CONTACT_Sheet1.Cells(e.Row, FPS_COL_RFQ_CONTACT_INDEX).Value)
        RFQ.Contact(index).Defaut = CBool(FPS_CONTACT_Sheet1.Cells(e.Row, e.Column).Value)
        EtatsContacts(index) = Etat.Change
        ChangementContact = True
        Changement = True
    End Sub

    Private Sub CTXMNU_CONTACT_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_CONTACT_VIEW.Click
        If FPS_CONTACT_Sheet1.ActiveRowIndex < 0 OrElse RFQ.Contact Is Nothing Then Exit Sub
        Dim index As Integer = CInt(FPS_CONTACT_Sheet1.Cells(FPS_CONTACT_Sheet1.ActiveRowIndex, FPS_COL_RFQ_CONTACT_INDEX).Value)
        Dim Contact As New FRM_Contact(SPM_Core.Module1.ModeOuverture.Consultation, RFQ.Contact(index), -1, RFQ.Fournisseur, False)
        Contact.MdiParent = m_MDI
        Contact.FenetreParent = Me.ParentForm
        Contact.open()
    End Sub

    ''' <summary>
    ''' Lists the contacts of the RFQ's vendor; those chosen are added on closing.
    ''' </summary>
    Private Sub CTXMNU_CONTACT_ADD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_CONTACT_ADD.Click
        ' A request without a vendor has no contacts to list.
        If RFQ.IDFournisseur = 0 Then Exit Sub
        Dim ContactTiers As FRM_Liste.ListeContactTiers
        ContactTiers.IDTiers = RFQ.IDFournisseur
        ' Extended selection lets several contacts be chosen at once.
        Dim ListeContact As New FRM_Liste(ContactTiers, True, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1, True, False, False)
        ListeContact.MdiParent = m_MDI
        ListeContact.FenetreParent = Me.ParentForm
        AddHandler ListeContact.Closing, AddressOf FRM_LISTE_CONTACT_Closing
        ListeContact.Open()
    End Sub

    ''' <summary>
    ''' Each contact chosen in the list is read and added to the RFQ as a new contact (IDContact 0,
    ''' inserted on save), and shown again.
    ''' </summary>
    Private Sub FRM_LISTE_CONTACT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim TableauIDCont As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        ' No selection, or an empty one, changes nothing.
        If TableauIDCont Is Nothing OrElse TableauIDCont.Count = 0 Then Exit Sub
        DebutAttente()
        For i As Integer = 0 To TableauIDCont.Count - 1
            Try
                ' The first column of each selected row is the contact's ID.
                Dim InfosCont As TalvoVia.Third.CContact = webContact.getInfos(CInt(TableauIDCont.Item(i)(0)))
                InfosCont.IDContact = 0
                ' A contact on a site that has no site name shows the main-site text instead.
                If InfosCont.IDSite <> 0 AndAlso InfosCont.NomSite = "" Then InfosCont.NomSite = ressource.GetString("Various_MainSite")
                ' Both arrays grow by one together, so EtatsContacts stays as long as RFQ.Contact.
                If RFQ.Contact Is Nothing Then
                    ReDim RFQ.Contact(0)
                Else
                    ReDim Preserve RFQ.Contact(RFQ.Contact.GetUpperBound(0) + 1)
                End If
                RFQ.Contact(RFQ.Contact.GetUpperBound(0)) = InfosCont
                ReDim Preserve EtatsContacts(RFQ.Contact.GetUpperBound(0))
                EtatsContacts(RFQ.Contact.GetUpperBound(0)) = Etat.Change
            Catch ex As Exception
                Dim FRM_Err As New FRM_Erreur(ressource.GetString("Error_GettingContactInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_RFQ"), FRM_Erreur.MessageErreurIcone.Error)
                FRM_Err.ShowDialog()
                FRM_Err.Dispose()
            End Try
        Next
        FinAttente(False)
        AfficheContactsSansRelire()
        ChangementContact = True
        Changement = True
    End Sub

    ''' <summary>
    ''' An unsaved contact leaves the list; a saved one loses its name, which deletes it on save.
    ''' </summary>
    Private Sub CTXMNU_CONTACT_REMOVE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_CONTACT_REMOVE.Click
        If RFQ.Contact Is Nothing OrElse FPS_CONTACT_Sheet1.RowCount = 0 Then Exit Sub
        Dim Indexes As New ArrayList
        ' Collects the RFQ.Contact positions of every selected row through the hidden index
        ' column.
        For Index As Integer = 0 To FPS_CONTACT_Sheet1.GetSelections.GetUpperBound(0)
            For Ligne As Integer = FPS_CONTACT_Sheet1.GetSelection(Index).Row To FPS_CONTACT_Sheet1.GetSelection(Index).Row + FPS_CONTACT_Sheet1.GetSelection(Index).RowCount - 1
                Indexes.Add(CInt(FPS_CONTACT_Sheet1.Cells(Ligne, FPS_COL_RFQ_CONTACT_INDEX).Value))
            Next
        Next
        If Indexes.Count = 0 Then Exit Sub

        Dim MessageQuestion As String
        ' Several rows get a general question, while a single row names the contact.
        If Indexes.Count > 1 Then
            MessageQuestion = ressource.GetString("Question_RemoveSelectedItems")
        Else
            MessageQuestion = ressource.GetString("Question_RemoveContact") & " " & RFQ.Contact(CInt(Indexes(0))).Nom & " - " & RFQ.Contact(CInt(Indexes(0))).Prenom & " ?"
        End If
        ' No is the default button; any answer but Yes leaves the contacts untouched.
        If MessageBox.Show(MessageQuestion, ressource.GetString("Title_Contact"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Exit Sub

        ' From the highest index down, so that taking an unsaved contact out does not move the
        ' ones still to remove.
        Indexes.Sort()
        For i As Integer = Indexes.Count - 1 To 0 Step -1
            Dim index As Integer = CInt(Indexes(i))
            ' Unsaved contacts are taken out by moving every later entry down one, in both arrays.
            ' Example: with contacts 0 to 3, removing unsaved contact 1 moves 2 to 1 and 3 to 2,
            ' then both arrays shrink to upper bound 2.
            If RFQ.Contact(index).IDContact = 0 Then
                For C As Integer = index + 1 To RFQ.Contact.GetUpperBound(0)
                    RFQ.Contact(C - 1) = RFQ.Contact(C)
                    EtatsContacts(C - 1) = EtatsContacts(C)
                Next
                ' Removing the only contact leaves both arrays as Nothing rather than empty.
                If RFQ.Contact.GetUpperBound(0) > 0 Then
                    ReDim Preserve RFQ.Contact(RFQ.Contact.GetUpperBound(0) - 1)
                    ReDim Preserve EtatsContacts(RFQ.Contact.GetUpperBound(0))
                Else
                    RFQ.Contact = Nothing
                    EtatsContacts = Nothing
                End If
            Else
                ' A saved contact stays at its position with its name cleared, so
                ' AfficheContactsSansRelire hides it.
                RFQ.Contact(index).Nom = Nothing
                EtatsContacts(index) = Etat.Change
            End If
        Next
        AfficheContactsSansRelire()
        ChangementContact = True
        Changement = True
    End Sub

    ''' <summary>
    ''' Shows RFQ.Contact as it is held, without reading it from the server: contacts deleted
    ''' (no name) are not shown, and each row keeps its index into RFQ.Contact.
    ''' </summary>
    Private Sub AfficheContactsSansRelire()
        FPS_CONTACT_Sheet1.RowCount = 0
        If RFQ.Contact Is Nothing Then Exit Sub
        For i As Integer = 0 To RFQ.Contact.GetUpperBound(0)
            ' A String compared with Nothing in Visual Basic also matches an empty string, so
            ' contacts with an empty name are hidden as well.
            If RFQ.Contact(i).Nom = Nothing Then Continue For
            Dim L As Integer = FPS_CONTACT_Sheet1.RowCount
            FPS_CONTACT_Sheet1.RowCount += 1
            ' The index lets each row find its contact again after hidden ones are skipped.
            FPS_CONTACT_Sheet1.Cells(L, FPS_COL_RFQ_CONTACT_INDEX).Value = i
            FPS_CONTACT_Sheet1.Cells(L, FPS_COL_RFQ_CONTACT_LASTNAME).Value = RFQ.Contact(i).Nom
            FPS_CONTACT_Sheet1.Cells(L, FPS_COL_RFQ_CONTACT_FIRSTNAME).Value = RFQ.Contact(i).Prenom
            FPS_CONTACT_Sheet1.Cells(L, FPS_COL_RFQ_CONTACT_PHONE).Value = RFQ.Contact(i).Tel
            FPS_CONTACT_Sheet1.Cells(L, FPS_COL_RFQ_CONTACT_MOBILE).Value = RFQ.Contact(i).Portable
            FPS_CONTACT_Sheet1.Cells(L, FPS_COL_RFQ_CONTACT_FAX).Value = RFQ.Contact(i).Fax
            FPS_CONTACT_Sheet1.Cells(L, FPS_COL_RFQ_CONTACT_MAIL).Value = RFQ.Contact(i).Mail
            FPS_CONTACT_Sheet1.Cells(L, FPS_COL_RFQ_CONTACT_FUNCTION).Value = RFQ.Contact(i).Fonction
            FPS_CONTACT_Sheet1.Cells(L, FPS_COL_RFQ_CONTACT_DEPARTMENT).Value = RFQ.Contact(i).Departement
            FPS_CONTACT_Sheet1.Cells(L, FPS_COL_RFQ_CONTACT_DEFAULT).Value = RFQ.Contact(i).Defaut
            ' The site column is filled only for contacts on a site; an empty site name shows as
            ' the main site.
            If RFQ.Contact(i).IDSite <> 0 Then FPS_CONTACT_Sheet1.Cells(L, FPS_COL_RFQ_CONTACT_SITE).Value = If(RFQ.Contact(i).NomSite = "", ressource.GetString("Various_MainSite"), RFQ.Contact(i).NomSite)
        Next
    End Sub

    ''' <summary>
    ''' Sends this vendor's request, as the quotation does: its pending changes are saved through the
    ''' RFQ window, its report is chosen with the sending details and shown; sent, the sending is
    ''' recorded and the request is at status sent, unless it is already sent or further on.
    ''' </summary>
    Private Sub BTN_Send_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Send.Click
        ' Without the main window there is nothing to save through, so nothing happens.
        If FormPrincipale Is Nothing Then Exit Sub
        ' A request with changes, or one never saved, must be saved first; answering No, or a
        ' failed save, stops the sending.
        If Changement OrElse RFQ.IDRFQ = 0 Then
            If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_RFQ"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No OrElse Not FormPrincipale.EnregistreRFQ(True) Then Exit Sub
        End If
        ' If the request is still unsaved, there is no ID to print.
        If RFQ.IDRFQ = 0 Then Exit Sub
        Try
            Dim Choix As New FRM_SelectReport("RFQ", True, FRM_SelectReport.TypeDoc.RFQ, RFQ.IDRFQ)
            ' The sending details start from RFQ.InfosEnvoi and are read back from the dialog once
            ' it closes.
            Choix.GetSetInfosEnvoi = RFQ.InfosEnvoi
            ' Cancel, or no report file chosen, ends here with nothing printed.
            If Choix.ShowDialog() = DialogResult.OK AndAlso Choix.FileName <> "" Then
                DebutAttente()
                Dim Document As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                Document.Load(Choix.FileName)
                ' The report is fed with this request's data alone.
                Document.SetDataSource(webRFQ.getPrintInfos(New Integer() {RFQ.IDRFQ}, -1, Nothing))
                Dim Rapport As New FRM_Report(ressource.GetString("Title_RFQ"))
                Rapport.MdiParent = FormPrincipale.MdiParent
                Rapport.FenetreParent = FormPrincipale
                Rapport.CRV_Viewer.ReportSource = Document
                ' The request's number is given as the export file name.
                Rapport.ExportFileName = RFQ.Numero
                Rapport.Show()
                ' Only the sent choice records the sending; any other choice just shows the
                ' report.
                If Choix.RDB_SENT.Checked Then
                    ' Statuses are compared by value, so only a request below sent is moved to
                    ' sent.
                    Dim ChangeStatut As Boolean = RFQ.InfosStatut.IDStatut < Global.TalvoVia.Statut.RFQ.Envoyée
                    webRFQ.setPrintTraceInfo(RFQ.IDRFQ, CType(Choix.GetSetInfosEnvoi, CRFQ.SEnvoi), ChangeStatut)
                    ' The sending recorded is not recorded again by the next save.
                    RFQ.InfosEnvoi.IDOperateur = 0
                    If ChangeStatut Then RFQ.InfosStatut.IDStatut = Global.TalvoVia.Statut.RFQ.Envoyée
                    ' The status box is refreshed from the new status.
                    TBX_STATUS.Text = ressource.GetString(ComboSpreadStatus.SearchValue(RFQ.InfosStatut.IDStatut))
                End If
            End If
        Catch ex As Exception
            Dim Msg As New FRM_Erreur(ressource.GetString("Error_GettingReport"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_RFQ"), FRM_Erreur.MessageErreurIcone.Error)
            Msg.ShowDialog()
            Msg.Dispose()
        End Try
        ' Runs on every path past the save question, including cancel and errors.
        FinAttente(False)
    End Sub
#End Region

    ''' <summary>
    ''' Called when a contact window opened from here closes (also directly by FRM_Contact). A
    ''' confirmed window adds its contact (index -1) or marks the contact it edited as changed.
    ''' </summary>
    Public Sub FRM_CONTACT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim frmContact As FRM_Contact = CType(sender, FRM_Contact)
        ' Any result other than Yes changes nothing.
        If frmContact.DialogResult <> Windows.Forms.DialogResult.Yes Then Exit Sub
        Dim index As Integer = frmContact.GetindexContact
        ' An index of -1 means a new contact: both arrays grow by one and the contact goes at the
        ' end.
        If index = -1 Then
            If RFQ.Contact Is Nothing Then
                ReDim RFQ.Contact(0)
            Else
                ReDim Preserve RFQ.Contact(RFQ.Contact.GetUpperBound(0) + 1)
            End If
            index = RFQ.Contact.GetUpperBound(0)
            ReDim Preserve EtatsContacts(index)
        End If
        ' The window's contact replaces the one held at that position.
        RFQ.Contact(index) = frmContact.GetContact
        EtatsContacts(index) = Etat.Change
        AfficheContactsSansRelire()
        ChangementContact = True
        Changement = True
    End Sub
End Class
