' Binds a DataGridView to a per-spread column descriptor and to data supplied as a DataSet through
' one BindingSource. A constructor runs doNew to wire the grid to the BindingSource, then init to
' fetch the shared descriptor, load its saved filters and build the columns from TBL_SpreadColonne
' rows, with the user's rank, visibility, width and color laid over the defaults. In filter mode
' the bound table gets an extra Int32 column "filtre": the row marked 20 holds the criteria the
' user types, the row marked 19 is a thin frozen separator, and each sort starts with "filtre
' desc" so both stay above the data rows. calcObsolete compares the typed criteria with the
' snapshot taken when the data was loaded and tells an IGridLocalLoad whether a reload is needed.
' Saved filters go to the FILTREGRID tables and column preferences go back to the descriptor
' through updateDescriptor.
Imports System.ComponentModel

''' <summary>
''' One instance drives one grid: it owns the grid's columns, its BindingSource and several event
''' handlers on it, so the grid should not be given to a second binder.
''' </summary>
Public Class CGridBinder

#Region "Variables membres"
    ''' <summary>
    ''' Columns built by createCols and sorted by display index; addCols empties and refills this
    ''' list on each call before copying it into the grid.
    ''' </summary>
    Private m_cols As List(Of DataGridViewColumn)
    ''' <summary>
    ''' Descriptor shared per spread id through the CAllGridDescriptor singleton; its DTS holds the
    ''' column rows and the saved filters that this class reads and edits.
    ''' </summary>
    Private m_gd As CGridDescriptor
    ''' <summary>
    ''' WithEvents lets the Handles clauses below (context menu needed, header click, editing
    ''' control showing) follow whichever grid doNew assigns.
    ''' </summary>
    Protected WithEvents m_grid As DataGridView
    Private m_icon As Icon
    Private m_frmColumnChooser As FRM_ColumnChooser
    ''' <summary>
    ''' Display style when the descriptor is read-only, standard style otherwise; chosen in init and
    ''' applied by addCols.
    ''' </summary>
    Private m_gridStyle As CGridStyle
    Private m_textTranslator As ITextTranslator
    Private m_imageTranslator As IImageTranslator
    ''' <summary>
    ''' Optional: when Nothing, setDataSource skips the TRANSLATE columns entirely.
    ''' </summary>
    Private m_idTranslator As IIdTranslator
    Private m_idUser As Integer
    Private m_loaderSaver As ICAllGridDescriptorLoaderSaver
    Private m_idSpread As Integer

    ' contient les donnees via la propriete dataSource
    ' si c'est un dataTable => le bind est le dataTable
    Private WithEvents m_bind As BindingSource
    ' lorsque la grille passse en mode filtre, nous devons definir
    ' une ligne de filtre (premiere ligne).
    ' Cette ligne si elle est editee doit retourner le resultat
    ' du filtre saisi => cela realise une interrogation sur la base de données
    Private m_flagModeFiltre As Boolean
    ''' <summary>
    ''' DataRowView returned by the first AddNew in setModeFiltre; its filtre field is 20, the value
    ''' getRowFiltreIndex and applyFilter search for.
    ''' </summary>
    Private m_ligneFiltre As DataRowView

    ''' <summary>
    ''' "TM" columns found by createCols; onGridCellPaint measures their text to grow row heights.
    ''' </summary>
    Private m_TMCol As New List(Of DataGridViewColumn)
    Private m_useRowHeight As Boolean = False
    ''' <summary>
    ''' Read only by "S" columns in createCols, so only the constructor taking an IStatutManager
    ''' supports that column type.
    ''' </summary>
    Private m_statutManager As IStatutManager

#End Region

#Region "Variables privees"
    Private m_isTopLeftHandler As Boolean = False
    ''' <summary>
    ''' Per date column, the date code held by the "Other..." combo entry; createSpecialFilter seeds
    ''' it, applyFilter and the period dialog overwrite it.
    ''' </summary>
    Private m_colDate As New Dictionary(Of String, Date)
    ''' <summary>
    ''' Column index and the order currently shown; sortColumn flips this order each time it runs.
    ''' </summary>
    Private m_lastColSorted As colSort
    ''' <summary>
    ''' Criteria captured when the data was loaded; calcObsolete compares the current criteria row
    ''' against it.
    ''' </summary>
    Private m_loadedRowFiltre As CDatagridViewRowFiltre
    ''' <summary>
    ''' Receives setObsolete calls; set only through setModeFiltre(IGridLocalLoad), so calcObsolete
    ''' needs that overload to have run first.
    ''' </summary>
    Private m_localLoad As IGridLocalLoad
    Private m_firstLoad As Boolean = True
    ''' <summary>
    ''' 1x1 bitmap given to image cells when the image translator returns Nothing, so the cell still
    ''' gets an Image value.
    ''' </summary>
    Private m_emptyImage As Image = New Bitmap(1, 1)
    Private flagUpdate As Boolean = False
#End Region


#Region "Methodes publiques"

#Region "initialisation de l'instance"
    'Purpose : Create a grid from it's descriptor by reading on table TBL_SPREADCOLONNE
    'Inputs  : idSpread
    '          grid DataGridView
    '          textTranslator Translate text to Language
    '          imageTranslator Take an image out of a value to display
    '          loader : initialized or not descriptor loader
    'Outputs : None
    Public Sub New(ByVal idSpread As Integer, _
                   ByRef grid As DataGridView, _
                   ByVal textTranslator As ITextTranslator, _
                   ByVal imageTranslator As IImageTranslator, _
                   ByVal idUser As Integer, _
                   ByVal Loader As ICAllGridDescriptorLoaderSaver)
        ' doNew must come before init: init reads m_idSpread, m_grid and m_textTranslator, which
        ' enableColumnChooser needs for its menu labels.
        doNew(idSpread, grid, textTranslator, imageTranslator, idUser, Loader)
        init()
    End Sub
    Public Sub New(ByVal idSpread As Integer, _
                   ByRef grid As DataGridView, _
                   ByVal textTranslator As ITextTranslator, _
                   ByVal imageTranslator As IImageTranslator, _
                   ByVal idTranslator As IIdTranslator, _
                   ByVal statutManager As IStatutManager, _
                   ByVal idUser As Integer, _
                   ByVal Loader As ICAllGridDescriptorLoaderSaver)
        doNew(idSpread, grid, textTranslator, imageTranslator, idUser, Loader)
        ' Stored before init because createCols reads the status manager when it meets an "S"
        ' column.
        Me.m_statutManager = statutManager
        m_idTranslator = idTranslator
        init()
    End Sub
    Public Sub New(ByVal idSpread As Integer, _
                   ByRef grid As DataGridView, _
                   ByVal textTranslator As ITextTranslator, _
                   ByVal imageTranslator As IImageTranslator, _
                   ByVal idTranslator As IIdTranslator, _
                   ByVal idUser As Integer, _
                   ByVal Loader As ICAllGridDescriptorLoaderSaver)
        doNew(idSpread, grid, textTranslator, imageTranslator, idUser, Loader)
        ' Not needed by init; setDataSource reads it on each load.
        m_idTranslator = idTranslator
        init()
    End Sub


    ''' <summary>
    ''' Attaches the grid to a new, empty BindingSource and stores the collaborators; no columns
    ''' exist until init calls addCols.
    ''' </summary>
    Public Sub doNew(ByVal idSpread As Integer, _
                     ByRef grid As DataGridView, _
                     ByVal textTranslator As ITextTranslator, _
                     ByVal imageTranslator As IImageTranslator, _
                     ByVal idUser As Integer, _
                     ByVal loader As ICAllGridDescriptorLoaderSaver)
        m_grid = grid
        setRowHeaderSize()
        m_bind = New BindingSource
        m_grid.DataBindings.DefaultDataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged
        m_idSpread = idSpread
        ' The grid sees only the BindingSource; later data arrives through m_bind.DataSource,
        ' whose change events rebind the grid.
        m_grid.DataSource = m_bind
        m_textTranslator = textTranslator
        m_imageTranslator = imageTranslator
        m_idUser = idUser
        m_loaderSaver = loader

    End Sub

    ' Mono's grid maps its columns to the fields only when its own DataSource is set: bind it again
    ' when the source or member of m_bind changes.
    Private Sub m_bind_SourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_bind.DataSourceChanged, m_bind.DataMemberChanged
        m_grid.DataSource = Nothing : m_grid.DataSource = m_bind
    End Sub

    ''' <summary>
    ''' Needs the grid columns built by addCols: each descriptor row marked _READONLY is looked up
    ''' by its NOMCHAMPS among the grid columns.
    ''' </summary>
    Public Sub setReadonlyColor(ByVal Color As Color)
        For Each ligneColonne As DTS_SpreadColonnes.TBL_SpreadColonneRow In m_gd.SpreadColonne.Rows
            If ligneColonne._READONLY Then
                m_grid.Columns(ligneColonne.NOMCHAMPS).DefaultCellStyle.BackColor = Color
            End If
        Next
    End Sub

    ''' <summary>
    ''' indexFiltre is a row index into DTS.FILTREGRID, not a filter ID; -1 or less clears the
    ''' criteria row. Both branches expect filter mode, as only then does the bound table have a
    ''' FILTRE=20 row.
    ''' </summary>
    Public Sub applyFilter(ByVal indexFiltre As Integer)

        'appliquer filtre récupérer les colonnes + leur valeur
        'si indexfiltre = -1 --> clear les critères.
        Dim idFiltre As Integer
        If indexFiltre <= -1 Then

            'clear row filtre 20
            'either remove the binding from the grid, or use bindingsource.addnew/endedit more info here:http://bytes.com/topic/net/answers/819653-enabling-clearing-newitemplaceholder-bindingsource-datagridview
            Dim rw20 As DataRow = DirectCast(m_bind.DataSource, DataSet).Tables(0).[Select]("FILTRE=20")(0)
            ' Every field, the marker included, is blanked, so the marker is written back to keep
            ' the row findable.
            For i As Integer = 0 To rw20.ItemArray.Length - 1
                rw20(i) = DBNull.Value
            Next
            rw20("FILTRE") = 20
            ' Activator builds an empty DataSet of the current type (False is the
            ' non-public-constructor flag); setDataSource needs at least one table, so this relies
            ' on a type whose constructor creates its tables. The blanked criteria row is what
            ' setDataSource captures and carries over.
            setDataSource(Activator.CreateInstance(m_bind.DataSource.GetType(), False))
        Else
            ' Turns the list position into the filter's ID, the key of its FILTREGRIDCOLUMN rows.
            idFiltre = DirectCast(DTS.FILTREGRID.Rows(indexFiltre), DTS_SpreadColonnes.FILTREGRIDRow).ID


            For Each fgc As DTS_SpreadColonnes.FILTREGRIDCOLUMNRow In DirectCast(DTS.FILTREGRIDCOLUMN.Select("IDFILTREGRID = " & idFiltre), DTS_SpreadColonnes.FILTREGRIDCOLUMNRow())
                ' Each saved criterion names its column by IDSPREADCOLUMN; the field name is read
                ' back from the descriptor row with that IDCOLONNE.
                Dim nomColonne As String = DirectCast(m_gd.DTS.TBL_SpreadColonne.Select("IDCOLONNE = " & fgc("IDSPREADCOLUMN").ToString())(0), DTS_SpreadColonnes.TBL_SpreadColonneRow).NOMCHAMPS
                Dim rw20 As DataRow = DirectCast(m_bind.DataSource, DataSet).Tables(0).[Select]("FILTRE=20")(0)
                Try
                    ' Date criteria were saved as Date.ToBinary text by FillFiltreGridColumnRow,
                    ' so FromBinary restores the exact value; m_colDate is updated only for
                    ' columns that already have an entry there.
                    If DirectCast(DTS.TBL_SpreadColonne.Select("NOMCHAMPS = '" & nomColonne & "'")(0), DTS_SpreadColonnes.TBL_SpreadColonneRow).COLUMNTYPE = "D" Then

                        If m_colDate.ContainsKey(nomColonne) Then
                            m_colDate(nomColonne) = Date.FromBinary(CLng(fgc.FILTRE))
                        End If

                        rw20(nomColonne) = Date.FromBinary(CLng(fgc.FILTRE))
                    Else
                        rw20(nomColonne) = fgc.FILTRE
                    End If
                Catch ex As Exception
                End Try

            Next


            If Not DirectCast(DTS.FILTREGRID.Rows(indexFiltre), DTS_SpreadColonnes.FILTREGRIDRow).IsTRINull() Then
                Dim tri As String = DirectCast(DTS.FILTREGRID.Rows(indexFiltre), DTS_SpreadColonnes.FILTREGRIDRow).TRI

                ' TRI holds the direction then the column, split on spaces: "DESC NOM" gives
                ' nomcol "NOM" and a descending order; anything not starting with ASC counts as
                ' descending.
                Dim nomcol As String = tri.Split(" ".ToCharArray(), StringSplitOptions.RemoveEmptyEntries)(1)
                Dim order As SortOrder
                If tri.StartsWith("ASC") Then
                    order = SortOrder.Ascending
                Else
                    order = SortOrder.Descending
                End If

                If m_lastColSorted Is Nothing Then
                    m_lastColSorted = New colSort(0, SortOrder.Ascending)
                End If

                ' Replay through two flips: with order Ascending stored, sortColumn shows
                ' Descending, then the synthetic left click on the same column keeps
                ' m_lastColSorted and sortColumn flips back to Ascending, the order saved in TRI.
                m_lastColSorted.id = m_grid.Columns(nomcol).Index
                m_lastColSorted.sortOrder = order
                sortColumn()
                onGridColumnSort(m_grid, New DataGridViewCellMouseEventArgs(m_lastColSorted.id, -1, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)))
            End If

        End If

    End Sub

    ''' <summary>
    ''' Overwrites the criteria of an existing saved filter with the current criteria row; negative
    ''' indexes do nothing.
    ''' </summary>
    Public Sub saveCurrentFilter(ByVal index As Integer)
        If index <= -1 Then
            Exit Sub
        End If
        Dim idFiltre As Integer = CInt(DTS.FILTREGRID.Rows(index)("ID"))
        Dim rowFiltre As DTS_SpreadColonnes.FILTREGRIDRow = DirectCast(DTS.FILTREGRID.Rows(index), DTS_SpreadColonnes.FILTREGRIDRow)

        FillFiltreGridColumnRow(rowFiltre)
    End Sub

    ''' <summary>
    ''' Replaces the criteria rows of one saved filter. The old rows are deleted and AcceptChanges
    ''' removes them from the table at once, which also commits every other pending change in the
    ''' same DataSet.
    ''' </summary>
    Private Sub FillFiltreGridColumnRow(ByVal row As DTS_SpreadColonnes.FILTREGRIDRow)


        For Each r As DataRow In DTS.FILTREGRIDCOLUMN.Select("IDFILTREGRID = " & row.ID)
            r.Delete()
        Next
        DTS.AcceptChanges()
        ' Row 0 of the one-row copy built by getDataSetFiltre, with values already translated
        ' back.
        Dim ligneFiltre As DataRow = getDataSetFiltre().Tables(0).Rows(0)
        ' The loop bound is the copy's field count; indexes past the grid's column count are
        ' skipped below.
        For i As Integer = 0 To ligneFiltre.ItemArray.Length
            Dim rowFiltr As DTS_SpreadColonnes.FILTREGRIDCOLUMNRow = DTS.FILTREGRIDCOLUMN.NewFILTREGRIDCOLUMNRow()
            If i > m_grid.Columns.Count - 1 Then
                Continue For
            End If

            Dim nomCol As String = m_grid.Columns(i).Name
            ' Grid columns absent from the descriptor, such as the generated "filtre" column, are
            ' not saved.
            If m_gd.DTS.TBL_SpreadColonne.Select("NOMCHAMPS = '" & nomCol & "'").Length = 0 Then
                Continue For
            End If

            rowFiltr.IDFILTREGRID = row.ID
            rowFiltr.IDSPREADCOLUMN = DirectCast(m_gd.DTS.TBL_SpreadColonne.Select("NOMCHAMPS = '" & nomCol & "'")(0), DTS_SpreadColonnes.TBL_SpreadColonneRow).IDCOLONNE
            ' Dates are read from grid row 0 and saved as ToBinary text so applyFilter can decode
            ' them; other values come from the copy as text.
            If TypeOf m_grid.Rows(0).Cells(nomCol).Value Is Date Then
                rowFiltr.FILTRE = CDate(m_grid.Rows(0).Cells(nomCol).Value).ToBinary().ToString()
            Else
                rowFiltr.FILTRE = ligneFiltre(nomCol).ToString()
            End If
            ' Added rows stay pending, which is what filtreChanges detects later.
            DTS.FILTREGRIDCOLUMN.Rows.Add(rowFiltr)
        Next
    End Sub

    ''' <summary>
    ''' The new row is appended, so Rows.Count - 1 is its index when isDefault asks
    ''' setfilterAsDefault to mark it; its criteria are written after that.
    ''' </summary>
    Public Sub addFilter(ByVal name As String, ByVal isDefault As Boolean)
        Dim row As DTS_SpreadColonnes.FILTREGRIDRow = DTS.FILTREGRID.NewFILTREGRIDRow()
        row.DEFAUT = False
        row.IDSPREAD = m_idSpread
        row.IDUSER = m_idUser
        row.NOM = name
        DTS.FILTREGRID.Rows.Add(row)
        If isDefault Then
            setfilterAsDefault(DTS.FILTREGRID.Rows.Count - 1)
        End If
        FillFiltreGridColumnRow(row)

    End Sub

    ''' <summary>
    ''' -1 clears every default flag and sets none; an index at or beyond the row count returns
    ''' before anything is cleared.
    ''' </summary>
    Public Sub setfilterAsDefault(ByVal index As Integer)
        If index >= DTS.FILTREGRID.Rows.Count Then
            Return
        End If

        For Each rw As DTS_SpreadColonnes.FILTREGRIDRow In DTS.FILTREGRID.Rows
            rw.DEFAUT = False
        Next

        If index <> -1 Then
            Dim currentRow As DTS_SpreadColonnes.FILTREGRIDRow = DirectCast(DTS.FILTREGRID.Rows(index), DTS_SpreadColonnes.FILTREGRIDRow)
            currentRow.DEFAUT = True
        End If
    End Sub

    ''' <summary>
    ''' Same effect as setfilterAsDefault(-1).
    ''' </summary>
    Public Sub CancelDefaultFilter()

        For Each rw As DTS_SpreadColonnes.FILTREGRIDRow In DTS.FILTREGRID.Rows
            rw.DEFAUT = False
        Next

    End Sub

    ''' <summary>
    ''' Out-of-range indexes do nothing. AcceptChanges removes the deleted row for good, so
    ''' GetChanges no longer shows it; ModifiedFilters records the deletion on the descriptor
    ''' instead.
    ''' </summary>
    Public Sub deleteFilter(ByVal index As Integer)
        If index <= -1 Then
            Return
        End If

        If index >= DTS.FILTREGRID.Rows.Count Then
            Return
        End If

        DTS.FILTREGRID.Rows(index).Delete()
        DTS.AcceptChanges()
        m_gd.ModifiedFilters = True
    End Sub

    ''' <summary>
    ''' Runs after doNew: fetches the descriptor, loads its filters once per descriptor, picks the
    ''' style, then builds the header menu and the columns.
    ''' </summary>
    Private Sub init()


        m_cols = New List(Of DataGridViewColumn)
        m_gd = CAllGridDescriptor.getInstance().getGridDescriptor(m_idSpread)

        If Not m_gd.AlreadyLoadedFiltre Then
            If Not m_gd.AlreadyLoadedFiltre Then
                CAllGridDescriptor.getInstance(m_idUser, m_loaderSaver).loadFiltres(m_idUser, m_idSpread)
            End If
        End If

        If Me.m_gd.ReadOnly Then
            Me.m_gridStyle = New CGridStyleAffichage(Me.m_grid)
        Else
            Me.m_gridStyle = New CGridStyleStandard(Me.m_grid)
        End If

        ' The top-left header cell and its click handler are set up before addCols, which removes
        ' that handler again for a fixed grid.
        enableColumnChooser()
        addCols()
        ' RemoveHandler before AddHandler keeps a single subscription when init and setModeFiltre
        ' both register the same handler.
        RemoveHandler m_grid.CellFormatting, AddressOf onGridCellFormatting
        AddHandler m_grid.CellFormatting, AddressOf onGridCellFormatting

        RemoveHandler m_grid.DataError, AddressOf onDataError
        AddHandler m_grid.DataError, AddressOf onDataError
    End Sub

    ''' <summary>
    ''' The descriptor's DataSet; it holds column rows, saved filters and their criteria together.
    ''' </summary>
    Public ReadOnly Property DTS() As DTS_SpreadColonnes
        Get
            Return m_gd.DTS
        End Get
    End Property

    Private Sub setRowHeaderSize()
        m_grid.RowHeadersWidth = 25
    End Sub

    ''' <summary>
    ''' Setting the icon updates the top-left header cell through enableColumnChooser.
    ''' </summary>
    Public Property Icon() As Icon
        Get
            Return m_icon
        End Get
        Set(ByVal value As Icon)
            m_icon = value
            enableColumnChooser()
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds every grid column from the descriptor, dropping the grid's current columns and
    ''' their state.
    ''' </summary>
    Public Sub addCols()
        m_cols.Clear()
        createCols()
        m_grid.Columns.Clear()
        ' Once a hidden column is met, every later column loses Frozen: with A frozen, B hidden
        ' and C frozen, C is no longer frozen.
        Dim isVisible As Boolean = True
        For i As Integer = 0 To m_cols.Count - 1
            If Not m_cols(i).Visible Then
                isVisible = False
            End If
            If Not isVisible And m_cols(i).Frozen Then
                m_cols(i).Frozen = False
            End If
            ' Relies on index i matching in m_cols and the grid, which holds because Columns was
            ' cleared above; the color menu from addColorCtx is set again on the grid's column.
            Dim headerMenu As ContextMenuStrip = m_cols(i).HeaderCell.ContextMenuStrip
            m_grid.Columns.Add(m_cols(i))
            m_grid.Columns(i).HeaderCell.ContextMenuStrip = headerMenu
        Next
        applyStyle()

        ' A fixed grid stretches its last column, blocks reordering and resizing, and drops the
        ' click handler that opens the column chooser.
        If Me.m_gd.Fixe Then
            Me.m_grid.Columns(m_grid.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            Me.m_grid.AllowUserToOrderColumns = False
            Me.m_grid.AllowUserToResizeColumns = False
            Me.m_icon = Nothing
            RemoveHandler m_grid.CellMouseClick, AddressOf topLeftHeaderMouseClick
        End If

        If Me.m_gd.ReadOnly Then
            Me.m_grid.ReadOnly = True
        End If

    End Sub

    Private Sub applyStyle()
        Me.m_gridStyle.apply()
    End Sub

    ''' <summary>
    ''' The setter resets each row to the template height; when on, onGridCellPaint grows rows again
    ''' as they are painted.
    ''' </summary>
    Public Property UseRowHeight() As Boolean
        Get
            Return m_useRowHeight
        End Get
        Set(ByVal value As Boolean)
            m_useRowHeight = value
            m_grid.AllowUserToResizeRows = m_useRowHeight
            For Each row As DataGridViewRow In m_grid.Rows
                row.Height = m_grid.RowTemplate.Height
            Next
            m_grid.Refresh()
        End Set
    End Property
#End Region

#Region "Calcul de la hauteur des rows suivant contenu"
    ''' <summary>
    ''' Grows a row from the text of its TM columns: lines are counted, each line wider than the
    ''' column adds Math.Round(width / colWidth) lines, and the row gets template height times that
    ''' count, never shrinking. With a 22 px template, two lines, one 250 px wide in a 100 px
    ''' column: round(2.5) is 2 under banker's rounding, so 4 lines and 88 px.
    ''' </summary>
    Private Sub onGridCellPaint(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs)
        If Me.m_useRowHeight = False Then
            Return
        End If
        If e.RowIndex < 0 Then
            Return
        End If
        If e.ColumnIndex < 0 Then
            Return
        End If
        For Each col As DataGridViewColumn In m_TMCol
            Dim defaultHeight As Integer = m_grid.RowTemplate.Height
            Dim cellule As DataGridViewCell = m_grid.Rows(e.RowIndex).Cells(col.Name)
            Dim nbLines As Integer
            Dim txt As String = cellule.FormattedValue.ToString()
            ' Splitting on both CR and LF with empty entries removed means blank lines do not
            ' count: "a" CRLF CRLF "b" gives 2 lines.
            Dim lines() As String = txt.Split(vbCrLf.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            nbLines = lines.Length
            If nbLines <= 1 Then
                Continue For
            End If

            For Each line As String In lines

                Dim size As Size = e.Graphics.MeasureString(line, m_grid.DefaultCellStyle.Font).ToSize
                Dim width As Integer = size.Width
                Dim height As Integer = size.Height
                Dim colWidth As Integer = col.Width
                If width > colWidth Then
                    nbLines += Integer.Parse(Math.Round(width / colWidth).ToString)

                End If

                ' Set inside the per-line loop, so the height follows the running count and ends
                ' at its final value.
                Dim rowHeight As Integer = defaultHeight * nbLines
                If m_grid.Rows(e.RowIndex).Height < rowHeight Then
                    m_grid.Rows(e.RowIndex).Height = rowHeight
                End If
            Next

        Next

    End Sub

#End Region

#Region "creation des colonnes"
    Private Sub createCols()

        For Each rowColonne As DTS_SpreadColonnes.TBL_SpreadColonneRow In Me.Rows
            Dim col As DataGridViewColumn
            Dim temp As String = ""

            Select Case True

                Case (rowColonne.IsCOLUMNTYPENull())
                    col = New DataGridViewTextBoxColumn

                Case rowColonne.COLUMNTYPE = "T"
                    col = New DataGridViewTextBoxColumn

                Case rowColonne.COLUMNTYPE = "TM"
                    col = New DataGridViewTextBoxColumn
                    col.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    ' The first TM column takes the row-height setting from the descriptor and
                    ' hooks CellPainting; later TM columns only join the list.
                    If m_TMCol.Count = 0 Then
                        m_useRowHeight = m_gd.UseTM
                        AddHandler m_grid.CellPainting, AddressOf onGridCellPaint
                    End If
                    m_TMCol.Add(col)
                Case rowColonne.COLUMNTYPE = "C"

                    col = New DataGridViewComboBoxColumn

                Case rowColonne.COLUMNTYPE = "K"
                    col = New DataGridViewCheckBoxColumn


                Case rowColonne.COLUMNTYPE = "I"
                    col = New DataGridViewImageColumn

                Case rowColonne.COLUMNTYPE = "D"

                    col = New DataGridViewTextBoxColumn


                    ' Date columns get a short day format and a Date ValueType, which
                    ' getDataSetFiltre reads to type their criteria field as DateTime.
                    col.DefaultCellStyle.Format = "dd MMM yy"

                    col.ValueType = DateTime.Now.GetType()

                Case rowColonne.COLUMNTYPE = "TC"
                    col = New DataGridViewTextBoxColumn

                ' Needs m_statutManager, set only by the constructor that takes it.
                Case rowColonne.COLUMNTYPE = "S"
                    Dim comboBoxColumn As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn()
                    comboBoxColumn.DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
                    comboBoxColumn.DisplayMember = Me.m_statutManager.DisplayMember
                    comboBoxColumn.ValueMember = Me.m_statutManager.ValueMember
                    comboBoxColumn.DataSource = Me.m_statutManager.Bind
                    comboBoxColumn.SortMode = DataGridViewColumnSortMode.Automatic
                    col = comboBoxColumn


                Case Else
                    Throw New Exception("CGidBinder.createCols : type de colonne non géré.")
            End Select


            ' Header text is translated; on any translator exception the raw HEADER is used, or an
            ' empty text when HEADER is null.
            Try
                temp = m_textTranslator.getLocalStr(rowColonne.HEADER)
            Catch ex As Exception
                If Not rowColonne.IsHEADERNull() Then
                    temp = rowColonne.HEADER
                End If
            End Try

            col.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Image columns show no header text; the translated label goes to the header tooltip
            ' instead.
            If rowColonne.IsCOLUMNTYPENull() OrElse Not rowColonne.COLUMNTYPE = "I" Then
                col.HeaderText = temp
            Else
                col.HeaderCell.ToolTipText = temp
                col.HeaderCell.Value = Nothing
            End If

            col.Name = rowColonne.NOMCHAMPS

            col.ReadOnly = rowColonne._READONLY
            col.Width = rowColonne.WIDTHDEFAUT
            ' Any non-zero LOCK freezes the column.
            col.Frozen = Not rowColonne.LOCK = 0
            col.DisplayIndex = rowColonne.RANGDEFAUT
            col.Visible = rowColonne.VISIBLEDEFAUT
            col.DataPropertyName = rowColonne.NOMCHAMPS

            Select Case rowColonne.HALIGN

                Case "L"
                    col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                Case "R"
                    col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                Case "C"
                    col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            End Select

            ' Date columns are centered whatever HALIGN says.
            If Not rowColonne.IsCOLUMNTYPENull() AndAlso rowColonne.COLUMNTYPE = "D" Then
                col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End If

            ' A FORMAT starting with TRANSLATE is read by setDataSource as a table and field, not
            ' used as a display format.
            If Not rowColonne.IsFORMATNull AndAlso Not rowColonne.FORMAT = "" _
                AndAlso Not rowColonne.FORMAT.ToUpper().StartsWith("TRANSLATE") Then
                col.DefaultCellStyle.Format = rowColonne.FORMAT
            End If

            ' Each stored preference overrides its default only when not null; a stored color of 0
            ' is ignored.
            If isPrefAvailaible(rowColonne) Then ' Utilisateur a deja defini ses preferences
                If Not rowColonne.IsrangNull Then col.DisplayIndex = rowColonne.rang
                If Not rowColonne.IsvisibleNull Then col.Visible = rowColonne.visible
                If Not rowColonne.IswidthNull Then col.Width = rowColonne.width
                If Not rowColonne.IsCOLORNull AndAlso Not CInt(rowColonne.COLOR) = 0 Then
                    col.CellTemplate.Style.BackColor = System.Drawing.Color.FromArgb(CInt(rowColonne.COLOR))
                End If
            End If

            ' Private columns are hidden whatever the preferences say, and their descriptor row is
            ' marked locked.
            If rowColonne._PRIVATE Then
                rowColonne.LOCK = 1
                col.Visible = False
            End If

            m_cols.Add(col)

            addColorCtx(col)

        Next
        sortByDisplayIndex()
    End Sub

    Private Sub setFormat()
        For Each col As DataGridViewColumn In m_grid.Columns

            Try

                Dim row As DTS_SpreadColonnes.TBL_SpreadColonneRow = m_gd.getRow(col.Name)
                If Not row.IsFORMATNull AndAlso Not row.FORMAT = "" Then
                    col.DefaultCellStyle.Format = row.FORMAT
                End If
            Catch ex As Exception

            End Try

        Next
    End Sub

    ''' <summary>
    ''' True when any descriptor row has a stored preference; otherwise the function ends without a
    ''' Return and gives False.
    ''' </summary>
    Public Function isPrefAvailaible() As Boolean
        For Each ligne As DTS_SpreadColonnes.TBL_SpreadColonneRow In m_gd.SpreadColonne.Rows
            If isPrefAvailaible(ligne) Then
                Return True
            End If
        Next
    End Function

    ''' <summary>
    ''' A row has preferences when any of rang, visible, width or COLOR is not null; Nothing gives
    ''' False.
    ''' </summary>
    Public Function isPrefAvailaible(ByVal l As DTS_SpreadColonnes.TBL_SpreadColonneRow) As Boolean

        If l Is Nothing Then
            Return False
        End If
        Dim v As Boolean = False
        If Not l.IsrangNull Then
            v = True
        End If

        If Not l.IsvisibleNull Then
            v = True
        End If

        If Not l.IswidthNull Then
            v = True
        End If

        If Not l.IsCOLORNull Then
            v = True
        End If

        Return v

    End Function

    Private Sub sortByDisplayIndex()
        Dim comp As IComparer(Of DataGridViewColumn) = New CSpreadColonneComparerByDefault()
        m_cols.Sort(comp)
    End Sub
#End Region

#Region "gestion showing/hiding  des colonnes DataGridColumnChooser"

    'Purpose : updates colonne descriptor TBL_SPREADCOLONNE
    '          updates colonne descriptor TBL_FILTREGRID
    '          updates colonne descriptor TBL_FILTREGRIDCOLUMN
    'Inputs  : None
    'Outputs : None
    Public Sub updateDescriptor()
        ' Column preferences are written only when they differ from the descriptor; filters only
        ' when their tables have pending changes.
        If isChangementPreferences() Then
            updateColDescriptor()
        End If
        If filtreChanges() Then
            m_gd.updateFilters()
        End If

    End Sub
    Public Function filtreChanges() As Boolean
        Dim filtre As Boolean = False
        If Not DTS.FILTREGRID.GetChanges() Is Nothing Then
            filtre = True
        End If
        If Not DTS.FILTREGRIDCOLUMN.GetChanges() Is Nothing Then
            filtre = True
        End If
        Return filtre
    End Function

    ''' <summary>
    ''' True as soon as a column has stored preferences, or differs from its defaults in visibility,
    ''' width, rank or color; default differences count only when RANGDEFAUT is below 500. AndAlso
    ''' binds tighter than OrElse, so the color test applies only to rows with a COLOR.
    ''' </summary>
    Private Function isChangementPreferences() As Boolean
        For Each col As DataGridViewColumn In m_grid.Columns

            Dim row As DTS_SpreadColonnes.TBL_SpreadColonneRow = m_gd.getRow(col.Name)
            If row Is Nothing Then
            Else
                If isPrefAvailaible(row) Then
                    Return True
                End If

                If row.VISIBLEDEFAUT <> col.Visible OrElse row.WIDTHDEFAUT <> col.Width OrElse row.RANGDEFAUT <> col.DisplayIndex OrElse _
                   Not row.IsCOLORNull AndAlso CInt(row.COLOR) <> col.DefaultCellStyle.BackColor.ToArgb Then
                    If row.RANGDEFAUT < 500 Then
                        Return True
                    End If

                End If
            End If
        Next
        Return False

    End Function


    Private Sub updateColDescriptor()
        For Each col As DataGridViewColumn In m_grid.Columns
            ' Color is read from the cell template, the style changeColor sets and setCtxColor
            ' shows.
            m_gd.updatePref(col.Name, col.Width, col.Visible, col.DisplayIndex, col.CellTemplate.Style.BackColor.ToArgb())
        Next
    End Sub

    ''' <summary>
    ''' Applies one field's stored visibility; private fields are hidden again.
    ''' </summary>
    Public Sub updateGridVisibility(ByVal nomChamps As String)

        Dim nRow As DTS_SpreadColonnes.TBL_SpreadColonneRow = m_gd.getRow(nomChamps)
        m_grid.Columns(nRow.NOMCHAMPS).Visible = nRow.visible

        If nRow._PRIVATE Then
            m_grid.Columns(nRow.NOMCHAMPS).Visible = False
        End If

    End Sub

    Public ReadOnly Property Rows() As DataRowCollection
        Get
            Return m_gd.SpreadColonne.Rows
        End Get
    End Property

#End Region

#Region "DatagridViewColumnChooser"


    ''' <summary>
    ''' The first call installs the custom top-left cell, its click handler and its menu; later
    ''' calls, from the Icon setter, only swap the icon.
    ''' </summary>
    Private Sub enableColumnChooser()
        If TypeOf Me.m_grid.TopLeftHeaderCell Is CTopLeftHeaderCell Then
            DirectCast(Me.m_grid.TopLeftHeaderCell, CTopLeftHeaderCell).Icon = Me.m_icon
        Else
            Me.m_grid.TopLeftHeaderCell = New CTopLeftHeaderCell(Me.m_icon)
            AddHandler m_grid.CellMouseClick, AddressOf topLeftHeaderMouseClick
            m_isTopLeftHandler = True
            Dim ctx As New ContextMenuStrip()
            ' Menu: open the chooser (shown bold), reset preferences, toggle row autosizing.
            ctx.Items.Add(m_textTranslator.getLocalStr("Grille_ShowColumnChooser"), Nothing, AddressOf showColumnChooser)
            ctx.Items(0).Font = New Font(ctx.Items(0).Font, FontStyle.Bold)
            ctx.Items.Add(m_textTranslator.getLocalStr("Grille_Init"), Nothing, AddressOf initColumnChooser)
            ctx.Items.Add(m_textTranslator.getLocalStr("Grille_AutosizeRow"), Nothing, AddressOf autoSizeClicked)

            Me.m_grid.TopLeftHeaderCell.ContextMenuStrip = ctx
        End If
    End Sub

    Private Sub autoSizeClicked(ByVal sender As Object, ByVal e As EventArgs)
        Me.UseRowHeight = Not m_useRowHeight
    End Sub
    Private Sub topLeftHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
        ' Only the top-left header cell, where both indexes are -1, opens the chooser.
        If e.ColumnIndex = -1 And e.RowIndex = -1 Then
            showColumnChooser()
        End If
    End Sub

    Private Sub showColumnChooser()
        'Inputs  : None
        'Outputs : None
        updateDescriptor()
        m_frmColumnChooser = New FRM_ColumnChooser(Me, m_textTranslator)
        m_frmColumnChooser.ShowDialog()
        m_frmColumnChooser.Dispose()
        m_frmColumnChooser = Nothing
    End Sub
    Private Sub showColumnChooser(ByVal sender As Object, ByVal e As EventArgs)
        showColumnChooser()
    End Sub


    Private Sub initColumnChooser(ByVal sender As Object, ByVal e As EventArgs)
        ' Resets the stored preferences and rebuilds the columns; addCols empties the grid's
        ' columns, so filter mode is set up again when active.
        CAllGridDescriptor.getInstance(m_idUser, m_loaderSaver).initPref(m_gd.idSpread, m_idUser)
        addCols()
        If m_flagModeFiltre Then
            setModeFiltre()
        End If
    End Sub

#End Region

#Region "Bind"

    'Purpose : for export classes, gets table's name
    'Inputs  : None
    'Outputs : None
    Public ReadOnly Property NomTable() As String
        Get
            Return m_gd.NomTable
        End Get
    End Property

    'Purpose : for export classes, gets view's name
    'Inputs  : None
    'Outputs : None
    Public ReadOnly Property NomVue() As String
        Get
            ' An empty view name falls back to the table name.
            If m_gd.NomVue = "" Then
                Return m_gd.NomTable
            Else
                Return m_gd.NomVue
            End If
        End Get
    End Property

    'Purpose : Get type of grid DB acces
    'Inputs  : None
    'Outputs : if m_gd.nomtable >type table
    '                  m_gd.nomvue >type view
    Public ReadOnly Property NomType() As String
        Get
            If m_gd.NomVue = "" Then
                Return "table"
            Else
                Return "view"
            End If
        End Get
    End Property

    Public ReadOnly Property Bind() As BindingSource
        Get
            Return Me.m_bind
        End Get
    End Property

    ''' <summary>
    ''' Order matters: capture the criteria row, translate IDs, clear filter and sort, bind the new
    ''' table, rebuild filter mode with the captured values, then replay the last sort.
    ''' </summary>
    Public Sub setDataSource(ByVal dts As DataSet)
        If dts Is Nothing Then
            Throw New Exception("CGridBinder.setDataSource : dataset is nothing")
        End If
        If dts.Tables.Count = 0 Then
            Throw New Exception("CGridBinder.setDataSource : dts.tables.count = 0")
        End If
        Dim rowFiltreIndexInGrid As Integer
        Dim filtre As CDatagridViewRowFiltre = Nothing
        ' Criteria are kept by column index together with the selected cell, so they can be
        ' written into the new criteria row.
        If m_flagModeFiltre Then
            If Not m_grid.Rows.Count = 0 Then
                ' récupération de la ligne filtre
                rowFiltreIndexInGrid = getRowFiltreIndex()
                filtre = New CDatagridViewRowFiltre
                filtre.cellValues = New Hashtable()

                For i As Integer = 0 To m_grid.Rows(rowFiltreIndexInGrid).Cells.Count - 1
                    filtre.cellValues.Add(m_grid.Rows(rowFiltreIndexInGrid).Cells(i).ColumnIndex, m_grid.Rows(rowFiltreIndexInGrid).Cells(i).Value)

                    If m_grid.Rows(rowFiltreIndexInGrid).Cells(i).Selected Then
                        filtre.selectedCellColumnIndex = m_grid.Rows(rowFiltreIndexInGrid).Cells(i).ColumnIndex
                    End If

                Next i


                For Each cel As DataGridViewCell In Me.m_grid.Rows(rowFiltreIndexInGrid).Cells
                    If cel.Selected Then
                        filtre.selectedCellColumnIndex = cel.ColumnIndex
                    End If
                Next
            End If
        End If


        ' Remplacement des ID DB par des valeurs U3id
        If Not m_idTranslator Is Nothing Then
            For Each ligneColonne As DTS_SpreadColonnes.TBL_SpreadColonneRow In m_gd.SpreadColonne.Rows
                If Not ligneColonne.IsFORMATNull AndAlso ligneColonne.FORMAT.StartsWith("TRANSLATE") Then
                    ' FORMAT "TRANSLATE T_X CODE" gives nomTable "T_X" and target field "CODE";
                    ' getAssociatedField gets these, the column's field and each row of the first
                    ' table.
                    Dim nomTable As String = ligneColonne.FORMAT.Split(" "c)(1)
                    Dim nomChampsCible As String = ligneColonne.FORMAT.Split(" "c)(2)
                    For Each rw As DataRow In dts.Tables(0).Rows
                        m_idTranslator.getAssociatedField(nomTable, nomChampsCible, ligneColonne.NOMCHAMPS, rw)
                    Next
                End If
            Next
        End If

        ' Cleared first so that expressions written for the old table, such as "filtre desc", are
        ' not carried over to the new one.
        m_bind.Filter = ""
        m_bind.Sort = ""
        ' Only descriptor columns appear in normal mode; setModeFiltre switches generation on
        ' briefly.
        m_grid.AutoGenerateColumns = False
        ' Back to the first row: Mono's grid moves to the old position in the new list, beyond its rows when it is shorter.
        m_bind.Position = 0
        m_bind.DataSource = dts
        m_bind.DataMember = dts.Tables(0).TableName()
        ' The new table has no filtre column yet, so filter mode is rebuilt on it; the snapshot
        ' taken right after is what calcObsolete treats as the loaded criteria.
        If m_flagModeFiltre Then
            setModeFiltre(filtre)
            m_loadedRowFiltre = getRowFiltre()
            createSpecialFilter()
        End If

        If Not m_lastColSorted Is Nothing Then
            ' This replays the last sort through the header-click path on the new data. The stored
            ' order is inverted first so the replayed flip keeps the order shown.
            If m_lastColSorted.sortOrder = SortOrder.Ascending Then
                m_lastColSorted.sortOrder = SortOrder.Descending
            ElseIf m_lastColSorted.sortOrder = SortOrder.Descending Then
                m_lastColSorted.sortOrder = SortOrder.Ascending
            End If
            onGridColumnSort(m_grid, New DataGridViewCellMouseEventArgs(m_lastColSorted.id, -1, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)))
        End If

    End Sub

    ''' <summary>
    ''' Plain binding: no ID translation, no filter mode and no sort replay.
    ''' </summary>
    Public Sub setSource(ByVal dataMember As String, ByVal dataSource As Object)
        m_grid.AutoGenerateColumns = False
        m_bind.DataSource = dataSource
        m_bind.DataMember = dataMember
    End Sub

