' Serves a billing-state report: filter properties (site, date range, optional currency) mark the
' shown data obsolete when changed, and ExtractCommand loads fresh data on a BackgroundWorker. The
' worker asks m_rsCust for a serialized dataset for the current filters, reads it into a new
' dts_etatFacturation and parks it in m_dtsTmp; extractDone then assigns it to Data, which hands
' it to the grid binder. initGrid must run before Data is assigned, because the Data setter uses
' the binder it creates. The row held in Selected drives ViewInvoiceCommand, which raises
' ViewInvoiceEvent with that row's invoice id.
Imports LorneNo
Imports TalvoVia
Imports TalvoVia.Dataset_Simple
Imports System.ComponentModel
Imports PeldeRex
Imports AMS_DBTools
Imports System.Windows
Imports System.Windows.Data
Imports System.Windows.Input

Public Class EtatFacturationViewModel
    Inherits ViewModelBase

    Private m_siteManager As CSiteManager
    Private m_gb As CGridBinderWPF
    Private m_tblDevise As DataTable1DataTable
    ''' <summary>
    ''' Single loader; its IsBusy flag blocks a second extraction and holds back grid rebinding in
    ''' the Data setter.
    ''' </summary>
    Private m_bwLoad As New BackgroundWorker
    Private m_rsCust As RSCustomerInvoice
    Private m_dts As dts_etatFacturation
    ''' <summary>
    ''' Written on the worker thread and read by extractDone on the UI thread; it is the only
    ''' hand-off of the fetched dataset.
    ''' </summary>
    Private m_dtsTmp As dts_etatFacturation
    Private m_tt As ITextTranslator
    Private m_idUser As Integer
    Private m_loader As ICAllGridDescriptorLoaderSaver

    Private m_useCurrency As Boolean = False
    Private m_showCreditNote As Boolean = False
    Private m_dateFrom As Date = Date.Now
    Private m_dateTo As Date = Date.Now
    Private m_devises As DataTable1DataTable
    Private m_devisesView As ICollectionView
    Private m_selectedDevise As DataTable1Row

    Private m_extractCommand As System.Windows.Input.ICommand

    ''' <summary>
    ''' Used as a flag: Visible means the filters changed since the last successful load.
    ''' </summary>
    Private m_IsDataObsolete As Visibility = Visibility.Hidden
    Private m_loadPanelVisibility As Visibility = Visibility.Hidden

    Private m_excel As CExcelCommand

    Public Sub New(ByVal rssite As RSSite, ByVal tbldevise As DataTable1DataTable, ByVal rscust As RSCustomerInvoice, ByVal config As CWPFGridConfig)
        m_tblDevise = tbldevise
        Devises = m_tblDevise
        m_rsCust = rscust


        m_siteManager = New CSiteManager(rssite)
        ' Any property change on the site manager, such as a new selected site, marks the data
        ' obsolete.
        AddHandler m_siteManager.PropertyChanged, AddressOf setDataObsolete


        m_tt = config.TextTranslator
        m_idUser = config.IDUser
        m_loader = config.Loader

        AddHandler m_bwLoad.DoWork, AddressOf extractAsync
        AddHandler m_bwLoad.RunWorkerCompleted, AddressOf extractDone
    End Sub

    Public Overrides Sub initGrid(ByVal grid As Microsoft.Windows.Controls.DataGrid)
        ' Creates the binder that the Data setter and the Excel command both use.
        m_gb = New CGridBinderWPF(CGridDescriptor_MISC.GRID_GET_ETAT_FACTURATION, grid, m_tt, CGridImageTranslator.getInstance, m_idUser, m_loader, Nothing, False)
        m_excel = New CExcelCommand(m_gb)
    End Sub

    Public Property Data() As dts_etatFacturation
        Get
            Return m_dts
        End Get
        Set(ByVal value As dts_etatFacturation)
            m_dts = value
            ' extractDone assigns Data after the worker has finished, when IsBusy is already
            ' False, so the grid is rebound then; an assignment made while a load runs only stores
            ' the dataset.
            If Not m_bwLoad.IsBusy Then
                m_gb.setDataSource(m_dts)

            End If
        End Set
    End Property

    Public Overrides ReadOnly Property DisplayName() As String
        Get
            Return ""
        End Get
    End Property


    Public ReadOnly Property SiteManager() As CSiteManager
        Get
            Return m_siteManager
        End Get
    End Property

    Public Sub updateDescriptor()
        If Not m_gb Is Nothing Then
            m_gb.updateDescriptor()
        End If
    End Sub

#Region "filters"

    Public Property UseCurrency() As Boolean
        Get
            Return m_useCurrency
        End Get
        Set(ByVal Value As Boolean)
            m_useCurrency = Value
            setDataObsolete()
        End Set
    End Property

    Public Property ShowCreditNote() As Boolean
        Get
            Return m_showCreditNote
        End Get
        Set(ByVal Value As Boolean)
            m_showCreditNote = Value
        End Set
    End Property

    Public Property DateFrom() As Date
        Get
            Return m_dateFrom
        End Get
        Set(ByVal Value As Date)
            m_dateFrom = Value
            setdataobsolete()
        End Set
    End Property

    Public Property DateTo() As Date
        Get
            Return m_dateTo
        End Get
        Set(ByVal Value As Date)
            m_dateTo = Value
            setDataObsolete()
        End Set
    End Property

    Public Property Devises() As DataTable1DataTable
        Get
            Return m_devises
        End Get
        Set(ByVal Value As DataTable1DataTable)
            m_devises = Value
            ' The view wraps a List copy of the rows, so rows added to the table later do not show
            ' in it; its CurrentItem starts at the first row, or Nothing if the table is empty.
            m_devisesView = CollectionViewSource.GetDefaultView(m_devises.AsEnumerable.ToList)
            ' Goes through the property setter, so building the view model already raises
            ' SelectedDevise and sets IsDataObsolete to Visible.
            SelectedDevise = m_devisesView.CurrentItem
        End Set
    End Property

    Public ReadOnly Property DevisesView() As ICollectionView
        Get
            ' Keeps m_selectedDevise in step with the view's current item without raising a
            ' notification or marking data obsolete.
            m_selectedDevise = CType(m_devisesView.CurrentItem, DataTable1Row)
            Return m_devisesView
        End Get
    End Property

    Overridable Public Property SelectedDevise() As DataTable1Row
        Get
            Return m_selectedDevise
        End Get
        Set(ByVal Value As DataTable1Row)
            m_selectedDevise = Value
            OnPropertyChanged("SelectedDevise")
            setDataObsolete()
        End Set
    End Property

#End Region

#Region "load"

    Public Property ExtractCommand() As ICommand
        Get
            If m_extractCommand Is Nothing Then
                m_extractCommand = New RelayCommand(AddressOf extract)
            End If
            Return m_extractCommand
        End Get
        Set(ByVal value As ICommand)
            m_extractCommand = value
        End Set
    End Property


    Private Sub extract()
        ' RunWorkerAsync throws if a previous load is still running, so the request is ignored.
        If m_bwLoad.IsBusy Then Exit Sub
        ' Cleared at the start; a filter change during the load sets it Visible again, since the
        ' worker reads the filters only once it runs.
        Me.IsDataObsolete = Visibility.Hidden
        Me.LoadPanelVisibility = Visibility.Visible
        m_bwLoad.RunWorkerAsync()
    End Sub

    Private Sub extractAsync()
        ' Changes only the culture of the worker thread running this load.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        Dim bin As CDatasetBinarySerializer
        Dim ds As dts_etatFacturation

        ' 0 is sent when the currency filter is off; with it on and no selected currency, the next
        ' line throws and the error reaches extractDone through e.Error.
        Dim currencyId As Integer = 0
        If Me.UseCurrency Then
            currencyId = SelectedDevise.id
        End If
        bin = m_rsCust.getEtatFacturation(m_siteManager.SelectedSite.ID, DateFrom, DateTo, currencyId)
        ds = New dts_etatFacturation
        bin.ReadDataIntoDataSet(ds)
        ' The result is passed through a field rather than e.Result; extractDone reads it only
        ' when e.Error is Nothing.
        m_dtsTmp = ds
    End Sub

    Private Sub extractDone(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        ' Runs on the UI thread after the worker ends, even if it failed; on failure the previous
        ' result stays displayed and is marked obsolete.
        LoadPanelVisibility = Visibility.Hidden
        If e.Error IsNot Nothing Then
            setDataObsolete()
            MessageBox.Show(e.Error.Message)
            Return
        End If
        ' Goes through the Data setter, which rebinds the grid.
        Me.Data = m_dtsTmp
    End Sub

#End Region

#Region "DataObsolete"

    Private Sub setDataObsolete()
        IsDataObsolete = Visibility.Visible
    End Sub


    Public Property IsDataObsolete() As Visibility
        Get
            Return m_IsDataObsolete
        End Get
        Set(ByVal Value As Visibility)
            ' With the equality check, repeated filter edits raise one notification until a load
            ' clears the flag.
            If m_IsDataObsolete = Value Then Return
            m_IsDataObsolete = Value
            OnPropertyChanged("IsDataObsolete")

        End Set
    End Property

#End Region

    ''' <summary>
    ''' No equality check, so each assignment notifies the view.
    ''' </summary>
    Public Property LoadPanelVisibility() As Visibility
        Get
            Return m_loadPanelVisibility
        End Get
        Set(ByVal Value As Visibility)
            m_loadPanelVisibility = Value
            OnPropertyChanged("LoadPanelVisibility")
        End Set
    End Property

    Public ReadOnly Property Excel() As CExcelCommand
        Get
            Return m_excel
        End Get
    End Property


    Private m_selected As DataRowView
    Public Property Selected() As DataRowView
        Get
            Return m_selected
        End Get
        Set(ByVal Value As DataRowView)
            m_selected = Value
            OnPropertyChanged("Selected")
        End Set
    End Property


    Private m_viewInvoiceCommand As System.Windows.Input.ICommand
    Public ReadOnly Property ViewInvoiceCommand() As System.Windows.Input.ICommand
        Get
            If m_viewInvoiceCommand Is Nothing Then
                m_viewInvoiceCommand = New RelayCommand(AddressOf viewInvoice)
            End If
            Return m_viewInvoiceCommand

        End Get
    End Property

    ''' <summary>
    ''' Carries the idfacture of the selected report row to outside handlers.
    ''' </summary>
    Public Event ViewInvoiceEvent(ByVal id As Integer)
    Private Sub viewInvoice()
        If Selected Is Nothing Then Return
        ' The cast requires the grid rows to come from TBL_GET_ETAT_FACTURATION; any other row
        ' type throws InvalidCastException.
        Dim row As dts_etatFacturation.TBL_GET_ETAT_FACTURATIONRow = CType(Selected.Row, dts_etatFacturation.TBL_GET_ETAT_FACTURATIONRow)
        RaiseEvent ViewInvoiceEvent(row.idfacture)
    End Sub

End Class
