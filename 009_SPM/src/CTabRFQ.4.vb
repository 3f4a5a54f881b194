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
    Public Sub AfficheCommentaires()
        RefreshComment = False
        ' Held True while rows are written and cleared only once the whole sheet is built.
        ChargementEnCours = True

        Dim i As Integer
        Dim j As Integer
        Dim srow As Integer
        Dim indexCom As Integer

        Dim ligneComment As Integer = 0

        ' The comments sheet is rebuilt from scratch on every call.
        FPS_RFQ_Sheet2.RowCount = 0
        Dim index As Integer = 0

        Dim index2 As Integer = 0
        Dim line As Integer = -1
        Dim linealt As Integer = -1
        Dim ctrlNum As String


        For i = 0 To FPS_RFQ_Sheet1.RowCount - 1

            ' Only selected rows for this RFQ's vendor reach the comments sheet; selected group
            ' rows pass so that their splits can be filtered below.
            If (FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_IDVENDOR).Value = RFQ.IDFournisseur OrElse LigneGroupe(i, FPS_RFQ_Sheet1)) AndAlso FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_SELECTION).Value = True Then
                If LigneInterchange(i, FPS_RFQ_Sheet1) Then
                    If linealt = -1 Then
                        index2 = index2 + 1
                    ElseIf LignesRFQ(Me.FPS_RFQ_Sheet2.Cells(linealt, FPS_COL_RFQ_COMMENT_INDEXLIGNE).Value).IDPN <> FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_IDPN).Value Then
                        index2 = index2 + 1
                    End If

                    ctrlNum = "ALT " & index2
                    linealt = ligneComment
                Else
                    index2 = 0

                    If line = -1 Then
                        index = index + 1
                    ElseIf LignesRFQ(Me.FPS_RFQ_Sheet2.Cells(line, FPS_COL_RFQ_COMMENT_INDEXLIGNE).Value).IDPN <> FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_IDPN).Value Then
                        index = index + 1
                    End If
                    ' Only the part is compared here, not the condition as in AfficheNumeroItem,
                    ' and only listed rows are counted, so these numbers can differ from the main
                    ' sheet.
                    ctrlNum = index

                    index2 = 0
                    line = ligneComment
                    ' Resetting linealt makes the next alternate restart at ALT 1 under this main
                    ' line.
                    linealt = -1
                End If
                If Not LigneGroupe(i, FPS_RFQ_Sheet1) Then
                    FPS_RFQ_Sheet2.RowCount += 1
                    FPS_RFQ_Sheet2.RowHeader.Cells(ligneComment, 0).CellType = getRowHeader(ctrlNum, Nothing)
                    If LigneInterchange(i, FPS_RFQ_Sheet1) Then
                        FPS_RFQ_Sheet2.RowHeader.Cells(ligneComment, 0).HorizontalAlignment = CellHorizontalAlignment.Right
                        FPS_RFQ_Sheet2.RowHeader.Cells(ligneComment, 0).Font = New Font(FPS_RFQ_Sheet2.RowHeader.DefaultStyle.Font, FontStyle.Italic)
                    Else
                        FPS_RFQ_Sheet2.RowHeader.Cells(ligneComment, 0).HorizontalAlignment = CellHorizontalAlignment.Left
                        FPS_RFQ_Sheet2.RowHeader.Cells(ligneComment, 0).Font = New Font(FPS_RFQ_Sheet2.RowHeader.DefaultStyle.Font, FontStyle.Bold)
                    End If

                    FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_INDEXLIGNE).Value = FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_INDEX).Value
                    FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_PN).Value = FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_PN).Value
                    FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_DESCRIPTION).Value = FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_DESCRIPTION).Value
                    FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_COND).Value = ComboSpreadRFQCond.SearchValue(FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_COND).Value)
                    FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_QTY).Value = FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_QTY).Value

                    If LignesRFQ(FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_INDEX).Value).Commentaires IsNot Nothing Then
                        For indexCom = 0 To LignesRFQ(FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_INDEX).Value).Commentaires.GetUpperBound(0)
                            ' General comments are left off this sheet; every other comment gets
                            ' its own row under the part row.
                            If LignesRFQ(FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_INDEX).Value).Commentaires(indexCom).Rang <> eTypeLigneRFQ.GENERAL Then
                                ' The row must exist before ligneComment points at it, so RowCount
                                ' grows first.
                                FPS_RFQ_Sheet2.RowCount += 1
                                ligneComment += 1
                                FPS_RFQ_Sheet2.Rows(ligneComment).Height = 36
                                ' The comment cell spans ColumnCount - 1 columns from the part
                                ' number column and is unlocked so the text can be typed in place,
                                ' up to 500 characters.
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
                                ' The comment's position in Commentaires and its Rang stay on the
                                ' row so an edit can be matched back to its comment.
                                FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_INDEXCOM).Value = indexCom
                                FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_RANG).Value = LignesRFQ(FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_INDEX).Value).Commentaires(indexCom).Rang
                                FPS_RFQ_Sheet2.Cells(ligneComment, FPS_COL_RFQ_COMMENT_PN).Value = AjouteRetourLigne(LignesRFQ(FPS_RFQ_Sheet1.Cells(i, SAVE_FPS_COL_RFQ_INDEX).Value).Commentaires(indexCom).valeur)
                            End If
                        Next
                    End If
                    ' Leaves ligneComment on the next free row for the following part.
                    ligneComment += 1
                Else
                    j = i + 1
                    ' A group row is not listed itself; each following split row for this vendor
                    ' is listed under the group's part number, description and condition, but with
                    ' its own index and quantity.
                    Do While LigneSplit(j, FPS_RFQ_Sheet1)
                        If FPS_RFQ_Sheet1.Cells(j, SAVE_FPS_COL_RFQ_IDVENDOR).Value = RFQ.IDFournisseur Then
                            FPS_RFQ_Sheet2.RowCount += 1

                            FPS_RFQ_Sheet2.RowHeader.Cells(ligneComment, 0).CellType = getRowHeader(ctrlNum, Nothing)

                            ' The header style follows the group row i, not the split row j.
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
                        ' Stops at the last row so j never runs past the sheet.
                        If j = FPS_RFQ_Sheet1.RowCount Then
                            Exit Do
                        End If
                    Loop
                    ' Moves the For counter past the split rows already handled here, so Next
                    ' resumes at the first row after the group and those rows are not listed a
                    ' second time.
                    i = j - 1
                End If
            End If
        Next

        ChargementEnCours = False
    End Sub

    Private Sub MiseAJourInfosBulle()
        Dim Texte As String

        If RTB_COMMENT.Text <> "" Then
            TAB_COMMENT.ImageIndex = Images.COMMENTAIRE
            Texte = TAB_COMMENT.Text
            Texte = Texte.Trim
            ' Eight leading spaces leave room for the comment icon in the tab title; trimming
            ' first keeps repeated calls from piling up spaces.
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


    Public Sub AfficheGeneralInfos(ByVal ModeAjout As Boolean)
        Dim Item As Object

        ChargementEnCours = True

        'Affichage du numéro du devis
        TBX_NUMBER.Text = RFQ.Numero

        TBX_USER.Text = RFQ.Operateur

        'Affichage du fournisseur
        TBX_VENDOR.Text = RFQ.Fournisseur
        RTB_COMMENT.Text = RFQ.Commentaire

        'Affichage de la date
        DTP_DATE.Text = RFQ.DateDevis

        'Affichage de la deadline
        DTP_DEADLINE.Text = RFQ.DeadLine

        TBX_VENDOR_REF.Text = RFQ.RefFournisseur
        'Affichage de la criticité
        TBX_TRAY.Text = RFQ.Banette
        ShowToolTip.SetToolTip(TBX_TRAY, RFQ.DescriptionBanette)
        MiseAJourInfosBulle()

        ' An IDCriticite of 0 leaves the priority combo as it was.
        If RFQ.IDCriticite <> 0 Then
            For Each Item In CBX_PRIORITYLEVEL.Items
                ' Each item is selected in turn until its value matches; with no match the last
                ' item stays selected.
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

            ' The checkboxes are not cleared at this status, so any earlier state stays.
            Case eStatut.DEMANDE_DEVIS
                'incomplet 
            Case eStatut.DEMANDE_VALIDATION
                'waitingvalisé
                CHB_WAITINGVALIDATION.Checked = True
            ' Any status other than the two above is shown as validated.
            Case Else
                'validé
                CHB_WAITINGVALIDATION.Checked = True
                CHB_VALIDATED.Checked = True
                TBX_VALIDATEDBY.Text = RFQ.InfosStatut.Operateur
        End Select

        ' Waiting for validation can be changed only until validated is ticked, and validated can
        ' be changed only while waiting is ticked.
        CHB_WAITINGVALIDATION.Enabled = Not CHB_VALIDATED.Checked
        CHB_VALIDATED.Enabled = CHB_WAITINGVALIDATION.Checked


        If LignesRFQ IsNot Nothing Then
            ' Shows every line from 0 to the last index of LignesRFQ; with no lines the sheet is
            ' emptied.
            AfficheLignes(ModeAjout, 0, LignesRFQ.GetUpperBound(0), Nothing, True)
        Else
            FPS_RFQ_Sheet1.RowCount = 0
        End If

        ' Both handlers are run directly so their display logic matches the loaded request; they
        ' run while ChargementEnCours is still True.
        FPS_RFQ_SheetTabClick(Me, New FarPoint.Win.Spread.SheetTabClickEventArgs(FPS_RFQ.ActiveSheetIndex))

        TAB_RFQ_SelectedIndexChanged(Me, New System.EventArgs)

        ChargementEnCours = False


    End Sub


