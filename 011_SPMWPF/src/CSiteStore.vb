' Exposes site and store rows as WPF collection views with a selected site and a selected store,
' raising PropertyChanged for each selection. The base class loads the sites and selects the
' view's current item. Whenever the selected site changes, the derived class also filters the
' store view to that site and picks its default store. The derived constructor depends on order:
' the base constructor selects a site before the store view exists, so the first store selection
' happens only when Stores is assigned.
Imports System.Windows.Data
Imports TalvoVia
Imports SPM_Core
Public Class CSiteManager
    Implements ComponentModel.INotifyPropertyChanged

    Public Event PropertyChanged As ComponentModel.PropertyChangedEventHandler Implements ComponentModel.INotifyPropertyChanged.PropertyChanged
    Private m_rssite As RSSite

    Public Sub New()
        Me.New(rs_Site)
    End Sub

    Public Sub New(ByVal site As RSSite)
        m_rssite = site
        Sites = m_rssite.getListeComboWPF(True).DataTable1
    End Sub
    Protected Sub OnPropertyChanged(ByVal prop As String)
        RaiseEvent PropertyChanged(Me, New ComponentModel.PropertyChangedEventArgs(prop))
    End Sub
    Private m_sites As TalvoVia.dts_sites_wpf.DataTable1DataTable

    Public Property Sites() As TalvoVia.dts_sites_wpf.DataTable1DataTable
        Get
            Return m_sites
        End Get
        Set(ByVal value As TalvoVia.dts_sites_wpf.DataTable1DataTable)
            m_sites = value
            ' The view wraps a List copied from the table's rows, so rows added to the table later
            ' stay out of the view until Sites is reassigned.
            m_sitesView = CollectionViewSource.GetDefaultView((From r As dts_sites_wpf.DataTable1Row In m_sites).ToList)
            SelectedSite = m_sitesView.CurrentItem
        End Set
    End Property

    Private m_sitesView As ComponentModel.ICollectionView

    Public ReadOnly Property SitesView() As ComponentModel.ICollectionView
        Get
            ' Reading the view resyncs the stored selection with the view's current item without
            ' raising PropertyChanged and without running an overriding setter.
            m_selectedSite = m_sitesView.CurrentItem
            Return m_sitesView
        End Get
    End Property

    Private m_selectedSite As dts_sites_wpf.DataTable1Row
    Public Overridable Property SelectedSite() As dts_sites_wpf.DataTable1Row
        Get
            Return m_selectedSite
        End Get
        Set(ByVal value As dts_sites_wpf.DataTable1Row)
            m_selectedSite = value
            OnPropertyChanged("SelectedSite")
        End Set
    End Property

End Class

Public Class CSiteStoreManager
    Inherits CSiteManager

    Private m_rsstore As RSStore

    Public Sub New(ByVal site As RSSite, ByVal store As RSStore)
        MyBase.New(site)
        m_rsstore = store
        Stores = m_rsstore.getListeComboWPF().DataTable1
    End Sub

    Public ReadOnly Property StoreView() As System.ComponentModel.ICollectionView
        Get
            Return m_storeView
        End Get
    End Property

    Dim m_storeView As ComponentModel.ICollectionView
    Dim m_stores As dts_stores_wpf.DataTable1DataTable

    Public Property Stores() As dts_stores_wpf.DataTable1DataTable
        Get
            Return m_stores
        End Get
        Set(ByVal value As dts_stores_wpf.DataTable1DataTable)
            m_stores = value
            m_storeView = CollectionViewSource.GetDefaultView((From r As dts_stores_wpf.DataTable1Row In m_stores).ToList)
            updateSelectedStore()
        End Set
    End Property

    Private Function filterStore(ByVal value As Object) As Boolean
        ' Keeps stores whose IDSITE equals the selected site's ID; no store is kept when no
        ' site is selected.
        If SelectedSite Is Nothing Then Return False
        Return CType(value, DataRow)("IDSITE") = CType(SelectedSite, DataRow)("ID")
    End Function

    Private Sub updateSelectedStore()
        m_storeView.Filter = AddressOf filterStore
        ' Example: with store A (IDSITE 1) and store B (IDSITE 2, DEFAUT true) and site 2
        ' selected, the filter leaves only B, which is chosen; if no filtered row has DEFAUT set,
        ' the view's current item is used instead.
        Dim l = From r As dts_stores_wpf.DataTable1Row In m_storeView Where r.DEFAUT = True Select r
        If l.ToList.Count <> 0 Then
            SelectedStore = l.ToList.Item(0)
        Else
            SelectedStore = m_storeView.CurrentItem
        End If
    End Sub

    Public Overrides Property SelectedSite() As dts_sites_wpf.DataTable1Row
        Get
            Return MyBase.SelectedSite
        End Get
        Set(ByVal value As dts_sites_wpf.DataTable1Row)
            MyBase.SelectedSite = value
            ' The store view is still Nothing while the base constructor assigns Sites, so the
            ' refresh is skipped then and happens in the Stores setter instead.
            If m_storeView Is Nothing Then
            Else
                updateSelectedStore()
            End If
        End Set
    End Property

    Private m_selectedStore As dts_stores_wpf.DataTable1Row
    Public Property SelectedStore() As dts_stores_wpf.DataTable1Row
        Get
            Return m_selectedStore
        End Get
        Set(ByVal value As dts_stores_wpf.DataTable1Row)
            m_selectedStore = value
            OnPropertyChanged("SelectedStore")
        End Set
    End Property


End Class