#End Region

#End Region


#Region "methodes privees"

#Region "mode filtrage"


    ''' <summary>
    ''' Needs the "filtre" grid column, which exists only in filter mode; returns the first row
    ''' marked 20, or -1.
    ''' </summary>
    Private Function getRowFiltreIndex() As Integer
        ' Indique l'index de la ligne du filtre
        For Each dgr As DataGridViewRow In Me.m_grid.Rows
            If Not TypeOf dgr.Cells("filtre").Value Is DBNull Then
                If CInt(dgr.Cells("filtre").Value) = 20 Then
                    Return dgr.Index
                End If
            End If
        Next
        Return -1
    End Function
    ' passer le grid en mode filtre.

    Public Sub setModeFiltre(ByVal localLoad As IGridLocalLoad)
        ' Stores the object calcObsolete and the combo handler report to.
        m_localLoad = localLoad
        setModeFiltre()
    End Sub

    Public Sub setModeFiltre(Optional ByVal rowFiltre As CDatagridViewRowFiltre = Nothing)


        ' On for the rebinding so the grid creates a column for the new "filtre" field; turned off
        ' again further down.
        m_grid.AutoGenerateColumns = True

        m_flagModeFiltre = True
        Dim erreur As Boolean
        Dim rowFiltreIndexInGrid As Integer
        Dim bakMulti As Boolean = m_grid.MultiSelect

        Try

            ' ajout d'une colonne bidon puis suppr pour permettre de ne pas avoir
            ' d'exception lorsque l'on ajoute une nouvelle ligne lors de doStartedit
            DirectCast(m_bind.DataSource, DataSet).Tables(0).Columns.Add("filtre", System.Type.GetType("System.Int32"))
            m_ligneFiltre = DirectCast(m_bind.AddNew(), DataRowView)
            m_ligneFiltre("filtre") = 20
            erreur = False
        Catch ex As Exception
            erreur = True
        End Try
        ' Rebinding makes the grid generate the "filtre" column on runtimes (Mono) that do not on
        ' a column added to the bound table, and on every call, as there making the grid's handle
        ' drops the generated columns; there the bound columns also get no ValueType, which
        ' calcObsolete and getDataSetFiltre read: it is taken from the bound field.
        m_grid.DataSource = Nothing : m_grid.DataSource = m_bind
        ' The DataTable columns of the bound table, used below to fill in missing ValueTypes.
        Dim champs As DataColumnCollection = DirectCast(m_bind.DataSource, DataSet).Tables(0).Columns
        For Each col As DataGridViewColumn In m_grid.Columns
            If col.ValueType Is Nothing AndAlso champs.Contains(col.DataPropertyName) Then col.ValueType = champs(col.DataPropertyName).DataType
        Next
        rowFiltreIndexInGrid = -1
        If Not rowFiltre Is Nothing Then
            ' Writes the captured criteria back and returns the column of the cell that was
            ' selected, or -1.
            rowFiltreIndexInGrid = fillRowFiltre(rowFiltre)
        End If
        If Not erreur Then
            ' Permet de rajouter une ligne contenant le filtre par dessus la grille
            Dim ligneInfoFiltre As DataRowView = DirectCast(m_bind.AddNew(), DataRowView)
            ' Separator row; sorted "filtre desc", 20 comes first, 19 second, and the data rows,
            ' whose filtre is DBNull, follow, as DataView sorts nulls lowest.
            ligneInfoFiltre("filtre") = 19
            ' Ended here: Mono's AddNew leaves the position where it was, so the Position below does
            ' not end the new row, which would stay out of the sort, last under the data.
            ligneInfoFiltre.EndEdit()
        End If

        m_bind.Position = 0
        m_bind.Sort = "filtre desc"
        ' froze relies on the two special rows being rows 0 and 1 after the sort.
        froze()
        m_grid.Columns("filtre").Visible = False
        If rowFiltreIndexInGrid <> -1 Then
            If Me.m_grid.Rows(getRowFiltreIndex()).Cells(rowFiltreIndexInGrid).Visible Then
                Me.m_grid.Rows(getRowFiltreIndex()).Cells(rowFiltreIndexInGrid).Selected = True
            End If
        End If
        m_grid.AutoGenerateColumns = False
        m_grid.MultiSelect = bakMulti
        createSpecialFilter()
        ' The snapshot is taken only once here; setDataSource takes a fresh one after each load.
        If m_loadedRowFiltre Is Nothing Then
            m_loadedRowFiltre = getRowFiltre()

        End If
        ' Header clicks sort through onGridColumnSort, which keeps "filtre desc" at the front of
        ' the sort.
        RemoveHandler m_grid.ColumnHeaderMouseClick, AddressOf onGridColumnSort
        AddHandler m_grid.ColumnHeaderMouseClick, AddressOf onGridColumnSort

        RemoveHandler m_grid.CellFormatting, AddressOf onGridCellFormatting
        AddHandler m_grid.CellFormatting, AddressOf onGridCellFormatting

        RemoveHandler m_grid.DataError, AddressOf onDataError
        AddHandler m_grid.DataError, AddressOf onDataError
    End Sub

    ''' <summary>
    ''' Swaps row 0 cells for combos: date columns get preset periods, TC columns get the distinct
    ''' values of the loaded data.
    ''' </summary>
    Private Sub createSpecialFilter()
        ' filtre specifique démarrages.

        For Each row As DTS_SpreadColonnes.TBL_SpreadColonneRow In m_gd.SpreadColonne.Rows
            If row.COLUMNTYPE = "D" Then
                Dim combo As DataGridViewComboBoxCell = New DataGridViewComboBoxCell()
                combo.DisplayStyle = DataGridViewComboBoxDisplayStyle.ComboBox
                Dim dt As New DataTable
                dt.Columns.Add("ID", GetType(Date))
                dt.Columns.Add("LIBELLE", GetType(String))

                Dim nofilter As DataRow = dt.NewRow
                nofilter("ID") = DBNull.Value
                nofilter("LIBELLE") = " "

                Dim today As DataRow = dt.NewRow
                today("ID") = FilterDateFormater.ConvertitChoix(FilterDateFormater.eFiltreDate.Today)
                today("LIBELLE") = "Today"

                Dim j3 As DataRow = dt.NewRow
                j3("ID") = FilterDateFormater.ConvertitChoix(FilterDateFormater.eFiltreDate.Day3)
                j3("LIBELLE") = "Last 3 days"

                Dim j7 As DataRow = dt.NewRow
                j7("ID") = FilterDateFormater.ConvertitChoix(FilterDateFormater.eFiltreDate.Day7)
                j7("LIBELLE") = "Last 7 days"

                Dim j15 As DataRow = dt.NewRow
                j15("ID") = FilterDateFormater.ConvertitChoix(FilterDateFormater.eFiltreDate.Day15)
                j15("LIBELLE") = "Last 15 days"

                Dim j30 As DataRow = dt.NewRow
                j30("ID") = FilterDateFormater.ConvertitChoix(FilterDateFormater.eFiltreDate.Day30)
                j30("LIBELLE") = "Last 30 days"

                Dim more As DataRow = dt.NewRow
                more("ID") = FilterDateFormater.ConvertitPeriode(Nothing, Nothing)

                ' A date code already kept for the column is reused for "Other..." only if it
                ' decodes to a period; without an entry, the default period code is stored when it
                ' decodes to a period.
                If m_colDate.ContainsKey(row.NOMCHAMPS) Then
                    Dim datecolonne As Date = m_colDate(row.NOMCHAMPS)
                    If FilterDateFormater.ExtraitPeriodeFromDateCode(datecolonne).TypeFiltre = FilterDateFormater.eFiltreDate.Period Then
                        more("ID") = m_colDate(row.NOMCHAMPS)
                    End If
                Else
                    Dim dt1 As Date = CDate(more("ID"))
                    If FilterDateFormater.ExtraitPeriodeFromDateCode(dt1).TypeFiltre = FilterDateFormater.eFiltreDate.Period Then
                        m_colDate.Add(row.NOMCHAMPS, CDate(more("ID")))
                    End If
                End If


                more("LIBELLE") = "Other..."

                ' Rows are added in display order, blank first and "Other..." last;
                ' cbxSelectedIndexChanged finds "Other..." as the table's last row.
                dt.Rows.Add(nofilter)
                dt.Rows.Add(today)
                dt.Rows.Add(j3)
                dt.Rows.Add(j7)
                dt.Rows.Add(j15)
                dt.Rows.Add(j30)
                dt.Rows.Add(more)

                combo.ValueMember = "ID"
                combo.DisplayMember = "LIBELLE"
                combo.DataSource = dt

                Me.m_grid.Rows(0).Cells(row.NOMCHAMPS) = combo
            End If

            If row.COLUMNTYPE = "TC" Then
                Dim comboTc As DataGridViewComboBoxCell = New DataGridViewComboBoxCell()
                comboTc.DisplayStyle = DataGridViewComboBoxDisplayStyle.ComboBox
                Dim dtTc As New DataTable
                dtTc.Columns.Add("ID", GetType(String))
                dtTc.Columns.Add("LIBELLE", GetType(String))

                Dim nofilter As DataRow = dtTc.NewRow
                nofilter("ID") = DBNull.Value
                nofilter("LIBELLE") = ""

                dtTc.Rows.Add(nofilter)

                Dim dsSource As DataSet = DirectCast(m_bind.DataSource, DataSet)
                For Each rw As DataRow In dsSource.Tables(0).Rows
                    If TypeOf rw.Item(row.NOMCHAMPS) Is DBNull Then
                        Continue For
                    End If
                    If rw(row.NOMCHAMPS).ToString() = "" Then
                        Continue For
                    End If

                    ' Each value is listed once; quotes are doubled for the Select expression, so
                    ' d'or is looked up as 'd''or'.
                    If dtTc.Select("ID = '" & rw(row.NOMCHAMPS.ToString()).ToString().Replace("'", "''") & "'").Length > 0 Then
                        Continue For
                    End If

                    Dim more As DataRow = dtTc.NewRow()
                    Dim ff As String = rw(row.NOMCHAMPS).ToString()

                    more("ID") = rw(row.NOMCHAMPS)
                    more("LIBELLE") = rw(row.NOMCHAMPS)
                    dtTc.Rows.Add(more)
                Next

                comboTc.ValueMember = "ID"
                comboTc.DisplayMember = "LIBELLE"
                comboTc.DataSource = dtTc

                m_grid.Rows(0).Cells(row.NOMCHAMPS) = comboTc
            End If

            ' A date or TC cell placed above: Mono's grid inserts it before the one it replaces, which stays and pushes the next
            ' cells out of their columns, so that one is taken out.
            If m_grid.Rows(0).Cells.Count > m_grid.Columns.Count Then m_grid.Rows(0).Cells.RemoveAt(m_grid.Columns(row.NOMCHAMPS).Index + 1)
        Next
    End Sub

    Private Sub onDataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
        ' Every data error the grid reports is cancelled, including the refused values
        ' fillRowFiltre writes.
        e.Cancel = True
    End Sub

    Private Sub onGridCellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs)
        If e.ColumnIndex < 0 Then
            Return
        End If

        Dim nomChampsCol As String = m_grid.Columns(e.ColumnIndex).Name


        ' Image columns have their value swapped for the translator's image, or the 1x1 blank
        ' bitmap.
        If Not m_gd.getRow(nomChampsCol) Is Nothing AndAlso m_gd.getRow(nomChampsCol).COLUMNTYPE = "I" Then
            Dim i As Image = m_imageTranslator.getImage(m_idSpread, nomChampsCol, e.Value, m_grid.Rows(e.RowIndex).Cells(e.ColumnIndex))
            If Not i Is Nothing Then
                e.Value = i
            Else
                e.Value = m_emptyImage
            End If
        End If
    End Sub


    ''' <summary>
    ''' Cells are matched to captured values by column index; a missing value clears the cell.
    ''' Returns -1 when there is no criteria row or no cell was selected.
    ''' </summary>
    Private Function fillRowFiltre(ByRef rowFiltre As CDatagridViewRowFiltre) As Integer
        ' d'abord on recupere l'index de la ligne du filtre
        Dim rowFiltreIndexInGrid As Integer = getRowFiltreIndex()

        If rowFiltreIndexInGrid = -1 Then
            Return -1
        End If
        For i As Integer = 0 To m_grid.Rows(rowFiltreIndexInGrid).Cells.Count - 1
            ' A column with no saved value is cleared to DBNull. A value its column refuses ("" in a date column) is
            ' left out: .NET's grid raises DataError, which onDataError cancels; Mono's lets the exception through.
            Try
                If rowFiltre.cellValues(m_grid.Rows(rowFiltreIndexInGrid).Cells(i).ColumnIndex) Is Nothing Then
                    m_grid.Rows(rowFiltreIndexInGrid).Cells(i).Value = DBNull.Value
                Else
                    m_grid.Rows(rowFiltreIndexInGrid).Cells(i).Value = rowFiltre.cellValues(m_grid.Rows(rowFiltreIndexInGrid).Cells(i).ColumnIndex)
                End If
            Catch ex As ArgumentException
            End Try
        Next
        If Not rowFiltre.selectedCellColumnIndex = -1 Then

            Return rowFiltre.selectedCellColumnIndex
        Else
            Return -1
        End If

    End Function


