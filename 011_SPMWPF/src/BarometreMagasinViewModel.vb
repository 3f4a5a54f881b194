' Exposes a barometer object and a table of sites to a WPF view. Assigning Barometre raises change
' notifications for itself and for every property derived from it, so the alert visibilities and
' gauge maxima recompute from the new object. Assigning Sites also selects the first row of its
' default view. RefreshCommand reads the current item of the sites collection view and raises
' RefreshNeeded with that row's ID. The reload itself is left to whoever handles that event, which
' is expected to assign Barometre again.
Imports TalvoVia
Public Class BarometreMagasinViewModel
    Inherits ViewModelBase
    Private m_baro As CBarometre
    Private m_sites As dts_sites_wpf.DataTable1DataTable
    Private m_selectedSite As DataRowView

    Public Sub New()

    End Sub
    Public Overrides ReadOnly Property DisplayName As String
        Get
            Return Nothing
        End Get
    End Property
    Public Property Barometre As CBarometre
        Get
            Return m_baro
        End Get
        Set(ByVal value As CBarometre)
            ' Every property computed from m_baro is named below. A new derived property must be
            ' added to this list, or bindings to it will not update when the barometer is
            ' replaced.
            m_baro = value
            OnPropertyChanged("Barometre")
            OnPropertyChanged("Receipt_ShowAlert")
            OnPropertyChanged("ItemWithDelayTime")
            OnPropertyChanged("EXP_AOG")
            OnPropertyChanged("AOGToPack")
            OnPropertyChanged("AOGToExp")
            OnPropertyChanged("Max_receipt")
            OnPropertyChanged("Max_elig")
            OnPropertyChanged("Max_waitingElig")
            OnPropertyChanged("Max_toPack")
            OnPropertyChanged("Max_toExpediate")
        End Set
    End Property
    ''' <summary>
    ''' Each visibility property is Collapsed when no barometer is set, and Visible only when its
    ''' counter is above zero: NbItemInReceiveAOG of 0 gives Collapsed, and 1 gives Visible.
    ''' </summary>
    Public ReadOnly Property Receipt_ShowAlert As Windows.Visibility
        Get
            If Barometre Is Nothing Then Return Windows.Visibility.Collapsed
            If Barometre.NbItemInReceiveAOG > 0 Then Return Windows.Visibility.Visible
            Return Windows.Visibility.Collapsed
        End Get

    End Property
    Public ReadOnly Property ItemWithDelayTime As Windows.Visibility
        Get
            If Barometre Is Nothing Then Return Windows.Visibility.Collapsed
            If Barometre.NbAlert > 0 Then Return Windows.Visibility.Visible
            Return Windows.Visibility.Collapsed
        End Get
    End Property
    Public ReadOnly Property EXP_AOG As System.Windows.Visibility
        Get
            If Barometre Is Nothing Then Return Windows.Visibility.Collapsed
            If Barometre.NbAOG > 0 Then Return Windows.Visibility.Visible
            Return Windows.Visibility.Collapsed
        End Get
    End Property
    Public ReadOnly Property AOGToPack As Windows.Visibility
        Get
            If Barometre Is Nothing Then Return Windows.Visibility.Collapsed
            If Barometre.NbToPackAOG > 0 Then Return Windows.Visibility.Visible
            Return Windows.Visibility.Collapsed
        End Get
    End Property
    Public ReadOnly Property AOGToExp As Windows.Visibility
        Get
            If Barometre Is Nothing Then Return Windows.Visibility.Collapsed
            If Barometre.NbDNToExpAOG > 0 Then Return Windows.Visibility.Visible
            Return Windows.Visibility.Collapsed
        End Get
    End Property
    ''' <summary>
    ''' Each gauge maximum comes from MaxValueGenerator applied to the matching counter. Unlike the
    ''' visibility properties, these read Barometre without a Nothing check, so they assume it is
    ''' already set.
    ''' </summary>
    Public ReadOnly Property Max_receipt As Integer
        Get
            Return MaxValueGenerator.getMaxValue(Barometre.NbItemInReceive)
        End Get
    End Property

    Public ReadOnly Property Max_elig As Integer
        Get
            Return MaxValueGenerator.getMaxValue(Barometre.NbItemBooked)
        End Get
    End Property
    Public ReadOnly Property Max_waitingElig As Integer
        Get
            Return MaxValueGenerator.getMaxValue(Barometre.NbItemEligible)
        End Get
    End Property

    Public ReadOnly Property Max_toPack As Integer
        Get
            Return MaxValueGenerator.getMaxValue(Barometre.NbToPack)
        End Get
    End Property

    Public ReadOnly Property Max_toExpediate As Integer
        Get
            Return MaxValueGenerator.getMaxValue(Barometre.NbDNToExp)
        End Get
    End Property
    Public Property Sites As dts_sites_wpf.DataTable1DataTable
        Get
            Return m_sites
        End Get
        Set(value As dts_sites_wpf.DataTable1DataTable)
            m_sites = value
            ' Taking DefaultView(0) requires the table to have at least one row; an empty table
            ' raises an index error here.
            SelectedSite = m_sites.DefaultView(0)
        End Set
    End Property

    Public Property SelectedSite As DataRowView
        Get
            Return m_selectedSite
        End Get
        Set(value As DataRowView)
            m_selectedSite = value


        End Set
    End Property
    Private m_refreshCommand As System.Windows.Input.ICommand
    ''' <summary>
    ''' The command is created on first read and reused afterwards, so every binding gets the same
    ''' instance.
    ''' </summary>
    Public ReadOnly Property RefreshCommand() As System.Windows.Input.ICommand
        Get
            If m_refreshCommand Is Nothing Then
                m_refreshCommand = New RelayCommand(AddressOf refresh)
            End If
            Return m_refreshCommand
        End Get

    End Property
    ''' <summary>
    ''' Carries the site ID; this view model loads nothing itself.
    ''' </summary>
    Public Event RefreshNeeded(ByVal idsite As Integer)

    Private Sub refresh()
        ' The site comes from the default collection view's current item, not from SelectedSite,
        ' so it follows whichever row the bound selector made current. The cast requires Sites to
        ' be exposed as a BindingListCollectionView, as a DataTable is.
        Dim sitesView As System.Windows.Data.BindingListCollectionView = CType(System.Windows.Data.CollectionViewSource.GetDefaultView(Sites), System.Windows.Data.BindingListCollectionView)

        Dim id As Integer = CInt(DirectCast(sitesView.CurrentItem, DataRowView)("ID"))
        RaiseEvent RefreshNeeded(id)
    End Sub
End Class
