' Drives a discrepancy list screen, running the query off the UI thread. Filter properties (site,
' date range, open and approved flags, customer, vendor) hold the query inputs, and changing any
' of them shows an obsolete marker through setDataObsolete. ExtractCommand starts a
' BackgroundWorker that reads those filters on the worker thread, fills a fresh dataset and leaves
' it in m_dtsTmp. The completion handler then assigns it to Data, which pushes it into the grid
' binder. initGrid must run before a load completes or a row is edited, since both use the binder
' it creates. Selecting a row refreshes the IsReq/IsPO/IsCustomer/IsVendor flags, and the view and
' picker commands only raise events for the owner to handle.
Imports LorneNo
Imports TalvoVia
Imports System.ComponentModel

Public Class DiscrepancyManagerViewModel
    Inherits ViewModelBase

#Region "Members"
    Dim m_siteManager As CSiteManager
    Dim m_gb As CGridBinderWPF
    ''' <summary>
    ''' A single worker is reused for every extract; its IsBusy flag guards extract against
    ''' overlapping runs and stops the Data setter from touching the grid mid-load.
    ''' </summary>
    Dim m_bwLoad As New BackgroundWorker
    Dim m_rsPN As RSPN
    ''' <summary>
    ''' m_dts is the dataset currently shown. m_dtsTmp is only the hand-off from extractAsync on the
    ''' worker thread to extractDone on the UI thread.
    ''' </summary>
    Dim m_dts As dts_discrepancyManager
    Dim m_dtsTmp As dts_discrepancyManager
    Dim m_tt As PeldeRex.ITextTranslator
    Dim m_idUser As Integer
    Dim m_loader As PeldeRex.ICAllGridDescriptorLoaderSaver
    Dim m_rsReceipt As RSReceipt


