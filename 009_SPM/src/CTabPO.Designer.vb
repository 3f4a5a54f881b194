Partial Class CTabPO
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CTabPO))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance4 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance5 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Me.TAB_GENERALINFOS = New System.Windows.Forms.TabControl
        Me.TAB_MAIN = New System.Windows.Forms.TabPage
        Me.BTN_REMINDER = New System.Windows.Forms.Button
        Me.BTN_Send = New System.Windows.Forms.Button
        Me.GPB_GENERAL = New System.Windows.Forms.GroupBox
        Me.DTP_DEADLINE = New System.Windows.Forms.DateTimePicker
        Me.PCB_INTERSITE = New System.Windows.Forms.PictureBox
        Me.PTB_DROPSHIPMENT = New System.Windows.Forms.PictureBox
        Me.BTN_NUMBER = New System.Windows.Forms.Button
        Me.LBL_DUEDATE = New System.Windows.Forms.Label
        Me.DTP_DUEDATE = New System.Windows.Forms.DateTimePicker
        Me.LBL_DEADLINE = New System.Windows.Forms.Label
        Me.LBL_NUMBER = New System.Windows.Forms.Label
        Me.TBX_NUMBER = New System.Windows.Forms.TextBox
        Me.TBX_VENDOR = New System.Windows.Forms.TextBox
        Me.LBL_SITE = New System.Windows.Forms.Label
        Me.CBX_SITE = New System.Windows.Forms.ComboBox
        Me.LBL_VENDOR = New System.Windows.Forms.Label
        Me.LBL_DATE = New System.Windows.Forms.Label
        Me.DTP_DATE = New System.Windows.Forms.DateTimePicker
        Me.CBX_PRIORITYLEVEL = New System.Windows.Forms.ComboBox
        Me.LBL_PRIORITYLEVEL = New System.Windows.Forms.Label
        Me.TBX_VENDOR_REF = New System.Windows.Forms.TextBox
        Me.LBL_VENDOR_REF = New System.Windows.Forms.Label
        Me.CBX_CURRENCY = New System.Windows.Forms.ComboBox
        Me.LBL_CURRENCY = New System.Windows.Forms.Label
        Me.LBL_USER = New System.Windows.Forms.Label
        Me.TBX_USER = New System.Windows.Forms.TextBox
        Me.GPB_STATUS = New System.Windows.Forms.GroupBox
        Me.CHB_CLOSEDATE = New System.Windows.Forms.CheckBox
        Me.DTP_ACKRECEIPT = New System.Windows.Forms.DateTimePicker
        Me.CHB_ACKNOWLEDGEMENT = New System.Windows.Forms.CheckBox
        Me.DTP_TOCLOSEBEFORE = New System.Windows.Forms.DateTimePicker
        Me.TBX_STATUS = New System.Windows.Forms.TextBox
        Me.CHB_VALIDATED = New System.Windows.Forms.CheckBox
        Me.CHB_WAITINGVALIDATION = New System.Windows.Forms.CheckBox
        Me.TBX_VALIDATEDBY = New System.Windows.Forms.TextBox
        Me.BTN_NEW_RF = New System.Windows.Forms.Button
        Me.TAB_DELIVERY_ADDRESS = New System.Windows.Forms.TabPage
        Me.LBL_DELIVERY_STATE = New System.Windows.Forms.Label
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
        Me.TAB_INVOICING_ADDRESS = New System.Windows.Forms.TabPage
        Me.LBL_INVOICING_STATE = New System.Windows.Forms.Label
        Me.TBX_INVOICING_STATE = New System.Windows.Forms.TextBox
        Me.LBL_PAYMENT_MODE = New System.Windows.Forms.Label
        Me.LBL_PAYMENT_DELAY = New System.Windows.Forms.Label
        Me.CBX_PAYMENT_MODE = New System.Windows.Forms.ComboBox
        Me.CBX_PAYMENT_DELAY = New System.Windows.Forms.ComboBox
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
        Me.TAB_PO_FOLLOWUP = New System.Windows.Forms.TabControl
        Me.TAB_RECEIPT = New System.Windows.Forms.TabPage
        Me.FPS_PO_RECEIPT = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_RECEIPT = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_RECEIPT_VIEW = New System.Windows.Forms.MenuItem
        Me.FPS_PO_RECEIPT_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_REQUISITION = New System.Windows.Forms.TabPage
        Me.FPS_PO_REQUISITION = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_REQUI = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_REQUI_VIEW = New System.Windows.Forms.MenuItem
        Me.FPS_PO_REQUISITION_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_INVOICE = New System.Windows.Forms.TabPage
        Me.FPS_PO_INVOICE = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_INVOICE = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_INVOICE_VIEW = New System.Windows.Forms.MenuItem
        Me.FPS_PO_INVOICE_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.CTXMNU_PO = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_PO_VIEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_PO_VIEW_INFOS = New System.Windows.Forms.MenuItem
        Me.CTXMNU_PO_VIEW_PN = New System.Windows.Forms.MenuItem
        Me.CTXMNU_PO_VIEW_RFQ = New System.Windows.Forms.MenuItem
        Me.CTXMNU_PO_VIEW_Requisition = New System.Windows.Forms.MenuItem
        Me.CTXMNU_PO_ADD = New System.Windows.Forms.MenuItem
        Me.CTXMNU_PO_REMOVE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_PO_INSERTKITDATA = New System.Windows.Forms.MenuItem
        Me.CTXMNU_PO_PNCOPY = New System.Windows.Forms.MenuItem
        Me.ctx_changeDeliveryDate = New System.Windows.Forms.MenuItem
        Me.CBX_VAT = New System.Windows.Forms.ComboBox
        Me.MenuExtender1 = New VelveVik.MenuExtender
        Me.CTXMNU_KIT_VIEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_KIT_VIEW_INFOS = New System.Windows.Forms.MenuItem
        Me.CTXMNU_KIT_VIEW_PN = New System.Windows.Forms.MenuItem
        Me.CTXMNU_KIT_REMOVE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_COMMENT_ADD = New System.Windows.Forms.MenuItem
        Me.CTXMNU_COMMENT_REMOVE = New System.Windows.Forms.MenuItem
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.FPS_PO = New FarPoint.Win.Spread.FpSpread
        Me.FPS_PO_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.FPS_PO_Sheet2 = New FarPoint.Win.Spread.SheetView
        Me.LBL_CURRENCY_IAT = New System.Windows.Forms.Label
        Me.LBL_CURRENCY_WT = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.CTXMNU_KIT = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_COMMENT = New System.Windows.Forms.ContextMenu
        Me.ctx_changeCurrency = New System.Windows.Forms.MenuItem
        Me.TAB_GENERALINFOS.SuspendLayout()
        Me.TAB_MAIN.SuspendLayout()
        Me.GPB_GENERAL.SuspendLayout()
        CType(Me.PCB_INTERSITE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTB_DROPSHIPMENT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GPB_STATUS.SuspendLayout()
        Me.TAB_DELIVERY_ADDRESS.SuspendLayout()
        Me.TAB_CONTACT.SuspendLayout()
        CType(Me.FPS_CONTACT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_CONTACT_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_INVOICING_ADDRESS.SuspendLayout()
        Me.TAB_FORWARDINGAGENT.SuspendLayout()
        Me.TAB_COMMENT.SuspendLayout()
        Me.TAB_PO_FOLLOWUP.SuspendLayout()
        Me.TAB_RECEIPT.SuspendLayout()
        CType(Me.FPS_PO_RECEIPT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PO_RECEIPT_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_REQUISITION.SuspendLayout()
        CType(Me.FPS_PO_REQUISITION, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PO_REQUISITION_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_INVOICE.SuspendLayout()
        CType(Me.FPS_PO_INVOICE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PO_INVOICE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PO_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PO_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TAB_GENERALINFOS
        '
        resources.ApplyResources(Me.TAB_GENERALINFOS, "TAB_GENERALINFOS")
        Me.TAB_GENERALINFOS.Controls.Add(Me.TAB_MAIN)
        Me.TAB_GENERALINFOS.Controls.Add(Me.TAB_DELIVERY_ADDRESS)
        Me.TAB_GENERALINFOS.Controls.Add(Me.TAB_CONTACT)
        Me.TAB_GENERALINFOS.Controls.Add(Me.TAB_INVOICING_ADDRESS)
        Me.TAB_GENERALINFOS.Controls.Add(Me.TAB_FORWARDINGAGENT)
        Me.TAB_GENERALINFOS.Controls.Add(Me.TAB_COMMENT)
        Me.TAB_GENERALINFOS.ImageList = Me.ImageList1
        Me.TAB_GENERALINFOS.Name = "TAB_GENERALINFOS"
        Me.TAB_GENERALINFOS.SelectedIndex = 0
        Me.TAB_GENERALINFOS.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'TAB_MAIN
        '
        Me.TAB_MAIN.Controls.Add(Me.BTN_REMINDER)
        Me.TAB_MAIN.Controls.Add(Me.BTN_Send)
        Me.TAB_MAIN.Controls.Add(Me.GPB_GENERAL)
        Me.TAB_MAIN.Controls.Add(Me.GPB_STATUS)
        Me.TAB_MAIN.Controls.Add(Me.BTN_NEW_RF)
        resources.ApplyResources(Me.TAB_MAIN, "TAB_MAIN")
        Me.TAB_MAIN.Name = "TAB_MAIN"
        '
        'BTN_REMINDER
        '
        resources.ApplyResources(Me.BTN_REMINDER, "BTN_REMINDER")
        Me.BTN_REMINDER.Name = "BTN_REMINDER"
        Me.BTN_REMINDER.UseVisualStyleBackColor = True
        '
        'BTN_Send
        '
        resources.ApplyResources(Me.BTN_Send, "BTN_Send")
        Me.BTN_Send.Name = "BTN_Send"
        Me.BTN_Send.UseVisualStyleBackColor = True
        '
        'GPB_GENERAL
        '
        Me.GPB_GENERAL.Controls.Add(Me.DTP_DEADLINE)
        Me.GPB_GENERAL.Controls.Add(Me.PCB_INTERSITE)
        Me.GPB_GENERAL.Controls.Add(Me.PTB_DROPSHIPMENT)
        Me.GPB_GENERAL.Controls.Add(Me.BTN_NUMBER)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_DUEDATE)
        Me.GPB_GENERAL.Controls.Add(Me.DTP_DUEDATE)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_DEADLINE)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_NUMBER)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_NUMBER)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_VENDOR)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_SITE)
        Me.GPB_GENERAL.Controls.Add(Me.CBX_SITE)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_VENDOR)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_DATE)
        Me.GPB_GENERAL.Controls.Add(Me.DTP_DATE)
        Me.GPB_GENERAL.Controls.Add(Me.CBX_PRIORITYLEVEL)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_PRIORITYLEVEL)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_VENDOR_REF)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_VENDOR_REF)
        Me.GPB_GENERAL.Controls.Add(Me.CBX_CURRENCY)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_CURRENCY)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_USER)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_USER)
        resources.ApplyResources(Me.GPB_GENERAL, "GPB_GENERAL")
        Me.GPB_GENERAL.Name = "GPB_GENERAL"
        Me.GPB_GENERAL.TabStop = False
        '
        'DTP_DEADLINE
        '
        Me.DTP_DEADLINE.Checked = False
        resources.ApplyResources(Me.DTP_DEADLINE, "DTP_DEADLINE")
        Me.DTP_DEADLINE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_DEADLINE.Name = "DTP_DEADLINE"
        Me.DTP_DEADLINE.ShowCheckBox = True
        '
        'PCB_INTERSITE
        '
        resources.ApplyResources(Me.PCB_INTERSITE, "PCB_INTERSITE")
        Me.PCB_INTERSITE.Name = "PCB_INTERSITE"
        Me.PCB_INTERSITE.TabStop = False
        '
        'PTB_DROPSHIPMENT
        '
        resources.ApplyResources(Me.PTB_DROPSHIPMENT, "PTB_DROPSHIPMENT")
        Me.PTB_DROPSHIPMENT.Name = "PTB_DROPSHIPMENT"
        Me.PTB_DROPSHIPMENT.TabStop = False
        '
        'BTN_NUMBER
        '
        resources.ApplyResources(Me.BTN_NUMBER, "BTN_NUMBER")
        Me.BTN_NUMBER.Name = "BTN_NUMBER"
        '
        'LBL_DUEDATE
        '
        resources.ApplyResources(Me.LBL_DUEDATE, "LBL_DUEDATE")
        Me.LBL_DUEDATE.Name = "LBL_DUEDATE"
        '
        'DTP_DUEDATE
        '
        Me.DTP_DUEDATE.Checked = False
        resources.ApplyResources(Me.DTP_DUEDATE, "DTP_DUEDATE")
        Me.DTP_DUEDATE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_DUEDATE.Name = "DTP_DUEDATE"
        Me.DTP_DUEDATE.ShowCheckBox = True
        '
        'LBL_DEADLINE
        '
        resources.ApplyResources(Me.LBL_DEADLINE, "LBL_DEADLINE")
        Me.LBL_DEADLINE.Name = "LBL_DEADLINE"
        '
        'LBL_NUMBER
        '
        resources.ApplyResources(Me.LBL_NUMBER, "LBL_NUMBER")
        Me.LBL_NUMBER.Name = "LBL_NUMBER"
        '
        'TBX_NUMBER
        '
        Me.TBX_NUMBER.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.TBX_NUMBER, "TBX_NUMBER")
        Me.TBX_NUMBER.Name = "TBX_NUMBER"
        '
        'TBX_VENDOR
        '
        Me.TBX_VENDOR.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.TBX_VENDOR, "TBX_VENDOR")
        Me.TBX_VENDOR.Name = "TBX_VENDOR"
        '
        'LBL_SITE
        '
        resources.ApplyResources(Me.LBL_SITE, "LBL_SITE")
        Me.LBL_SITE.Name = "LBL_SITE"
        '
        'CBX_SITE
        '
        Me.CBX_SITE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_SITE, "CBX_SITE")
        Me.CBX_SITE.Name = "CBX_SITE"
        '
        'LBL_VENDOR
        '
        resources.ApplyResources(Me.LBL_VENDOR, "LBL_VENDOR")
        Me.LBL_VENDOR.Name = "LBL_VENDOR"
        '
        'LBL_DATE
        '
        resources.ApplyResources(Me.LBL_DATE, "LBL_DATE")
        Me.LBL_DATE.Name = "LBL_DATE"
        '
        'DTP_DATE
        '
        resources.ApplyResources(Me.DTP_DATE, "DTP_DATE")
        Me.DTP_DATE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_DATE.Name = "DTP_DATE"
        '
        'CBX_PRIORITYLEVEL
        '
        Me.CBX_PRIORITYLEVEL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_PRIORITYLEVEL, "CBX_PRIORITYLEVEL")
        Me.CBX_PRIORITYLEVEL.Name = "CBX_PRIORITYLEVEL"
        '
        'LBL_PRIORITYLEVEL
        '
        resources.ApplyResources(Me.LBL_PRIORITYLEVEL, "LBL_PRIORITYLEVEL")
        Me.LBL_PRIORITYLEVEL.Name = "LBL_PRIORITYLEVEL"
        '
        'TBX_VENDOR_REF
        '
        resources.ApplyResources(Me.TBX_VENDOR_REF, "TBX_VENDOR_REF")
        Me.TBX_VENDOR_REF.Name = "TBX_VENDOR_REF"
        '
        'LBL_VENDOR_REF
        '
        resources.ApplyResources(Me.LBL_VENDOR_REF, "LBL_VENDOR_REF")
        Me.LBL_VENDOR_REF.Name = "LBL_VENDOR_REF"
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
        'LBL_USER
        '
        resources.ApplyResources(Me.LBL_USER, "LBL_USER")
        Me.LBL_USER.Name = "LBL_USER"
        '
        'TBX_USER
        '
        resources.ApplyResources(Me.TBX_USER, "TBX_USER")
        Me.TBX_USER.Name = "TBX_USER"
        '
        'GPB_STATUS
        '
        Me.GPB_STATUS.Controls.Add(Me.CHB_CLOSEDATE)
        Me.GPB_STATUS.Controls.Add(Me.DTP_ACKRECEIPT)
        Me.GPB_STATUS.Controls.Add(Me.CHB_ACKNOWLEDGEMENT)
        Me.GPB_STATUS.Controls.Add(Me.DTP_TOCLOSEBEFORE)
        Me.GPB_STATUS.Controls.Add(Me.TBX_STATUS)
        Me.GPB_STATUS.Controls.Add(Me.CHB_VALIDATED)
        Me.GPB_STATUS.Controls.Add(Me.CHB_WAITINGVALIDATION)
        Me.GPB_STATUS.Controls.Add(Me.TBX_VALIDATEDBY)
        resources.ApplyResources(Me.GPB_STATUS, "GPB_STATUS")
        Me.GPB_STATUS.Name = "GPB_STATUS"
        Me.GPB_STATUS.TabStop = False
        '
        'CHB_CLOSEDATE
        '
        resources.ApplyResources(Me.CHB_CLOSEDATE, "CHB_CLOSEDATE")
        Me.CHB_CLOSEDATE.Name = "CHB_CLOSEDATE"
        '
        'DTP_ACKRECEIPT
        '
        Me.DTP_ACKRECEIPT.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        resources.ApplyResources(Me.DTP_ACKRECEIPT, "DTP_ACKRECEIPT")
        Me.DTP_ACKRECEIPT.Name = "DTP_ACKRECEIPT"
        '
        'CHB_ACKNOWLEDGEMENT
        '
        resources.ApplyResources(Me.CHB_ACKNOWLEDGEMENT, "CHB_ACKNOWLEDGEMENT")
        Me.CHB_ACKNOWLEDGEMENT.Name = "CHB_ACKNOWLEDGEMENT"
        '
        'DTP_TOCLOSEBEFORE
        '
        resources.ApplyResources(Me.DTP_TOCLOSEBEFORE, "DTP_TOCLOSEBEFORE")
        Me.DTP_TOCLOSEBEFORE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_TOCLOSEBEFORE.Name = "DTP_TOCLOSEBEFORE"
        '
        'TBX_STATUS
        '
        resources.ApplyResources(Me.TBX_STATUS, "TBX_STATUS")
        Me.TBX_STATUS.Name = "TBX_STATUS"
        '
        'CHB_VALIDATED
        '
        resources.ApplyResources(Me.CHB_VALIDATED, "CHB_VALIDATED")
        Me.CHB_VALIDATED.Name = "CHB_VALIDATED"
        '
        'CHB_WAITINGVALIDATION
        '
        resources.ApplyResources(Me.CHB_WAITINGVALIDATION, "CHB_WAITINGVALIDATION")
        Me.CHB_WAITINGVALIDATION.Name = "CHB_WAITINGVALIDATION"
        '
        'TBX_VALIDATEDBY
        '
        resources.ApplyResources(Me.TBX_VALIDATEDBY, "TBX_VALIDATEDBY")
        Me.TBX_VALIDATEDBY.Name = "TBX_VALIDATEDBY"
        '
        'BTN_NEW_RF
        '
        resources.ApplyResources(Me.BTN_NEW_RF, "BTN_NEW_RF")
        Me.BTN_NEW_RF.Name = "BTN_NEW_RF"
        '
        'TAB_DELIVERY_ADDRESS
        '
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.LBL_DELIVERY_STATE)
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
        '
        'LBL_DELIVERY_STATE
        '
        resources.ApplyResources(Me.LBL_DELIVERY_STATE, "LBL_DELIVERY_STATE")
        Me.LBL_DELIVERY_STATE.Name = "LBL_DELIVERY_STATE"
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
        '
        'FPS_CONTACT
        '
        Me.FPS_CONTACT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_CONTACT.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_CONTACT.ContextMenu = Me.CTXMNU_CONTACT
        resources.ApplyResources(Me.FPS_CONTACT, "FPS_CONTACT")
        Me.FPS_CONTACT.Name = "FPS_CONTACT"
        Me.FPS_CONTACT.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_CONTACT.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_CONTACT_Sheet1})
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_CONTACT.TextTipAppearance = TipAppearance1
        '
        'CTXMNU_CONTACT
        '
        Me.CTXMNU_CONTACT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_CONTACT_VIEW, Me.CTXMNU_CONTACT_ADD, Me.CTXMNU_CONTACT_REMOVE})
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_CONTACT_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_CONTACT_VIEW, "CTXMNU_CONTACT_VIEW")
        Me.CTXMNU_CONTACT_VIEW.Index = 0
        Me.CTXMNU_CONTACT_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_CONTACT_VIEW, "View")
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_CONTACT_ADD, True)
        resources.ApplyResources(Me.CTXMNU_CONTACT_ADD, "CTXMNU_CONTACT_ADD")
        Me.CTXMNU_CONTACT_ADD.Index = 1
        Me.CTXMNU_CONTACT_ADD.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_CONTACT_ADD, "Add")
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
        'TAB_INVOICING_ADDRESS
        '
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.LBL_INVOICING_STATE)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.TBX_INVOICING_STATE)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.LBL_PAYMENT_MODE)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.LBL_PAYMENT_DELAY)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.CBX_PAYMENT_MODE)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.CBX_PAYMENT_DELAY)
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
        resources.ApplyResources(Me.TAB_INVOICING_ADDRESS, "TAB_INVOICING_ADDRESS")
        Me.TAB_INVOICING_ADDRESS.Name = "TAB_INVOICING_ADDRESS"
        '
        'LBL_INVOICING_STATE
        '
        resources.ApplyResources(Me.LBL_INVOICING_STATE, "LBL_INVOICING_STATE")
        Me.LBL_INVOICING_STATE.Name = "LBL_INVOICING_STATE"
        '
        'TBX_INVOICING_STATE
        '
        resources.ApplyResources(Me.TBX_INVOICING_STATE, "TBX_INVOICING_STATE")
        Me.TBX_INVOICING_STATE.Name = "TBX_INVOICING_STATE"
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
        resources.ApplyResources(Me.CBX_PAYMENT_MODE, "CBX_PAYMENT_MODE")
        Me.CBX_PAYMENT_MODE.Name = "CBX_PAYMENT_MODE"
        '
        'CBX_PAYMENT_DELAY
        '
        resources.ApplyResources(Me.CBX_PAYMENT_DELAY, "CBX_PAYMENT_DELAY")
        Me.CBX_PAYMENT_DELAY.Name = "CBX_PAYMENT_DELAY"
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
        'TAB_PO_FOLLOWUP
        '
        resources.ApplyResources(Me.TAB_PO_FOLLOWUP, "TAB_PO_FOLLOWUP")
        Me.TAB_PO_FOLLOWUP.Controls.Add(Me.TAB_RECEIPT)
        Me.TAB_PO_FOLLOWUP.Controls.Add(Me.TAB_REQUISITION)
        Me.TAB_PO_FOLLOWUP.Controls.Add(Me.TAB_INVOICE)
        Me.TAB_PO_FOLLOWUP.Name = "TAB_PO_FOLLOWUP"
        Me.TAB_PO_FOLLOWUP.SelectedIndex = 0
        Me.TAB_PO_FOLLOWUP.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'TAB_RECEIPT
        '
        Me.TAB_RECEIPT.Controls.Add(Me.FPS_PO_RECEIPT)
        resources.ApplyResources(Me.TAB_RECEIPT, "TAB_RECEIPT")
        Me.TAB_RECEIPT.Name = "TAB_RECEIPT"
        '
        'FPS_PO_RECEIPT
        '
        Me.FPS_PO_RECEIPT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_PO_RECEIPT.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_PO_RECEIPT.ContextMenu = Me.CTXMNU_RECEIPT
        resources.ApplyResources(Me.FPS_PO_RECEIPT, "FPS_PO_RECEIPT")
        Me.FPS_PO_RECEIPT.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_PO_RECEIPT.Name = "FPS_PO_RECEIPT"
        Me.FPS_PO_RECEIPT.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_PO_RECEIPT.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_PO_RECEIPT_Sheet1})
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_PO_RECEIPT.TextTipAppearance = TipAppearance2
        Me.FPS_PO_RECEIPT.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_RECEIPT
        '
        Me.CTXMNU_RECEIPT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_RECEIPT_VIEW})
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RECEIPT_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_RECEIPT_VIEW, "CTXMNU_RECEIPT_VIEW")
        Me.CTXMNU_RECEIPT_VIEW.Index = 0
        Me.CTXMNU_RECEIPT_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_RECEIPT_VIEW, "View")
        '
        'FPS_PO_RECEIPT_Sheet1
        '
        Me.FPS_PO_RECEIPT_Sheet1.Reset()
        Me.FPS_PO_RECEIPT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_PO_RECEIPT_Sheet1.RowCount = 0
        Me.FPS_PO_RECEIPT_Sheet1.SheetName = "Sheet1"
        Me.FPS_PO_RECEIPT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_REQUISITION
        '
        Me.TAB_REQUISITION.Controls.Add(Me.FPS_PO_REQUISITION)
        resources.ApplyResources(Me.TAB_REQUISITION, "TAB_REQUISITION")
        Me.TAB_REQUISITION.Name = "TAB_REQUISITION"
        '
        'FPS_PO_REQUISITION
        '
        Me.FPS_PO_REQUISITION.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_PO_REQUISITION.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_PO_REQUISITION.ContextMenu = Me.CTXMNU_REQUI
        resources.ApplyResources(Me.FPS_PO_REQUISITION, "FPS_PO_REQUISITION")
        Me.FPS_PO_REQUISITION.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_PO_REQUISITION.Name = "FPS_PO_REQUISITION"
        Me.FPS_PO_REQUISITION.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_PO_REQUISITION.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_PO_REQUISITION_Sheet1})
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_PO_REQUISITION.TextTipAppearance = TipAppearance3
        Me.FPS_PO_REQUISITION.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_REQUI
        '
        Me.CTXMNU_REQUI.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_REQUI_VIEW})
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQUI_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_REQUI_VIEW, "CTXMNU_REQUI_VIEW")
        Me.CTXMNU_REQUI_VIEW.Index = 0
        Me.CTXMNU_REQUI_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_REQUI_VIEW, "View")
        '
        'FPS_PO_REQUISITION_Sheet1
        '
        Me.FPS_PO_REQUISITION_Sheet1.Reset()
        Me.FPS_PO_REQUISITION_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_PO_REQUISITION_Sheet1.RowCount = 0
        Me.FPS_PO_REQUISITION_Sheet1.SheetName = "Sheet1"
        Me.FPS_PO_REQUISITION_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_INVOICE
        '
        Me.TAB_INVOICE.Controls.Add(Me.FPS_PO_INVOICE)
        resources.ApplyResources(Me.TAB_INVOICE, "TAB_INVOICE")
        Me.TAB_INVOICE.Name = "TAB_INVOICE"
        '
        'FPS_PO_INVOICE
        '
        Me.FPS_PO_INVOICE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_PO_INVOICE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_PO_INVOICE.ContextMenu = Me.CTXMNU_INVOICE
        resources.ApplyResources(Me.FPS_PO_INVOICE, "FPS_PO_INVOICE")
        Me.FPS_PO_INVOICE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_PO_INVOICE.Name = "FPS_PO_INVOICE"
        Me.FPS_PO_INVOICE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_PO_INVOICE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_PO_INVOICE_Sheet1})
        TipAppearance4.BackColor = System.Drawing.SystemColors.Info
        TipAppearance4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_PO_INVOICE.TextTipAppearance = TipAppearance4
        Me.FPS_PO_INVOICE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_INVOICE
        '
        Me.CTXMNU_INVOICE.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_INVOICE_VIEW})
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_INVOICE_VIEW, True)
        Me.CTXMNU_INVOICE_VIEW.Index = 0
        Me.CTXMNU_INVOICE_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_INVOICE_VIEW, "View")
        resources.ApplyResources(Me.CTXMNU_INVOICE_VIEW, "CTXMNU_INVOICE_VIEW")
        '
        'FPS_PO_INVOICE_Sheet1
        '
        Me.FPS_PO_INVOICE_Sheet1.Reset()
        Me.FPS_PO_INVOICE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_PO_INVOICE_Sheet1.RowCount = 0
        Me.FPS_PO_INVOICE_Sheet1.SheetName = "Sheet1"
        Me.FPS_PO_INVOICE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'CTXMNU_PO
        '
        Me.CTXMNU_PO.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_PO_VIEW, Me.CTXMNU_PO_ADD, Me.CTXMNU_PO_REMOVE, Me.CTXMNU_PO_INSERTKITDATA, Me.CTXMNU_PO_PNCOPY, Me.ctx_changeDeliveryDate, Me.ctx_changeCurrency})
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PO_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_PO_VIEW, "CTXMNU_PO_VIEW")
        Me.CTXMNU_PO_VIEW.Index = 0
        Me.CTXMNU_PO_VIEW.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_PO_VIEW_INFOS, Me.CTXMNU_PO_VIEW_PN, Me.CTXMNU_PO_VIEW_RFQ, Me.CTXMNU_PO_VIEW_Requisition})
        Me.CTXMNU_PO_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PO_VIEW_INFOS, True)
        Me.CTXMNU_PO_VIEW_INFOS.Index = 0
        Me.CTXMNU_PO_VIEW_INFOS.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_PO_VIEW_INFOS, "Infos")
        resources.ApplyResources(Me.CTXMNU_PO_VIEW_INFOS, "CTXMNU_PO_VIEW_INFOS")
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PO_VIEW_PN, True)
        Me.MenuExtender1.SetImage(Me.CTXMNU_PO_VIEW_PN, CType(resources.GetObject("CTXMNU_PO_VIEW_PN.Image"), System.Drawing.Image))
        Me.CTXMNU_PO_VIEW_PN.Index = 1
        Me.CTXMNU_PO_VIEW_PN.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_PO_VIEW_PN, "CTXMNU_PO_VIEW_PN")
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PO_VIEW_RFQ, True)
        Me.CTXMNU_PO_VIEW_RFQ.Index = 2
        Me.CTXMNU_PO_VIEW_RFQ.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_PO_VIEW_RFQ, "CTXMNU_PO_VIEW_RFQ")
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PO_VIEW_Requisition, True)
        Me.CTXMNU_PO_VIEW_Requisition.Index = 3
        Me.CTXMNU_PO_VIEW_Requisition.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_PO_VIEW_Requisition, Nothing)
        resources.ApplyResources(Me.CTXMNU_PO_VIEW_Requisition, "CTXMNU_PO_VIEW_Requisition")
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PO_ADD, True)
        resources.ApplyResources(Me.CTXMNU_PO_ADD, "CTXMNU_PO_ADD")
        Me.CTXMNU_PO_ADD.Index = 1
        Me.CTXMNU_PO_ADD.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_PO_ADD, "Add")
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PO_REMOVE, True)
        resources.ApplyResources(Me.CTXMNU_PO_REMOVE, "CTXMNU_PO_REMOVE")
        Me.CTXMNU_PO_REMOVE.Index = 2
        Me.CTXMNU_PO_REMOVE.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_PO_REMOVE, "Delete")
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PO_INSERTKITDATA, True)
        resources.ApplyResources(Me.CTXMNU_PO_INSERTKITDATA, "CTXMNU_PO_INSERTKITDATA")
        Me.CTXMNU_PO_INSERTKITDATA.Index = 3
        Me.CTXMNU_PO_INSERTKITDATA.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_PO_INSERTKITDATA, Nothing)
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PO_PNCOPY, True)
        Me.MenuExtender1.SetImage(Me.CTXMNU_PO_PNCOPY, CType(resources.GetObject("CTXMNU_PO_PNCOPY.Image"), System.Drawing.Image))
        Me.CTXMNU_PO_PNCOPY.Index = 4
        Me.CTXMNU_PO_PNCOPY.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_PO_PNCOPY, Nothing)
        resources.ApplyResources(Me.CTXMNU_PO_PNCOPY, "CTXMNU_PO_PNCOPY")
        Me.MenuExtender1.SetDrawMenu(Me.ctx_changeDeliveryDate, True)
        Me.ctx_changeDeliveryDate.Index = 5
        Me.ctx_changeDeliveryDate.OwnerDraw = True
        resources.ApplyResources(Me.ctx_changeDeliveryDate, "ctx_changeDeliveryDate")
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
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        resources.ApplyResources(Me.ErrorProvider, "ErrorProvider")
        '
        'FPS_PO
        '
        resources.ApplyResources(Me.FPS_PO, "FPS_PO")
        Me.FPS_PO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FPS_PO.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_PO.ContextMenu = Me.CTXMNU_PO
        Me.FPS_PO.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_PO.Name = "FPS_PO"
        Me.FPS_PO.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_PO.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_PO_Sheet1, Me.FPS_PO_Sheet2})
        TipAppearance5.BackColor = System.Drawing.SystemColors.Info
        TipAppearance5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance5.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_PO.TextTipAppearance = TipAppearance5
        Me.FPS_PO.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'FPS_PO_Sheet1
        '
        Me.FPS_PO_Sheet1.Reset()
        Me.FPS_PO_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_PO_Sheet1.RowCount = 0
        Me.FPS_PO_Sheet1.SheetName = "PN"
        Me.FPS_PO_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_PO_Sheet2
        '
        Me.FPS_PO_Sheet2.Reset()
        Me.FPS_PO_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_PO_Sheet2.RowCount = 0
        Me.FPS_PO_Sheet2.SheetName = "Comment"
        Me.FPS_PO_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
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
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        '
        'TextBox2
        '
        resources.ApplyResources(Me.TextBox2, "TextBox2")
        Me.TextBox2.Name = "TextBox2"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'CTXMNU_KIT
        '
        Me.CTXMNU_KIT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_KIT_VIEW, Me.CTXMNU_KIT_REMOVE})
        '
        'CTXMNU_COMMENT
        '
        Me.CTXMNU_COMMENT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_COMMENT_ADD, Me.CTXMNU_COMMENT_REMOVE})
        '
        'ctx_changeCurrency
        '
        Me.MenuExtender1.SetDrawMenu(Me.ctx_changeCurrency, True)
        Me.ctx_changeCurrency.Index = 6
        Me.ctx_changeCurrency.OwnerDraw = True
        resources.ApplyResources(Me.ctx_changeCurrency, "ctx_changeCurrency")
        '
        'CTabPO
        '
        Me.Controls.Add(Me.LBL_CURRENCY_IAT)
        Me.Controls.Add(Me.LBL_CURRENCY_WT)
        Me.Controls.Add(Me.TBX_TOTAL_IAT)
        Me.Controls.Add(Me.LBL_TOTAL_IAT)
        Me.Controls.Add(Me.LBL_VAT)
        Me.Controls.Add(Me.TAB_PO_FOLLOWUP)
        Me.Controls.Add(Me.CBX_VAT)
        Me.Controls.Add(Me.TAB_GENERALINFOS)
        Me.Controls.Add(Me.LBL_TOTAL_WT)
        Me.Controls.Add(Me.TBX_TOTAL_WT)
        Me.Controls.Add(Me.FPS_PO)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label4)
        Me.Name = "CTabPO"
        resources.ApplyResources(Me, "$this")
        Me.TAB_GENERALINFOS.ResumeLayout(False)
        Me.TAB_MAIN.ResumeLayout(False)
        Me.GPB_GENERAL.ResumeLayout(False)
        Me.GPB_GENERAL.PerformLayout()
        CType(Me.PCB_INTERSITE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTB_DROPSHIPMENT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GPB_STATUS.ResumeLayout(False)
        Me.GPB_STATUS.PerformLayout()
        Me.TAB_DELIVERY_ADDRESS.ResumeLayout(False)
        Me.TAB_DELIVERY_ADDRESS.PerformLayout()
        Me.TAB_CONTACT.ResumeLayout(False)
        CType(Me.FPS_CONTACT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_CONTACT_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_INVOICING_ADDRESS.ResumeLayout(False)
        Me.TAB_INVOICING_ADDRESS.PerformLayout()
        Me.TAB_FORWARDINGAGENT.ResumeLayout(False)
        Me.TAB_FORWARDINGAGENT.PerformLayout()
        Me.TAB_COMMENT.ResumeLayout(False)
        Me.TAB_PO_FOLLOWUP.ResumeLayout(False)
        Me.TAB_RECEIPT.ResumeLayout(False)
        CType(Me.FPS_PO_RECEIPT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PO_RECEIPT_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_REQUISITION.ResumeLayout(False)
        CType(Me.FPS_PO_REQUISITION, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PO_REQUISITION_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_INVOICE.ResumeLayout(False)
        CType(Me.FPS_PO_INVOICE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PO_INVOICE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PO_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PO_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
