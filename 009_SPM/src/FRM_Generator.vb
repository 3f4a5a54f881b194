' Builds every combination of a row pattern that the user lays out in a FarPoint Spread grid and
' lists the results in LSB_RESULTAT. Each row is fixed text, a numeric counter (min, max, digit
' count) or a one-letter alphabetic counter (min, max). The context menu adds, removes and
' reorders rows. Generate runs VerifInfos, multiplies the counter ranges, asks for confirmation
' above 100000, and then calls GenerateLocalisations. That method loads the rows into
' TableauCompteurs and advances them like an odometer through IncrementeCompteur until every
' counter is back at its minimum. Add is enabled only after a full generation; it then sets
' DialogResult to Yes and closes the form.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Public Class FRM_Generator

    ''' <summary>
    ''' Raised once for each string added to LSB_RESULTAT during generation, just before the
    ''' DoEvents call.
    ''' </summary>
    Public Event ElementAjoute()
    ''' <summary>
    ''' Holds one Compteur per grid row, at the same index as the row. GenerateLocalisations
    ''' rebuilds it on every generation, and IncrementeCompteur reads and changes it.
    ''' </summary>
    Private TableauCompteurs() As Compteur
    ''' <summary>
    ''' While True, CellChanged ignores edits, so grid setup in Load does not run the digit-count
    ''' logic.
    ''' </summary>
    Private ChargementEnCours As Boolean

    Public Sub New(ByVal Titre As String)
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        'Ajoutez une initialisation quelconque après l'appel InitializeComponent()
        Me.Text = Titre

    End Sub

    ''' <summary>
    ''' Requires MdiParent to be set first, because Me.MdiParent.MdiChildren is dereferenced. If
    ''' another FRM_Generator is already open, this instance is disposed, the other one is
    ''' activated, and False is returned. Otherwise the form is shown and True is returned.
    ''' </summary>
    Public Function open() As Boolean

        Dim frm As Form
        For Each frm In Me.MdiParent.MdiChildren
            ' The IsNot Me test keeps this instance from matching itself.
            If TypeOf frm Is FRM_Generator And frm IsNot Me Then
                Me.Dispose()
                frm.Activate()
                ' Exit Function leaves the Boolean result at its default, False.
                Exit Function
            End If
        Next frm
        frm = Nothing
        'Show the form and return true.
        Me.Show()
        Return True

    End Function

    'Lors du chargement du formulaire
    Private Sub FRM_Generator_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The flag is raised before any grid setup and lowered only after MiseEnFormeSpread has
        ' finished.
        ChargementEnCours = True
        InitStyle(Me)
        InitMenuExtender(MenuExtender1)
        AfficheIcones()
        MiseEnFormeSpread()
        ChargementEnCours = False

    End Sub

    'Lors d'un clic sur le bouton GENERATE
    Private Sub BTN_GENERATE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_GENERATE.Click

        ' Starts at 0. The first counter row sets it and each later counter row multiplies it.
        ' Text rows are skipped, so alpha A..C with numeric 1..10 gives 3 × 10 = 30. With only
        ' text rows it stays 0, yet generation still emits one string.
        Dim NB_TotalElment As Long
        Dim NB_ValeursPossibles As Long
        Dim NB_ElementsGeneres As Long

        If VerifInfos() Then

            ' Add stays disabled while the list is being rebuilt; GenerateLocalisations enables it
            ' again at the end.
            BTN_ADD.Enabled = False
            LSB_RESULTAT.Items.Clear()
            For cpt As Integer = 0 To FPS_GENERATOR_Sheet1.RowCount - 1
                Select Case FPS_GENERATOR_Sheet1.Cells(cpt, 0).Value
                    Case ressource.GetString("Generator_AlphaCounter")
                        ' Range size comes from character codes, for example A to E gives 69 - 65
                        ' + 1 = 5 letters.
                        NB_ValeursPossibles = CLng(Asc(FPS_GENERATOR_Sheet1.Cells(cpt, 2).Value) - Asc(FPS_GENERATOR_Sheet1.Cells(cpt, 1).Value) + 1)
                        If NB_TotalElment = 0 Then
                            NB_TotalElment = NB_ValeursPossibles
                        Else
                            NB_TotalElment *= NB_ValeursPossibles
                        End If
                    Case ressource.GetString("Generator_NumericCounter")
                        ' Numeric range size is inclusive, for example 5 to 12 gives 12 - 5 + 1 =
                        ' 8 values.
                        NB_ElementsGeneres = CInt(FPS_GENERATOR_Sheet1.Cells(cpt, 2).Value) - CInt(FPS_GENERATOR_Sheet1.Cells(cpt, 1).Value) + 1
                        If NB_TotalElment = 0 Then
                            NB_TotalElment = NB_ElementsGeneres
                        Else
                            NB_TotalElment *= NB_ElementsGeneres
                        End If
                End Select
            Next cpt

            If NB_TotalElment > 100000 Then
                ' The "%" in the resource message is replaced by the computed total, and answering
                ' No cancels generation.
                If MessageBox.Show(ressource.GetString("Generator_AskToGenerate").Replace("%", NB_TotalElment), ressource.GetString("Title_Generation"), MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
            GenerateLocalisations(NB_TotalElment)

        End If

    End Sub

    'Lors d'un clic sur le bouton pour l'ajout
    Private Sub BTN_ADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_ADD.Click

        ' The generated strings stay in LSB_RESULTAT after the form closes with DialogResult Yes.
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()

    End Sub

    'Ajout d'une zone de saisie de texte fixe
    Private Sub CTXMNU_ADD_TEXT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_ADD_TEXT.Click

        Dim txtcell1 As FarPoint.Win.Spread.CellType.TextCellType

        ' Each add handler appends one row at the end. Column 0 holds the type label, and the
        ' other columns hold values.
        FPS_GENERATOR_Sheet1.RowCount += 1

        txtcell1 = New FarPoint.Win.Spread.CellType.TextCellType
        FPS_GENERATOR_Sheet1.Cells(FPS_GENERATOR_Sheet1.RowCount - 1, 1).CellType = txtcell1

        ' Every other handler identifies a row's kind by comparing column 0 with these same
        ' resource strings, so the label must match them exactly.
        FPS_GENERATOR_Sheet1.Cells(FPS_GENERATOR_Sheet1.RowCount - 1, 0).Value = ressource.GetString("Generator_Text")

        ' The text cell spans columns 1 to 3, so a text row has no separate max or digit count.
        ' Generation uses the column 1 value as both bounds.
        FPS_GENERATOR_Sheet1.Cells(FPS_GENERATOR_Sheet1.RowCount - 1, 1).ColumnSpan = 3
        FPS_GENERATOR_Sheet1.Cells(FPS_GENERATOR_Sheet1.RowCount - 1, 1).BackColor = Color.AliceBlue
        ' Generate is enabled once at least one row exists; CTXMNU_REMOVE disables it again when
        ' the grid empties.
        BTN_GENERATE.Enabled = True

    End Sub

    'Ajout d'un compteur numérique
    Private Sub CTXMNU_ADD_NUMCOUNTER_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_ADD_NUMERICCOUNTER.Click

        Dim MaxCellType As FarPoint.Win.Spread.CellType.NumberCellType
        Dim MinCellType As FarPoint.Win.Spread.CellType.NumberCellType

        FPS_GENERATOR_Sheet1.RowCount += 1

        ' Min and max accept whole numbers only, which matches the CInt conversions done during
        ' counting and generation.
        MinCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        MinCellType.DecimalPlaces = 0
        FPS_GENERATOR_Sheet1.Cells(FPS_GENERATOR_Sheet1.RowCount - 1, 1).CellType = MinCellType

        MaxCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        MaxCellType.DecimalPlaces = 0
        FPS_GENERATOR_Sheet1.Cells(FPS_GENERATOR_Sheet1.RowCount - 1, 2).CellType = MaxCellType

        FPS_GENERATOR_Sheet1.Cells(FPS_GENERATOR_Sheet1.RowCount - 1, 0).Value = ressource.GetString("Generator_NumericCounter")

        FPS_GENERATOR_Sheet1.Cells(FPS_GENERATOR_Sheet1.RowCount - 1, 1).BackColor = Color.AliceBlue
        FPS_GENERATOR_Sheet1.Cells(FPS_GENERATOR_Sheet1.RowCount - 1, 2).BackColor = Color.AliceBlue
        ' Column 3 (digit count) keeps the column-wide integer cell type and is filled by
        ' CellChanged when the max is entered.
        FPS_GENERATOR_Sheet1.Cells(FPS_GENERATOR_Sheet1.RowCount - 1, 3).BackColor = Color.AliceBlue
        BTN_GENERATE.Enabled = True

    End Sub

    'Ajout d'un compteur alphabetique
    Private Sub CTXMNU_ADD_ALPHACOUNTER_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_ADD_ALPHACOUNTER.Click

        Dim MaxCellType As FarPoint.Win.Spread.CellType.TextCellType
        Dim MinCellType As FarPoint.Win.Spread.CellType.TextCellType

        FPS_GENERATOR_Sheet1.RowCount += 1

        ' One alphabetic character per cell keeps Asc and Chr in counting and incrementing working
        ' on a single letter.
        MinCellType = New FarPoint.Win.Spread.CellType.TextCellType
        MinCellType.CharacterSet = CharacterSet.Alpha
        MinCellType.MaxLength = 1
        FPS_GENERATOR_Sheet1.Cells(FPS_GENERATOR_Sheet1.RowCount - 1, 1).CellType = MinCellType

        MaxCellType = New FarPoint.Win.Spread.CellType.TextCellType
        MaxCellType.CharacterSet = CharacterSet.Alpha
        MaxCellType.MaxLength = 1
        FPS_GENERATOR_Sheet1.Cells(FPS_GENERATOR_Sheet1.RowCount - 1, 2).CellType = MaxCellType

        FPS_GENERATOR_Sheet1.Cells(FPS_GENERATOR_Sheet1.RowCount - 1, 0).Value = ressource.GetString("Generator_AlphaCounter")

        FPS_GENERATOR_Sheet1.Cells(FPS_GENERATOR_Sheet1.RowCount - 1, 1).BackColor = Color.AliceBlue
        FPS_GENERATOR_Sheet1.Cells(FPS_GENERATOR_Sheet1.RowCount - 1, 2).BackColor = Color.AliceBlue
        BTN_GENERATE.Enabled = True

    End Sub

    'Suppression d'une ligne
    Private Sub CTXMNU_REMOVE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_REMOVE.Click

        ' Collects the indexes of selected rows. They are then removed from the highest index
        ' down, so each removal leaves the indexes still to remove unchanged.
        Dim Liste As New ArrayList
        Dim i As Integer

        For i = 0 To FPS_GENERATOR_Sheet1.RowCount - 1
            If FPS_GENERATOR_Sheet1.IsSelected(i, -1) Then Liste.Add(i)
        Next i

        Liste.Sort()

        For i = Liste.Count - 1 To 0 Step -1
            FPS_GENERATOR_Sheet1.Rows(CInt(Liste(i))).Remove()
        Next

        ' With no rows left, Generate is disabled again.
        If FPS_GENERATOR_Sheet1.RowCount = 0 Then BTN_GENERATE.Enabled = False

    End Sub

    'Monter une ligne
    Private Sub CTXMNU_UP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_UP.Click

        Dim Lig As Integer

        ' Ascending order lets a block move as a unit: with rows 2 and 3 selected, 2 swaps with 1,
        ' then 3 swaps with 2, leaving the block at 1 and 2. CellClick disables this item when row
        ' 0 is selected, which keeps Lig - 1 from reaching -1.
        For Lig = 0 To FPS_GENERATOR_Sheet1.RowCount - 1
            If FPS_GENERATOR_Sheet1.IsSelected(Lig, -1) Then
                FPS_GENERATOR_Sheet1.SwapRange(Lig, 0, Lig - 1, 0, 1, FPS_GENERATOR_Sheet1.ColumnCount, False)
            End If
        Next Lig
        FPS_GENERATOR_Sheet1.ClearSelection()

    End Sub

    'Descendre une ligne
    Private Sub CTXMNU_DOWN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_DOWN.Click

        Dim Lig As Integer

        ' Descending order moves a selected block down as a unit. CellClick disables this item
        ' when the last row is selected, so Lig + 1 stays inside the grid.
        For Lig = FPS_GENERATOR_Sheet1.RowCount - 1 To 0 Step -1
            If FPS_GENERATOR_Sheet1.IsSelected(Lig, -1) Then
                FPS_GENERATOR_Sheet1.SwapRange(Lig, 0, Lig + 1, 0, 1, FPS_GENERATOR_Sheet1.ColumnCount, False)
            End If
        Next Lig
        FPS_GENERATOR_Sheet1.ClearSelection()

    End Sub

    'Lors d'un clic sur une ligne de spread
    Private Sub FPS_GENERATOR_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_GENERATOR.CellClick

        ' Right-clicking a row outside the selection selects just that row, so the context menu
        ' acts on it. Right-clicking inside an existing selection keeps the multi-row selection.
        If e.Button = Windows.Forms.MouseButtons.Right And Not e.ColumnHeader Then
            If Not FPS_GENERATOR_Sheet1.IsSelected(e.Row, -1) Then
                FPS_GENERATOR_Sheet1.ClearSelection()
                FPS_GENERATOR_Sheet1.ActiveRowIndex = e.Row
                FPS_GENERATOR_Sheet1.AddSelection(e.Row, -1, 1, -1)
            End If
        End If
        ' Up and Down are disabled whenever the selection includes the first or last row
        ' respectively, which bounds the swaps in the move handlers.
        If CTXMNU_REMOVE.Visible And Not e.ColumnHeader Then CTXMNU_REMOVE.Enabled = True
        If CTXMNU_UP.Visible Then CTXMNU_UP.Enabled = Not FPS_GENERATOR_Sheet1.IsSelected(0, -1)
        If CTXMNU_DOWN.Visible Then CTXMNU_DOWN.Enabled = Not FPS_GENERATOR_Sheet1.IsSelected(FPS_GENERATOR_Sheet1.RowCount - 1, -1)

    End Sub

    'Lors d'un changement de valeur
    Private Sub FPS_GENERATOR_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_GENERATOR_Sheet1.CellChanged

        If ChargementEnCours = False Then
            ' Only an edit to the max of a numeric counter row recomputes that row's digit count.
            If e.Column = 2 And FPS_GENERATOR_Sheet1.Cells(e.Row, 0).Value = ressource.GetString("Generator_NumericCounter") Then
                If FPS_GENERATOR_Sheet1.Cells(e.Row, 2).Text <> "" Then
                    ' Digit count defaults to the length of the maximum: 250 gives 3, so 7 is
                    ' later written "007". This reads the maximum cell of the changed row.
                    FPS_GENERATOR_Sheet1.Cells(e.Row, 3).Value = Len(FPS_GENERATOR_Sheet1.Cells(e.Row, 2).Text)
                Else
                    ' An empty max clears the digit count, which VerifInfos then reports as a
                    ' missing value.
                    FPS_GENERATOR_Sheet1.Cells(e.Row, 3).Value = ""
                End If
            End If
        End If

    End Sub

    'LORS D'UN DRAG AND DROP
    Private Sub FPS_GENERATOR_DragDropBlock(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.DragDropBlockEventArgs) Handles FPS_GENERATOR.DragDropBlock

        ' The control's own move is cancelled and redone by hand: insert blank rows, copy the
        ' block into them, then delete the originals. A column argument of -1 addresses whole
        ' rows.
        Dim RowCount As Integer = e.RowEnd - e.RowBegin + 1
        e.Cancel = True
        If (e.DestinationRowBegin < e.RowBegin) Then
            ' Example of moving up: rows 5-6 dragged to row 2 give two blank rows at 2. The
            ' originals shift to 7-8, which is why the copy and delete use RowBegin + RowCount.
            FPS_GENERATOR_Sheet1.Rows.Add(e.DestinationRowBegin, RowCount)
            FPS_GENERATOR_Sheet1.CopyRange(e.RowBegin + RowCount, -1, e.DestinationRowBegin, -1, RowCount, -1, False)
            FPS_GENERATOR_Sheet1.Rows.Remove((e.RowBegin + RowCount), RowCount)
        Else
            ' Example of moving down: rows 1-2 dragged to 4-5 are copied into new rows 6-7.
            ' Deleting rows 1-2 then shifts the copies up to 4-5.
            FPS_GENERATOR_Sheet1.Rows.Add(e.DestinationRowEnd + 1, RowCount)
            FPS_GENERATOR_Sheet1.CopyRange(e.RowBegin, -1, e.DestinationRowEnd + 1, -1, RowCount, -1, False)
            FPS_GENERATOR_Sheet1.Rows.Remove(e.RowBegin, RowCount)
        End If

    End Sub

    'MISE EN FORME DU SPREAD
    Private Sub MiseEnFormeSpread()

        ' Column layout shared by every handler, which use the literal indexes: 0 type, 1 min, 2
        ' max, 3 digit count.
        Const COLONNE_TYPE As Integer = 0
        Const COLONNE_VALEUR_MIN As Integer = 1
        Const COLONNE_VALEUR_MAX As Integer = 2
        Const COLONNE_LIGNE_VALEUR As Integer = 3

        ' VB upper bound 3 gives four columns, indexes 0 to 3.
        Dim Colonnes(3) As SpreadColumn

        'Premiere colonne = Type
        Colonnes(COLONNE_TYPE).HeaderText = ressource.GetString("Header_Type")
        Colonnes(COLONNE_TYPE).Visible = True
        Colonnes(COLONNE_TYPE).Width = 150
        Colonnes(COLONNE_TYPE).CellType = New FarPoint.Win.Spread.CellType.TextCellType

        'Deuxieme colonne = Valeur min
        Colonnes(COLONNE_VALEUR_MIN).HeaderText = ressource.GetString("Header_MinValue")
        Colonnes(COLONNE_VALEUR_MIN).Visible = True
        Colonnes(COLONNE_VALEUR_MIN).Width = 75
        Colonnes(COLONNE_VALEUR_MIN).HAlign = CellHorizontalAlignment.Center
        'Troisieme colonne = Valeur max
        Colonnes(COLONNE_VALEUR_MAX).HeaderText = ressource.GetString("Header_MaxValue")
        Colonnes(COLONNE_VALEUR_MAX).Visible = True
        Colonnes(COLONNE_VALEUR_MAX).Width = 75
        Colonnes(COLONNE_VALEUR_MAX).HAlign = CellHorizontalAlignment.Center
        'Quatrieme colonne = nbre de chiffre
        Colonnes(COLONNE_LIGNE_VALEUR).HeaderText = ressource.GetString("Header_NbDigit")
        Colonnes(COLONNE_LIGNE_VALEUR).Visible = True
        Colonnes(COLONNE_LIGNE_VALEUR).Width = 75
        Dim MaskeNbDigit As New FarPoint.Win.Spread.CellType.NumberCellType
        MaskeNbDigit.DecimalPlaces = 0
        Colonnes(COLONNE_LIGNE_VALEUR).CellType = MaskeNbDigit
        Colonnes(COLONNE_LIGNE_VALEUR).HAlign = CellHorizontalAlignment.Center

        InitSpread(FPS_GENERATOR, Colonnes, 0, OperationMode.Normal, 18, True)

        ' Locking column 0 keeps users from altering the type labels that identify each row.
        FPS_GENERATOR_Sheet1.Columns(0).Locked = True
        ' Whole-row selection over ranges supplies the multi-row selections that remove, move and
        ' drag work on.
        FPS_GENERATOR_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        FPS_GENERATOR_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Range

    End Sub

    ''' <summary>
    ''' Counting starts with every Valeur at BorneMin. Each pass concatenates all current values,
    ''' adds the string, and advances the last row with carry toward row 0. Example: text X, alpha
    ''' A..B, numeric 1..2 with 2 digits gives XA01, XA02, XB01, XB02. After that every counter
    ''' wraps back to its minimum and the loop stops.
    ''' </summary>
    Private Sub GenerateLocalisations(ByVal NBElements As Long)

        Dim i As String
        ReDim TableauCompteurs(FPS_GENERATOR_Sheet1.RowCount - 1)
        For cpt As Integer = 0 To TableauCompteurs.GetUpperBound(0)
            Select Case FPS_GENERATOR_Sheet1.Cells(cpt, 0).Value
                Case ressource.GetString("Generator_Text")
                    ' Text rows get identical bounds, so their value never changes and always
                    ' equals BorneMin in the stop test.
                    TableauCompteurs(cpt).Type = "T"
                    TableauCompteurs(cpt).BorneMin = FPS_GENERATOR_Sheet1.Cells(cpt, 1).Value
                    TableauCompteurs(cpt).BorneMax = FPS_GENERATOR_Sheet1.Cells(cpt, 1).Value
                    TableauCompteurs(cpt).Valeur = TableauCompteurs(cpt).BorneMin

                Case ressource.GetString("Generator_AlphaCounter")
                    TableauCompteurs(cpt).Type = "AC"
                    TableauCompteurs(cpt).BorneMin = FPS_GENERATOR_Sheet1.Cells(cpt, 1).Value
                    TableauCompteurs(cpt).BorneMax = FPS_GENERATOR_Sheet1.Cells(cpt, 2).Value
                    TableauCompteurs(cpt).Valeur = TableauCompteurs(cpt).BorneMin
                Case ressource.GetString("Generator_NumericCounter")
                    TableauCompteurs(cpt).Type = "NC"
                    ' Numeric bounds are stored as integer text such as "12", so the equality
                    ' tests in IncrementeCompteur compare matching integer strings.
                    TableauCompteurs(cpt).BorneMin = CInt(FPS_GENERATOR_Sheet1.Cells(cpt, 1).Value)
                    TableauCompteurs(cpt).BorneMax = CInt(FPS_GENERATOR_Sheet1.Cells(cpt, 2).Value)
                    TableauCompteurs(cpt).Valeur = TableauCompteurs(cpt).BorneMin
            End Select
        Next cpt

        Dim MonFormulaire As New FRM_Progress(ressource.GetString("Generator_Generator"), 0, NBElements - 1, 0, 1, ressource.GetString("Generator_GenerationInProgress"), Me)

        MonFormulaire.MdiParent = Me.MdiParent
        MonFormulaire.Show()
        ' DoEvents lets the progress form appear before the loop starts.
        Application.DoEvents()

        LSB_RESULTAT.SuspendLayout()
        Dim ChaqueCompteurADejaEteTraite As Boolean = False
        ' The exit test runs only after a string has been added, so at least one element is always
        ' produced.
        Do While ChaqueCompteurADejaEteTraite = False
            i = ""
            For cpt As Integer = 0 To TableauCompteurs.GetUpperBound(0)
                Select Case TableauCompteurs(cpt).Type
                    Case "T"
                        i &= TableauCompteurs(cpt).Valeur
                    Case "AC"
                        i &= TableauCompteurs(cpt).Valeur
                    Case "NC"
                        ' The mask is as many zeros as column 3 says. A value longer than the mask
                        ' is written in full rather than cut.
                        i &= Format(CInt(TableauCompteurs(cpt).Valeur), New String("0", FPS_GENERATOR_Sheet1.Cells(cpt, 3).Value))
                End Select
            Next cpt
            ' Called with the last index, so the last row changes fastest.
            IncrementeCompteur(TableauCompteurs.GetUpperBound(0))
            LSB_RESULTAT.Items.Add(i)
            RaiseEvent ElementAjoute()
            ' DoEvents after each element keeps the interface responsive during long generations.
            Application.DoEvents()
            ChaqueCompteurADejaEteTraite = True
            For cpt As Integer = 0 To TableauCompteurs.GetUpperBound(0)
                ' The full state returns to the initial one only after all NBElements
                ' combinations, because the carry out of row 0 is dropped.
                If TableauCompteurs(cpt).Valeur <> TableauCompteurs(cpt).BorneMin Then ChaqueCompteurADejaEteTraite = False
            Next cpt
        Loop
        LSB_RESULTAT.ResumeLayout()
        BTN_ADD.Enabled = True
        MonFormulaire.Close()


    End Sub

    'INCREMENTER LES COMPTEURS
    Private Sub IncrementeCompteur(ByVal i As Integer)

        ' Text rows change nothing and pass the carry to the previous row. A counter at its max
        ' resets to its min and carries left; otherwise it advances one step. A carry out of row 0
        ' is discarded.
        Select Case TableauCompteurs(i).Type
            Case "T"
                If i <> 0 Then IncrementeCompteur(i - 1)

            Case "AC"
                If TableauCompteurs(i).Valeur = TableauCompteurs(i).BorneMax Then
                    TableauCompteurs(i).Valeur = TableauCompteurs(i).BorneMin
                    If Not i = 0 Then IncrementeCompteur(i - 1)
                Else
                    ' Advances one character code, for example A becomes B.
                    TableauCompteurs(i).Valeur = Chr(Asc(TableauCompteurs(i).Valeur) + 1)
                End If

            Case "NC"
                If TableauCompteurs(i).Valeur = TableauCompteurs(i).BorneMax Then
                    TableauCompteurs(i).Valeur = TableauCompteurs(i).BorneMin
                    If Not i = 0 Then IncrementeCompteur(i - 1)
                Else
                    ' The text value is converted for the addition and stored back as text, for
                    ' example "7" becomes "8".
                    TableauCompteurs(i).Valeur += 1
                End If
        End Select

    End Sub

    'VERIFICATION QUE LES INFORMATIONS NECESSAIRES ONT ETE SAISIES
    Private Function VerifInfos() As Boolean

        ' Runs two independent passes, one for empty fields and one for min above max. Each pass
        ' shows at most one warning, so both can appear. Returns False if either pass failed.
        Dim Erreur As Integer
        Dim VerifC As Boolean = True

        Erreur = 0
        For cpt As Integer = 0 To FPS_GENERATOR_Sheet1.RowCount - 1

            Select Case FPS_GENERATOR_Sheet1.Cells(cpt, 0).Value
                Case ressource.GetString("Generator_Text")
                    If FPS_GENERATOR_Sheet1.Cells(cpt, 1).Value = "" Then
                        Erreur = -1
                    End If
                Case ressource.GetString("Generator_AlphaCounter")
                    If FPS_GENERATOR_Sheet1.Cells(cpt, 1).Text = "" Or FPS_GENERATOR_Sheet1.Cells(cpt, 2).Text = "" Then
                        Erreur = -1
                    End If
                Case ressource.GetString("Generator_NumericCounter")
                    If FPS_GENERATOR_Sheet1.Cells(cpt, 1).Text = "" Or FPS_GENERATOR_Sheet1.Cells(cpt, 2).Text = "" Or FPS_GENERATOR_Sheet1.Cells(cpt, 3).Text = "" Then
                        Erreur = -1
                    End If
            End Select

        Next cpt

        If Erreur = -1 Then
            Dim Monform As New FRM_InfoErreur(ressource.GetString("Generator_Generator"), ressource.GetString("Generator_FillValue"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, Nothing, False)
            Monform.ShowDialog()
            Monform.Dispose()
            VerifC = False
        End If

        Erreur = 0
        For cpt As Integer = 0 To FPS_GENERATOR_Sheet1.RowCount - 1
            Select Case FPS_GENERATOR_Sheet1.Cells(cpt, 0).Value
                Case ressource.GetString("Generator_AlphaCounter")
                    ' AndAlso keeps Asc from being called on an empty cell, because Asc raises an
                    ' error on an empty string.
                    If FPS_GENERATOR_Sheet1.Cells(cpt, 1).Text <> "" AndAlso FPS_GENERATOR_Sheet1.Cells(cpt, 2).Text <> "" AndAlso Asc(FPS_GENERATOR_Sheet1.Cells(cpt, 1).Value) > Asc(FPS_GENERATOR_Sheet1.Cells(cpt, 2).Value) Then
                        Erreur = -2
                    End If
                Case ressource.GetString("Generator_NumericCounter")
                    If FPS_GENERATOR_Sheet1.Cells(cpt, 1).Value > FPS_GENERATOR_Sheet1.Cells(cpt, 2).Value Then
                        Erreur = -2
                    End If
            End Select
        Next

        If Erreur = -2 Then
            Dim Monform As New FRM_InfoErreur(ressource.GetString("Generator_Generator"), ressource.GetString("Generator_MinMaxValue"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, Nothing, False)
            Monform.ShowDialog()
            Monform.Dispose()
            VerifC = False
        End If

        Return VerifC


    End Function

    'Affichage des icones dans les menus contextuels
    Private Sub AfficheIcones()

        AjouteIcones(CTXMNU_GENERATOR, MenuExtender1)

    End Sub

    ''' <summary>
    ''' Every field is a string, whichever row kind it describes. Type is "T", "AC" or "NC", and
    ''' Valeur is the current position. Because this is a structure held in an array, assignments
    ''' through TableauCompteurs(i) change the element in place.
    ''' </summary>
    Public Structure Compteur

        Public Type As String
        Public BorneMin As String
        Public BorneMax As String
        Public Valeur As String

    End Structure


End Class