#End Region

#Region "gestion du tri"


    ''' <summary>
    ''' Holds the sorted column's index and the order currently shown.
    ''' </summary>
    Private Class colSort
        Public Sub New(ByVal id As Integer, ByVal sortOrder As SortOrder)
            Me.id = id
            Me.sortOrder = sortOrder
        End Sub
        Public id As Integer
        Public sortOrder As SortOrder
    End Class

    ''' <summary>
    ''' Row 0, the criteria row, gets 23 px; row 1, the 19 separator, is frozen, 1 px high and
    ''' colored like the row headers. Needs at least two rows.
    ''' </summary>
    Private Sub froze()
        m_grid.Rows(1).Frozen = True
        m_grid.Rows(1).DefaultCellStyle.BackColor = m_grid.RowHeadersDefaultCellStyle.BackColor

        m_grid.Rows(0).Height = 23
        m_grid.Rows(1).Height = 1
    End Sub

    Private Sub onGridColumnSort(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
        ' Only left clicks sort; right clicks on a header serve the color menu.
        If e.Button <> MouseButtons.Left Then
            Return
        End If
        Dim id As Integer = e.ColumnIndex
        ' verifier si la differente de la grille peut etre triee.
        If m_grid.Columns(id).SortMode = DataGridViewColumnSortMode.NotSortable Then
            Return
        End If

        ' A new column starts from None, so its first click sorts ascending; clicking the same
        ' column again flips the order.
        If m_lastColSorted Is Nothing OrElse m_lastColSorted.id <> id Then
            m_lastColSorted = New colSort(id, SortOrder.None)
        End If

        sortColumn()

    End Sub

    ''' <summary>
    ''' Flips the stored order: Ascending gives "desc", Descending gives "asc", None gives "asc".
    ''' For column NOM stored Ascending the sort becomes "filtre desc, NOM desc". Needs the filtre
    ''' field, so it works only in filter mode.
    ''' </summary>
    Private Sub sortColumn()
        If m_lastColSorted Is Nothing Then
            Return
        End If
        Dim id As Integer = m_lastColSorted.id
        Dim strOrder As String = ""
        Dim order As SortOrder
        Select Case m_lastColSorted.sortOrder
            Case SortOrder.Ascending
                order = SortOrder.Descending
                strOrder = "desc"
            Case SortOrder.Descending
                order = SortOrder.Ascending
                strOrder = "asc"
            Case SortOrder.None
                order = SortOrder.Ascending
                strOrder = "asc"
        End Select
        m_bind.RemoveSort()
        m_bind.Sort = "filtre desc, " & m_grid.Columns(id).Name & " " & strOrder & ""
        m_bind.ResetBindings(False)

        m_grid.Columns(id).HeaderCell.SortGlyphDirection = order
        m_lastColSorted.id = id
        m_lastColSorted.sortOrder = order
        ' Rows are reordered, so the separator is frozen again and the combo cells are put back on
        ' row 0.
        froze()
        createSpecialFilter()
    End Sub