#End Region

#Region "Cadre Lignes"
    ''' <summary>
    ''' Numbers main rows 1, 2, ... and alternates ALT 1, ALT 2, ... under each main row. A number
    ''' advances only when the part or the condition changes from the previous row of the same kind.
    ''' With equal conditions, rows A, A, alt X, alt X, alt Y, B give 1, 1, ALT 1, ALT 1, ALT 2, 2.
    ''' </summary>
    Private Sub AfficheNumeroItem(ByRef SheetView As FarPoint.Win.Spread.SheetView)
        Dim i As Integer = 0
        Dim index As Integer = 0 ' Les lignes principales
        Dim uni As Integer = 0 ' les lignes alternatives
        Dim line As Integer = -1
        Dim linealt As Integer = -1

        For i = 0 To SheetView.RowCount - 1


            Dim isctrlNUM As Boolean

            If LignePrincipale(i, SheetView) Then
                ' Alternate numbering restarts under each main line.
                uni = 0
                If line <> -1 AndAlso (SheetView.Cells(line, SAVE_FPS_COL_RFQ_IDPN).Value <> SheetView.Cells(i, SAVE_FPS_COL_RFQ_IDPN).Value Or SheetView.Cells(line, SAVE_FPS_COL_RFQ_COND).Value <> SheetView.Cells(i, SAVE_FPS_COL_RFQ_COND).Value) Then
                    index = index + 1
                ElseIf line = -1 Then
                    index = index + 1
                End If
                ' An existing button header only has its text changed; any other cell type is
                ' replaced with a new header.
                isctrlNUM = TypeOf SheetView.RowHeader.Cells(i, 0).CellType Is ButtonCellType
                If isctrlNUM Then CType(SheetView.RowHeader.Cells(i, 0).CellType, ButtonCellType).Text = index Else SheetView.RowHeader.Cells(i, 0).CellType = getRowHeader(index, Nothing)
                SheetView.RowHeader.Cells(i, 0).HorizontalAlignment = CellHorizontalAlignment.Left
                SheetView.RowHeader.Cells(i, 0).Font = New Font(SheetView.RowHeader.DefaultStyle.Font, FontStyle.Bold)
                line = i
                linealt = -1
            Else
                ' Every row that is not a main line is numbered as an alternate.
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
        ' Adds a sheet formatted like the RFQ sheet and returns its index in FPS_RFQ.Sheets.
        Dim SheetView As FarPoint.Win.Spread.SheetView
        SheetView = New FarPoint.Win.Spread.SheetView(Name)

        Dim indexAddSheet As Integer
        indexAddSheet = FPS_RFQ.Sheets.Add(SheetView)
        MiseEnFormeSpreadRFQ(FPS_RFQ.Sheets(indexAddSheet))

        InitComboSpread(FPS_RFQ.Sheets(indexAddSheet))

        ' Operation and selection settings are copied from Sheet1 so every added sheet behaves
        ' like the first.
        FPS_RFQ.Sheets(indexAddSheet).OperationMode = FPS_RFQ_Sheet1.OperationMode
        FPS_RFQ.Sheets(indexAddSheet).SelectionPolicy = FPS_RFQ_Sheet1.SelectionPolicy
        FPS_RFQ.Sheets(indexAddSheet).SelectionUnit = FPS_RFQ_Sheet1.SelectionUnit

        Return indexAddSheet
    End Function


    Private Sub InitComboSpread(ByVal SheetView As SheetView)
        ' The same combo cell type objects are assigned to every sheet.
        SheetView.Columns(SAVE_FPS_COL_RFQ_CURRENCY).CellType = ComboSpreadRFQCurrency
        SheetView.Columns(SAVE_FPS_COL_RFQ_COND).CellType = ComboSpreadRFQCond

        SheetView.Columns(SAVE_FPS_COL_RFQ_LEADTIMEUNIT).CellType = ComboSpreadRFQLeadTimeUnit
    End Sub

    ''' <summary>
    ''' Resets the entry fields of one row to empty or OBSOLETE values. Index, part and description
    ''' columns are not touched, so the row stays tied to its LignesRFQ entry.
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
        ' Selection is unticked unless the caller passes True.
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
        ' Removes the certification note and replaces its cell type with a plain one.
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_CERTIFICATION).Note = Nothing
        SheetView.Cells(Ligne, SAVE_FPS_COL_RFQ_CERTIFICATION).CellType = New GeneralCellType

        If FPS_COL_RFQ_NBCHARACTERISTIC <> 0 Then


            ' The characteristic columns form a block of FPS_COL_RFQ_NBCHARACTERISTIC columns
            ' starting at SAVE_FPS_COL_RFQ_CHARACTERISTIC; with a start of 20 and a count of 3,
            ' columns 20 to 22 are emptied.
            For i = SAVE_FPS_COL_RFQ_CHARACTERISTIC To SAVE_FPS_COL_RFQ_CHARACTERISTIC + FPS_COL_RFQ_NBCHARACTERISTIC - 1
                SheetView.Cells(Ligne, i).Text = ""
            Next
        End If

    End Sub

#End Region

End Class
