Imports TalvoVia
Partial Class FRM_REQUISITION
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle doit être modifiée à l'aide du Concepteur Windows Form. 
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_REQUISITION))
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance4 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance5 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        TipAppearance1 = New FarPoint.Win.Spread.TipAppearance
        Me.TAB_GENERALINFOS = New System.Windows.Forms.TabControl
        Me.TAB_MAIN = New System.Windows.Forms.TabPage
        Me.BTN_CONSOLIDATE = New System.Windows.Forms.Button
        Me.GPB_GENERAL = New System.Windows.Forms.GroupBox
        Me.TBX_CUSTOMER = New SPM_Core.CacheTools.Tiers.TextBoxTiers
        Me.PCB_INTERSITE = New System.Windows.Forms.PictureBox
        Me.TBX_TRAY = New System.Windows.Forms.TextBox
        Me.BTN_TRAY = New System.Windows.Forms.Button
        Me.LBL_TRAY = New System.Windows.Forms.Label
        Me.DTP_RECEIPT = New System.Windows.Forms.DateTimePicker
        Me.LBL_RECEIPT = New System.Windows.Forms.Label
        Me.TBX_NUMBER = New System.Windows.Forms.TextBox
        Me.BTN_NUMBER = New System.Windows.Forms.Button
        Me.LBL_NUMBER = New System.Windows.Forms.Label
        Me.LBL_CUSTOMER = New System.Windows.Forms.Label
        Me.CBX_SITE = New System.Windows.Forms.ComboBox
        Me.LBL_SITE = New System.Windows.Forms.Label
        Me.DTP_DATE = New System.Windows.Forms.DateTimePicker
        Me.LBL_DATE = New System.Windows.Forms.Label
        Me.LBL_PRIORITYLEVEL = New System.Windows.Forms.Label
        Me.CBX_PRIORITYLEVEL = New System.Windows.Forms.ComboBox
        Me.TBX_CUSTOMER_REF = New System.Windows.Forms.TextBox
        Me.LBL_CUSTOMER_REF = New System.Windows.Forms.Label
        Me.TBX_USER = New System.Windows.Forms.TextBox
        Me.LBL_USER = New System.Windows.Forms.Label
        Me.CBX_CURRENCY = New System.Windows.Forms.ComboBox
        Me.LBL_CURRENCY = New System.Windows.Forms.Label
        Me.GPB_ = New System.Windows.Forms.GroupBox
        Me.CHB_WAITINGVALIDATION = New System.Windows.Forms.CheckBox
        Me.TBX_STATUS = New System.Windows.Forms.TextBox
        Me.TBX_VALIDATEDBY = New System.Windows.Forms.TextBox
        Me.CHB_VALIDATED = New System.Windows.Forms.CheckBox
        Me.LBL_STATUS = New System.Windows.Forms.Label
        Me.BTN_NEW_DELIVERY = New System.Windows.Forms.Button
        Me.TAB_ConsigneExp = New System.Windows.Forms.TabPage
        Me.dtp_ship = New System.Windows.Forms.DateTimePicker
        Me.lst_parentOrders = New System.Windows.Forms.ListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lbl_jours = New System.Windows.Forms.Label
        Me.cbx_jours = New System.Windows.Forms.ComboBox
        Me.bind_consigne = New System.Windows.Forms.BindingSource(Me.components)
        Me.lbl_cmdparent = New System.Windows.Forms.Label
        Me.btn_cmdParent = New System.Windows.Forms.Button
        Me.tbx_cmdParent = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbx_consigneexp = New System.Windows.Forms.ComboBox
        Me.tbx_comment = New System.Windows.Forms.TextBox
        Me.TAB_INVOICING_ADDRESS = New System.Windows.Forms.TabPage
        Me.LBL_INVOICING_ADDRESS_STATE = New System.Windows.Forms.Label
        Me.TBX_INVOICING_STATE = New System.Windows.Forms.TextBox
        Me.CBX_INVOICING_COUNTRY = New System.Windows.Forms.ComboBox
        Me.BTN_INVOICING_SITE = New System.Windows.Forms.Button
        Me.LBL_INVOICING_ADDRESS_ADDRESS = New System.Windows.Forms.Label
        Me.LBL_INVOICING_ADDRESS_ZC = New System.Windows.Forms.Label
        Me.LBL_INVOICING_ADDRESS_CITY = New System.Windows.Forms.Label
        Me.LBL_INVOICING_ADDRESS_COUNTRY = New System.Windows.Forms.Label
        Me.TBX_INVOICING_ADDRESS_1 = New System.Windows.Forms.TextBox
        Me.TBX_INVOICING_ZC = New System.Windows.Forms.TextBox
        Me.TBX_INVOICING_CITY = New System.Windows.Forms.TextBox
        Me.TBX_INVOICING_ADDRESS_2 = New System.Windows.Forms.TextBox
        Me.TBX_INVOICING_ADDRESS_3 = New System.Windows.Forms.TextBox
        Me.TBX_INVOICING_PHONE = New System.Windows.Forms.TextBox
        Me.TBX_INVOICING_FAX = New System.Windows.Forms.TextBox
        Me.TBX_INVOICING_MAIL = New System.Windows.Forms.TextBox
        Me.LBL_INVOICING_ADDRESS_PHONE = New System.Windows.Forms.Label
        Me.LBL_INVOICING_ADDRESS_FAX = New System.Windows.Forms.Label
        Me.LBL_INVOICING_ADDRESS_MAIL = New System.Windows.Forms.Label
        Me.LBL_INVOICING_ADDRESS_SITE = New System.Windows.Forms.Label
        Me.TBX_INVOICING_SITE = New System.Windows.Forms.TextBox
        Me.LBL_PAYMENT_MODE = New System.Windows.Forms.Label
        Me.LBL_PAYMENT_DELAY = New System.Windows.Forms.Label
        Me.CBX_PAYMENT_MODE = New System.Windows.Forms.ComboBox
        Me.CBX_PAYMENT_DELAY = New System.Windows.Forms.ComboBox
        Me.TAB_DELIVERY_ADDRESS = New System.Windows.Forms.TabPage
        Me.RTB_PARTIAL = New System.Windows.Forms.RichTextBox
        Me.CHB_PARTIAL = New System.Windows.Forms.CheckBox
        Me.LBL_DELIVERY_ADDRESS_STATE = New System.Windows.Forms.Label
        Me.TBX_DELIVERY_STATE = New System.Windows.Forms.TextBox
        Me.CBX_DELIVERY_COUNTRY = New System.Windows.Forms.ComboBox
        Me.BTN_DELIVERY_SITE = New System.Windows.Forms.Button
        Me.LBL_DELIVERY_ADDRESS_ADDRESS = New System.Windows.Forms.Label
        Me.LBL_DELIVERY_ADDRESS_ZC = New System.Windows.Forms.Label
        Me.LBL_DELIVERY_ADDRESS_CITY = New System.Windows.Forms.Label
        Me.LBL_DELIVERY_ADDRESS_COUNTRY = New System.Windows.Forms.Label
        Me.TBX_DELIVERY_ADDRESS_1 = New System.Windows.Forms.TextBox
        Me.TBX_DELIVERY_ZC = New System.Windows.Forms.TextBox
        Me.TBX_DELIVERY_CITY = New System.Windows.Forms.TextBox
        Me.TBX_DELIVERY_ADDRESS_2 = New System.Windows.Forms.TextBox
        Me.TBX_DELIVERY_ADDRESS_3 = New System.Windows.Forms.TextBox
        Me.TBX_DELIVERY_PHONE = New System.Windows.Forms.TextBox
        Me.TBX_DELIVERY_FAX = New System.Windows.Forms.TextBox
        Me.TBX_DELIVERY_MAIL = New System.Windows.Forms.TextBox
        Me.LBL_DELIVERY_ADDRESS_PHONE = New System.Windows.Forms.Label
        Me.LBL_DELIVERY_ADDRESS_FAX = New System.Windows.Forms.Label
        Me.LBL_DELIVERY_ADDRESS_MAIL = New System.Windows.Forms.Label
        Me.LBL_DELIVERY_ADDRESS_SITE = New System.Windows.Forms.Label
        Me.TBX_DELIVERY_SITE = New System.Windows.Forms.TextBox
        Me.TAB_CONTACT = New System.Windows.Forms.TabPage
        Me.FPS_CONTACT = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_CONTACT = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_CONTACT_VIEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_CONTACT_ADD = New System.Windows.Forms.MenuItem
        Me.CTXMNU_CONTACT_REMOVE = New System.Windows.Forms.MenuItem
        Me.FPS_CONTACT_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_FORWARDINGAGENT = New System.Windows.Forms.TabPage
        Me.LBL_FORWARDING_AGENT_ACCOUNT = New System.Windows.Forms.Label
        Me.CBX_FORWARDING_AGENT_ACCOUNT = New System.Windows.Forms.ComboBox
        Me.CBX_FORWARDING_AGENT_NAME = New System.Windows.Forms.ComboBox
        Me.LBL_FORWARDING_AGENT_NAME = New System.Windows.Forms.Label
        Me.LBL_FORWARDING_AGENT_STATE = New System.Windows.Forms.Label
        Me.TBX_FORWARDING_AGENT_STATE = New System.Windows.Forms.TextBox
        Me.CBX_FORWARDING_AGENT_COUNTRY = New System.Windows.Forms.ComboBox
        Me.BTN_FORWARDING_AGENT_SITE = New System.Windows.Forms.Button
        Me.LBL_FORWARDING_AGENT_ADDRESS = New System.Windows.Forms.Label
        Me.LBL_FORWARDING_AGENT_ZC = New System.Windows.Forms.Label
        Me.LBL_FORWARDING_AGENT_CITY = New System.Windows.Forms.Label
        Me.LBL_FORWARDING_AGENT_COUNTRY = New System.Windows.Forms.Label
        Me.TBX_FORWARDING_AGENT_ADDRESS_1 = New System.Windows.Forms.TextBox
        Me.TBX_FORWARDING_AGENT_ZC = New System.Windows.Forms.TextBox
        Me.TBX_FORWARDING_AGENT_CITY = New System.Windows.Forms.TextBox
        Me.TBX_FORWARDING_AGENT_ADDRESS_2 = New System.Windows.Forms.TextBox
        Me.TBX_FORWARDING_AGENT_ADDRESS_3 = New System.Windows.Forms.TextBox
        Me.TBX_FORWARDING_AGENT_PHONE = New System.Windows.Forms.TextBox
        Me.TBX_FORWARDING_AGENT_FAX = New System.Windows.Forms.TextBox
        Me.TBX_FORWARDING_AGENT_MAIL = New System.Windows.Forms.TextBox
        Me.LBL_FORWARDING_AGENT_PHONE = New System.Windows.Forms.Label
        Me.LBL_FORWARDING_AGENT_FAX = New System.Windows.Forms.Label
        Me.LBL_FORWARDING_AGENT_MAIL = New System.Windows.Forms.Label
        Me.LBL_FORWARDING_AGENT_SITE = New System.Windows.Forms.Label
        Me.TBX_FORWARDING_AGENT_SITE = New System.Windows.Forms.TextBox
        Me.TAB_COMMENT = New System.Windows.Forms.TabPage
        Me.RTB_COMMENT = New System.Windows.Forms.RichTextBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.LBL_TOTAL_WT = New System.Windows.Forms.Label
        Me.TBX_TOTAL_WT = New System.Windows.Forms.TextBox
        Me.TBX_TOTAL_IAT = New System.Windows.Forms.TextBox
        Me.LBL_TOTAL_IAT = New System.Windows.Forms.Label
        Me.LBL_VAT = New System.Windows.Forms.Label
        Me.TAB_REQUISITION_FOLLOWUP = New System.Windows.Forms.TabControl
        Me.TAB_DELIVERY = New System.Windows.Forms.TabPage
        Me.FPS_DELIVERY = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_DELIVERY = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_DELIVERY_VIEW = New System.Windows.Forms.MenuItem
        Me.FPS_DELIVERY_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_PO_GEN = New System.Windows.Forms.TabPage
        Me.FPS_PO_GEN = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_PO = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_PO_VIEW = New System.Windows.Forms.MenuItem
        Me.FPS_PO_GEN_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_INVOICE = New System.Windows.Forms.TabPage
        Me.FPS_Invoice = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_INVOICE = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_INVOICE_VIEW = New System.Windows.Forms.MenuItem
        Me.FPS_Invoice_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.CBX_VAT = New System.Windows.Forms.ComboBox
        Me.MenuExtender1 = New VelveVik.MenuExtender
        Me.CTXMNU_REQUISITION_VIEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_REQUISITION_VIEW_INFOS = New System.Windows.Forms.MenuItem
        Me.CTXMNU_REQUISITION_VIEW_PN = New System.Windows.Forms.MenuItem
        Me.CTXMNU_REQUISITION_VIEW_QUOT = New System.Windows.Forms.MenuItem
        Me.CTXMNU_REQUISITION_VIEW_ORIGIN = New System.Windows.Forms.MenuItem
        Me.CTXMNU_REQUISITION_ADD = New System.Windows.Forms.MenuItem
        Me.CTXMNU_REQUISITION_REMOVE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_COMMENT_ADD = New System.Windows.Forms.MenuItem
        Me.CTXMNU_COMMENT_REMOVE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_REQUISITION_INSERTKITDATA = New System.Windows.Forms.MenuItem
        Me.CTXMNU_KIT_VIEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_KIT_VIEW_INFOS = New System.Windows.Forms.MenuItem
        Me.CTXMNU_KIT_VIEW_PN = New System.Windows.Forms.MenuItem
        Me.CTXMNU_KIT_REMOVE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_REQUISITION_RFQ = New System.Windows.Forms.MenuItem
        Me.CTXMNU_KIT_RFQ = New System.Windows.Forms.MenuItem
        Me.CTXMNU_REQUISITION_PNCOPY = New System.Windows.Forms.MenuItem
        Me.CTXMNU_REQUISITION_EXCHRATEDATE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_REQUISITION_SYNCHRONIZE_PO = New System.Windows.Forms.MenuItem
        Me.CTXMNU_REQUISITION_DELETE_PO = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.CTXMNU_REQUISITION_ITEM = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.ctx_eligible = New System.Windows.Forms.MenuItem
        Me.ctx_eligible_set = New System.Windows.Forms.MenuItem
        Me.ctx_eligible_remove = New System.Windows.Forms.MenuItem
        Me.mnu_importQtn = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnu_setAlternate = New System.Windows.Forms.MenuItem
        Me.FPS_REQUISITION = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_REQUISITION = New System.Windows.Forms.ContextMenu
        Me.FPS_REQUISITION_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.FPS_REQUISITION_Sheet2 = New FarPoint.Win.Spread.SheetView
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.LBL_CURRENCY_IAT = New System.Windows.Forms.Label
        Me.LBL_CURRENCY_WT = New System.Windows.Forms.Label
        Me.btn_POStatus = New System.Windows.Forms.Button
        Me.CTXMNU_COMMENT = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_KIT = New System.Windows.Forms.ContextMenu
        Me.ShowToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.EPConsigne = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TAB_GENERALINFOS.SuspendLayout()
        Me.TAB_MAIN.SuspendLayout()
        Me.GPB_GENERAL.SuspendLayout()
        CType(Me.PCB_INTERSITE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GPB_.SuspendLayout()
        Me.TAB_ConsigneExp.SuspendLayout()
        CType(Me.bind_consigne, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_INVOICING_ADDRESS.SuspendLayout()
        Me.TAB_DELIVERY_ADDRESS.SuspendLayout()
        Me.TAB_CONTACT.SuspendLayout()
        CType(Me.FPS_CONTACT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_CONTACT_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_FORWARDINGAGENT.SuspendLayout()
        Me.TAB_COMMENT.SuspendLayout()
        Me.TAB_REQUISITION_FOLLOWUP.SuspendLayout()
        Me.TAB_DELIVERY.SuspendLayout()
        CType(Me.FPS_DELIVERY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_DELIVERY_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_PO_GEN.SuspendLayout()
        CType(Me.FPS_PO_GEN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PO_GEN_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_INVOICE.SuspendLayout()
        CType(Me.FPS_Invoice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_Invoice_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_REQUISITION, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_REQUISITION_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_REQUISITION_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EPConsigne, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TAB_GENERALINFOS
        '
        resources.ApplyResources(Me.TAB_GENERALINFOS, "TAB_GENERALINFOS")
        Me.TAB_GENERALINFOS.Controls.Add(Me.TAB_MAIN)
        Me.TAB_GENERALINFOS.Controls.Add(Me.TAB_ConsigneExp)
        Me.TAB_GENERALINFOS.Controls.Add(Me.TAB_INVOICING_ADDRESS)
        Me.TAB_GENERALINFOS.Controls.Add(Me.TAB_DELIVERY_ADDRESS)
        Me.TAB_GENERALINFOS.Controls.Add(Me.TAB_CONTACT)
        Me.TAB_GENERALINFOS.Controls.Add(Me.TAB_FORWARDINGAGENT)
        Me.TAB_GENERALINFOS.Controls.Add(Me.TAB_COMMENT)
        Me.TAB_GENERALINFOS.ImageList = Me.ImageList1
        Me.TAB_GENERALINFOS.Name = "TAB_GENERALINFOS"
        Me.TAB_GENERALINFOS.SelectedIndex = 0
        Me.TAB_GENERALINFOS.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        '
        'TAB_MAIN
        '
        Me.TAB_MAIN.Controls.Add(Me.BTN_CONSOLIDATE)
        Me.TAB_MAIN.Controls.Add(Me.GPB_GENERAL)
        Me.TAB_MAIN.Controls.Add(Me.GPB_)
        Me.TAB_MAIN.Controls.Add(Me.BTN_NEW_DELIVERY)
        resources.ApplyResources(Me.TAB_MAIN, "TAB_MAIN")
        Me.TAB_MAIN.Name = "TAB_MAIN"
        Me.TAB_MAIN.UseVisualStyleBackColor = True
        '
        'BTN_CONSOLIDATE
        '
        resources.ApplyResources(Me.BTN_CONSOLIDATE, "BTN_CONSOLIDATE")
        Me.BTN_CONSOLIDATE.Name = "BTN_CONSOLIDATE"
        '
        'GPB_GENERAL
        '
        Me.GPB_GENERAL.Controls.Add(Me.TBX_CUSTOMER)
        Me.GPB_GENERAL.Controls.Add(Me.PCB_INTERSITE)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_TRAY)
        Me.GPB_GENERAL.Controls.Add(Me.BTN_TRAY)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_TRAY)
        Me.GPB_GENERAL.Controls.Add(Me.DTP_RECEIPT)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_RECEIPT)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_NUMBER)
        Me.GPB_GENERAL.Controls.Add(Me.BTN_NUMBER)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_NUMBER)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_CUSTOMER)
        Me.GPB_GENERAL.Controls.Add(Me.CBX_SITE)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_SITE)
        Me.GPB_GENERAL.Controls.Add(Me.DTP_DATE)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_DATE)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_PRIORITYLEVEL)
        Me.GPB_GENERAL.Controls.Add(Me.CBX_PRIORITYLEVEL)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_CUSTOMER_REF)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_CUSTOMER_REF)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_USER)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_USER)
        Me.GPB_GENERAL.Controls.Add(Me.CBX_CURRENCY)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_CURRENCY)
        resources.ApplyResources(Me.GPB_GENERAL, "GPB_GENERAL")
        Me.GPB_GENERAL.Name = "GPB_GENERAL"
        Me.GPB_GENERAL.TabStop = False
        '
        'TBX_CUSTOMER
        '
        resources.ApplyResources(Me.TBX_CUSTOMER, "TBX_CUSTOMER")
        Me.TBX_CUSTOMER.Name = "TBX_CUSTOMER"
        Me.TBX_CUSTOMER.TypeDeTiers = TalvoVia.RSCache.typeCacheTiers.Customer
        '
        'PCB_INTERSITE
        '
        resources.ApplyResources(Me.PCB_INTERSITE, "PCB_INTERSITE")
        Me.PCB_INTERSITE.Name = "PCB_INTERSITE"
        Me.PCB_INTERSITE.TabStop = False
        '
        'TBX_TRAY
        '
        resources.ApplyResources(Me.TBX_TRAY, "TBX_TRAY")
        Me.TBX_TRAY.Name = "TBX_TRAY"
        '
        'BTN_TRAY
        '
        resources.ApplyResources(Me.BTN_TRAY, "BTN_TRAY")
        Me.BTN_TRAY.Name = "BTN_TRAY"
        '
        'LBL_TRAY
        '
        resources.ApplyResources(Me.LBL_TRAY, "LBL_TRAY")
        Me.LBL_TRAY.Name = "LBL_TRAY"
        '
        'DTP_RECEIPT
        '
        resources.ApplyResources(Me.DTP_RECEIPT, "DTP_RECEIPT")
        Me.DTP_RECEIPT.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_RECEIPT.Name = "DTP_RECEIPT"
        '
        'LBL_RECEIPT
        '
        resources.ApplyResources(Me.LBL_RECEIPT, "LBL_RECEIPT")
        Me.LBL_RECEIPT.Name = "LBL_RECEIPT"
        '
        'TBX_NUMBER
        '
        Me.TBX_NUMBER.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.TBX_NUMBER, "TBX_NUMBER")
        Me.TBX_NUMBER.Name = "TBX_NUMBER"
        '
        'BTN_NUMBER
        '
        resources.ApplyResources(Me.BTN_NUMBER, "BTN_NUMBER")
        Me.BTN_NUMBER.Name = "BTN_NUMBER"
        '
        'LBL_NUMBER
        '
        resources.ApplyResources(Me.LBL_NUMBER, "LBL_NUMBER")
        Me.LBL_NUMBER.Name = "LBL_NUMBER"
        '
        'LBL_CUSTOMER
        '
        resources.ApplyResources(Me.LBL_CUSTOMER, "LBL_CUSTOMER")
        Me.LBL_CUSTOMER.Name = "LBL_CUSTOMER"
        '
        'CBX_SITE
        '
        Me.CBX_SITE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_SITE, "CBX_SITE")
        Me.CBX_SITE.Name = "CBX_SITE"
        '
        'LBL_SITE
        '
        resources.ApplyResources(Me.LBL_SITE, "LBL_SITE")
        Me.LBL_SITE.Name = "LBL_SITE"
        '
        'DTP_DATE
        '
        resources.ApplyResources(Me.DTP_DATE, "DTP_DATE")
        Me.DTP_DATE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_DATE.Name = "DTP_DATE"
        '
        'LBL_DATE
        '
        resources.ApplyResources(Me.LBL_DATE, "LBL_DATE")
        Me.LBL_DATE.Name = "LBL_DATE"
        '
        'LBL_PRIORITYLEVEL
        '
        resources.ApplyResources(Me.LBL_PRIORITYLEVEL, "LBL_PRIORITYLEVEL")
        Me.LBL_PRIORITYLEVEL.Name = "LBL_PRIORITYLEVEL"
        '
        'CBX_PRIORITYLEVEL
        '
        Me.CBX_PRIORITYLEVEL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_PRIORITYLEVEL, "CBX_PRIORITYLEVEL")
        Me.CBX_PRIORITYLEVEL.Name = "CBX_PRIORITYLEVEL"
        '
        'TBX_CUSTOMER_REF
        '
        resources.ApplyResources(Me.TBX_CUSTOMER_REF, "TBX_CUSTOMER_REF")
        Me.TBX_CUSTOMER_REF.Name = "TBX_CUSTOMER_REF"
        '
        'LBL_CUSTOMER_REF
        '
        resources.ApplyResources(Me.LBL_CUSTOMER_REF, "LBL_CUSTOMER_REF")
        Me.LBL_CUSTOMER_REF.Name = "LBL_CUSTOMER_REF"
        '
        'TBX_USER
        '
        resources.ApplyResources(Me.TBX_USER, "TBX_USER")
        Me.TBX_USER.Name = "TBX_USER"
        '
        'LBL_USER
        '
        resources.ApplyResources(Me.LBL_USER, "LBL_USER")
        Me.LBL_USER.Name = "LBL_USER"
        '
        'CBX_CURRENCY
        '
        Me.CBX_CURRENCY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_CURRENCY, "CBX_CURRENCY")
        Me.CBX_CURRENCY.Name = "CBX_CURRENCY"
        '
        'LBL_CURRENCY
        '
        resources.ApplyResources(Me.LBL_CURRENCY, "LBL_CURRENCY")
        Me.LBL_CURRENCY.Name = "LBL_CURRENCY"
        '
        'GPB_
        '
        Me.GPB_.Controls.Add(Me.CHB_WAITINGVALIDATION)
        Me.GPB_.Controls.Add(Me.TBX_STATUS)
        Me.GPB_.Controls.Add(Me.TBX_VALIDATEDBY)
        Me.GPB_.Controls.Add(Me.CHB_VALIDATED)
        Me.GPB_.Controls.Add(Me.LBL_STATUS)
        resources.ApplyResources(Me.GPB_, "GPB_")
        Me.GPB_.Name = "GPB_"
        Me.GPB_.TabStop = False
        '
        'CHB_WAITINGVALIDATION
        '
        resources.ApplyResources(Me.CHB_WAITINGVALIDATION, "CHB_WAITINGVALIDATION")
        Me.CHB_WAITINGVALIDATION.Name = "CHB_WAITINGVALIDATION"
        '
        'TBX_STATUS
        '
        resources.ApplyResources(Me.TBX_STATUS, "TBX_STATUS")
        Me.TBX_STATUS.Name = "TBX_STATUS"
        '
        'TBX_VALIDATEDBY
        '
        resources.ApplyResources(Me.TBX_VALIDATEDBY, "TBX_VALIDATEDBY")
        Me.TBX_VALIDATEDBY.Name = "TBX_VALIDATEDBY"
        '
        'CHB_VALIDATED
        '
        resources.ApplyResources(Me.CHB_VALIDATED, "CHB_VALIDATED")
        Me.CHB_VALIDATED.Name = "CHB_VALIDATED"
        '
        'LBL_STATUS
        '
        resources.ApplyResources(Me.LBL_STATUS, "LBL_STATUS")
        Me.LBL_STATUS.Name = "LBL_STATUS"
        '
        'BTN_NEW_DELIVERY
        '
        resources.ApplyResources(Me.BTN_NEW_DELIVERY, "BTN_NEW_DELIVERY")
        Me.BTN_NEW_DELIVERY.Name = "BTN_NEW_DELIVERY"
        '
        'TAB_ConsigneExp
        '
        Me.TAB_ConsigneExp.Controls.Add(Me.dtp_ship)
        Me.TAB_ConsigneExp.Controls.Add(Me.lst_parentOrders)
        Me.TAB_ConsigneExp.Controls.Add(Me.Label3)
        Me.TAB_ConsigneExp.Controls.Add(Me.Label4)
        Me.TAB_ConsigneExp.Controls.Add(Me.lbl_jours)
        Me.TAB_ConsigneExp.Controls.Add(Me.cbx_jours)
        Me.TAB_ConsigneExp.Controls.Add(Me.lbl_cmdparent)
        Me.TAB_ConsigneExp.Controls.Add(Me.btn_cmdParent)
        Me.TAB_ConsigneExp.Controls.Add(Me.tbx_cmdParent)
        Me.TAB_ConsigneExp.Controls.Add(Me.Label2)
        Me.TAB_ConsigneExp.Controls.Add(Me.Label1)
        Me.TAB_ConsigneExp.Controls.Add(Me.cbx_consigneexp)
        Me.TAB_ConsigneExp.Controls.Add(Me.tbx_comment)
        resources.ApplyResources(Me.TAB_ConsigneExp, "TAB_ConsigneExp")
        Me.TAB_ConsigneExp.Name = "TAB_ConsigneExp"
        Me.TAB_ConsigneExp.UseVisualStyleBackColor = True
        '
        'dtp_ship
        '
        Me.dtp_ship.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.bind_consigne, "DATELIVRAISON", True))
        Me.dtp_ship.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        resources.ApplyResources(Me.dtp_ship, "dtp_ship")
        Me.dtp_ship.Name = "dtp_ship"
        '
        'lst_parentOrders
        '
        Me.lst_parentOrders.FormattingEnabled = True
        resources.ApplyResources(Me.lst_parentOrders, "lst_parentOrders")
        Me.lst_parentOrders.Name = "lst_parentOrders"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'lbl_jours
        '
        resources.ApplyResources(Me.lbl_jours, "lbl_jours")
        Me.lbl_jours.Name = "lbl_jours"
        '
        'cbx_jours
        '
        Me.cbx_jours.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bind_consigne, "IDJOURS", True))
        Me.cbx_jours.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_jours.FormattingEnabled = True
        resources.ApplyResources(Me.cbx_jours, "cbx_jours")
        Me.cbx_jours.Name = "cbx_jours"
        '
        'bind_consigne
        '
        Me.bind_consigne.DataMember = "TBL_CMDCLIENT_CONSIGNEEXP"
        '
        'lbl_cmdparent
        '
        resources.ApplyResources(Me.lbl_cmdparent, "lbl_cmdparent")
        Me.lbl_cmdparent.Name = "lbl_cmdparent"
        '
        'btn_cmdParent
        '
        resources.ApplyResources(Me.btn_cmdParent, "btn_cmdParent")
        Me.btn_cmdParent.Name = "btn_cmdParent"
        Me.btn_cmdParent.UseVisualStyleBackColor = True
        '
        'tbx_cmdParent
        '
        Me.tbx_cmdParent.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_consigne, "numdoc", True))
        resources.ApplyResources(Me.tbx_cmdParent, "tbx_cmdParent")
        Me.tbx_cmdParent.Name = "tbx_cmdParent"
        Me.tbx_cmdParent.ReadOnly = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cbx_consigneexp
        '
        Me.cbx_consigneexp.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bind_consigne, "IDCONSIGNEEXP", True))
        Me.cbx_consigneexp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_consigneexp.FormattingEnabled = True
        resources.ApplyResources(Me.cbx_consigneexp, "cbx_consigneexp")
        Me.cbx_consigneexp.Name = "cbx_consigneexp"
        '
        'tbx_comment
        '
        resources.ApplyResources(Me.tbx_comment, "tbx_comment")
        Me.tbx_comment.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_consigne, "COMMENT", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.tbx_comment.Name = "tbx_comment"
        '
        'TAB_INVOICING_ADDRESS
        '
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.LBL_INVOICING_ADDRESS_STATE)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.TBX_INVOICING_STATE)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.CBX_INVOICING_COUNTRY)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.BTN_INVOICING_SITE)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.LBL_INVOICING_ADDRESS_ADDRESS)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.LBL_INVOICING_ADDRESS_ZC)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.LBL_INVOICING_ADDRESS_CITY)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.LBL_INVOICING_ADDRESS_COUNTRY)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.TBX_INVOICING_ADDRESS_1)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.TBX_INVOICING_ZC)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.TBX_INVOICING_CITY)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.TBX_INVOICING_ADDRESS_2)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.TBX_INVOICING_ADDRESS_3)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.TBX_INVOICING_PHONE)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.TBX_INVOICING_FAX)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.TBX_INVOICING_MAIL)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.LBL_INVOICING_ADDRESS_PHONE)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.LBL_INVOICING_ADDRESS_FAX)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.LBL_INVOICING_ADDRESS_MAIL)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.LBL_INVOICING_ADDRESS_SITE)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.TBX_INVOICING_SITE)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.LBL_PAYMENT_MODE)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.LBL_PAYMENT_DELAY)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.CBX_PAYMENT_MODE)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.CBX_PAYMENT_DELAY)
        resources.ApplyResources(Me.TAB_INVOICING_ADDRESS, "TAB_INVOICING_ADDRESS")
        Me.TAB_INVOICING_ADDRESS.Name = "TAB_INVOICING_ADDRESS"
        Me.TAB_INVOICING_ADDRESS.UseVisualStyleBackColor = True
        '
        'LBL_INVOICING_ADDRESS_STATE
        '
        resources.ApplyResources(Me.LBL_INVOICING_ADDRESS_STATE, "LBL_INVOICING_ADDRESS_STATE")
        Me.LBL_INVOICING_ADDRESS_STATE.Name = "LBL_INVOICING_ADDRESS_STATE"
        '
        'TBX_INVOICING_STATE
        '
        resources.ApplyResources(Me.TBX_INVOICING_STATE, "TBX_INVOICING_STATE")
        Me.TBX_INVOICING_STATE.Name = "TBX_INVOICING_STATE"
        '
        'CBX_INVOICING_COUNTRY
        '
        Me.CBX_INVOICING_COUNTRY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_INVOICING_COUNTRY, "CBX_INVOICING_COUNTRY")
        Me.CBX_INVOICING_COUNTRY.Name = "CBX_INVOICING_COUNTRY"
        '
        'BTN_INVOICING_SITE
        '
        resources.ApplyResources(Me.BTN_INVOICING_SITE, "BTN_INVOICING_SITE")
        Me.BTN_INVOICING_SITE.Name = "BTN_INVOICING_SITE"
        '
        'LBL_INVOICING_ADDRESS_ADDRESS
        '
        resources.ApplyResources(Me.LBL_INVOICING_ADDRESS_ADDRESS, "LBL_INVOICING_ADDRESS_ADDRESS")
        Me.LBL_INVOICING_ADDRESS_ADDRESS.Name = "LBL_INVOICING_ADDRESS_ADDRESS"
        '
        'LBL_INVOICING_ADDRESS_ZC
        '
        resources.ApplyResources(Me.LBL_INVOICING_ADDRESS_ZC, "LBL_INVOICING_ADDRESS_ZC")
        Me.LBL_INVOICING_ADDRESS_ZC.Name = "LBL_INVOICING_ADDRESS_ZC"
        '
        'LBL_INVOICING_ADDRESS_CITY
        '
        resources.ApplyResources(Me.LBL_INVOICING_ADDRESS_CITY, "LBL_INVOICING_ADDRESS_CITY")
        Me.LBL_INVOICING_ADDRESS_CITY.Name = "LBL_INVOICING_ADDRESS_CITY"
        '
        'LBL_INVOICING_ADDRESS_COUNTRY
        '
        resources.ApplyResources(Me.LBL_INVOICING_ADDRESS_COUNTRY, "LBL_INVOICING_ADDRESS_COUNTRY")
        Me.LBL_INVOICING_ADDRESS_COUNTRY.Name = "LBL_INVOICING_ADDRESS_COUNTRY"
        '
        'TBX_INVOICING_ADDRESS_1
        '
        resources.ApplyResources(Me.TBX_INVOICING_ADDRESS_1, "TBX_INVOICING_ADDRESS_1")
        Me.TBX_INVOICING_ADDRESS_1.Name = "TBX_INVOICING_ADDRESS_1"
        '
        'TBX_INVOICING_ZC
        '
        resources.ApplyResources(Me.TBX_INVOICING_ZC, "TBX_INVOICING_ZC")
        Me.TBX_INVOICING_ZC.Name = "TBX_INVOICING_ZC"
        '
        'TBX_INVOICING_CITY
        '
        resources.ApplyResources(Me.TBX_INVOICING_CITY, "TBX_INVOICING_CITY")
        Me.TBX_INVOICING_CITY.Name = "TBX_INVOICING_CITY"
        '
        'TBX_INVOICING_ADDRESS_2
        '
        resources.ApplyResources(Me.TBX_INVOICING_ADDRESS_2, "TBX_INVOICING_ADDRESS_2")
        Me.TBX_INVOICING_ADDRESS_2.Name = "TBX_INVOICING_ADDRESS_2"
        '
        'TBX_INVOICING_ADDRESS_3
        '
        resources.ApplyResources(Me.TBX_INVOICING_ADDRESS_3, "TBX_INVOICING_ADDRESS_3")
        Me.TBX_INVOICING_ADDRESS_3.Name = "TBX_INVOICING_ADDRESS_3"
        '
        'TBX_INVOICING_PHONE
        '
        resources.ApplyResources(Me.TBX_INVOICING_PHONE, "TBX_INVOICING_PHONE")
        Me.TBX_INVOICING_PHONE.Name = "TBX_INVOICING_PHONE"
        '
        'TBX_INVOICING_FAX
        '
        resources.ApplyResources(Me.TBX_INVOICING_FAX, "TBX_INVOICING_FAX")
        Me.TBX_INVOICING_FAX.Name = "TBX_INVOICING_FAX"
        '
        'TBX_INVOICING_MAIL
        '
        resources.ApplyResources(Me.TBX_INVOICING_MAIL, "TBX_INVOICING_MAIL")
        Me.TBX_INVOICING_MAIL.Name = "TBX_INVOICING_MAIL"
        '
        'LBL_INVOICING_ADDRESS_PHONE
        '
        resources.ApplyResources(Me.LBL_INVOICING_ADDRESS_PHONE, "LBL_INVOICING_ADDRESS_PHONE")
        Me.LBL_INVOICING_ADDRESS_PHONE.Name = "LBL_INVOICING_ADDRESS_PHONE"
        '
        'LBL_INVOICING_ADDRESS_FAX
        '
        resources.ApplyResources(Me.LBL_INVOICING_ADDRESS_FAX, "LBL_INVOICING_ADDRESS_FAX")
        Me.LBL_INVOICING_ADDRESS_FAX.Name = "LBL_INVOICING_ADDRESS_FAX"
        '
        'LBL_INVOICING_ADDRESS_MAIL
        '
        resources.ApplyResources(Me.LBL_INVOICING_ADDRESS_MAIL, "LBL_INVOICING_ADDRESS_MAIL")
        Me.LBL_INVOICING_ADDRESS_MAIL.Name = "LBL_INVOICING_ADDRESS_MAIL"
        '
        'LBL_INVOICING_ADDRESS_SITE
        '
        resources.ApplyResources(Me.LBL_INVOICING_ADDRESS_SITE, "LBL_INVOICING_ADDRESS_SITE")
        Me.LBL_INVOICING_ADDRESS_SITE.Name = "LBL_INVOICING_ADDRESS_SITE"
        '
        'TBX_INVOICING_SITE
        '
        resources.ApplyResources(Me.TBX_INVOICING_SITE, "TBX_INVOICING_SITE")
        Me.TBX_INVOICING_SITE.Name = "TBX_INVOICING_SITE"
        '
        'LBL_PAYMENT_MODE
        '
        resources.ApplyResources(Me.LBL_PAYMENT_MODE, "LBL_PAYMENT_MODE")
        Me.LBL_PAYMENT_MODE.Name = "LBL_PAYMENT_MODE"
        '
        'LBL_PAYMENT_DELAY
        '
        resources.ApplyResources(Me.LBL_PAYMENT_DELAY, "LBL_PAYMENT_DELAY")
        Me.LBL_PAYMENT_DELAY.Name = "LBL_PAYMENT_DELAY"
        '
        'CBX_PAYMENT_MODE
        '
        Me.CBX_PAYMENT_MODE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_PAYMENT_MODE, "CBX_PAYMENT_MODE")
        Me.CBX_PAYMENT_MODE.Name = "CBX_PAYMENT_MODE"
        '
        'CBX_PAYMENT_DELAY
        '
        Me.CBX_PAYMENT_DELAY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_PAYMENT_DELAY, "CBX_PAYMENT_DELAY")
        Me.CBX_PAYMENT_DELAY.Name = "CBX_PAYMENT_DELAY"
        '
        'TAB_DELIVERY_ADDRESS
        '
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.RTB_PARTIAL)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.CHB_PARTIAL)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.LBL_DELIVERY_ADDRESS_STATE)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.TBX_DELIVERY_STATE)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.CBX_DELIVERY_COUNTRY)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.BTN_DELIVERY_SITE)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.LBL_DELIVERY_ADDRESS_ADDRESS)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.LBL_DELIVERY_ADDRESS_ZC)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.LBL_DELIVERY_ADDRESS_CITY)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.LBL_DELIVERY_ADDRESS_COUNTRY)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.TBX_DELIVERY_ADDRESS_1)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.TBX_DELIVERY_ZC)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.TBX_DELIVERY_CITY)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.TBX_DELIVERY_ADDRESS_2)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.TBX_DELIVERY_ADDRESS_3)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.TBX_DELIVERY_PHONE)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.TBX_DELIVERY_FAX)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.TBX_DELIVERY_MAIL)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.LBL_DELIVERY_ADDRESS_PHONE)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.LBL_DELIVERY_ADDRESS_FAX)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.LBL_DELIVERY_ADDRESS_MAIL)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.LBL_DELIVERY_ADDRESS_SITE)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.TBX_DELIVERY_SITE)
        resources.ApplyResources(Me.TAB_DELIVERY_ADDRESS, "TAB_DELIVERY_ADDRESS")
        Me.TAB_DELIVERY_ADDRESS.Name = "TAB_DELIVERY_ADDRESS"
        Me.TAB_DELIVERY_ADDRESS.UseVisualStyleBackColor = True
        '
        'RTB_PARTIAL
        '
        resources.ApplyResources(Me.RTB_PARTIAL, "RTB_PARTIAL")
        Me.RTB_PARTIAL.Name = "RTB_PARTIAL"
        '
        'CHB_PARTIAL
        '
        resources.ApplyResources(Me.CHB_PARTIAL, "CHB_PARTIAL")
        Me.CHB_PARTIAL.Name = "CHB_PARTIAL"
        '
        'LBL_DELIVERY_ADDRESS_STATE
        '
        resources.ApplyResources(Me.LBL_DELIVERY_ADDRESS_STATE, "LBL_DELIVERY_ADDRESS_STATE")
        Me.LBL_DELIVERY_ADDRESS_STATE.Name = "LBL_DELIVERY_ADDRESS_STATE"
        '
        'TBX_DELIVERY_STATE
        '
        resources.ApplyResources(Me.TBX_DELIVERY_STATE, "TBX_DELIVERY_STATE")
        Me.TBX_DELIVERY_STATE.Name = "TBX_DELIVERY_STATE"
        '
        'CBX_DELIVERY_COUNTRY
        '
        Me.CBX_DELIVERY_COUNTRY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_DELIVERY_COUNTRY, "CBX_DELIVERY_COUNTRY")
        Me.CBX_DELIVERY_COUNTRY.Name = "CBX_DELIVERY_COUNTRY"
        '
        'BTN_DELIVERY_SITE
        '
        resources.ApplyResources(Me.BTN_DELIVERY_SITE, "BTN_DELIVERY_SITE")
        Me.BTN_DELIVERY_SITE.Name = "BTN_DELIVERY_SITE"
        '
        'LBL_DELIVERY_ADDRESS_ADDRESS
        '
        resources.ApplyResources(Me.LBL_DELIVERY_ADDRESS_ADDRESS, "LBL_DELIVERY_ADDRESS_ADDRESS")
        Me.LBL_DELIVERY_ADDRESS_ADDRESS.Name = "LBL_DELIVERY_ADDRESS_ADDRESS"
        '
        'LBL_DELIVERY_ADDRESS_ZC
        '
        resources.ApplyResources(Me.LBL_DELIVERY_ADDRESS_ZC, "LBL_DELIVERY_ADDRESS_ZC")
        Me.LBL_DELIVERY_ADDRESS_ZC.Name = "LBL_DELIVERY_ADDRESS_ZC"
        '
        'LBL_DELIVERY_ADDRESS_CITY
        '
        resources.ApplyResources(Me.LBL_DELIVERY_ADDRESS_CITY, "LBL_DELIVERY_ADDRESS_CITY")
        Me.LBL_DELIVERY_ADDRESS_CITY.Name = "LBL_DELIVERY_ADDRESS_CITY"
        '
        'LBL_DELIVERY_ADDRESS_COUNTRY
        '
        resources.ApplyResources(Me.LBL_DELIVERY_ADDRESS_COUNTRY, "LBL_DELIVERY_ADDRESS_COUNTRY")
        Me.LBL_DELIVERY_ADDRESS_COUNTRY.Name = "LBL_DELIVERY_ADDRESS_COUNTRY"
        '
        'TBX_DELIVERY_ADDRESS_1
        '
        resources.ApplyResources(Me.TBX_DELIVERY_ADDRESS_1, "TBX_DELIVERY_ADDRESS_1")
        Me.TBX_DELIVERY_ADDRESS_1.Name = "TBX_DELIVERY_ADDRESS_1"
        '
        'TBX_DELIVERY_ZC
        '
        resources.ApplyResources(Me.TBX_DELIVERY_ZC, "TBX_DELIVERY_ZC")
        Me.TBX_DELIVERY_ZC.Name = "TBX_DELIVERY_ZC"
        '
        'TBX_DELIVERY_CITY
        '
        resources.ApplyResources(Me.TBX_DELIVERY_CITY, "TBX_DELIVERY_CITY")
        Me.TBX_DELIVERY_CITY.Name = "TBX_DELIVERY_CITY"
        '
        'TBX_DELIVERY_ADDRESS_2
        '
        resources.ApplyResources(Me.TBX_DELIVERY_ADDRESS_2, "TBX_DELIVERY_ADDRESS_2")
        Me.TBX_DELIVERY_ADDRESS_2.Name = "TBX_DELIVERY_ADDRESS_2"
        '
        'TBX_DELIVERY_ADDRESS_3
        '
        resources.ApplyResources(Me.TBX_DELIVERY_ADDRESS_3, "TBX_DELIVERY_ADDRESS_3")
        Me.TBX_DELIVERY_ADDRESS_3.Name = "TBX_DELIVERY_ADDRESS_3"
        '
        'TBX_DELIVERY_PHONE
        '
        resources.ApplyResources(Me.TBX_DELIVERY_PHONE, "TBX_DELIVERY_PHONE")
        Me.TBX_DELIVERY_PHONE.Name = "TBX_DELIVERY_PHONE"
        '
        'TBX_DELIVERY_FAX
        '
        resources.ApplyResources(Me.TBX_DELIVERY_FAX, "TBX_DELIVERY_FAX")
        Me.TBX_DELIVERY_FAX.Name = "TBX_DELIVERY_FAX"
        '
        'TBX_DELIVERY_MAIL
        '
        resources.ApplyResources(Me.TBX_DELIVERY_MAIL, "TBX_DELIVERY_MAIL")
        Me.TBX_DELIVERY_MAIL.Name = "TBX_DELIVERY_MAIL"
        '
        'LBL_DELIVERY_ADDRESS_PHONE
        '
        resources.ApplyResources(Me.LBL_DELIVERY_ADDRESS_PHONE, "LBL_DELIVERY_ADDRESS_PHONE")
        Me.LBL_DELIVERY_ADDRESS_PHONE.Name = "LBL_DELIVERY_ADDRESS_PHONE"
        '
        'LBL_DELIVERY_ADDRESS_FAX
        '
        resources.ApplyResources(Me.LBL_DELIVERY_ADDRESS_FAX, "LBL_DELIVERY_ADDRESS_FAX")
        Me.LBL_DELIVERY_ADDRESS_FAX.Name = "LBL_DELIVERY_ADDRESS_FAX"
        '
        'LBL_DELIVERY_ADDRESS_MAIL
        '
        resources.ApplyResources(Me.LBL_DELIVERY_ADDRESS_MAIL, "LBL_DELIVERY_ADDRESS_MAIL")
        Me.LBL_DELIVERY_ADDRESS_MAIL.Name = "LBL_DELIVERY_ADDRESS_MAIL"
        '
        'LBL_DELIVERY_ADDRESS_SITE
        '
        resources.ApplyResources(Me.LBL_DELIVERY_ADDRESS_SITE, "LBL_DELIVERY_ADDRESS_SITE")
        Me.LBL_DELIVERY_ADDRESS_SITE.Name = "LBL_DELIVERY_ADDRESS_SITE"
        '
        'TBX_DELIVERY_SITE
        '
        resources.ApplyResources(Me.TBX_DELIVERY_SITE, "TBX_DELIVERY_SITE")
        Me.TBX_DELIVERY_SITE.Name = "TBX_DELIVERY_SITE"
        '
        'TAB_CONTACT
        '
        Me.TAB_CONTACT.Controls.Add(Me.FPS_CONTACT)
        resources.ApplyResources(Me.TAB_CONTACT, "TAB_CONTACT")
        Me.TAB_CONTACT.Name = "TAB_CONTACT"
        Me.TAB_CONTACT.UseVisualStyleBackColor = True
        '
        'FPS_CONTACT
        '
        Me.FPS_CONTACT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_CONTACT.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_CONTACT.ContextMenu = Me.CTXMNU_CONTACT
        resources.ApplyResources(Me.FPS_CONTACT, "FPS_CONTACT")
        Me.FPS_CONTACT.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_CONTACT.Name = "FPS_CONTACT"
        Me.FPS_CONTACT.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_CONTACT.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_CONTACT_Sheet1})
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_CONTACT.TextTipAppearance = TipAppearance2
        Me.FPS_CONTACT.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_CONTACT
        '
        Me.CTXMNU_CONTACT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_CONTACT_VIEW, Me.CTXMNU_CONTACT_ADD, Me.CTXMNU_CONTACT_REMOVE})
        '
        'CTXMNU_CONTACT_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_CONTACT_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_CONTACT_VIEW, "CTXMNU_CONTACT_VIEW")
        Me.CTXMNU_CONTACT_VIEW.Index = 0
        Me.CTXMNU_CONTACT_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_CONTACT_VIEW, "View")
        '
        'CTXMNU_CONTACT_ADD
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_CONTACT_ADD, True)
        resources.ApplyResources(Me.CTXMNU_CONTACT_ADD, "CTXMNU_CONTACT_ADD")
        Me.CTXMNU_CONTACT_ADD.Index = 1
        Me.CTXMNU_CONTACT_ADD.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_CONTACT_ADD, "Add")
        '
        'CTXMNU_CONTACT_REMOVE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_CONTACT_REMOVE, True)
        resources.ApplyResources(Me.CTXMNU_CONTACT_REMOVE, "CTXMNU_CONTACT_REMOVE")
        Me.CTXMNU_CONTACT_REMOVE.Index = 2
        Me.CTXMNU_CONTACT_REMOVE.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_CONTACT_REMOVE, "Delete")
        '
        'FPS_CONTACT_Sheet1
        '
        Me.FPS_CONTACT_Sheet1.Reset()
        Me.FPS_CONTACT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_CONTACT_Sheet1.SheetName = "Sheet1"
        Me.FPS_CONTACT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_FORWARDINGAGENT
        '
        Me.TAB_FORWARDINGAGENT.Controls.Add(Me.LBL_FORWARDING_AGENT_ACCOUNT)
        Me.TAB_FORWARDINGAGENT.Controls.Add(Me.CBX_FORWARDING_AGENT_ACCOUNT)
        Me.TAB_FORWARDINGAGENT.Controls.Add(Me.CBX_FORWARDING_AGENT_NAME)
        Me.TAB_FORWARDINGAGENT.Controls.Add(Me.LBL_FORWARDING_AGENT_NAME)
        Me.TAB_FORWARDINGAGENT.Controls.Add(Me.LBL_FORWARDING_AGENT_STATE)
        Me.TAB_FORWARDINGAGENT.Controls.Add(Me.TBX_FORWARDING_AGENT_STATE)
        Me.TAB_FORWARDINGAGENT.Controls.Add(Me.CBX_FORWARDING_AGENT_COUNTRY)
        Me.TAB_FORWARDINGAGENT.Controls.Add(Me.BTN_FORWARDING_AGENT_SITE)
        Me.TAB_FORWARDINGAGENT.Controls.Add(Me.LBL_FORWARDING_AGENT_ADDRESS)
        Me.TAB_FORWARDINGAGENT.Controls.Add(Me.LBL_FORWARDING_AGENT_ZC)
        Me.TAB_FORWARDINGAGENT.Controls.Add(Me.LBL_FORWARDING_AGENT_CITY)
        Me.TAB_FORWARDINGAGENT.Controls.Add(Me.LBL_FORWARDING_AGENT_COUNTRY)
        Me.TAB_FORWARDINGAGENT.Controls.Add(Me.TBX_FORWARDING_AGENT_ADDRESS_1)
        Me.TAB_FORWARDINGAGENT.Controls.Add(Me.TBX_FORWARDING_AGENT_ZC)
        Me.TAB_FORWARDINGAGENT.Controls.Add(Me.TBX_FORWARDING_AGENT_CITY)
        Me.TAB_FORWARDINGAGENT.Controls.Add(Me.TBX_FORWARDING_AGENT_ADDRESS_2)
        Me.TAB_FORWARDINGAGENT.Controls.Add(Me.TBX_FORWARDING_AGENT_ADDRESS_3)
        Me.TAB_FORWARDINGAGENT.Controls.Add(Me.TBX_FORWARDING_AGENT_PHONE)
        Me.TAB_FORWARDINGAGENT.Controls.Add(Me.TBX_FORWARDING_AGENT_FAX)
        Me.TAB_FORWARDINGAGENT.Controls.Add(Me.TBX_FORWARDING_AGENT_MAIL)
        Me.TAB_FORWARDINGAGENT.Controls.Add(Me.LBL_FORWARDING_AGENT_PHONE)
        Me.TAB_FORWARDINGAGENT.Controls.Add(Me.LBL_FORWARDING_AGENT_FAX)
        Me.TAB_FORWARDINGAGENT.Controls.Add(Me.LBL_FORWARDING_AGENT_MAIL)
        Me.TAB_FORWARDINGAGENT.Controls.Add(Me.LBL_FORWARDING_AGENT_SITE)
        Me.TAB_FORWARDINGAGENT.Controls.Add(Me.TBX_FORWARDING_AGENT_SITE)
        resources.ApplyResources(Me.TAB_FORWARDINGAGENT, "TAB_FORWARDINGAGENT")
        Me.TAB_FORWARDINGAGENT.Name = "TAB_FORWARDINGAGENT"
        Me.TAB_FORWARDINGAGENT.UseVisualStyleBackColor = True
        '
        'LBL_FORWARDING_AGENT_ACCOUNT
        '
        resources.ApplyResources(Me.LBL_FORWARDING_AGENT_ACCOUNT, "LBL_FORWARDING_AGENT_ACCOUNT")
        Me.LBL_FORWARDING_AGENT_ACCOUNT.Name = "LBL_FORWARDING_AGENT_ACCOUNT"
        '
        'CBX_FORWARDING_AGENT_ACCOUNT
        '
        Me.CBX_FORWARDING_AGENT_ACCOUNT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_FORWARDING_AGENT_ACCOUNT, "CBX_FORWARDING_AGENT_ACCOUNT")
        Me.CBX_FORWARDING_AGENT_ACCOUNT.Name = "CBX_FORWARDING_AGENT_ACCOUNT"
        '
        'CBX_FORWARDING_AGENT_NAME
        '
        Me.CBX_FORWARDING_AGENT_NAME.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_FORWARDING_AGENT_NAME, "CBX_FORWARDING_AGENT_NAME")
        Me.CBX_FORWARDING_AGENT_NAME.Name = "CBX_FORWARDING_AGENT_NAME"
        '
        'LBL_FORWARDING_AGENT_NAME
        '
        resources.ApplyResources(Me.LBL_FORWARDING_AGENT_NAME, "LBL_FORWARDING_AGENT_NAME")
        Me.LBL_FORWARDING_AGENT_NAME.Name = "LBL_FORWARDING_AGENT_NAME"
        '
        'LBL_FORWARDING_AGENT_STATE
        '
        resources.ApplyResources(Me.LBL_FORWARDING_AGENT_STATE, "LBL_FORWARDING_AGENT_STATE")
        Me.LBL_FORWARDING_AGENT_STATE.Name = "LBL_FORWARDING_AGENT_STATE"
        '
        'TBX_FORWARDING_AGENT_STATE
        '
        resources.ApplyResources(Me.TBX_FORWARDING_AGENT_STATE, "TBX_FORWARDING_AGENT_STATE")
        Me.TBX_FORWARDING_AGENT_STATE.Name = "TBX_FORWARDING_AGENT_STATE"
        '
        'CBX_FORWARDING_AGENT_COUNTRY
        '
        Me.CBX_FORWARDING_AGENT_COUNTRY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_FORWARDING_AGENT_COUNTRY, "CBX_FORWARDING_AGENT_COUNTRY")
        Me.CBX_FORWARDING_AGENT_COUNTRY.Name = "CBX_FORWARDING_AGENT_COUNTRY"
        '
        'BTN_FORWARDING_AGENT_SITE
        '
        resources.ApplyResources(Me.BTN_FORWARDING_AGENT_SITE, "BTN_FORWARDING_AGENT_SITE")
        Me.BTN_FORWARDING_AGENT_SITE.Name = "BTN_FORWARDING_AGENT_SITE"
        '
        'LBL_FORWARDING_AGENT_ADDRESS
        '
        resources.ApplyResources(Me.LBL_FORWARDING_AGENT_ADDRESS, "LBL_FORWARDING_AGENT_ADDRESS")
        Me.LBL_FORWARDING_AGENT_ADDRESS.Name = "LBL_FORWARDING_AGENT_ADDRESS"
        '
        'LBL_FORWARDING_AGENT_ZC
        '
        resources.ApplyResources(Me.LBL_FORWARDING_AGENT_ZC, "LBL_FORWARDING_AGENT_ZC")
        Me.LBL_FORWARDING_AGENT_ZC.Name = "LBL_FORWARDING_AGENT_ZC"
        '
        'LBL_FORWARDING_AGENT_CITY
        '
        resources.ApplyResources(Me.LBL_FORWARDING_AGENT_CITY, "LBL_FORWARDING_AGENT_CITY")
        Me.LBL_FORWARDING_AGENT_CITY.Name = "LBL_FORWARDING_AGENT_CITY"
        '
        'LBL_FORWARDING_AGENT_COUNTRY
        '
        resources.ApplyResources(Me.LBL_FORWARDING_AGENT_COUNTRY, "LBL_FORWARDING_AGENT_COUNTRY")
        Me.LBL_FORWARDING_AGENT_COUNTRY.Name = "LBL_FORWARDING_AGENT_COUNTRY"
        '
        'TBX_FORWARDING_AGENT_ADDRESS_1
        '
        resources.ApplyResources(Me.TBX_FORWARDING_AGENT_ADDRESS_1, "TBX_FORWARDING_AGENT_ADDRESS_1")
        Me.TBX_FORWARDING_AGENT_ADDRESS_1.Name = "TBX_FORWARDING_AGENT_ADDRESS_1"
        '
        'TBX_FORWARDING_AGENT_ZC
        '
        resources.ApplyResources(Me.TBX_FORWARDING_AGENT_ZC, "TBX_FORWARDING_AGENT_ZC")
        Me.TBX_FORWARDING_AGENT_ZC.Name = "TBX_FORWARDING_AGENT_ZC"
        '
        'TBX_FORWARDING_AGENT_CITY
        '
        resources.ApplyResources(Me.TBX_FORWARDING_AGENT_CITY, "TBX_FORWARDING_AGENT_CITY")
        Me.TBX_FORWARDING_AGENT_CITY.Name = "TBX_FORWARDING_AGENT_CITY"
        '
        'TBX_FORWARDING_AGENT_ADDRESS_2
        '
        resources.ApplyResources(Me.TBX_FORWARDING_AGENT_ADDRESS_2, "TBX_FORWARDING_AGENT_ADDRESS_2")
        Me.TBX_FORWARDING_AGENT_ADDRESS_2.Name = "TBX_FORWARDING_AGENT_ADDRESS_2"
        '
        'TBX_FORWARDING_AGENT_ADDRESS_3
        '
        resources.ApplyResources(Me.TBX_FORWARDING_AGENT_ADDRESS_3, "TBX_FORWARDING_AGENT_ADDRESS_3")
        Me.TBX_FORWARDING_AGENT_ADDRESS_3.Name = "TBX_FORWARDING_AGENT_ADDRESS_3"
        '
        'TBX_FORWARDING_AGENT_PHONE
        '
        resources.ApplyResources(Me.TBX_FORWARDING_AGENT_PHONE, "TBX_FORWARDING_AGENT_PHONE")
        Me.TBX_FORWARDING_AGENT_PHONE.Name = "TBX_FORWARDING_AGENT_PHONE"
        '
        'TBX_FORWARDING_AGENT_FAX
        '
        resources.ApplyResources(Me.TBX_FORWARDING_AGENT_FAX, "TBX_FORWARDING_AGENT_FAX")
        Me.TBX_FORWARDING_AGENT_FAX.Name = "TBX_FORWARDING_AGENT_FAX"
        '
        'TBX_FORWARDING_AGENT_MAIL
        '
        resources.ApplyResources(Me.TBX_FORWARDING_AGENT_MAIL, "TBX_FORWARDING_AGENT_MAIL")
        Me.TBX_FORWARDING_AGENT_MAIL.Name = "TBX_FORWARDING_AGENT_MAIL"
        '
        'LBL_FORWARDING_AGENT_PHONE
        '
        resources.ApplyResources(Me.LBL_FORWARDING_AGENT_PHONE, "LBL_FORWARDING_AGENT_PHONE")
        Me.LBL_FORWARDING_AGENT_PHONE.Name = "LBL_FORWARDING_AGENT_PHONE"
        '
        'LBL_FORWARDING_AGENT_FAX
        '
        resources.ApplyResources(Me.LBL_FORWARDING_AGENT_FAX, "LBL_FORWARDING_AGENT_FAX")
        Me.LBL_FORWARDING_AGENT_FAX.Name = "LBL_FORWARDING_AGENT_FAX"
        '
        'LBL_FORWARDING_AGENT_MAIL
        '
        resources.ApplyResources(Me.LBL_FORWARDING_AGENT_MAIL, "LBL_FORWARDING_AGENT_MAIL")
        Me.LBL_FORWARDING_AGENT_MAIL.Name = "LBL_FORWARDING_AGENT_MAIL"
        '
        'LBL_FORWARDING_AGENT_SITE
        '
        resources.ApplyResources(Me.LBL_FORWARDING_AGENT_SITE, "LBL_FORWARDING_AGENT_SITE")
        Me.LBL_FORWARDING_AGENT_SITE.Name = "LBL_FORWARDING_AGENT_SITE"
        '
        'TBX_FORWARDING_AGENT_SITE
        '
        resources.ApplyResources(Me.TBX_FORWARDING_AGENT_SITE, "TBX_FORWARDING_AGENT_SITE")
        Me.TBX_FORWARDING_AGENT_SITE.Name = "TBX_FORWARDING_AGENT_SITE"
        '
        'TAB_COMMENT
        '
        Me.TAB_COMMENT.Controls.Add(Me.RTB_COMMENT)
        resources.ApplyResources(Me.TAB_COMMENT, "TAB_COMMENT")
        Me.TAB_COMMENT.Name = "TAB_COMMENT"
        Me.TAB_COMMENT.UseVisualStyleBackColor = True
        '
        'RTB_COMMENT
        '
        resources.ApplyResources(Me.RTB_COMMENT, "RTB_COMMENT")
        Me.RTB_COMMENT.Name = "RTB_COMMENT"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        '
        'LBL_TOTAL_WT
        '
        resources.ApplyResources(Me.LBL_TOTAL_WT, "LBL_TOTAL_WT")
        Me.LBL_TOTAL_WT.Name = "LBL_TOTAL_WT"
        '
        'TBX_TOTAL_WT
        '
        resources.ApplyResources(Me.TBX_TOTAL_WT, "TBX_TOTAL_WT")
        Me.TBX_TOTAL_WT.Name = "TBX_TOTAL_WT"
        '
        'TBX_TOTAL_IAT
        '
        resources.ApplyResources(Me.TBX_TOTAL_IAT, "TBX_TOTAL_IAT")
        Me.TBX_TOTAL_IAT.Name = "TBX_TOTAL_IAT"
        '
        'LBL_TOTAL_IAT
        '
        resources.ApplyResources(Me.LBL_TOTAL_IAT, "LBL_TOTAL_IAT")
        Me.LBL_TOTAL_IAT.Name = "LBL_TOTAL_IAT"
        '
        'LBL_VAT
        '
        resources.ApplyResources(Me.LBL_VAT, "LBL_VAT")
        Me.LBL_VAT.Name = "LBL_VAT"
        '
        'TAB_REQUISITION_FOLLOWUP
        '
        resources.ApplyResources(Me.TAB_REQUISITION_FOLLOWUP, "TAB_REQUISITION_FOLLOWUP")
        Me.TAB_REQUISITION_FOLLOWUP.Controls.Add(Me.TAB_DELIVERY)
        Me.TAB_REQUISITION_FOLLOWUP.Controls.Add(Me.TAB_PO_GEN)
        Me.TAB_REQUISITION_FOLLOWUP.Controls.Add(Me.TAB_INVOICE)
        Me.TAB_REQUISITION_FOLLOWUP.Name = "TAB_REQUISITION_FOLLOWUP"
        Me.TAB_REQUISITION_FOLLOWUP.SelectedIndex = 0
        Me.TAB_REQUISITION_FOLLOWUP.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'TAB_DELIVERY
        '
        Me.TAB_DELIVERY.Controls.Add(Me.FPS_DELIVERY)
        resources.ApplyResources(Me.TAB_DELIVERY, "TAB_DELIVERY")
        Me.TAB_DELIVERY.Name = "TAB_DELIVERY"
        '
        'FPS_DELIVERY
        '
        Me.FPS_DELIVERY.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_DELIVERY.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_DELIVERY.ContextMenu = Me.CTXMNU_DELIVERY
        resources.ApplyResources(Me.FPS_DELIVERY, "FPS_DELIVERY")
        Me.FPS_DELIVERY.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_DELIVERY.Name = "FPS_DELIVERY"
        Me.FPS_DELIVERY.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_DELIVERY.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_DELIVERY_Sheet1})
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_DELIVERY.TextTipAppearance = TipAppearance3
        Me.FPS_DELIVERY.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_DELIVERY
        '
        Me.CTXMNU_DELIVERY.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_DELIVERY_VIEW})
        '
        'CTXMNU_DELIVERY_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DELIVERY_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_DELIVERY_VIEW, "CTXMNU_DELIVERY_VIEW")
        Me.CTXMNU_DELIVERY_VIEW.Index = 0
        Me.CTXMNU_DELIVERY_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_DELIVERY_VIEW, "View")
        '
        'FPS_DELIVERY_Sheet1
        '
        Me.FPS_DELIVERY_Sheet1.Reset()
        Me.FPS_DELIVERY_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_DELIVERY_Sheet1.RowCount = 0
        Me.FPS_DELIVERY_Sheet1.SheetName = "Sheet1"
        Me.FPS_DELIVERY_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_PO_GEN
        '
        Me.TAB_PO_GEN.Controls.Add(Me.FPS_PO_GEN)
        resources.ApplyResources(Me.TAB_PO_GEN, "TAB_PO_GEN")
        Me.TAB_PO_GEN.Name = "TAB_PO_GEN"
        '
        'FPS_PO_GEN
        '
        Me.FPS_PO_GEN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_PO_GEN.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_PO_GEN.ContextMenu = Me.CTXMNU_PO
        resources.ApplyResources(Me.FPS_PO_GEN, "FPS_PO_GEN")
        Me.FPS_PO_GEN.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_PO_GEN.Name = "FPS_PO_GEN"
        Me.FPS_PO_GEN.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_PO_GEN.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_PO_GEN_Sheet1})
        TipAppearance4.BackColor = System.Drawing.SystemColors.Info
        TipAppearance4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_PO_GEN.TextTipAppearance = TipAppearance4
        Me.FPS_PO_GEN.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_PO
        '
        Me.CTXMNU_PO.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_PO_VIEW})
        '
        'CTXMNU_PO_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PO_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_PO_VIEW, "CTXMNU_PO_VIEW")
        Me.CTXMNU_PO_VIEW.Index = 0
        Me.CTXMNU_PO_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_PO_VIEW, "View")
        '
        'FPS_PO_GEN_Sheet1
        '
        Me.FPS_PO_GEN_Sheet1.Reset()
        Me.FPS_PO_GEN_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_PO_GEN_Sheet1.RowCount = 0
        Me.FPS_PO_GEN_Sheet1.SheetName = "Sheet1"
        Me.FPS_PO_GEN_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_INVOICE
        '
        Me.TAB_INVOICE.Controls.Add(Me.FPS_Invoice)
        resources.ApplyResources(Me.TAB_INVOICE, "TAB_INVOICE")
        Me.TAB_INVOICE.Name = "TAB_INVOICE"
        '
        'FPS_Invoice
        '
        Me.FPS_Invoice.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_Invoice.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_Invoice.ContextMenu = Me.CTXMNU_INVOICE
        resources.ApplyResources(Me.FPS_Invoice, "FPS_Invoice")
        Me.FPS_Invoice.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_Invoice.Name = "FPS_Invoice"
        Me.FPS_Invoice.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_Invoice.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_Invoice_Sheet1})
        TipAppearance5.BackColor = System.Drawing.SystemColors.Info
        TipAppearance5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance5.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_Invoice.TextTipAppearance = TipAppearance5
        Me.FPS_Invoice.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_INVOICE
        '
        Me.CTXMNU_INVOICE.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_INVOICE_VIEW})
        '
        'CTXMNU_INVOICE_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_INVOICE_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_INVOICE_VIEW, "CTXMNU_INVOICE_VIEW")
        Me.CTXMNU_INVOICE_VIEW.Index = 0
        Me.CTXMNU_INVOICE_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_INVOICE_VIEW, "View")
        '
        'FPS_Invoice_Sheet1
        '
        Me.FPS_Invoice_Sheet1.Reset()
        Me.FPS_Invoice_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_Invoice_Sheet1.RowCount = 0
        Me.FPS_Invoice_Sheet1.SheetName = "Sheet1"
        Me.FPS_Invoice_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'CBX_VAT
        '
        resources.ApplyResources(Me.CBX_VAT, "CBX_VAT")
        Me.CBX_VAT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_VAT.Name = "CBX_VAT"
        '
        'MenuExtender1
        '
        Me.MenuExtender1.FocusColor2 = System.Drawing.Color.LightSteelBlue
        Me.MenuExtender1.FocusType = CType(1, VelveVik.MenuExtender.MenuDrawStyle)
        Me.MenuExtender1.MenuBarTextColor = System.Drawing.Color.Black
        Me.MenuExtender1.SideBarColor2 = System.Drawing.Color.Gainsboro
        '
        'CTXMNU_REQUISITION_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQUISITION_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_REQUISITION_VIEW, "CTXMNU_REQUISITION_VIEW")
        Me.CTXMNU_REQUISITION_VIEW.Index = 0
        Me.CTXMNU_REQUISITION_VIEW.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_REQUISITION_VIEW_INFOS, Me.CTXMNU_REQUISITION_VIEW_PN, Me.CTXMNU_REQUISITION_VIEW_QUOT, Me.CTXMNU_REQUISITION_VIEW_ORIGIN})
        Me.CTXMNU_REQUISITION_VIEW.OwnerDraw = True
        '
        'CTXMNU_REQUISITION_VIEW_INFOS
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQUISITION_VIEW_INFOS, True)
        Me.CTXMNU_REQUISITION_VIEW_INFOS.Index = 0
        Me.CTXMNU_REQUISITION_VIEW_INFOS.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_REQUISITION_VIEW_INFOS, "Infos")
        resources.ApplyResources(Me.CTXMNU_REQUISITION_VIEW_INFOS, "CTXMNU_REQUISITION_VIEW_INFOS")
        '
        'CTXMNU_REQUISITION_VIEW_PN
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQUISITION_VIEW_PN, True)
        Me.MenuExtender1.SetImage(Me.CTXMNU_REQUISITION_VIEW_PN, CType(resources.GetObject("CTXMNU_REQUISITION_VIEW_PN.Image"), System.Drawing.Image))
        Me.CTXMNU_REQUISITION_VIEW_PN.Index = 1
        Me.CTXMNU_REQUISITION_VIEW_PN.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_REQUISITION_VIEW_PN, "CTXMNU_REQUISITION_VIEW_PN")
        '
        'CTXMNU_REQUISITION_VIEW_QUOT
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQUISITION_VIEW_QUOT, True)
        Me.CTXMNU_REQUISITION_VIEW_QUOT.Index = 2
        Me.CTXMNU_REQUISITION_VIEW_QUOT.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_REQUISITION_VIEW_QUOT, "CTXMNU_REQUISITION_VIEW_QUOT")
        '
        'CTXMNU_REQUISITION_VIEW_ORIGIN
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQUISITION_VIEW_ORIGIN, True)
        Me.CTXMNU_REQUISITION_VIEW_ORIGIN.Index = 3
        Me.CTXMNU_REQUISITION_VIEW_ORIGIN.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_REQUISITION_VIEW_ORIGIN, "CTXMNU_REQUISITION_VIEW_ORIGIN")
        '
        'CTXMNU_REQUISITION_ADD
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQUISITION_ADD, True)
        resources.ApplyResources(Me.CTXMNU_REQUISITION_ADD, "CTXMNU_REQUISITION_ADD")
        Me.CTXMNU_REQUISITION_ADD.Index = 1
        Me.CTXMNU_REQUISITION_ADD.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_REQUISITION_ADD, "Add")
        '
        'CTXMNU_REQUISITION_REMOVE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQUISITION_REMOVE, True)
        resources.ApplyResources(Me.CTXMNU_REQUISITION_REMOVE, "CTXMNU_REQUISITION_REMOVE")
        Me.CTXMNU_REQUISITION_REMOVE.Index = 2
        Me.CTXMNU_REQUISITION_REMOVE.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_REQUISITION_REMOVE, "Delete")
        '
        'CTXMNU_COMMENT_ADD
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_COMMENT_ADD, True)
        resources.ApplyResources(Me.CTXMNU_COMMENT_ADD, "CTXMNU_COMMENT_ADD")
        Me.CTXMNU_COMMENT_ADD.Index = 0
        Me.CTXMNU_COMMENT_ADD.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_COMMENT_ADD, "Add")
        '
        'CTXMNU_COMMENT_REMOVE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_COMMENT_REMOVE, True)
        resources.ApplyResources(Me.CTXMNU_COMMENT_REMOVE, "CTXMNU_COMMENT_REMOVE")
        Me.CTXMNU_COMMENT_REMOVE.Index = 1
        Me.CTXMNU_COMMENT_REMOVE.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_COMMENT_REMOVE, "Delete")
        '
        'CTXMNU_REQUISITION_INSERTKITDATA
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQUISITION_INSERTKITDATA, True)
        resources.ApplyResources(Me.CTXMNU_REQUISITION_INSERTKITDATA, "CTXMNU_REQUISITION_INSERTKITDATA")
        Me.CTXMNU_REQUISITION_INSERTKITDATA.Index = 3
        Me.CTXMNU_REQUISITION_INSERTKITDATA.OwnerDraw = True
        '
        'CTXMNU_KIT_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_KIT_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_KIT_VIEW, "CTXMNU_KIT_VIEW")
        Me.CTXMNU_KIT_VIEW.Index = 0
        Me.CTXMNU_KIT_VIEW.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_KIT_VIEW_INFOS, Me.CTXMNU_KIT_VIEW_PN})
        Me.CTXMNU_KIT_VIEW.OwnerDraw = True
        '
        'CTXMNU_KIT_VIEW_INFOS
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_KIT_VIEW_INFOS, True)
        Me.CTXMNU_KIT_VIEW_INFOS.Index = 0
        Me.CTXMNU_KIT_VIEW_INFOS.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_KIT_VIEW_INFOS, "Infos")
        resources.ApplyResources(Me.CTXMNU_KIT_VIEW_INFOS, "CTXMNU_KIT_VIEW_INFOS")
        '
        'CTXMNU_KIT_VIEW_PN
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_KIT_VIEW_PN, True)
        Me.CTXMNU_KIT_VIEW_PN.Index = 1
        Me.CTXMNU_KIT_VIEW_PN.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_KIT_VIEW_PN, "CTXMNU_KIT_VIEW_PN")
        '
        'CTXMNU_KIT_REMOVE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_KIT_REMOVE, True)
        resources.ApplyResources(Me.CTXMNU_KIT_REMOVE, "CTXMNU_KIT_REMOVE")
        Me.CTXMNU_KIT_REMOVE.Index = 1
        Me.CTXMNU_KIT_REMOVE.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_KIT_REMOVE, "Delete")
        '
        'CTXMNU_REQUISITION_RFQ
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQUISITION_RFQ, True)
        resources.ApplyResources(Me.CTXMNU_REQUISITION_RFQ, "CTXMNU_REQUISITION_RFQ")
        Me.CTXMNU_REQUISITION_RFQ.Index = 4
        Me.CTXMNU_REQUISITION_RFQ.OwnerDraw = True
        '
        'CTXMNU_KIT_RFQ
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_KIT_RFQ, True)
        resources.ApplyResources(Me.CTXMNU_KIT_RFQ, "CTXMNU_KIT_RFQ")
        Me.CTXMNU_KIT_RFQ.Index = 2
        Me.CTXMNU_KIT_RFQ.OwnerDraw = True
        '
        'CTXMNU_REQUISITION_PNCOPY
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQUISITION_PNCOPY, True)
        resources.ApplyResources(Me.CTXMNU_REQUISITION_PNCOPY, "CTXMNU_REQUISITION_PNCOPY")
        Me.MenuExtender1.SetImage(Me.CTXMNU_REQUISITION_PNCOPY, CType(resources.GetObject("CTXMNU_REQUISITION_PNCOPY.Image"), System.Drawing.Image))
        Me.CTXMNU_REQUISITION_PNCOPY.Index = 5
        Me.CTXMNU_REQUISITION_PNCOPY.OwnerDraw = True
        '
        'CTXMNU_REQUISITION_EXCHRATEDATE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQUISITION_EXCHRATEDATE, True)
        resources.ApplyResources(Me.CTXMNU_REQUISITION_EXCHRATEDATE, "CTXMNU_REQUISITION_EXCHRATEDATE")
        Me.MenuExtender1.SetImage(Me.CTXMNU_REQUISITION_EXCHRATEDATE, CType(resources.GetObject("CTXMNU_REQUISITION_EXCHRATEDATE.Image"), System.Drawing.Image))
        Me.CTXMNU_REQUISITION_EXCHRATEDATE.Index = 6
        Me.CTXMNU_REQUISITION_EXCHRATEDATE.OwnerDraw = True
        '
        'CTXMNU_REQUISITION_SYNCHRONIZE_PO
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQUISITION_SYNCHRONIZE_PO, True)
        resources.ApplyResources(Me.CTXMNU_REQUISITION_SYNCHRONIZE_PO, "CTXMNU_REQUISITION_SYNCHRONIZE_PO")
        Me.MenuExtender1.SetImage(Me.CTXMNU_REQUISITION_SYNCHRONIZE_PO, CType(resources.GetObject("CTXMNU_REQUISITION_SYNCHRONIZE_PO.Image"), System.Drawing.Image))
        Me.CTXMNU_REQUISITION_SYNCHRONIZE_PO.Index = 8
        Me.CTXMNU_REQUISITION_SYNCHRONIZE_PO.OwnerDraw = True
        '
        'CTXMNU_REQUISITION_DELETE_PO
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQUISITION_DELETE_PO, True)
        resources.ApplyResources(Me.CTXMNU_REQUISITION_DELETE_PO, "CTXMNU_REQUISITION_DELETE_PO")
        Me.MenuExtender1.SetImage(Me.CTXMNU_REQUISITION_DELETE_PO, CType(resources.GetObject("CTXMNU_REQUISITION_DELETE_PO.Image"), System.Drawing.Image))
        Me.CTXMNU_REQUISITION_DELETE_PO.Index = 9
        Me.CTXMNU_REQUISITION_DELETE_PO.OwnerDraw = True
        '
        'MenuItem1
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem1, True)
        Me.MenuItem1.Index = 12
        Me.MenuItem1.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem1, "MenuItem1")
        '
        'CTXMNU_REQUISITION_ITEM
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQUISITION_ITEM, True)
        Me.MenuExtender1.SetImage(Me.CTXMNU_REQUISITION_ITEM, CType(resources.GetObject("CTXMNU_REQUISITION_ITEM.Image"), System.Drawing.Image))
        Me.CTXMNU_REQUISITION_ITEM.Index = 13
        Me.CTXMNU_REQUISITION_ITEM.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_REQUISITION_ITEM, "CTXMNU_REQUISITION_ITEM")
        '
        'MenuItem2
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem2, True)
        Me.MenuItem2.Index = 7
        Me.MenuItem2.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem2, "MenuItem2")
        '
        'ctx_eligible
        '
        Me.MenuExtender1.SetDrawMenu(Me.ctx_eligible, True)
        Me.ctx_eligible.Index = 14
        Me.ctx_eligible.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ctx_eligible_set, Me.ctx_eligible_remove})
        Me.ctx_eligible.OwnerDraw = True
        resources.ApplyResources(Me.ctx_eligible, "ctx_eligible")
        '
        'ctx_eligible_set
        '
        Me.MenuExtender1.SetDrawMenu(Me.ctx_eligible_set, True)
        Me.ctx_eligible_set.Index = 0
        Me.ctx_eligible_set.OwnerDraw = True
        resources.ApplyResources(Me.ctx_eligible_set, "ctx_eligible_set")
        '
        'ctx_eligible_remove
        '
        Me.MenuExtender1.SetDrawMenu(Me.ctx_eligible_remove, True)
        Me.ctx_eligible_remove.Index = 1
        Me.ctx_eligible_remove.OwnerDraw = True
        resources.ApplyResources(Me.ctx_eligible_remove, "ctx_eligible_remove")
        '
        'mnu_importQtn
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_importQtn, True)
        Me.mnu_importQtn.Index = 15
        Me.mnu_importQtn.OwnerDraw = True
        resources.ApplyResources(Me.mnu_importQtn, "mnu_importQtn")
        '
        'MenuItem3
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem3, True)
        Me.MenuItem3.Index = 10
        Me.MenuItem3.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem3, "MenuItem3")
        '
        'mnu_setAlternate
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_setAlternate, True)
        Me.mnu_setAlternate.Index = 11
        Me.mnu_setAlternate.OwnerDraw = True
        resources.ApplyResources(Me.mnu_setAlternate, "mnu_setAlternate")
        '
        'FPS_REQUISITION
        '
        resources.ApplyResources(Me.FPS_REQUISITION, "FPS_REQUISITION")
        Me.FPS_REQUISITION.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FPS_REQUISITION.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_REQUISITION.ContextMenu = Me.CTXMNU_REQUISITION
        Me.FPS_REQUISITION.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_REQUISITION.Name = "FPS_REQUISITION"
        Me.FPS_REQUISITION.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_REQUISITION.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_REQUISITION_Sheet1, Me.FPS_REQUISITION_Sheet2})
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_REQUISITION.TextTipAppearance = TipAppearance1
        Me.FPS_REQUISITION.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_REQUISITION
        '
        Me.CTXMNU_REQUISITION.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_REQUISITION_VIEW, Me.CTXMNU_REQUISITION_ADD, Me.CTXMNU_REQUISITION_REMOVE, Me.CTXMNU_REQUISITION_INSERTKITDATA, Me.CTXMNU_REQUISITION_RFQ, Me.CTXMNU_REQUISITION_PNCOPY, Me.CTXMNU_REQUISITION_EXCHRATEDATE, Me.MenuItem2, Me.CTXMNU_REQUISITION_SYNCHRONIZE_PO, Me.CTXMNU_REQUISITION_DELETE_PO, Me.MenuItem3, Me.mnu_setAlternate, Me.MenuItem1, Me.CTXMNU_REQUISITION_ITEM, Me.ctx_eligible, Me.mnu_importQtn})
        '
        'FPS_REQUISITION_Sheet1
        '
        Me.FPS_REQUISITION_Sheet1.Reset()
        Me.FPS_REQUISITION_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_REQUISITION_Sheet1.RowCount = 0
        Me.FPS_REQUISITION_Sheet1.SheetName = "PN"
        Me.FPS_REQUISITION_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_REQUISITION_Sheet2
        '
        Me.FPS_REQUISITION_Sheet2.Reset()
        Me.FPS_REQUISITION_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_REQUISITION_Sheet2.RowCount = 0
        Me.FPS_REQUISITION_Sheet2.SheetName = "Comment"
        Me.FPS_REQUISITION_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        resources.ApplyResources(Me.ErrorProvider, "ErrorProvider")
        '
        'LBL_CURRENCY_IAT
        '
        resources.ApplyResources(Me.LBL_CURRENCY_IAT, "LBL_CURRENCY_IAT")
        Me.LBL_CURRENCY_IAT.Name = "LBL_CURRENCY_IAT"
        '
        'LBL_CURRENCY_WT
        '
        resources.ApplyResources(Me.LBL_CURRENCY_WT, "LBL_CURRENCY_WT")
        Me.LBL_CURRENCY_WT.Name = "LBL_CURRENCY_WT"
        '
        'btn_POStatus
        '
        resources.ApplyResources(Me.btn_POStatus, "btn_POStatus")
        Me.btn_POStatus.Name = "btn_POStatus"
        '
        'CTXMNU_COMMENT
        '
        Me.CTXMNU_COMMENT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_COMMENT_ADD, Me.CTXMNU_COMMENT_REMOVE})
        '
        'CTXMNU_KIT
        '
        Me.CTXMNU_KIT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_KIT_VIEW, Me.CTXMNU_KIT_REMOVE, Me.CTXMNU_KIT_RFQ})
        '
        'ShowToolTip
        '
        Me.ShowToolTip.ShowAlways = True
        '
        'EPConsigne
        '
        Me.EPConsigne.ContainerControl = Me
        '
        'FRM_REQUISITION
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.btn_POStatus)
        Me.Controls.Add(Me.LBL_CURRENCY_IAT)
        Me.Controls.Add(Me.LBL_CURRENCY_WT)
        Me.Controls.Add(Me.FPS_REQUISITION)
        Me.Controls.Add(Me.CBX_VAT)
        Me.Controls.Add(Me.TAB_REQUISITION_FOLLOWUP)
        Me.Controls.Add(Me.LBL_TOTAL_WT)
        Me.Controls.Add(Me.TBX_TOTAL_WT)
        Me.Controls.Add(Me.TBX_TOTAL_IAT)
        Me.Controls.Add(Me.LBL_TOTAL_IAT)
        Me.Controls.Add(Me.LBL_VAT)
        Me.Controls.Add(Me.TAB_GENERALINFOS)
        Me.Name = "FRM_REQUISITION"
        Me.TAB_GENERALINFOS.ResumeLayout(False)
        Me.TAB_MAIN.ResumeLayout(False)
        Me.GPB_GENERAL.ResumeLayout(False)
        Me.GPB_GENERAL.PerformLayout()
        CType(Me.PCB_INTERSITE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GPB_.ResumeLayout(False)
        Me.GPB_.PerformLayout()
        Me.TAB_ConsigneExp.ResumeLayout(False)
        Me.TAB_ConsigneExp.PerformLayout()
        CType(Me.bind_consigne, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_INVOICING_ADDRESS.ResumeLayout(False)
        Me.TAB_INVOICING_ADDRESS.PerformLayout()
        Me.TAB_DELIVERY_ADDRESS.ResumeLayout(False)
        Me.TAB_DELIVERY_ADDRESS.PerformLayout()
        Me.TAB_CONTACT.ResumeLayout(False)
        CType(Me.FPS_CONTACT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_CONTACT_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_FORWARDINGAGENT.ResumeLayout(False)
        Me.TAB_FORWARDINGAGENT.PerformLayout()
        Me.TAB_COMMENT.ResumeLayout(False)
        Me.TAB_REQUISITION_FOLLOWUP.ResumeLayout(False)
        Me.TAB_DELIVERY.ResumeLayout(False)
        CType(Me.FPS_DELIVERY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_DELIVERY_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_PO_GEN.ResumeLayout(False)
        CType(Me.FPS_PO_GEN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PO_GEN_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_INVOICE.ResumeLayout(False)
        CType(Me.FPS_Invoice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_Invoice_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_REQUISITION, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_REQUISITION_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_REQUISITION_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EPConsigne, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