#End Region

#Region "listener pour determiner si une ligne a été modifiee par l'utilisateur"
    ''' <summary>
    ''' Builds a one-row copy of grid row 0 with one field per grid column, typed DateTime, Int32 or
    ''' String from the column's ValueType. Fields are created in grid column order, so
    ''' cel.ColumnIndex addresses the matching field. Returns Nothing on an empty grid.
    ''' </summary>
    Public Function getDataSetFiltre() As DataSet
        If m_grid.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim ligneFiltre As New DataSet
        ligneFiltre.Tables.Add()
        For Each col As DataGridViewColumn In m_grid.Columns
            If col.ValueType Is GetType(Date) Then
                ligneFiltre.Tables(0).Columns.Add(col.Name, System.Type.GetType("System.DateTime"))
            ElseIf col.ValueType Is GetType(Int32) Then
                ligneFiltre.Tables(0).Columns.Add(col.Name, System.Type.GetType("System.Int32"))
            Else
                ligneFiltre.Tables(0).Columns.Add(col.Name, System.Type.GetType("System.String"))

            End If

        Next

        ligneFiltre.Tables(0).Rows.Add(ligneFiltre.Tables(0).NewRow())

        ' One cell per grid column: Mono's rows can keep a cell of a column that the rebinding above dropped.
        For Each col As DataGridViewColumn In m_grid.Columns
            Dim cel As DataGridViewCell = m_grid.Rows(0).Cells(col.Index)
            Dim temp As String = ""
            If Not cel.Value Is Nothing Then
                temp = cel.Value.ToString()
            End If
            ' A non-empty result from TraductBack replaces the displayed text; otherwise the raw
            ' cell value is kept.
            If Not m_textTranslator.TraductBack(temp) = "" Then
                ligneFiltre.Tables(0).Rows(0)(cel.ColumnIndex) = m_textTranslator.TraductBack(temp)
            Else
                ligneFiltre.Tables(0).Rows(0)(cel.ColumnIndex) = cel.Value
            End If
        Next

        Return ligneFiltre
    End Function

    Public ReadOnly Property LigneFiltre() As DataRowView
        Get
            Return m_ligneFiltre
        End Get
    End Property

    ''' <summary>
    ''' Reads the criteria row as text keyed by column index, translated back like getDataSetFiltre,
    ''' and notes the selected cell.
    ''' </summary>
    Private Function getRowFiltre() As CDatagridViewRowFiltre
        Dim ret As CDatagridViewRowFiltre = New CDatagridViewRowFiltre
        ' One cell per grid column, as in getLigneFiltre.
        For Each col As DataGridViewColumn In m_grid.Columns
            Dim cel As DataGridViewCell = m_grid.Rows(getRowFiltreIndex()).Cells(col.Index)
            Dim val As String = ""
            If Not cel.Value Is Nothing Then
                val = cel.Value.ToString()
            End If
            If Not m_textTranslator.TraductBack(val) = "" Then
                val = m_textTranslator.TraductBack(val)
            End If
            ret.cellValues.Add(cel.ColumnIndex, val)
        Next
        For Each cel As DataGridViewCell In m_grid.Rows(getRowFiltreIndex()).Cells
            If cel.Selected Then
                ret.selectedCellColumnIndex = cel.ColumnIndex
            End If
        Next

        Return ret
    End Function

    ''' <summary>
    ''' Marks the data obsolete when a criterion no longer narrows the loaded one: loaded "DU" and
    ''' typed "DUP" keep it; "D", "DX" or "DU" typed over an empty loaded value mark it. A non-empty
    ''' criterion in a combo cell marks it too and stops the loop.
    ''' </summary>
    Public Sub calcObsolete(ByVal apply As Boolean)
        Dim rw As CDatagridViewRowFiltre = getRowFiltre()

        Dim obs As Boolean = False

        ' AND binds tighter than OR here, so "filtre >= 19 or 1 = 1 and NOM like 'DU%' " keeps
        ' rows 19 and 20 and filters the data rows.
        Dim defaultFilter As String = "filtre >= 19 or 1 = 1 "
        Dim hasDefault As Boolean = False

        For Each colIndex As Object In rw.cellValues.Keys

            Dim sel As String
            If Not rw.cellValues(colIndex) Is Nothing Then
                sel = rw.cellValues(colIndex).ToString()
            End If
            Dim loaded As String
            If Not m_loadedRowFiltre.cellValues(colIndex) Is Nothing Then
                loaded = m_loadedRowFiltre.cellValues(colIndex).ToString()
            End If

            Dim ind As Integer = CInt(colIndex)
            Dim colName As String = m_grid.Columns(ind).Name
            If Not m_grid.Columns(CInt(colIndex)).Name = "filtre" And Not sel = "" Then
                If TypeOf m_grid.Rows(0).Cells(CInt(colIndex)) Is DataGridViewComboBoxCell Then
                    obs = True
                    Exit For
                End If

                defaultFilter &= "and "
                ' Text columns match by prefix after replaceInvalidChars; other columns by
                ' equality on the raw text.
                If m_grid.Columns(CInt(colIndex)).ValueType.ToString() = System.Type.GetType("System.String").ToString() Then
                    defaultFilter &= colName & " like '" & CDataSetAdapter.replaceInvalidChars(sel) & "%' "
                Else
                    defaultFilter &= colName & " = " & sel & " "
                End If


            End If

            If sel.Length < loaded.Length Then
                obs = True
            ElseIf sel.Length > loaded.Length Then
                If loaded = "" Then
                    obs = True
                ElseIf Not sel.StartsWith(loaded) Then
                    obs = True
                End If
            ElseIf sel.Length = loaded.Length Then
                If Not sel = loaded Then
                    obs = True
                End If
            End If
        Next

        m_localLoad.setObsolete(obs)

        If apply Then


            Bind.RemoveFilter()
            Bind.Filter = defaultFilter

            Bind.Sort = "filtre desc"

            ' The table already has filtre, so no new special rows are added; this writes the
            ' criteria back and reselects the cell.
            setModeFiltre(rw)
            If obs Then
                m_localLoad.setObsolete(False)
            Else
                m_localLoad.setObsolete(obs)
            End If

        End If

    End Sub

    ''' <summary>
    ''' cellValues maps a column index to its value; selectedCellColumnIndex stays -1 when no cell
    ''' was selected.
    ''' </summary>
    Public Class CDatagridViewRowFiltre
        Public cellValues As New Hashtable()
        Public selectedCellColumnIndex As Integer = -1
    End Class
