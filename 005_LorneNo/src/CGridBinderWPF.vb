' Builds and maintains the columns of a WPF DataGrid from a per-spread column descriptor, then
' binds the grid to the first table of a DataSet. Each constructor stores the grid and translators
' through doNew and then runs init, which fetches the descriptor, loads its filters once and calls
' addCols. addCols has createCols turn each descriptor row into a typed column, then installs the
' sorted list on the grid. User changes to width, order and visibility are written back through
' updateDescriptor, which runs before the column chooser dialog opens. Once the grid is loaded, a
' button in its template is rewired to open that dialog and to offer a menu for resetting
' preferences and toggling row autosizing.
Imports PeldeRex
Imports Microsoft.Windows.Controls
Imports System.ComponentModel
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Data
Imports System.Windows.Media


''' <summary>
''' Raises PropertyChanged so that cell templates bound to this object, such as the TM columns' Tag
''' binding to AutosizeRows, pick up changes.
''' </summary>
Public Class CGridBinderWPF
    Implements INotifyPropertyChanged
    Private m_grid As Microsoft.Windows.Controls.DataGrid
    Private m_idSpread As Integer
    Private m_idUser As Integer

    ''' <summary>
    ''' Descriptor for this spread; its SpreadColonne rows drive column creation and receive the
    ''' saved preferences.
    ''' </summary>
    Private m_gd As CGridDescriptor
    ''' <summary>
    ''' Default view over the bound table; it stays Nothing until setDataSource runs.
    ''' </summary>
    Private m_bind As ICollectionView

    Private m_statutManager As IStatutManager
    Private m_idTranslator As IIdTranslator
    Private m_textTranslator As ITextTranslator
    Private m_imageTranslator As IImageTranslatorWPF
    Private m_loaderSaver As ICAllGridDescriptorLoaderSaver

    Private m_cols As List(Of Controls.DataGridColumn)
    ''' <summary>
    ''' Maps each created column object to its field name, which is how later code finds the
    ''' descriptor row behind a grid column.
    ''' </summary>
    Private m_colInfos As Dictionary(Of Controls.DataGridColumn, CColumnInfos) = New Dictionary(Of Controls.DataGridColumn, CColumnInfos)
    Private m_TMCol As List(Of Controls.DataGridColumn) = New List(Of Controls.DataGridColumn)
    Private m_frmColumnChooser As win_columnChooser

    ''' <summary>
    ''' Templates keyed by field name; a T column whose field has an entry uses these grid resources
    ''' instead of the generated text block and text box.
    ''' </summary>
    Private m_specialTemplates As Dictionary(Of String, CSpecialTemplate) = New Dictionary(Of String, CSpecialTemplate)

    ''' <summary>
    ''' When set, binding paths get a prefix and user sorting is turned off; doNew overwrites it
    ''' from the constructor argument.
    ''' </summary>
    Dim m_isMultiMode As Boolean = False
    ''' <summary>
    ''' Sets only the flag; columns already built keep their unprefixed bindings until addCols runs
    ''' again.
    ''' </summary>
    Public Sub setMultiMode()
        m_isMultiMode = True
    End Sub
    ''' <summary>
    ''' StringFormat for date columns: two-digit day, abbreviated month name and four-digit year.
    ''' </summary>
    Public Shared ReadOnly Property DateFormat() As String
        Get
            Return "dd MMM yyyy"

        End Get
    End Property

    Public ReadOnly Property Grid() As Microsoft.Windows.Controls.DataGrid
        Get
            Return m_grid
        End Get
    End Property

    ''' <summary>
    ''' Overload without an id translator or status manager, so setDataSource skips TRANSLATE
    ''' formats. Special templates replace the default empty dictionary only when supplied, and this
    ''' happens before init so createCols can see them.
    ''' </summary>
    Public Sub New(ByVal idSpread As Integer, _
                     ByRef grid As Microsoft.Windows.Controls.DataGrid, _
                     ByVal textTranslator As ITextTranslator, _
                     ByVal imageTranslator As IImageTranslatorWPF, _
                     ByVal idUser As Integer, _
                     ByVal Loader As ICAllGridDescriptorLoaderSaver, _
                     Optional ByVal specialTemplates As Dictionary(Of String, CSpecialTemplate) = Nothing, _
                     Optional ByVal isMulti As Boolean = False)
        If (Not specialTemplates Is Nothing) Then
            m_specialTemplates = specialTemplates
        End If

        doNew(idSpread, grid, textTranslator, imageTranslator, idUser, Loader, isMulti)
        init()
    End Sub

    ''' <summary>
    ''' The id translator and status manager are stored after doNew but before init, the step that
    ''' builds the columns.
    ''' </summary>
    Public Sub New(ByVal idSpread As Integer, _
                    ByRef grid As Microsoft.Windows.Controls.DataGrid, _
                    ByVal textTranslator As ITextTranslator, _
                    ByVal imageTranslator As IImageTranslatorWPF, _
                    ByVal idTranslator As IIdTranslator, _
                    ByVal statutManager As IStatutManager, _
                    ByVal idUser As Integer, _
                    ByVal Loader As ICAllGridDescriptorLoaderSaver, _
                    Optional ByVal specialTemplates As Dictionary(Of String, CSpecialTemplate) = Nothing, _
                    Optional ByVal isMulti As Boolean = False)
        If (Not specialTemplates Is Nothing) Then
            m_specialTemplates = specialTemplates
        End If
        doNew(idSpread, grid, textTranslator, imageTranslator, idUser, Loader, isMulti)
        m_statutManager = statutManager
        m_idTranslator = idTranslator
        init()
    End Sub

    ''' <summary>
    ''' Accepts the non-WPF image translator interface and casts it; the cast throws if the object
    ''' does not also implement IImageTranslatorWPF.
    ''' </summary>
    Public Sub New(ByVal idSpread As Integer, _
                    ByRef grid As Microsoft.Windows.Controls.DataGrid, _
                    ByVal textTranslator As ITextTranslator, _
                    ByVal imageTranslator As IImageTranslator, _
                    ByVal idTranslator As IIdTranslator, _
                    ByVal idUser As Integer, _
                    ByVal Loader As ICAllGridDescriptorLoaderSaver, _
                    Optional ByVal specialTemplates As Dictionary(Of String, CSpecialTemplate) = Nothing, _
                    Optional ByVal isMulti As Boolean = False)
        If (Not specialTemplates Is Nothing) Then
            m_specialTemplates = specialTemplates
        End If
        doNew(idSpread, grid, textTranslator, CType(imageTranslator, IImageTranslatorWPF), idUser, Loader, isMulti)
        m_idTranslator = idTranslator
        init()
    End Sub

    ''' <summary>
    ''' Stores collaborators and settings but builds no columns, so init must follow. At this point
    ''' m_bind is normally still Nothing, so the grid has no items until setDataSource.
    ''' </summary>
    Public Sub doNew(ByVal idSpread As Integer, _
                    ByRef grid As Microsoft.Windows.Controls.DataGrid, _
                    ByVal textTranslator As ITextTranslator, _
                    ByVal imageTranslator As IImageTranslatorWPF, _
                    ByVal idUser As Integer, _
                    ByVal loader As ICAllGridDescriptorLoaderSaver, _
                    ByVal ismulti As Boolean)
        m_grid = grid
        setRowHeaderSize()
        m_idSpread = idSpread
        m_grid.ItemsSource = m_bind
        m_textTranslator = textTranslator
        m_imageTranslator = imageTranslator
        m_idUser = idUser
        m_loaderSaver = loader
        m_isMultiMode = ismulti
        ' In multi mode, header clicks do not sort the grid.
        If m_isMultiMode Then
            grid.CanUserSortColumns = False
        End If
    End Sub

    ''' <summary>
    ''' Fixed width of the row header strip, in device-independent units.
    ''' </summary>
    Private Sub setRowHeaderSize()
        m_grid.RowHeaderWidth = 25
    End Sub

    ''' <summary>
    ''' Fetches the descriptor, applies its read-only flag and builds the columns.
    ''' enableColumnChooser returns at once while the grid is not loaded, so the Loaded handler
    ''' repeats it. The Command check inside makes the second call do nothing if the first one
    ''' succeeded.
    ''' </summary>
    Private Sub init()

        m_cols = New List(Of Controls.DataGridColumn)

        m_gd = CAllGridDescriptor.getInstance.getGridDescriptor(m_idSpread)
        ' Filters are loaded into the shared descriptor only once, guarded by its
        ' AlreadyLoadedFiltre flag.
        If Not m_gd.AlreadyLoadedFiltre Then
            If Not m_gd.AlreadyLoadedFiltre Then CAllGridDescriptor.getInstance(m_idUser, m_loaderSaver).loadFiltres(m_idUser, m_idSpread)
        End If

        If m_gd.ReadOnly Then
            m_grid.IsReadOnly = True
        Else
            m_grid.IsReadOnly = False
        End If

        ' Rows come only from the data source; the blank new-item row is suppressed.
        m_grid.CanUserAddRows = False

        enableColumnChooser()
        addCols()

        AddHandler m_grid.Loaded, AddressOf onGridLoaded

    End Sub
    Private Sub onGridLoaded()
        enableColumnChooser()
    End Sub

    ''' <summary>
    ''' Rebuilds every column from the descriptor, so it is also used after preferences are reset.
    ''' createCols refills m_cols first; then the grid's own column collection is emptied and
    ''' refilled in the sorted order.
    ''' </summary>
    Public Sub addCols()
        Dim cols As List(Of Controls.DataGridColumn) = m_cols
        Dim colVisible As Boolean = True
        cols.Clear()
        createCols()
        Dim dg As Microsoft.Windows.Controls.DataGrid = m_grid
        dg.Columns.Clear()
        For i As Integer = 0 To cols.Count - 1
            If cols(i).Visibility = Visibility.Hidden Then colVisible = False
            setCtx(cols(i))
            dg.Columns.Add(cols(i))
        Next

        applyStyle()

        ' A fixed descriptor also stops the user from reordering or resizing columns.
        If m_gd.Fixe Then
            dg.CanUserReorderColumns = False
            dg.CanUserResizeColumns = False
        End If
        If m_gd.ReadOnly Then
            dg.IsReadOnly = True
        End If

    End Sub

    Public ReadOnly Property TextTranslator() As ITextTranslator
        Get
            Return m_textTranslator
        End Get
    End Property
    Private Sub setCtx(ByVal col As Controls.DataGridColumn)
    End Sub


    ''' <summary>
    ''' Toggled from the top-left context menu; the text blocks in TM cells receive it through their
    ''' Tag binding.
    ''' </summary>
    Dim m_autosizeRows As Boolean = False
    Public Property AutosizeRows As Boolean
        Get
            Return m_autosizeRows
        End Get
        Set(ByVal value As Boolean)
            m_autosizeRows = value
            pr("AutosizeRows")
        End Set
    End Property

    Private Sub ctx_autosize()
        AutosizeRows = Not AutosizeRows
    End Sub
    Public ReadOnly Property GD() As CGridDescriptor
        Get
            Return m_gd
        End Get
    End Property

    Dim m_showReadOnlyColor As Boolean = False
    ''' <summary>
    ''' Selects the RO variants of the cell styles. A change restyles every built column, while
    ''' setting the current value does nothing.
    ''' </summary>
    Public Property ShowReadOnlyColor() As Boolean
        Get
            Return m_showReadOnlyColor
        End Get
        Set(ByVal value As Boolean)
            If m_showReadOnlyColor = value Then
                Return
            End If
            m_showReadOnlyColor = value
            setContentAlignment()

        End Set
    End Property

    ''' <summary>
    ''' One pass over the descriptor rows: pick a column kind from COLUMNTYPE, then apply the
    ''' header, defaults, alignment, format, saved preferences and privacy. A null COLUMNTYPE yields
    ''' a plain text column; TC and S rows are skipped, and any other unknown code throws. dataBind
    ''' stays Nothing for kinds that build no binding here, which later disables the FORMAT step.
    ''' </summary>
    Private Sub createCols()

        Dim cols As List(Of Controls.DataGridColumn) = m_cols
        Dim col As Controls.DataGridColumn

        Dim dataBind As Binding

        For Each dgRow As DTS_SpreadColonnes.TBL_SpreadColonneRow In Rows
            dataBind = Nothing

            If dgRow.IsCOLUMNTYPENull Then
                col = New DataGridTextColumn()
            Else
                Select Case dgRow.COLUMNTYPE
                    Case "T"
                        ' With a special template, the cell visuals come from grid resources named
                        ' in CSpecialTemplate; the editing template is added only when
                        ' isEditTemplate converts to True.
                        If (m_specialTemplates.ContainsKey(dgRow.NOMCHAMPS)) Then
                            Dim cb As DataGridTemplateColumn = New DataGridTemplateColumn()
                            cb.CellTemplate = CType(m_grid.FindResource(m_specialTemplates(dgRow.NOMCHAMPS).Template), DataTemplate)
                            If (CBool(m_specialTemplates(dgRow.NOMCHAMPS).isEditTemplate)) Then
                                cb.CellEditingTemplate = CType(m_grid.FindResource(m_specialTemplates(dgRow.NOMCHAMPS).EditTemplate), DataTemplate)
                            End If
                            col = cb
                        Else
                            ' Generated T column: a trimmed TextBlock for display and a TextBox
                            ' for editing, sharing one binding. In multi mode the path gains the
                            ' RV. prefix, unlike the Row. prefix used by the other kinds.
                            Dim bindingStr As String = dgRow.NOMCHAMPS
                            If m_isMultiMode Then bindingStr = "RV." & bindingStr
                            dataBind = New Binding(bindingStr)
                            ' Surfaces the bound row's IDataErrorInfo errors as validation errors.
                            dataBind.ValidatesOnDataErrors = True
                            Dim FVisual As FrameworkElementFactory = New FrameworkElementFactory(GetType(TextBlock))
                            FVisual.SetBinding(TextBlock.TextProperty, dataBind)
                            FVisual.SetValue(TextBlock.TextTrimmingProperty, Windows.TextTrimming.CharacterEllipsis)

                            ' The same binding feeds the tooltip, so text cut off by the ellipsis
                            ' can still be read in full.
                            FVisual.SetValue(TextBlock.ToolTipProperty, dataBind)

                            Dim cbplain As New DataGridTemplateColumn()
                            Dim dtplain As New DataTemplate()
                            dtplain.VisualTree = FVisual
                            Dim fvisualC As New FrameworkElementFactory(GetType(TextBox))
                            fvisualC.SetBinding(TextBox.TextProperty, dataBind)
                            fvisualC.SetValue(TextBox.StyleProperty, Nothing)

                            Dim dtE As New DataTemplate()
                            dtE.VisualTree = fvisualC
                            cbplain.CellTemplate = dtplain
                            cbplain.CellEditingTemplate = dtE
                            col = cbplain

                        End If


                    ' TM column: a display TextBlock styled by the grid resource tmCol, and an
                    ' editor TextBox that accepts Return for multi-line input and sizes its height
                    ' automatically (NaN).
                    Case "TM"
                        Dim bindingStr As String = dgRow.NOMCHAMPS
                        If m_isMultiMode Then bindingStr = "Row." & bindingStr
                        dataBind = New Binding(bindingStr)

                        Dim cbtm As New DataGridTemplateColumn

                        dataBind = New Binding(bindingStr)
                        Dim fvisual As FrameworkElementFactory = New FrameworkElementFactory(GetType(TextBlock))

                        fvisual.SetValue(TextBlock.StyleProperty, m_grid.FindResource("tmCol"))

                        fvisual.SetBinding(TextBlock.TextProperty, dataBind)
                        fvisual.SetValue(TextBlock.ToolTipProperty, dataBind)
                        ' Tag is bound to this binder's AutosizeRows, carrying that value into
                        ' every TM cell.
                        Dim rowBinding As New Binding("AutosizeRows")
                        rowBinding.Source = Me
                        fvisual.SetValue(TextBlock.TagProperty, rowBinding)

                        Dim dt As New DataTemplate()
                        dt.VisualTree = fvisual

                        cbtm.CellTemplate = dt

                        Dim fvisualE As New FrameworkElementFactory(GetType(TextBox))
                        fvisualE.SetValue(TextBox.TextProperty, dataBind)
                        fvisualE.SetValue(TextBox.AcceptsReturnProperty, True)
                        fvisualE.SetValue(TextBox.HeightProperty, Double.NaN)


                        Dim dtE As New DataTemplate()
                        dtE.VisualTree = fvisualE

                        cbtm.CellEditingTemplate = dtE

                        ' Template columns have no sort path of their own, so the bound path is
                        ' set here to keep header sorting working.
                        cbtm.SortMemberPath = bindingStr

                        col = cbtm

                    ' The combo column is created bare; no binding or items source is set on it
                    ' here.
                    Case "C"
                        col = New DataGridComboBoxColumn()

                    ' K column: a centered CheckBox bound to the field. It has no editing
                    ' template, so the box in the display template is the only control.
                    Case "K"
                        Dim cb As New DataGridTemplateColumn()
                        Dim bindingStr = dgRow.NOMCHAMPS
                        If m_isMultiMode Then bindingStr = "Row." & bindingStr
                        dataBind = New Binding(bindingStr)
                        Dim FVisual As FrameworkElementFactory = New FrameworkElementFactory(GetType(CheckBox))
                        FVisual.SetBinding(CheckBox.IsCheckedProperty, dataBind)
                        FVisual.SetValue(CheckBox.HorizontalAlignmentProperty, HorizontalAlignment.Center)

                        Dim dt As New DataTemplate()
                        dt.VisualTree = FVisual

                        cb.CellTemplate = dt

                        cb.SortMemberPath = bindingStr

                        col = cb

                    Case "I"
                        Dim cb As New DataGridTemplateColumn()
                        Dim bindingStr = dgRow.NOMCHAMPS
                        If m_isMultiMode Then bindingStr = "Row." & bindingStr
                        dataBind = New Binding(bindingStr)

                        ' CImageConverter turns the field value into the image source, given the
                        ' spread id, the image translator and the field name; the image is fixed
                        ' at 16 by 16.
                        dataBind.Converter = New CImageConverter(m_idSpread, m_imageTranslator, dgRow.NOMCHAMPS)
                        Dim FVisual As FrameworkElementFactory = New FrameworkElementFactory(GetType(Image))
                        FVisual.SetBinding(Image.SourceProperty, dataBind)
                        FVisual.SetValue(Image.WidthProperty, 16.0)
                        FVisual.SetValue(Image.HeightProperty, 16.0)

                        Dim dt As New DataTemplate()
                        dt.VisualTree = FVisual
                        cb.CellTemplate = dt
                        cb.SortMemberPath = bindingStr
                        col = cb

                    ' D column: a DatePicker 30 wide for editing, and a TextBlock showing the
                    ' value through DateFormat; both templates share one binding.
                    Case "D"
                        Dim dgDate As New DataGridTemplateColumn()

                        Dim bindingStr = dgRow.NOMCHAMPS
                        If m_isMultiMode Then bindingStr = "Row." & bindingStr
                        dataBind = New Binding(bindingStr)
                        dataBind.StringFormat = DateFormat
                        Dim FVisual As FrameworkElementFactory = New FrameworkElementFactory(GetType(Microsoft.Windows.Controls.DatePicker))
                        FVisual.SetBinding(Microsoft.Windows.Controls.DatePicker.SelectedDateProperty, dataBind)
                        FVisual.SetValue(Microsoft.Windows.Controls.DatePicker.WidthProperty, Double.Parse(CStr(30)))

                        Dim dt As New DataTemplate()
                        dt.VisualTree = FVisual
                        dgDate.CellEditingTemplate = dt

                        Dim dcTextElem As New DataGridTextColumn
                        Dim bindingVisual As FrameworkElementFactory = New FrameworkElementFactory(GetType(TextBlock))
                        bindingVisual.SetBinding(TextBlock.TextProperty, dataBind)
                        Dim dt2 As New DataTemplate()
                        dt2.VisualTree = bindingVisual
                        dgDate.CellTemplate = dt2
                        dgDate.SortMemberPath = bindingStr
                        col = dgDate
                    ' TC and S rows produce no grid column and no m_colInfos entry.
                    Case "TC"
                        'nothing must be done here
                        Continue For
                    Case "S"
                        'nothing must be done here
                        Continue For
                    Case Else
                        Throw New Exception("CGidBinder.createCols : type de colonne non géré.")

                End Select
            End If

            ' The header is the translated HEADER. If translation throws, the raw HEADER is used,
            ' or empty text when it is null.
            Dim headerstr As String = ""
            Try
                headerstr = m_textTranslator.getLocalStr(dgRow.HEADER)
            Catch ex As Exception

                If Not dgRow.IsHEADERNull Then headerstr = dgRow.HEADER
            End Try
            setHeaderAlignment(col, "C")

            ' Image columns keep no header text.
            If dgRow.IsCOLUMNTYPENull OrElse dgRow.COLUMNTYPE <> "I" Then
                col.Header = headerstr
            Else

            End If
            ' Each new column object gets its own entry; the name stored here lets later methods
            ' map a grid column back to its descriptor row.
            If Not m_colInfos.ContainsKey(col) Then m_colInfos.Add(col, New CColumnInfos(dgRow.NOMCHAMPS))

            col.IsReadOnly = dgRow._READONLY
            ' The Double converts implicitly to a pixel DataGridLength.
            col.Width = CDbl(dgRow.WIDTHDEFAUT)
            ' DisplayIndex records the intended order here, and m_cols is sorted by it at the end.
            col.DisplayIndex = dgRow.RANGDEFAUT
            If dgRow.VISIBLEDEFAUT Then
                col.Visibility = Visibility.Visible
            Else
                col.Visibility = Visibility.Hidden
            End If

            setContentAlignment(col, dgRow.HALIGN)
            ' Date columns are always centered, whatever HALIGN says.
            If Not dgRow.IsCOLUMNTYPENull AndAlso dgRow.COLUMNTYPE = "D" Then setContentAlignment(col, "C")

            ' FORMAT becomes the StringFormat unless it is empty or starts with TRANSLATE in any
            ' letter case; setDataSource handles those formats as id-to-text lookups. For D
            ' columns, a non-empty FORMAT replaces DateFormat.
            If dataBind IsNot Nothing AndAlso Not dgRow.IsFORMATNull AndAlso dgRow.FORMAT <> "" AndAlso Not dgRow.FORMAT.ToUpper.StartsWith("TRANSLATE") Then
                dataBind.StringFormat = dgRow.FORMAT
            End If

            ' Saved user preferences override the defaults whenever any preference field of the
            ' row is set.
            If (isPrefAvailaible(dgRow)) Then
                col.DisplayIndex = dgRow.rang
                If dgRow.visible Then
                    col.Visibility = Visibility.Visible
                Else
                    col.Visibility = Visibility.Hidden
                End If
                col.Width = CDbl(dgRow.width)
                ' A COLOR of zero counts as no color. The stored integer is read as a
                ' System.Drawing ARGB value and its four channels copied into a WPF color; for
                ' example, &HFF0000FF gives alpha 255, red 0, green 0 and blue 255.
                If Not dgRow.IsCOLORNull AndAlso CInt(dgRow.COLOR) <> 0 Then
                    Dim c As System.Drawing.Color = System.Drawing.Color.FromArgb(CInt(dgRow.COLOR))
                    setBackColor(col, System.Windows.Media.Color.FromArgb(c.A, c.R, c.G, c.B))
                End If
            End If

            ' Private columns are hidden whatever the defaults or preferences say, and their
            ' descriptor row is marked LOCK = 1.
            If dgRow._PRIVATE Then
                dgRow.LOCK = 1
                col.Visibility = Visibility.Hidden
            End If
            cols.Add(col)
            addColorCtx(col)

        Next
        ' Orders m_cols with CSpreadColonneComparerByDefaultWPF so that addCols adds the columns
        ' in sequence.
        sortByDisplayIndex()

    End Sub

    Private Sub setBackColor(ByVal col As Controls.DataGridColumn, ByVal color As System.Windows.Media.Color)
    End Sub
    Private Function getBackColor(ByVal col As Controls.DataGridColumn) As System.Drawing.Color
        Return Nothing
    End Function

    ''' <summary>
    ''' Reapplies cell styles to every built column after ShowReadOnlyColor changes, with the same
    ''' HALIGN and date rule as createCols.
    ''' </summary>
    Private Sub setContentAlignment()
        For Each col As Controls.DataGridColumn In m_cols
            Dim dgRow As DTS_SpreadColonnes.TBL_SpreadColonneRow = m_gd.getRow(m_colInfos(col).Name)
            setContentAlignment(col, dgRow.HALIGN)
            If Not dgRow.IsCOLUMNTYPENull AndAlso dgRow.COLUMNTYPE = "D" Then setContentAlignment(col, "C")
        Next
    End Sub
    ''' <summary>
    ''' Picks a cell style resource from the alignment letter: L gives DefaultCellStyle, R gives
    ''' RightCellStyle and C gives CenterCellStyle. The read-only color adds RO and multi mode then
    ''' adds ML, so R in multi mode with the color on gives RightCellStyleROML. Any other letter
    ''' leaves the style unchanged, and FindResource throws if a key is missing.
    ''' </summary>
    Private Sub setContentAlignment(ByVal col As Controls.DataGridColumn, ByVal alignment As String)

        Select Case alignment
            Case "L"
                If m_isMultiMode Then
                    col.CellStyle = CType(m_grid.FindResource("DefaultCellStyleML"), System.Windows.Style)

                    If m_showReadOnlyColor Then
                        col.CellStyle = CType(m_grid.FindResource("DefaultCellStyleROML"), System.Windows.Style)

                    End If

                Else
                    col.CellStyle = CType(m_grid.FindResource("DefaultCellStyle"), System.Windows.Style)

                    If m_showReadOnlyColor Then
                        col.CellStyle = CType(m_grid.FindResource("DefaultCellStyleRO"), System.Windows.Style)

                    End If
                End If

            Case "R"
                If m_isMultiMode Then
                    col.CellStyle = CType(m_grid.FindResource("RightCellStyleML"), System.Windows.Style)
                    If m_showReadOnlyColor Then
                        col.CellStyle = CType(m_grid.FindResource("RightCellStyleROML"), System.Windows.Style)
                    End If

                Else
                    col.CellStyle = CType(m_grid.FindResource("RightCellStyle"), System.Windows.Style)
                    If m_showReadOnlyColor Then
                        col.CellStyle = CType(m_grid.FindResource("RightCellStyleRO"), System.Windows.Style)
                    End If

                End If
            Case "C"
                If m_isMultiMode Then
                    col.CellStyle = CType(m_grid.FindResource("CenterCellStyleML"), System.Windows.Style)
                    If m_showReadOnlyColor Then
                        col.CellStyle = CType(m_grid.FindResource("CenterCellStyleROML"), System.Windows.Style)
                    End If

                Else
                    col.CellStyle = CType(m_grid.FindResource("CenterCellStyle"), System.Windows.Style)
                    If m_showReadOnlyColor Then
                        col.CellStyle = CType(m_grid.FindResource("CenterCellStyleRO"), System.Windows.Style)
                    End If

                End If

        End Select

    End Sub

    Private Sub setHeaderAlignment(ByVal col As Controls.DataGridColumn, ByVal alignment As String)
        Select Case alignment

            Case "L"

            Case "R"

            Case "C"


        End Select

    End Sub
    ''' <summary>
    ''' Descriptor rows in table order, as iterated by createCols.
    ''' </summary>
    Public ReadOnly Property Rows() As DataRowCollection
        Get
            Return m_gd.SpreadColonne.Rows
        End Get
    End Property
    ''' <summary>
    ''' True when at least one descriptor row carries a saved preference; leaving the loop returns
    ''' the function's default value, False.
    ''' </summary>
    Public Function isPrefAvailaible() As Boolean
        For Each l As DTS_SpreadColonnes.TBL_SpreadColonneRow In m_gd.SpreadColonne.Rows
            If isPrefAvailaible(l) Then
                Return True


            End If
        Next
    End Function
    ''' <summary>
    ''' A row has preferences when any of rang, visible, width or COLOR is non-null; a Nothing row
    ''' counts as having none.
    ''' </summary>
    Public Function isPrefAvailaible(ByVal l As DTS_SpreadColonnes.TBL_SpreadColonneRow) As Boolean
        If l Is Nothing Then Return False
        isPrefAvailaible = False
        If Not l.IsrangNull Then
            Return True
        End If
        If Not l.IsvisibleNull Then
            Return True
        End If
        If Not l.IswidthNull Then
            Return True
        End If
        If Not l.IsCOLORNull Then
            Return True
        End If
    End Function
    Private Sub sortByDisplayIndex()
        Dim p As IComparer(Of Controls.DataGridColumn) = New CSpreadColonneComparerByDefaultWPF()
        m_cols.Sort(p)

    End Sub
    ''' <summary>
    ''' Writes grid state into the descriptor only when isChangementPreferences reports a
    ''' difference.
    ''' </summary>
    Public Sub updateDescriptor()
        If isChangementPreferences() Then
            updateColDescriptor()
        End If
    End Sub
    Private Function getInfos(ByVal c As Controls.DataGridColumn) As CColumnInfos
        Return m_colInfos(c)
    End Function

    ''' <summary>
    ''' Returns True at the first grid column whose row already holds preferences, so existing
    ''' preferences are always rewritten. Otherwise a column counts as changed when its visibility,
    ''' width, display index or color differs from the defaults, but only if its RANGDEFAUT is below
    ''' 500. Columns without a descriptor row are skipped.
    ''' </summary>
    Private Function isChangementPreferences() As Boolean

        Dim l As DTS_SpreadColonnes.TBL_SpreadColonneRow
        Dim visibilityObj As Boolean

        For Each col As Controls.DataGridColumn In m_grid.Columns
            ' Every grid column needs an m_colInfos entry, or the dictionary lookup in getInfos
            ' throws.
            l = m_gd.getRow(getInfos(col).Name)
            If l Is Nothing Then
                Continue For
            End If

            If isPrefAvailaible(l) Then
                Return True
            End If

            If col.Visibility = Visibility.Visible Then
                visibilityObj = True
            Else
                visibilityObj = False
            End If

            If l.VISIBLEDEFAUT <> visibilityObj OrElse CType(CDbl(l.WIDTHDEFAUT), DataGridLength) <> col.Width OrElse l.RANGDEFAUT <> col.DisplayIndex OrElse (Not l.IsCOLORNull AndAlso CInt(l.COLOR) <> getBackColor(col).ToArgb) Then
                If l.RANGDEFAUT < 500 Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Stores the width, visibility, display index and color of every grid column as preferences;
    ''' CInt rounds the width, so 120.6 is saved as 121.
    ''' </summary>
    Private Sub updateColDescriptor()
        Dim vis As Boolean
        For Each col As Controls.DataGridColumn In m_grid.Columns
            If col.Visibility = Visibility.Visible Then
                vis = True
            Else
                vis = False
            End If
            m_gd.updatePref(getInfos(col).Name, CInt(col.Width.Value), vis, col.DisplayIndex, getBackColor(col).ToArgb)
        Next
    End Sub

    Private Sub addColorCtx(ByVal col As Controls.DataGridColumn)
        'rien à faire
    End Sub

    Private Sub applyStyle()
    End Sub

    ''' <summary>
    ''' Saves pending changes first so the dialog starts from the current grid state, then shows it
    ''' modally; the reference is cleared once the dialog closes.
    ''' </summary>
    Private Sub showColumnChooser()
        updateDescriptor()
        m_frmColumnChooser = New win_columnChooser(Me, m_textTranslator)

        m_frmColumnChooser.ShowDialog()
        m_frmColumnChooser = Nothing
    End Sub
    Private Sub showColumnChooser(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showColumnChooser()

    End Sub

    Private Sub topLeftHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs)
        showColumnChooser()
    End Sub

    ''' <summary>
    ''' Applies the row's visible preference to the matching column, forcing private columns hidden.
    ''' Columns without an m_colInfos entry are ignored, and the row must exist because its
    ''' NOMCHAMPS is read for each column.
    ''' </summary>
    Public Sub updateGridVisibility(ByVal nomChamps As String)
        Dim row As DTS_SpreadColonnes.TBL_SpreadColonneRow = m_gd.getRow(nomChamps)
        For Each col As Controls.DataGridColumn In m_grid.Columns
            If Not m_colInfos.ContainsKey(col) Then
                Continue For
            End If
            If m_colInfos(col).Name = row.NOMCHAMPS Then
                If row.visible Then
                    col.Visibility = Visibility.Visible
                Else
                    col.Visibility = Visibility.Hidden
                End If
                If row._PRIVATE Then
                    col.Visibility = Windows.Visibility.Hidden
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Follows the first-child chain of the grid's visual tree to the first Button, giving up if
    ''' the chain ends first. That button's built-in Command is replaced by a custom template, a
    ''' click handler and a context menu. Because Command is cleared here, a later call finds it
    ''' Nothing and stops, so the handlers are attached only once.
    ''' </summary>
    Private Sub enableColumnChooser()

        ' Before loading, the template has not been applied, so there is nothing to find yet.
        If Not m_grid.IsLoaded Then
            Return
        End If
        Dim o As DependencyObject = m_grid
        While Not TypeOf o Is Button
            If VisualTreeHelper.GetChildrenCount(o) = 0 Then
                Return
            End If
            o = VisualTreeHelper.GetChild(o, 0)
        End While

        Dim b As Button = CType(o, Button)

        If b.Command Is Nothing Then
            Return
        End If
        b.Template = CType(m_grid.FindResource("topLeft"), ControlTemplate)

        b.Command = Nothing

        AddHandler b.Click, AddressOf topLeftHeaderMouseClick
        Dim m As ContextMenu = New ContextMenu()
        Dim topLeftCtxOpen As MenuItem = New MenuItem()
        topLeftCtxOpen.Header = "Open the column selector"
        topLeftCtxOpen.FontWeight = FontWeights.Bold
        AddHandler topLeftCtxOpen.Click, AddressOf topLeftHeaderMouseClick
        Dim topLeftCtxInit As MenuItem = New MenuItem()
        topLeftCtxInit.Header = "Initialize with default values"
        AddHandler topLeftCtxInit.Click, AddressOf ctx_init

        Dim topLeftCtxSize As MenuItem = New MenuItem()
        topLeftCtxSize.Header = "Autosize rows"
        AddHandler topLeftCtxSize.Click, AddressOf ctx_autosize
        m.Items.Add(topLeftCtxOpen)
        m.Items.Add(topLeftCtxInit)
        m.Items.Add(topLeftCtxSize)

        b.ContextMenu = m

    End Sub
    ''' <summary>
    ''' Resets this user's preferences for the spread in the shared descriptor, then rebuilds the
    ''' columns so the defaults take effect.
    ''' </summary>
    Private Sub ctx_init()
        CAllGridDescriptor.getInstance(m_idUser, m_loaderSaver).initPref(m_gd.idSpread, m_idUser)
        addCols()
    End Sub

    Public ReadOnly Property Bind() As ICollectionView
        Get
            Return m_bind
        End Get
    End Property

    ''' <summary>
    ''' Throws on a Nothing DataSet or on one with no tables; only Tables(0) is bound.
    ''' </summary>
    Public Sub setDataSource(ByVal dts As DataSet)
        If dts Is Nothing Then Throw New Exception("CGridBinder.setDataSource : dataset is nothing")
        If dts.Tables.Count = 0 Then Throw New Exception("CGridBinder.setDataSource : dts.tables.count = 0")

        If Not m_idTranslator Is Nothing Then
            For Each Row As DTS_SpreadColonnes.TBL_SpreadColonneRow In m_gd.SpreadColonne.Rows
                ' A FORMAT such as "TRANSLATE A B" gives idField A and textField B, and the id
                ' translator is called for each data row with these names and the column's field.
                ' Fewer than three space-separated tokens makes the index throw.
                If Not Row.IsFORMATNull AndAlso Row.FORMAT.StartsWith("TRANSLATE") Then
                    Dim idField As String = Row.FORMAT.Split(" "c)(1)
                    Dim textField As String = Row.FORMAT.Split(" "c)(2)
                    For Each rowData As DataRow In dts.Tables(0).Rows
                        m_idTranslator.getAssociatedField(idField, textField, Row.NOMCHAMPS, rowData)
                    Next
                End If
            Next

        End If

        m_grid.AutoGenerateColumns = False
        ' Binds through the default collection view of the table's DefaultView, which the Bind
        ' property then exposes.
        m_bind = System.Windows.Data.CollectionViewSource.GetDefaultView(dts.Tables(0).DefaultView)
        m_grid.ItemsSource = m_bind

    End Sub


    ''' <summary>
    ''' Copies the table's rows into a list.
    ''' </summary>
    Private Function getRowList(ByVal t As DataTable) As IList
        Return (From r As DataRow In t.Rows Select r).ToList
    End Function


#Region "NotifyPropertyChanged"
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' Raises PropertyChanged for the named property.
    ''' </summary>
    Private Sub pr(ByVal nom As String)

        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(nom))

    End Sub
#End Region
End Class