#End Region

    Public Overrides ReadOnly Property DisplayName As String
        Get
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Site manager changes are routed to setDataObsolete, so picking another site flags the list
    ''' just as the filter setters do. The worker handlers are attached once here, so every later
    ''' extract reuses them. Module1.User is assigned from the caller, which sets shared state
    ''' beyond this instance.
    ''' </summary>
    Public Sub New(ByVal rssite As RSSite, ByVal rsp As RSPN, ByVal config As CWPFGridConfig, ByVal usr As CUser, ByVal rsRec As RSReceipt)
        MyBase.new()
        m_siteManager = New CSiteManager(rssite)
        AddHandler m_siteManager.PropertyChanged, AddressOf setDataObsolete
        m_rsPN = rsp
        m_rsReceipt = rsRec

        m_tt = config.TextTranslator
        m_idUser = config.IDUser
        m_loader = config.Loader
        Module1.User = usr

        AddHandler m_bwLoad.DoWork, AddressOf extractAsync
        AddHandler m_bwLoad.RunWorkerCompleted, AddressOf extractDone

    End Sub

    ''' <summary>
    ''' The setter stores the dataset and hands it to the grid binder unless a load is running.
    ''' BackgroundWorker clears IsBusy before raising RunWorkerCompleted, so the assignment in
    ''' extractDone does reach the grid. The setter needs initGrid to have created the binder.
    ''' </summary>
    Public Property Data As dts_discrepancyManager
        Set(value As dts_discrepancyManager)
            m_dts = value
            If Not m_bwLoad.IsBusy Then
                m_gb.setDataSource(m_dts)
            End If
        End Set
        Get
            Return m_dts
        End Get
    End Property

    Private m_extractCommand As System.Windows.Input.ICommand

    Public Property ExtractCommand() As System.Windows.Input.ICommand
        Get
            If m_extractCommand Is Nothing Then
                m_extractCommand = New RelayCommand(AddressOf extract)
            End If
            Return m_extractCommand
        End Get
        Set(ByVal value As System.Windows.Input.ICommand)
            m_extractCommand = value
        End Set
    End Property

    ''' <summary>
    ''' A second click while loading is ignored. Otherwise the obsolete marker is hidden and the
    ''' load panel shown before the worker starts, so the screen reflects the pending run at once.
    ''' </summary>
    Private Sub extract()
        If m_bwLoad.IsBusy Then
            Exit Sub
        End If
        IsDataObsolete = Windows.Visibility.Hidden
        LoadPanelVisibility = Windows.Visibility.Visible
        m_bwLoad.RunWorkerAsync()
    End Sub

    Private Sub extractAsync()
        ' Cleared first so that extractDone can tell a run that threw from one that finished.
        m_dtsTmp = Nothing
        ' Only the worker thread's culture changes. Culture-sensitive conversions inside the query
        ' and dataset load therefore use en-US, whatever the user's culture.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")


        ' A disabled filter passes 0 for ids and Nothing (Date.MinValue) for dates. For example,
        ' UseSite False sends idSite 0 even when a site is selected.
        Dim filterSite = Me.UseSite
        Dim idSite = 0
        If filterSite Then
            idSite = m_siteManager.SelectedSite.ID
        End If

        Dim fromDate As Date = Nothing
        Dim useDateFrom = Me.UseFrom
        If useDateFrom Then
            fromDate = Me.DateFrom
        End If

        Dim toDate As Date = Nothing
        Dim useDateTo = Me.UseTo
        If useDateTo Then
            toDate = Me.DateTo
        End If

        ' Both flags are passed as they stand, with no enabling switch.
        Dim openOnly = Me.UseOpen
        Dim approvedOnly = Me.UseApproved
        Dim customerId As Integer = 0
        Dim filterCustomer = Me.UseCustomer
        If filterCustomer Then
            customerId = Me.IdCustomer
        End If
        Dim vendorId As Integer = 0
        Dim filterVendor = Me.UseVendor
        If filterVendor Then
            vendorId = Me.IdVendor
        End If

        ' The dataset is filled in full before being published to m_dtsTmp, so an exception
        ' part-way leaves m_dtsTmp as Nothing.
        Dim rDis = m_rsPN.getDiscrepancyManager(idSite, fromDate, toDate, openOnly, vendorId, customerId, approvedOnly)
        Dim dts As New dts_discrepancyManager
        rDis.ReadDataIntoDataSet(dts)

        m_dtsTmp = dts
    End Sub

    Private Sub extractDone()
        ' If the query throws, m_dtsTmp stays Nothing, the grid keeps its rows and the list is
        ' marked obsolete.
        If m_dtsTmp Is Nothing Then
            setDataObsolete()
            LoadPanelVisibility = Windows.Visibility.Hidden
            Exit Sub
        End If
        ' Assigned through the property rather than the field, so the grid binder receives the new
        ' source.
        Me.Data = m_dtsTmp
        LoadPanelVisibility = Windows.Visibility.Hidden
    End Sub

    Private m_idCustomer As Integer
    ''' <summary>
    ''' Setting this always notifies and marks the list obsolete, even when the value is unchanged.
    ''' It only affects the query while UseCustomer is True.
    ''' </summary>
    Public Property IdCustomer As Integer
        Get
            Return m_idCustomer
        End Get
        Set(ByVal value As Integer)
            m_idCustomer = value
            OnPropertyChanged("IdCustomer")
            setDataObsolete()
        End Set
    End Property

    Private m_idVendor As Integer
    Public Property IdVendor As Integer
        Get
            Return m_idVendor
        End Get
        Set(ByVal value As Integer)
            m_idVendor = value
            OnPropertyChanged("IdVendor")
            setDataObsolete()
        End Set
    End Property

    Public ReadOnly Property SiteManager As CSiteManager
        Get
            Return m_siteManager
        End Get
    End Property

    Public Sub updateDescriptor()
        If m_gb IsNot Nothing Then
            m_gb.updateDescriptor()
        End If
    End Sub

    ''' <summary>
    ''' Every filter setter and every site manager property change ends here. Only extract hides the
    ''' marker again.
    ''' </summary>
    Private Sub setDataObsolete()
        IsDataObsolete = Windows.Visibility.Visible
    End Sub

    Private m_IsDataObsolete As Windows.Visibility = Windows.Visibility.Hidden
    Public Property IsDataObsolete As Windows.Visibility
        Get
            Return m_IsDataObsolete
        End Get
        Set(ByVal value As Windows.Visibility)
            ' The guard skips duplicate notifications. Repeated setDataObsolete calls raise
            ' PropertyChanged only on the first switch to Visible.
            If m_IsDataObsolete = value Then
                Exit Property
            End If
            m_IsDataObsolete = value
            OnPropertyChanged("IsDataObsolete")
        End Set
    End Property

    Private m_loadPanelVisibility As Windows.Visibility = Windows.Visibility.Hidden
    Public Property LoadPanelVisibility As Windows.Visibility
        Get
            Return m_loadPanelVisibility
        End Get
        Set(ByVal value As Windows.Visibility)
            ' Unlike IsDataObsolete, this raises PropertyChanged on every set, even when the value
            ' is unchanged.
            m_loadPanelVisibility = value
            OnPropertyChanged("LoadPanelVisibility")
        End Set
    End Property

    Private m_excel As CExcelCommand
    ''' <summary>
    ''' Returns Nothing until initGrid has run, because the command is built around the grid binder.
    ''' </summary>
    Public ReadOnly Property Excel As CExcelCommand
        Get
            Return m_excel
        End Get
    End Property

    ''' <summary>
    ''' Builds the binder for the given grid and an Excel command over it. Calling it again replaces
    ''' both, and later loads and refreshes go to the new grid.
    ''' </summary>
    Public Overrides Sub initGrid(grid As Microsoft.Windows.Controls.DataGrid)
        m_gb = New CGridBinderWPF(GridEnum.gridDiscrepanyManager, grid, m_tt, CGridImageTranslator.getInstance, m_idUser, m_loader, Nothing, False)
        m_excel = New CExcelCommand(m_gb)
    End Sub


    ''' <summary>
    ''' Both dates start at the moment the view model is built. They only take effect once UseFrom
    ''' or UseTo is set.
    ''' </summary>
    Private m_dateFrom As Date = Date.Now
    ''' <summary>
    ''' This setter and DateTo's raise no PropertyChanged; they only mark the list obsolete.
    ''' </summary>
    Public Property DateFrom As Date
        Get
            Return m_dateFrom
        End Get
        Set(ByVal value As Date)
            m_dateFrom = value
            setDataObsolete()
        End Set
    End Property

    Private m_dateTo As Date = Date.Now
    Public Property DateTo As Date
        Get
            Return m_dateTo
        End Get
        Set(ByVal value As Date)
            m_dateTo = value
            setDataObsolete()
        End Set
    End Property

    ''' <summary>
    ''' Marks the list obsolete when set, but extractAsync reads UseOpen, not this value, for the
    ''' query.
    ''' </summary>
    Private m_isOpen As Boolean
    Public Property IsOpen As Boolean
        Get
            Return m_isOpen
        End Get
        Set(ByVal value As Boolean)
            m_isOpen = value
            setDataObsolete()
        End Set
    End Property

    Private m_useSite As Boolean
    Public Property UseSite As Boolean
        Get
            Return m_useSite
        End Get
        Set(ByVal value As Boolean)
            m_useSite = value
            OnPropertyChanged("UseSite")
            setDataObsolete()
        End Set
    End Property

    Private m_useOpen As Boolean
    Public Property UseOpen As Boolean
        Get
            Return m_useOpen
        End Get
        Set(ByVal value As Boolean)
            m_useOpen = value
            OnPropertyChanged("UseOpen")
            setDataObsolete()
        End Set
    End Property

    Private m_useApproved As Boolean
    Public Property UseApproved As Boolean
        Get
            Return m_useApproved
        End Get
        Set(ByVal value As Boolean)
            m_useApproved = value
            OnPropertyChanged("UseApproved")
            setDataObsolete()
        End Set
    End Property

    Private m_useCustomer As Boolean
    Public Property UseCustomer As Boolean
        Get
            Return m_useCustomer
        End Get
        Set(ByVal value As Boolean)
            m_useCustomer = value
            OnPropertyChanged("UseCustomer")
            setDataObsolete()
        End Set
    End Property

    Private m_useVendor As Boolean
    Public Property UseVendor As Boolean
        Get
            Return m_useVendor
        End Get
        Set(ByVal value As Boolean)
            m_useVendor = value
            OnPropertyChanged("UseVendor")
            setDataObsolete()
        End Set
    End Property

    Private m_useFrom As Boolean
    Public Property UseFrom As Boolean
        Get
            Return m_useFrom
        End Get
        Set(ByVal value As Boolean)
            m_useFrom = value
            OnPropertyChanged("UseFrom")
            setDataObsolete()
        End Set
    End Property

    Private m_useTo As Boolean
    Public Property UseTo As Boolean
        Get
            Return m_useTo
        End Get
        Set(ByVal value As Boolean)
            m_useTo = value
            OnPropertyChanged("UseTo")
            setDataObsolete()
        End Set
    End Property

    Private m_customer As String
    ''' <summary>
    ''' Customer and Vendor are display text only. Their setters don't mark the list obsolete, since
    ''' only IdCustomer and IdVendor reach the query.
    ''' </summary>
    Public Property Customer As String
        Get
            Return m_customer
        End Get
        Set(ByVal value As String)
            m_customer = value
            OnPropertyChanged("Customer")
        End Set
    End Property

    Private m_vendor As String
    Public Property Vendor As String
        Get
            Return m_vendor
        End Get
        Set(ByVal value As String)
            m_vendor = value
            OnPropertyChanged("Vendor")
        End Set
    End Property

    Private m_setCustomerCommand As System.Windows.Input.ICommand
    Public Property SetCustomerCommand() As System.Windows.Input.ICommand
        Get
            If m_setCustomerCommand Is Nothing Then
                m_setCustomerCommand = New RelayCommand(AddressOf setCustomer)
            End If
            Return m_setCustomerCommand
        End Get
        Set(ByVal value As System.Windows.Input.ICommand)
            m_setCustomerCommand = value
        End Set
    End Property

    ''' <summary>
    ''' setCustomer only raises this event. The filter changes only if a handler then sets
    ''' IdCustomer (and Customer for display).
    ''' </summary>
    Public Event SetCustomerEvent()

    Private Sub setCustomer()
        RaiseEvent SetCustomerEvent()
    End Sub

    Private m_setVendorCommand As System.Windows.Input.ICommand
    Public Property SetVendorCommand() As System.Windows.Input.ICommand
        Get
            If m_setVendorCommand Is Nothing Then
                m_setVendorCommand = New RelayCommand(AddressOf setVendor)
            End If
            Return m_setVendorCommand
        End Get
        Set(ByVal value As System.Windows.Input.ICommand)
            m_setVendorCommand = value
        End Set
    End Property

    Public Event SetVendorEvent()

    Private Sub setVendor()
        RaiseEvent SetVendorEvent()
    End Sub

    Private m_delCustomerCommand As System.Windows.Input.ICommand
    Public Property DelCustomerCommand() As System.Windows.Input.ICommand
        Get
            If m_delCustomerCommand Is Nothing Then
                m_delCustomerCommand = New RelayCommand(AddressOf delCustomer)
            End If
            Return m_delCustomerCommand
        End Get
        Set(ByVal value As System.Windows.Input.ICommand)
            m_delCustomerCommand = value
        End Set
    End Property

    ''' <summary>
    ''' Clearing sets the id to 0. With UseCustomer still True, extractAsync then passes customerId
    ''' 0, the same value it sends when the customer filter is off.
    ''' </summary>
    Private Sub delCustomer()
        Customer = ""
        IdCustomer = 0
    End Sub

    Private m_delVendorCommand As System.Windows.Input.ICommand
    Public Property DelVendorCommand() As System.Windows.Input.ICommand
        Get
            If m_delVendorCommand Is Nothing Then
                m_delVendorCommand = New RelayCommand(AddressOf delVendor)
            End If
            Return m_delVendorCommand
        End Get
        Set(ByVal value As System.Windows.Input.ICommand)
            m_delVendorCommand = value
        End Set
    End Property

    ''' <summary>
    ''' Same as delCustomer: IdVendor 0 matches what extractAsync sends when the vendor filter is
    ''' off.
    ''' </summary>
    Private Sub delVendor()
        Vendor = ""
        IdVendor = 0
    End Sub

    Private m_selected As System.Data.DataRowView
    ''' <summary>
    ''' Each new selection also notifies IsReq, IsPO, IsCustomer and IsVendor, because those are
    ''' computed from the selected row and have no setters of their own.
    ''' </summary>
    Public Property Selected As System.Data.DataRowView
        Get
            Return m_selected
        End Get
        Set(ByVal value As System.Data.DataRowView)
            m_selected = value
            OnPropertyChanged("Selected")

            OnPropertyChanged("IsReq")
            OnPropertyChanged("IsPO")
            OnPropertyChanged("IsCustomer")
            OnPropertyChanged("IsVendor")
        End Set
    End Property

    Private m_viewPNCommand As System.Windows.Input.ICommand
    Public ReadOnly Property ViewPNCommand() As System.Windows.Input.ICommand
        Get
            If m_viewPNCommand Is Nothing Then
                m_viewPNCommand = New RelayCommand(AddressOf viewPN)
            End If
            Return m_viewPNCommand
        End Get
    End Property

    Public Event ViewPNEvent(ByVal id As Integer)


    ''' <summary>
    ''' Each view command does nothing without a selection. Otherwise it casts the row to the typed
    ''' discrepancy row and raises its event with one id column. Handling, such as opening a window,
    ''' is left to subscribers.
    ''' </summary>
    Private Sub viewPN()
        If Selected Is Nothing Then
            Exit Sub
        End If
        Dim rowD = CType(Selected.Row, dts_discrepancyManager.TBL_GET_DISCREPANCYRow)
        RaiseEvent ViewPNEvent(rowD.IDREF)
    End Sub

    Private m_viewItemCommand As System.Windows.Input.ICommand
    Public ReadOnly Property ViewItemCommand() As System.Windows.Input.ICommand
        Get
            If m_viewItemCommand Is Nothing Then
                m_viewItemCommand = New RelayCommand(AddressOf viewItem)
            End If
            Return m_viewItemCommand
        End Get
    End Property

    Public Event ViewItemEvent(ByVal id As Integer)

    Private Sub viewItem()
        If Selected Is Nothing Then
            Exit Sub
        End If
        Dim rowD = CType(Selected.Row, dts_discrepancyManager.TBL_GET_DISCREPANCYRow)
        RaiseEvent ViewItemEvent(rowD.IDLGNE)
    End Sub

    Private m_viewReqCommand As System.Windows.Input.ICommand
    Public ReadOnly Property ViewReqCommand() As System.Windows.Input.ICommand
        Get
            If m_viewReqCommand Is Nothing Then
                m_viewReqCommand = New RelayCommand(AddressOf viewReq)
            End If
            Return m_viewReqCommand
        End Get
    End Property

    Public Event ViewReqEvent(ByVal id As Integer)

    ''' <summary>
    ''' IDCMDCLIENT may be null. The typed accessor throws on a null column, which is the case IsReq
    ''' reports as False.
    ''' </summary>
    Private Sub viewReq()
        If Selected Is Nothing Then
            Exit Sub
        End If
        Dim rowD = CType(Selected.Row, dts_discrepancyManager.TBL_GET_DISCREPANCYRow)
        RaiseEvent ViewReqEvent(rowD.IDCMDCLIENT)
    End Sub


    Private m_viewPOCommand As System.Windows.Input.ICommand
    Public ReadOnly Property ViewPOCommand() As System.Windows.Input.ICommand
        Get
            If m_viewPOCommand Is Nothing Then
                m_viewPOCommand = New RelayCommand(AddressOf viewPO)
            End If
            Return m_viewPOCommand
        End Get
    End Property

    Public Event ViewPOEvent(ByVal id As Integer)

    ''' <summary>
    ''' IDCMDFOUR may be null, the case IsPO reports as False. The typed accessor throws on a null
    ''' column.
    ''' </summary>
    Private Sub viewPO()
        If Selected Is Nothing Then
            Exit Sub
        End If
        Dim rowD = CType(Selected.Row, dts_discrepancyManager.TBL_GET_DISCREPANCYRow)
        RaiseEvent ViewPOEvent(rowD.IDCMDFOUR)
    End Sub


    Private m_viewCustomerCommand As System.Windows.Input.ICommand
    Public ReadOnly Property ViewCustomerCommand() As System.Windows.Input.ICommand
        Get
            If m_viewCustomerCommand Is Nothing Then
                m_viewCustomerCommand = New RelayCommand(AddressOf viewCustomer)
            End If
            Return m_viewCustomerCommand
        End Get
    End Property

    Public Event ViewCustomerEvent(ByVal id As Integer)

    ''' <summary>
    ''' IDCLIENT may be null, the case IsCustomer reports as False. The typed accessor throws on a
    ''' null column.
    ''' </summary>
    Private Sub viewCustomer()
        If Selected Is Nothing Then
            Exit Sub
        End If
        Dim rowD = CType(Selected.Row, dts_discrepancyManager.TBL_GET_DISCREPANCYRow)
        RaiseEvent ViewCustomerEvent(rowD.IDCLIENT)
    End Sub


    Private m_viewVendorCommand As System.Windows.Input.ICommand
    Public ReadOnly Property ViewVendorCommand() As System.Windows.Input.ICommand
        Get
            If m_viewVendorCommand Is Nothing Then
                m_viewVendorCommand = New RelayCommand(AddressOf viewVendor)
            End If
            Return m_viewVendorCommand
        End Get
    End Property

    Public Event ViewVendorEvent(ByVal id As Integer)

    ''' <summary>
    ''' IDFOUR may be null, the case IsVendor reports as False. The typed accessor throws on a null
    ''' column.
    ''' </summary>
    Private Sub viewVendor()
        If Selected Is Nothing Then
            Exit Sub
        End If
        Dim rowD = CType(Selected.Row, dts_discrepancyManager.TBL_GET_DISCREPANCYRow)
        RaiseEvent ViewVendorEvent(rowD.IDFOUR)
    End Sub


    Public ReadOnly Property IsReq As Boolean
        Get
            If Selected Is Nothing Then
                Return False
            End If
            ' The untyped DataRow is converted implicitly to the typed row. The result is True
            ' when the request id column holds a value, for example a row with IDCMDCLIENT 42
            ' gives True.
            Dim row As dts_discrepancyManager.TBL_GET_DISCREPANCYRow = Selected.Row
            Return Not row.IsIDCMDCLIENTNull
        End Get
    End Property

    Public ReadOnly Property IsPO As Boolean
        Get
            If Selected Is Nothing Then
                Return False
            End If
            ' Same check as IsReq, on the purchase order id column.
            Dim row As dts_discrepancyManager.TBL_GET_DISCREPANCYRow = Selected.Row
            Return Not row.IsIDCMDFOURNull
        End Get
    End Property

    Public ReadOnly Property IsCustomer As Boolean
        Get
            If Selected Is Nothing Then
                Return False
            End If
            ' Same check as IsReq, on the customer id column.
            Dim row As dts_discrepancyManager.TBL_GET_DISCREPANCYRow = Selected.Row
            Return Not row.IsIDCLIENTNull
        End Get
    End Property

    Public ReadOnly Property IsVendor As Boolean
        Get
            If Selected Is Nothing Then
                Return False
            End If
            ' Same check as IsReq, on the vendor id column.
            Dim row As dts_discrepancyManager.TBL_GET_DISCREPANCYRow = Selected.Row
            Return Not row.IsIDFOURNull
        End Get
    End Property

#Region "Command"


    Private m_editDiscrepancy As System.Windows.Input.ICommand
    Public ReadOnly Property EditCommand() As System.Windows.Input.ICommand
        Get
            If m_editDiscrepancy Is Nothing Then
                m_editDiscrepancy = New RelayCommand(AddressOf edit)
            End If
            Return m_editDiscrepancy
        End Get
    End Property


    ''' <summary>
    ''' The edit window receives the selected DataRow itself and runs modally. After it closes,
    ''' refreshing the binder's view shows any changes made to that row without running the query
    ''' again.
    ''' </summary>
    Private Sub edit()
        If Selected Is Nothing Then
            Exit Sub
        End If

        Dim win As New Win_discrepancyManagerEdit(Selected.Row, m_tt, m_rsReceipt)
        win.ShowDialog()
        m_gb.Bind.Refresh()
    End Sub

#End Region

End Class