#End Region

#Region "Gestion de la couleur des colonnes : ROUTINES PRIVEES"
    ''' <summary>
    ''' Column the color menu acts on; set by a right header click or a context menu request before
    ''' the menu opens.
    ''' </summary>
    Private m_currentColIndexForColor As Integer = 0

    Private Sub m_grid_CellContextMenuStripNeeded(ByVal sender As Object, ByVal e As DataGridViewCellContextMenuStripNeededEventArgs) Handles m_grid.CellContextMenuStripNeeded
        m_currentColIndexForColor = e.ColumnIndex
    End Sub
    Private Sub m_grid_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles m_grid.ColumnHeaderMouseClick
        If e.ColumnIndex < 0 Then
            Return
        End If
        If e.Button = MouseButtons.Left Then
            Return
        End If
        m_currentColIndexForColor = e.ColumnIndex
    End Sub

    ''' <summary>
    ''' Each header gets a menu whose Color item shows a 16x16 swatch; Opening repaints the swatch
    ''' from the current color.
    ''' </summary>
    Private Sub addColorCtx(ByVal col As DataGridViewColumn)

        Dim ctx As New ContextMenuStrip

        Dim bm As New Bitmap(16, 16)
        For i As Integer = 0 To bm.Width - 1
            For j As Integer = 0 To bm.Height - 1
                bm.SetPixel(i, j, col.DefaultCellStyle.BackColor)
            Next
        Next

        ctx.Items.Add(New ToolStripMenuItem("Color", bm, AddressOf changeColor))

        AddHandler ctx.Opening, AddressOf setCtxColor

        col.HeaderCell.ContextMenuStrip = ctx
    End Sub

    Private Sub setCtxColor(ByVal sender As Object, ByVal e As CancelEventArgs)
        Dim col As DataGridViewColumn = m_grid.Columns(m_currentColIndexForColor)

        Dim bm As New Bitmap(16, 16)
        For i As Integer = 0 To bm.Width - 1
            For j As Integer = 0 To bm.Height - 1
                bm.SetPixel(i, j, col.CellTemplate.Style.BackColor)
            Next
        Next

        col.HeaderCell.ContextMenuStrip.Items(0).Image = bm

    End Sub

    ''' <summary>
    ''' Sets the color on the template, the default style and each existing cell, then stores it in
    ''' the descriptor as ARGB text, so red becomes "-65536" and isChangementPreferences sees a
    ''' COLOR.
    ''' </summary>
    Private Sub changeColor(ByVal sender As Object, ByVal e As EventArgs)
        Dim c As New ColorDialog
        c.Color = m_grid.Columns(m_currentColIndexForColor).DefaultCellStyle.BackColor
        If c.ShowDialog() = DialogResult.OK Then
            m_grid.Columns(m_currentColIndexForColor).CellTemplate.Style.BackColor = c.Color
            m_grid.Columns(m_currentColIndexForColor).DefaultCellStyle.BackColor = c.Color

            For Each row As DataGridViewRow In m_grid.Rows
                row.Cells(m_currentColIndexForColor).Style.BackColor = c.Color
            Next

            ' Needs a descriptor row for the column's name, else the index (0) throws.
            Dim row1 As DTS_SpreadColonnes.TBL_SpreadColonneRow = DirectCast(m_gd.SpreadColonne.Select("NOMCHAMPS = '" & m_grid.Columns(m_currentColIndexForColor).Name & "'")(0), DTS_SpreadColonnes.TBL_SpreadColonneRow)
            row1.COLOR = c.Color.ToArgb().ToString()

            m_grid.Update()
            m_grid.Refresh()

        End If
        c.Dispose()
    End Sub

#End Region

    ''' <summary>
    ''' Guard: while a value is being written or the period dialog is open, handler calls return at
    ''' once.
    ''' </summary>
    Private m_alreadyShowingPeriod As Boolean = False
    ''' <summary>
    ''' RemoveHandler before AddHandler keeps a single handler on an editing control the grid shows
    ''' again.
    ''' </summary>
    Private Sub m_grid_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles m_grid.EditingControlShowing
        If Not TypeOf e.Control Is ComboBox Then
            Return
        End If

        Dim c As ComboBox = DirectCast(e.Control, ComboBox)
        c.DataBindings.DefaultDataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged
        RemoveHandler c.SelectionChangeCommitted, AddressOf cbxSelectedIndexChanged
        AddHandler c.SelectionChangeCommitted, AddressOf cbxSelectedIndexChanged

    End Sub
    ''' <summary>
    ''' For a date column, a preset choice is written into the bound criteria row; "Other..." opens
    ''' the period dialog and stores its result. Any combo commit then marks the data obsolete;
    ''' exceptions are swallowed.
    ''' </summary>
    Private Sub cbxSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        If m_alreadyShowingPeriod Then
            Return
        End If
        Dim colName As String = m_grid.Columns(m_grid.SelectedCells(0).ColumnIndex).Name

        Try
            Dim rw As DTS_SpreadColonnes.TBL_SpreadColonneRow = DirectCast(Me.DTS.TBL_SpreadColonne.Select("NOMCHAMPS = '" & colName & "'")(0), DTS_SpreadColonnes.TBL_SpreadColonneRow)
            If rw.COLUMNTYPE = "D" Then
                If m_alreadyShowingPeriod Then
                    Return
                End If
                Dim cmb As DataGridViewComboBoxEditingControl = DirectCast(sender, DataGridViewComboBoxEditingControl)
                Dim valDate As Date

                If TypeOf cmb.SelectedValue Is DBNull Then
                    ' The blank entry holds DBNull and is read as the no-filter code.
                    valDate = FilterDateFormater.ConvertitChoix(FilterDateFormater.eFiltreDate.NoFilter)
                Else
                    valDate = CDate(cmb.SelectedValue)
                End If

                Dim per As FilterDateFormater.Periode = FilterDateFormater.ExtraitPeriodeFromDateCode(valDate)


                If Not per.TypeFiltre = FilterDateFormater.eFiltreDate.Period Then
                    ' si la periode choisie est de type literale : il sagit de today/3 days ago/...
                    m_alreadyShowingPeriod = True
                    Dim colNameSelected As String = m_grid.Columns(m_grid.SelectedCells(0).ColumnIndex).Name
                    Dim rwSelected As DataRow = DirectCast(Me.m_bind.DataSource, DataSet).Tables(0).Select("FILTRE=20")(0)
                    rwSelected(colNameSelected) = cmb.SelectedValue
                    m_alreadyShowingPeriod = False
                Else

                    Dim f As New FRM_DefinePeriode(per)
                    m_alreadyShowingPeriod = True
                    If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Dim nomcol As String = m_grid.Columns(m_grid.SelectedCells(0).ColumnIndex).Name
                        Dim dt As DataTable = DirectCast(cmb.DataSource, DataTable)

                        m_colDate(nomcol) = f.Result

                        ' The last row of the combo's table is "Other...", so the new period
                        ' replaces its value.
                        dt.Rows(dt.Rows.Count - 1)("ID") = f.Result
                        cmb.SelectedValue = f.Result

                    End If
                    m_alreadyShowingPeriod = False

                End If
            End If
            m_localLoad.setObsolete(True)
        Catch ex As Exception
        End Try

    End Sub
#End Region

End Class
