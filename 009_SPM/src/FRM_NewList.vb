' Shows a list as an MDI child whose grid, filters and data all come from an IListInfos object,
' which the constructor links back to the form. A CGridBinderSPM binds the grid to the data sets
' that the list infos deserialise on each refresh. The filter combo always starts with an empty
' entry, so a combo index minus one gives the binder's filter index, and -1 means no saved filter.
' m_chargement and detaching the combo handler decide which filter changes reload data. A refresh
' that returns too many lines keeps the old rows and offers reload and forced-load buttons
' instead.
Imports PeldeRex
Imports DRADEREX_DBTools
Imports SPM_Core
Imports TalvoVia

Public Class FRM_NewList
    Implements IGridLocalLoad
    Implements IDataGridViewFiltreListener
    ''' <summary>
    ''' Supplies the title, spread id, context menu, data sets and server refresh; the constructor
    ''' sets its Liste to this form.
    ''' </summary>
    Public m_listInfos As IListInfos
    Private m_gb As CGridBinder
    Private m_gridSel As CDatagridviewSelectionManager
    ''' <summary>
    ''' Cleared after each successful refresh, but isObsolete reads btn_obso.Visible instead, and
    ''' the parameterless setObsolete only sets the button, so the two can differ.
    ''' </summary>
    Private m_obsolete As Boolean
    Private m_alreadyActivated As Boolean = False
    ''' <summary>
    ''' Stays True until the constructor has bound the grid, so combo changes made before then never
    ''' call applyFilter.
    ''' </summary>
    Private m_chargement As Boolean = True
    Private m_initialized As Boolean = False
    Private m_modeliste As Boolean = False

    Public Property ModeListe As Boolean
        Get
            Return m_modeliste
        End Get
        Set(ByVal value As Boolean)
            m_modeliste = value
            ' m_listInfos must already be set by the constructor, or this setter throws.
            m_listInfos.SetModeListe(value)
        End Set
    End Property

    Public Sub closeForm(ByVal result As DialogResult)
        Me.DialogResult = result
        Me.Close()
    End Sub

    Public ReadOnly Property ListInfos As IListInfos
        Get
            Return m_listInfos
        End Get
    End Property

    ''' <summary>
    ''' The constructor has already loaded data before the duplicate check runs. If another child
    ''' has the same title, the new form is disposed and the existing one is returned instead of
    ''' being shown.
    ''' </summary>
    Public Shared Function Open(ByVal infos As IListInfos) As FRM_NewList
        Dim newlist As New FRM_NewList(infos)
        newlist.MdiParent = Module1.m_MDI
        Dim frm As FRM_NewList = newlist.Open()
        If frm Is newlist Then
            newlist.Show()
        Else
            newlist = frm
        End If
        Return newlist
    End Function

    ''' <summary>
    ''' Matches other MDI children by Text, which the constructor takes from the list title. It
    ''' needs Module1.m_MDI to be set.
    ''' </summary>
    Public Function Open() As FRM_NewList
        Dim newlist As FRM_NewList
        For Each frm As Form In Module1.m_MDI.MdiChildren
            If frm Is Me Then
                'me
            ElseIf TypeOf frm Is FRM_NewList AndAlso DirectCast(frm, FRM_NewList).Text = Me.Text Then
                newlist = frm
                ' The existing list receives this form's filter, so opening the same list again
                ' with a filter reapplies that filter there.
                If (Me.m_listInfos.HasFilter) Then
                    newlist.ListInfos.Filter = Me.m_listInfos.Filter
                    newlist.ListInfos.ApplyFilter()
                End If
                frm.WindowState = FormWindowState.Normal
                frm.Focus()
                ' Me is disposed here, so callers must use the returned form and not this
                ' instance.
                Me.Dispose()
                Return frm
            End If
        Next
        Return Me
    End Function

    Public Sub New(ByVal listInfos As IListInfos)
        ' Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        m_listInfos = listInfos
        m_listInfos.Liste = Me
        Module1.DebutAttente()

        m_gridSel = New CDatagridviewSelectionManager(grid)
        grid.Listener = Me

        ' The binder must exist before the context menu, data source and filter mode are set up,
        ' because they all go through it.
        m_gb = New CGridBinderSPM(m_listInfos.IDSpread, grid, m_listInfos.getNewStatutManager)
        m_listInfos.initContextMenu(ctx)
        m_gb.setDataSource(m_listInfos.getNewDTS)
        m_gb.setModeFiltre(Me)
        Me.Text = m_listInfos.Title
        ' Cleared before initFiltreCombo so that, when the handler stays attached, selecting a
        ' default filter can load data.
        m_chargement = False
        m_initialized = True
        ' Without a list filter, the combo keeps its handler, so a default filter runs applyFilter
        ' at once; with no default, the index stays -1 and nothing loads here. With a list filter,
        ' the combo is filled silently and set to the empty entry, and the list filter alone
        ' drives the first load.
        If Not listInfos.HasFilter Then
            initFiltreCombo(True, True)
        Else
            initFiltreCombo(False, False)
            changeFiltreIndexWithoutLoading(0)
            listInfos.ApplyFilter()
            RefreshData()
        End If
        Module1.FinAttente(False)
    End Sub

    Public ReadOnly Property Initialized As Boolean
        Get
            Return m_initialized
        End Get
    End Property


    ''' <summary>
    ''' Detaching the handler stops the index change from calling applyFilter and reloading.
    ''' </summary>
    Private Sub changeFiltreIndexWithoutLoading(ByVal index As Integer)
        RemoveHandler CB_FilterList.SelectedIndexChanged, AddressOf CB_FilterList_SelectedIndexChanged
        CB_FilterList.SelectedIndex = index
        AddHandler CB_FilterList.SelectedIndexChanged, AddressOf CB_FilterList_SelectedIndexChanged
    End Sub

    Public ReadOnly Property SelectedRow As DataRow
        Get
            ' Requires the binding source's current item to be a DataRowView.
            Return DirectCast(m_gb.Bind.Current, DataRowView).Row
        End Get
    End Property

    Public Sub RefreshData(Optional ByVal modeloading As eModeLoading = eModeLoading.eFirstLoad)
        Module1.DebutAttente()
        ' Validate commits pending grid edits, such as typed filter values, before the filter data
        ' set is read.
        Me.Validate()
        Dim result As CListResult = m_listInfos.refresh(m_gb.getDataSetFiltre(), modeloading)
        ' When the count check fails, the previously bound rows stay in place and only the warning
        ' button appears.
        If result.isNBLinesOK Then
            Dim bini As CDatasetBinarySerializer = result.datasetBinary
            ' Rows are read into a fresh data set from getNewDTS and then rebound, rather than
            ' merged into the shown one.
            Dim dts As DataSet = m_listInfos.getNewDTS
            bini.ReadDataIntoDataSet(dts)
            m_listInfos.Traduct(dts)
            m_gb.setDataSource(dts)
            m_obsolete = False
            btn_obso.Visible = False
            setTooManyLinesVisibility(False)
            Me.updateNBLines()
        Else
            btn_obso.Visible = False
            btn_tooManyLines.Text = Module1.GetLocalStr("List_TooManyResult").Replace("[N]", result.nbLines.ToString()).Replace("[NMAX]", CDataSetAdapter.NBLinesMax.ToString())
            setTooManyLinesVisibility(True)
        End If
        Module1.FinAttente(False)
    End Sub

    ''' <summary>
    ''' The too-many-lines button and the force-load button are always switched together. The first
    ''' reloads with eReload and the second with eForceLoad.
    ''' </summary>
    Private Sub setTooManyLinesVisibility(ByVal visible As Boolean)
        btn_tooManyLines.Visible = visible
        btn_forceLoad.Enabled = visible
    End Sub

    Private Sub updateNBLines()
        ' The two leading table rows are not counted: a table of 12 rows shows 10. The subtraction
        ' happens before the & concatenation.
        Me.ToolStripStatusLabel1.Text = Module1.GetLocalStr("NBLines") & DirectCast(Me.m_gb.Bind.DataSource, DataSet).Tables(0).Rows.Count - 2
    End Sub

    Public Sub setObsolete(ByVal obsolete As Boolean) Implements IGridLocalLoad.setObsolete
        m_obsolete = obsolete
        btn_obso.Visible = m_obsolete
        If (obsolete) Then
            ' A stale too-many-lines warning is hidden once the data is marked obsolete.
            setTooManyLinesVisibility(False)
        End If
    End Sub

    Public Sub calcObsolete(ByVal apply As Boolean) Implements IDataGridViewFiltreListener.calcObsolete
        m_gb.calcObsolete(apply)
    End Sub

    Public Sub EnterKeyPressed() Implements IDataGridViewFiltreListener.EnterKeyPressed
        RefreshData()
    End Sub

    Public Function isObsolete() As Boolean Implements IDataGridViewFiltreListener.isObsolete
        Return btn_obso.Visible
    End Function

    Public Sub setObsolete() Implements IDataGridViewFiltreListener.setObsolete
        btn_obso.Visible = True
        setTooManyLinesVisibility(False)
    End Sub

    Private Sub FRM_NewList_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated, Me.Shown
        ' The filter mode is set again only on the first activation (or first showing: Mono, with no
        ' window manager, activates no dialog, whose grid then lacks the filter column).
        If Not m_alreadyActivated Then
            m_gb.setModeFiltre(Me)
        End If
        m_alreadyActivated = True
    End Sub

    Public ReadOnly Property SelectedRows As IList(Of DataRow)
        Get
            Dim lines As New List(Of DataRow)
            For Each row As DataGridViewRow In grid.SelectedRows
                ' Rows at index 0 and 1 are skipped, and grid row indexes are taken to equal
                ' binding source positions.
                If row.Selected And row.Index > 1 Then
                    lines.Add(DirectCast(m_gb.Bind.Item(row.Index), DataRowView).Row)
                End If
            Next
            ' The current row is always included, even when it is not selected in the grid.
            If Not lines.Contains(SelectedRow) Then
                lines.Add(SelectedRow)
            End If
            Return lines
        End Get
    End Property

    Private Sub FRM_NewList_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' m_gb can be Nothing if construction failed before the binder was created.
        If (Not m_gb Is Nothing) Then
            m_gb.updateDescriptor()
        End If
    End Sub
    Private Sub applyFilter()
        Me.Validate()
        ' Combo index 2 gives filter 1 and a reload. The empty entry gives -1, and only the line
        ' count is updated.
        m_gb.applyFilter(Me.CB_FilterList.SelectedIndex - 1)
        If Me.CB_FilterList.SelectedIndex - 1 > -1 Then
            Me.RefreshData()
        Else
            updateNBLines()
        End If
        grid.m_firstLoad = False
        grid.ClearSelection()
    End Sub

    Private Sub CB_FilterList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_FilterList.SelectedIndexChanged
        If Not m_chargement Then
            applyFilter()
        End If
    End Sub


    ''' <summary>
    ''' reload=False detaches the handler so that filling the combo loads nothing. reload=True keeps
    ''' it, so a new selection calls applyFilter once m_chargement is False.
    ''' </summary>
    Private Sub initFiltreCombo(ByVal reload As Boolean, ByVal useDefault As Boolean)
        If Not reload Then
            RemoveHandler Me.CB_FilterList.SelectedIndexChanged, AddressOf CB_FilterList_SelectedIndexChanged
        End If
        CB_FilterList.Items.Clear()
        Dim indexdefault As Integer = -1
        CB_FilterList.Items.Add("")
        Dim row As PeldeRex.DTS_SpreadColonnes.FILTREGRIDRow
        For Each row In m_gb.DTS.FILTREGRID.Rows
            ' Deleted filter rows are left out, so combo positions count only live rows.
            If row.RowState = DataRowState.Deleted Then
                'do nothing
            Else

                CB_FilterList.Items.Add(row.NOM)
                If (row.DEFAUT) Then
                    ' If several rows are marked as default, the last one wins. For example, rows
                    ' A (default), B (deleted) and C give the entries "", A, C with default index
                    ' 1.
                    indexdefault = CB_FilterList.Items.Count - 1
                End If
            End If
        Next
        If useDefault Then
            If (indexdefault >= 0) Then
                CB_FilterList.SelectedIndex = indexdefault
            End If
        Else
            ' Selects the last entry, which is the empty one when there are no saved filters.
            CB_FilterList.SelectedIndex = CB_FilterList.Items.Count - 1
        End If
        If Not reload Then
            AddHandler Me.CB_FilterList.SelectedIndexChanged, AddressOf CB_FilterList_SelectedIndexChanged
        End If
    End Sub

    Private Sub SetCurrentFilterAsDefault_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SetCurrentFilterAsDefault.Click
        m_gb.setfilterAsDefault(Me.CB_FilterList.SelectedIndex - 1)
    End Sub

    Private Sub DelCurrentFilter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DelCurrentFilter.Click
        m_gb.deleteFilter(Me.CB_FilterList.SelectedIndex - 1)
        ' The combo is rebuilt with its handler attached, so selecting the default filter reloads
        ' data.
        initFiltreCombo(True, True)
    End Sub

    Private Sub AddNewFilter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AddNewFilter.Click
        Me.Validate()
        Dim frm As New FRM_AddNewFilter()
        If frm.ShowDialog() = DialogResult.OK Then
            m_gb.addFilter(frm.TextBox_FilterName.Text, frm.CheckBox_DEFAULT.Checked)
            ' The handler stays attached only while the data is obsolete, so the new selection
            ' reloads only in that case.
            initFiltreCombo(btn_obso.Visible, frm.CheckBox_DEFAULT.Checked)
        End If
    End Sub

    Private Sub ToolStripButton2_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton2.Click
        applyFilter()
    End Sub

    Private Sub btn_obso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_obso.Click
        RefreshData()
    End Sub

    Private Sub btn_nodefaultFilter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_nodefaultFilter.Click
        Me.Validate()
        m_gb.CancelDefaultFilter()
        ' Raises the handler unless index 0 is already selected, and applyFilter then runs with
        ' -1.
        CB_FilterList.SelectedIndex = 0
    End Sub

    Private Sub SaveCurrentFilterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveCurrentFilterToolStripMenuItem.Click
        Me.Validate()
        m_gb.saveCurrentFilter(Me.CB_FilterList.SelectedIndex - 1)
    End Sub

    Private Sub grid_CellMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles grid.CellMouseDoubleClick
        m_listInfos.DoubleClick()
    End Sub

    Private Sub btn_tooManyLines_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_tooManyLines.Click
        RefreshData(eModeLoading.eReload)
    End Sub

    Private Sub btn_forceLoad_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_forceLoad.Click
        RefreshData(eModeLoading.eForceLoad)
    End Sub

    Public Sub DisplayAll()
        ' The empty entry is applied here, as its event is not raised when it is already selected: the filter row
        ' is cleared, then every row is reloaded.
        changeFiltreIndexWithoutLoading(0)
        applyFilter()
        RefreshData()
    End Sub
End Class
