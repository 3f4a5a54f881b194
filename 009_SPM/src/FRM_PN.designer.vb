Partial Class FRM_PN
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_PN))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.TRV_SITESTORE = New System.Windows.Forms.TreeView
        Me.gv_history = New System.Windows.Forms.DataGridView
        Me.ctx_history = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctx_history_order = New System.Windows.Forms.ToolStripMenuItem
        Me.ctx_history_order_view = New System.Windows.Forms.ToolStripMenuItem
        Me.ctx_history_receipt = New System.Windows.Forms.ToolStripMenuItem
        Me.ctx_history_receipt_view = New System.Windows.Forms.ToolStripMenuItem
        Me.ctx_history_delivery = New System.Windows.Forms.ToolStripMenuItem
        Me.ctx_history_delivery_view = New System.Windows.Forms.ToolStripMenuItem
        Me.TBX_PN = New System.Windows.Forms.TextBox
        Me.LBL_PN = New System.Windows.Forms.Label
        Me.LBL_DESCRIPTION = New System.Windows.Forms.Label
        Me.LBL_FAMILY = New System.Windows.Forms.Label
        Me.LBL_NEW = New System.Windows.Forms.Label
        Me.LBL_OVERHAULED = New System.Windows.Forms.Label
        Me.LBL_INSPECTION = New System.Windows.Forms.Label
        Me.LBL_MAINTENANCE = New System.Windows.Forms.Label
        Me.LBL_POTENTIALS_COMMENT = New System.Windows.Forms.Label
        Me.TAB_PN = New System.Windows.Forms.TabControl
        Me.TAB_GENERALDATA = New System.Windows.Forms.TabPage
        Me.chb_rotable = New System.Windows.Forms.CheckBox
        Me.GBP_EFFECTIVITY = New System.Windows.Forms.GroupBox
        Me.FPS_EFFECTIVITY = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_EFFECTIVITY = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_EFFECTIVITY_ADD = New System.Windows.Forms.MenuItem
        Me.CTXMNU_EFFECTIVITY_REMOVE = New System.Windows.Forms.MenuItem
        Me.FPS_EFFECTIVITY_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.GBP_CIVILMILITARYPART = New System.Windows.Forms.GroupBox
        Me.CHB_MILITARYPART = New System.Windows.Forms.CheckBox
        Me.CHB_CIVILPART = New System.Windows.Forms.CheckBox
        Me.GBP_GONOGOGOIF = New System.Windows.Forms.GroupBox
        Me.RDB_GOIF = New System.Windows.Forms.RadioButton
        Me.RDB_NOGO = New System.Windows.Forms.RadioButton
        Me.RDB_GO = New System.Windows.Forms.RadioButton
        Me.CHB_ETOPS = New System.Windows.Forms.CheckBox
        Me.CHB_SERIALISED = New System.Windows.Forms.CheckBox
        Me.CHB_DANGER_GOODS = New System.Windows.Forms.CheckBox
        Me.CHB_REPAIRABLE = New System.Windows.Forms.CheckBox
        Me.CHB_SHELF_LIFE = New System.Windows.Forms.CheckBox
        Me.CHB_TOOL = New System.Windows.Forms.CheckBox
        Me.CHB_CALIBRATION = New System.Windows.Forms.CheckBox
        Me.CHB_INGREDIENT = New System.Windows.Forms.CheckBox
        Me.CHB_EXPIRY_TIME = New System.Windows.Forms.CheckBox
        Me.CHB_KIT = New System.Windows.Forms.CheckBox
        Me.TAB_STORES = New System.Windows.Forms.TabPage
        Me.FPS_STORES = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_STORES = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_STORES_ADD = New System.Windows.Forms.MenuItem
        Me.CTXMNU_STORES_REMOVE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_STORES_STORE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_STORES_VIEWSTORE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_STORES_MODIFYSTORE = New System.Windows.Forms.MenuItem
        Me.FPS_STORES_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_ALTERNATE = New System.Windows.Forms.TabPage
        Me.FPS_ALTERNATE = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_ALTERNATE = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_ALTERNATE_VIEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_ALTERNATE_ADD = New System.Windows.Forms.MenuItem
        Me.CTXMNU_ALTERNATE_NEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_ALTERNATE_REMOVE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_ALTERNATE_DISPLAYALL = New System.Windows.Forms.MenuItem
        Me.FPS_ALTERNATE_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.FPS_ALTERNATE_FILTRE = New FarPoint.Win.Spread.FpSpread
        Me.FPS_ALTERNATE_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_CHARACTERISTIC = New System.Windows.Forms.TabPage
        Me.FPS_CHARACTERISTIC = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_CHARACTERISTIC = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_CHARACTERISTIC_ADD = New System.Windows.Forms.MenuItem
        Me.CTXMNU_CHARACTERISTIC_REMOVE = New System.Windows.Forms.MenuItem
        Me.FPS_CHARACTERISTIC_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_DIMENSION = New System.Windows.Forms.TabPage
        Me.GPB_BOX = New System.Windows.Forms.GroupBox
        Me.RDB_BOX = New System.Windows.Forms.RadioButton
        Me.RDB_CRATE = New System.Windows.Forms.RadioButton
        Me.LBL_BOX_WEIGHT = New System.Windows.Forms.Label
        Me.LBL_BOX_VOLWEIGHT = New System.Windows.Forms.Label
        Me.TBX_BOX_VOLUME = New System.Windows.Forms.TextBox
        Me.CBX_BOX_DIM_UNIT = New System.Windows.Forms.ComboBox
        Me.CBX_BOX_WEIGHT_UNIT = New System.Windows.Forms.ComboBox
        Me.TBX_BOX_VOLWEIGHT = New System.Windows.Forms.TextBox
        Me.LBL_BOX_VOLWEIGHT_UNIT = New System.Windows.Forms.Label
        Me.LBL_BOX_VOLUME_UNIT = New System.Windows.Forms.Label
        Me.LBL_BOX_DIM_UNIT = New System.Windows.Forms.Label
        Me.LBL_BOX_VOLUME = New System.Windows.Forms.Label
        Me.LBL_BOX_LENGTH = New System.Windows.Forms.Label
        Me.TBX_BOX_LENGTH = New System.Windows.Forms.TextBox
        Me.TBX_BOX_WIDTH = New System.Windows.Forms.TextBox
        Me.TBX_BOX_HEIGHT = New System.Windows.Forms.TextBox
        Me.TBX_BOX_WEIGHT = New System.Windows.Forms.TextBox
        Me.GPB_ITEM = New System.Windows.Forms.GroupBox
        Me.TBX_VOLWEIGHT = New System.Windows.Forms.TextBox
        Me.TBX_HEIGHT = New System.Windows.Forms.TextBox
        Me.TBX_LENGTH = New System.Windows.Forms.TextBox
        Me.TBX_WEIGHT = New System.Windows.Forms.TextBox
        Me.LBL_WEIGHT = New System.Windows.Forms.Label
        Me.LBL_LENGTH = New System.Windows.Forms.Label
        Me.LBL_VOLWEIGHT = New System.Windows.Forms.Label
        Me.LBL_DIM_UNIT = New System.Windows.Forms.Label
        Me.LBL_VOLUME_UNIT = New System.Windows.Forms.Label
        Me.LBL_VOLWEIGHT_UNIT = New System.Windows.Forms.Label
        Me.CBX_WEIGHT_UNIT = New System.Windows.Forms.ComboBox
        Me.CBX_DIM_UNIT = New System.Windows.Forms.ComboBox
        Me.TBX_VOLUME = New System.Windows.Forms.TextBox
        Me.TBX_WIDTH = New System.Windows.Forms.TextBox
        Me.LBL_VOLUME = New System.Windows.Forms.Label
        Me.TAB_UOM = New System.Windows.Forms.TabPage
        Me.BTN_CONVERTUOMBASE = New System.Windows.Forms.Button
        Me.BTN_SAVEREFRESHVENDORS = New System.Windows.Forms.Button
        Me.FPS_UOM = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_UOM = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_UOM_ADD = New System.Windows.Forms.MenuItem
        Me.CTXMNU_UOM_REMOVE = New System.Windows.Forms.MenuItem
        Me.FPS_UOM_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.CHB_UNITCANBESPLIT = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.BTN_BASEUOM = New System.Windows.Forms.Button
        Me.TBX_BASEUOM = New System.Windows.Forms.TextBox
        Me.LBL_BASEUNIT = New System.Windows.Forms.Label
        Me.CHB_UNITCANBECOMBINED = New System.Windows.Forms.CheckBox
        Me.CHB_SPLITGENERATESUBPN = New System.Windows.Forms.CheckBox
        Me.TAB_KIT = New System.Windows.Forms.TabPage
        Me.FPS_KIT = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_KIT = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_KIT_VIEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_KIT_ADD = New System.Windows.Forms.MenuItem
        Me.CTXMNU_KIT_NEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_KIT_REMOVE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_KIT_DISPLAYALL = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.CTXMNU_KIT_RANG_UP = New System.Windows.Forms.MenuItem
        Me.CTXMNU_KIT_RANG_DOWN = New System.Windows.Forms.MenuItem
        Me.FPS_KIT_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.FPS_KIT_FILTRE = New FarPoint.Win.Spread.FpSpread
        Me.FPS_KIT_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_POTENTIALS = New System.Windows.Forms.TabPage
        Me.CBX_NEW = New System.Windows.Forms.ComboBox
        Me.RTB_POTENTIALS_COMMENT = New System.Windows.Forms.RichTextBox
        Me.TBX_NEW = New System.Windows.Forms.TextBox
        Me.TBX_OVERHAULED = New System.Windows.Forms.TextBox
        Me.TBX_INSPECTION = New System.Windows.Forms.TextBox
        Me.TBX_MAINTENANCE = New System.Windows.Forms.TextBox
        Me.CBX_OVERHAULED = New System.Windows.Forms.ComboBox
        Me.CBX_INSPECTION = New System.Windows.Forms.ComboBox
        Me.CBX_MAINTENANCE = New System.Windows.Forms.ComboBox
        Me.TAB_OTHERDATA = New System.Windows.Forms.TabPage
        Me.BTN_IMPORTLICENCE = New System.Windows.Forms.Button
        Me.TBX_IMPORTLICENCE = New System.Windows.Forms.TextBox
        Me.BTN_CUSTOMTARIFFHEADING = New System.Windows.Forms.Button
        Me.TBX_CUSTOMTARIFFHEADING = New System.Windows.Forms.TextBox
        Me.BTN_DOCUMENTATION = New System.Windows.Forms.Button
        Me.TBX_DOCUMENTATION = New System.Windows.Forms.TextBox
        Me.BTN_OTHERSPEC = New System.Windows.Forms.Button
        Me.TBX_OTHERSPEC = New System.Windows.Forms.TextBox
        Me.BTN_NATOSPEC = New System.Windows.Forms.Button
        Me.TBX_NATOSPEC = New System.Windows.Forms.TextBox
        Me.BTN_MILSPEC = New System.Windows.Forms.Button
        Me.TBX_MILSPEC = New System.Windows.Forms.TextBox
        Me.LBL_OTHERSPEC = New System.Windows.Forms.Label
        Me.LBL_IMPORTLICENCE = New System.Windows.Forms.Label
        Me.LBL_DOCNUMBER = New System.Windows.Forms.Label
        Me.TBX_DOCNUMBER = New System.Windows.Forms.TextBox
        Me.LBL_DOCUMENTATION = New System.Windows.Forms.Label
        Me.LBL_CUSTOMTARIFFHEADING = New System.Windows.Forms.Label
        Me.LBL_NATOSPEC = New System.Windows.Forms.Label
        Me.LBL_MILSPEC = New System.Windows.Forms.Label
        Me.TAB_COMMENT = New System.Windows.Forms.TabPage
        Me.RTB_COMMENT = New System.Windows.Forms.RichTextBox
        Me.TAB_PICTURES = New System.Windows.Forms.TabPage
        Me.UsR_PictureList1 = New SPM.USR_PictureList
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.FPS_ALTERNATE2 = New FarPoint.Win.Spread.FpSpread
        Me.FPS_ALTERNATE2_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.FPS_STORES_DETAILS = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_STORE_DETAILS = New System.Windows.Forms.ContextMenu
        Me.ctx_detail_item = New System.Windows.Forms.MenuItem
        Me.CTXMNU_STORE_DETAILS_MODIFYPRICE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_STORE_DETAILS_BookingParts = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.ctx_store_details_available = New System.Windows.Forms.MenuItem
        Me.ctx_store_details_notavailable = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.ctx_pictures = New System.Windows.Forms.MenuItem
        Me.FPS_STORES_DETAILS_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_ORDERS = New System.Windows.Forms.TabControl
        Me.TAB_QUOTATION = New System.Windows.Forms.TabPage
        Me.FPS_QUOTATION = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_QUOTATION = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_QUOTATION_QUOT = New System.Windows.Forms.MenuItem
        Me.CTXMNU_QUOTATION_VIEWQUOT = New System.Windows.Forms.MenuItem
        Me.CTXMNU_QUOTATION_NEWQUOT = New System.Windows.Forms.MenuItem
        Me.CTXMNU_QUOTATION_DISPLAYALL = New System.Windows.Forms.MenuItem
        Me.FPS_QUOTATION_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.FPS_QUOTATION_FILTRE = New FarPoint.Win.Spread.FpSpread
        Me.FPS_QUOTATION_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_REQUISITION = New System.Windows.Forms.TabPage
        Me.FPS_REQUISITION = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_REQUISITION = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_REQUISITION_VIEWREQ = New System.Windows.Forms.MenuItem
        Me.FPS_REQUISITION_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.FPS_REQUISITION_FILTRE = New FarPoint.Win.Spread.FpSpread
        Me.FPS_REQUISITION_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_RFQ = New System.Windows.Forms.TabPage
        Me.FPS_RFQ = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_RFQ = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_RFQ_RFQ = New System.Windows.Forms.MenuItem
        Me.CTXMNU_RFQ_VIEWRFQ = New System.Windows.Forms.MenuItem
        Me.CTXMNU_RFQ_NEWRFQ = New System.Windows.Forms.MenuItem
        Me.CTXMNU_RFQ_DISPLAYALL = New System.Windows.Forms.MenuItem
        Me.FPS_RFQ_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.FPS_RFQ_FILTRE = New FarPoint.Win.Spread.FpSpread
        Me.FPS_RFQ_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_PO = New System.Windows.Forms.TabPage
        Me.FPS_PO = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_PO = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_PO_VIEWPO = New System.Windows.Forms.MenuItem
        Me.FPS_PO_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.FPS_PO_FILTRE = New FarPoint.Win.Spread.FpSpread
        Me.FPS_PO_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_VENDORS = New System.Windows.Forms.TabPage
        Me.FPS_PRICELIST = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_PRICELIST = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_PRICELIST_VIEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_PRICELISTE_VIEWWEBSITE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_PRICELISTE_WEBSPM = New System.Windows.Forms.MenuItem
        Me.CTXMNU_PRICELISTE_WEBBROWSER = New System.Windows.Forms.MenuItem
        Me.CTXMNU_PRICELIST_ADD = New System.Windows.Forms.MenuItem
        Me.CTXMNU_PRICELIST_NEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_PRICELIST_SELECTALL = New System.Windows.Forms.MenuItem
        Me.CTXMNU_PRICELIST_REMOVE_SELECTION = New System.Windows.Forms.MenuItem
        Me.CTXMNU_PRICELIST_REMOVE_PN = New System.Windows.Forms.MenuItem
        Me.CTXMNU_PRICELIST_DISPLAYALL = New System.Windows.Forms.MenuItem
        Me.FPS_PRICELIST_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.FPS_PRICELIST_FILTRE = New FarPoint.Win.Spread.FpSpread
        Me.FPS_PRICELIST_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_HISTORY = New System.Windows.Forms.TabPage
        Me.Splitter3 = New System.Windows.Forms.Splitter
        Me.TAB_CUSTOMERINVOICE = New System.Windows.Forms.TabPage
        Me.FPS_CUSTOMERINVOICE = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_CustomerInvoice = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_CustomerInvoice_View = New System.Windows.Forms.MenuItem
        Me.FPS_CUSTOMERINVOICE_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_VENDORINVOICE = New System.Windows.Forms.TabPage
        Me.FPS_VENDORINVOICE = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_VendorInvoice = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_VendorInvoice_View = New System.Windows.Forms.MenuItem
        Me.FPS_VENDORINVOICE_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.CTXMNU_HISTORY = New System.Windows.Forms.ContextMenu
        Me.ctx_history_item = New System.Windows.Forms.MenuItem
        Me.CTXMNU_HISTORY_ORDER = New System.Windows.Forms.MenuItem
        Me.CTXMNU_HISTORY_ORDER_VIEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_HISTORY_RECEIPT = New System.Windows.Forms.MenuItem
        Me.CTXMNU_HISTORY_RECEIPT_VIEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_HISTORY_DELIVERY = New System.Windows.Forms.MenuItem
        Me.CTXMNU_HISTORY_DELIVERY_VIEW = New System.Windows.Forms.MenuItem
        Me.CBX_FAMILY = New System.Windows.Forms.ComboBox
        Me.TBX_STOCK_QTY = New System.Windows.Forms.TextBox
        Me.TBX_ORD_QTY = New System.Windows.Forms.TextBox
        Me.LBL_ORD_QTY = New System.Windows.Forms.Label
        Me.TBX_RES_QTY = New System.Windows.Forms.TextBox
        Me.LBL_RES_QTY = New System.Windows.Forms.Label
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TBX_DESCRIPTION = New System.Windows.Forms.TextBox
        Me.BTN_DESCRIPTION = New System.Windows.Forms.Button
        Me.TBX_NHA = New System.Windows.Forms.TextBox
        Me.LBL_NHA = New System.Windows.Forms.Label
        Me.LBL_MANUFACTURER = New System.Windows.Forms.Label
        Me.LBL_ATA = New System.Windows.Forms.Label
        Me.BTN_ATA = New System.Windows.Forms.Button
        Me.TBX_ATA = New System.Windows.Forms.TextBox
        Me.TBX_DIS_QTY = New System.Windows.Forms.TextBox
        Me.LBL_DIS_QTY = New System.Windows.Forms.Label
        Me.BTN_PRECITEM = New System.Windows.Forms.Button
        Me.BTN_NEXTITEM = New System.Windows.Forms.Button
        Me.LBL_STOCK_QTY = New System.Windows.Forms.Label
        Me.TBX_Manufacturer = New SPM_Core.CacheTools.Tiers.TextBoxTiers
        Me.Timer_Alternate = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Kit = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Quotation = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_CustOrders = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Vendors = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_RFQ = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_PO = New System.Windows.Forms.Timer(Me.components)
        Me.MenuExtender2 = New VelveVik.MenuExtender
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.gv_history, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctx_history.SuspendLayout()
        Me.TAB_PN.SuspendLayout()
        Me.TAB_GENERALDATA.SuspendLayout()
        Me.GBP_EFFECTIVITY.SuspendLayout()
        CType(Me.FPS_EFFECTIVITY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_EFFECTIVITY_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBP_CIVILMILITARYPART.SuspendLayout()
        Me.GBP_GONOGOGOIF.SuspendLayout()
        Me.TAB_STORES.SuspendLayout()
        CType(Me.FPS_STORES, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_STORES_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_ALTERNATE.SuspendLayout()
        CType(Me.FPS_ALTERNATE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_ALTERNATE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_ALTERNATE_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_ALTERNATE_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_CHARACTERISTIC.SuspendLayout()
        CType(Me.FPS_CHARACTERISTIC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_CHARACTERISTIC_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_DIMENSION.SuspendLayout()
        Me.GPB_BOX.SuspendLayout()
        Me.GPB_ITEM.SuspendLayout()
        Me.TAB_UOM.SuspendLayout()
        CType(Me.FPS_UOM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_UOM_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_KIT.SuspendLayout()
        CType(Me.FPS_KIT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_KIT_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_KIT_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_KIT_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_POTENTIALS.SuspendLayout()
        Me.TAB_OTHERDATA.SuspendLayout()
        Me.TAB_COMMENT.SuspendLayout()
        Me.TAB_PICTURES.SuspendLayout()
        CType(Me.FPS_ALTERNATE2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_ALTERNATE2_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_STORES_DETAILS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_STORES_DETAILS_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_ORDERS.SuspendLayout()
        Me.TAB_QUOTATION.SuspendLayout()
        CType(Me.FPS_QUOTATION, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_QUOTATION_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_QUOTATION_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_QUOTATION_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_REQUISITION.SuspendLayout()
        CType(Me.FPS_REQUISITION, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_REQUISITION_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_REQUISITION_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_REQUISITION_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_RFQ.SuspendLayout()
        CType(Me.FPS_RFQ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_RFQ_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_RFQ_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_RFQ_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_PO.SuspendLayout()
        CType(Me.FPS_PO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PO_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PO_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PO_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_VENDORS.SuspendLayout()
        CType(Me.FPS_PRICELIST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PRICELIST_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PRICELIST_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PRICELIST_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_HISTORY.SuspendLayout()
        Me.TAB_CUSTOMERINVOICE.SuspendLayout()
        CType(Me.FPS_CUSTOMERINVOICE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_CUSTOMERINVOICE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_VENDORINVOICE.SuspendLayout()
        CType(Me.FPS_VENDORINVOICE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_VENDORINVOICE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.AccessibleDescription = Nothing
        Me.SplitContainer1.AccessibleName = Nothing
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.SplitContainer1, resources.GetString("SplitContainer1.Error"))
        Me.SplitContainer1.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.SplitContainer1, CType(resources.GetObject("SplitContainer1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.SplitContainer1, CType(resources.GetObject("SplitContainer1.IconPadding"), Integer))
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.AccessibleDescription = Nothing
        Me.SplitContainer1.Panel1.AccessibleName = Nothing
        resources.ApplyResources(Me.SplitContainer1.Panel1, "SplitContainer1.Panel1")
        Me.SplitContainer1.Panel1.BackgroundImage = Nothing
        Me.SplitContainer1.Panel1.Controls.Add(Me.TRV_SITESTORE)
        Me.ErrorProvider.SetError(Me.SplitContainer1.Panel1, resources.GetString("SplitContainer1.Panel1.Error"))
        Me.SplitContainer1.Panel1.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.SplitContainer1.Panel1, CType(resources.GetObject("SplitContainer1.Panel1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.SplitContainer1.Panel1, CType(resources.GetObject("SplitContainer1.Panel1.IconPadding"), Integer))
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.AccessibleDescription = Nothing
        Me.SplitContainer1.Panel2.AccessibleName = Nothing
        resources.ApplyResources(Me.SplitContainer1.Panel2, "SplitContainer1.Panel2")
        Me.SplitContainer1.Panel2.BackgroundImage = Nothing
        Me.SplitContainer1.Panel2.Controls.Add(Me.gv_history)
        Me.ErrorProvider.SetError(Me.SplitContainer1.Panel2, resources.GetString("SplitContainer1.Panel2.Error"))
        Me.SplitContainer1.Panel2.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.SplitContainer1.Panel2, CType(resources.GetObject("SplitContainer1.Panel2.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.SplitContainer1.Panel2, CType(resources.GetObject("SplitContainer1.Panel2.IconPadding"), Integer))
        '
        'TRV_SITESTORE
        '
        Me.TRV_SITESTORE.AccessibleDescription = Nothing
        Me.TRV_SITESTORE.AccessibleName = Nothing
        resources.ApplyResources(Me.TRV_SITESTORE, "TRV_SITESTORE")
        Me.TRV_SITESTORE.BackgroundImage = Nothing
        Me.TRV_SITESTORE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorProvider.SetError(Me.TRV_SITESTORE, resources.GetString("TRV_SITESTORE.Error"))
        Me.TRV_SITESTORE.Font = Nothing
        Me.TRV_SITESTORE.FullRowSelect = True
        Me.TRV_SITESTORE.HideSelection = False
        Me.ErrorProvider.SetIconAlignment(Me.TRV_SITESTORE, CType(resources.GetObject("TRV_SITESTORE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TRV_SITESTORE, CType(resources.GetObject("TRV_SITESTORE.IconPadding"), Integer))
        Me.TRV_SITESTORE.ItemHeight = 16
        Me.TRV_SITESTORE.Name = "TRV_SITESTORE"
        Me.TRV_SITESTORE.ShowLines = False
        Me.TRV_SITESTORE.Sorted = True
        '
        'gv_history
        '
        Me.gv_history.AccessibleDescription = Nothing
        Me.gv_history.AccessibleName = Nothing
        resources.ApplyResources(Me.gv_history, "gv_history")
        Me.gv_history.BackgroundImage = Nothing
        Me.gv_history.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gv_history.ContextMenuStrip = Me.ctx_history
        Me.ErrorProvider.SetError(Me.gv_history, resources.GetString("gv_history.Error"))
        Me.gv_history.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.gv_history, CType(resources.GetObject("gv_history.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.gv_history, CType(resources.GetObject("gv_history.IconPadding"), Integer))
        Me.gv_history.Name = "gv_history"
        '
        'ctx_history
        '
        Me.ctx_history.AccessibleDescription = Nothing
        Me.ctx_history.AccessibleName = Nothing
        resources.ApplyResources(Me.ctx_history, "ctx_history")
        Me.ctx_history.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.ctx_history, resources.GetString("ctx_history.Error"))
        Me.ctx_history.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.ctx_history, CType(resources.GetObject("ctx_history.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.ctx_history, CType(resources.GetObject("ctx_history.IconPadding"), Integer))
        Me.ctx_history.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_history_order, Me.ctx_history_receipt, Me.ctx_history_delivery})
        Me.ctx_history.Name = "ctx_history"
        '
        'ctx_history_order
        '
        Me.ctx_history_order.AccessibleDescription = Nothing
        Me.ctx_history_order.AccessibleName = Nothing
        resources.ApplyResources(Me.ctx_history_order, "ctx_history_order")
        Me.ctx_history_order.BackgroundImage = Nothing
        Me.ctx_history_order.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_history_order_view})
        Me.ctx_history_order.Name = "ctx_history_order"
        Me.ctx_history_order.ShortcutKeyDisplayString = Nothing
        '
        'ctx_history_order_view
        '
        Me.ctx_history_order_view.AccessibleDescription = Nothing
        Me.ctx_history_order_view.AccessibleName = Nothing
        resources.ApplyResources(Me.ctx_history_order_view, "ctx_history_order_view")
        Me.ctx_history_order_view.BackgroundImage = Nothing
        Me.ctx_history_order_view.Name = "ctx_history_order_view"
        Me.ctx_history_order_view.ShortcutKeyDisplayString = Nothing
        '
        'ctx_history_receipt
        '
        Me.ctx_history_receipt.AccessibleDescription = Nothing
        Me.ctx_history_receipt.AccessibleName = Nothing
        resources.ApplyResources(Me.ctx_history_receipt, "ctx_history_receipt")
        Me.ctx_history_receipt.BackgroundImage = Nothing
        Me.ctx_history_receipt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_history_receipt_view})
        Me.ctx_history_receipt.Name = "ctx_history_receipt"
        Me.ctx_history_receipt.ShortcutKeyDisplayString = Nothing
        '
        'ctx_history_receipt_view
        '
        Me.ctx_history_receipt_view.AccessibleDescription = Nothing
        Me.ctx_history_receipt_view.AccessibleName = Nothing
        resources.ApplyResources(Me.ctx_history_receipt_view, "ctx_history_receipt_view")
        Me.ctx_history_receipt_view.BackgroundImage = Nothing
        Me.ctx_history_receipt_view.Name = "ctx_history_receipt_view"
        Me.ctx_history_receipt_view.ShortcutKeyDisplayString = Nothing
        '
        'ctx_history_delivery
        '
        Me.ctx_history_delivery.AccessibleDescription = Nothing
        Me.ctx_history_delivery.AccessibleName = Nothing
        resources.ApplyResources(Me.ctx_history_delivery, "ctx_history_delivery")
        Me.ctx_history_delivery.BackgroundImage = Nothing
        Me.ctx_history_delivery.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_history_delivery_view})
        Me.ctx_history_delivery.Name = "ctx_history_delivery"
        Me.ctx_history_delivery.ShortcutKeyDisplayString = Nothing
        '
        'ctx_history_delivery_view
        '
        Me.ctx_history_delivery_view.AccessibleDescription = Nothing
        Me.ctx_history_delivery_view.AccessibleName = Nothing
        resources.ApplyResources(Me.ctx_history_delivery_view, "ctx_history_delivery_view")
        Me.ctx_history_delivery_view.BackgroundImage = Nothing
        Me.ctx_history_delivery_view.Name = "ctx_history_delivery_view"
        Me.ctx_history_delivery_view.ShortcutKeyDisplayString = Nothing
        '
        'TBX_PN
        '
        Me.TBX_PN.AccessibleDescription = Nothing
        Me.TBX_PN.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_PN, "TBX_PN")
        Me.TBX_PN.BackColor = System.Drawing.Color.AliceBlue
        Me.TBX_PN.BackgroundImage = Nothing
        Me.TBX_PN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ErrorProvider.SetError(Me.TBX_PN, resources.GetString("TBX_PN.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_PN, CType(resources.GetObject("TBX_PN.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_PN, CType(resources.GetObject("TBX_PN.IconPadding"), Integer))
        Me.TBX_PN.Name = "TBX_PN"
        '
        'LBL_PN
        '
        Me.LBL_PN.AccessibleDescription = Nothing
        Me.LBL_PN.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_PN, "LBL_PN")
        Me.ErrorProvider.SetError(Me.LBL_PN, resources.GetString("LBL_PN.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_PN, CType(resources.GetObject("LBL_PN.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_PN, CType(resources.GetObject("LBL_PN.IconPadding"), Integer))
        Me.LBL_PN.Name = "LBL_PN"
        '
        'LBL_DESCRIPTION
        '
        Me.LBL_DESCRIPTION.AccessibleDescription = Nothing
        Me.LBL_DESCRIPTION.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_DESCRIPTION, "LBL_DESCRIPTION")
        Me.ErrorProvider.SetError(Me.LBL_DESCRIPTION, resources.GetString("LBL_DESCRIPTION.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_DESCRIPTION, CType(resources.GetObject("LBL_DESCRIPTION.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_DESCRIPTION, CType(resources.GetObject("LBL_DESCRIPTION.IconPadding"), Integer))
        Me.LBL_DESCRIPTION.Name = "LBL_DESCRIPTION"
        '
        'LBL_FAMILY
        '
        Me.LBL_FAMILY.AccessibleDescription = Nothing
        Me.LBL_FAMILY.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_FAMILY, "LBL_FAMILY")
        Me.ErrorProvider.SetError(Me.LBL_FAMILY, resources.GetString("LBL_FAMILY.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_FAMILY, CType(resources.GetObject("LBL_FAMILY.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_FAMILY, CType(resources.GetObject("LBL_FAMILY.IconPadding"), Integer))
        Me.LBL_FAMILY.Name = "LBL_FAMILY"
        '
        'LBL_NEW
        '
        Me.LBL_NEW.AccessibleDescription = Nothing
        Me.LBL_NEW.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_NEW, "LBL_NEW")
        Me.ErrorProvider.SetError(Me.LBL_NEW, resources.GetString("LBL_NEW.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_NEW, CType(resources.GetObject("LBL_NEW.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_NEW, CType(resources.GetObject("LBL_NEW.IconPadding"), Integer))
        Me.LBL_NEW.Name = "LBL_NEW"
        '
        'LBL_OVERHAULED
        '
        Me.LBL_OVERHAULED.AccessibleDescription = Nothing
        Me.LBL_OVERHAULED.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_OVERHAULED, "LBL_OVERHAULED")
        Me.ErrorProvider.SetError(Me.LBL_OVERHAULED, resources.GetString("LBL_OVERHAULED.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_OVERHAULED, CType(resources.GetObject("LBL_OVERHAULED.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_OVERHAULED, CType(resources.GetObject("LBL_OVERHAULED.IconPadding"), Integer))
        Me.LBL_OVERHAULED.Name = "LBL_OVERHAULED"
        '
        'LBL_INSPECTION
        '
        Me.LBL_INSPECTION.AccessibleDescription = Nothing
        Me.LBL_INSPECTION.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_INSPECTION, "LBL_INSPECTION")
        Me.ErrorProvider.SetError(Me.LBL_INSPECTION, resources.GetString("LBL_INSPECTION.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_INSPECTION, CType(resources.GetObject("LBL_INSPECTION.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_INSPECTION, CType(resources.GetObject("LBL_INSPECTION.IconPadding"), Integer))
        Me.LBL_INSPECTION.Name = "LBL_INSPECTION"
        '
        'LBL_MAINTENANCE
        '
        Me.LBL_MAINTENANCE.AccessibleDescription = Nothing
        Me.LBL_MAINTENANCE.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_MAINTENANCE, "LBL_MAINTENANCE")
        Me.ErrorProvider.SetError(Me.LBL_MAINTENANCE, resources.GetString("LBL_MAINTENANCE.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_MAINTENANCE, CType(resources.GetObject("LBL_MAINTENANCE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_MAINTENANCE, CType(resources.GetObject("LBL_MAINTENANCE.IconPadding"), Integer))
        Me.LBL_MAINTENANCE.Name = "LBL_MAINTENANCE"
        '
        'LBL_POTENTIALS_COMMENT
        '
        Me.LBL_POTENTIALS_COMMENT.AccessibleDescription = Nothing
        Me.LBL_POTENTIALS_COMMENT.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_POTENTIALS_COMMENT, "LBL_POTENTIALS_COMMENT")
        Me.ErrorProvider.SetError(Me.LBL_POTENTIALS_COMMENT, resources.GetString("LBL_POTENTIALS_COMMENT.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_POTENTIALS_COMMENT, CType(resources.GetObject("LBL_POTENTIALS_COMMENT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_POTENTIALS_COMMENT, CType(resources.GetObject("LBL_POTENTIALS_COMMENT.IconPadding"), Integer))
        Me.LBL_POTENTIALS_COMMENT.Name = "LBL_POTENTIALS_COMMENT"
        '
        'TAB_PN
        '
        Me.TAB_PN.AccessibleDescription = Nothing
        Me.TAB_PN.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_PN, "TAB_PN")
        Me.TAB_PN.BackgroundImage = Nothing
        Me.TAB_PN.Controls.Add(Me.TAB_GENERALDATA)
        Me.TAB_PN.Controls.Add(Me.TAB_STORES)
        Me.TAB_PN.Controls.Add(Me.TAB_ALTERNATE)
        Me.TAB_PN.Controls.Add(Me.TAB_CHARACTERISTIC)
        Me.TAB_PN.Controls.Add(Me.TAB_DIMENSION)
        Me.TAB_PN.Controls.Add(Me.TAB_UOM)
        Me.TAB_PN.Controls.Add(Me.TAB_KIT)
        Me.TAB_PN.Controls.Add(Me.TAB_POTENTIALS)
        Me.TAB_PN.Controls.Add(Me.TAB_OTHERDATA)
        Me.TAB_PN.Controls.Add(Me.TAB_COMMENT)
        Me.TAB_PN.Controls.Add(Me.TAB_PICTURES)
        Me.ErrorProvider.SetError(Me.TAB_PN, resources.GetString("TAB_PN.Error"))
        Me.TAB_PN.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.TAB_PN, CType(resources.GetObject("TAB_PN.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TAB_PN, CType(resources.GetObject("TAB_PN.IconPadding"), Integer))
        Me.TAB_PN.ImageList = Me.ImageList2
        Me.TAB_PN.Name = "TAB_PN"
        Me.TAB_PN.SelectedIndex = 0
        '
        'TAB_GENERALDATA
        '
        Me.TAB_GENERALDATA.AccessibleDescription = Nothing
        Me.TAB_GENERALDATA.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_GENERALDATA, "TAB_GENERALDATA")
        Me.TAB_GENERALDATA.BackgroundImage = Nothing
        Me.TAB_GENERALDATA.Controls.Add(Me.chb_rotable)
        Me.TAB_GENERALDATA.Controls.Add(Me.GBP_EFFECTIVITY)
        Me.TAB_GENERALDATA.Controls.Add(Me.GBP_CIVILMILITARYPART)
        Me.TAB_GENERALDATA.Controls.Add(Me.GBP_GONOGOGOIF)
        Me.TAB_GENERALDATA.Controls.Add(Me.CHB_ETOPS)
        Me.TAB_GENERALDATA.Controls.Add(Me.CHB_SERIALISED)
        Me.TAB_GENERALDATA.Controls.Add(Me.CHB_DANGER_GOODS)
        Me.TAB_GENERALDATA.Controls.Add(Me.CHB_REPAIRABLE)
        Me.TAB_GENERALDATA.Controls.Add(Me.CHB_SHELF_LIFE)
        Me.TAB_GENERALDATA.Controls.Add(Me.CHB_TOOL)
        Me.TAB_GENERALDATA.Controls.Add(Me.CHB_CALIBRATION)
        Me.TAB_GENERALDATA.Controls.Add(Me.CHB_INGREDIENT)
        Me.TAB_GENERALDATA.Controls.Add(Me.CHB_EXPIRY_TIME)
        Me.TAB_GENERALDATA.Controls.Add(Me.CHB_KIT)
        Me.TAB_GENERALDATA.Font = Nothing
        Me.TAB_GENERALDATA.Name = "TAB_GENERALDATA"
        Me.TAB_GENERALDATA.UseVisualStyleBackColor = True
        '
        'chb_rotable
        '
        Me.chb_rotable.AccessibleDescription = Nothing
        Me.chb_rotable.AccessibleName = Nothing
        resources.ApplyResources(Me.chb_rotable, "chb_rotable")
        Me.chb_rotable.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.chb_rotable, resources.GetString("chb_rotable.Error"))
        Me.chb_rotable.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.chb_rotable, CType(resources.GetObject("chb_rotable.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.chb_rotable, CType(resources.GetObject("chb_rotable.IconPadding"), Integer))
        Me.chb_rotable.Name = "chb_rotable"
        '
        'GBP_EFFECTIVITY
        '
        Me.GBP_EFFECTIVITY.AccessibleDescription = Nothing
        Me.GBP_EFFECTIVITY.AccessibleName = Nothing
        resources.ApplyResources(Me.GBP_EFFECTIVITY, "GBP_EFFECTIVITY")
        Me.GBP_EFFECTIVITY.BackgroundImage = Nothing
        Me.GBP_EFFECTIVITY.Controls.Add(Me.FPS_EFFECTIVITY)
        Me.ErrorProvider.SetError(Me.GBP_EFFECTIVITY, resources.GetString("GBP_EFFECTIVITY.Error"))
        Me.GBP_EFFECTIVITY.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.GBP_EFFECTIVITY, CType(resources.GetObject("GBP_EFFECTIVITY.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.GBP_EFFECTIVITY, CType(resources.GetObject("GBP_EFFECTIVITY.IconPadding"), Integer))
        Me.GBP_EFFECTIVITY.Name = "GBP_EFFECTIVITY"
        Me.GBP_EFFECTIVITY.TabStop = False
        '
        'FPS_EFFECTIVITY
        '
        Me.FPS_EFFECTIVITY.AccessibleDescription = Nothing
        Me.FPS_EFFECTIVITY.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_EFFECTIVITY, "FPS_EFFECTIVITY")
        Me.FPS_EFFECTIVITY.BackgroundImage = Nothing
        Me.FPS_EFFECTIVITY.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_EFFECTIVITY.ContextMenu = Me.CTXMNU_EFFECTIVITY
        Me.ErrorProvider.SetError(Me.FPS_EFFECTIVITY, resources.GetString("FPS_EFFECTIVITY.Error"))
        Me.FPS_EFFECTIVITY.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.FPS_EFFECTIVITY, CType(resources.GetObject("FPS_EFFECTIVITY.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_EFFECTIVITY, CType(resources.GetObject("FPS_EFFECTIVITY.IconPadding"), Integer))
        Me.FPS_EFFECTIVITY.Name = "FPS_EFFECTIVITY"
        Me.FPS_EFFECTIVITY.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_EFFECTIVITY.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_EFFECTIVITY_Sheet1})
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_EFFECTIVITY.TextTipAppearance = TipAppearance1
        '
        'CTXMNU_EFFECTIVITY
        '
        Me.CTXMNU_EFFECTIVITY.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_EFFECTIVITY_ADD, Me.CTXMNU_EFFECTIVITY_REMOVE})
        resources.ApplyResources(Me.CTXMNU_EFFECTIVITY, "CTXMNU_EFFECTIVITY")
        '
        'CTXMNU_EFFECTIVITY_ADD
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_EFFECTIVITY_ADD, True)
        resources.ApplyResources(Me.CTXMNU_EFFECTIVITY_ADD, "CTXMNU_EFFECTIVITY_ADD")
        Me.CTXMNU_EFFECTIVITY_ADD.Index = 0
        Me.CTXMNU_EFFECTIVITY_ADD.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_EFFECTIVITY_ADD, Nothing)
        '
        'CTXMNU_EFFECTIVITY_REMOVE
        '
        Me.MenuExtender2.SetDrawMenu(Me.CTXMNU_EFFECTIVITY_REMOVE, True)
        resources.ApplyResources(Me.CTXMNU_EFFECTIVITY_REMOVE, "CTXMNU_EFFECTIVITY_REMOVE")
        Me.CTXMNU_EFFECTIVITY_REMOVE.Index = 1
        Me.CTXMNU_EFFECTIVITY_REMOVE.OwnerDraw = True
        Me.MenuExtender2.SetTag(Me.CTXMNU_EFFECTIVITY_REMOVE, Nothing)
        '
        'FPS_EFFECTIVITY_Sheet1
        '
        Me.FPS_EFFECTIVITY_Sheet1.Reset()
        Me.FPS_EFFECTIVITY_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_EFFECTIVITY_Sheet1.SheetName = "Sheet1"
        Me.FPS_EFFECTIVITY_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'GBP_CIVILMILITARYPART
        '
        Me.GBP_CIVILMILITARYPART.AccessibleDescription = Nothing
        Me.GBP_CIVILMILITARYPART.AccessibleName = Nothing
        resources.ApplyResources(Me.GBP_CIVILMILITARYPART, "GBP_CIVILMILITARYPART")
        Me.GBP_CIVILMILITARYPART.BackgroundImage = Nothing
        Me.GBP_CIVILMILITARYPART.Controls.Add(Me.CHB_MILITARYPART)
        Me.GBP_CIVILMILITARYPART.Controls.Add(Me.CHB_CIVILPART)
        Me.ErrorProvider.SetError(Me.GBP_CIVILMILITARYPART, resources.GetString("GBP_CIVILMILITARYPART.Error"))
        Me.GBP_CIVILMILITARYPART.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.GBP_CIVILMILITARYPART, CType(resources.GetObject("GBP_CIVILMILITARYPART.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.GBP_CIVILMILITARYPART, CType(resources.GetObject("GBP_CIVILMILITARYPART.IconPadding"), Integer))
        Me.GBP_CIVILMILITARYPART.Name = "GBP_CIVILMILITARYPART"
        Me.GBP_CIVILMILITARYPART.TabStop = False
        '
        'CHB_MILITARYPART
        '
        Me.CHB_MILITARYPART.AccessibleDescription = Nothing
        Me.CHB_MILITARYPART.AccessibleName = Nothing
        resources.ApplyResources(Me.CHB_MILITARYPART, "CHB_MILITARYPART")
        Me.CHB_MILITARYPART.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.CHB_MILITARYPART, resources.GetString("CHB_MILITARYPART.Error"))
        Me.CHB_MILITARYPART.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CHB_MILITARYPART, CType(resources.GetObject("CHB_MILITARYPART.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CHB_MILITARYPART, CType(resources.GetObject("CHB_MILITARYPART.IconPadding"), Integer))
        Me.CHB_MILITARYPART.Name = "CHB_MILITARYPART"
        '
        'CHB_CIVILPART
        '
        Me.CHB_CIVILPART.AccessibleDescription = Nothing
        Me.CHB_CIVILPART.AccessibleName = Nothing
        resources.ApplyResources(Me.CHB_CIVILPART, "CHB_CIVILPART")
        Me.CHB_CIVILPART.BackgroundImage = Nothing
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub

End Class
