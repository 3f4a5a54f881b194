' Backs a WPF screen that edits one customer invoice held in a CFAC_CustomerInvoice document, with
' combo box lists drawn from shared lookup tables. A new invoice gets defaults, a tax label entry
' and a reserved document number. An existing invoice is loaded by id on a BackgroundWorker, while
' a load panel is shown, and is swapped in when the worker completes. Both paths then hook the
' header table's site and customer change events, accept changes so the starting state counts as
' unedited, and build an undo manager over the dataset. Views bind to Row, which is refreshed by
' raising PropertyChanged("Row") after each change to the document.
Imports SPM_Core
Imports TalvoVia
Imports System.Windows
Imports System.Windows.Controls
Imports DalviVo
Imports Microsoft.Windows
Imports System.ComponentModel
Imports Microsoft.Win32
Imports MelriVio
Imports System.Windows.Input
Imports LorneNo
Public Class CustomerInvoiceViewModel
    Inherits ViewModelBase

    Private m_devise As DataTable
    Private m_tva As DataTable
    Private m_delaisPayements As DataTable
    Private m_modePayements As DataTable
    Private m_optionExchangeRate As DataTable
    Private m_exchangeRateDateOption As DataTable
    Private m_sites As CSiteManager
    Private m_typeFactureRRQ As DataTable
    Private m_banettes As DataTable
    ''' <summary>
    ''' DoWork runs RefreshAsynch off the UI thread. RunWorkerCompleted runs RefreshAsynchDone on
    ''' the context RunWorkerAsync was called from, which is where DOC is replaced.
    ''' </summary>
    Private m_bwLoad As New BackgroundWorker
    ''' <summary>
    ''' Holds the document loaded by the worker until the completion handler assigns it to DOC, so
    ''' DOC is not touched while the load runs.
    ''' </summary>
    Private m_docTmp As CFAC_CustomerInvoice

    Private m_undo As CUndoManager


    Private m_gbLGNOther As CGridBinderWPF
    Private m_bindingSourceLGNOther As CMLRowManager
    Private m_gridOther As Microsoft.Windows.Controls.DataGrid

    Public Property GridLgnOther() As Microsoft.Windows.Controls.DataGrid
        Get
            Return m_gridOther
        End Get
        Set(ByVal value As Microsoft.Windows.Controls.DataGrid)
            m_gridOther = value
        End Set
    End Property

    ''' <summary>
    ''' Format id from the document type lookup. It is used both to draw the next number and to
    ''' cancel that number's reservation when the site changes. It stays 0 until a format row is
    ''' found.
    ''' </summary>
    Private m_idFormat As Integer

    Sub New()
        init()
        initNew()
    End Sub
    ''' <summary>
    ''' init creates an empty document only to carry the id into the worker. The constructor returns
    ''' before the load finishes, so DOC is replaced later.
    ''' </summary>
    Sub New(ByVal id As Integer)
        init()
        DOC.CMD.ID = id
        Refresh()

    End Sub

    Public Sub Refresh()
        ' The panel is shown before the worker starts. RunWorkerAsync throws if a load is still
        ' running, so the request is ignored.
        If m_bwLoad.IsBusy Then Exit Sub
        LoadPanelVisibility = Windows.Visibility.Visible
        m_bwLoad.RunWorkerAsync()
    End Sub
    Private Sub RefreshAsynch()
        ' Sets the culture on the worker thread only, so culture-sensitive conversions during the
        ' load use en-US whatever the user's settings are.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        m_docTmp = rs_CustomerInvoiceNew.loadDocument(DOC.CMD.ID, User.IDUser)
    End Sub
    Private Sub RefreshAsynchDone()
        ' The loaded document replaces the placeholder outright. initNew is not run on this path,
        ' so the new-invoice defaults are not applied.
        DOC = m_docTmp
        LoadPanelVisibility = Windows.Visibility.Hidden
        initBanette()
        initTVA()
        AddHandler DOC.Dataset.TBL_FAC_CLIENT.SiteChangedEvent, AddressOf SiteChange
        AddHandler DOC.Dataset.TBL_FAC_CLIENT.CustomerChangedEvent, AddressOf customerChange
        ' Accepting before the undo manager is built makes the loaded state both the undo baseline
        ' and the point at which getChanges reports false.
        DOC.acceptChanges()
        m_undo = New CUndoManager(DOC.Dataset)
        notifyRowChanged()

    End Sub

    ''' <summary>
    ''' Worker handlers are attached once per instance. The lookup tables are fetched before DOC
    ''' exists, because initTVA reads TVA.
    ''' </summary>
    Private Sub init()
        AddHandler m_bwLoad.DoWork, AddressOf RefreshAsynch
        AddHandler m_bwLoad.RunWorkerCompleted, AddressOf RefreshAsynchDone
        initCBX()
        DOC = New CFAC_CustomerInvoice
    End Sub
    Private Sub initNew()
        DOC.CMD.IDTYPEDOC = 0
        DOC.CMD.EXCHANGERATEDATEOPTION = 0
        DOC.CMD.USER_DOC = User.Prenom & " " & User.Nom
        ' The site defaults to the first row of the site manager's table, so an empty table makes
        ' this line throw.
        DOC.CMD.IDSITE = Sites.Sites.Rows(0)("ID")
        DOC.CMD.DATECAPTURED = Date.Now
        DOC.CMD.DATEDEBUTECH = System.DateTime.Now
        DOC.CMD.DATEECH = System.DateTime.Now
        DOC.CMD.IDUSER_DOC = User.IDUser
        DOC.CMD.IDTYPEFACTURE = 1
        initTVA()
        ' Must follow the IDSITE assignment above, because the number format is looked up per
        ' site.
        initDocNumber()
        AddHandler DOC.Dataset.TBL_FAC_CLIENT.SiteChangedEvent, AddressOf SiteChange
        AddHandler DOC.Dataset.TBL_FAC_CLIENT.CustomerChangedEvent, AddressOf customerChange
        DOC.acceptChanges()
        m_undo = New CUndoManager(DOC.Dataset)
        notifyRowChanged()
    End Sub
    ''' <summary>
    ''' Makes sure the document's tax label is present in the TVA list so the combo box can display
    ''' it. For example, a label "X" missing from the list gets a row (0, "X") appended. A null or
    ''' empty label does nothing. m_tva refers to Module1.TVA itself, so the added row goes into
    ''' that shared table.
    ''' </summary>
    Private Sub initTVA()

        If Not DOC.CMD.IsTVANull Then
            If DOC.CMD.TVA = "" Then Exit Sub
            Dim ispresent As Boolean = False
            For Each row As Dataset_Simple.DataTable1Row In TVA.Rows
                If row.libelle = DOC.CMD.TVA Then
                    ispresent = True
                    Exit For
                End If
            Next
            If Not ispresent Then
                TVA.Rows.Add(0, DOC.CMD.TVA)
            End If
            OnPropertyChanged("TVA")
        End If

    End Sub

    Private Sub initCBX()
        m_devise = Module1.Devises
        m_tva = Module1.TVA
        m_delaisPayements = Module1.DelaisPayements
        m_modePayements = Module1.ModePayements
        m_exchangeRateDateOption = Module1.ExchangeRateDateOption
        m_typeFactureRRQ = Module1.TypeFactureRRQ
        m_sites = New CSiteManager
    End Sub
    ''' <summary>
    ''' When the customer changes, fills payment delay, payment mode, tax label, tax number,
    ''' exchange-rate date option and currency from the customer's data. The tax label is the
    ''' libelle of the TVA row whose id equals the customer's IDTVA, and the currency is the first
    ''' in the customer's list.
    ''' </summary>
    Private Sub customerChange()
        Dim customerInfo = rs_Customer.getInfosDiversClient(DOC.CMD.IDTIERS_CUSTOMER)
        DOC.CMD.IDDELAISPAIEMENT = customerInfo.IDDelaisPaiement
        DOC.CMD.IDMODEPAIEMENT = customerInfo.IDModePaiment

        Dim vatTable As Dataset_Simple.DataTable1DataTable = TVA.Copy

        DOC.CMD.TVA = (From vatRow As Dataset_Simple.DataTable1Row In vatTable Where vatRow.id = customerInfo.IDTVA Select vatRow.libelle)(0)

        DOC.CMD.NRTVA = customerInfo.NrTVA
        DOC.CMD.EXCHANGERATEDATEOPTION = customerInfo.m_ExchRateDateOption

        DOC.CMD.IDDEVISE = customerInfo.Devises(0)
        notifyRowChanged()
    End Sub
    ''' <summary>
    ''' Looks up the "ORD"/"BD_CustomerInvoice" format for the current site and draws the next
    ''' number from it. With no format row, both the number and m_idFormat keep their previous
    ''' values.
    ''' </summary>
    Private Sub initDocNumber()
        Dim drDocType = rs_DocType.getFormatSubTypeDoc("ORD", "BD_CustomerInvoice", DOC.CMD.IDSITE)
        If drDocType.Tables(0).Rows.Count = 0 Then Exit Sub
        m_idFormat = drDocType.Tables(0).Rows(0)("IDFORMAT")
        DOC.CMD.NUMDOC = rs_DocType.getNextDocNumber(m_idFormat, False)
        notifyRowChanged()
    End Sub

    ''' <summary>
    ''' The order matters. The old reservation is cancelled while m_idFormat still holds the
    ''' previous site's format, and only then is a number drawn for the new site. Cancelling
    ''' afterwards would release the new number.
    ''' </summary>
    Private Sub SiteChange()
        initBanette()
        rs_DocType.tryToAnnuleResa(m_idFormat, DOC.CMD.NUMDOC, 0)
        initDocNumber()
    End Sub
    Private Sub notifyRowChanged()
        OnPropertyChanged("Row")
    End Sub
    ''' <summary>
    ''' Loads the output trays for the current site. The setter raises Banettes so the list rebinds.
    ''' </summary>
    Private Sub initBanette()

        Banettes = rs_GeneralData.getListeTrayOutletForDoc(DOC.CMD.IDSITE, "BD_CustomerInvoice", True).Tables(0).Copy
        notifyRowChanged()
    End Sub
    Public Property Banettes() As DataTable
        Get
            Return m_banettes
        End Get
        Set(ByVal value As DataTable)
            m_banettes = value
            OnPropertyChanged("Banettes")
        End Set
    End Property

    Public Overrides ReadOnly Property DisplayName() As String
        Get
            Return "Customer invoice"
        End Get
    End Property

    Public ReadOnly Property TypeFactureRRQ() As DataTable
        Get
            Return m_typeFactureRRQ
        End Get
    End Property

    Public ReadOnly Property Sites() As CSiteManager
        Get
            Return m_sites
        End Get
    End Property
    Public ReadOnly Property Devises() As DataTable
        Get
            Return m_devise
        End Get
    End Property

    Public ReadOnly Property TVA() As DataTable
        Get
            Return m_tva
        End Get
    End Property
    Public ReadOnly Property DelaisPayements() As DataTable
        Get
            Return m_delaisPayements
        End Get
    End Property
    Public ReadOnly Property ModePayements() As DataTable
        Get
            Return m_modePayements
        End Get
    End Property
    Public ReadOnly Property ExchangeRateDateOption() As DataTable
        Get
            Return m_exchangeRateDateOption
        End Get
    End Property



    Private m_doc As CFAC_CustomerInvoice

    Public Property DOC() As CFAC_CustomerInvoice
        Get
            Return m_doc
        End Get
        Set(ByVal value As CFAC_CustomerInvoice)
            m_doc = value
        End Set
    End Property
    ''' <summary>
    ''' Raises Row first so the bindings refresh. It returns true when the dataset has any added,
    ''' modified or deleted row, that is, when GetChanges is not Nothing.
    ''' </summary>
    Public Function getChanges() As Boolean
        OnPropertyChanged("Row")
        Dim changes = m_doc.Dataset.GetChanges
        Dim ret = False
        If Not changes Is Nothing Then
            ret = True
        End If
        Return ret
    End Function


    ''' <summary>
    ''' Always the first row of the header table's default view, so the document must hold its
    ''' header at index 0.
    ''' </summary>
    Public ReadOnly Property Row() As DataRowView
        Get
            Return m_doc.Dataset.TBL_FAC_CLIENT.DefaultView.Item(0)
        End Get
    End Property

    ''' <summary>
    ''' True means the caller may go on: the data was saved, the user declined to save, or nothing
    ''' changed. False comes from Cancel or from closing the box. Yes returns true without checking
    ''' the save result.
    ''' </summary>
    Public Function Save() As Boolean

        Dim hasChange = getChanges()

        If hasChange Then
            Dim answer = MessageBox.Show(Translator.getLocalStr("Question_Save"), DisplayName, MessageBoxButton.YesNoCancel, MessageBoxImage.Question, MessageBoxResult.OK)
            If answer = MessageBoxResult.Yes Then
                saveData()
                Return True
            ElseIf answer = MessageBoxResult.No Then
                Return True
            Else : Return False
            End If
        Else : Return True
        End If
    End Function
    Private Sub saveData()

        ' A header without an ID is forced to the Added state. AcceptChanges clears any modified
        ' state first, because SetAdded only works on an unchanged row.
        If DOC.CMD.IsIDNull Then
            DOC.CMD.AcceptChanges()
            DOC.CMD.SetAdded()
        End If

        Dim ret As CSaveReturn
        Dim docTmp = CType(DOC.Clone, CFAC_CustomerInvoice)
        ret = rs_CustomerInvoiceNew.save(docTmp, User.IDUser)
    End Sub
    Private m_loadPanelVisibility As Visibility = Windows.Visibility.Hidden

    Public Property LoadPanelVisibility() As Visibility
        Get
            Return m_loadPanelVisibility
        End Get
        Set(ByVal value As Visibility)
            m_loadPanelVisibility = value
            OnPropertyChanged("LoadPanelVisibility")
        End Set
    End Property
    Private m_undoDocCommand As ICommand
    ''' <summary>
    ''' Created lazily on first read, so every later read returns the same RelayCommand unless the
    ''' setter replaces it.
    ''' </summary>
    Public Property UndoDocCommand As ICommand
        Get
            If m_undoDocCommand Is Nothing Then
                m_undoDocCommand = New RelayCommand(Sub() undoDoc())
            End If
            Return m_undoDocCommand
        End Get
        Set(ByVal value As ICommand)
            m_undoDocCommand = value
        End Set
    End Property

    ''' <summary>
    ''' Swaps in the dataset state returned by the undo manager. When it returns Nothing, the
    ''' document is left as is, but Row is raised in either case.
    ''' </summary>
    Private Sub undoDoc()
        Dim ds = m_undo.UnDo
        If Not ds Is Nothing Then
            DOC.Dataset = ds
        End If
        notifyRowChanged()
    End Sub

    Private m_redoDocCommand As ICommand
    Public Property RedoDocCommand As ICommand
        Get
            If m_redoDocCommand Is Nothing Then
                m_redoDocCommand = New RelayCommand(Sub() redoDoc())
            End If
            Return m_redoDocCommand
        End Get
        Set(ByVal value As ICommand)
            m_redoDocCommand = value
        End Set
    End Property
    Private Sub redoDoc()
        Dim ds = m_undo.ReDo
        If Not ds Is Nothing Then
            DOC.Dataset = ds
        End If
        notifyRowChanged()
    End Sub

    Private m_TVAChangedCommand As ICommand
    Public Property TVAChangedCommand As ICommand
        Get
            If m_TVAChangedCommand Is Nothing Then
                m_TVAChangedCommand = New RelayCommand(AddressOf TVAChanged)
            End If
            Return m_TVAChangedCommand
        End Get
        Set(value As ICommand)
            m_TVAChangedCommand = value
        End Set
    End Property

    ''' <summary>
    ''' The parameter is the tax combo box. If the user typed text that matches no item, the text is
    ''' added as a row with id 0 to the table behind the combo's DataView and then selected. For
    ''' example, typing "7.7" when it is not listed adds (0, "7.7") and sets SelectedValue to "7.7".
    ''' </summary>
    Private Sub TVAChanged(parameter As Object)
        If parameter Is Nothing Then Exit Sub
        Dim cbx = CType(parameter, ComboBox)
        If cbx.SelectedIndex < 0 AndAlso cbx.Text.Length > 0 Then
            Dim dt As Dataset_Simple.DataTable1DataTable = CType(cbx.ItemsSource, DataView).Table
            dt.AddDataTable1Row(0, cbx.Text)
            cbx.SelectedValue = cbx.Text
        End If
    End Sub

    Private m_lgnOther_AddCommand As ICommand
    Public ReadOnly Property LgnOther_AddCommand As ICommand
        Get
            If m_lgnOther_AddCommand Is Nothing Then
                m_lgnOther_AddCommand = New RelayCommand(Sub() LGNOther_Add())
            End If
            Return m_lgnOther_AddCommand
        End Get
    End Property
    ''' <summary>
    ''' The row is created in a new dts_fac_lgnOther dataset and handed to the row manager. initGrid
    ''' must have run first, because m_bindingSourceLGNOther is created there.
    ''' </summary>
    Private Sub LGNOther_Add()
        Dim ds As New dts_fac_lgnOther
        Dim dr = ds.TBL_FAC_LGNOTHER.NewTBL_FAC_LGNOTHERRow
        ds.TBL_FAC_LGNOTHER.Rows.Add(dr)
        m_bindingSourceLGNOther.addRow(dr, Integer.MaxValue)
    End Sub
    Private m_undoLGNOther As CUndoManager
    ''' <summary>
    ''' Calls Valid(2) on the header and on the other-lines table, then refreshes REFCUSTOMER, the
    ''' lines grid view and Row so the screen shows the result.
    ''' </summary>
    Public Sub Print()
        DOC.CMD.Valid(2)
        DOC.LGNOther.TBL_FAC_LGNOTHER.Valid(2)

        OnPropertyChanged("Row.REFCUSTOMER")
        m_bindingSourceLGNOther.View.Refresh()
        notifyRowChanged()

    End Sub

    ''' <summary>
    ''' GridLgnOther must be set before this runs, since both the binder and the row manager take
    ''' that grid. The lines undo manager is created on the first call and reused afterwards. The
    ''' binder and row manager are rebuilt on every call, with RANG named as the row manager's rank
    ''' column.
    ''' </summary>
    Public Overrides Sub initGrid()

        If m_undoLGNOther Is Nothing Then m_undoLGNOther = New CUndoManager(DOC.LGNOther)

        m_gbLGNOther = New CGridBinderWPF(DOC.SpiderGridIds.IDLGNOther, m_gridOther, Module1.TextTranslator, CGridImageTranslator.getInstance, Module1.User.IDUser, rs_PersonnalData, Nothing, True)
        Dim mlConfig = New CMLConfig
        mlConfig.RangColumnName = "RANG"
        m_bindingSourceLGNOther = New CMLRowManager(DOC.LGNOther, m_gridOther, mlConfig, m_undoLGNOther)

    End Sub
End Class
