' Edits a format that builds a text from an ordered list of counters (free text, numeric counter,
' numeric field), together with its name, document type, sub-type, site and default flag. On load
' the combos are filled from web services; for an existing format the form then fetches it by ID
' and copies it into the controls and the FPS_FORMAT grid. Each grid row carries a hidden INDEX
' pointing at its slot in Format.Compteurs, and EtatsCompteurs is kept parallel to that array.
' Adding, moving, removing and editing counters only touch the grid and these arrays and raise
' Changement, while ChargementEnCours suppresses that flag during programmatic filling. On
' closing, the form can validate, copy the grid back into Format in display order and send it to
' saveFormat or modifyFormat.
Option Explicit On
Imports System.ComponentModel
Imports System.Web.Services.Protocols
Imports TalvoVia

Public Class FRM_Format
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Working copy of the format being edited. The grid and controls are written into it by
    ''' MiseAJourClasseFormat, and counters are added to or removed from its Compteurs array
    ''' directly.
    ''' </summary>
    Dim Format As New NSDocType.CFormat()
    ''' <summary>
    ''' Copy of Format taken just before sending to the server. It receives the new ID returned by
    ''' saveFormat and then replaces Format once the save attempt is over.
    ''' </summary>
    Dim FormatSave As New NSDocType.CFormat()

    ''' <summary>
    ''' Raised during Load and RetireCompteurTableau so that the change handlers, fired by filling
    ''' controls and cells from code, do not mark the format as modified.
    ''' </summary>
    Dim ChargementEnCours As Boolean 'Vrai si chargement en cours
    ''' <summary>
    ''' Drives the save prompt in Closing. It is cleared only by a successful EnregistreFormat.
    ''' </summary>
    Dim Changement As Boolean = False 'Si il y a eu un changement, devient vrai

    Dim ChangementCompteurs As Boolean = False 'Vrai si changement dans les compteurs

    ''' <summary>
    ''' One state per entry of Format.Compteurs, at the same index. It is resized in step with that
    ''' array by AfficheInfosFormat, AjouterCompteur and RetireCompteurTableau.
    ''' </summary>
    Dim EtatsCompteurs() As Etat  'Etats des compteurs 

    'N° de la Colonne Formats
    Private FPS_COL_FORMAT_INDEX As Integer = 0
    ''' <summary>
    ''' Column positions in FPS_FORMAT_Sheet1. MiseEnFormeSpread sizes its header array from the
    ''' last one, so FPS_COL_FORMAT_NBDIGIT must stay the highest.
    ''' </summary>
    Private FPS_COL_FORMAT_IDCOMPTEUR As Integer = 1
    Private FPS_COL_FORMAT_TYPECOMPTEUR As Integer = 2
    Private FPS_COL_FORMAT_MIN As Integer = 3
    Private FPS_COL_FORMAT_INCREMENT As Integer = 4
    Private FPS_COL_FORMAT_NBDIGIT As Integer = 5

    Private Sub FRM_GeneralData_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

    End Sub

    ''' <summary>
    ''' Shows the form unless another FRM_Format under the same MDI parent already displays a format
    ''' with the same IDFormat. In that case this instance is disposed, the other one is activated
    ''' and the function returns its default False. Two unsaved formats both have IDFormat 0, so a
    ''' second new-format window gives way to the first.
    ''' </summary>
    Function open() As Boolean
        Dim MDIChild As Form

        For Each MDIChild In MdiParent.MdiChildren
            If TypeOf MDIChild Is FRM_Format And MDIChild IsNot Me Then
                If CType(MDIChild, FRM_Format).Format.IDFormat = Format.IDFormat Then
                    Dispose()
                    MDIChild.Activate()
                    Exit Function
                End If
            End If
        Next MDIChild
        MDIChild = Nothing

        'Affiche la fenêtre de format
        Show()
        Return True

    End Function

    ''' <summary>
    ''' With no argument, the field keeps the CFormat created by its initializer. Load then takes
    ''' the new-format path when that format's IDFormat is 0.
    ''' </summary>
    Sub New(Optional ByVal Format As NSDocType.CFormat = Nothing)


        ' Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        If Format IsNot Nothing Then
            Me.Format = Format
        End If
    End Sub

    ''' <summary>
    ''' The combos must be filled before AfficheInfosFormat, because that method selects items by
    ''' matching their values against the loaded format.
    ''' </summary>
    Private Sub FRM_Format_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ChargementEnCours = True
        DebutAttente() 'Affiche curseur d'attente

        'Init style
        InitStyle(Me)

        'Init Menu
        InitMenuExtender(MenuExtender1)

        'Affiche icônes du menu popup
        AfficheIcones()

        'On charge la boîte de liste des types de documents
        InitCombos()

        'Mise en forme du Spread
        MiseEnFormeSpread()

        ' An existing format is reloaded from the server by ID. A new one starts with the default
        ' checkbox ticked, and the flag is cleared just after, so this is not counted as a change.
        If Format.IDFormat <> 0 Then
            AfficheInfosFormat()
        Else
            CHB_DEFAULT.Checked = True
        End If

        FinAttente(False)
        ChargementEnCours = False
    End Sub

    ''' <summary>
    ''' Closing leaves the grid's edit mode first, so a cell still being edited fires its change and
    ''' updates Changement before the test. Yes saves and cancels the close if saving fails, No
    ''' closes without saving, and Cancel keeps the form open. Abort as DialogResult marks a
    ''' cancelled close, and the default button is No.
    ''' </summary>
    Private Sub FRM_Format_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim Rep As DialogResult

        Activate() 'On met la feuille en avant-plan

        FPS_FORMAT.EditMode = False

        If Changement Then
            Rep = MessageBox.Show(ressource.GetString("Question_SaveBeforeClosing"), ressource.GetString("Title_Format"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            If Rep = DialogResult.Yes Then
                If Not EnregistreFormat() Then
                    e.Cancel = True
                    DialogResult = Windows.Forms.DialogResult.Abort
                Else
                    DialogResult = Windows.Forms.DialogResult.Yes
                End If
            ElseIf Rep = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                DialogResult = Windows.Forms.DialogResult.Abort
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared by the name box, site, sub-type and default checkbox. The document type combo has its
    ''' own handler, which also reloads the sub-types.
    ''' </summary>
    Private Sub TBX_NAME_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBX_NAME.TextChanged, CBX_SITE.SelectedIndexChanged, CBX_SUBDOCTYPE.SelectedIndexChanged, CHB_DEFAULT.CheckedChanged
        If Not ChargementEnCours Then Changement = True
    End Sub

    ''' <summary>
    ''' The hidden INDEX cell of the changed row gives the counter's slot in Format.Compteurs, so
    ''' its state is set even when rows have been reordered in the grid.
    ''' </summary>
    Private Sub FPS_FORMAT_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_FORMAT_Sheet1.CellChanged
        If Not ChargementEnCours Then
            'On change un compteur ?
            ChangementCompteurs = True
            Changement = True

            EtatsCompteurs(CInt(FPS_FORMAT_Sheet1.Cells(e.Row, FPS_COL_FORMAT_INDEX).Value)) = Etat.Change
        End If
    End Sub

    ''' <summary>
    ''' Replaces the grid's own block move with insert, copy, remove, cancelling the default
    ''' behaviour. Example moving rows 3-4 up to row 1: two empty rows are inserted at 1, the
    ''' originals shift to 5-6, they are copied to 1-2, then rows 5-6 are removed. Moving rows 1-2
    ''' down by one (destination 2-3): two rows are inserted at 4, rows 1-2 are copied there and
    ''' then removed, leaving the old row 3 at row 1. The INDEX cells travel with the rows, so the
    ''' link to Format.Compteurs is kept.
    ''' </summary>
    Private Sub FPS_FORMAT_DragDropBlock(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.DragDropBlockEventArgs) Handles FPS_FORMAT.DragDropBlock
        Dim NbLignesADeplacer As Integer = e.RowEnd - e.RowBegin + 1

        e.Cancel = True

        ' When moving upward, the insertion lies above the source and shifts it down by
        ' NbLignesADeplacer, hence the offset source row for the copy and the removal.
        If e.DestinationRowBegin < e.RowBegin Then
            FPS_FORMAT_Sheet1.Rows.Add(e.DestinationRowBegin, NbLignesADeplacer)
            FPS_FORMAT_Sheet1.CopyRange(e.RowBegin + NbLignesADeplacer, -1, e.DestinationRowBegin, -1, NbLignesADeplacer, -1, False)
            FPS_FORMAT_Sheet1.Rows.Remove(e.RowBegin + NbLignesADeplacer, NbLignesADeplacer)
        Else
            FPS_FORMAT_Sheet1.Rows.Add(e.DestinationRowEnd + 1, NbLignesADeplacer)
            FPS_FORMAT_Sheet1.CopyRange(e.RowBegin, -1, e.DestinationRowEnd + 1, -1, NbLignesADeplacer, -1, False)
            FPS_FORMAT_Sheet1.Rows.Remove(e.RowBegin, NbLignesADeplacer)
        End If
        ChangementCompteurs = True
        Changement = True
    End Sub

    ''' <summary>
    ''' Opens a counter-type picker as an MDI child. The selection is read back in
    ''' FRM_LISTE_Closing, attached here to the picker's Closing event.
    ''' </summary>
    Private Sub CTXMNU_ADD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_ADD.Click
        Dim FrmListe As FRM_Liste

        FrmListe = New FRM_Liste(New FRM_Liste.Liste() With {.TypeListe = FRM_Liste.TypeListe.ListeTypeCompteur}, _
                                 True, FarPoint.Win.Spread.OperationMode.ExtendedSelect, False, Nothing, True, -1, True, False, False)

        AddHandler FrmListe.Closing, AddressOf FRM_LISTE_Closing

        FrmListe.MdiParent = MdiParent
        FrmListe.Open()
    End Sub

    ''' <summary>
    ''' Each selected item gives the type ID at position 0 and its translated label at position 1.
    ''' The label is matched against the same resource strings the grid uses. A label matching none
    ''' of the three leaves TypeCompteur at its default value. A Nothing selection adds nothing and
    ''' leaves the change flags as they were.
    ''' </summary>
    Private Sub FRM_LISTE_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim ArrSel As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        Dim Compteur As NSDocType.CCompteur

        If Not ArrSel Is Nothing Then


            For j As Integer = 0 To ArrSel.Count - 1
                'Selection des compteurs et affichage dans le spread
                Compteur = New NSDocType.CCompteur()
                Compteur.IDTypeCompteur = CInt(ArrSel(j)(0))

                Select Case ArrSel(j)(1)
                    Case ressource.GetString("BD_FreeText")
                        Compteur.TypeCompteur = NSDocType.CCompteur.TypeDeCompteur.TexteLibre
                    Case ressource.GetString("BD_NumericCounter")
                        Compteur.TypeCompteur = NSDocType.CCompteur.TypeDeCompteur.CompteurNumerique
                    Case ressource.GetString("BD_NumericField")
                        Compteur.TypeCompteur = NSDocType.CCompteur.TypeDeCompteur.ChampNumerique
                End Select
                AjouterCompteur(Compteur)
            Next
            ChangementCompteurs = True
            Changement = True
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the preview label on each keystroke in a cell.
    ''' </summary>
    Private Sub FPS_FORMAT_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_FORMAT.EditChange
        AfficheExemple()
    End Sub

    ''' <summary>
    ''' On a right click, the clicked row becomes the selection unless it is already selected, so
    ''' that the context menu acts on what the user sees. Move up is disabled when row 0 is in the
    ''' selection, and move down when the last row is.
    ''' </summary>
    Private Sub FPS_FORMAT_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_FORMAT.CellClick
        'Menu contextuel
        If e.Button = Windows.Forms.MouseButtons.Right And Not e.ColumnHeader Then
            'Si le compteur cliqué n'est pas sélectionné on supprime la sélection existante et on sélectionne celui-ci
            If Not FPS_FORMAT_Sheet1.IsSelected(e.Row, e.Column) Then
                If Not e.ColumnHeader Then
                    FPS_FORMAT_Sheet1.ClearSelection()
                    FPS_FORMAT_Sheet1.ActiveRowIndex = e.Row
                    FPS_FORMAT_Sheet1.AddSelection(e.Row, -1, 1, -1)
                End If
            End If

            CTXMNU_MOVEUP.Enabled = CTXMNU_MOVEUP.Visible And Not FPS_FORMAT_Sheet1.IsSelected(0, -1)
            CTXMNU_MOVEDOWN.Enabled = CTXMNU_MOVEDOWN.Visible And Not FPS_FORMAT_Sheet1.IsSelected(FPS_FORMAT_Sheet1.RowCount - 1, -1)
            If CTXMNU_REMOVE.Visible Then CTXMNU_REMOVE.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Each selected counter is deleted in the model first. The INDEX is read from its cell at each
    ''' step, so the renumbering that RetireCompteurTableau applies to the cells is taken into
    ''' account for the later rows.
    ''' </summary>
    Private Sub CTXMNU_REMOVE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_REMOVE.Click
        Dim I As Integer
        Dim J As Integer
        Dim CompteursSupprimes As New ArrayList

        For I = 0 To FPS_FORMAT_Sheet1.GetSelections.Length - 1
            For J = FPS_FORMAT_Sheet1.GetSelection(I).Row To FPS_FORMAT_Sheet1.GetSelection(I).Row + FPS_FORMAT_Sheet1.GetSelection(I).RowCount - 1
                SupprimerCompteur(CInt(FPS_FORMAT_Sheet1.Cells(J, FPS_COL_FORMAT_INDEX).Value))
                CompteursSupprimes.Add(J)
            Next J
        Next I

        ' The rows are removed from the highest number down, so earlier removals do not shift the
        ' rows still to be removed. Example: rows 1 and 3 are removed as 3 and then 1.
        CompteursSupprimes.Sort()

        'On parcourt la liste des index en partant par la fin afin de supprimer dans le spread sans avoir à recalculer les index
        For I = CompteursSupprimes.Count - 1 To 0 Step -1
            FPS_FORMAT_Sheet1.Rows(CInt(CompteursSupprimes(I))).Remove()
        Next I

        FPS_FORMAT_Sheet1.ClearSelection()

        If CTXMNU_MOVEUP.Visible Then CTXMNU_MOVEUP.Enabled = False
        If CTXMNU_MOVEDOWN.Visible Then CTXMNU_MOVEDOWN.Enabled = False
        If CTXMNU_REMOVE.Visible Then CTXMNU_REMOVE.Enabled = False

        'Si il y avait des compteurs à supprimer
        If CompteursSupprimes.Count > 0 Then
            AfficheExemple()
            Changement = True
            ChangementCompteurs = True
        End If
    End Sub

    ''' <summary>
    ''' Refuses the double-quote character in the format name.
    ''' </summary>
    Private Sub TBX_NAME_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBX_NAME.KeyPress
        If CStr(e.KeyChar) = """" Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Builds a block-move event for the first selection with the destination one row lower.
    ''' Example: selection at row 2 with 2 rows gives source 2-3 and destination 3-4. It then reuses
    ''' the drag-drop handler.
    ''' </summary>
    Private Sub CTXMNU_MOVEDOWN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_MOVEDOWN.Click
        Dim Sheet As FarPoint.Win.Spread.SheetView = FPS_FORMAT.GetRootWorkbook.GetActiveWorkbook.Sheets(0)
        Dim Arg As New FarPoint.Win.Spread.DragDropBlockEventArgs(FPS_FORMAT.GetRootWorkbook.GetActiveWorkbook, Sheet.GetSelections(0).Row, -1, _
                                                                  Sheet.GetSelections(0).Row + Sheet.GetSelections(0).RowCount - 1, -1, _
                                                                  Sheet.GetSelections(0).Row + 1, -1, Sheet.GetSelections(0).Row + Sheet.GetSelections(0).RowCount, -1, False, 0, False)

        FPS_FORMAT_DragDropBlock(sender, Arg)
    End Sub

    ''' <summary>
    ''' Same as move down with the destination one row higher. Example: selection at row 2 with 2
    ''' rows gives destination 1-2.
    ''' </summary>
    Private Sub CTXMNU_MOVEUP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_MOVEUP.Click
        Dim Sheet As FarPoint.Win.Spread.SheetView = FPS_FORMAT.GetRootWorkbook.GetActiveWorkbook.Sheets(0)
        Dim Arg As New FarPoint.Win.Spread.DragDropBlockEventArgs(FPS_FORMAT.GetRootWorkbook.GetActiveWorkbook, Sheet.GetSelections(0).Row, -1, _
                                                                  Sheet.GetSelections(0).Row + Sheet.GetSelections(0).RowCount - 1, -1, _
                                                                  Sheet.GetSelections(0).Row - 1, -1, Sheet.GetSelections(0).Row + Sheet.GetSelections(0).RowCount - 2, -1, False, 0, False)

        FPS_FORMAT_DragDropBlock(sender, Arg)
    End Sub

    ''' <summary>
    ''' Reloads the sub-type list for the chosen document type and selects the first entry. Setting
    ''' CBX_DOCTYPE.DataSource in InitCombos, and selecting items in AfficheInfosFormat, also run
    ''' this handler. The document type must therefore be set before the sub-type.
    ''' </summary>
    Private Sub CBX_DOCTYPE_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_DOCTYPE.SelectedIndexChanged
        Dim DS As DataSet
        Dim I As Integer
        Dim Erreur As FRM_Erreur
        Dim Ex As Exception

        If Not ChargementEnCours Then Changement = True

        Try
            DS = webDocType.getSubDocTypeOfDoc(CInt(CBX_DOCTYPE.SelectedValue))

            'On traduit le libellé
            For I = 0 To DS.Tables(0).Rows.Count - 1
                ' The server returns resource keys; each one is replaced by its translated text
                ' before binding.
                DS.Tables(0).Rows(I).Item("SOUSTYPEDOC") = ressource.GetString(CStr(DS.Tables(0).Rows(I).Item("SOUSTYPEDOC")))
            Next I

            CBX_SUBDOCTYPE.DisplayMember = "Libelle"
            CBX_SUBDOCTYPE.ValueMember = "ID"
            CBX_SUBDOCTYPE.DataSource = FillStructureCombo("IDSOUSTYPEDOC", "SOUSTYPEDOC", DS.Tables(0))

            CBX_SUBDOCTYPE.SelectedIndex = 0 'On sélectionne tous

        Catch Ex
            Erreur = New FRM_Erreur(ressource.GetString("Error_GettingSubDocTypesList"), Ex.Message & vbCr & Ex.StackTrace, _
                    ressource.GetString("Title_SubDocTypesList"), FRM_Erreur.MessageErreurIcone.Error)
            Erreur.ShowDialog()
            Erreur.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Each list is loaded in its own Try, so a failure on one only shows an error dialog and the
    ''' other lists still load.
    ''' </summary>
    Private Sub InitCombos()
        Dim Erreur As FRM_Erreur
        Dim Ex As Exception
        Dim DS As DataSet
        Dim I As Integer

        'Liste des types de documents
        Try
            DS = webDocType.getDocTypeListe()

            'On traduit le libellé
            For I = 0 To DS.Tables(0).Rows.Count - 1
                DS.Tables(0).Rows(I).Item("LIBELLE") = ressource.GetString(CStr(DS.Tables(0).Rows(I).Item("LIBELLE")))
            Next I

            CBX_DOCTYPE.DisplayMember = "LIBELLE"
            CBX_DOCTYPE.ValueMember = "IDTYPEDOC"
            CBX_DOCTYPE.DataSource = DS.Tables(0)
        Catch Ex
            Erreur = New FRM_Erreur(ressource.GetString("Error_GettingDocTypesList"), Ex.Message & vbCr & Ex.StackTrace, _
                    ressource.GetString("Title_DocTypesList"), FRM_Erreur.MessageErreurIcone.Error)
            Erreur.ShowDialog()
            Erreur.Dispose()
        End Try

        'Liste des sites
        Try
            DS = webSite.getListeCombo(True) 'On récupère la liste des sites avec tous

            CBX_SITE.DisplayMember = "SITE"
            CBX_SITE.ValueMember = "IDSITE"
            CBX_SITE.DataSource = DS.Tables(0)
        Catch Ex
            Erreur = New FRM_Erreur(ressource.GetString("Error_GettingSitesList"), Ex.Message & vbCr & Ex.StackTrace, _
                    ressource.GetString("Title_SitesList"), FRM_Erreur.MessageErreurIcone.Error)
            Erreur.ShowDialog()
            Erreur.Dispose()
        End Try
    End Sub

    Private Sub InitErrorProvider()
        ErrorProvider1.SetError(TBX_NAME, "")
    End Sub

    ''' <summary>
    ''' Checks every rule before returning, so all problems are flagged at once. The per-row
    ''' missing-value message is shown only once, however many rows fail. Free text needs a value in
    ''' the MIN column, and a numeric counter needs min, increment and digit count. Numeric-field
    ''' rows are not checked.
    ''' </summary>
    Private Function VerifChampsObligatoires() As Boolean
        Dim Continuer As Boolean = True
        Dim I As Integer
        Dim TypeCompteur As String
        Dim ValMiseAZero As Boolean = False

        'Nom du format
        If TBX_NAME.Text = "" Then
            ErrorProvider1.SetError(TBX_NAME, ressource.GetString("Various_FieldCompulsory"))
            Continuer = False
        End If

        'Il faut au moins un compteur
        If FPS_FORMAT_Sheet1.RowCount = 0 Then
            MessageBox.Show(ressource.GetString("Error_CounterCompulsory"), ressource.GetString("Title_Format"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Continuer = False
        End If

        For I = 0 To FPS_FORMAT_Sheet1.RowCount - 1
            TypeCompteur = FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_TYPECOMPTEUR).Text

            Select Case TypeCompteur
                Case ressource.GetString("BD_FreeText")
                    If FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_MIN).Value = Nothing Then
                        ValMiseAZero = True
                        Continuer = False
                    End If
                Case ressource.GetString("BD_NumericCounter")
                    If FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_MIN).Value = Nothing Or FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_INCREMENT).Value = Nothing _
                        Or FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_NBDIGIT).Value = Nothing Then

                        ValMiseAZero = True
                        Continuer = False
                    End If
            End Select
        Next I

        If ValMiseAZero Then MessageBox.Show(ressource.GetString("Error_FillValue"), ressource.GetString("Title_Format"), MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Return Continuer
    End Function

    ''' <summary>
    ''' Defines the six grid columns: INDEX and IDCOMPTEUR are hidden, and type, min, increment and
    ''' digit count are visible. The header gives MIN no cell type, because each row sets its own in
    ''' AjouterCompteur and AfficheInfosFormat: text for free text, integers for numeric counters
    ''' and fields.
    ''' </summary>
    Private Sub MiseEnFormeSpread()
        Dim Header(FPS_COL_FORMAT_NBDIGIT) As SpreadColumn

        'Colonne d'index
        Header(FPS_COL_FORMAT_INDEX).HeaderText = "INDEX"
        Header(FPS_COL_FORMAT_INDEX).Visible = False
        Header(FPS_COL_FORMAT_INDEX).Width = Constantes.FPS_COLWIDTH_ID
        Header(FPS_COL_FORMAT_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType

        'Colonne d'IDCompteur
        Header(FPS_COL_FORMAT_IDCOMPTEUR).HeaderText = "IDCOMPTEUR"
        Header(FPS_COL_FORMAT_IDCOMPTEUR).Visible = False
        Header(FPS_COL_FORMAT_IDCOMPTEUR).Width = Constantes.FPS_COLWIDTH_ID
        Header(FPS_COL_FORMAT_IDCOMPTEUR).CellType = New FarPoint.Win.Spread.CellType.NumberCellType

        'Colonne de type de compteur
        Header(FPS_COL_FORMAT_TYPECOMPTEUR).HeaderText = ressource.GetString("Header_Type")
        Header(FPS_COL_FORMAT_TYPECOMPTEUR).Visible = True
        Header(FPS_COL_FORMAT_TYPECOMPTEUR).Width = Constantes.FPS_COLWIDTH_COUNTERTYPE
        Header(FPS_COL_FORMAT_TYPECOMPTEUR).CellType = New FarPoint.Win.Spread.CellType.TextCellType

        'Colonne des valeurs min du compteur
        Header(FPS_COL_FORMAT_MIN).HeaderText = ressource.GetString("Header_MinValue")
        Header(FPS_COL_FORMAT_MIN).Visible = True
        Header(FPS_COL_FORMAT_MIN).Width = Constantes.FPS_COLWIDTH_VALUE
        Header(FPS_COL_FORMAT_MIN).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Dim CellT As New FarPoint.Win.Spread.CellType.NumberCellType
        CellT.DecimalPlaces = 0

        'Colonne des valeurs d'incrément du compteur
        Header(FPS_COL_FORMAT_INCREMENT).HeaderText = ressource.GetString("Header_Increment")
        Header(FPS_COL_FORMAT_INCREMENT).Visible = True
        Header(FPS_COL_FORMAT_INCREMENT).Width = Constantes.FPS_COLWIDTH_VALUE
        Header(FPS_COL_FORMAT_INCREMENT).CellType = CellT
        Header(FPS_COL_FORMAT_INCREMENT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center

        'Colonne du nombre de digit du compteur
        CellT = New FarPoint.Win.Spread.CellType.NumberCellType
        CellT.DecimalPlaces = 0
        Header(FPS_COL_FORMAT_NBDIGIT).HeaderText = ressource.GetString("Header_NbDigit")
        Header(FPS_COL_FORMAT_NBDIGIT).Visible = True
        Header(FPS_COL_FORMAT_NBDIGIT).Width = Constantes.FPS_COLWIDTH_VALUE
        Header(FPS_COL_FORMAT_NBDIGIT).CellType = CellT
        Header(FPS_COL_FORMAT_NBDIGIT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center

        ' Row selection with the range policy allows contiguous row blocks, which the move and
        ' remove handlers rely on through GetSelection(...).Row and RowCount.
        InitSpread(FPS_FORMAT, Header, 0, FarPoint.Win.Spread.OperationMode.Normal, 18, True)

        'Type de compteur non modifiable
        FPS_FORMAT_Sheet1.Columns(FPS_COL_FORMAT_TYPECOMPTEUR).Locked = True

        'Sélection en ligne
        FPS_FORMAT_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row

        'Sélection par plage
        FPS_FORMAT_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Range
    End Sub

    ''' <summary>
    ''' Builds a sample result in grid order. Free text is appended as typed. A numeric counter
    ''' shows its min value padded with zeros to its digit count, e.g. min 7 with 4 digits gives
    ''' "0007". Numeric-field rows add nothing. "FAC-[YEAR]-" followed by that counter gives "FAC-",
    ''' the current year, "-0007".
    ''' </summary>
    Private Sub AfficheExemple()
        Dim Texte As New System.Text.StringBuilder
        Dim I As Integer

        For I = 0 To FPS_FORMAT_Sheet1.RowCount - 1
            Select Case FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_TYPECOMPTEUR).Text
                Case ressource.GetString("BD_FreeText")
                    Texte.Append(FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_MIN).Text)

                Case ressource.GetString("BD_NumericCounter")
                    Texte.Append(Strings.Format(CInt(FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_MIN).Value), New String("0"c, CInt(FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_NBDIGIT).Value))))
            End Select
        Next I

        LBL_EXAMPLE.Text = Texte.ToString.Replace("[YEAR]", System.DateTime.Now.Year.ToString)
    End Sub

    ''' <summary>
    ''' Returns True only when validation passes and the server call neither throws nor answers -1.
    ''' DialogResult tells the caller the outcome: Yes when saved and No when the name already
    ''' exists. Format is replaced by FormatSave after any attempt, so a new format picks up the ID
    ''' returned by the server.
    ''' </summary>
    Private Function EnregistreFormat() As Boolean
        Dim Retour As Boolean = True
        Dim Erreur As FRM_Erreur
        Dim SoapEx As SoapException
        Dim NoRetour As Integer
        Dim InfoErreur As FRM_InfoErreur

        InitErrorProvider()

        'Vérification des champs obligatoires
        If VerifChampsObligatoires() Then
            'Sablier
            DebutAttente()

            MiseAJourClasseFormat()
            ' The copy is taken after the grid has been written into Format, so it holds exactly
            ' what is sent.
            FormatSave = CType(CopyObject(Format), NSDocType.CFormat)

            If Format.IDFormat = 0 Then 'Format inexistant
                Try
                    FormatSave.IDFormat = webDocType.saveFormat(Format, User.IDUser)
                    DialogResult = Windows.Forms.DialogResult.Yes
                Catch SoapEx
                    Erreur = New FRM_Erreur(ressource.GetString("Error_SavingFormat"), SoapEx.Message & vbCr & SoapEx.StackTrace, _
                                            ressource.GetString("Title_Format"), FRM_Erreur.MessageErreurIcone.Error)
                    Erreur.ShowDialog()
                    Erreur.Dispose()
                    Retour = False
                End Try

                ' -1 from saveFormat means a format with the same identity already exists. The ID
                ' is set back to 0, so that Format stays a new format and the next save again
                ' creates it.
                If FormatSave.IDFormat = -1 Then
                    InfoErreur = New FRM_InfoErreur(ressource.GetString("Title_Format"), ressource.GetString("Error_ExistingFormat"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, Mode.Lecture, False)
                    InfoErreur.ShowDialog()
                    InfoErreur.Dispose()

                    FormatSave.IDFormat = 0
                    DialogResult = Windows.Forms.DialogResult.No
                    Retour = False
                End If
            Else 'Modification d'un format existant
                Try
                    NoRetour = webDocType.modifyFormat(Format, User.IDUser)
                    DialogResult = Windows.Forms.DialogResult.Yes
                Catch SoapEx
                    Erreur = New FRM_Erreur(ressource.GetString("Error_ModifyingFormat"), SoapEx.Message & vbCr & SoapEx.StackTrace, _
                                            ressource.GetString("Title_Format"), FRM_Erreur.MessageErreurIcone.Error)
                    Erreur.ShowDialog()
                    Erreur.Dispose()
                    Retour = False
                End Try

                ' NoRetour starts at 0, so only an explicit -1 from modifyFormat reaches this
                ' duplicate branch. An exception leaves it at 0.
                If NoRetour = -1 Then
                    InfoErreur = New FRM_InfoErreur(ressource.GetString("Title_Format"), ressource.GetString("Error_ExistingFormat"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, Mode.Lecture, False)
                    InfoErreur.ShowDialog()
                    InfoErreur.Dispose()

                    DialogResult = Windows.Forms.DialogResult.No
                    Retour = False
                End If
            End If
            If Retour Then Changement = False

            Format = FormatSave

            'Sablier
            FinAttente(False)
        Else
            Retour = False
        End If

        Return Retour
    End Function

    ''' <summary>
    ''' Copies the controls into Format. Each grid row is mapped to its counter through the hidden
    ''' INDEX, and Rang is set to the row position. Example: the counter in array slot 2 shown in
    ''' grid row 0 gets Rang 0. Counters logically deleted by SupprimerCompteur have no row any
    ''' more, so they keep their previous values. Free text comes from the MIN column. A numeric
    ''' field only takes its digit count.
    ''' </summary>
    Private Sub MiseAJourClasseFormat()
        Dim I As Integer
        Dim IDCompteurSpread As Integer

        Format.Nom = TBX_NAME.Text
        Format.IDTypeDoc = CInt(CBX_DOCTYPE.SelectedValue)
        Format.IDSousTypeDoc = CInt(CBX_SUBDOCTYPE.SelectedValue)
        Format.IDSite = CInt(CBX_SITE.SelectedValue)
        Format.Defaut = CHB_DEFAULT.Checked

        For I = 0 To FPS_FORMAT_Sheet1.RowCount - 1
            'Mise à jour des compteurs existants
            IDCompteurSpread = CInt(FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_INDEX).Value)
            Format.Compteurs(IDCompteurSpread).Rang = I

            Select Case Format.Compteurs(IDCompteurSpread).TypeCompteur
                Case NSDocType.CCompteur.TypeDeCompteur.TexteLibre
                    Format.Compteurs(IDCompteurSpread).Texte = CStr(FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_MIN).Value)

                Case NSDocType.CCompteur.TypeDeCompteur.CompteurNumerique
                    Format.Compteurs(IDCompteurSpread).Min = CInt(FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_MIN).Value)
                    Format.Compteurs(IDCompteurSpread).Increment = CInt(FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_INCREMENT).Value)
                    Format.Compteurs(IDCompteurSpread).NbDigit = CInt(FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_NBDIGIT).Value)

                Case NSDocType.CCompteur.TypeDeCompteur.ChampNumerique
                    Format.Compteurs(IDCompteurSpread).NbDigit = CInt(FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_NBDIGIT).Value)
            End Select
        Next I
    End Sub

    ''' <summary>
    ''' If the fetch fails, the error is shown and the controls are filled from the Format already
    ''' held.
    ''' </summary>
    Private Sub AfficheInfosFormat()
        Dim Erreur As FRM_Erreur
        Dim Ex As Exception
        Dim Item As Object

        'Récupération des données sur le serveur
        Try
            Format = webDocType.getInfosFormat(Format.IDFormat)
        Catch Ex
            Erreur = New FRM_Erreur(ressource.GetString("Error_GettingFormatInfo"), Ex.Message & vbCr & Ex.StackTrace, _
                                    ressource.GetString("Title_Format"), FRM_Erreur.MessageErreurIcone.Error)
            Erreur.ShowDialog()
            Erreur.Dispose()
        End Try

        'Nom du format
        TBX_NAME.Text = Format.Nom

        'Si le format est celui par défaut
        CHB_DEFAULT.Checked = Format.Defaut

        'On sélectionne le type de doc
        For Each Item In CBX_DOCTYPE.Items
            ' Combos are selected by trying each item in turn until its value matches. With no
            ' match, the last item stays selected.
            CBX_DOCTYPE.SelectedItem = Item
            If CBX_DOCTYPE.SelectedValue = Format.IDTypeDoc Then Exit For
        Next

        'On sélectionne le sous type de doc
        For Each Item In CBX_SUBDOCTYPE.Items
            CBX_SUBDOCTYPE.SelectedItem = Item
            If CBX_SUBDOCTYPE.SelectedValue = Format.IDSousTypeDoc Then Exit For
        Next

        'On sélectionne le site
        For Each Item In CBX_SITE.Items
            CBX_SITE.SelectedItem = Item
            If CBX_SITE.SelectedValue = Format.IDSite Then Exit For
        Next

        'Remplissage du spread
        If Format.Compteurs IsNot Nothing Then
            ' INDEX is set to the array position, and every state starts as Inchange, since the
            ' rows mirror the server data.
            ReDim EtatsCompteurs(Format.Compteurs.GetUpperBound(0))

            FPS_FORMAT_Sheet1.RowCount = Format.Compteurs.GetUpperBound(0) + 1
            For I As Integer = 0 To Format.Compteurs.GetUpperBound(0)
                EtatsCompteurs(I) = Etat.Inchange

                FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_INDEX).Value = I
                FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_IDCOMPTEUR).Value = Format.Compteurs(I).IDCompteur

                Select Case Format.Compteurs(I).TypeCompteur
                    Case NSDocType.CCompteur.TypeDeCompteur.TexteLibre
                        FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_TYPECOMPTEUR).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                        FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_TYPECOMPTEUR).Value = ressource.GetString("BD_FreeText")
                        ' A free-text value sits in the MIN cell merged across the following
                        ' columns, so there is room for the text.
                        FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_MIN).ColumnSpan = 4
                        FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_MIN).Value = Format.Compteurs(I).Texte

                    Case NSDocType.CCompteur.TypeDeCompteur.CompteurNumerique
                        Dim CellT As New FarPoint.Win.Spread.CellType.NumberCellType
                        CellT.DecimalPlaces = 0
                        FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_MIN).CellType = CellT
                        FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_TYPECOMPTEUR).Value = ressource.GetString("BD_NumericCounter")
                        FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_MIN).Value = CType(Format.Compteurs(I), NSDocType.CCompteur).Min
                        FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_INCREMENT).Value = CType(Format.Compteurs(I), NSDocType.CCompteur).Increment
                        FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_NBDIGIT).Value = CType(Format.Compteurs(I), NSDocType.CCompteur).NbDigit

                    ' A numeric field shows min and increment as locked zeros, so only its digit
                    ' count can be edited.
                    Case NSDocType.CCompteur.TypeDeCompteur.ChampNumerique
                        Dim CellT As New FarPoint.Win.Spread.CellType.NumberCellType
                        CellT.DecimalPlaces = 0
                        FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_MIN).CellType = CellT
                        FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_TYPECOMPTEUR).Value = ressource.GetString("BD_NumericField")
                        FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_MIN).Value = 0
                        FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_INCREMENT).Locked = True
                        FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_MIN).Locked = True
                        FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_INCREMENT).Value = 0
                        FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_NBDIGIT).Value = CType(Format.Compteurs(I), NSDocType.CCompteur).NbDigit

                End Select
            Next I
        End If
        AfficheExemple()
    End Sub

    ''' <summary>
    ''' Removes an entry not yet saved from Format.Compteurs and EtatsCompteurs, and renumbers the
    ''' INDEX cells that point past it. Example with 3 counters and index 1: the row with INDEX 2
    ''' becomes 1, slot 1 gets the old slot 2 and both arrays shrink to upper bound 1. A single
    ''' entry leaves both arrays as Nothing. ChargementEnCours is raised so that the INDEX edits do
    ''' not count as user changes.
    ''' </summary>
    Private Sub RetireCompteurTableau(ByVal index As Integer)
        Dim I As Integer

        ChargementEnCours = True

        For I = 0 To FPS_FORMAT_Sheet1.RowCount - 1
            If FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_INDEX).Value > index Then
                FPS_FORMAT_Sheet1.Cells(I, FPS_COL_FORMAT_INDEX).Value -= 1
            End If
        Next I

        For I = index + 1 To Format.Compteurs.GetUpperBound(0)
            Format.Compteurs(I - 1) = Format.Compteurs(I)
            EtatsCompteurs(I - 1) = EtatsCompteurs(I)
        Next I

        If Format.Compteurs.GetUpperBound(0) > 0 Then
            ReDim Preserve Format.Compteurs(Format.Compteurs.GetUpperBound(0) - 1)
        Else
            Format.Compteurs = Nothing
        End If

        If EtatsCompteurs.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsCompteurs(EtatsCompteurs.GetUpperBound(0) - 1)
        Else
            EtatsCompteurs = Nothing
        End If

        ChargementEnCours = False
    End Sub

    ''' <summary>
    ''' Appends the counter at the end of Format.Compteurs and adds a grid row whose INDEX is that
    ''' new slot. ReDim Preserve also sizes EtatsCompteurs when it is still Nothing, as with a new
    ''' format. The new entry is marked Change.
    ''' </summary>
    Private Sub AjouterCompteur(ByVal Compteur As NSDocType.CCompteur)
        Dim IndexTableau As Integer
        Dim IndexSpread As Integer

        'Ajout dans le tableau de compteurs du format
        If Format.Compteurs Is Nothing Then
            ReDim Format.Compteurs(0)
        Else
            ReDim Preserve Format.Compteurs(Format.Compteurs.GetUpperBound(0) + 1)
        End If
        Format.Compteurs(Format.Compteurs.GetUpperBound(0)) = Compteur

        'Mise à jour du spread
        ReDim Preserve EtatsCompteurs(Format.Compteurs.GetUpperBound(0))
        EtatsCompteurs(Format.Compteurs.GetUpperBound(0)) = Etat.Change

        IndexTableau = Format.Compteurs.GetUpperBound(0)
        IndexSpread = FPS_FORMAT_Sheet1.RowCount
        FPS_FORMAT_Sheet1.RowCount += 1

        FPS_FORMAT_Sheet1.Cells(IndexSpread, FPS_COL_FORMAT_INDEX).Value = IndexTableau
        FPS_FORMAT_Sheet1.Cells(IndexSpread, FPS_COL_FORMAT_IDCOMPTEUR).Value = Format.Compteurs(IndexTableau).IDCompteur
        Select Case Compteur.TypeCompteur
            Case NSDocType.CCompteur.TypeDeCompteur.TexteLibre
                FPS_FORMAT_Sheet1.Cells(IndexSpread, FPS_COL_FORMAT_TYPECOMPTEUR).CellType = New FarPoint.Win.Spread.CellType.TextCellType
                FPS_FORMAT_Sheet1.Cells(IndexSpread, FPS_COL_FORMAT_TYPECOMPTEUR).Value = ressource.GetString("BD_FreeText")
                ' The MIN cell is merged as in AfficheInfosFormat and is left empty, so validation
                ' will require text.
                FPS_FORMAT_Sheet1.Cells(IndexSpread, FPS_COL_FORMAT_MIN).ColumnSpan = 4

            Case NSDocType.CCompteur.TypeDeCompteur.CompteurNumerique
                Dim CellT As New FarPoint.Win.Spread.CellType.NumberCellType
                CellT.DecimalPlaces = 0
                FPS_FORMAT_Sheet1.Cells(IndexSpread, FPS_COL_FORMAT_MIN).CellType = CellT
                FPS_FORMAT_Sheet1.Cells(IndexSpread, FPS_COL_FORMAT_TYPECOMPTEUR).Value = ressource.GetString("BD_NumericCounter")

            Case NSDocType.CCompteur.TypeDeCompteur.ChampNumerique
                Dim CellT As New FarPoint.Win.Spread.CellType.NumberCellType
                CellT.DecimalPlaces = 0
                FPS_FORMAT_Sheet1.Cells(IndexSpread, FPS_COL_FORMAT_MIN).CellType = CellT
                FPS_FORMAT_Sheet1.Cells(IndexSpread, FPS_COL_FORMAT_TYPECOMPTEUR).Value = ressource.GetString("BD_NumericField")
                ' Unlike AfficheInfosFormat, the MIN cell stays editable here; only the increment
                ' is fixed at 0 and locked.
                FPS_FORMAT_Sheet1.Cells(IndexSpread, FPS_COL_FORMAT_INCREMENT).Value = 0
                FPS_FORMAT_Sheet1.Cells(IndexSpread, FPS_COL_FORMAT_INCREMENT).Locked = True
        End Select

        ChangementCompteurs = True
        Changement = True
    End Sub

    ''' <summary>
    ''' A counter with IDCompteur 0 has never been saved and is removed from the arrays. A saved
    ''' counter stays in Format.Compteurs with TypeCompteur 0 and state Change, so it is still sent
    ''' with the format. The caller removes its grid row in both cases.
    ''' </summary>
    Private Sub SupprimerCompteur(ByVal index As Integer)
        If Format.Compteurs(index).IDCompteur = 0 Then
            RetireCompteurTableau(index)
        Else
            Format.Compteurs(index).TypeCompteur = 0 'Suppression logique
            EtatsCompteurs(index) = Etat.Change

            ChangementCompteurs = True
            Changement = True
        End If
    End Sub

    Private Sub AfficheIcones()
        'Affiche icônes du menu popup
        AjouteIcones(CTXMNU_FORMAT, MenuExtender1)
    End Sub

    ''' <summary>
    ''' ID of the current Format as text; after a successful creation, it is the ID returned by
    ''' saveFormat.
    ''' </summary>
    Public ReadOnly Property GetFormatID() As String
        Get
            Return CStr(Format.IDFormat)
        End Get
    End Property

    Public ReadOnly Property GetFormatName() As String
        Get
            Return Format.Nom
        End Get
    End Property

    ''' <summary>
    ''' Displayed text of the document type combo, i.e. the translated label, not the ID.
    ''' </summary>
    Public ReadOnly Property GetTypeDoc() As String
        Get
            Return CBX_DOCTYPE.Text
        End Get
    End Property
End Class
