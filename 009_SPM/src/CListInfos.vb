''' <summary>
''' Base for a list descriptor shown by FRM_NewList, typed by its dataset class and its row class.
''' The host assigns Liste, then passes its context menu to initContextMenu. That call adds a hidden
''' bold Select item and separator, then lets the subclass add its own items, so Select sits at the
''' top. SetModeListe shows Select when the list is used as a picker. refresh delegates loading to
''' me_refresh. ApplyFilter resets the filter combo, writes the filter through UpdateFilterRow and
''' reloads. DoubleClick, which the Select item also calls, either closes the picker with OK or runs
''' the subclass action.
''' </summary>
Public MustInherit Class CListInfos(Of typeDTS As {DataSet, New}, typeLgn As DataRow)
    Implements IListInfos

    ''' <summary>
    ''' Set by initContextMenu; subclasses add their items to it in onInitContextMenu and hook its
    ''' Opening event.
    ''' </summary>
    Protected m_ctx As ContextMenuStrip
    ''' <summary>
    ''' Written by SetModeListe; DoubleClick decides from m_liste.ModeListe, not from this field.
    ''' </summary>
    Protected m_modeListe As Boolean = False
    Protected m_liste As FRM_NewList
    Private m_ctxSelectSeparator As ToolStripSeparator
    Private m_ctxSelect As ToolStripMenuItem

    Public MustOverride ReadOnly Property IDSpread() As Integer Implements IListInfos.IDSpread
    Public MustOverride Function me_refresh(ByVal datasetFiltre As System.Data.DataSet, ByVal modeLoading As PeldeRex.eModeLoading) As TalvoVia.CListResult

    Protected MustOverride ReadOnly Property Header() As String
    Protected MustOverride Sub onInitContextMenu()
    Protected MustOverride Sub onDoubleClickNormal()

    Public MustOverride Sub UpdateFilterRow()
    Public MustOverride ReadOnly Property HasFilter() As Boolean Implements IListInfos.HasFilter
    Public MustOverride Property Filter() As String Implements IListInfos.Filter
    Public MustOverride Function getNewStatutManager() As PeldeRex.IStatutManager Implements IListInfos.getNewStatutManager

    Public Property Liste() As FRM_NewList Implements IListInfos.Liste
        Get
            Return m_liste
        End Get
        Set(ByVal value As FRM_NewList)
            m_liste = value
        End Set
    End Property

    ''' <summary>
    ''' Only forwards to the subclass's me_refresh, which does the actual loading.
    ''' </summary>
    Public Overloads Function refresh(ByVal datasetFiltre As System.Data.DataSet, ByVal modeLoading As PeldeRex.eModeLoading) As TalvoVia.CListResult Implements IListInfos.refresh
        Return Me.me_refresh(datasetFiltre, modeLoading)
    End Function

    Public ReadOnly Property Title() As String Implements IListInfos.Title
        Get
            ' Header is a resource key; GetLocalStr turns it into the displayed title.
            Return GetLocalStr(Me.Header)
        End Get
    End Property

    ''' <summary>
    ''' Stores the host's menu before building items, because every builder below adds to m_ctx.
    ''' </summary>
    Public Sub initContextMenu(ByRef ctx As ContextMenuStrip) Implements IListInfos.initContextMenu
        m_ctx = ctx
        Me.initContextMenu()
    End Sub

    ''' <summary>
    ''' Base items come first so they appear above whatever onInitContextMenu appends.
    ''' </summary>
    Protected Sub initContextMenu()
        m_ctxSelectSeparator = New ToolStripSeparator
        m_ctxSelect = New ToolStripMenuItem(GetLocalStr("ctx_Select"), Nothing, AddressOf Me.DoubleClickEvent)
        m_ctxSelect.Font = New Drawing.Font(m_ctxSelect.Font, FontStyle.Bold)
        m_ctx.Items.Add(m_ctxSelect)
        m_ctx.Items.Add(m_ctxSelectSeparator)
        ' Hidden until SetModeListe(True) is called.
        setCtxSelectVisibility(False)
        Me.onInitContextMenu()
    End Sub

    Private Sub setCtxSelectVisibility(ByVal visible As Boolean)
        m_ctxSelectSeparator.Visible = visible
        m_ctxSelect.Visible = visible
    End Sub

    ''' <summary>
    ''' Adapts the menu Click signature so choosing Select behaves exactly like a double-click.
    ''' </summary>
    Private Sub DoubleClickEvent(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DoubleClick()
    End Sub

    ''' <summary>
    ''' The New constraint on typeDTS makes it possible to create an empty dataset of the list's own
    ''' type.
    ''' </summary>
    Public Function getNewDTS() As DataSet Implements IListInfos.getNewDTS
        Return New typeDTS
    End Function

    Protected Sub traductStatus(ByVal dts As DataSet)
    End Sub

    Public Sub DoubleClick() Implements IListInfos.DoubleClick
        ' Reads SelectedRow without a null check, so a row must be selected. A row whose FILTRE
        ' column holds a value is ignored.
        If Not TypeOf (m_liste.SelectedRow.Item("FILTRE")) Is System.DBNull Then
            Exit Sub
        End If

        ' In picker mode the form closes with OK so the caller can read the selected row.
        If m_liste.ModeListe = True Then
            onDoubleClickModeListe()
        Else
            onDoubleClickNormal()
        End If
    End Sub

    Protected Sub onDoubleClickModeListe()
        m_liste.closeForm(DialogResult.OK)
    End Sub

    Public Sub ApplyFilter() Implements IListInfos.ApplyFilter
        ' Does nothing until the form reports it is initialized. After that, the combo goes back
        ' to its first entry, the filter row is filled, and then the data is reloaded.
        If m_liste.Initialized = False Then Exit Sub
        ' met à jour le combo de filtre
        m_liste.CB_FilterList.SelectedIndex = 0

        UpdateFilterRow()

        ' rafraichit la liste
        m_liste.RefreshData(PeldeRex.eModeLoading.newList)
    End Sub

    Public Overridable Sub Traduct(ByVal dts As DataSet) Implements IListInfos.Traduct
        traductStatus(dts)
    End Sub

    Protected Function getContextNew(ByVal handler As EventHandler) As ToolStripMenuItem
        Return New ToolStripMenuItem(GetLocalStr("ctx_New"), My.Resources._new, handler)
    End Function

    ''' <summary>
    ''' Open is shown in bold to mark it as the default action.
    ''' </summary>
    Protected Function getContextOpen(ByVal handler As EventHandler) As ToolStripMenuItem
        Dim tmp As New ToolStripMenuItem(GetLocalStr("ctx_Open"), My.Resources.open, handler)
        tmp.Font = New Drawing.Font(tmp.Font, FontStyle.Bold)
        Return tmp
    End Function

    Protected Function getContextDelete(ByVal handler As EventHandler) As ToolStripMenuItem
        Return New ToolStripMenuItem(GetLocalStr("ctx_Delete"), My.Resources.delete, handler)
    End Function

    ''' <summary>
    ''' Unlike the builders that take a handler, this one wires its own handler, which asks the form
    ''' to display all rows.
    ''' </summary>
    Protected Function getContextDisplayAll() As ToolStripMenuItem
        Return New ToolStripMenuItem(GetLocalStr("ctx_DisplayAll"), Nothing, New EventHandler(AddressOf ctx_displayAll))
    End Function

    Private Sub ctx_displayAll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Liste.DisplayAll()
    End Sub

    Protected Function getContextPrint(ByVal handler As EventHandler) As ToolStripMenuItem
        Return New ToolStripMenuItem(GetLocalStr("Tooltip_Print"), My.Resources.printer, handler)
    End Function

    Protected Function getContextExel() As ToolStripMenuItem
        Return New ToolStripMenuItem(GetLocalStr("Title_ExcelExport"), My.Resources.Excel, New EventHandler(AddressOf ctx_ExportExel))
    End Function

    Private Sub ctx_ExportExel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Exports the whole grid, using the form's caption as the title.
        WelreRex.CExcelWithSmartXLS.ExportGrid(Liste.grid, Liste.Text)
    End Sub

    ''' <summary>
    ''' Keeps the mode and the Select item visibility in step.
    ''' </summary>
    Public Sub SetModeListe(ByVal modeliste As Boolean) Implements IListInfos.SetModeListe
        m_modeListe = modeliste
        setCtxSelectVisibility(modeliste)
    End Sub

    ''' <summary>
    ''' Returns the form's selected row as this list's typed row class.
    ''' </summary>
    Protected Function getSelectedRow() As typeLgn
        Return m_liste.SelectedRow
    End Function

End Class
