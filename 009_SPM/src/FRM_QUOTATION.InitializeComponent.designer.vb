Partial Class FRM_QUOTATION
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_QUOTATION))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Me.TAB_GENERALINFOS = New System.Windows.Forms.TabControl
        Me.TAB_MAIN = New System.Windows.Forms.TabPage
        Me.BTN_Send = New System.Windows.Forms.Button
        Me.GPB_STATUS = New System.Windows.Forms.GroupBox
        Me.LBL_STATUS = New System.Windows.Forms.Label
        Me.TBX_STATUS = New System.Windows.Forms.TextBox
        Me.CHB_WAITINGVALIDATION = New System.Windows.Forms.CheckBox
        Me.CHB_VALIDATED = New System.Windows.Forms.CheckBox
        Me.TBX_VALIDATEDBY = New System.Windows.Forms.TextBox
        Me.GPB_GENERAL = New System.Windows.Forms.GroupBox
        Me.DTP_EXPIRYDATE = New System.Windows.Forms.DateTimePicker
        Me.TBX_TRAY = New System.Windows.Forms.TextBox
        Me.BTN_TRAY = New System.Windows.Forms.Button
        Me.LBL_TRAY = New System.Windows.Forms.Label
        Me.BTN_NUMBER = New System.Windows.Forms.Button
        Me.TBX_NUMBER = New System.Windows.Forms.TextBox
        Me.LBL_NUMBER = New System.Windows.Forms.Label
        Me.LBL_CUSTOMER = New System.Windows.Forms.Label
        Me.LBL_SITE = New System.Windows.Forms.Label
        Me.CBX_SITE = New System.Windows.Forms.ComboBox
        Me.DTP_DATE = New System.Windows.Forms.DateTimePicker
        Me.LBL_DATE = New System.Windows.Forms.Label
        Me.LBL_PRIORITYLEVEL = New System.Windows.Forms.Label
        Me.CBX_PRIORITYLEVEL = New System.Windows.Forms.ComboBox
        Me.LBL_CUSTOMER_REF = New System.Windows.Forms.Label
        Me.TBX_CUSTOMER_REF = New System.Windows.Forms.TextBox
        Me.TBX_USER = New System.Windows.Forms.TextBox
        Me.LBL_USER = New System.Windows.Forms.Label
        Me.CBX_CURRENCY = New System.Windows.Forms.ComboBox
        Me.LBL_CURRENCY = New System.Windows.Forms.Label
        Me.LBL_EXPIRYDATE = New System.Windows.Forms.Label
        Me.TbxT_Customer = New SPM_Core.CacheTools.Tiers.TextBoxTiers
        Me.BTN_CHANGETOREQ = New System.Windows.Forms.Button
        Me.TAB_CONTACT = New System.Windows.Forms.TabPage
        Me.FPS_CONTACT = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_CONTACT = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_CONTACT_VIEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_CONTACT_ADD = New System.Windows.Forms.MenuItem
        Me.CTXMNU_CONTACT_REMOVE = New System.Windows.Forms.MenuItem
        Me.FPS_CONTACT_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_DELIVERY_ADDRESS = New System.Windows.Forms.TabPage
        Me.LBL_DELIVERY_STATE = New System.Windows.Forms.Label
        Me.TBX_DELIVERY_STATE = New System.Windows.Forms.TextBox
        Me.BTN_DELIVERY_SITE = New System.Windows.Forms.Button
        Me.CBX_DELIVERY_COUNTRY = New System.Windows.Forms.ComboBox
        Me.LBL_DELIVERY_ADDRESS = New System.Windows.Forms.Label
        Me.LBL_DELIVERY_ZC = New System.Windows.Forms.Label
        Me.LBL_DELIVERY_CITY = New System.Windows.Forms.Label
        Me.LBL_DELIVERY_COUNTRY = New System.Windows.Forms.Label
        Me.TBX_DELIVERY_ADDRESS_1 = New System.Windows.Forms.TextBox
        Me.TBX_DELIVERY_ZC = New System.Windows.Forms.TextBox
        Me.TBX_DELIVERY_CITY = New System.Windows.Forms.TextBox
        Me.TBX_DELIVERY_ADDRESS_2 = New System.Windows.Forms.TextBox
        Me.TBX_DELIVERY_ADDRESS_3 = New System.Windows.Forms.TextBox
        Me.TBX_DELIVERY_PHONE = New System.Windows.Forms.TextBox
        Me.TBX_DELIVERY_FAX = New System.Windows.Forms.TextBox
        Me.TBX_DELIVERY_MAIL = New System.Windows.Forms.TextBox
        Me.LBL_DELIVERY_PHONE = New System.Windows.Forms.Label
        Me.LBL_DELIVERY_FAX = New System.Windows.Forms.Label
        Me.LBL_DELIVERY_MAIL = New System.Windows.Forms.Label
        Me.LBL_DELIVERY_SITE = New System.Windows.Forms.Label
        Me.TBX_DELIVERY_SITE = New System.Windows.Forms.TextBox
        Me.TAB_INVOICING_ADDRESS = New System.Windows.Forms.TabPage
        Me.LBL_INVOICING_STATE = New System.Windows.Forms.Label
        Me.TBX_INVOICING_STATE = New System.Windows.Forms.TextBox
        Me.LBL_MODEPAYMENT = New System.Windows.Forms.Label
        Me.CBX_MODE_PAYMENT = New System.Windows.Forms.ComboBox
        Me.LBL_DELAYPAYMENT = New System.Windows.Forms.Label
        Me.CBX_DELAY_PAYMENT = New System.Windows.Forms.ComboBox
        Me.BTN_INVOICING_SITE = New System.Windows.Forms.Button
        Me.CBX_INVOICING_COUNTRY = New System.Windows.Forms.ComboBox
        Me.LBL_INVOICING_ADDRESS = New System.Windows.Forms.Label
        Me.LBL_INVOICING_ZC = New System.Windows.Forms.Label
        Me.LBL_INVOICING_CITY = New System.Windows.Forms.Label
        Me.LBL_INVOICING_COUNTRY = New System.Windows.Forms.Label
        Me.TBX_INVOICING_ADDRESS_1 = New System.Windows.Forms.TextBox
        Me.TBX_INVOICING_ZC = New System.Windows.Forms.TextBox
        Me.TBX_INVOICING_CITY = New System.Windows.Forms.TextBox
        Me.TBX_INVOICING_ADDRESS_2 = New System.Windows.Forms.TextBox
        Me.TBX_INVOICING_ADDRESS_3 = New System.Windows.Forms.TextBox
        Me.TBX_INVOICING_PHONE = New System.Windows.Forms.TextBox
        Me.TBX_INVOICING_FAX = New System.Windows.Forms.TextBox
        Me.TBX_INVOICING_MAIL = New System.Windows.Forms.TextBox
        Me.LBL_INVOICING_PHONE = New System.Windows.Forms.Label
        Me.LBL_INVOICING_FAX = New System.Windows.Forms.Label
        Me.LBL_INVOICING_MAIL = New System.Windows.Forms.Label
        Me.LBL_INVOICING_SITE = New System.Windows.Forms.Label
        Me.TBX_INVOICING_SITE = New System.Windows.Forms.TextBox
        Me.TAB_COMMENT = New System.Windows.Forms.TabPage
        Me.RTB_COMMENT = New System.Windows.Forms.RichTextBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.CTXMNU_QUOTATION_ITEM = New System.Windows.Forms.MenuItem
        Me.FPS_PN = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_QUOTATION = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_QUOTATION_VIEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_QUOTATION_VIEW_INFOS = New System.Windows.Forms.MenuItem
        Me.CTXMNU_QUOTATION_VIEW_PN = New System.Windows.Forms.MenuItem
        Me.CTXMNU_QUOTATION_VIEW_REQ = New System.Windows.Forms.MenuItem
        Me.CTXMNU_QUOTATION_VIEW_ORIGIN = New System.Windows.Forms.MenuItem
        Me.CTXMNU_QUOTATION_ADDPN = New System.Windows.Forms.MenuItem
        Me.CTXMNU_QUOTATION_SEARCH_ADDPN = New System.Windows.Forms.MenuItem
        Me.CTXMNU_QUOTATION_REMOVE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_QUOTATION_INSERTKITDATA = New System.Windows.Forms.MenuItem
        Me.CTXMNU_QUOTATION_RFQ = New System.Windows.Forms.MenuItem
        Me.CTXMNU_QUOTATION_PNCOPY = New System.Windows.Forms.MenuItem
        Me.CTXMNU_QUOTATION_EXCHRATEDATE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_QUOTATION_REFRESH = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.CTXMNU_QUOTATION_TBA = New System.Windows.Forms.MenuItem
        Me.CTXMNU_QUOTATION_NOQUOTE = New System.Windows.Forms.MenuItem
        Me.mnu_setAlternate = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.FPS_PN_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.FPS_PN_Sheet2 = New FarPoint.Win.Spread.SheetView
        Me.MenuExtender1 = New VelveVik.MenuExtender
        Me.CTXMNU_COMMENT_ADD = New System.Windows.Forms.MenuItem
        Me.CTXMNU_COMMENT_REMOVE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_KIT_VIEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_KIT_VIEW_INFOS = New System.Windows.Forms.MenuItem
        Me.CTXMNU_KIT_VIEW_PN = New System.Windows.Forms.MenuItem
        Me.CTXMNU_KIT_REMOVE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_KIT_RFQ = New System.Windows.Forms.MenuItem
        Me.CTXMNU_QUOTATION_UNKNOWNPN_CREATEPN = New System.Windows.Forms.MenuItem
        Me.CTXMNU_QUOTATION_UNKNOWNPN_SEARCH_REPLACE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_QUOTATION_UNKNOWNPN_RENAME = New System.Windows.Forms.MenuItem
        Me.CTXMNU_QUOTATION_UNKNOWNPN_REMOVE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_QUOTATION_UNKNOWNPN_REFRESH = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.CTXMNU_QUOTATION_UNKNOWNPN_ITEM = New System.Windows.Forms.MenuItem
        Me.CTXMNU_QUOTATION_UNKNOWNPN_INSETPN = New System.Windows.Forms.MenuItem
        Me.CTXMNU_QUOTATION_UNKNOWNPN_SEARCHANDINSERTPN = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.CBX_VAT = New System.Windows.Forms.ComboBox
        Me.LBL_TOTAL_WT = New System.Windows.Forms.Label
        Me.TBX_TOTAL_WT = New System.Windows.Forms.TextBox
        Me.TBX_TOTAL_IAT = New System.Windows.Forms.TextBox
        Me.LBL_TOTAL_IAT = New System.Windows.Forms.Label
        Me.LBL_VAT = New System.Windows.Forms.Label
        Me.LBL_CURRENCY_WT = New System.Windows.Forms.Label
        Me.LBL_CURRENCY_IAT = New System.Windows.Forms.Label
        Me.CTXMNU_COMMENT = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_KIT = New System.Windows.Forms.ContextMenu
        Me.ShowToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.CTXMNU_QUOTATION_UNKNOWNPN = New System.Windows.Forms.ContextMenu
        Me.TAB_GENERALINFOS.SuspendLayout()
        Me.TAB_MAIN.SuspendLayout()
        Me.GPB_STATUS.SuspendLayout()
        Me.GPB_GENERAL.SuspendLayout()
        Me.TAB_CONTACT.SuspendLayout()
        CType(Me.FPS_CONTACT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_CONTACT_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_DELIVERY_ADDRESS.SuspendLayout()
        Me.TAB_INVOICING_ADDRESS.SuspendLayout()
        Me.TAB_COMMENT.SuspendLayout()
        CType(Me.FPS_PN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PN_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PN_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TAB_GENERALINFOS
        '
        resources.ApplyResources(Me.TAB_GENERALINFOS, "TAB_GENERALINFOS")
        Me.TAB_GENERALINFOS.Controls.Add(Me.TAB_MAIN)
        Me.TAB_GENERALINFOS.Controls.Add(Me.TAB_CONTACT)
        Me.TAB_GENERALINFOS.Controls.Add(Me.TAB_DELIVERY_ADDRESS)
        Me.TAB_GENERALINFOS.Controls.Add(Me.TAB_INVOICING_ADDRESS)
        Me.TAB_GENERALINFOS.Controls.Add(Me.TAB_COMMENT)
        Me.TAB_GENERALINFOS.ImageList = Me.ImageList1
        Me.TAB_GENERALINFOS.Name = "TAB_GENERALINFOS"
        Me.TAB_GENERALINFOS.SelectedIndex = 0
        Me.TAB_GENERALINFOS.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'TAB_MAIN
        '
        Me.TAB_MAIN.Controls.Add(Me.BTN_Send)
        Me.TAB_MAIN.Controls.Add(Me.GPB_STATUS)
        Me.TAB_MAIN.Controls.Add(Me.GPB_GENERAL)
        Me.TAB_MAIN.Controls.Add(Me.BTN_CHANGETOREQ)
        resources.ApplyResources(Me.TAB_MAIN, "TAB_MAIN")
        Me.TAB_MAIN.Name = "TAB_MAIN"
        '
        'BTN_Send
        '
        resources.ApplyResources(Me.BTN_Send, "BTN_Send")
        Me.BTN_Send.Name = "BTN_Send"
        Me.BTN_Send.UseVisualStyleBackColor = True
        '
        'GPB_STATUS
        '
        Me.GPB_STATUS.Controls.Add(Me.LBL_STATUS)
        Me.GPB_STATUS.Controls.Add(Me.TBX_STATUS)
        Me.GPB_STATUS.Controls.Add(Me.CHB_WAITINGVALIDATION)
        Me.GPB_STATUS.Controls.Add(Me.CHB_VALIDATED)
        Me.GPB_STATUS.Controls.Add(Me.TBX_VALIDATEDBY)
        resources.ApplyResources(Me.GPB_STATUS, "GPB_STATUS")
        Me.GPB_STATUS.Name = "GPB_STATUS"
        Me.GPB_STATUS.TabStop = False
        '
        'LBL_STATUS
        '
        resources.ApplyResources(Me.LBL_STATUS, "LBL_STATUS")
        Me.LBL_STATUS.Name = "LBL_STATUS"
        '
        'TBX_STATUS
        '
        resources.ApplyResources(Me.TBX_STATUS, "TBX_STATUS")
        Me.TBX_STATUS.Name = "TBX_STATUS"
        '
        'CHB_WAITINGVALIDATION
        '
        resources.ApplyResources(Me.CHB_WAITINGVALIDATION, "CHB_WAITINGVALIDATION")
        Me.CHB_WAITINGVALIDATION.Name = "CHB_WAITINGVALIDATION"
        '
        'CHB_VALIDATED
        '
        resources.ApplyResources(Me.CHB_VALIDATED, "CHB_VALIDATED")
        Me.CHB_VALIDATED.Name = "CHB_VALIDATED"
        '
        'TBX_VALIDATEDBY
        '
        resources.ApplyResources(Me.TBX_VALIDATEDBY, "TBX_VALIDATEDBY")
        Me.TBX_VALIDATEDBY.Name = "TBX_VALIDATEDBY"
        '
        'GPB_GENERAL
        '
        Me.GPB_GENERAL.Controls.Add(Me.DTP_EXPIRYDATE)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_TRAY)
        Me.GPB_GENERAL.Controls.Add(Me.BTN_TRAY)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_TRAY)
        Me.GPB_GENERAL.Controls.Add(Me.BTN_NUMBER)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_NUMBER)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_NUMBER)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_CUSTOMER)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_SITE)
        Me.GPB_GENERAL.Controls.Add(Me.CBX_SITE)
        Me.GPB_GENERAL.Controls.Add(Me.DTP_DATE)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_DATE)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_PRIORITYLEVEL)
        Me.GPB_GENERAL.Controls.Add(Me.CBX_PRIORITYLEVEL)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_CUSTOMER_REF)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_CUSTOMER_REF)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_USER)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_USER)
        Me.GPB_GENERAL.Controls.Add(Me.CBX_CURRENCY)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_CURRENCY)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_EXPIRYDATE)
        Me.GPB_GENERAL.Controls.Add(Me.TbxT_Customer)
        resources.ApplyResources(Me.GPB_GENERAL, "GPB_GENERAL")
        Me.GPB_GENERAL.Name = "GPB_GENERAL"
        Me.GPB_GENERAL.TabStop = False
        '
        'DTP_EXPIRYDATE
        '
        resources.ApplyResources(Me.DTP_EXPIRYDATE, "DTP_EXPIRYDATE")
        Me.DTP_EXPIRYDATE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_EXPIRYDATE.Name = "DTP_EXPIRYDATE"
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
        'BTN_NUMBER
        '
        resources.ApplyResources(Me.BTN_NUMBER, "BTN_NUMBER")
        Me.BTN_NUMBER.Name = "BTN_NUMBER"
        '
        'TBX_NUMBER
        '
        Me.TBX_NUMBER.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.TBX_NUMBER, "TBX_NUMBER")
        Me.TBX_NUMBER.Name = "TBX_NUMBER"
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
        resources.ApplyResources(Me.CBX_PRIORITYLEVEL, "CBX_PRIORITYLEVEL")
        Me.CBX_PRIORITYLEVEL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_PRIORITYLEVEL.Name = "CBX_PRIORITYLEVEL"
        '
        'LBL_CUSTOMER_REF
        '
        resources.ApplyResources(Me.LBL_CUSTOMER_REF, "LBL_CUSTOMER_REF")
        Me.LBL_CUSTOMER_REF.Name = "LBL_CUSTOMER_REF"
        '
        'TBX_CUSTOMER_REF
        '
        resources.ApplyResources(Me.TBX_CUSTOMER_REF, "TBX_CUSTOMER_REF")
        Me.TBX_CUSTOMER_REF.Name = "TBX_CUSTOMER_REF"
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
        resources.ApplyResources(Me.CBX_CURRENCY, "CBX_CURRENCY")
        Me.CBX_CURRENCY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_CURRENCY.Name = "CBX_CURRENCY"
        '
        'LBL_CURRENCY
        '
        resources.ApplyResources(Me.LBL_CURRENCY, "LBL_CURRENCY")
        Me.LBL_CURRENCY.Name = "LBL_CURRENCY"
        '
        'LBL_EXPIRYDATE
        '
        resources.ApplyResources(Me.LBL_EXPIRYDATE, "LBL_EXPIRYDATE")
        Me.LBL_EXPIRYDATE.Name = "LBL_EXPIRYDATE"
        '
        'TbxT_Customer
        '
        resources.ApplyResources(Me.TbxT_Customer, "TbxT_Customer")
        Me.TbxT_Customer.Name = "TbxT_Customer"
        Me.TbxT_Customer.TypeDeTiers = TalvoVia.RSCache.typeCacheTiers.Customer
        '
        'BTN_CHANGETOREQ
        '
        resources.ApplyResources(Me.BTN_CHANGETOREQ, "BTN_CHANGETOREQ")
        Me.BTN_CHANGETOREQ.Name = "BTN_CHANGETOREQ"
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
        Me.FPS_CONTACT.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_CONTACT.ContextMenu = Me.CTXMNU_CONTACT
        resources.ApplyResources(Me.FPS_CONTACT, "FPS_CONTACT")
        Me.FPS_CONTACT.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_CONTACT.Name = "FPS_CONTACT"
        Me.FPS_CONTACT.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_CONTACT.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_CONTACT_Sheet1})
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_CONTACT.TextTipAppearance = TipAppearance1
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
        'TAB_DELIVERY_ADDRESS
        '
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.LBL_DELIVERY_STATE)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.TBX_DELIVERY_STATE)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.BTN_DELIVERY_SITE)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.CBX_DELIVERY_COUNTRY)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.LBL_DELIVERY_ADDRESS)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.LBL_DELIVERY_ZC)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.LBL_DELIVERY_CITY)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.LBL_DELIVERY_COUNTRY)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.TBX_DELIVERY_ADDRESS_1)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.TBX_DELIVERY_ZC)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.TBX_DELIVERY_CITY)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.TBX_DELIVERY_ADDRESS_2)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.TBX_DELIVERY_ADDRESS_3)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.TBX_DELIVERY_PHONE)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.TBX_DELIVERY_FAX)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.TBX_DELIVERY_MAIL)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.LBL_DELIVERY_PHONE)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.LBL_DELIVERY_FAX)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.LBL_DELIVERY_MAIL)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.LBL_DELIVERY_SITE)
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
        'BTN_DELIVERY_SITE
        '
        resources.ApplyResources(Me.BTN_DELIVERY_SITE, "BTN_DELIVERY_SITE")
        Me.BTN_DELIVERY_SITE.Name = "BTN_DELIVERY_SITE"
        '
        'CBX_DELIVERY_COUNTRY
        '
        Me.CBX_DELIVERY_COUNTRY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_DELIVERY_COUNTRY, "CBX_DELIVERY_COUNTRY")
        Me.CBX_DELIVERY_COUNTRY.Name = "CBX_DELIVERY_COUNTRY"
        '
        'LBL_DELIVERY_ADDRESS
        '
        resources.ApplyResources(Me.LBL_DELIVERY_ADDRESS, "LBL_DELIVERY_ADDRESS")
        Me.LBL_DELIVERY_ADDRESS.Name = "LBL_DELIVERY_ADDRESS"
        '
        'LBL_DELIVERY_ZC
        '
        resources.ApplyResources(Me.LBL_DELIVERY_ZC, "LBL_DELIVERY_ZC")
        Me.LBL_DELIVERY_ZC.Name = "LBL_DELIVERY_ZC"
        '
        'LBL_DELIVERY_CITY
        '
        resources.ApplyResources(Me.LBL_DELIVERY_CITY, "LBL_DELIVERY_CITY")
        Me.LBL_DELIVERY_CITY.Name = "LBL_DELIVERY_CITY"
        '
        'LBL_DELIVERY_COUNTRY
        '
        resources.ApplyResources(Me.LBL_DELIVERY_COUNTRY, "LBL_DELIVERY_COUNTRY")
        Me.LBL_DELIVERY_COUNTRY.Name = "LBL_DELIVERY_COUNTRY"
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
        'LBL_DELIVERY_PHONE
        '
        resources.ApplyResources(Me.LBL_DELIVERY_PHONE, "LBL_DELIVERY_PHONE")
        Me.LBL_DELIVERY_PHONE.Name = "LBL_DELIVERY_PHONE"
        '
        'LBL_DELIVERY_FAX
        '
        resources.ApplyResources(Me.LBL_DELIVERY_FAX, "LBL_DELIVERY_FAX")
        Me.LBL_DELIVERY_FAX.Name = "LBL_DELIVERY_FAX"
        '
        'LBL_DELIVERY_MAIL
        '
        resources.ApplyResources(Me.LBL_DELIVERY_MAIL, "LBL_DELIVERY_MAIL")
        Me.LBL_DELIVERY_MAIL.Name = "LBL_DELIVERY_MAIL"
        '
        'LBL_DELIVERY_SITE
        '
        resources.ApplyResources(Me.LBL_DELIVERY_SITE, "LBL_DELIVERY_SITE")
        Me.LBL_DELIVERY_SITE.Name = "LBL_DELIVERY_SITE"
        '
        'TBX_DELIVERY_SITE
        '
        resources.ApplyResources(Me.TBX_DELIVERY_SITE, "TBX_DELIVERY_SITE")
        Me.TBX_DELIVERY_SITE.Name = "TBX_DELIVERY_SITE"
        '
        'TAB_INVOICING_ADDRESS
        '
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.LBL_INVOICING_STATE)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.TBX_INVOICING_STATE)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.LBL_MODEPAYMENT)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.CBX_MODE_PAYMENT)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.LBL_DELAYPAYMENT)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.CBX_DELAY_PAYMENT)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.BTN_INVOICING_SITE)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.CBX_INVOICING_COUNTRY)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.LBL_INVOICING_ADDRESS)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.LBL_INVOICING_ZC)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.LBL_INVOICING_CITY)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.LBL_INVOICING_COUNTRY)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.TBX_INVOICING_ADDRESS_1)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.TBX_INVOICING_ZC)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.TBX_INVOICING_CITY)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.TBX_INVOICING_ADDRESS_2)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.TBX_INVOICING_ADDRESS_3)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.TBX_INVOICING_PHONE)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.TBX_INVOICING_FAX)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.TBX_INVOICING_MAIL)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.LBL_INVOICING_PHONE)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.LBL_INVOICING_FAX)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.LBL_INVOICING_MAIL)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.LBL_INVOICING_SITE)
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
        'LBL_MODEPAYMENT
        '
        resources.ApplyResources(Me.LBL_MODEPAYMENT, "LBL_MODEPAYMENT")
        Me.LBL_MODEPAYMENT.Name = "LBL_MODEPAYMENT"
        '
        'CBX_MODE_PAYMENT
        '
        resources.ApplyResources(Me.CBX_MODE_PAYMENT, "CBX_MODE_PAYMENT")
        Me.CBX_MODE_PAYMENT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_MODE_PAYMENT.Name = "CBX_MODE_PAYMENT"
        '
        'LBL_DELAYPAYMENT
        '
        resources.ApplyResources(Me.LBL_DELAYPAYMENT, "LBL_DELAYPAYMENT")
        Me.LBL_DELAYPAYMENT.Name = "LBL_DELAYPAYMENT"
        '
        'CBX_DELAY_PAYMENT
        '
        resources.ApplyResources(Me.CBX_DELAY_PAYMENT, "CBX_DELAY_PAYMENT")
        Me.CBX_DELAY_PAYMENT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_DELAY_PAYMENT.Name = "CBX_DELAY_PAYMENT"
        '
        'BTN_INVOICING_SITE
        '
        resources.ApplyResources(Me.BTN_INVOICING_SITE, "BTN_INVOICING_SITE")
        Me.BTN_INVOICING_SITE.Name = "BTN_INVOICING_SITE"
        '
        'CBX_INVOICING_COUNTRY
        '
        Me.CBX_INVOICING_COUNTRY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_INVOICING_COUNTRY, "CBX_INVOICING_COUNTRY")
        Me.CBX_INVOICING_COUNTRY.Name = "CBX_INVOICING_COUNTRY"
        '
        'LBL_INVOICING_ADDRESS
        '
        resources.ApplyResources(Me.LBL_INVOICING_ADDRESS, "LBL_INVOICING_ADDRESS")
        Me.LBL_INVOICING_ADDRESS.Name = "LBL_INVOICING_ADDRESS"
        '
        'LBL_INVOICING_ZC
        '
        resources.ApplyResources(Me.LBL_INVOICING_ZC, "LBL_INVOICING_ZC")
        Me.LBL_INVOICING_ZC.Name = "LBL_INVOICING_ZC"
        '
        'LBL_INVOICING_CITY
        '
        resources.ApplyResources(Me.LBL_INVOICING_CITY, "LBL_INVOICING_CITY")
        Me.LBL_INVOICING_CITY.Name = "LBL_INVOICING_CITY"
        '
        'LBL_INVOICING_COUNTRY
        '
        resources.ApplyResources(Me.LBL_INVOICING_COUNTRY, "LBL_INVOICING_COUNTRY")
        Me.LBL_INVOICING_COUNTRY.Name = "LBL_INVOICING_COUNTRY"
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
        'LBL_INVOICING_PHONE
        '
        resources.ApplyResources(Me.LBL_INVOICING_PHONE, "LBL_INVOICING_PHONE")
        Me.LBL_INVOICING_PHONE.Name = "LBL_INVOICING_PHONE"
        '
        'LBL_INVOICING_FAX
        '
        resources.ApplyResources(Me.LBL_INVOICING_FAX, "LBL_INVOICING_FAX")
        Me.LBL_INVOICING_FAX.Name = "LBL_INVOICING_FAX"
        '
        'LBL_INVOICING_MAIL
        '
        resources.ApplyResources(Me.LBL_INVOICING_MAIL, "LBL_INVOICING_MAIL")
        Me.LBL_INVOICING_MAIL.Name = "LBL_INVOICING_MAIL"
        '
        'LBL_INVOICING_SITE
        '
        resources.ApplyResources(Me.LBL_INVOICING_SITE, "LBL_INVOICING_SITE")
        Me.LBL_INVOICING_SITE.Name = "LBL_INVOICING_SITE"
        '
        'TBX_INVOICING_SITE
        '
        resources.ApplyResources(Me.TBX_INVOICING_SITE, "TBX_INVOICING_SITE")
        Me.TBX_INVOICING_SITE.Name = "TBX_INVOICING_SITE"
        '
        'TAB_COMMENT
        '
        Me.TAB_COMMENT.BackColor = System.Drawing.SystemColors.Control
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
        'CTXMNU_QUOTATION_ITEM
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUOTATION_ITEM, True)
        resources.ApplyResources(Me.CTXMNU_QUOTATION_ITEM, "CTXMNU_QUOTATION_ITEM")
        Me.MenuExtender1.SetImage(Me.CTXMNU_QUOTATION_ITEM, CType(resources.GetObject("CTXMNU_QUOTATION_ITEM.Image"), System.Drawing.Image))
        Me.CTXMNU_QUOTATION_ITEM.Index = 14
        Me.CTXMNU_QUOTATION_ITEM.OwnerDraw = True
        '
        'FPS_PN
        '
        resources.ApplyResources(Me.FPS_PN, "FPS_PN")
        Me.FPS_PN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FPS_PN.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_PN.ContextMenu = Me.CTXMNU_QUOTATION
        Me.FPS_PN.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_PN.Name = "FPS_PN"
        Me.FPS_PN.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_PN.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_PN_Sheet1, Me.FPS_PN_Sheet2})
        Me.FPS_PN.TabStrip.ButtonPolicy = FarPoint.Win.Spread.TabStripButtonPolicy.Never
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_PN.TextTipAppearance = TipAppearance2
        Me.FPS_PN.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_QUOTATION
        '
        Me.CTXMNU_QUOTATION.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_QUOTATION_VIEW, Me.CTXMNU_QUOTATION_ADDPN, Me.CTXMNU_QUOTATION_SEARCH_ADDPN, Me.CTXMNU_QUOTATION_REMOVE, Me.CTXMNU_QUOTATION_INSERTKITDATA, Me.CTXMNU_QUOTATION_RFQ, Me.CTXMNU_QUOTATION_PNCOPY, Me.CTXMNU_QUOTATION_EXCHRATEDATE, Me.CTXMNU_QUOTATION_REFRESH, Me.MenuItem1, Me.CTXMNU_QUOTATION_TBA, Me.CTXMNU_QUOTATION_NOQUOTE, Me.mnu_setAlternate, Me.MenuItem3, Me.CTXMNU_QUOTATION_ITEM})
        '
        'CTXMNU_QUOTATION_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUOTATION_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_QUOTATION_VIEW, "CTXMNU_QUOTATION_VIEW")
        Me.CTXMNU_QUOTATION_VIEW.Index = 0
        Me.CTXMNU_QUOTATION_VIEW.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_QUOTATION_VIEW_INFOS, Me.CTXMNU_QUOTATION_VIEW_PN, Me.CTXMNU_QUOTATION_VIEW_REQ, Me.CTXMNU_QUOTATION_VIEW_ORIGIN})
        Me.CTXMNU_QUOTATION_VIEW.OwnerDraw = True
        '
        'CTXMNU_QUOTATION_VIEW_INFOS
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUOTATION_VIEW_INFOS, True)
        Me.MenuExtender1.SetImage(Me.CTXMNU_QUOTATION_VIEW_INFOS, CType(resources.GetObject("CTXMNU_QUOTATION_VIEW_INFOS.Image"), System.Drawing.Image))
        Me.CTXMNU_QUOTATION_VIEW_INFOS.Index = 0
        Me.CTXMNU_QUOTATION_VIEW_INFOS.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_QUOTATION_VIEW_INFOS, "Infos")
        resources.ApplyResources(Me.CTXMNU_QUOTATION_VIEW_INFOS, "CTXMNU_QUOTATION_VIEW_INFOS")
        '
        'CTXMNU_QUOTATION_VIEW_PN
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUOTATION_VIEW_PN, True)
        Me.MenuExtender1.SetImage(Me.CTXMNU_QUOTATION_VIEW_PN, CType(resources.GetObject("CTXMNU_QUOTATION_VIEW_PN.Image"), System.Drawing.Image))
        Me.CTXMNU_QUOTATION_VIEW_PN.Index = 1
        Me.CTXMNU_QUOTATION_VIEW_PN.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_QUOTATION_VIEW_PN, "CTXMNU_QUOTATION_VIEW_PN")
        '
        'CTXMNU_QUOTATION_VIEW_REQ
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUOTATION_VIEW_REQ, True)
        Me.CTXMNU_QUOTATION_VIEW_REQ.Index = 2
        Me.CTXMNU_QUOTATION_VIEW_REQ.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_QUOTATION_VIEW_REQ, "CTXMNU_QUOTATION_VIEW_REQ")
        '
        'CTXMNU_QUOTATION_VIEW_ORIGIN
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUOTATION_VIEW_ORIGIN, True)
        Me.CTXMNU_QUOTATION_VIEW_ORIGIN.Index = 3
        Me.CTXMNU_QUOTATION_VIEW_ORIGIN.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_QUOTATION_VIEW_ORIGIN, "CTXMNU_QUOTATION_VIEW_ORIGIN")
        '
        'CTXMNU_QUOTATION_ADDPN
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUOTATION_ADDPN, True)
        resources.ApplyResources(Me.CTXMNU_QUOTATION_ADDPN, "CTXMNU_QUOTATION_ADDPN")
        Me.MenuExtender1.SetImage(Me.CTXMNU_QUOTATION_ADDPN, CType(resources.GetObject("CTXMNU_QUOTATION_ADDPN.Image"), System.Drawing.Image))
        Me.CTXMNU_QUOTATION_ADDPN.Index = 1
        Me.CTXMNU_QUOTATION_ADDPN.OwnerDraw = True
        '
        'CTXMNU_QUOTATION_SEARCH_ADDPN
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUOTATION_SEARCH_ADDPN, True)
        resources.ApplyResources(Me.CTXMNU_QUOTATION_SEARCH_ADDPN, "CTXMNU_QUOTATION_SEARCH_ADDPN")
        Me.MenuExtender1.SetImage(Me.CTXMNU_QUOTATION_SEARCH_ADDPN, CType(resources.GetObject("CTXMNU_QUOTATION_SEARCH_ADDPN.Image"), System.Drawing.Image))
        Me.CTXMNU_QUOTATION_SEARCH_ADDPN.Index = 2
        Me.CTXMNU_QUOTATION_SEARCH_ADDPN.OwnerDraw = True
        '
        'CTXMNU_QUOTATION_REMOVE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUOTATION_REMOVE, True)
        resources.ApplyResources(Me.CTXMNU_QUOTATION_REMOVE, "CTXMNU_QUOTATION_REMOVE")
        Me.CTXMNU_QUOTATION_REMOVE.Index = 3
        Me.CTXMNU_QUOTATION_REMOVE.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_QUOTATION_REMOVE, "Delete")
        '
        'CTXMNU_QUOTATION_INSERTKITDATA
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUOTATION_INSERTKITDATA, True)
        resources.ApplyResources(Me.CTXMNU_QUOTATION_INSERTKITDATA, "CTXMNU_QUOTATION_INSERTKITDATA")
        Me.CTXMNU_QUOTATION_INSERTKITDATA.Index = 4
        Me.CTXMNU_QUOTATION_INSERTKITDATA.OwnerDraw = True
        '
        'CTXMNU_QUOTATION_RFQ
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUOTATION_RFQ, True)
        resources.ApplyResources(Me.CTXMNU_QUOTATION_RFQ, "CTXMNU_QUOTATION_RFQ")
        Me.CTXMNU_QUOTATION_RFQ.Index = 5
        Me.CTXMNU_QUOTATION_RFQ.OwnerDraw = True
        '
        'CTXMNU_QUOTATION_PNCOPY
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUOTATION_PNCOPY, True)
        resources.ApplyResources(Me.CTXMNU_QUOTATION_PNCOPY, "CTXMNU_QUOTATION_PNCOPY")
        Me.MenuExtender1.SetImage(Me.CTXMNU_QUOTATION_PNCOPY, CType(resources.GetObject("CTXMNU_QUOTATION_PNCOPY.Image"), System.Drawing.Image))
        Me.CTXMNU_QUOTATION_PNCOPY.Index = 6
        Me.CTXMNU_QUOTATION_PNCOPY.OwnerDraw = True
        '
        'CTXMNU_QUOTATION_EXCHRATEDATE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUOTATION_EXCHRATEDATE, True)
        resources.ApplyResources(Me.CTXMNU_QUOTATION_EXCHRATEDATE, "CTXMNU_QUOTATION_EXCHRATEDATE")
        Me.MenuExtender1.SetImage(Me.CTXMNU_QUOTATION_EXCHRATEDATE, CType(resources.GetObject("CTXMNU_QUOTATION_EXCHRATEDATE.Image"), System.Drawing.Image))
        Me.CTXMNU_QUOTATION_EXCHRATEDATE.Index = 7
        Me.CTXMNU_QUOTATION_EXCHRATEDATE.OwnerDraw = True
        '
        'CTXMNU_QUOTATION_REFRESH
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUOTATION_REFRESH, True)
        resources.ApplyResources(Me.CTXMNU_QUOTATION_REFRESH, "CTXMNU_QUOTATION_REFRESH")
        Me.MenuExtender1.SetImage(Me.CTXMNU_QUOTATION_REFRESH, CType(resources.GetObject("CTXMNU_QUOTATION_REFRESH.Image"), System.Drawing.Image))
        Me.CTXMNU_QUOTATION_REFRESH.Index = 8
        Me.CTXMNU_QUOTATION_REFRESH.OwnerDraw = True
        '
        'MenuItem1
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem1, True)
        Me.MenuItem1.Index = 9
        Me.MenuItem1.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem1, "MenuItem1")
        '
        'CTXMNU_QUOTATION_TBA
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUOTATION_TBA, True)
        resources.ApplyResources(Me.CTXMNU_QUOTATION_TBA, "CTXMNU_QUOTATION_TBA")
        Me.CTXMNU_QUOTATION_TBA.Index = 10
        Me.CTXMNU_QUOTATION_TBA.OwnerDraw = True
        '
        'CTXMNU_QUOTATION_NOQUOTE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUOTATION_NOQUOTE, True)
        resources.ApplyResources(Me.CTXMNU_QUOTATION_NOQUOTE, "CTXMNU_QUOTATION_NOQUOTE")
        Me.CTXMNU_QUOTATION_NOQUOTE.Index = 11
        Me.CTXMNU_QUOTATION_NOQUOTE.OwnerDraw = True
        '
        'mnu_setAlternate
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_setAlternate, True)
        resources.ApplyResources(Me.mnu_setAlternate, "mnu_setAlternate")
        Me.mnu_setAlternate.Index = 12
        Me.mnu_setAlternate.OwnerDraw = True
        '
        'MenuItem3
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem3, True)
        Me.MenuItem3.Index = 13
        Me.MenuItem3.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem3, "MenuItem3")
        '
        'FPS_PN_Sheet1
        '
        Me.FPS_PN_Sheet1.Reset()
        Me.FPS_PN_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_PN_Sheet1.SheetName = "PN"
        Me.FPS_PN_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_PN_Sheet2
        '
        Me.FPS_PN_Sheet2.Reset()
        Me.FPS_PN_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_PN_Sheet2.SheetName = "Comment"
        Me.FPS_PN_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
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
        'CTXMNU_KIT_RFQ
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_KIT_RFQ, True)
        resources.ApplyResources(Me.CTXMNU_KIT_RFQ, "CTXMNU_KIT_RFQ")
        Me.CTXMNU_KIT_RFQ.Index = 2
        Me.CTXMNU_KIT_RFQ.OwnerDraw = True
        '
        'CTXMNU_QUOTATION_UNKNOWNPN_CREATEPN
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUOTATION_UNKNOWNPN_CREATEPN, True)
        resources.ApplyResources(Me.CTXMNU_QUOTATION_UNKNOWNPN_CREATEPN, "CTXMNU_QUOTATION_UNKNOWNPN_CREATEPN")
        Me.MenuExtender1.SetImage(Me.CTXMNU_QUOTATION_UNKNOWNPN_CREATEPN, CType(resources.GetObject("CTXMNU_QUOTATION_UNKNOWNPN_CREATEPN.Image"), System.Drawing.Image))
        Me.CTXMNU_QUOTATION_UNKNOWNPN_CREATEPN.Index = 0
        Me.CTXMNU_QUOTATION_UNKNOWNPN_CREATEPN.OwnerDraw = True
        '
        'CTXMNU_QUOTATION_UNKNOWNPN_SEARCH_REPLACE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUOTATION_UNKNOWNPN_SEARCH_REPLACE, True)
        resources.ApplyResources(Me.CTXMNU_QUOTATION_UNKNOWNPN_SEARCH_REPLACE, "CTXMNU_QUOTATION_UNKNOWNPN_SEARCH_REPLACE")
        Me.MenuExtender1.SetImage(Me.CTXMNU_QUOTATION_UNKNOWNPN_SEARCH_REPLACE, CType(resources.GetObject("CTXMNU_QUOTATION_UNKNOWNPN_SEARCH_REPLACE.Image"), System.Drawing.Image))
        Me.CTXMNU_QUOTATION_UNKNOWNPN_SEARCH_REPLACE.Index = 1
        Me.CTXMNU_QUOTATION_UNKNOWNPN_SEARCH_REPLACE.OwnerDraw = True
        '
        'CTXMNU_QUOTATION_UNKNOWNPN_RENAME
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUOTATION_UNKNOWNPN_RENAME, True)
        resources.ApplyResources(Me.CTXMNU_QUOTATION_UNKNOWNPN_RENAME, "CTXMNU_QUOTATION_UNKNOWNPN_RENAME")
        Me.CTXMNU_QUOTATION_UNKNOWNPN_RENAME.Index = 2
        Me.CTXMNU_QUOTATION_UNKNOWNPN_RENAME.OwnerDraw = True
        '
        'CTXMNU_QUOTATION_UNKNOWNPN_REMOVE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUOTATION_UNKNOWNPN_REMOVE, True)
        resources.ApplyResources(Me.CTXMNU_QUOTATION_UNKNOWNPN_REMOVE, "CTXMNU_QUOTATION_UNKNOWNPN_REMOVE")
        Me.MenuExtender1.SetImage(Me.CTXMNU_QUOTATION_UNKNOWNPN_REMOVE, CType(resources.GetObject("CTXMNU_QUOTATION_UNKNOWNPN_REMOVE.Image"), System.Drawing.Image))
        Me.CTXMNU_QUOTATION_UNKNOWNPN_REMOVE.Index = 7
        Me.CTXMNU_QUOTATION_UNKNOWNPN_REMOVE.OwnerDraw = True
        '
        'CTXMNU_QUOTATION_UNKNOWNPN_REFRESH
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUOTATION_UNKNOWNPN_REFRESH, True)
        resources.ApplyResources(Me.CTXMNU_QUOTATION_UNKNOWNPN_REFRESH, "CTXMNU_QUOTATION_UNKNOWNPN_REFRESH")
        Me.MenuExtender1.SetImage(Me.CTXMNU_QUOTATION_UNKNOWNPN_REFRESH, CType(resources.GetObject("CTXMNU_QUOTATION_UNKNOWNPN_REFRESH.Image"), System.Drawing.Image))
        Me.CTXMNU_QUOTATION_UNKNOWNPN_REFRESH.Index = 3
        Me.CTXMNU_QUOTATION_UNKNOWNPN_REFRESH.OwnerDraw = True
        '
        'MenuItem2
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem2, True)
        Me.MenuItem2.Index = 8
        Me.MenuItem2.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem2, "MenuItem2")
        '
        'CTXMNU_QUOTATION_UNKNOWNPN_ITEM
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUOTATION_UNKNOWNPN_ITEM, True)
        Me.MenuExtender1.SetImage(Me.CTXMNU_QUOTATION_UNKNOWNPN_ITEM, CType(resources.GetObject("CTXMNU_QUOTATION_UNKNOWNPN_ITEM.Image"), System.Drawing.Image))
        Me.CTXMNU_QUOTATION_UNKNOWNPN_ITEM.Index = 9
        Me.CTXMNU_QUOTATION_UNKNOWNPN_ITEM.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_QUOTATION_UNKNOWNPN_ITEM, "CTXMNU_QUOTATION_UNKNOWNPN_ITEM")
        '
        'CTXMNU_QUOTATION_UNKNOWNPN_INSETPN
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUOTATION_UNKNOWNPN_INSETPN, True)
        Me.MenuExtender1.SetImage(Me.CTXMNU_QUOTATION_UNKNOWNPN_INSETPN, CType(resources.GetObject("CTXMNU_QUOTATION_UNKNOWNPN_INSETPN.Image"), System.Drawing.Image))
        Me.CTXMNU_QUOTATION_UNKNOWNPN_INSETPN.Index = 5
        Me.CTXMNU_QUOTATION_UNKNOWNPN_INSETPN.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_QUOTATION_UNKNOWNPN_INSETPN, "CTXMNU_QUOTATION_UNKNOWNPN_INSETPN")
        '
        'CTXMNU_QUOTATION_UNKNOWNPN_SEARCHANDINSERTPN
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUOTATION_UNKNOWNPN_SEARCHANDINSERTPN, True)
        Me.MenuExtender1.SetImage(Me.CTXMNU_QUOTATION_UNKNOWNPN_SEARCHANDINSERTPN, CType(resources.GetObject("CTXMNU_QUOTATION_UNKNOWNPN_SEARCHANDINSERTPN.Image"), System.Drawing.Image))
        Me.CTXMNU_QUOTATION_UNKNOWNPN_SEARCHANDINSERTPN.Index = 6
        Me.CTXMNU_QUOTATION_UNKNOWNPN_SEARCHANDINSERTPN.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_QUOTATION_UNKNOWNPN_SEARCHANDINSERTPN, "CTXMNU_QUOTATION_UNKNOWNPN_SEARCHANDINSERTPN")
        '
        'MenuItem4
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem4, True)
        Me.MenuItem4.Index = 4
        Me.MenuItem4.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem4, "MenuItem4")
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        resources.ApplyResources(Me.ErrorProvider, "ErrorProvider")
        '
        'CBX_VAT
        '
        resources.ApplyResources(Me.CBX_VAT, "CBX_VAT")
        Me.CBX_VAT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_VAT.Name = "CBX_VAT"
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
        'LBL_CURRENCY_WT
        '
        resources.ApplyResources(Me.LBL_CURRENCY_WT, "LBL_CURRENCY_WT")
        Me.LBL_CURRENCY_WT.Name = "LBL_CURRENCY_WT"
        '
        'LBL_CURRENCY_IAT
        '
        resources.ApplyResources(Me.LBL_CURRENCY_IAT, "LBL_CURRENCY_IAT")
        Me.LBL_CURRENCY_IAT.Name = "LBL_CURRENCY_IAT"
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
        'CTXMNU_QUOTATION_UNKNOWNPN
        '
        Me.CTXMNU_QUOTATION_UNKNOWNPN.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_QUOTATION_UNKNOWNPN_CREATEPN, Me.CTXMNU_QUOTATION_UNKNOWNPN_SEARCH_REPLACE, Me.CTXMNU_QUOTATION_UNKNOWNPN_RENAME, Me.CTXMNU_QUOTATION_UNKNOWNPN_REFRESH, Me.MenuItem4, Me.CTXMNU_QUOTATION_UNKNOWNPN_INSETPN, Me.CTXMNU_QUOTATION_UNKNOWNPN_SEARCHANDINSERTPN, Me.CTXMNU_QUOTATION_UNKNOWNPN_REMOVE, Me.MenuItem2, Me.CTXMNU_QUOTATION_UNKNOWNPN_ITEM})
        '
        'FRM_QUOTATION
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.LBL_CURRENCY_IAT)
        Me.Controls.Add(Me.LBL_CURRENCY_WT)
        Me.Controls.Add(Me.CBX_VAT)
        Me.Controls.Add(Me.LBL_TOTAL_WT)
        Me.Controls.Add(Me.TBX_TOTAL_WT)
        Me.Controls.Add(Me.TBX_TOTAL_IAT)
        Me.Controls.Add(Me.LBL_TOTAL_IAT)
        Me.Controls.Add(Me.LBL_VAT)
        Me.Controls.Add(Me.TAB_GENERALINFOS)
        Me.Controls.Add(Me.FPS_PN)
        Me.Name = "FRM_QUOTATION"
        Me.TAB_GENERALINFOS.ResumeLayout(False)
        Me.TAB_MAIN.ResumeLayout(False)
        Me.GPB_STATUS.ResumeLayout(False)
        Me.GPB_STATUS.PerformLayout()
        Me.GPB_GENERAL.ResumeLayout(False)
        Me.GPB_GENERAL.PerformLayout()
        Me.TAB_CONTACT.ResumeLayout(False)
        CType(Me.FPS_CONTACT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_CONTACT_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_DELIVERY_ADDRESS.ResumeLayout(False)
        Me.TAB_DELIVERY_ADDRESS.PerformLayout()
        Me.TAB_INVOICING_ADDRESS.ResumeLayout(False)
        Me.TAB_INVOICING_ADDRESS.PerformLayout()
        Me.TAB_COMMENT.ResumeLayout(False)
        CType(Me.FPS_PN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PN_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PN_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
