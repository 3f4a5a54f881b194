' Sets up three FarPoint Spread grids on the personal data form: a column-settings grid, a color
' grid and a various-parameters grid. Each grid gets an array of SpreadColumn descriptors that
' InitSpread turns into its columns. MiseEnFormeSpread builds the top-level layouts.
' MiseEnFormeSpreadHierarchique then skins the column-settings sheet and walks its parent rows,
' giving each non-empty child view the same five-column layout. The hierarchical pass only touches
' rows already on FPS_PERSONNAL_DATA_Sheet1 when it is called, so on an empty sheet its loop does
' nothing.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread

Partial Public Class FRM_PersonnalData
    Inherits System.Windows.Forms.Form

#Region "Fields"

#End Region

#Region "Souroutines"

    ''' <summary>
    ''' Builds the three column arrays in turn and hands each to InitSpread; every slot is addressed
    ''' by an FPS_COL_ constant, so those constants must stay inside each array's bounds.
    ''' </summary>
    Private Sub MiseEnFormeSpread()

        Dim TableauDeColonneColor As SpreadColumn()
        Dim TableauDeColonneDiverse As SpreadColumn()

        ' In VB, New SpreadColumn(4) allocates indices 0 to 4, giving five slots for the five
        ' constants used below. Assigning members straight into the slots with no New only works
        ' if SpreadColumn is a value type, because a reference-type slot would start as Nothing.
        Dim TableauDeColonne As SpreadColumn() = New SpreadColumn(4) {}

        ' IDCOLONNE, POIDS and RANG are hidden numeric columns that are still bound through
        ' Champs. Their values stay in each row even though the user sees only HEADER and VISIBLE.
        TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_IDCOLONNE).CellType = New NumberCellType
        TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_IDCOLONNE).Champs = "IDCOLONNE"
        TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_IDCOLONNE).HeaderText = "IDCOLONNE"
        TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_IDCOLONNE).Visible = False

        TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_POIDS).CellType = New NumberCellType
        TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_POIDS).Champs = "POIDS"
        TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_POIDS).HeaderText = "POIDS"
        TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_POIDS).Visible = False

        TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_RANG).CellType = New NumberCellType
        TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_RANG).Champs = "RANG"
        TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_RANG).HeaderText = "RANG"
        TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_RANG).Visible = False

        ' HEADER is locked while VISIBLE is not, so the checkbox is the only visible cell the user
        ' can change in this grid.
        TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_HEADER).CellType = New TextCellType
        TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_HEADER).Champs = "HEADER"
        TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_HEADER).HAlign = CellHorizontalAlignment.Left
        TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_HEADER).HeaderText = ressource.GetString("Header_Column")
        TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_HEADER).Visible = True
        TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_HEADER).Width = 235
        TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_HEADER).Locked = True

        TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_VISIBLE).CellType = New CheckBoxCellType
        TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_VISIBLE).Champs = "VISIBLE"
        TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_VISIBLE).HAlign = CellHorizontalAlignment.Center
        TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_VISIBLE).HeaderText = ressource.GetString("Header_Visible")
        TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_VISIBLE).Visible = True
        TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_VISIBLE).Width = 75

        ' Here the whole control is passed with 0 and a trailing True; child views later go
        ' through InitSpread with -1 and no trailing argument.
        InitSpread(FPS_PERSONNAL_DATA, TableauDeColonne, 0, OperationMode.Normal, 18, True)
        ' With whole-row selection and a Range policy, the user selects contiguous blocks of
        ' complete rows rather than single cells.
        FPS_PERSONNAL_DATA_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        FPS_PERSONNAL_DATA_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Range
        FPS_PERSONNAL_DATA_Sheet1.RowHeaderAutoText = HeaderAutoText.Numbers
        ' With auto-sort off on both visible columns, clicking their headers does not reorder the
        ' rows, so rows stay in the order they were loaded.
        FPS_PERSONNAL_DATA_Sheet1.Columns(FPS_COL_PERSONNALDATA_SPREAD_HEADER).AllowAutoSort = False
        FPS_PERSONNAL_DATA_Sheet1.Columns(FPS_COL_PERSONNALDATA_SPREAD_VISIBLE).AllowAutoSort = False

        ' New SpreadColumn(5) gives six slots, indices 0 to 5, for the color grid's six columns.
        TableauDeColonneColor = New SpreadColumn(5) {}
        TableauDeColonneColor(FPS_COL_PERSONNALDATA_COLOR_IDCOLOR).CellType = New NumberCellType
        TableauDeColonneColor(FPS_COL_PERSONNALDATA_COLOR_IDCOLOR).HeaderText = "IDCOULEUR"
        TableauDeColonneColor(FPS_COL_PERSONNALDATA_COLOR_IDCOLOR).Visible = False
        TableauDeColonneColor(FPS_COL_PERSONNALDATA_COLOR_IDCOLOR).Champs = "IDCOULEUR"

        ' R, V and B are hidden numeric columns bound to fields of the same names, so each row
        ' carries its three components alongside the visible name.
        TableauDeColonneColor(FPS_COL_PERSONNALDATA_COLOR_R).CellType = New NumberCellType
        TableauDeColonneColor(FPS_COL_PERSONNALDATA_COLOR_R).HeaderText = "R"
        TableauDeColonneColor(FPS_COL_PERSONNALDATA_COLOR_R).Visible = False
        TableauDeColonneColor(FPS_COL_PERSONNALDATA_COLOR_R).Champs = "R"

        TableauDeColonneColor(FPS_COL_PERSONNALDATA_COLOR_V).CellType = New NumberCellType
        TableauDeColonneColor(FPS_COL_PERSONNALDATA_COLOR_V).HeaderText = "V"
        TableauDeColonneColor(FPS_COL_PERSONNALDATA_COLOR_V).Visible = False
        TableauDeColonneColor(FPS_COL_PERSONNALDATA_COLOR_V).Champs = "V"

        TableauDeColonneColor(FPS_COL_PERSONNALDATA_COLOR_B).CellType = New NumberCellType
        TableauDeColonneColor(FPS_COL_PERSONNALDATA_COLOR_B).HeaderText = "B"
        TableauDeColonneColor(FPS_COL_PERSONNALDATA_COLOR_B).Visible = False
        TableauDeColonneColor(FPS_COL_PERSONNALDATA_COLOR_B).Champs = "B"

        TableauDeColonneColor(FPS_COL_PERSONNALDATA_COLOR_ELEMENT).CellType = New TextCellType
        TableauDeColonneColor(FPS_COL_PERSONNALDATA_COLOR_ELEMENT).HAlign = CellHorizontalAlignment.Left
        TableauDeColonneColor(FPS_COL_PERSONNALDATA_COLOR_ELEMENT).HeaderText = ressource.GetString("Header_Element")
        TableauDeColonneColor(FPS_COL_PERSONNALDATA_COLOR_ELEMENT).Visible = True
        TableauDeColonneColor(FPS_COL_PERSONNALDATA_COLOR_ELEMENT).Width = 200
        ' The visible element column is bound to the NOM field even though its header text comes
        ' from Header_Element.
        TableauDeColonneColor(FPS_COL_PERSONNALDATA_COLOR_ELEMENT).Champs = "NOM"
        TableauDeColonneColor(FPS_COL_PERSONNALDATA_COLOR_ELEMENT).Locked = True


        ' Unlike the other columns, COLOR sets no Champs and no HAlign, so it is given no field
        ' name here.
        TableauDeColonneColor(FPS_COL_PERSONNALDATA_COLOR_COLOR).CellType = New TextCellType
        TableauDeColonneColor(FPS_COL_PERSONNALDATA_COLOR_COLOR).HeaderText = ressource.GetString("Header_Color")
        TableauDeColonneColor(FPS_COL_PERSONNALDATA_COLOR_COLOR).Visible = True
        TableauDeColonneColor(FPS_COL_PERSONNALDATA_COLOR_COLOR).Width = 100
        TableauDeColonneColor(FPS_COL_PERSONNALDATA_COLOR_COLOR).Locked = True

        InitSpread(FPS_COLOR, TableauDeColonneColor, 0, OperationMode.Normal, 18, True)

        ' New SpreadColumn(2) gives three slots: hidden id, parameter name and value.
        TableauDeColonneDiverse = New SpreadColumn(2) {}

        TableauDeColonneDiverse(FPS_COL_PERSONNALDATA_VARIOUS_IDPARAM).CellType = New NumberCellType
        TableauDeColonneDiverse(FPS_COL_PERSONNALDATA_VARIOUS_IDPARAM).Champs = "IDPARAMDIVERS"
        TableauDeColonneDiverse(FPS_COL_PERSONNALDATA_VARIOUS_IDPARAM).HeaderText = "IDPARAMDIVERS"
        TableauDeColonneDiverse(FPS_COL_PERSONNALDATA_VARIOUS_IDPARAM).Visible = False

        TableauDeColonneDiverse(FPS_COL_PERSONNALDATA_VARIOUS_PARAM).CellType = New TextCellType
        TableauDeColonneDiverse(FPS_COL_PERSONNALDATA_VARIOUS_PARAM).Champs = "NOM"
        TableauDeColonneDiverse(FPS_COL_PERSONNALDATA_VARIOUS_PARAM).HeaderText = ressource.GetString("Header_Param")
        TableauDeColonneDiverse(FPS_COL_PERSONNALDATA_VARIOUS_PARAM).Visible = True
        TableauDeColonneDiverse(FPS_COL_PERSONNALDATA_VARIOUS_PARAM).Width = 200
        TableauDeColonneDiverse(FPS_COL_PERSONNALDATA_VARIOUS_PARAM).Locked = True

        ' VALUE sets no CellType and no Locked value, unlike the locked NOM column beside it.
        TableauDeColonneDiverse(FPS_COL_PERSONNALDATA_VARIOUS_VALUE).Champs = "VALEUR"
        TableauDeColonneDiverse(FPS_COL_PERSONNALDATA_VARIOUS_VALUE).HeaderText = ressource.GetString("Header_Value")
        TableauDeColonneDiverse(FPS_COL_PERSONNALDATA_VARIOUS_VALUE).Visible = True
        TableauDeColonneDiverse(FPS_COL_PERSONNALDATA_VARIOUS_VALUE).Width = 200

        InitSpread(FPS_PREFVARIOUS, TableauDeColonneDiverse, 0, OperationMode.Normal, 18, True)

    End Sub
    ''' <summary>
    ''' Styles the parent sheet, then visits every parent row: rows whose first child view is empty
    ''' lose their expand control, and the others are expanded and formatted.
    ''' </summary>
    Private Sub MiseEnFormeSpreadHierarchique()

        'Skin de la premiere feuille
        Dim skin As SheetSkin = New SheetSkin("Altetra", Constantes.K_COLOR_SPREAD_BACKCOLOR, Constantes.K_COLOR_SPREAD_CELLBACKCOLOR, Constantes.K_COLOR_SPREAD_CELLFORECOLOR, Constantes.K_COLOR_SPREAD_GRIDLINECOLOR, GridLines.Both, Constantes.K_COLOR_SPREAD_HEADERBACKCOLOR, Constantes.K_COLOR_SPREAD_HEADERFORECOLOR, Constantes.K_COLOR_SPREAD_SELECTIONBACKCOLOR, Constantes.K_COLOR_SPREAD_SELECTIONFORECOLOR, Constantes.K_COLOR_SPREAD_MAINROWBACKCOLOR, Constantes.K_COLOR_SPREAD_MAINROWBACKCOLOR, False, False, True, True, True)
        ' Passes K_COLOR_SPREAD_MAINROWBACKCOLOR in both slots where the child skin passes the
        ' even and odd row colors. Parent rows therefore share one background, while child rows
        ' alternate.
        FPS_PERSONNAL_DATA_Sheet1.ActiveSkin = skin

        'Size de la premiere colonne
        FPS_PERSONNAL_DATA_Sheet1.RowHeader.Columns(0).Width = 45.0F

        ' The loop reassigns currentView on each pass and uses it only inside the Try.
        Dim currentView As FarPoint.Win.Spread.SheetView
        ' If RowCount is 0, the range 0 To -1 is empty and the loop body never runs.
        For currentParentRow As Integer = 0 To FPS_PERSONNAL_DATA_Sheet1.RowCount - 1
            ' The empty Catch means an exception on one row ends the work for that row only, which
            ' can leave it partly formatted; the loop then continues with the next parent row.
            Try
                ' The second argument 0 selects the first child relation of the row.
                currentView = FPS_PERSONNAL_DATA_Sheet1.GetChildView(currentParentRow, 0)
                ' For example, with three parent rows where only row 1 has no child rows, rows 0
                ' and 2 are expanded and formatted, and row 1 is made non-expandable.
                If currentView.RowCount = 0 Then
                    FPS_PERSONNAL_DATA_Sheet1.SetRowExpandable(currentParentRow, False)
                Else
                    ' The row is expanded before its child view is formatted, and formatting then
                    ' goes through the same currentView reference.
                    FPS_PERSONNAL_DATA_Sheet1.ExpandRow(currentParentRow, True)

                    ' This array is rebuilt on every pass, so each child view gets its own
                    ' descriptors. The layout matches the top-level one except that HEADER is 200
                    ' wide instead of 235.
                    Dim TableauDeColonne As SpreadColumn() = New SpreadColumn(4) {}

                    TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_IDCOLONNE).CellType = New NumberCellType
                    TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_IDCOLONNE).Champs = "IDCOLONNE"
                    TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_IDCOLONNE).HeaderText = "IDCOLONNE"
                    TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_IDCOLONNE).Visible = False

                    TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_POIDS).CellType = New NumberCellType
                    TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_POIDS).Champs = "POIDS"
                    TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_POIDS).HeaderText = "POIDS"
                    TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_POIDS).Visible = False

                    TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_RANG).CellType = New NumberCellType
                    TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_RANG).Champs = "RANG"
                    TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_RANG).HeaderText = "RANG"
                    TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_RANG).Visible = False

                    TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_HEADER).CellType = New TextCellType
                    TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_HEADER).Champs = "HEADER"
                    TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_HEADER).HAlign = CellHorizontalAlignment.Left
                    TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_HEADER).HeaderText = ressource.GetString("Header_Column")
                    TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_HEADER).Visible = True
                    TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_HEADER).Width = 200
                    TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_HEADER).Locked = True

                    TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_VISIBLE).CellType = New CheckBoxCellType
                    TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_VISIBLE).Champs = "VISIBLE"
                    TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_VISIBLE).HAlign = CellHorizontalAlignment.Center
                    TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_VISIBLE).HeaderText = ressource.GetString("Header_Visible")
                    TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_VISIBLE).Visible = True
                    TableauDeColonne(FPS_COL_PERSONNALDATA_SPREAD_VISIBLE).Width = 75

                    ' Child views are initialized through a SheetView rather than the control,
                    ' using -1 in place of the 0 used for the top-level grids.
                    InitSpread(currentView, TableauDeColonne, -1, OperationMode.Normal, 18)
                    currentView.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
                    currentView.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Range

                    ' The alternating even and odd row colors set child rows apart from the
                    ' uniform parent rows skinned above.
                    Dim skinFille As SheetSkin = New SheetSkin("Altetra", Constantes.K_COLOR_SPREAD_BACKCOLOR, Constantes.K_COLOR_SPREAD_CELLBACKCOLOR, Constantes.K_COLOR_SPREAD_CELLFORECOLOR, Constantes.K_COLOR_SPREAD_GRIDLINECOLOR, GridLines.Both, Constantes.K_COLOR_SPREAD_HEADERBACKCOLOR, Constantes.K_COLOR_SPREAD_HEADERFORECOLOR, Constantes.K_COLOR_SPREAD_SELECTIONBACKCOLOR, Constantes.K_COLOR_SPREAD_SELECTIONFORECOLOR, Constantes.K_COLOR_SPREAD_EVENROWBACKCOLOR, Constantes.K_COLOR_SPREAD_ODDROWBACKCOLOR, False, False, True, True, True)
                    currentView.ActiveSkin = skinFille

                    'Pas d'entêtes de colonne sur les spread hierarchique sauf si spéciale cas, quand un spread n'a qu'une seule ligne ou quand l'information catch dans l'entête doit apparaître dans chaque fils
                    currentView.ColumnHeaderVisible = False
                    ' Row numbers are computed per child view from that view's own rows.
                    currentView.RowHeaderAutoText = HeaderAutoText.Numbers
                End If

            Catch ex As Exception

            End Try
        Next

    End Sub

#End Region

End Class
