Imports System.ComponentModel
Imports System.Windows.Forms
Imports DRADEREX.Document
Imports SPM.Stocks
Partial Public Class MDI
    Inherits System.Windows.Forms.Form

    <DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDI))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MNU_File2 = New System.Windows.Forms.MenuItem
        Me.MNU_New = New System.Windows.Forms.MenuItem
        Me.MNU_NewQuotation = New System.Windows.Forms.MenuItem
        Me.MNU_NewRFQ = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MNU_NewReq = New System.Windows.Forms.MenuItem
        Me.MNU_NewPO = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.MNU_NewReceipt = New System.Windows.Forms.MenuItem
        Me.MNU_NewDelivery = New System.Windows.Forms.MenuItem
        Me.MNU_Open = New System.Windows.Forms.MenuItem
        Me.MNU_OpenQuotation = New System.Windows.Forms.MenuItem
        Me.MNU_OpenRFQ = New System.Windows.Forms.MenuItem
        Me.MenuItem26 = New System.Windows.Forms.MenuItem
        Me.MNU_OpenReq = New System.Windows.Forms.MenuItem
        Me.MNU_OpenPO = New System.Windows.Forms.MenuItem
        Me.MenuItem29 = New System.Windows.Forms.MenuItem
        Me.MNU_OpenReceipt = New System.Windows.Forms.MenuItem
        Me.MNU_OpenDelivery = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MNU_ListQuotation = New System.Windows.Forms.MenuItem
        Me.MNU_ListFRQ = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MNU_ListReq = New System.Windows.Forms.MenuItem
        Me.MNU_ListPO = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.MNU_ListReceipt = New System.Windows.Forms.MenuItem
        Me.MNU_ListDelivery = New System.Windows.Forms.MenuItem
        Me.MNU_SEP = New System.Windows.Forms.MenuItem
        Me.MNU_Save = New System.Windows.Forms.MenuItem
        Me.MNU_Refresh = New System.Windows.Forms.MenuItem
        Me.MNU_Print = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MNU_Cancel = New System.Windows.Forms.MenuItem
        Me.MNU_Close = New System.Windows.Forms.MenuItem
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.MNU_Disco = New System.Windows.Forms.MenuItem
        Me.MNU_Exit = New System.Windows.Forms.MenuItem
        Me.mnu_rep = New System.Windows.Forms.MenuItem
        Me.mnu_rep_new = New System.Windows.Forms.MenuItem
        Me.mnu_rep_newReq = New System.Windows.Forms.MenuItem
        Me.mnu_rep_newRO = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.mnu_exc_newFlatClient = New System.Windows.Forms.MenuItem
        Me.mnu_exc_flatClientCost = New System.Windows.Forms.MenuItem
        Me.mnu_rep_open = New System.Windows.Forms.MenuItem
        Me.mnu_rep_openReq = New System.Windows.Forms.MenuItem
        Me.mnu_rep_openRO = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.mnu_exc_openExc = New System.Windows.Forms.MenuItem
        Me.mnu_exc_openEO = New System.Windows.Forms.MenuItem
        Me.mnu_rep_list = New System.Windows.Forms.MenuItem
        Me.mnu_rep_listReq = New System.Windows.Forms.MenuItem
        Me.mnu_rep_listRO = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.mnu_exc_listFlatClient = New System.Windows.Forms.MenuItem
        Me.mnu_exc_listEO = New System.Windows.Forms.MenuItem
        Me.MNU_ACCOUNTING = New System.Windows.Forms.MenuItem
        Me.MNU_ACC_New_Accounting = New System.Windows.Forms.MenuItem
        Me.MNU_Acc_New_Customer_Invoice = New System.Windows.Forms.MenuItem
        Me.MenuItem61 = New System.Windows.Forms.MenuItem
        Me.MNU_New_Vendor_Invoice = New System.Windows.Forms.MenuItem
        Me.MenuItem23 = New System.Windows.Forms.MenuItem
        Me.MenuItem56 = New System.Windows.Forms.MenuItem
        Me.MenuItem57 = New System.Windows.Forms.MenuItem
        Me.MenuItem60 = New System.Windows.Forms.MenuItem
        Me.MenuItem58 = New System.Windows.Forms.MenuItem
        Me.MenuItem59 = New System.Windows.Forms.MenuItem
        Me.MNU_List = New System.Windows.Forms.MenuItem
        Me.MNU_Acc_Liste_CustomerInvoice = New System.Windows.Forms.MenuItem
        Me.MNU_Accc_Liste_CustomerCN = New System.Windows.Forms.MenuItem
        Me.MenuItem30 = New System.Windows.Forms.MenuItem
        Me.MNU_Acc_Liste_VENDORINVOICE = New System.Windows.Forms.MenuItem
        Me.MNU_Acc_Liste_VendorCN = New System.Windows.Forms.MenuItem
        Me.ctx_accounting_sep = New System.Windows.Forms.MenuItem
        Me.ctx_accounting_annualBreak = New System.Windows.Forms.MenuItem
        Me.mnu_customer_invoice_status = New System.Windows.Forms.MenuItem
        Me.MNU_THIRD = New System.Windows.Forms.MenuItem
        Me.MNU_NEW_THIRD = New System.Windows.Forms.MenuItem
        Me.MNU_NEW_CUSTOMER = New System.Windows.Forms.MenuItem
        Me.MNU_NEW_VENDOR = New System.Windows.Forms.MenuItem
        Me.MNU_NEW_CONTACT = New System.Windows.Forms.MenuItem
        Me.MNU_NEW_FORWARDING_AGENT = New System.Windows.Forms.MenuItem
        Me.MenuItem54 = New System.Windows.Forms.MenuItem
        Me.ctx_open_customer = New System.Windows.Forms.MenuItem
        Me.ctx_open_vendor = New System.Windows.Forms.MenuItem
        Me.MNU_NEW_THIRD_SEPARATOR = New System.Windows.Forms.MenuItem
        Me.MNU_CUSTOMERS = New System.Windows.Forms.MenuItem
        Me.MNU_VENDORS = New System.Windows.Forms.MenuItem
        Me.MNU_CONTACTS = New System.Windows.Forms.MenuItem
        Me.MNU_FORWARDAGENTS = New System.Windows.Forms.MenuItem
        Me.MenuItem27 = New System.Windows.Forms.MenuItem
        Me.MNU_SITES = New System.Windows.Forms.MenuItem
        Me.MNU_STORES = New System.Windows.Forms.MenuItem
        Me.MNU_STOCK = New System.Windows.Forms.MenuItem
        Me.MNU_PN = New System.Windows.Forms.MenuItem
        Me.MNU_PN_NEW = New System.Windows.Forms.MenuItem
        Me.MNU_PN_OPEN = New System.Windows.Forms.MenuItem
        Me.MNU_PN_LIST = New System.Windows.Forms.MenuItem
        Me.mnu_wo_sep = New System.Windows.Forms.MenuItem
        Me.mnu_PackageReceipt = New System.Windows.Forms.MenuItem
        Me.mnu_rf = New System.Windows.Forms.MenuItem
        Me.MNU_RF_NEW = New System.Windows.Forms.MenuItem
        Me.MNU_RF_OPEN = New System.Windows.Forms.MenuItem
        Me.MNU_RF_LIST = New System.Windows.Forms.MenuItem
        Me.MNU_PICKING = New System.Windows.Forms.MenuItem
        Me.mnu_dn = New System.Windows.Forms.MenuItem
        Me.MNU_DN_NEW = New System.Windows.Forms.MenuItem
        Me.MNU_DN_OPEN = New System.Windows.Forms.MenuItem
        Me.MNU_DN_LIST = New System.Windows.Forms.MenuItem
        Me.mnu_packingList = New System.Windows.Forms.MenuItem
        Me.MNU_PACKINGLIST_NEW = New System.Windows.Forms.MenuItem
        Me.MenuItem55 = New System.Windows.Forms.MenuItem
        Me.mnu_wo = New System.Windows.Forms.MenuItem
        Me.mnu_wo_new = New System.Windows.Forms.MenuItem
        Me.mnu_wo_open = New System.Windows.Forms.MenuItem
        Me.mnu_wo_list = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MNU_INVENTORY = New System.Windows.Forms.MenuItem
        Me.MNU_PN_PUBLICATION_LIST = New System.Windows.Forms.MenuItem
        Me.MNU_STOCKANALYSIS = New System.Windows.Forms.MenuItem
        Me.MNU_DISCREPANCY = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.mnu_binNumberManagement = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.ctx_searchVendorFromPN = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.MNU_PARAMETERS = New System.Windows.Forms.MenuItem
        Me.mnu_generaldata = New System.Windows.Forms.MenuItem
        Me.mnu_format = New System.Windows.Forms.MenuItem
        Me.MNU_EXCLUSIVITY = New System.Windows.Forms.MenuItem
        Me.MNU_COMPENSATION = New System.Windows.Forms.MenuItem
        Me.MNU_PERSONNAL_DATA = New System.Windows.Forms.MenuItem
        Me.MNU_USER = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MNU_CHANGEPWD = New System.Windows.Forms.MenuItem
        Me.mnu_smtp = New System.Windows.Forms.MenuItem
        Me.MNU_TOOLS = New System.Windows.Forms.MenuItem
        Me.MNU_CURRENCYCONVERT = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.CTXMNU_QUERIES = New System.Windows.Forms.MenuItem
        Me.MNU_STATISTICS = New System.Windows.Forms.MenuItem
        Me.mnu_statistics_process = New System.Windows.Forms.MenuItem
        Me.MenuItem45 = New System.Windows.Forms.MenuItem
        Me.mnu_statistics_vendor = New System.Windows.Forms.MenuItem
        Me.MenuItem25 = New System.Windows.Forms.MenuItem
        Me.MenuItem46 = New System.Windows.Forms.MenuItem
        Me.MenuItem48 = New System.Windows.Forms.MenuItem
        Me.MenuItem49 = New System.Windows.Forms.MenuItem
        Me.MenuItem47 = New System.Windows.Forms.MenuItem
        Me.MenuItem32 = New System.Windows.Forms.MenuItem
        Me.MenuItem36 = New System.Windows.Forms.MenuItem
        Me.MenuItem37 = New System.Windows.Forms.MenuItem
        Me.MenuItem33 = New System.Windows.Forms.MenuItem
        Me.MenuItem38 = New System.Windows.Forms.MenuItem
        Me.MenuItem39 = New System.Windows.Forms.MenuItem
        Me.MenuItem28 = New System.Windows.Forms.MenuItem
        Me.MenuItem31 = New System.Windows.Forms.MenuItem
        Me.mnu_supplierLeadtimeAnalysis = New System.Windows.Forms.MenuItem
        Me.MenuItem34 = New System.Windows.Forms.MenuItem
        Me.MenuItem40 = New System.Windows.Forms.MenuItem
        Me.MenuItem41 = New System.Windows.Forms.MenuItem
        Me.MenuItem44 = New System.Windows.Forms.MenuItem
        Me.MenuItem35 = New System.Windows.Forms.MenuItem
        Me.MenuItem42 = New System.Windows.Forms.MenuItem
        Me.MenuItem43 = New System.Windows.Forms.MenuItem
        Me.MenuItem50 = New System.Windows.Forms.MenuItem
        Me.MenuItem51 = New System.Windows.Forms.MenuItem
        Me.MenuItem52 = New System.Windows.Forms.MenuItem
        Me.MenuItem22 = New System.Windows.Forms.MenuItem
        Me.MNU_KitBuilder = New System.Windows.Forms.MenuItem
        Me.MNU_POStatus = New System.Windows.Forms.MenuItem
        Me.MNU_REMINDER = New System.Windows.Forms.MenuItem
        Me.mnu_barometer = New System.Windows.Forms.MenuItem
        Me.mnu_vendorCertifications = New System.Windows.Forms.MenuItem
        Me.MenuItem24 = New System.Windows.Forms.MenuItem
        Me.mnu_pnimport = New System.Windows.Forms.MenuItem
        Me.mnu_pricelistimport = New System.Windows.Forms.MenuItem
        Me.mnu_stockimport = New System.Windows.Forms.MenuItem
        Me.mnu_BCE_ExchangeRatesImport = New System.Windows.Forms.MenuItem
        Me.MNU_EXCHANGERATE = New System.Windows.Forms.MenuItem
        Me.MNU_WINDOWS = New System.Windows.Forms.MenuItem
        Me.MNU_CASCADE = New System.Windows.Forms.MenuItem
        Me.MNU_TILE = New System.Windows.Forms.MenuItem
        Me.MNU_MENU = New System.Windows.Forms.MenuItem
        Me.MNU_RECENT_DOC = New System.Windows.Forms.MenuItem
        Me.MNU_CLOSE_ALL = New System.Windows.Forms.MenuItem
        Me.MNU_AIDE = New System.Windows.Forms.MenuItem
        Me.MNU_HELP = New System.Windows.Forms.MenuItem
        Me.MNU_ShortCuts = New System.Windows.Forms.MenuItem
        Me.MNU_APROPOS = New System.Windows.Forms.MenuItem
        Me.MNU_TESTBANDEPASSANTE = New System.Windows.Forms.MenuItem
        Me.ctxmnu_testcachelan = New System.Windows.Forms.MenuItem
        Me.mnu_telemaintenance = New System.Windows.Forms.MenuItem
        Me.MNU_LICENCE = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MNU_WoNew = New System.Windows.Forms.MenuItem
        Me.MNU_WoExisting = New System.Windows.Forms.MenuItem
        Me.MNU_TestPOStatus = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.mnu_sendmessage = New System.Windows.Forms.MenuItem
        Me.MenuItem53 = New System.Windows.Forms.MenuItem
        Me.TLB_TOOLBAR = New System.Windows.Forms.ToolBar
        Me.TLB_BTN_NEW = New System.Windows.Forms.ToolBarButton
        Me.CTX_NEW = New System.Windows.Forms.ContextMenu
        Me.CTX_QUOT = New System.Windows.Forms.MenuItem
        Me.CTX_RFQ = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.CTX_REQ = New System.Windows.Forms.MenuItem
        Me.CTX_PO2 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.CTX_RF = New System.Windows.Forms.MenuItem
        Me.CTX_DN = New System.Windows.Forms.MenuItem
        Me.TLB_BTN_OPEN = New System.Windows.Forms.ToolBarButton
        Me.TLB_BTN_SAVE = New System.Windows.Forms.ToolBarButton
        Me.TLB_BTN_REFRESH = New System.Windows.Forms.ToolBarButton
        Me.TLB_BTN_PRINT = New System.Windows.Forms.ToolBarButton
        Me.TLB_SEPARATOR0 = New System.Windows.Forms.ToolBarButton
        Me.TLB_BTN_QUOTATIONS = New System.Windows.Forms.ToolBarButton
        Me.TLB_BTN_REQUISITIONS = New System.Windows.Forms.ToolBarButton
        Me.TLB_BTN_RFQ = New System.Windows.Forms.ToolBarButton
        Me.TLB_BTN_PO = New System.Windows.Forms.ToolBarButton
        Me.TLB_BTN_RECEIPT = New System.Windows.Forms.ToolBarButton
        Me.TLB_BTN_DELIVERY = New System.Windows.Forms.ToolBarButton
        Me.TLB_BTN_POStatus = New System.Windows.Forms.ToolBarButton
        Me.TLB_SEPARATOR1 = New System.Windows.Forms.ToolBarButton
        Me.TLB_BTN_CUSTOMERS = New System.Windows.Forms.ToolBarButton
        Me.TLB_BTN_VENDORS = New System.Windows.Forms.ToolBarButton
        Me.TLB_BTN_CONTACTS = New System.Windows.Forms.ToolBarButton
        Me.TLB_BTN_FORWARDAGENTS = New System.Windows.Forms.ToolBarButton
        Me.TLB_BTN_SITES = New System.Windows.Forms.ToolBarButton
        Me.TLB_BTN_STORES = New System.Windows.Forms.ToolBarButton
        Me.TLB_SEPARATOR2 = New System.Windows.Forms.ToolBarButton
        Me.TLB_BTN_PN = New System.Windows.Forms.ToolBarButton
        Me.TLB_SEPARATOR3 = New System.Windows.Forms.ToolBarButton
        Me.TLB_BTN_GENERALDATA = New System.Windows.Forms.ToolBarButton
        Me.TLB_BTN_PERSONNALDATA = New System.Windows.Forms.ToolBarButton
        Me.TLB_BTN_EXCHANGERATE = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.TLB_OPENWEB = New System.Windows.Forms.ToolBarButton
        Me.TLB_BLOCNOTE = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MenuExtender1 = New VelveVik.MenuExtender
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ElementHost1 = New System.Windows.Forms.Integration.ElementHost()
        Me.UsR_RecentDoc1 = New SPM.USR_RecentDoc()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MNU_File2, Me.mnu_rep, Me.MNU_ACCOUNTING, Me.MNU_THIRD, Me.MNU_STOCK, Me.MNU_PARAMETERS, Me.MNU_TOOLS, Me.MNU_WINDOWS, Me.MNU_AIDE, Me.MenuItem3, Me.MenuItem6})
        '
        'MNU_File2
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_File2, True)
        Me.MNU_File2.Index = 0
        Me.MNU_File2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MNU_New, Me.MNU_Open, Me.MenuItem5, Me.MNU_SEP, Me.MNU_Save, Me.MNU_Refresh, Me.MNU_Print, Me.MenuItem7, Me.MNU_Cancel, Me.MNU_Close, Me.MenuItem21, Me.MNU_Disco, Me.MNU_Exit})
        Me.MNU_File2.OwnerDraw = True
        resources.ApplyResources(Me.MNU_File2, "MNU_File2")
        '
        'MNU_New
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_New, True)
        Me.MenuExtender1.SetImage(Me.MNU_New, CType(resources.GetObject("MNU_New.Image"), System.Drawing.Image))
        Me.MNU_New.Index = 0
        Me.MNU_New.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MNU_NewQuotation, Me.MNU_NewRFQ, Me.MenuItem14, Me.MNU_NewReq, Me.MNU_NewPO, Me.MenuItem18, Me.MNU_NewReceipt, Me.MNU_NewDelivery})
        Me.MNU_New.OwnerDraw = True
        resources.ApplyResources(Me.MNU_New, "MNU_New")
        '
        'MNU_NewQuotation
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_NewQuotation, True)
        Me.MNU_NewQuotation.Index = 0
        Me.MNU_NewQuotation.OwnerDraw = True
        resources.ApplyResources(Me.MNU_NewQuotation, "MNU_NewQuotation")
        '
        'MNU_NewRFQ
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_NewRFQ, True)
        Me.MNU_NewRFQ.Index = 1
        Me.MNU_NewRFQ.OwnerDraw = True
        resources.ApplyResources(Me.MNU_NewRFQ, "MNU_NewRFQ")
        '
        'MenuItem14
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem14, True)
        Me.MenuItem14.Index = 2
        Me.MenuItem14.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem14, "MenuItem14")
        '
        'MNU_NewReq
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_NewReq, True)
        Me.MNU_NewReq.Index = 3
        Me.MNU_NewReq.OwnerDraw = True
        resources.ApplyResources(Me.MNU_NewReq, "MNU_NewReq")
        '
        'MNU_NewPO
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_NewPO, True)
        Me.MNU_NewPO.Index = 4
        Me.MNU_NewPO.OwnerDraw = True
        resources.ApplyResources(Me.MNU_NewPO, "MNU_NewPO")
        '
        'MenuItem18
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem18, True)
        Me.MenuItem18.Index = 5
        Me.MenuItem18.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem18, "MenuItem18")
        '
        'MNU_NewReceipt
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_NewReceipt, True)
        Me.MNU_NewReceipt.Index = 6
        Me.MNU_NewReceipt.OwnerDraw = True
        resources.ApplyResources(Me.MNU_NewReceipt, "MNU_NewReceipt")
        '
        'MNU_NewDelivery
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_NewDelivery, True)
        Me.MNU_NewDelivery.Index = 7
        Me.MNU_NewDelivery.OwnerDraw = True
        resources.ApplyResources(Me.MNU_NewDelivery, "MNU_NewDelivery")
        '
        'MNU_Open
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_Open, True)
        Me.MenuExtender1.SetImage(Me.MNU_Open, CType(resources.GetObject("MNU_Open.Image"), System.Drawing.Image))
        Me.MNU_Open.Index = 1
        Me.MNU_Open.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MNU_OpenQuotation, Me.MNU_OpenRFQ, Me.MenuItem26, Me.MNU_OpenReq, Me.MNU_OpenPO, Me.MenuItem29, Me.MNU_OpenReceipt, Me.MNU_OpenDelivery})
        Me.MNU_Open.OwnerDraw = True
        resources.ApplyResources(Me.MNU_Open, "MNU_Open")
        '
        'MNU_OpenQuotation
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_OpenQuotation, True)
        Me.MNU_OpenQuotation.Index = 0
        Me.MNU_OpenQuotation.OwnerDraw = True
        resources.ApplyResources(Me.MNU_OpenQuotation, "MNU_OpenQuotation")
        '
        'MNU_OpenRFQ
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_OpenRFQ, True)
        Me.MNU_OpenRFQ.Index = 1
        Me.MNU_OpenRFQ.OwnerDraw = True
        resources.ApplyResources(Me.MNU_OpenRFQ, "MNU_OpenRFQ")
        '
        'MenuItem26
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem26, True)
        Me.MenuItem26.Index = 2
        Me.MenuItem26.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem26, "MenuItem26")
        '
        'MNU_OpenReq
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_OpenReq, True)
        Me.MNU_OpenReq.Index = 3
        Me.MNU_OpenReq.OwnerDraw = True
        resources.ApplyResources(Me.MNU_OpenReq, "MNU_OpenReq")
        '
        'MNU_OpenPO
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_OpenPO, True)
        Me.MNU_OpenPO.Index = 4
        Me.MNU_OpenPO.OwnerDraw = True
        resources.ApplyResources(Me.MNU_OpenPO, "MNU_OpenPO")
        '
        'MenuItem29
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem29, True)
        Me.MenuItem29.Index = 5
        Me.MenuItem29.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem29, "MenuItem29")
        '
        'MNU_OpenReceipt
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_OpenReceipt, True)
        Me.MNU_OpenReceipt.Index = 6
        Me.MNU_OpenReceipt.OwnerDraw = True
        resources.ApplyResources(Me.MNU_OpenReceipt, "MNU_OpenReceipt")
        '
        'MNU_OpenDelivery
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_OpenDelivery, True)
        Me.MNU_OpenDelivery.Index = 7
        Me.MNU_OpenDelivery.OwnerDraw = True
        resources.ApplyResources(Me.MNU_OpenDelivery, "MNU_OpenDelivery")
        '
        'MenuItem5
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem5, True)
        Me.MenuExtender1.SetImage(Me.MenuItem5, CType(resources.GetObject("MenuItem5.Image"), System.Drawing.Image))
        Me.MenuItem5.Index = 2
        Me.MenuItem5.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MNU_ListQuotation, Me.MNU_ListFRQ, Me.MenuItem13, Me.MNU_ListReq, Me.MNU_ListPO, Me.MenuItem17, Me.MNU_ListReceipt, Me.MNU_ListDelivery})
        Me.MenuItem5.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem5, "MenuItem5")
        '
        'MNU_ListQuotation
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_ListQuotation, True)
        Me.MNU_ListQuotation.Index = 0
        Me.MNU_ListQuotation.OwnerDraw = True
        resources.ApplyResources(Me.MNU_ListQuotation, "MNU_ListQuotation")
        '
        'MNU_ListFRQ
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_ListFRQ, True)
        Me.MNU_ListFRQ.Index = 1
        Me.MNU_ListFRQ.OwnerDraw = True
        resources.ApplyResources(Me.MNU_ListFRQ, "MNU_ListFRQ")
        '
        'MenuItem13
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem13, True)
        Me.MenuItem13.Index = 2
        Me.MenuItem13.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem13, "MenuItem13")
        '
        'MNU_ListReq
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_ListReq, True)
        Me.MNU_ListReq.Index = 3
        Me.MNU_ListReq.OwnerDraw = True
        resources.ApplyResources(Me.MNU_ListReq, "MNU_ListReq")
        '
        'MNU_ListPO
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_ListPO, True)
        Me.MNU_ListPO.Index = 4
        Me.MNU_ListPO.OwnerDraw = True
        resources.ApplyResources(Me.MNU_ListPO, "MNU_ListPO")
        '
        'MenuItem17
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem17, True)
        Me.MenuItem17.Index = 5
        Me.MenuItem17.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem17, "MenuItem17")
        '
        'MNU_ListReceipt
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_ListReceipt, True)
        Me.MNU_ListReceipt.Index = 6
        Me.MNU_ListReceipt.OwnerDraw = True
        resources.ApplyResources(Me.MNU_ListReceipt, "MNU_ListReceipt")
        '
        'MNU_ListDelivery
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_ListDelivery, True)
        Me.MNU_ListDelivery.Index = 7
        Me.MNU_ListDelivery.OwnerDraw = True
        resources.ApplyResources(Me.MNU_ListDelivery, "MNU_ListDelivery")
        '
        'MNU_SEP
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_SEP, True)
        Me.MNU_SEP.Index = 3
        Me.MNU_SEP.OwnerDraw = True
        resources.ApplyResources(Me.MNU_SEP, "MNU_SEP")
        '
        'MNU_Save
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_Save, True)
        Me.MenuExtender1.SetImage(Me.MNU_Save, CType(resources.GetObject("MNU_Save.Image"), System.Drawing.Image))
        Me.MNU_Save.Index = 4
        Me.MNU_Save.OwnerDraw = True
        resources.ApplyResources(Me.MNU_Save, "MNU_Save")
        '
        'MNU_Refresh
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_Refresh, True)
        Me.MenuExtender1.SetImage(Me.MNU_Refresh, CType(resources.GetObject("MNU_Refresh.Image"), System.Drawing.Image))
        Me.MNU_Refresh.Index = 5
        Me.MNU_Refresh.OwnerDraw = True
        resources.ApplyResources(Me.MNU_Refresh, "MNU_Refresh")
        '
        'MNU_Print
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_Print, True)
        Me.MenuExtender1.SetImage(Me.MNU_Print, CType(resources.GetObject("MNU_Print.Image"), System.Drawing.Image))
        Me.MNU_Print.Index = 6
        Me.MNU_Print.OwnerDraw = True
        resources.ApplyResources(Me.MNU_Print, "MNU_Print")
        '
        'MenuItem7
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem7, True)
        Me.MenuItem7.Index = 7
        Me.MenuItem7.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem7, "MenuItem7")
        '
        'MNU_Cancel
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_Cancel, True)
        Me.MenuExtender1.SetImage(Me.MNU_Cancel, CType(resources.GetObject("MNU_Cancel.Image"), System.Drawing.Image))
        Me.MNU_Cancel.Index = 8
        Me.MNU_Cancel.OwnerDraw = True
        resources.ApplyResources(Me.MNU_Cancel, "MNU_Cancel")
        '
        'MNU_Close
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_Close, True)
        Me.MNU_Close.Index = 9
        Me.MNU_Close.OwnerDraw = True
        resources.ApplyResources(Me.MNU_Close, "MNU_Close")
        '
        'MenuItem21
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem21, True)
        Me.MenuItem21.Index = 10
        Me.MenuItem21.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem21, "MenuItem21")
        '
        'MNU_Disco
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_Disco, True)
        Me.MenuExtender1.SetImage(Me.MNU_Disco, CType(resources.GetObject("MNU_Disco.Image"), System.Drawing.Image))
        Me.MNU_Disco.Index = 11
        Me.MNU_Disco.OwnerDraw = True
        resources.ApplyResources(Me.MNU_Disco, "MNU_Disco")
        '
        'MNU_Exit
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_Exit, True)
        Me.MNU_Exit.Index = 12
        Me.MNU_Exit.OwnerDraw = True
        resources.ApplyResources(Me.MNU_Exit, "MNU_Exit")
        '
        'mnu_rep
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_rep, True)
        Me.mnu_rep.Index = 1
        Me.mnu_rep.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_rep_new, Me.mnu_rep_open, Me.mnu_rep_list})
        Me.mnu_rep.OwnerDraw = True
        resources.ApplyResources(Me.mnu_rep, "mnu_rep")
        '
        'mnu_rep_new
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_rep_new, True)
        Me.MenuExtender1.SetImage(Me.mnu_rep_new, CType(resources.GetObject("mnu_rep_new.Image"), System.Drawing.Image))
        Me.mnu_rep_new.Index = 0
        Me.mnu_rep_new.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_rep_newReq, Me.mnu_rep_newRO, Me.MenuItem12, Me.mnu_exc_newFlatClient, Me.mnu_exc_flatClientCost})
        Me.mnu_rep_new.OwnerDraw = True
        resources.ApplyResources(Me.mnu_rep_new, "mnu_rep_new")
        '
        'mnu_rep_newReq
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_rep_newReq, True)
        Me.mnu_rep_newReq.Index = 0
        Me.mnu_rep_newReq.OwnerDraw = True
        resources.ApplyResources(Me.mnu_rep_newReq, "mnu_rep_newReq")
        '
        'mnu_rep_newRO
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_rep_newRO, True)
        Me.mnu_rep_newRO.Index = 1
        Me.mnu_rep_newRO.OwnerDraw = True
        resources.ApplyResources(Me.mnu_rep_newRO, "mnu_rep_newRO")
        '
        'MenuItem12
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem12, True)
        Me.MenuItem12.Index = 2
        Me.MenuItem12.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem12, "MenuItem12")
        '
        'mnu_exc_newFlatClient
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_exc_newFlatClient, True)
        Me.mnu_exc_newFlatClient.Index = 3
        Me.mnu_exc_newFlatClient.OwnerDraw = True
        resources.ApplyResources(Me.mnu_exc_newFlatClient, "mnu_exc_newFlatClient")
        '
        'mnu_exc_flatClientCost
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_exc_flatClientCost, True)
        Me.mnu_exc_flatClientCost.Index = 4
        Me.mnu_exc_flatClientCost.OwnerDraw = True
        resources.ApplyResources(Me.mnu_exc_flatClientCost, "mnu_exc_flatClientCost")
        '
        'mnu_rep_open
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_rep_open, True)
        Me.MenuExtender1.SetImage(Me.mnu_rep_open, CType(resources.GetObject("mnu_rep_open.Image"), System.Drawing.Image))
        Me.mnu_rep_open.Index = 1
        Me.mnu_rep_open.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_rep_openReq, Me.mnu_rep_openRO, Me.MenuItem16, Me.mnu_exc_openExc, Me.mnu_exc_openEO})
        Me.mnu_rep_open.OwnerDraw = True
        resources.ApplyResources(Me.mnu_rep_open, "mnu_rep_open")
        '
        'mnu_rep_openReq
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_rep_openReq, True)
        Me.mnu_rep_openReq.Index = 0
        Me.mnu_rep_openReq.OwnerDraw = True
        resources.ApplyResources(Me.mnu_rep_openReq, "mnu_rep_openReq")
        '
        'mnu_rep_openRO
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_rep_openRO, True)
        Me.mnu_rep_openRO.Index = 1
        Me.mnu_rep_openRO.OwnerDraw = True
        resources.ApplyResources(Me.mnu_rep_openRO, "mnu_rep_openRO")
        '
        'MenuItem16
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem16, True)
        Me.MenuItem16.Index = 2
        Me.MenuItem16.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem16, "MenuItem16")
        '
        'mnu_exc_openExc
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_exc_openExc, True)
        Me.mnu_exc_openExc.Index = 3
        Me.mnu_exc_openExc.OwnerDraw = True
        resources.ApplyResources(Me.mnu_exc_openExc, "mnu_exc_openExc")
        '
        'mnu_exc_openEO
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_exc_openEO, True)
        Me.mnu_exc_openEO.Index = 4
        Me.mnu_exc_openEO.OwnerDraw = True
        resources.ApplyResources(Me.mnu_exc_openEO, "mnu_exc_openEO")
        '
        'mnu_rep_list
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_rep_list, True)
        Me.MenuExtender1.SetImage(Me.mnu_rep_list, CType(resources.GetObject("mnu_rep_list.Image"), System.Drawing.Image))
        Me.mnu_rep_list.Index = 2
        Me.mnu_rep_list.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_rep_listReq, Me.mnu_rep_listRO, Me.MenuItem15, Me.mnu_exc_listFlatClient, Me.mnu_exc_listEO})
        Me.mnu_rep_list.OwnerDraw = True
        resources.ApplyResources(Me.mnu_rep_list, "mnu_rep_list")
        '
        'mnu_rep_listReq
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_rep_listReq, True)
        Me.mnu_rep_listReq.Index = 0
        Me.mnu_rep_listReq.OwnerDraw = True
        resources.ApplyResources(Me.mnu_rep_listReq, "mnu_rep_listReq")
        '
        'mnu_rep_listRO
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_rep_listRO, True)
        Me.mnu_rep_listRO.Index = 1
        Me.mnu_rep_listRO.OwnerDraw = True
        resources.ApplyResources(Me.mnu_rep_listRO, "mnu_rep_listRO")
        '
        'MenuItem15
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem15, True)
        Me.MenuItem15.Index = 2
        Me.MenuItem15.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem15, "MenuItem15")
        '
        'mnu_exc_listFlatClient
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_exc_listFlatClient, True)
        Me.mnu_exc_listFlatClient.Index = 3
        Me.mnu_exc_listFlatClient.OwnerDraw = True
        resources.ApplyResources(Me.mnu_exc_listFlatClient, "mnu_exc_listFlatClient")
        '
        'mnu_exc_listEO
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_exc_listEO, True)
        Me.mnu_exc_listEO.Index = 4
        Me.mnu_exc_listEO.OwnerDraw = True
        resources.ApplyResources(Me.mnu_exc_listEO, "mnu_exc_listEO")
        '
        'MNU_ACCOUNTING
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_ACCOUNTING, True)
        Me.MNU_ACCOUNTING.Index = 2
        Me.MNU_ACCOUNTING.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MNU_ACC_New_Accounting, Me.MenuItem23, Me.MNU_List, Me.ctx_accounting_sep, Me.ctx_accounting_annualBreak, Me.mnu_customer_invoice_status})
        Me.MNU_ACCOUNTING.OwnerDraw = True
        resources.ApplyResources(Me.MNU_ACCOUNTING, "MNU_ACCOUNTING")
        '
        'MNU_ACC_New_Accounting
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_ACC_New_Accounting, True)
        Me.MNU_ACC_New_Accounting.Index = 0
        Me.MNU_ACC_New_Accounting.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MNU_Acc_New_Customer_Invoice, Me.MenuItem61, Me.MNU_New_Vendor_Invoice})
        Me.MNU_ACC_New_Accounting.OwnerDraw = True
        resources.ApplyResources(Me.MNU_ACC_New_Accounting, "MNU_ACC_New_Accounting")
        '
        'MNU_Acc_New_Customer_Invoice
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_Acc_New_Customer_Invoice, True)
        Me.MNU_Acc_New_Customer_Invoice.Index = 0
        Me.MNU_Acc_New_Customer_Invoice.OwnerDraw = True
        resources.ApplyResources(Me.MNU_Acc_New_Customer_Invoice, "MNU_Acc_New_Customer_Invoice")
        '
        'MenuItem61
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem61, True)
        Me.MenuItem61.Index = 1
        Me.MenuItem61.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem61, "MenuItem61")
        '
        'MNU_New_Vendor_Invoice
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_New_Vendor_Invoice, True)
        Me.MNU_New_Vendor_Invoice.Index = 2
        Me.MNU_New_Vendor_Invoice.OwnerDraw = True
        resources.ApplyResources(Me.MNU_New_Vendor_Invoice, "MNU_New_Vendor_Invoice")
        '
        'MenuItem23
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem23, True)
        Me.MenuItem23.Index = 1
        Me.MenuItem23.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem56, Me.MenuItem57, Me.MenuItem60, Me.MenuItem58, Me.MenuItem59})
        Me.MenuItem23.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem23, "MenuItem23")
        '
        'MenuItem56
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem56, True)
        Me.MenuItem56.Index = 0
        Me.MenuItem56.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem56, "MenuItem56")
        '
        'MenuItem57
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem57, True)
        Me.MenuItem57.Index = 1
        Me.MenuItem57.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem57, "MenuItem57")
        '
        'MenuItem60
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem60, True)
        Me.MenuItem60.Index = 2
        Me.MenuItem60.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem60, "MenuItem60")
        '
        'MenuItem58
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem58, True)
        Me.MenuItem58.Index = 3
        Me.MenuItem58.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem58, "MenuItem58")
        '
        'MenuItem59
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem59, True)
        Me.MenuItem59.Index = 4
        Me.MenuItem59.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem59, "MenuItem59")
        '
        'MNU_List
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_List, True)
        Me.MNU_List.Index = 2
        Me.MNU_List.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MNU_Acc_Liste_CustomerInvoice, Me.MNU_Accc_Liste_CustomerCN, Me.MenuItem30, Me.MNU_Acc_Liste_VENDORINVOICE, Me.MNU_Acc_Liste_VendorCN})
        Me.MNU_List.OwnerDraw = True
        resources.ApplyResources(Me.MNU_List, "MNU_List")
        '
        'MNU_Acc_Liste_CustomerInvoice
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_Acc_Liste_CustomerInvoice, True)
        Me.MNU_Acc_Liste_CustomerInvoice.Index = 0
        Me.MNU_Acc_Liste_CustomerInvoice.OwnerDraw = True
        resources.ApplyResources(Me.MNU_Acc_Liste_CustomerInvoice, "MNU_Acc_Liste_CustomerInvoice")
        '
        'MNU_Accc_Liste_CustomerCN
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_Accc_Liste_CustomerCN, True)
        Me.MNU_Accc_Liste_CustomerCN.Index = 1
        Me.MNU_Accc_Liste_CustomerCN.OwnerDraw = True
        resources.ApplyResources(Me.MNU_Accc_Liste_CustomerCN, "MNU_Accc_Liste_CustomerCN")
        '
        'MenuItem30
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem30, True)
        Me.MenuItem30.Index = 2
        Me.MenuItem30.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem30, "MenuItem30")
        '
        'MNU_Acc_Liste_VENDORINVOICE
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_Acc_Liste_VENDORINVOICE, True)
        Me.MNU_Acc_Liste_VENDORINVOICE.Index = 3
        Me.MNU_Acc_Liste_VENDORINVOICE.OwnerDraw = True
        resources.ApplyResources(Me.MNU_Acc_Liste_VENDORINVOICE, "MNU_Acc_Liste_VENDORINVOICE")
        '
        'MNU_Acc_Liste_VendorCN
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_Acc_Liste_VendorCN, True)
        Me.MNU_Acc_Liste_VendorCN.Index = 4
        Me.MNU_Acc_Liste_VendorCN.OwnerDraw = True
        resources.ApplyResources(Me.MNU_Acc_Liste_VendorCN, "MNU_Acc_Liste_VendorCN")
        '
        'ctx_accounting_sep
        '
        Me.MenuExtender1.SetDrawMenu(Me.ctx_accounting_sep, True)
        Me.ctx_accounting_sep.Index = 3
        Me.ctx_accounting_sep.OwnerDraw = True
        resources.ApplyResources(Me.ctx_accounting_sep, "ctx_accounting_sep")
        '
        'ctx_accounting_annualBreak
        '
        Me.MenuExtender1.SetDrawMenu(Me.ctx_accounting_annualBreak, True)
        Me.MenuExtender1.SetImage(Me.ctx_accounting_annualBreak, CType(resources.GetObject("ctx_accounting_annualBreak.Image"), System.Drawing.Image))
        Me.ctx_accounting_annualBreak.Index = 4
        Me.ctx_accounting_annualBreak.OwnerDraw = True
        resources.ApplyResources(Me.ctx_accounting_annualBreak, "ctx_accounting_annualBreak")
        '
        'mnu_customer_invoice_status
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_customer_invoice_status, True)
        Me.MenuExtender1.SetImage(Me.mnu_customer_invoice_status, CType(resources.GetObject("mnu_customer_invoice_status.Image"), System.Drawing.Image))
        Me.mnu_customer_invoice_status.Index = 5
        Me.mnu_customer_invoice_status.OwnerDraw = True
        resources.ApplyResources(Me.mnu_customer_invoice_status, "mnu_customer_invoice_status")
        '
        'MNU_THIRD
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_THIRD, True)
        Me.MNU_THIRD.Index = 3
        Me.MNU_THIRD.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MNU_NEW_THIRD, Me.MenuItem54, Me.MNU_NEW_THIRD_SEPARATOR, Me.MNU_CUSTOMERS, Me.MNU_VENDORS, Me.MNU_CONTACTS, Me.MNU_FORWARDAGENTS, Me.MenuItem27, Me.MNU_SITES, Me.MNU_STORES})
        Me.MNU_THIRD.OwnerDraw = True
        resources.ApplyResources(Me.MNU_THIRD, "MNU_THIRD")
        '
        'MNU_NEW_THIRD
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_NEW_THIRD, True)
        Me.MNU_NEW_THIRD.Index = 0
        Me.MNU_NEW_THIRD.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MNU_NEW_CUSTOMER, Me.MNU_NEW_VENDOR, Me.MNU_NEW_CONTACT, Me.MNU_NEW_FORWARDING_AGENT})
        Me.MNU_NEW_THIRD.OwnerDraw = True
        resources.ApplyResources(Me.MNU_NEW_THIRD, "MNU_NEW_THIRD")
        '
        'MNU_NEW_CUSTOMER
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_NEW_CUSTOMER, True)
        Me.MNU_NEW_CUSTOMER.Index = 0
        Me.MNU_NEW_CUSTOMER.OwnerDraw = True
        resources.ApplyResources(Me.MNU_NEW_CUSTOMER, "MNU_NEW_CUSTOMER")
        '
        'MNU_NEW_VENDOR
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_NEW_VENDOR, True)
        Me.MNU_NEW_VENDOR.Index = 1
        Me.MNU_NEW_VENDOR.OwnerDraw = True
        resources.ApplyResources(Me.MNU_NEW_VENDOR, "MNU_NEW_VENDOR")
        '
        'MNU_NEW_CONTACT
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_NEW_CONTACT, True)
        Me.MNU_NEW_CONTACT.Index = 2
        Me.MNU_NEW_CONTACT.OwnerDraw = True
        resources.ApplyResources(Me.MNU_NEW_CONTACT, "MNU_NEW_CONTACT")
        '
        'MNU_NEW_FORWARDING_AGENT
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_NEW_FORWARDING_AGENT, True)
        Me.MNU_NEW_FORWARDING_AGENT.Index = 3
        Me.MNU_NEW_FORWARDING_AGENT.OwnerDraw = True
        resources.ApplyResources(Me.MNU_NEW_FORWARDING_AGENT, "MNU_NEW_FORWARDING_AGENT")
        '
        'MenuItem54
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem54, True)
        Me.MenuItem54.Index = 1
        Me.MenuItem54.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ctx_open_customer, Me.ctx_open_vendor})
        Me.MenuItem54.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem54, "MenuItem54")
        '
        'ctx_open_customer
        '
        Me.MenuExtender1.SetDrawMenu(Me.ctx_open_customer, True)
        Me.ctx_open_customer.Index = 0
        Me.ctx_open_customer.OwnerDraw = True
        resources.ApplyResources(Me.ctx_open_customer, "ctx_open_customer")
        '
        'ctx_open_vendor
        '
        Me.MenuExtender1.SetDrawMenu(Me.ctx_open_vendor, True)
        Me.ctx_open_vendor.Index = 1
        Me.ctx_open_vendor.OwnerDraw = True
        resources.ApplyResources(Me.ctx_open_vendor, "ctx_open_vendor")
        '
        'MNU_NEW_THIRD_SEPARATOR
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_NEW_THIRD_SEPARATOR, True)
        Me.MNU_NEW_THIRD_SEPARATOR.Index = 2
        Me.MNU_NEW_THIRD_SEPARATOR.OwnerDraw = True
        resources.ApplyResources(Me.MNU_NEW_THIRD_SEPARATOR, "MNU_NEW_THIRD_SEPARATOR")
        '
        'MNU_CUSTOMERS
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_CUSTOMERS, True)
        Me.MenuExtender1.SetImage(Me.MNU_CUSTOMERS, CType(resources.GetObject("MNU_CUSTOMERS.Image"), System.Drawing.Image))
        Me.MNU_CUSTOMERS.Index = 3
        Me.MNU_CUSTOMERS.OwnerDraw = True
        resources.ApplyResources(Me.MNU_CUSTOMERS, "MNU_CUSTOMERS")
        '
        'MNU_VENDORS
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_VENDORS, True)
        Me.MenuExtender1.SetImage(Me.MNU_VENDORS, CType(resources.GetObject("MNU_VENDORS.Image"), System.Drawing.Image))
        Me.MNU_VENDORS.Index = 4
        Me.MNU_VENDORS.OwnerDraw = True
        resources.ApplyResources(Me.MNU_VENDORS, "MNU_VENDORS")
        '
        'MNU_CONTACTS
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_CONTACTS, True)
        Me.MenuExtender1.SetImage(Me.MNU_CONTACTS, CType(resources.GetObject("MNU_CONTACTS.Image"), System.Drawing.Image))
        Me.MNU_CONTACTS.Index = 5
        Me.MNU_CONTACTS.OwnerDraw = True
        resources.ApplyResources(Me.MNU_CONTACTS, "MNU_CONTACTS")
        '
        'MNU_FORWARDAGENTS
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_FORWARDAGENTS, True)
        Me.MenuExtender1.SetImage(Me.MNU_FORWARDAGENTS, CType(resources.GetObject("MNU_FORWARDAGENTS.Image"), System.Drawing.Image))
        Me.MNU_FORWARDAGENTS.Index = 6
        Me.MNU_FORWARDAGENTS.OwnerDraw = True
        resources.ApplyResources(Me.MNU_FORWARDAGENTS, "MNU_FORWARDAGENTS")
        '
        'MenuItem27
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem27, True)
        Me.MenuItem27.Index = 7
        Me.MenuItem27.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem27, "MenuItem27")
        '
        'MNU_SITES
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_SITES, True)
        Me.MenuExtender1.SetImage(Me.MNU_SITES, CType(resources.GetObject("MNU_SITES.Image"), System.Drawing.Image))
        Me.MNU_SITES.Index = 8
        Me.MNU_SITES.OwnerDraw = True
        resources.ApplyResources(Me.MNU_SITES, "MNU_SITES")
        '
        'MNU_STORES
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_STORES, True)
        Me.MenuExtender1.SetImage(Me.MNU_STORES, CType(resources.GetObject("MNU_STORES.Image"), System.Drawing.Image))
        Me.MNU_STORES.Index = 9
        Me.MNU_STORES.OwnerDraw = True
        resources.ApplyResources(Me.MNU_STORES, "MNU_STORES")
        '
        'MNU_STOCK
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_STOCK, True)
        Me.MNU_STOCK.Index = 4
        Me.MNU_STOCK.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MNU_PN, Me.mnu_wo_sep, Me.mnu_PackageReceipt, Me.mnu_rf, Me.MNU_PICKING, Me.mnu_dn, Me.mnu_packingList, Me.MenuItem55, Me.mnu_wo, Me.MenuItem1, Me.MNU_INVENTORY, Me.MNU_PN_PUBLICATION_LIST, Me.MNU_STOCKANALYSIS, Me.MNU_DISCREPANCY, Me.MenuItem10, Me.mnu_binNumberManagement, Me.MenuItem8, Me.ctx_searchVendorFromPN, Me.MenuItem19, Me.MenuItem20})
        Me.MNU_STOCK.OwnerDraw = True
        resources.ApplyResources(Me.MNU_STOCK, "MNU_STOCK")
        '
        'MNU_PN
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_PN, True)
        Me.MNU_PN.Index = 0
        Me.MNU_PN.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MNU_PN_NEW, Me.MNU_PN_OPEN, Me.MNU_PN_LIST})
        Me.MNU_PN.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.MNU_PN, "PN")
        resources.ApplyResources(Me.MNU_PN, "MNU_PN")
        '
        'MNU_PN_NEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_PN_NEW, True)
        Me.MenuExtender1.SetImage(Me.MNU_PN_NEW, CType(resources.GetObject("MNU_PN_NEW.Image"), System.Drawing.Image))
        Me.MNU_PN_NEW.Index = 0
        Me.MNU_PN_NEW.OwnerDraw = True
        resources.ApplyResources(Me.MNU_PN_NEW, "MNU_PN_NEW")
        '
        'MNU_PN_OPEN
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_PN_OPEN, True)
        Me.MenuExtender1.SetImage(Me.MNU_PN_OPEN, CType(resources.GetObject("MNU_PN_OPEN.Image"), System.Drawing.Image))
        Me.MNU_PN_OPEN.Index = 1
        Me.MNU_PN_OPEN.OwnerDraw = True
        resources.ApplyResources(Me.MNU_PN_OPEN, "MNU_PN_OPEN")
        '
        'MNU_PN_LIST
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_PN_LIST, True)
        Me.MenuExtender1.SetImage(Me.MNU_PN_LIST, CType(resources.GetObject("MNU_PN_LIST.Image"), System.Drawing.Image))
        Me.MNU_PN_LIST.Index = 2
        Me.MNU_PN_LIST.OwnerDraw = True
        resources.ApplyResources(Me.MNU_PN_LIST, "MNU_PN_LIST")
        '
        'mnu_wo_sep
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_wo_sep, True)
        Me.mnu_wo_sep.Index = 1
        Me.mnu_wo_sep.OwnerDraw = True
        resources.ApplyResources(Me.mnu_wo_sep, "mnu_wo_sep")
        '
        'mnu_PackageReceipt
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_PackageReceipt, True)
        Me.MenuExtender1.SetImage(Me.mnu_PackageReceipt, CType(resources.GetObject("mnu_PackageReceipt.Image"), System.Drawing.Image))
        Me.mnu_PackageReceipt.Index = 2
        Me.mnu_PackageReceipt.OwnerDraw = True
        resources.ApplyResources(Me.mnu_PackageReceipt, "mnu_PackageReceipt")
        '
        'mnu_rf
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_rf, True)
        Me.MenuExtender1.SetImage(Me.mnu_rf, CType(resources.GetObject("mnu_rf.Image"), System.Drawing.Image))
        Me.mnu_rf.Index = 3
        Me.mnu_rf.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MNU_RF_NEW, Me.MNU_RF_OPEN, Me.MNU_RF_LIST})
        Me.mnu_rf.OwnerDraw = True
        resources.ApplyResources(Me.mnu_rf, "mnu_rf")
        '
        'MNU_RF_NEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_RF_NEW, True)
        Me.MenuExtender1.SetImage(Me.MNU_RF_NEW, CType(resources.GetObject("MNU_RF_NEW.Image"), System.Drawing.Image))
        Me.MNU_RF_NEW.Index = 0
        Me.MNU_RF_NEW.OwnerDraw = True
        resources.ApplyResources(Me.MNU_RF_NEW, "MNU_RF_NEW")
        '
        'MNU_RF_OPEN
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_RF_OPEN, True)
        Me.MenuExtender1.SetImage(Me.MNU_RF_OPEN, CType(resources.GetObject("MNU_RF_OPEN.Image"), System.Drawing.Image))
        Me.MNU_RF_OPEN.Index = 1
        Me.MNU_RF_OPEN.OwnerDraw = True
        resources.ApplyResources(Me.MNU_RF_OPEN, "MNU_RF_OPEN")
        '
        'MNU_RF_LIST
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_RF_LIST, True)
        Me.MenuExtender1.SetImage(Me.MNU_RF_LIST, CType(resources.GetObject("MNU_RF_LIST.Image"), System.Drawing.Image))
        Me.MNU_RF_LIST.Index = 2
        Me.MNU_RF_LIST.OwnerDraw = True
        resources.ApplyResources(Me.MNU_RF_LIST, "MNU_RF_LIST")
        '
        'MNU_PICKING
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_PICKING, True)
        Me.MenuExtender1.SetImage(Me.MNU_PICKING, CType(resources.GetObject("MNU_PICKING.Image"), System.Drawing.Image))
        Me.MNU_PICKING.Index = 4
        Me.MNU_PICKING.OwnerDraw = True
        resources.ApplyResources(Me.MNU_PICKING, "MNU_PICKING")
        '
        'mnu_dn
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_dn, True)
        Me.MenuExtender1.SetImage(Me.mnu_dn, CType(resources.GetObject("mnu_dn.Image"), System.Drawing.Image))
        Me.mnu_dn.Index = 5
        Me.mnu_dn.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MNU_DN_NEW, Me.MNU_DN_OPEN, Me.MNU_DN_LIST})
        Me.mnu_dn.OwnerDraw = True
        resources.ApplyResources(Me.mnu_dn, "mnu_dn")
        '
        'MNU_DN_NEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_DN_NEW, True)
        Me.MenuExtender1.SetImage(Me.MNU_DN_NEW, CType(resources.GetObject("MNU_DN_NEW.Image"), System.Drawing.Image))
        Me.MNU_DN_NEW.Index = 0
        Me.MNU_DN_NEW.OwnerDraw = True
        resources.ApplyResources(Me.MNU_DN_NEW, "MNU_DN_NEW")
        '
        'MNU_DN_OPEN
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_DN_OPEN, True)
        Me.MenuExtender1.SetImage(Me.MNU_DN_OPEN, CType(resources.GetObject("MNU_DN_OPEN.Image"), System.Drawing.Image))
        Me.MNU_DN_OPEN.Index = 1
        Me.MNU_DN_OPEN.OwnerDraw = True
        resources.ApplyResources(Me.MNU_DN_OPEN, "MNU_DN_OPEN")
        '
        'MNU_DN_LIST
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_DN_LIST, True)
        Me.MenuExtender1.SetImage(Me.MNU_DN_LIST, CType(resources.GetObject("MNU_DN_LIST.Image"), System.Drawing.Image))
        Me.MNU_DN_LIST.Index = 2
        Me.MNU_DN_LIST.OwnerDraw = True
        resources.ApplyResources(Me.MNU_DN_LIST, "MNU_DN_LIST")
        '
        'mnu_packingList
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_packingList, True)
        Me.MenuExtender1.SetImage(Me.mnu_packingList, CType(resources.GetObject("mnu_packingList.Image"), System.Drawing.Image))
        Me.mnu_packingList.Index = 6
        Me.mnu_packingList.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MNU_PACKINGLIST_NEW})
        Me.mnu_packingList.OwnerDraw = True
        resources.ApplyResources(Me.mnu_packingList, "mnu_packingList")
        '
        'MNU_PACKINGLIST_NEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_PACKINGLIST_NEW, True)
        Me.MenuExtender1.SetImage(Me.MNU_PACKINGLIST_NEW, CType(resources.GetObject("MNU_PACKINGLIST_NEW.Image"), System.Drawing.Image))
        Me.MNU_PACKINGLIST_NEW.Index = 0
        Me.MNU_PACKINGLIST_NEW.OwnerDraw = True
        resources.ApplyResources(Me.MNU_PACKINGLIST_NEW, "MNU_PACKINGLIST_NEW")
        '
        'MenuItem55
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem55, True)
        Me.MenuItem55.Index = 7
        Me.MenuItem55.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem55, "MenuItem55")
        '
        'mnu_wo
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_wo, True)
        Me.MenuExtender1.SetImage(Me.mnu_wo, CType(resources.GetObject("mnu_wo.Image"), System.Drawing.Image))
        Me.mnu_wo.Index = 8
        Me.mnu_wo.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_wo_new, Me.mnu_wo_open, Me.mnu_wo_list})
        Me.mnu_wo.OwnerDraw = True
        resources.ApplyResources(Me.mnu_wo, "mnu_wo")
        '
        'mnu_wo_new
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_wo_new, True)
        Me.MenuExtender1.SetImage(Me.mnu_wo_new, CType(resources.GetObject("mnu_wo_new.Image"), System.Drawing.Image))
        Me.mnu_wo_new.Index = 0
        Me.mnu_wo_new.OwnerDraw = True
        resources.ApplyResources(Me.mnu_wo_new, "mnu_wo_new")
        '
        'mnu_wo_open
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_wo_open, True)
        Me.MenuExtender1.SetImage(Me.mnu_wo_open, CType(resources.GetObject("mnu_wo_open.Image"), System.Drawing.Image))
        Me.mnu_wo_open.Index = 1
        Me.mnu_wo_open.OwnerDraw = True
        resources.ApplyResources(Me.mnu_wo_open, "mnu_wo_open")
        '
        'mnu_wo_list
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_wo_list, True)
        Me.MenuExtender1.SetImage(Me.mnu_wo_list, CType(resources.GetObject("mnu_wo_list.Image"), System.Drawing.Image))
        Me.mnu_wo_list.Index = 2
        Me.mnu_wo_list.OwnerDraw = True
        resources.ApplyResources(Me.mnu_wo_list, "mnu_wo_list")
        '
        'MenuItem1
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem1, True)
        Me.MenuItem1.Index = 9
        Me.MenuItem1.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem1, "MenuItem1")
        '
        'MNU_INVENTORY
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_INVENTORY, True)
        Me.MenuExtender1.SetImage(Me.MNU_INVENTORY, CType(resources.GetObject("MNU_INVENTORY.Image"), System.Drawing.Image))
        Me.MNU_INVENTORY.Index = 10
        Me.MNU_INVENTORY.OwnerDraw = True
        resources.ApplyResources(Me.MNU_INVENTORY, "MNU_INVENTORY")
        '
        'MNU_PN_PUBLICATION_LIST
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_PN_PUBLICATION_LIST, True)
        Me.MenuExtender1.SetImage(Me.MNU_PN_PUBLICATION_LIST, CType(resources.GetObject("MNU_PN_PUBLICATION_LIST.Image"), System.Drawing.Image))
        Me.MNU_PN_PUBLICATION_LIST.Index = 11
        Me.MNU_PN_PUBLICATION_LIST.OwnerDraw = True
        resources.ApplyResources(Me.MNU_PN_PUBLICATION_LIST, "MNU_PN_PUBLICATION_LIST")
        '
        'MNU_STOCKANALYSIS
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_STOCKANALYSIS, True)
        Me.MenuExtender1.SetImage(Me.MNU_STOCKANALYSIS, CType(resources.GetObject("MNU_STOCKANALYSIS.Image"), System.Drawing.Image))
        Me.MNU_STOCKANALYSIS.Index = 12
        Me.MNU_STOCKANALYSIS.OwnerDraw = True
        resources.ApplyResources(Me.MNU_STOCKANALYSIS, "MNU_STOCKANALYSIS")
        '
        'MNU_DISCREPANCY
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_DISCREPANCY, True)
        Me.MenuExtender1.SetImage(Me.MNU_DISCREPANCY, CType(resources.GetObject("MNU_DISCREPANCY.Image"), System.Drawing.Image))
        Me.MNU_DISCREPANCY.Index = 13
        Me.MNU_DISCREPANCY.OwnerDraw = True
        resources.ApplyResources(Me.MNU_DISCREPANCY, "MNU_DISCREPANCY")
        '
        'MenuItem10
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem10, True)
        Me.MenuItem10.Index = 14
        Me.MenuItem10.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem10, "MenuItem10")
        '
        'mnu_binNumberManagement
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_binNumberManagement, True)
        Me.mnu_binNumberManagement.Index = 15
        Me.mnu_binNumberManagement.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.mnu_binNumberManagement, "BinManager")
        resources.ApplyResources(Me.mnu_binNumberManagement, "mnu_binNumberManagement")
        '
        'MenuItem8
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem8, True)
        Me.MenuExtender1.SetImage(Me.MenuItem8, CType(resources.GetObject("MenuItem8.Image"), System.Drawing.Image))
        Me.MenuItem8.Index = 16
        Me.MenuItem8.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem8, "MenuItem8")
        '
        'ctx_searchVendorFromPN
        '
        Me.MenuExtender1.SetDrawMenu(Me.ctx_searchVendorFromPN, True)
        Me.MenuExtender1.SetImage(Me.ctx_searchVendorFromPN, CType(resources.GetObject("ctx_searchVendorFromPN.Image"), System.Drawing.Image))
        Me.ctx_searchVendorFromPN.Index = 17
        Me.ctx_searchVendorFromPN.OwnerDraw = True
        resources.ApplyResources(Me.ctx_searchVendorFromPN, "ctx_searchVendorFromPN")
        '
        'MenuItem19
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem19, True)
        Me.MenuItem19.Index = 18
        Me.MenuItem19.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem19, "MenuItem19")
        '
        'MenuItem20
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem20, True)
        Me.MenuExtender1.SetImage(Me.MenuItem20, CType(resources.GetObject("MenuItem20.Image"), System.Drawing.Image))
        Me.MenuItem20.Index = 19
        Me.MenuItem20.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem20, "MenuItem20")
        '
        'MNU_PARAMETERS
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_PARAMETERS, True)
        Me.MNU_PARAMETERS.Index = 5
        Me.MNU_PARAMETERS.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_generaldata, Me.mnu_format, Me.MNU_EXCLUSIVITY, Me.MNU_COMPENSATION, Me.MNU_PERSONNAL_DATA, Me.MNU_USER, Me.MenuItem4, Me.MNU_CHANGEPWD, Me.mnu_smtp})
        Me.MNU_PARAMETERS.OwnerDraw = True
        resources.ApplyResources(Me.MNU_PARAMETERS, "MNU_PARAMETERS")
        '
        'mnu_generaldata
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_generaldata, True)
        Me.mnu_generaldata.Index = 0
        Me.mnu_generaldata.OwnerDraw = True
        resources.ApplyResources(Me.mnu_generaldata, "mnu_generaldata")
        '
        'mnu_format
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_format, True)
        Me.MenuExtender1.SetImage(Me.mnu_format, CType(resources.GetObject("mnu_format.Image"), System.Drawing.Image))
        Me.mnu_format.Index = 1
        Me.mnu_format.OwnerDraw = True
        resources.ApplyResources(Me.mnu_format, "mnu_format")
        '
        'MNU_EXCLUSIVITY
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_EXCLUSIVITY, True)
        Me.MenuExtender1.SetImage(Me.MNU_EXCLUSIVITY, CType(resources.GetObject("MNU_EXCLUSIVITY.Image"), System.Drawing.Image))
        Me.MNU_EXCLUSIVITY.Index = 2
        Me.MNU_EXCLUSIVITY.OwnerDraw = True
        resources.ApplyResources(Me.MNU_EXCLUSIVITY, "MNU_EXCLUSIVITY")
        '
        'MNU_COMPENSATION
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_COMPENSATION, True)
        Me.MenuExtender1.SetImage(Me.MNU_COMPENSATION, CType(resources.GetObject("MNU_COMPENSATION.Image"), System.Drawing.Image))
        Me.MNU_COMPENSATION.Index = 3
        Me.MNU_COMPENSATION.OwnerDraw = True
        resources.ApplyResources(Me.MNU_COMPENSATION, "MNU_COMPENSATION")
        '
        'MNU_PERSONNAL_DATA
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_PERSONNAL_DATA, True)
        Me.MNU_PERSONNAL_DATA.Index = 4
        Me.MNU_PERSONNAL_DATA.OwnerDraw = True
        resources.ApplyResources(Me.MNU_PERSONNAL_DATA, "MNU_PERSONNAL_DATA")
        Me.MenuExtender1.SetTag(Me.MNU_PERSONNAL_DATA, "PrefPerso")
        '
        'MNU_USER
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_USER, True)
        Me.MenuExtender1.SetImage(Me.MNU_USER, CType(resources.GetObject("MNU_USER.Image"), System.Drawing.Image))
        Me.MNU_USER.Index = 5
        Me.MNU_USER.OwnerDraw = True
        resources.ApplyResources(Me.MNU_USER, "MNU_USER")
        '
        'MenuItem4
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem4, True)
        Me.MenuItem4.Index = 6
        Me.MenuItem4.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem4, "MenuItem4")
        '
        'MNU_CHANGEPWD
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_CHANGEPWD, True)
        Me.MNU_CHANGEPWD.Index = 7
        Me.MNU_CHANGEPWD.OwnerDraw = True
        resources.ApplyResources(Me.MNU_CHANGEPWD, "MNU_CHANGEPWD")
        '
        'mnu_smtp
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_smtp, True)
        Me.mnu_smtp.Index = 8
        Me.mnu_smtp.OwnerDraw = True
        resources.ApplyResources(Me.mnu_smtp, "mnu_smtp")
        '
        'MNU_TOOLS
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_TOOLS, True)
        Me.MNU_TOOLS.Index = 6
        Me.MNU_TOOLS.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MNU_CURRENCYCONVERT, Me.MenuItem2, Me.CTXMNU_QUERIES, Me.MNU_STATISTICS, Me.MNU_KitBuilder, Me.MNU_POStatus, Me.MNU_REMINDER, Me.mnu_barometer, Me.mnu_vendorCertifications, Me.MenuItem24, Me.mnu_pnimport, Me.mnu_pricelistimport, Me.mnu_stockimport, Me.mnu_BCE_ExchangeRatesImport, Me.MNU_EXCHANGERATE})
        Me.MNU_TOOLS.OwnerDraw = True
        resources.ApplyResources(Me.MNU_TOOLS, "MNU_TOOLS")
        '
        'MNU_CURRENCYCONVERT
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_CURRENCYCONVERT, True)
        Me.MNU_CURRENCYCONVERT.Index = 0
        Me.MNU_CURRENCYCONVERT.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.MNU_CURRENCYCONVERT, "CurrencyConversion")
        resources.ApplyResources(Me.MNU_CURRENCYCONVERT, "MNU_CURRENCYCONVERT")
        '
        'MenuItem2
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem2, True)
        Me.MenuItem2.Index = 1
        Me.MenuItem2.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem2, "MenuItem2")
        '
        'CTXMNU_QUERIES
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUERIES, True)
        Me.CTXMNU_QUERIES.Index = 2
        Me.CTXMNU_QUERIES.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_QUERIES, "CTXMNU_QUERIES")
        '
        'MNU_STATISTICS
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_STATISTICS, True)
        Me.MenuExtender1.SetImage(Me.MNU_STATISTICS, CType(resources.GetObject("MNU_STATISTICS.Image"), System.Drawing.Image))
        Me.MNU_STATISTICS.Index = 3
        Me.MNU_STATISTICS.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_statistics_process, Me.MenuItem45, Me.mnu_statistics_vendor, Me.MenuItem25, Me.MenuItem22})
        Me.MNU_STATISTICS.OwnerDraw = True
        resources.ApplyResources(Me.MNU_STATISTICS, "MNU_STATISTICS")
        '
        'mnu_statistics_process
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_statistics_process, True)
        Me.MenuExtender1.SetImage(Me.mnu_statistics_process, CType(resources.GetObject("mnu_statistics_process.Image"), System.Drawing.Image))
        Me.mnu_statistics_process.Index = 0
        Me.mnu_statistics_process.OwnerDraw = True
        resources.ApplyResources(Me.mnu_statistics_process, "mnu_statistics_process")
        '
        'MenuItem45
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem45, True)
        Me.MenuExtender1.SetImage(Me.MenuItem45, CType(resources.GetObject("MenuItem45.Image"), System.Drawing.Image))
        Me.MenuItem45.Index = 1
        Me.MenuItem45.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem45, "MenuItem45")
        '
        'mnu_statistics_vendor
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_statistics_vendor, True)
        Me.MenuExtender1.SetImage(Me.mnu_statistics_vendor, CType(resources.GetObject("mnu_statistics_vendor.Image"), System.Drawing.Image))
        Me.mnu_statistics_vendor.Index = 2
        Me.mnu_statistics_vendor.OwnerDraw = True
        resources.ApplyResources(Me.mnu_statistics_vendor, "mnu_statistics_vendor")
        '
        'MenuItem25
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem25, True)
        Me.MenuExtender1.SetImage(Me.MenuItem25, CType(resources.GetObject("MenuItem25.Image"), System.Drawing.Image))
        Me.MenuItem25.Index = 3
        Me.MenuItem25.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem46, Me.MenuItem47, Me.MenuItem32, Me.MenuItem33, Me.MenuItem28, Me.MenuItem34, Me.MenuItem44, Me.MenuItem35, Me.MenuItem50})
        Me.MenuItem25.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem25, "MenuItem25")
        '
        'MenuItem46
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem46, True)
        Me.MenuItem46.Index = 0
        Me.MenuItem46.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem48, Me.MenuItem49})
        Me.MenuItem46.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem46, "MenuItem46")
        '
        'MenuItem48
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem48, True)
        Me.MenuItem48.Index = 0
        Me.MenuItem48.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem48, "MenuItem48")
        '
        'MenuItem49
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem49, True)
        Me.MenuItem49.Index = 1
        Me.MenuItem49.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem49, "MenuItem49")
        '
        'MenuItem47
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem47, True)
        Me.MenuItem47.Index = 1
        Me.MenuItem47.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem47, "MenuItem47")
        '
        'MenuItem32
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem32, True)
        Me.MenuItem32.Index = 2
        Me.MenuItem32.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem36, Me.MenuItem37})
        Me.MenuItem32.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem32, "MenuItem32")
        '
        'MenuItem36
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem36, True)
        Me.MenuItem36.Index = 0
        Me.MenuItem36.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem36, "MenuItem36")
        '
        'MenuItem37
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem37, True)
        Me.MenuItem37.Index = 1
        Me.MenuItem37.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem37, "MenuItem37")
        '
        'MenuItem33
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem33, True)
        Me.MenuItem33.Index = 3
        Me.MenuItem33.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem38, Me.MenuItem39})
        Me.MenuItem33.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem33, "MenuItem33")
        '
        'MenuItem38
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem38, True)
        Me.MenuItem38.Index = 0
        Me.MenuItem38.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem38, "MenuItem38")
        '
        'MenuItem39
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem39, True)
        Me.MenuItem39.Index = 1
        Me.MenuItem39.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem39, "MenuItem39")
        '
        'MenuItem28
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem28, True)
        Me.MenuItem28.Index = 4
        Me.MenuItem28.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem31, Me.mnu_supplierLeadtimeAnalysis})
        Me.MenuItem28.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem28, "MenuItem28")
        '
        'MenuItem31
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem31, True)
        Me.MenuItem31.Index = 0
        Me.MenuItem31.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem31, "MenuItem31")
        '
        'mnu_supplierLeadtimeAnalysis
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_supplierLeadtimeAnalysis, True)
        Me.mnu_supplierLeadtimeAnalysis.Index = 1
        Me.mnu_supplierLeadtimeAnalysis.OwnerDraw = True
        resources.ApplyResources(Me.mnu_supplierLeadtimeAnalysis, "mnu_supplierLeadtimeAnalysis")
        '
        'MenuItem34
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem34, True)
        Me.MenuItem34.Index = 5
        Me.MenuItem34.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem40, Me.MenuItem41})
        Me.MenuItem34.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem34, "MenuItem34")
        '
        'MenuItem40
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem40, True)
        Me.MenuItem40.Index = 0
        Me.MenuItem40.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem40, "MenuItem40")
        '
        'MenuItem41
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem41, True)
        Me.MenuItem41.Index = 1
        Me.MenuItem41.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem41, "MenuItem41")
        '
        'MenuItem44
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem44, True)
        Me.MenuItem44.Index = 6
        Me.MenuItem44.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem44, "MenuItem44")
        '
        'MenuItem35
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem35, True)
        Me.MenuItem35.Index = 7
        Me.MenuItem35.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem42, Me.MenuItem43})
        Me.MenuItem35.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem35, "MenuItem35")
        '
        'MenuItem42
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem42, True)
        Me.MenuItem42.Index = 0
        Me.MenuItem42.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem42, "MenuItem42")
        '
        'MenuItem43
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem43, True)
        Me.MenuItem43.Index = 1
        Me.MenuItem43.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem43, "MenuItem43")
        '
        'MenuItem50
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem50, True)
        Me.MenuItem50.Index = 8
        Me.MenuItem50.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem51, Me.MenuItem52})
        Me.MenuItem50.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem50, "MenuItem50")
        '
        'MenuItem51
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem51, True)
        Me.MenuItem51.Index = 0
        Me.MenuItem51.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem51, "MenuItem51")
        '
        'MenuItem52
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem52, True)
        Me.MenuItem52.Index = 1
        Me.MenuItem52.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem52, "MenuItem52")
        '
        'MenuItem22
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem22, True)
        Me.MenuExtender1.SetImage(Me.MenuItem22, CType(resources.GetObject("MenuItem22.Image"), System.Drawing.Image))
        Me.MenuItem22.Index = 4
        Me.MenuItem22.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem22, "MenuItem22")
        '
        'MNU_KitBuilder
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_KitBuilder, True)
        Me.MNU_KitBuilder.Index = 4
        Me.MNU_KitBuilder.OwnerDraw = True
        resources.ApplyResources(Me.MNU_KitBuilder, "MNU_KitBuilder")
        '
        'MNU_POStatus
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_POStatus, True)
        Me.MNU_POStatus.Index = 5
        Me.MNU_POStatus.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.MNU_POStatus, "POStatus")
        resources.ApplyResources(Me.MNU_POStatus, "MNU_POStatus")
        '
        'MNU_REMINDER
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_REMINDER, True)
        Me.MenuExtender1.SetImage(Me.MNU_REMINDER, CType(resources.GetObject("MNU_REMINDER.Image"), System.Drawing.Image))
        Me.MNU_REMINDER.Index = 6
        Me.MNU_REMINDER.OwnerDraw = True
        resources.ApplyResources(Me.MNU_REMINDER, "MNU_REMINDER")
        '
        'mnu_barometer
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_barometer, True)
        Me.mnu_barometer.Index = 7
        Me.mnu_barometer.OwnerDraw = True
        resources.ApplyResources(Me.mnu_barometer, "mnu_barometer")
        '
        'mnu_vendorCertifications
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_vendorCertifications, True)
        Me.mnu_vendorCertifications.Index = 8
        Me.mnu_vendorCertifications.OwnerDraw = True
        resources.ApplyResources(Me.mnu_vendorCertifications, "mnu_vendorCertifications")
        '
        'MenuItem24
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem24, True)
        Me.MenuItem24.Index = 9
        Me.MenuItem24.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem24, "MenuItem24")
        '
        'mnu_pnimport
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_pnimport, True)
        Me.mnu_pnimport.Index = 10
        Me.mnu_pnimport.OwnerDraw = True
        resources.ApplyResources(Me.mnu_pnimport, "mnu_pnimport")
        '
        'mnu_pricelistimport
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_pricelistimport, True)
        Me.mnu_pricelistimport.Index = 11
        Me.mnu_pricelistimport.OwnerDraw = True
        resources.ApplyResources(Me.mnu_pricelistimport, "mnu_pricelistimport")
        '
        'mnu_stockimport
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_stockimport, True)
        Me.mnu_stockimport.Index = 12
        Me.mnu_stockimport.OwnerDraw = True
        resources.ApplyResources(Me.mnu_stockimport, "mnu_stockimport")
        '
        'mnu_BCE_ExchangeRatesImport
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_BCE_ExchangeRatesImport, True)
        Me.mnu_BCE_ExchangeRatesImport.Index = 13
        Me.mnu_BCE_ExchangeRatesImport.OwnerDraw = True
        resources.ApplyResources(Me.mnu_BCE_ExchangeRatesImport, "mnu_BCE_ExchangeRatesImport")
        '
        'MNU_EXCHANGERATE
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_EXCHANGERATE, True)
        Me.MNU_EXCHANGERATE.Index = 14
        Me.MNU_EXCHANGERATE.OwnerDraw = True
        resources.ApplyResources(Me.MNU_EXCHANGERATE, "MNU_EXCHANGERATE")
        '
        'MNU_WINDOWS
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_WINDOWS, True)
        Me.MNU_WINDOWS.Index = 7
        Me.MNU_WINDOWS.MdiList = True
        Me.MNU_WINDOWS.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MNU_CASCADE, Me.MNU_TILE, Me.MNU_MENU, Me.MNU_RECENT_DOC, Me.MNU_CLOSE_ALL})
        Me.MNU_WINDOWS.OwnerDraw = True
        resources.ApplyResources(Me.MNU_WINDOWS, "MNU_WINDOWS")
        '
        'MNU_CASCADE
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_CASCADE, True)
        Me.MNU_CASCADE.Index = 0
        Me.MNU_CASCADE.OwnerDraw = True
        resources.ApplyResources(Me.MNU_CASCADE, "MNU_CASCADE")
        '
        'MNU_TILE
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_TILE, True)
        Me.MNU_TILE.Index = 1
        Me.MNU_TILE.OwnerDraw = True
        resources.ApplyResources(Me.MNU_TILE, "MNU_TILE")
        '
        'MNU_MENU
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_MENU, True)
        Me.MNU_MENU.Index = 2
        Me.MNU_MENU.OwnerDraw = True
        Me.MNU_MENU.RadioCheck = True
        resources.ApplyResources(Me.MNU_MENU, "MNU_MENU")
        '
        'MNU_RECENT_DOC
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_RECENT_DOC, True)
        Me.MNU_RECENT_DOC.Index = 3
        Me.MNU_RECENT_DOC.OwnerDraw = True
        Me.MNU_RECENT_DOC.RadioCheck = True
        resources.ApplyResources(Me.MNU_RECENT_DOC, "MNU_RECENT_DOC")
        '
        'MNU_CLOSE_ALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_CLOSE_ALL, True)
        Me.MenuExtender1.SetImage(Me.MNU_CLOSE_ALL, CType(resources.GetObject("MNU_CLOSE_ALL.Image"), System.Drawing.Image))
        Me.MNU_CLOSE_ALL.Index = 4
        Me.MNU_CLOSE_ALL.OwnerDraw = True
        resources.ApplyResources(Me.MNU_CLOSE_ALL, "MNU_CLOSE_ALL")
        '
        'MNU_AIDE
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_AIDE, True)
        Me.MNU_AIDE.Index = 8
        Me.MNU_AIDE.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MNU_HELP, Me.MNU_ShortCuts, Me.MNU_APROPOS, Me.MNU_TESTBANDEPASSANTE, Me.ctxmnu_testcachelan, Me.mnu_telemaintenance, Me.MNU_LICENCE})
        Me.MNU_AIDE.OwnerDraw = True
        resources.ApplyResources(Me.MNU_AIDE, "MNU_AIDE")
        '
        'MNU_HELP
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_HELP, True)
        Me.MNU_HELP.Index = 0
        Me.MNU_HELP.OwnerDraw = True
        resources.ApplyResources(Me.MNU_HELP, "MNU_HELP")
        Me.MenuExtender1.SetTag(Me.MNU_HELP, "Help")
        '
        'MNU_ShortCuts
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_ShortCuts, True)
        Me.MNU_ShortCuts.Index = 1
        Me.MNU_ShortCuts.OwnerDraw = True
        resources.ApplyResources(Me.MNU_ShortCuts, "MNU_ShortCuts")
        '
        'MNU_APROPOS
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_APROPOS, True)
        Me.MNU_APROPOS.Index = 2
        Me.MNU_APROPOS.OwnerDraw = True
        resources.ApplyResources(Me.MNU_APROPOS, "MNU_APROPOS")
        '
        'MNU_TESTBANDEPASSANTE
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_TESTBANDEPASSANTE, True)
        Me.MNU_TESTBANDEPASSANTE.Index = 3
        Me.MNU_TESTBANDEPASSANTE.OwnerDraw = True
        resources.ApplyResources(Me.MNU_TESTBANDEPASSANTE, "MNU_TESTBANDEPASSANTE")
        '
        'ctxmnu_testcachelan
        '
        Me.MenuExtender1.SetDrawMenu(Me.ctxmnu_testcachelan, True)
        Me.ctxmnu_testcachelan.Index = 4
        Me.ctxmnu_testcachelan.OwnerDraw = True
        resources.ApplyResources(Me.ctxmnu_testcachelan, "ctxmnu_testcachelan")
        '
        'mnu_telemaintenance
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_telemaintenance, True)
        Me.mnu_telemaintenance.Index = 5
        Me.mnu_telemaintenance.OwnerDraw = True
        resources.ApplyResources(Me.mnu_telemaintenance, "mnu_telemaintenance")
        '
        'MNU_LICENCE
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_LICENCE, True)
        Me.MNU_LICENCE.Index = 6
        Me.MNU_LICENCE.OwnerDraw = True
        resources.ApplyResources(Me.MNU_LICENCE, "MNU_LICENCE")
        '
        'MenuItem3
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem3, True)
        Me.MenuItem3.Index = 9
        Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MNU_WoNew, Me.MNU_WoExisting, Me.MNU_TestPOStatus})
        Me.MenuItem3.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem3, "MenuItem3")
        '
        'MNU_WoNew
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_WoNew, True)
        Me.MNU_WoNew.Index = 0
        Me.MNU_WoNew.OwnerDraw = True
        resources.ApplyResources(Me.MNU_WoNew, "MNU_WoNew")
        '
        'MNU_WoExisting
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_WoExisting, True)
        Me.MNU_WoExisting.Index = 1
        Me.MNU_WoExisting.OwnerDraw = True
        resources.ApplyResources(Me.MNU_WoExisting, "MNU_WoExisting")
        '
        'MNU_TestPOStatus
        '
        Me.MenuExtender1.SetDrawMenu(Me.MNU_TestPOStatus, True)
        Me.MNU_TestPOStatus.Index = 2
        Me.MNU_TestPOStatus.OwnerDraw = True
        resources.ApplyResources(Me.MNU_TestPOStatus, "MNU_TestPOStatus")
        '
        'MenuItem6
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem6, True)
        Me.MenuItem6.Index = 10
        Me.MenuItem6.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_sendmessage, Me.MenuItem53})
        Me.MenuItem6.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem6, "MenuItem6")
        '
        'mnu_sendmessage
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_sendmessage, True)
        Me.mnu_sendmessage.Index = 0
        Me.mnu_sendmessage.OwnerDraw = True
        resources.ApplyResources(Me.mnu_sendmessage, "mnu_sendmessage")
        '
        'MenuItem53
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem53, True)
        Me.MenuItem53.Index = 1
        Me.MenuItem53.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem53, "MenuItem53")
        '
        'TLB_TOOLBAR
        '
        resources.ApplyResources(Me.TLB_TOOLBAR, "TLB_TOOLBAR")
        Me.TLB_TOOLBAR.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TLB_BTN_NEW, Me.TLB_BTN_OPEN, Me.TLB_BTN_SAVE, Me.TLB_BTN_REFRESH, Me.TLB_BTN_PRINT, Me.TLB_SEPARATOR0, Me.TLB_BTN_QUOTATIONS, Me.TLB_BTN_REQUISITIONS, Me.TLB_BTN_RFQ, Me.TLB_BTN_PO, Me.TLB_BTN_RECEIPT, Me.TLB_BTN_DELIVERY, Me.TLB_BTN_POStatus, Me.TLB_SEPARATOR1, Me.TLB_BTN_CUSTOMERS, Me.TLB_BTN_VENDORS, Me.TLB_BTN_CONTACTS, Me.TLB_BTN_FORWARDAGENTS, Me.TLB_BTN_SITES, Me.TLB_BTN_STORES, Me.TLB_SEPARATOR2, Me.TLB_BTN_PN, Me.TLB_SEPARATOR3, Me.TLB_BTN_GENERALDATA, Me.TLB_BTN_PERSONNALDATA, Me.TLB_BTN_EXCHANGERATE, Me.ToolBarButton1, Me.TLB_OPENWEB, Me.TLB_BLOCNOTE})
        Me.TLB_TOOLBAR.ImageList = Me.ImageList1
        Me.TLB_TOOLBAR.Name = "TLB_TOOLBAR"
        '
        'TLB_BTN_NEW
        '
        Me.TLB_BTN_NEW.DropDownMenu = Me.CTX_NEW
        resources.ApplyResources(Me.TLB_BTN_NEW, "TLB_BTN_NEW")
        Me.TLB_BTN_NEW.Name = "TLB_BTN_NEW"
        Me.TLB_BTN_NEW.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        '
        'CTX_NEW
        '
        Me.CTX_NEW.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTX_QUOT, Me.CTX_RFQ, Me.MenuItem9, Me.CTX_REQ, Me.CTX_PO2, Me.MenuItem11, Me.CTX_RF, Me.CTX_DN})
        '
        'CTX_QUOT
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTX_QUOT, True)
        Me.CTX_QUOT.Index = 0
        Me.CTX_QUOT.OwnerDraw = True
        resources.ApplyResources(Me.CTX_QUOT, "CTX_QUOT")
        '
        'CTX_RFQ
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTX_RFQ, True)
        Me.CTX_RFQ.Index = 1
        Me.CTX_RFQ.OwnerDraw = True
        resources.ApplyResources(Me.CTX_RFQ, "CTX_RFQ")
        '
        'MenuItem9
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem9, True)
        Me.MenuItem9.Index = 2
        Me.MenuItem9.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem9, "MenuItem9")
        '
        'CTX_REQ
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTX_REQ, True)
        Me.CTX_REQ.Index = 3
        Me.CTX_REQ.OwnerDraw = True
        resources.ApplyResources(Me.CTX_REQ, "CTX_REQ")
        '
        'CTX_PO2
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTX_PO2, True)
        Me.CTX_PO2.Index = 4
        Me.CTX_PO2.OwnerDraw = True
        resources.ApplyResources(Me.CTX_PO2, "CTX_PO2")
        '
        'MenuItem11
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem11, True)
        Me.MenuItem11.Index = 5
        Me.MenuItem11.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem11, "MenuItem11")
        '
        'CTX_RF
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTX_RF, True)
        Me.CTX_RF.Index = 6
        Me.CTX_RF.OwnerDraw = True
        resources.ApplyResources(Me.CTX_RF, "CTX_RF")
        '
        'CTX_DN
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTX_DN, True)
        Me.CTX_DN.Index = 7
        Me.CTX_DN.OwnerDraw = True
        resources.ApplyResources(Me.CTX_DN, "CTX_DN")
        '
        'TLB_BTN_OPEN
        '
        resources.ApplyResources(Me.TLB_BTN_OPEN, "TLB_BTN_OPEN")
        Me.TLB_BTN_OPEN.Name = "TLB_BTN_OPEN"
        '
        'TLB_BTN_SAVE
        '
        resources.ApplyResources(Me.TLB_BTN_SAVE, "TLB_BTN_SAVE")
        Me.TLB_BTN_SAVE.Name = "TLB_BTN_SAVE"
        '
        'TLB_BTN_REFRESH
        '
        resources.ApplyResources(Me.TLB_BTN_REFRESH, "TLB_BTN_REFRESH")
        Me.TLB_BTN_REFRESH.Name = "TLB_BTN_REFRESH"
        '
        'TLB_BTN_PRINT
        '
        resources.ApplyResources(Me.TLB_BTN_PRINT, "TLB_BTN_PRINT")
        Me.TLB_BTN_PRINT.Name = "TLB_BTN_PRINT"
        '
        'TLB_SEPARATOR0
        '
        Me.TLB_SEPARATOR0.Name = "TLB_SEPARATOR0"
        Me.TLB_SEPARATOR0.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TLB_BTN_QUOTATIONS
        '
        resources.ApplyResources(Me.TLB_BTN_QUOTATIONS, "TLB_BTN_QUOTATIONS")
        Me.TLB_BTN_QUOTATIONS.Name = "TLB_BTN_QUOTATIONS"
        '
        'TLB_BTN_REQUISITIONS
        '
        resources.ApplyResources(Me.TLB_BTN_REQUISITIONS, "TLB_BTN_REQUISITIONS")
        Me.TLB_BTN_REQUISITIONS.Name = "TLB_BTN_REQUISITIONS"
        '
        'TLB_BTN_RFQ
        '
        resources.ApplyResources(Me.TLB_BTN_RFQ, "TLB_BTN_RFQ")
        Me.TLB_BTN_RFQ.Name = "TLB_BTN_RFQ"
        '
        'TLB_BTN_PO
        '
        resources.ApplyResources(Me.TLB_BTN_PO, "TLB_BTN_PO")
        Me.TLB_BTN_PO.Name = "TLB_BTN_PO"
        '
        'TLB_BTN_RECEIPT
        '
        resources.ApplyResources(Me.TLB_BTN_RECEIPT, "TLB_BTN_RECEIPT")
        Me.TLB_BTN_RECEIPT.Name = "TLB_BTN_RECEIPT"
        '
        'TLB_BTN_DELIVERY
        '
        resources.ApplyResources(Me.TLB_BTN_DELIVERY, "TLB_BTN_DELIVERY")
        Me.TLB_BTN_DELIVERY.Name = "TLB_BTN_DELIVERY"
        '
        'TLB_BTN_POStatus
        '
        resources.ApplyResources(Me.TLB_BTN_POStatus, "TLB_BTN_POStatus")
        Me.TLB_BTN_POStatus.Name = "TLB_BTN_POStatus"
        '
        'TLB_SEPARATOR1
        '
        Me.TLB_SEPARATOR1.Name = "TLB_SEPARATOR1"
        Me.TLB_SEPARATOR1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TLB_BTN_CUSTOMERS
        '
        resources.ApplyResources(Me.TLB_BTN_CUSTOMERS, "TLB_BTN_CUSTOMERS")
        Me.TLB_BTN_CUSTOMERS.Name = "TLB_BTN_CUSTOMERS"
        '
        'TLB_BTN_VENDORS
        '
        resources.ApplyResources(Me.TLB_BTN_VENDORS, "TLB_BTN_VENDORS")
        Me.TLB_BTN_VENDORS.Name = "TLB_BTN_VENDORS"
        '
        'TLB_BTN_CONTACTS
        '
        resources.ApplyResources(Me.TLB_BTN_CONTACTS, "TLB_BTN_CONTACTS")
        Me.TLB_BTN_CONTACTS.Name = "TLB_BTN_CONTACTS"
        '
        'TLB_BTN_FORWARDAGENTS
        '
        resources.ApplyResources(Me.TLB_BTN_FORWARDAGENTS, "TLB_BTN_FORWARDAGENTS")
        Me.TLB_BTN_FORWARDAGENTS.Name = "TLB_BTN_FORWARDAGENTS"
        '
        'TLB_BTN_SITES
        '
        resources.ApplyResources(Me.TLB_BTN_SITES, "TLB_BTN_SITES")
        Me.TLB_BTN_SITES.Name = "TLB_BTN_SITES"
        '
        'TLB_BTN_STORES
        '
        resources.ApplyResources(Me.TLB_BTN_STORES, "TLB_BTN_STORES")
        Me.TLB_BTN_STORES.Name = "TLB_BTN_STORES"
        '
        'TLB_SEPARATOR2
        '
        Me.TLB_SEPARATOR2.Name = "TLB_SEPARATOR2"
        Me.TLB_SEPARATOR2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TLB_BTN_PN
        '
        resources.ApplyResources(Me.TLB_BTN_PN, "TLB_BTN_PN")
        Me.TLB_BTN_PN.Name = "TLB_BTN_PN"
        '
        'TLB_SEPARATOR3
        '
        Me.TLB_SEPARATOR3.Name = "TLB_SEPARATOR3"
        Me.TLB_SEPARATOR3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TLB_BTN_GENERALDATA
        '
        resources.ApplyResources(Me.TLB_BTN_GENERALDATA, "TLB_BTN_GENERALDATA")
        Me.TLB_BTN_GENERALDATA.Name = "TLB_BTN_GENERALDATA"
        '
        'TLB_BTN_PERSONNALDATA
        '
        resources.ApplyResources(Me.TLB_BTN_PERSONNALDATA, "TLB_BTN_PERSONNALDATA")
        Me.TLB_BTN_PERSONNALDATA.Name = "TLB_BTN_PERSONNALDATA"
        '
        'TLB_BTN_EXCHANGERATE
        '
        resources.ApplyResources(Me.TLB_BTN_EXCHANGERATE, "TLB_BTN_EXCHANGERATE")
        Me.TLB_BTN_EXCHANGERATE.Name = "TLB_BTN_EXCHANGERATE"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TLB_OPENWEB
        '
        resources.ApplyResources(Me.TLB_OPENWEB, "TLB_OPENWEB")
        Me.TLB_OPENWEB.Name = "TLB_OPENWEB"
        '
        'TLB_BLOCNOTE
        '
        resources.ApplyResources(Me.TLB_BLOCNOTE, "TLB_BLOCNOTE")
        Me.TLB_BLOCNOTE.Name = "TLB_BLOCNOTE"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "calculator_24 copy.bmp")
        Me.ImageList1.Images.SetKeyName(3, "PN64 copie.bmp")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "truck_24 copie.bmp")
        Me.ImageList1.Images.SetKeyName(8, "house_24 copie.bmp")
        Me.ImageList1.Images.SetKeyName(9, "avalabity_24 copie.bmp")
        Me.ImageList1.Images.SetKeyName(10, "QTN24 copie.bmp")
        Me.ImageList1.Images.SetKeyName(11, "REQ24 copie.bmp")
        Me.ImageList1.Images.SetKeyName(12, "RFQ24 copie.bmp")
        Me.ImageList1.Images.SetKeyName(13, "PO24 copie.bmp")
        Me.ImageList1.Images.SetKeyName(14, "Receipt24 copie.bmp")
        Me.ImageList1.Images.SetKeyName(15, "Delivery24 copie.bmp")
        Me.ImageList1.Images.SetKeyName(16, "new copie.bmp")
        Me.ImageList1.Images.SetKeyName(17, "Open copie.bmp")
        Me.ImageList1.Images.SetKeyName(18, "Save copie.bmp")
        Me.ImageList1.Images.SetKeyName(19, "")
        Me.ImageList1.Images.SetKeyName(20, "Print copie.bmp")
        Me.ImageList1.Images.SetKeyName(21, "send_receive_config_24 copie.bmp")
        Me.ImageList1.Images.SetKeyName(22, "world_24 copie.png")
        Me.ImageList1.Images.SetKeyName(23, "attachment_2_write_24 copie.png")
        '
        'MenuExtender1
        '
        Me.MenuExtender1.FocusColor2 = System.Drawing.Color.LightSteelBlue
        Me.MenuExtender1.FocusType = CType(1, VelveVik.MenuExtender.MenuDrawStyle)
        Me.MenuExtender1.MenuBarTextColor = System.Drawing.Color.Black
        Me.MenuExtender1.SideBarColor2 = System.Drawing.Color.Gainsboro
        '
        'ElementHost1
        '
        resources.ApplyResources(Me.ElementHost1, "ElementHost1")
        Me.ElementHost1.Name = "ElementHost1"
        Me.ElementHost1.Child = Nothing
        '
        'UsR_RecentDoc1
        '
        resources.ApplyResources(Me.UsR_RecentDoc1, "UsR_RecentDoc1")
        Me.UsR_RecentDoc1.Name = "UsR_RecentDoc1"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'MDI
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ElementHost1)
        Me.Controls.Add(Me.UsR_RecentDoc1)
        Me.Controls.Add(Me.TLB_TOOLBAR)
        Me.IsMdiContainer = True
        Me.Menu = Me.MainMenu1
        Me.Name = "MDI"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
