Imports LorneNo
Imports TalvoVia
Imports System.Windows.Input

''' <summary>
''' Stock inventory of a site or of one of its stores at a date. The host loads the rows when asked
''' (RefreshBySiteEvent, RefreshByStoreEvent) and hands them back through Data; the grid exports to
''' Excel and opens the part of the selected line through the host.
''' </summary>
Public Class InventaireViewModel
    Inherits ViewModelBase

    Private m_siteStore As CSiteStoreManager
    Private m_conf As CWPFGridConfig
    Private m_gb As CGridBinderWPF
    ''' <summary>
    ''' Kept so that a grid bound later by initGrid receives rows already set through Data.
    ''' Whichever of the two comes second does the binding.
    ''' </summary>
    Private m_dts As dts_getOutletInventory
    ''' <summary>
    ''' Defaults: all parts, at today's date.
    ''' </summary>
    Private m_onlyAccount As Boolean = False
    Private m_inventoryDate As Date = Date.Today

    Public Sub New(ByVal rssite As RSSite, ByVal rsstore As RSStore, ByVal conf As CWPFGridConfig)
        ' Its selected site or store is what the refresh commands send.
        m_siteStore = New CSiteStoreManager(rssite, rsstore)
        m_conf = conf
    End Sub

    ''' <summary>
    ''' Called by the view on each DataContext change.
    ''' </summary>
    Public Overrides Sub initGrid(ByVal grid As Microsoft.Windows.Controls.DataGrid)
        ' A new binder replaces the previous one on each call and takes the current rows if any
        ' were set.
        m_gb = New CGridBinderWPF(2157, grid, m_conf.TextTranslator, CGridImageTranslator.getInstance, m_conf.IDUser, m_conf.Loader)
        If m_dts IsNot Nothing Then m_gb.setDataSource(m_dts)
    End Sub

    ''' <summary>
    ''' Does nothing before initGrid has run.
    ''' </summary>
    Public Sub updateDescriptor()
        If m_gb IsNot Nothing Then
            m_gb.updateDescriptor()
        End If
    End Sub

    Public ReadOnly Property SiteStore() As CSiteStoreManager
        Get
            Return m_siteStore
        End Get
    End Property

    ''' <summary>Only the parts held on account (site inventory).</summary>
    Public Property OnlyAccount() As Boolean
        Get
            Return m_onlyAccount
        End Get
        Set(ByVal value As Boolean)
            m_onlyAccount = value
            OnPropertyChanged("OnlyAccount")
        End Set
    End Property

    Public Property InventoryDate() As Date
        Get
            Return m_inventoryDate
        End Get
        Set(ByVal value As Date)
            m_inventoryDate = value
            OnPropertyChanged("InventoryDate")
        End Set
    End Property

    ''' <summary>
    ''' The inventory lines shown in the grid.
    ''' </summary>
    Public Property Data() As dts_getOutletInventory
        Get
            Return m_dts
        End Get
        Set(ByVal value As dts_getOutletInventory)
            m_dts = value
            ' Before initGrid the rows are only stored. initGrid binds them later.
            If m_gb IsNot Nothing Then m_gb.setDataSource(m_dts)
            OnPropertyChanged("Data")
        End Set
    End Property

#Region " Commands "
    ''' <summary>
    ''' These events are raised only by the commands below. The host must load the rows and set
    ''' Data; nothing is fetched here.
    ''' </summary>
    Public Event RefreshBySiteEvent(ByVal idSite As Integer, ByVal flagOnlyAccount As Boolean, ByVal inventoryDate As Date)
    Public Event RefreshByStoreEvent(ByVal idStore As Integer, ByVal inventoryDate As Date)
    Public Event ExcelEvent(ByVal grid As Microsoft.Windows.Controls.DataGrid, ByVal gb As CGridBinderWPF)
    Public Event ViewPNEvent(ByVal idref As Integer)

    Private m_refreshBySiteCommand As ICommand
    Public ReadOnly Property RefreshBySiteCommand() As ICommand
        Get
            ' Created on first read, so the same command instance is returned afterward.
            If m_refreshBySiteCommand Is Nothing Then
                m_refreshBySiteCommand = New RelayCommand(AddressOf refreshBySite)
            End If
            Return m_refreshBySiteCommand
        End Get
    End Property
    Private Sub refreshBySite()
        ' No site selected means no event is raised. OnlyAccount is sent only with a site refresh,
        ' never with a store refresh.
        If m_siteStore.SelectedSite Is Nothing Then Exit Sub
        RaiseEvent RefreshBySiteEvent(m_siteStore.SelectedSite.ID, OnlyAccount, InventoryDate)
    End Sub

    Private m_refreshByStoreCommand As ICommand
    Public ReadOnly Property RefreshByStoreCommand() As ICommand
        Get
            If m_refreshByStoreCommand Is Nothing Then
                m_refreshByStoreCommand = New RelayCommand(AddressOf refreshByStore)
            End If
            Return m_refreshByStoreCommand
        End Get
    End Property
    Private Sub refreshByStore()
        If m_siteStore.SelectedStore Is Nothing Then Exit Sub
        RaiseEvent RefreshByStoreEvent(m_siteStore.SelectedStore.ID, InventoryDate)
    End Sub

    Private m_excelCommand As ICommand
    Public ReadOnly Property ExcelCommand() As ICommand
        Get
            If m_excelCommand Is Nothing Then
                m_excelCommand = New RelayCommand(AddressOf excel)
            End If
            Return m_excelCommand
        End Get
    End Property
    Private Sub excel()
        ' Needs initGrid to have run, since m_gb is only set there.
        RaiseEvent ExcelEvent(m_gb.Grid, m_gb)
    End Sub

    Private m_viewPNCommand As ICommand
    Public ReadOnly Property ViewPNCommand() As ICommand
        Get
            If m_viewPNCommand Is Nothing Then
                m_viewPNCommand = New RelayCommand(AddressOf viewPN)
            End If
            Return m_viewPNCommand
        End Get
    End Property
    Private Sub viewPN()
        ' The selected item is a DataRowView when the grid is bound to the inventory table. With
        ' no selection, nothing is raised. The event carries the IDREF of that row.
        Dim selected = TryCast(m_gb.Grid.SelectedItem, DataRowView)
        If selected Is Nothing Then Exit Sub
        RaiseEvent ViewPNEvent(CType(selected.Row, dts_getOutletInventory.TBL_GETOUTLETINVENTORYRow).IDREF)
    End Sub
#End Region

End Class
