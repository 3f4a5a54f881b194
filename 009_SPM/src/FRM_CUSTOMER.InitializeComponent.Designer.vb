Imports FarPoint.Win.Spread

Partial Class FRM_CUSTOMER
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager( _
            GetType(FRM_CUSTOMER))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance301 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance77 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance101 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance201 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance601 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance701 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance801 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance51 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance151 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance401 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance501 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance951 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Me.TBX_CODE = New System.Windows.Forms.TextBox()
        Me.LBL_CODE = New System.Windows.Forms.Label()
        Me.LBL_NAME = New System.Windows.Forms.Label()
        Me.TBX_NAME = New System.Windows.Forms.TextBox()
        Me.TAB_ADDRESS = New System.Windows.Forms.TabControl()
        Me.TAB_MAIN_ADDRESS = New System.Windows.Forms.TabPage()
        Me.LBL_MAIN_STATE = New System.Windows.Forms.Label()
        Me.TBX_MAIN_STATE = New System.Windows.Forms.TextBox()
        Me.PCT_MAIL = New System.Windows.Forms.PictureBox()
        Me.CBX_MAIN_COUNTRY = New System.Windows.Forms.ComboBox()
        Me.LBL_MAIN_ADDRESS = New System.Windows.Forms.Label()
        Me.LBL_MAIN_ZC = New System.Windows.Forms.Label()
        Me.LBL_MAIN_CITY = New System.Windows.Forms.Label()
        Me.LBL_MAIN_COUNTRY = New System.Windows.Forms.Label()
        Me.TBX_MAIN_ADDRESS_1 = New System.Windows.Forms.TextBox()
        Me.TBX_MAIN_ZC = New System.Windows.Forms.TextBox()
        Me.TBX_MAIN_CITY = New System.Windows.Forms.TextBox()
        Me.TBX_MAIN_ADDRESS_2 = New System.Windows.Forms.TextBox()
        Me.TBX_MAIN_ADDRESS_3 = New System.Windows.Forms.TextBox()
        Me.TBX_MAIN_PHONE = New System.Windows.Forms.TextBox()
        Me.TBX_MAIN_FAX = New System.Windows.Forms.TextBox()
        Me.TBX_MAIN_MAIL = New System.Windows.Forms.TextBox()
        Me.LBL_MAIN_PHONE = New System.Windows.Forms.Label()
        Me.LBL_MAIN_FAX = New System.Windows.Forms.Label()
        Me.LBL_MAIN_MAIL = New System.Windows.Forms.Label()
        Me.LBL_MAIN_WEBSITE = New System.Windows.Forms.Label()
        Me.TBX_MAIN_WEBSITE = New System.Windows.Forms.TextBox()
        Me.PCT_WEB = New System.Windows.Forms.PictureBox()
        Me.TAB_INVOICING_ADDRESS = New System.Windows.Forms.TabPage()
        Me.FPS_INVOICING_ADDRESS = New FarPoint.Win.Spread.FpSpread()
        Me.CTXMNU_INVOICING = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_INVOICING_VIEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_INVOICING_NEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_INVOICING_DEL = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_INVOICING_DISPLAYALL = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_INVOICING_CREATEFROM = New System.Windows.Forms.MenuItem()
        Me.FPS_INVOICING_ADDRESS_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FPS_INVOICING_ADDRESS_FILTRE = New FarPoint.Win.Spread.FpSpread()
        Me.FPS_INVOICING_ADDRESS_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TAB_DELIVERY_ADDRESS = New System.Windows.Forms.TabPage()
        Me.FPS_DELIVERY_ADDRESS = New FarPoint.Win.Spread.FpSpread()
        Me.CTXMNU_DELIVERY = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_DELIVERY_VIEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_DELIVERY_NEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_DELIVERY_DEL = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_DELIVERY_DISPLAYALL = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_DELIVERY_CREATEFROM = New System.Windows.Forms.MenuItem()
        Me.FPS_DELIVERY_ADDRESS_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FPS_DELIVERY_ADDRESS_FILTRE = New FarPoint.Win.Spread.FpSpread()
        Me.FPS_DELIVERY_ADDRESS_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TAB_CONTACT = New System.Windows.Forms.TabPage()
        Me.FPS_CONTACT = New FarPoint.Win.Spread.FpSpread()
        Me.CTXMNU_CONTACT = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_CONTACT_VIEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_CONTACT_NEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_CONTACT_DEL = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_CONTACT_DISPLAYALL = New System.Windows.Forms.MenuItem()
        Me.FPS_CONTACT_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FPS_CONTACT_FILTRE = New FarPoint.Win.Spread.FpSpread()
        Me.FPS_CONTACT_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TAB_FORWARDAGENT = New System.Windows.Forms.TabPage()
        Me.FPS_FORWARDAGENT = New FarPoint.Win.Spread.FpSpread()
        Me.CTXMNU_FORWARDAGENT = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_FORWARDAGENT_VIEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_FORWARDAGENT_ADD = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_FORWARDAGENT_NEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_FORWARDAGENT_REMOVE = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_FORWARDAGENT_DISPLAYALL = New System.Windows.Forms.MenuItem()
        Me.FPS_FORWARDAGENT_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FPS_FORWARDAGENT_FILTRE = New FarPoint.Win.Spread.FpSpread()
        Me.FPS_FORWARDAGENT_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TAB_CATEGORY = New System.Windows.Forms.TabPage()
        Me.FPS_CATEGORY = New FarPoint.Win.Spread.FpSpread()
        Me.FPS_CATEGORY_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TAB_NOTE = New System.Windows.Forms.TabPage()
        Me.TBX_NOTE = New System.Windows.Forms.TextBox()
        Me.Tab_Packing = New System.Windows.Forms.TabPage()
        Me.tbx_description = New System.Windows.Forms.TextBox()
        Me.bind_pkg = New System.Windows.Forms.BindingSource(Me.components)
        Me.tbx_contract = New System.Windows.Forms.TextBox()
        Me.cbx_uom = New System.Windows.Forms.ComboBox()
        Me.bind_pack_UOM = New System.Windows.Forms.BindingSource(Me.components)
        Me.cbx_template = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chk_packingRequired = New System.Windows.Forms.CheckBox()
        Me.LBL_CURRENCY = New System.Windows.Forms.Label()
        Me.LBL_DISCOUNT = New System.Windows.Forms.Label()
        Me.TBX_DISCOUNT = New System.Windows.Forms.TextBox()
        Me.LBL_MODEPAYMENT = New System.Windows.Forms.Label()
        Me.LBL_DELAYPAYMENT = New System.Windows.Forms.Label()
        Me.LBL_VAT = New System.Windows.Forms.Label()
        Me.CHB_FREIGHTINCLUDED = New System.Windows.Forms.CheckBox()
        Me.TAB_QUOTATIONS_ORDERS = New System.Windows.Forms.TabControl()
        Me.TAB_QUOTATIONS = New System.Windows.Forms.TabPage()
        Me.FPS_QUOTATION = New FarPoint.Win.Spread.FpSpread()
        Me.CTXMNU_QUOTATION = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_QUOTATION_VIEWQUOT = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_QUOTATION_MODIFYQUOT = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_QUOTATION_DISPLAYALL = New System.Windows.Forms.MenuItem()
        Me.FPS_QUOTATION_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FPS_QUOTATION_FILTRE = New FarPoint.Win.Spread.FpSpread()
        Me.FPS_QUOTATION_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TAB_REQUISITIONS = New System.Windows.Forms.TabPage()
        Me.FPS_REQUISITION = New FarPoint.Win.Spread.FpSpread()
        Me.CTXMNU_REQUISITION = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_REQUISITION_VIEWREQ = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_REQUISITION_DISPLAYALL = New System.Windows.Forms.MenuItem()
        Me.FPS_REQUISITION_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FPS_REQUISITION_FILTRE = New FarPoint.Win.Spread.FpSpread()
        Me.FPS_REQUISITION_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TAB_REPAIRREQ = New System.Windows.Forms.TabPage()
        Me.grid_rrq = New System.Windows.Forms.DataGridView()
        Me.TAB_EXCHANGE = New System.Windows.Forms.TabPage()
        Me.grid_exchange = New System.Windows.Forms.DataGridView()
        Me.TAB_INVOICE = New System.Windows.Forms.TabPage()
        Me.FPS_INVOICE = New FarPoint.Win.Spread.FpSpread()
        Me.CTXMNU_INVOICE = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_INVOICE_VIEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_INVOICE_DISPLAYALL = New System.Windows.Forms.MenuItem()
        Me.FPS_INVOICE_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FPS_INVOICE_FILTRE = New FarPoint.Win.Spread.FpSpread()
        Me.FPS_INVOICE_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.LBL_RELIABILITY = New System.Windows.Forms.Label()
        Me.CBX_CURRENCY = New System.Windows.Forms.ComboBox()
        Me.CBX_MODE_PAYMENT = New System.Windows.Forms.ComboBox()
        Me.CBX_RELIABILITY = New System.Windows.Forms.ComboBox()
        Me.CBX_DELAY_PAYMENT = New System.Windows.Forms.ComboBox()
        Me.CBX_VAT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.CHB_INSURANCE = New System.Windows.Forms.CheckBox()
        Me.CHB_TERMS = New System.Windows.Forms.CheckBox()
        Me.TBX_SALESPERSON = New System.Windows.Forms.TextBox()
        Me.LBL_SALESPERSON = New System.Windows.Forms.Label()
        Me.BTN_SALESPERSON = New System.Windows.Forms.Button()
        Me.TBX_VATNB = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CBX_OPTIONEXCHANGERATEDATE = New System.Windows.Forms.ComboBox()
        Me.LBL_EXCHANGERATEDATEOPTION = New System.Windows.Forms.Label()
        Me.TBX_SafetyCaf = New System.Windows.Forms.TextBox()
        Me.CHB_SafetyCaf = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btn_POStatus = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btn_webAccess = New System.Windows.Forms.Button()
        Me.chk_excludeFromStat = New System.Windows.Forms.CheckBox()
        Me.cbx_incoterm = New System.Windows.Forms.ComboBox()
        Me.BindIncoterm = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbx_day = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chk_incoterm = New System.Windows.Forms.CheckBox()
        Me.chk_day = New System.Windows.Forms.CheckBox()
        Me.chk_lock = New System.Windows.Forms.CheckBox()
        Me.MenuExtender1 = New VelveVik.MenuExtender()
        Me.Timer_Invoicing = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Delivery = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Contact = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_ForwardAgent = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Quotation = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Requisition = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_RepairQuot = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_RepairReq = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Invoice = New System.Windows.Forms.Timer(Me.components)
        Me.TAB_ADDRESS.SuspendLayout()
        Me.TAB_MAIN_ADDRESS.SuspendLayout()
        CType(Me.PCT_MAIL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCT_WEB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_INVOICING_ADDRESS.SuspendLayout()
        CType(Me.FPS_INVOICING_ADDRESS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_INVOICING_ADDRESS_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_INVOICING_ADDRESS_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_INVOICING_ADDRESS_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_DELIVERY_ADDRESS.SuspendLayout()
        CType(Me.FPS_DELIVERY_ADDRESS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_DELIVERY_ADDRESS_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_DELIVERY_ADDRESS_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_DELIVERY_ADDRESS_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_CONTACT.SuspendLayout()
        CType(Me.FPS_CONTACT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_CONTACT_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_CONTACT_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_CONTACT_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_FORWARDAGENT.SuspendLayout()
        CType(Me.FPS_FORWARDAGENT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_FORWARDAGENT_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_FORWARDAGENT_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_FORWARDAGENT_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_CATEGORY.SuspendLayout()
        CType(Me.FPS_CATEGORY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_CATEGORY_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_NOTE.SuspendLayout()
        Me.Tab_Packing.SuspendLayout()
        CType(Me.bind_pkg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bind_pack_UOM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_QUOTATIONS_ORDERS.SuspendLayout()
        Me.TAB_QUOTATIONS.SuspendLayout()
        CType(Me.FPS_QUOTATION, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_QUOTATION_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_QUOTATION_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_QUOTATION_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_REQUISITIONS.SuspendLayout()
        CType(Me.FPS_REQUISITION, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_REQUISITION_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_REQUISITION_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_REQUISITION_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_REPAIRREQ.SuspendLayout()
        CType(Me.grid_rrq, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_EXCHANGE.SuspendLayout()
        CType(Me.grid_exchange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_INVOICE.SuspendLayout()
        CType(Me.FPS_INVOICE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_INVOICE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_INVOICE_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_INVOICE_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindIncoterm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TBX_CODE
        '
        Me.TBX_CODE.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.TBX_CODE, "TBX_CODE")
        Me.TBX_CODE.Name = "TBX_CODE"
        '
        'LBL_CODE
        '
        resources.ApplyResources(Me.LBL_CODE, "LBL_CODE")
        Me.LBL_CODE.Name = "LBL_CODE"
        '
        'LBL_NAME
        '
        resources.ApplyResources(Me.LBL_NAME, "LBL_NAME")
        Me.LBL_NAME.Name = "LBL_NAME"
        '
        'TBX_NAME
        '
        Me.TBX_NAME.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.TBX_NAME, "TBX_NAME")
        Me.TBX_NAME.Name = "TBX_NAME"
        '
        'TAB_ADDRESS
        '
        resources.ApplyResources(Me.TAB_ADDRESS, "TAB_ADDRESS")
        Me.TAB_ADDRESS.Controls.Add(Me.TAB_MAIN_ADDRESS)
        Me.TAB_ADDRESS.Controls.Add(Me.TAB_INVOICING_ADDRESS)
        Me.TAB_ADDRESS.Controls.Add(Me.TAB_DELIVERY_ADDRESS)
        Me.TAB_ADDRESS.Controls.Add(Me.TAB_CONTACT)
        Me.TAB_ADDRESS.Controls.Add(Me.TAB_FORWARDAGENT)
        Me.TAB_ADDRESS.Controls.Add(Me.TAB_CATEGORY)
        Me.TAB_ADDRESS.Controls.Add(Me.TAB_NOTE)
        Me.TAB_ADDRESS.Controls.Add(Me.Tab_Packing)
        Me.TAB_ADDRESS.Multiline = True
        Me.TAB_ADDRESS.Name = "TAB_ADDRESS"
        Me.TAB_ADDRESS.SelectedIndex = 0
        '
        'TAB_MAIN_ADDRESS
        '
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.LBL_MAIN_STATE)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.TBX_MAIN_STATE)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.PCT_MAIL)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.CBX_MAIN_COUNTRY)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.LBL_MAIN_ADDRESS)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.LBL_MAIN_ZC)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.LBL_MAIN_CITY)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.LBL_MAIN_COUNTRY)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.TBX_MAIN_ADDRESS_1)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.TBX_MAIN_ZC)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.TBX_MAIN_CITY)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.TBX_MAIN_ADDRESS_2)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.TBX_MAIN_ADDRESS_3)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.TBX_MAIN_PHONE)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.TBX_MAIN_FAX)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.TBX_MAIN_MAIL)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.LBL_MAIN_PHONE)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.LBL_MAIN_FAX)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.LBL_MAIN_MAIL)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.LBL_MAIN_WEBSITE)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.TBX_MAIN_WEBSITE)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.PCT_WEB)
        resources.ApplyResources(Me.TAB_MAIN_ADDRESS, "TAB_MAIN_ADDRESS")
        Me.TAB_MAIN_ADDRESS.Name = "TAB_MAIN_ADDRESS"
        Me.TAB_MAIN_ADDRESS.UseVisualStyleBackColor = True
        '
        'LBL_MAIN_STATE
        '
        resources.ApplyResources(Me.LBL_MAIN_STATE, "LBL_MAIN_STATE")
        Me.LBL_MAIN_STATE.Name = "LBL_MAIN_STATE"
        '
        'TBX_MAIN_STATE
        '
        resources.ApplyResources(Me.TBX_MAIN_STATE, "TBX_MAIN_STATE")
        Me.TBX_MAIN_STATE.Name = "TBX_MAIN_STATE"
        '
        'PCT_MAIL
        '
        Me.PCT_MAIL.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_MAIL, "PCT_MAIL")
        Me.PCT_MAIL.Name = "PCT_MAIL"
        Me.PCT_MAIL.TabStop = False
        Me.PCT_MAIL.Tag = "Mail"
        '
        'CBX_MAIN_COUNTRY
        '
        Me.CBX_MAIN_COUNTRY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_MAIN_COUNTRY, "CBX_MAIN_COUNTRY")
        Me.CBX_MAIN_COUNTRY.Name = "CBX_MAIN_COUNTRY"
        '
        'LBL_MAIN_ADDRESS
        '
        resources.ApplyResources(Me.LBL_MAIN_ADDRESS, "LBL_MAIN_ADDRESS")
        Me.LBL_MAIN_ADDRESS.Name = "LBL_MAIN_ADDRESS"
        '
        'LBL_MAIN_ZC
        '
        resources.ApplyResources(Me.LBL_MAIN_ZC, "LBL_MAIN_ZC")
        Me.LBL_MAIN_ZC.Name = "LBL_MAIN_ZC"
        '
        'LBL_MAIN_CITY
        '
        resources.ApplyResources(Me.LBL_MAIN_CITY, "LBL_MAIN_CITY")
        Me.LBL_MAIN_CITY.Name = "LBL_MAIN_CITY"
        '
        'LBL_MAIN_COUNTRY
        '
        resources.ApplyResources(Me.LBL_MAIN_COUNTRY, "LBL_MAIN_COUNTRY")
        Me.LBL_MAIN_COUNTRY.Name = "LBL_MAIN_COUNTRY"
        '
        'TBX_MAIN_ADDRESS_1
        '
        resources.ApplyResources(Me.TBX_MAIN_ADDRESS_1, "TBX_MAIN_ADDRESS_1")
        Me.TBX_MAIN_ADDRESS_1.Name = "TBX_MAIN_ADDRESS_1"
        '
        'TBX_MAIN_ZC
        '
        resources.ApplyResources(Me.TBX_MAIN_ZC, "TBX_MAIN_ZC")
        Me.TBX_MAIN_ZC.Name = "TBX_MAIN_ZC"
        '
        'TBX_MAIN_CITY
        '
        resources.ApplyResources(Me.TBX_MAIN_CITY, "TBX_MAIN_CITY")
        Me.TBX_MAIN_CITY.Name = "TBX_MAIN_CITY"
        '
        'TBX_MAIN_ADDRESS_2
        '
        resources.ApplyResources(Me.TBX_MAIN_ADDRESS_2, "TBX_MAIN_ADDRESS_2")
        Me.TBX_MAIN_ADDRESS_2.Name = "TBX_MAIN_ADDRESS_2"
        '
        'TBX_MAIN_ADDRESS_3
        '
        resources.ApplyResources(Me.TBX_MAIN_ADDRESS_3, "TBX_MAIN_ADDRESS_3")
        Me.TBX_MAIN_ADDRESS_3.Name = "TBX_MAIN_ADDRESS_3"
        '
        'TBX_MAIN_PHONE
        '
        resources.ApplyResources(Me.TBX_MAIN_PHONE, "TBX_MAIN_PHONE")
        Me.TBX_MAIN_PHONE.Name = "TBX_MAIN_PHONE"
        '
        'TBX_MAIN_FAX
        '
        resources.ApplyResources(Me.TBX_MAIN_FAX, "TBX_MAIN_FAX")
        Me.TBX_MAIN_FAX.Name = "TBX_MAIN_FAX"
        '
        'TBX_MAIN_MAIL
        '
        resources.ApplyResources(Me.TBX_MAIN_MAIL, "TBX_MAIN_MAIL")
        Me.TBX_MAIN_MAIL.Name = "TBX_MAIN_MAIL"
        '
        'LBL_MAIN_PHONE
        '
        resources.ApplyResources(Me.LBL_MAIN_PHONE, "LBL_MAIN_PHONE")
        Me.LBL_MAIN_PHONE.Name = "LBL_MAIN_PHONE"
        '
        'LBL_MAIN_FAX
        '
        resources.ApplyResources(Me.LBL_MAIN_FAX, "LBL_MAIN_FAX")
        Me.LBL_MAIN_FAX.Name = "LBL_MAIN_FAX"
        '
        'LBL_MAIN_MAIL
        '
        resources.ApplyResources(Me.LBL_MAIN_MAIL, "LBL_MAIN_MAIL")
        Me.LBL_MAIN_MAIL.Name = "LBL_MAIN_MAIL"
        '
        'LBL_MAIN_WEBSITE
        '
        resources.ApplyResources(Me.LBL_MAIN_WEBSITE, "LBL_MAIN_WEBSITE")
        Me.LBL_MAIN_WEBSITE.Name = "LBL_MAIN_WEBSITE"
        '
        'TBX_MAIN_WEBSITE
        '
        resources.ApplyResources(Me.TBX_MAIN_WEBSITE, "TBX_MAIN_WEBSITE")
        Me.TBX_MAIN_WEBSITE.Name = "TBX_MAIN_WEBSITE"
        '
        'PCT_WEB
        '
        Me.PCT_WEB.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_WEB, "PCT_WEB")
        Me.PCT_WEB.Name = "PCT_WEB"
        Me.PCT_WEB.TabStop = False
        Me.PCT_WEB.Tag = "Web"
        '
        'TAB_INVOICING_ADDRESS
        '
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.FPS_INVOICING_ADDRESS)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.FPS_INVOICING_ADDRESS_FILTRE)
        resources.ApplyResources(Me.TAB_INVOICING_ADDRESS, "TAB_INVOICING_ADDRESS")
        Me.TAB_INVOICING_ADDRESS.Name = "TAB_INVOICING_ADDRESS"
        Me.TAB_INVOICING_ADDRESS.UseVisualStyleBackColor = True
        '
        'FPS_INVOICING_ADDRESS
        '
        Me.FPS_INVOICING_ADDRESS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_INVOICING_ADDRESS.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_INVOICING_ADDRESS.ContextMenu = Me.CTXMNU_INVOICING
        resources.ApplyResources(Me.FPS_INVOICING_ADDRESS, "FPS_INVOICING_ADDRESS")
        Me.FPS_INVOICING_ADDRESS.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_INVOICING_ADDRESS.Name = "FPS_INVOICING_ADDRESS"
        Me.FPS_INVOICING_ADDRESS.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_INVOICING_ADDRESS.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_INVOICING_ADDRESS_Sheet1})
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_INVOICING_ADDRESS.TextTipAppearance = TipAppearance1
        Me.FPS_INVOICING_ADDRESS.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_INVOICING
        '
        Me.CTXMNU_INVOICING.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_INVOICING_VIEW, Me.CTXMNU_INVOICING_NEW, Me.CTXMNU_INVOICING_DEL, Me.CTXMNU_INVOICING_DISPLAYALL, Me.CTXMNU_INVOICING_CREATEFROM})
        '
        'CTXMNU_INVOICING_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_INVOICING_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_INVOICING_VIEW, "CTXMNU_INVOICING_VIEW")
        Me.CTXMNU_INVOICING_VIEW.Index = 0
        Me.CTXMNU_INVOICING_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_INVOICING_VIEW, "View")
        '
        'CTXMNU_INVOICING_NEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_INVOICING_NEW, True)
        resources.ApplyResources(Me.CTXMNU_INVOICING_NEW, "CTXMNU_INVOICING_NEW")
        Me.CTXMNU_INVOICING_NEW.Index = 1
        Me.CTXMNU_INVOICING_NEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_INVOICING_NEW, "New")
        '
        'CTXMNU_INVOICING_DEL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_INVOICING_DEL, True)
        resources.ApplyResources(Me.CTXMNU_INVOICING_DEL, "CTXMNU_INVOICING_DEL")
        Me.CTXMNU_INVOICING_DEL.Index = 2
        Me.CTXMNU_INVOICING_DEL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_INVOICING_DEL, "Delete")
        '
        'CTXMNU_INVOICING_DISPLAYALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_INVOICING_DISPLAYALL, True)
        Me.CTXMNU_INVOICING_DISPLAYALL.Index = 3
        Me.CTXMNU_INVOICING_DISPLAYALL.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_INVOICING_DISPLAYALL, "CTXMNU_INVOICING_DISPLAYALL")
        '
        'CTXMNU_INVOICING_CREATEFROM
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_INVOICING_CREATEFROM, True)
        resources.ApplyResources(Me.CTXMNU_INVOICING_CREATEFROM, "CTXMNU_INVOICING_CREATEFROM")
        Me.CTXMNU_INVOICING_CREATEFROM.Index = 4
        Me.CTXMNU_INVOICING_CREATEFROM.OwnerDraw = True
        '
        'FPS_INVOICING_ADDRESS_Sheet1
        '
        Me.FPS_INVOICING_ADDRESS_Sheet1.Reset()
        Me.FPS_INVOICING_ADDRESS_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_INVOICING_ADDRESS_Sheet1.SheetName = "Sheet1"
        Me.FPS_INVOICING_ADDRESS_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_INVOICING_ADDRESS_FILTRE
        '
        Me.FPS_INVOICING_ADDRESS_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_INVOICING_ADDRESS_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        resources.ApplyResources(Me.FPS_INVOICING_ADDRESS_FILTRE, "FPS_INVOICING_ADDRESS_FILTRE")
        Me.FPS_INVOICING_ADDRESS_FILTRE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_INVOICING_ADDRESS_FILTRE.Name = "FPS_INVOICING_ADDRESS_FILTRE"
        Me.FPS_INVOICING_ADDRESS_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_INVOICING_ADDRESS_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_INVOICING_ADDRESS_FILTRE_Sheet1})
        TipAppearance301.BackColor = System.Drawing.SystemColors.Info
        TipAppearance301.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance301.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_INVOICING_ADDRESS_FILTRE.TextTipAppearance = TipAppearance301
        Me.FPS_INVOICING_ADDRESS_FILTRE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'FPS_INVOICING_ADDRESS_FILTRE_Sheet1
        '
        Me.FPS_INVOICING_ADDRESS_FILTRE_Sheet1.Reset()
        Me.FPS_INVOICING_ADDRESS_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_INVOICING_ADDRESS_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_INVOICING_ADDRESS_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_DELIVERY_ADDRESS
        '
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.FPS_DELIVERY_ADDRESS)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.FPS_DELIVERY_ADDRESS_FILTRE)
        resources.ApplyResources(Me.TAB_DELIVERY_ADDRESS, "TAB_DELIVERY_ADDRESS")
        Me.TAB_DELIVERY_ADDRESS.Name = "TAB_DELIVERY_ADDRESS"
        Me.TAB_DELIVERY_ADDRESS.UseVisualStyleBackColor = True
        '
        'FPS_DELIVERY_ADDRESS
        '
        Me.FPS_DELIVERY_ADDRESS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_DELIVERY_ADDRESS.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_DELIVERY_ADDRESS.ContextMenu = Me.CTXMNU_DELIVERY
        resources.ApplyResources(Me.FPS_DELIVERY_ADDRESS, "FPS_DELIVERY_ADDRESS")
        Me.FPS_DELIVERY_ADDRESS.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_DELIVERY_ADDRESS.Name = "FPS_DELIVERY_ADDRESS"
        Me.FPS_DELIVERY_ADDRESS.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_DELIVERY_ADDRESS.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_DELIVERY_ADDRESS_Sheet1})
        TipAppearance101.BackColor = System.Drawing.SystemColors.Info
        TipAppearance101.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance101.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_DELIVERY_ADDRESS.TextTipAppearance = TipAppearance101
        Me.FPS_DELIVERY_ADDRESS.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_DELIVERY
        '
        Me.CTXMNU_DELIVERY.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_DELIVERY_VIEW, Me.CTXMNU_DELIVERY_NEW, Me.CTXMNU_DELIVERY_DEL, Me.CTXMNU_DELIVERY_DISPLAYALL, Me.CTXMNU_DELIVERY_CREATEFROM})
        '
        'CTXMNU_DELIVERY_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DELIVERY_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_DELIVERY_VIEW, "CTXMNU_DELIVERY_VIEW")
        Me.CTXMNU_DELIVERY_VIEW.Index = 0
        Me.CTXMNU_DELIVERY_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_DELIVERY_VIEW, "View")
        '
        'CTXMNU_DELIVERY_NEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DELIVERY_NEW, True)
        resources.ApplyResources(Me.CTXMNU_DELIVERY_NEW, "CTXMNU_DELIVERY_NEW")
        Me.CTXMNU_DELIVERY_NEW.Index = 1
        Me.CTXMNU_DELIVERY_NEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_DELIVERY_NEW, "New")
        '
        'CTXMNU_DELIVERY_DEL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DELIVERY_DEL, True)
        resources.ApplyResources(Me.CTXMNU_DELIVERY_DEL, "CTXMNU_DELIVERY_DEL")
        Me.CTXMNU_DELIVERY_DEL.Index = 2
        Me.CTXMNU_DELIVERY_DEL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_DELIVERY_DEL, "Delete")
        '
        'CTXMNU_DELIVERY_DISPLAYALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DELIVERY_DISPLAYALL, True)
        Me.CTXMNU_DELIVERY_DISPLAYALL.Index = 3
        Me.CTXMNU_DELIVERY_DISPLAYALL.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_DELIVERY_DISPLAYALL, "CTXMNU_DELIVERY_DISPLAYALL")
        '
        'CTXMNU_DELIVERY_CREATEFROM
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DELIVERY_CREATEFROM, True)
        Me.CTXMNU_DELIVERY_CREATEFROM.Index = 4
        Me.CTXMNU_DELIVERY_CREATEFROM.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_DELIVERY_CREATEFROM, "CTXMNU_DELIVERY_CREATEFROM")
        '
        'FPS_DELIVERY_ADDRESS_Sheet1
        '
        Me.FPS_DELIVERY_ADDRESS_Sheet1.Reset()
        Me.FPS_DELIVERY_ADDRESS_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_DELIVERY_ADDRESS_Sheet1.SheetName = "Sheet1"
        Me.FPS_DELIVERY_ADDRESS_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_DELIVERY_ADDRESS_FILTRE
        '
        Me.FPS_DELIVERY_ADDRESS_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_DELIVERY_ADDRESS_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        resources.ApplyResources(Me.FPS_DELIVERY_ADDRESS_FILTRE, "FPS_DELIVERY_ADDRESS_FILTRE")
        Me.FPS_DELIVERY_ADDRESS_FILTRE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_DELIVERY_ADDRESS_FILTRE.Name = "FPS_DELIVERY_ADDRESS_FILTRE"
        Me.FPS_DELIVERY_ADDRESS_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_DELIVERY_ADDRESS_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_DELIVERY_ADDRESS_FILTRE_Sheet1})
        TipAppearance201.BackColor = System.Drawing.SystemColors.Info
        TipAppearance201.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance201.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_DELIVERY_ADDRESS_FILTRE.TextTipAppearance = TipAppearance201
        Me.FPS_DELIVERY_ADDRESS_FILTRE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'FPS_DELIVERY_ADDRESS_FILTRE_Sheet1
        '
        Me.FPS_DELIVERY_ADDRESS_FILTRE_Sheet1.Reset()
        Me.FPS_DELIVERY_ADDRESS_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_DELIVERY_ADDRESS_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_DELIVERY_ADDRESS_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_CONTACT
        '
        Me.TAB_CONTACT.Controls.Add(Me.FPS_CONTACT)
        Me.TAB_CONTACT.Controls.Add(Me.FPS_CONTACT_FILTRE)
        resources.ApplyResources(Me.TAB_CONTACT, "TAB_CONTACT")
        Me.TAB_CONTACT.Name = "TAB_CONTACT"
        Me.TAB_CONTACT.UseVisualStyleBackColor = True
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
        TipAppearance701.BackColor = System.Drawing.SystemColors.Info
        TipAppearance701.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance701.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_CONTACT.TextTipAppearance = TipAppearance701
        Me.FPS_CONTACT.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_CONTACT
        '
        Me.CTXMNU_CONTACT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_CONTACT_VIEW, Me.CTXMNU_CONTACT_NEW, Me.CTXMNU_CONTACT_DEL, Me.CTXMNU_CONTACT_DISPLAYALL})
        '
        'CTXMNU_CONTACT_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_CONTACT_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_CONTACT_VIEW, "CTXMNU_CONTACT_VIEW")
        Me.CTXMNU_CONTACT_VIEW.Index = 0
        Me.CTXMNU_CONTACT_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_CONTACT_VIEW, "View")
        '
        'CTXMNU_CONTACT_NEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_CONTACT_NEW, True)
        resources.ApplyResources(Me.CTXMNU_CONTACT_NEW, "CTXMNU_CONTACT_NEW")
        Me.CTXMNU_CONTACT_NEW.Index = 1
        Me.CTXMNU_CONTACT_NEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_CONTACT_NEW, "New")
        '
        'CTXMNU_CONTACT_DEL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_CONTACT_DEL, True)
        resources.ApplyResources(Me.CTXMNU_CONTACT_DEL, "CTXMNU_CONTACT_DEL")
        Me.CTXMNU_CONTACT_DEL.Index = 2
        Me.CTXMNU_CONTACT_DEL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_CONTACT_DEL, "Delete")
        '
        'CTXMNU_CONTACT_DISPLAYALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_CONTACT_DISPLAYALL, True)
        Me.CTXMNU_CONTACT_DISPLAYALL.Index = 3
        Me.CTXMNU_CONTACT_DISPLAYALL.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_CONTACT_DISPLAYALL, "CTXMNU_CONTACT_DISPLAYALL")
        '
        'FPS_CONTACT_Sheet1
        '
        Me.FPS_CONTACT_Sheet1.Reset()
        Me.FPS_CONTACT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_CONTACT_Sheet1.SheetName = "Sheet1"
        Me.FPS_CONTACT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_CONTACT_FILTRE
        '
        Me.FPS_CONTACT_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_CONTACT_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        resources.ApplyResources(Me.FPS_CONTACT_FILTRE, "FPS_CONTACT_FILTRE")
        Me.FPS_CONTACT_FILTRE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_CONTACT_FILTRE.Name = "FPS_CONTACT_FILTRE"
        Me.FPS_CONTACT_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_CONTACT_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_CONTACT_FILTRE_Sheet1})
        TipAppearance951.BackColor = System.Drawing.SystemColors.Info
        TipAppearance951.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance951.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_CONTACT_FILTRE.TextTipAppearance = TipAppearance951
        Me.FPS_CONTACT_FILTRE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'FPS_CONTACT_FILTRE_Sheet1
        '
        Me.FPS_CONTACT_FILTRE_Sheet1.Reset()
        Me.FPS_CONTACT_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_CONTACT_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_CONTACT_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_FORWARDAGENT
        '
        Me.TAB_FORWARDAGENT.Controls.Add(Me.FPS_FORWARDAGENT)
        Me.TAB_FORWARDAGENT.Controls.Add(Me.FPS_FORWARDAGENT_FILTRE)
        resources.ApplyResources(Me.TAB_FORWARDAGENT, "TAB_FORWARDAGENT")
        Me.TAB_FORWARDAGENT.Name = "TAB_FORWARDAGENT"
        Me.TAB_FORWARDAGENT.UseVisualStyleBackColor = True
        '
        'FPS_FORWARDAGENT
        '
        Me.FPS_FORWARDAGENT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_FORWARDAGENT.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_FORWARDAGENT.ContextMenu = Me.CTXMNU_FORWARDAGENT
        resources.ApplyResources(Me.FPS_FORWARDAGENT, "FPS_FORWARDAGENT")
        Me.FPS_FORWARDAGENT.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_FORWARDAGENT.Name = "FPS_FORWARDAGENT"
        Me.FPS_FORWARDAGENT.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_FORWARDAGENT.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_FORWARDAGENT_Sheet1})
        TipAppearance601.BackColor = System.Drawing.SystemColors.Info
        TipAppearance601.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance601.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_FORWARDAGENT.TextTipAppearance = TipAppearance601
        Me.FPS_FORWARDAGENT.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_FORWARDAGENT
        '
        Me.CTXMNU_FORWARDAGENT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_FORWARDAGENT_VIEW, Me.CTXMNU_FORWARDAGENT_ADD, Me.CTXMNU_FORWARDAGENT_NEW, Me.CTXMNU_FORWARDAGENT_REMOVE, Me.CTXMNU_FORWARDAGENT_DISPLAYALL})
        '
        'CTXMNU_FORWARDAGENT_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_FORWARDAGENT_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_FORWARDAGENT_VIEW, "CTXMNU_FORWARDAGENT_VIEW")
        Me.CTXMNU_FORWARDAGENT_VIEW.Index = 0
        Me.CTXMNU_FORWARDAGENT_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_FORWARDAGENT_VIEW, "View")
        '
        'CTXMNU_FORWARDAGENT_ADD
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_FORWARDAGENT_ADD, True)
        resources.ApplyResources(Me.CTXMNU_FORWARDAGENT_ADD, "CTXMNU_FORWARDAGENT_ADD")
        Me.CTXMNU_FORWARDAGENT_ADD.Index = 1
        Me.CTXMNU_FORWARDAGENT_ADD.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_FORWARDAGENT_ADD, "Add")
        '
        'CTXMNU_FORWARDAGENT_NEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_FORWARDAGENT_NEW, True)
        resources.ApplyResources(Me.CTXMNU_FORWARDAGENT_NEW, "CTXMNU_FORWARDAGENT_NEW")
        Me.CTXMNU_FORWARDAGENT_NEW.Index = 2
        Me.CTXMNU_FORWARDAGENT_NEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_FORWARDAGENT_NEW, "New")
        '
        'CTXMNU_FORWARDAGENT_REMOVE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_FORWARDAGENT_REMOVE, True)
        resources.ApplyResources(Me.CTXMNU_FORWARDAGENT_REMOVE, "CTXMNU_FORWARDAGENT_REMOVE")
        Me.CTXMNU_FORWARDAGENT_REMOVE.Index = 3
        Me.CTXMNU_FORWARDAGENT_REMOVE.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_FORWARDAGENT_REMOVE, "Delete")
        '
        'CTXMNU_FORWARDAGENT_DISPLAYALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_FORWARDAGENT_DISPLAYALL, True)
        Me.CTXMNU_FORWARDAGENT_DISPLAYALL.Index = 4
        Me.CTXMNU_FORWARDAGENT_DISPLAYALL.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_FORWARDAGENT_DISPLAYALL, "CTXMNU_FORWARDAGENT_DISPLAYALL")
        '
        'FPS_FORWARDAGENT_Sheet1
        '
        Me.FPS_FORWARDAGENT_Sheet1.Reset()
        Me.FPS_FORWARDAGENT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_FORWARDAGENT_Sheet1.SheetName = "Sheet1"
        Me.FPS_FORWARDAGENT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_FORWARDAGENT_FILTRE
        '
        Me.FPS_FORWARDAGENT_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_FORWARDAGENT_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        resources.ApplyResources(Me.FPS_FORWARDAGENT_FILTRE, "FPS_FORWARDAGENT_FILTRE")
        Me.FPS_FORWARDAGENT_FILTRE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_FORWARDAGENT_FILTRE.Name = "FPS_FORWARDAGENT_FILTRE"
        Me.FPS_FORWARDAGENT_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_FORWARDAGENT_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_FORWARDAGENT_FILTRE_Sheet1})
        TipAppearance801.BackColor = System.Drawing.SystemColors.Info
        TipAppearance801.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance801.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_FORWARDAGENT_FILTRE.TextTipAppearance = TipAppearance801
        Me.FPS_FORWARDAGENT_FILTRE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'FPS_FORWARDAGENT_FILTRE_Sheet1
        '
        Me.FPS_FORWARDAGENT_FILTRE_Sheet1.Reset()
        Me.FPS_FORWARDAGENT_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_FORWARDAGENT_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_FORWARDAGENT_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_CATEGORY
        '
        Me.TAB_CATEGORY.Controls.Add(Me.FPS_CATEGORY)
        resources.ApplyResources(Me.TAB_CATEGORY, "TAB_CATEGORY")
        Me.TAB_CATEGORY.Name = "TAB_CATEGORY"
        Me.TAB_CATEGORY.UseVisualStyleBackColor = True
        '
        'FPS_CATEGORY
        '
        Me.FPS_CATEGORY.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_CATEGORY.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        resources.ApplyResources(Me.FPS_CATEGORY, "FPS_CATEGORY")
        Me.FPS_CATEGORY.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_CATEGORY.Name = "FPS_CATEGORY"
        Me.FPS_CATEGORY.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_CATEGORY.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_CATEGORY_Sheet1})
        TipAppearance401.BackColor = System.Drawing.SystemColors.Info
        TipAppearance401.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance401.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_CATEGORY.TextTipAppearance = TipAppearance401
        Me.FPS_CATEGORY.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'FPS_CATEGORY_Sheet1
        '
        Me.FPS_CATEGORY_Sheet1.Reset()
        Me.FPS_CATEGORY_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_CATEGORY_Sheet1.SheetName = "Sheet1"
        Me.FPS_CATEGORY_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_NOTE
        '
        Me.TAB_NOTE.Controls.Add(Me.TBX_NOTE)
        resources.ApplyResources(Me.TAB_NOTE, "TAB_NOTE")
        Me.TAB_NOTE.Name = "TAB_NOTE"
        Me.TAB_NOTE.UseVisualStyleBackColor = True
        '
        'TBX_NOTE
        '
        resources.ApplyResources(Me.TBX_NOTE, "TBX_NOTE")
        Me.TBX_NOTE.Name = "TBX_NOTE"
        '
        'Tab_Packing
        '
        Me.Tab_Packing.Controls.Add(Me.tbx_description)
        Me.Tab_Packing.Controls.Add(Me.tbx_contract)
        Me.Tab_Packing.Controls.Add(Me.cbx_uom)
        Me.Tab_Packing.Controls.Add(Me.cbx_template)
        Me.Tab_Packing.Controls.Add(Me.Label9)
        Me.Tab_Packing.Controls.Add(Me.Label10)
        Me.Tab_Packing.Controls.Add(Me.Label8)
        Me.Tab_Packing.Controls.Add(Me.Label7)
        Me.Tab_Packing.Controls.Add(Me.Label6)
        Me.Tab_Packing.Controls.Add(Me.chk_packingRequired)
        resources.ApplyResources(Me.Tab_Packing, "Tab_Packing")
        Me.Tab_Packing.Name = "Tab_Packing"
        Me.Tab_Packing.UseVisualStyleBackColor = True
        '
        'tbx_description
        '
        Me.tbx_description.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_pkg, "DESCR", True))
        resources.ApplyResources(Me.tbx_description, "tbx_description")
        Me.tbx_description.Name = "tbx_description"
        '
        'bind_pkg
        '
        Me.bind_pkg.DataMember = "TBL_CUSTOMER_PACKINGLIST"
        '
        'tbx_contract
        '
        Me.tbx_contract.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_pkg, "CONTRAT", True))
        resources.ApplyResources(Me.tbx_contract, "tbx_contract")
        Me.tbx_contract.Name = "tbx_contract"
        '
        'cbx_uom
        '
        Me.cbx_uom.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bind_pkg, "IDUOM", True))
        Me.cbx_uom.DataSource = Me.bind_pack_UOM
        Me.cbx_uom.DisplayMember = "libelle"
        Me.cbx_uom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_uom.FormattingEnabled = True
        resources.ApplyResources(Me.cbx_uom, "cbx_uom")
        Me.cbx_uom.Name = "cbx_uom"
        Me.cbx_uom.ValueMember = "id"
        '
        'bind_pack_UOM
        '
        Me.bind_pack_UOM.DataMember = "Poids"
        '
        'cbx_template
        '
        Me.cbx_template.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bind_pkg, "NOMPRINT", True))
        Me.cbx_template.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_template.FormattingEnabled = True
        resources.ApplyResources(Me.cbx_template, "cbx_template")
        Me.cbx_template.Name = "cbx_template"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'chk_packingRequired
        '
        resources.ApplyResources(Me.chk_packingRequired, "chk_packingRequired")
        Me.chk_packingRequired.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.bind_pkg, "PKG_REQUIRED", True))
        Me.chk_packingRequired.Name = "chk_packingRequired"
        Me.chk_packingRequired.UseVisualStyleBackColor = True
        '
        'LBL_CURRENCY
        '
        resources.ApplyResources(Me.LBL_CURRENCY, "LBL_CURRENCY")
        Me.LBL_CURRENCY.Name = "LBL_CURRENCY"
        '
        'LBL_DISCOUNT
        '
        resources.ApplyResources(Me.LBL_DISCOUNT, "LBL_DISCOUNT")
        Me.LBL_DISCOUNT.Name = "LBL_DISCOUNT"
        '
        'TBX_DISCOUNT
        '
        resources.ApplyResources(Me.TBX_DISCOUNT, "TBX_DISCOUNT")
        Me.TBX_DISCOUNT.Name = "TBX_DISCOUNT"
        '
        'LBL_MODEPAYMENT
        '
        resources.ApplyResources(Me.LBL_MODEPAYMENT, "LBL_MODEPAYMENT")
        Me.LBL_MODEPAYMENT.Name = "LBL_MODEPAYMENT"
        '
        'LBL_DELAYPAYMENT
        '
        resources.ApplyResources(Me.LBL_DELAYPAYMENT, "LBL_DELAYPAYMENT")
        Me.LBL_DELAYPAYMENT.Name = "LBL_DELAYPAYMENT"
        '
        'LBL_VAT
        '
        resources.ApplyResources(Me.LBL_VAT, "LBL_VAT")
        Me.LBL_VAT.Name = "LBL_VAT"
        '
        'CHB_FREIGHTINCLUDED
        '
        resources.ApplyResources(Me.CHB_FREIGHTINCLUDED, "CHB_FREIGHTINCLUDED")
        Me.CHB_FREIGHTINCLUDED.Name = "CHB_FREIGHTINCLUDED"
        '
        'TAB_QUOTATIONS_ORDERS
        '
        resources.ApplyResources(Me.TAB_QUOTATIONS_ORDERS, "TAB_QUOTATIONS_ORDERS")
        Me.TAB_QUOTATIONS_ORDERS.Controls.Add(Me.TAB_QUOTATIONS)
        Me.TAB_QUOTATIONS_ORDERS.Controls.Add(Me.TAB_REQUISITIONS)
        Me.TAB_QUOTATIONS_ORDERS.Controls.Add(Me.TAB_REPAIRREQ)
        Me.TAB_QUOTATIONS_ORDERS.Controls.Add(Me.TAB_EXCHANGE)
        Me.TAB_QUOTATIONS_ORDERS.Controls.Add(Me.TAB_INVOICE)
        Me.TAB_QUOTATIONS_ORDERS.Multiline = True
        Me.TAB_QUOTATIONS_ORDERS.Name = "TAB_QUOTATIONS_ORDERS"
        Me.TAB_QUOTATIONS_ORDERS.SelectedIndex = 0
        Me.TAB_QUOTATIONS_ORDERS.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'TAB_QUOTATIONS
        '
        Me.TAB_QUOTATIONS.Controls.Add(Me.FPS_QUOTATION)
        Me.TAB_QUOTATIONS.Controls.Add(Me.FPS_QUOTATION_FILTRE)
        resources.ApplyResources(Me.TAB_QUOTATIONS, "TAB_QUOTATIONS")
        Me.TAB_QUOTATIONS.Name = "TAB_QUOTATIONS"
        Me.TAB_QUOTATIONS.UseVisualStyleBackColor = True
        '
        'FPS_QUOTATION
        '
        Me.FPS_QUOTATION.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_QUOTATION.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_QUOTATION.ContextMenu = Me.CTXMNU_QUOTATION
        resources.ApplyResources(Me.FPS_QUOTATION, "FPS_QUOTATION")
        Me.FPS_QUOTATION.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_QUOTATION.Name = "FPS_QUOTATION"
        Me.FPS_QUOTATION.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_QUOTATION.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_QUOTATION_Sheet1})
        TipAppearance51.BackColor = System.Drawing.SystemColors.Info
        TipAppearance51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance51.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_QUOTATION.TextTipAppearance = TipAppearance51
        Me.FPS_QUOTATION.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_QUOTATION
        '
        Me.CTXMNU_QUOTATION.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_QUOTATION_VIEWQUOT, Me.CTXMNU_QUOTATION_MODIFYQUOT, Me.CTXMNU_QUOTATION_DISPLAYALL})
        '
        'CTXMNU_QUOTATION_VIEWQUOT
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUOTATION_VIEWQUOT, True)
        resources.ApplyResources(Me.CTXMNU_QUOTATION_VIEWQUOT, "CTXMNU_QUOTATION_VIEWQUOT")
        Me.CTXMNU_QUOTATION_VIEWQUOT.Index = 0
        Me.CTXMNU_QUOTATION_VIEWQUOT.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_QUOTATION_VIEWQUOT, "View")
        '
        'CTXMNU_QUOTATION_MODIFYQUOT
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUOTATION_MODIFYQUOT, True)
        resources.ApplyResources(Me.CTXMNU_QUOTATION_MODIFYQUOT, "CTXMNU_QUOTATION_MODIFYQUOT")
        Me.CTXMNU_QUOTATION_MODIFYQUOT.Index = 1
        Me.CTXMNU_QUOTATION_MODIFYQUOT.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_QUOTATION_MODIFYQUOT, "Modify")
        '
        'CTXMNU_QUOTATION_DISPLAYALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUOTATION_DISPLAYALL, True)
        Me.CTXMNU_QUOTATION_DISPLAYALL.Index = 2
        Me.CTXMNU_QUOTATION_DISPLAYALL.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_QUOTATION_DISPLAYALL, "CTXMNU_QUOTATION_DISPLAYALL")
        '
        'FPS_QUOTATION_Sheet1
        '
        Me.FPS_QUOTATION_Sheet1.Reset()
        Me.FPS_QUOTATION_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_QUOTATION_Sheet1.SheetName = "Sheet1"
        Me.FPS_QUOTATION_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_QUOTATION_FILTRE
        '
        Me.FPS_QUOTATION_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_QUOTATION_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        resources.ApplyResources(Me.FPS_QUOTATION_FILTRE, "FPS_QUOTATION_FILTRE")
        Me.FPS_QUOTATION_FILTRE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_QUOTATION_FILTRE.Name = "FPS_QUOTATION_FILTRE"
        Me.FPS_QUOTATION_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_QUOTATION_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_QUOTATION_FILTRE_Sheet1})
        TipAppearance151.BackColor = System.Drawing.SystemColors.Info
        TipAppearance151.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance151.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_QUOTATION_FILTRE.TextTipAppearance = TipAppearance151
        Me.FPS_QUOTATION_FILTRE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'FPS_QUOTATION_FILTRE_Sheet1
        '
        Me.FPS_QUOTATION_FILTRE_Sheet1.Reset()
        Me.FPS_QUOTATION_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_QUOTATION_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_QUOTATION_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_REQUISITIONS
        '
        Me.TAB_REQUISITIONS.Controls.Add(Me.FPS_REQUISITION)
        Me.TAB_REQUISITIONS.Controls.Add(Me.FPS_REQUISITION_FILTRE)
        resources.ApplyResources(Me.TAB_REQUISITIONS, "TAB_REQUISITIONS")
        Me.TAB_REQUISITIONS.Name = "TAB_REQUISITIONS"
        Me.TAB_REQUISITIONS.UseVisualStyleBackColor = True
        '
        'FPS_REQUISITION
        '
        Me.FPS_REQUISITION.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_REQUISITION.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_REQUISITION.ContextMenu = Me.CTXMNU_REQUISITION
        resources.ApplyResources(Me.FPS_REQUISITION, "FPS_REQUISITION")
        Me.FPS_REQUISITION.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_REQUISITION.Name = "FPS_REQUISITION"
        Me.FPS_REQUISITION.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_REQUISITION.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_REQUISITION_Sheet1})
        TipAppearance77.BackColor = System.Drawing.SystemColors.Info
        TipAppearance77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance77.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_REQUISITION.TextTipAppearance = TipAppearance77
        Me.FPS_REQUISITION.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_REQUISITION
        '
        Me.CTXMNU_REQUISITION.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_REQUISITION_VIEWREQ, Me.CTXMNU_REQUISITION_DISPLAYALL})
        '
        'CTXMNU_REQUISITION_VIEWREQ
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQUISITION_VIEWREQ, True)
        resources.ApplyResources(Me.CTXMNU_REQUISITION_VIEWREQ, "CTXMNU_REQUISITION_VIEWREQ")
        Me.CTXMNU_REQUISITION_VIEWREQ.Index = 0
        Me.CTXMNU_REQUISITION_VIEWREQ.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_REQUISITION_VIEWREQ, "View")
        '
        'CTXMNU_REQUISITION_DISPLAYALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQUISITION_DISPLAYALL, True)
        Me.CTXMNU_REQUISITION_DISPLAYALL.Index = 1
        Me.CTXMNU_REQUISITION_DISPLAYALL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_REQUISITION_DISPLAYALL, Nothing)
        resources.ApplyResources(Me.CTXMNU_REQUISITION_DISPLAYALL, "CTXMNU_REQUISITION_DISPLAYALL")
        '
        'FPS_REQUISITION_Sheet1
        '
        Me.FPS_REQUISITION_Sheet1.Reset()
        Me.FPS_REQUISITION_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_REQUISITION_Sheet1.SheetName = "Sheet1"
        Me.FPS_REQUISITION_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_REQUISITION_FILTRE
        '
        Me.FPS_REQUISITION_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_REQUISITION_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        resources.ApplyResources(Me.FPS_REQUISITION_FILTRE, "FPS_REQUISITION_FILTRE")
        Me.FPS_REQUISITION_FILTRE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_REQUISITION_FILTRE.Name = "FPS_REQUISITION_FILTRE"
        Me.FPS_REQUISITION_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_REQUISITION_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_REQUISITION_FILTRE_Sheet1})
        TipAppearance501.BackColor = System.Drawing.SystemColors.Info
        TipAppearance501.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance501.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_REQUISITION_FILTRE.TextTipAppearance = TipAppearance501
        Me.FPS_REQUISITION_FILTRE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'FPS_REQUISITION_FILTRE_Sheet1
        '
        Me.FPS_REQUISITION_FILTRE_Sheet1.Reset()
        Me.FPS_REQUISITION_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_REQUISITION_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_REQUISITION_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_REPAIRREQ
        '
        Me.TAB_REPAIRREQ.Controls.Add(Me.grid_rrq)
        resources.ApplyResources(Me.TAB_REPAIRREQ, "TAB_REPAIRREQ")
        Me.TAB_REPAIRREQ.Name = "TAB_REPAIRREQ"
        Me.TAB_REPAIRREQ.UseVisualStyleBackColor = True
        '
        'grid_rrq
        '
        Me.grid_rrq.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.grid_rrq, "grid_rrq")
        Me.grid_rrq.Name = "grid_rrq"
        '
        'TAB_EXCHANGE
        '
        Me.TAB_EXCHANGE.Controls.Add(Me.grid_exchange)
        resources.ApplyResources(Me.TAB_EXCHANGE, "TAB_EXCHANGE")
        Me.TAB_EXCHANGE.Name = "TAB_EXCHANGE"
        Me.TAB_EXCHANGE.UseVisualStyleBackColor = True
        '
        'grid_exchange
        '
        Me.grid_exchange.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.grid_exchange, "grid_exchange")
        Me.grid_exchange.Name = "grid_exchange"
        '
        'TAB_INVOICE
        '
        Me.TAB_INVOICE.Controls.Add(Me.FPS_INVOICE)
        Me.TAB_INVOICE.Controls.Add(Me.FPS_INVOICE_FILTRE)
        resources.ApplyResources(Me.TAB_INVOICE, "TAB_INVOICE")
        Me.TAB_INVOICE.Name = "TAB_INVOICE"
        Me.TAB_INVOICE.UseVisualStyleBackColor = True
        '
        'FPS_INVOICE
        '
        Me.FPS_INVOICE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_INVOICE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_INVOICE.ContextMenu = Me.CTXMNU_INVOICE
        resources.ApplyResources(Me.FPS_INVOICE, "FPS_INVOICE")
        Me.FPS_INVOICE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_INVOICE.Name = "FPS_INVOICE"
        Me.FPS_INVOICE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_INVOICE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_INVOICE_Sheet1})
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_INVOICE.TextTipAppearance = TipAppearance2
        Me.FPS_INVOICE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_INVOICE
        '
        Me.CTXMNU_INVOICE.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_INVOICE_VIEW, Me.CTXMNU_INVOICE_DISPLAYALL})
        '
        'CTXMNU_INVOICE_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_INVOICE_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_INVOICE_VIEW, "CTXMNU_INVOICE_VIEW")
        Me.CTXMNU_INVOICE_VIEW.Index = 0
        Me.CTXMNU_INVOICE_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_INVOICE_VIEW, "View")
        '
        'CTXMNU_INVOICE_DISPLAYALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_INVOICE_DISPLAYALL, True)
        Me.CTXMNU_INVOICE_DISPLAYALL.Index = 1
        Me.CTXMNU_INVOICE_DISPLAYALL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_INVOICE_DISPLAYALL, Nothing)
        resources.ApplyResources(Me.CTXMNU_INVOICE_DISPLAYALL, "CTXMNU_INVOICE_DISPLAYALL")
        '
        'FPS_INVOICE_Sheet1
        '
        Me.FPS_INVOICE_Sheet1.Reset()
        Me.FPS_INVOICE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_INVOICE_Sheet1.SheetName = "Sheet1"
        Me.FPS_INVOICE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_INVOICE_FILTRE
        '
        Me.FPS_INVOICE_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_INVOICE_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        resources.ApplyResources(Me.FPS_INVOICE_FILTRE, "FPS_INVOICE_FILTRE")
        Me.FPS_INVOICE_FILTRE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_INVOICE_FILTRE.Name = "FPS_INVOICE_FILTRE"
        Me.FPS_INVOICE_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_INVOICE_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_INVOICE_FILTRE_Sheet1})
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_INVOICE_FILTRE.TextTipAppearance = TipAppearance3
        Me.FPS_INVOICE_FILTRE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'FPS_INVOICE_FILTRE_Sheet1
        '
        Me.FPS_INVOICE_FILTRE_Sheet1.Reset()
        Me.FPS_INVOICE_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_INVOICE_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_INVOICE_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'LBL_RELIABILITY
        '
        resources.ApplyResources(Me.LBL_RELIABILITY, "LBL_RELIABILITY")
        Me.LBL_RELIABILITY.Name = "LBL_RELIABILITY"
        '
        'CBX_CURRENCY
        '
        Me.CBX_CURRENCY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_CURRENCY, "CBX_CURRENCY")
        Me.CBX_CURRENCY.Name = "CBX_CURRENCY"
        '
        'CBX_MODE_PAYMENT
        '
        Me.CBX_MODE_PAYMENT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_MODE_PAYMENT, "CBX_MODE_PAYMENT")
        Me.CBX_MODE_PAYMENT.Name = "CBX_MODE_PAYMENT"
        '
        'CBX_RELIABILITY
        '
        Me.CBX_RELIABILITY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_RELIABILITY, "CBX_RELIABILITY")
        Me.CBX_RELIABILITY.Name = "CBX_RELIABILITY"
        '
        'CBX_DELAY_PAYMENT
        '
        Me.CBX_DELAY_PAYMENT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_DELAY_PAYMENT, "CBX_DELAY_PAYMENT")
        Me.CBX_DELAY_PAYMENT.Name = "CBX_DELAY_PAYMENT"
        '
        'CBX_VAT
        '
        Me.CBX_VAT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_VAT, "CBX_VAT")
        Me.CBX_VAT.Name = "CBX_VAT"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        resources.ApplyResources(Me.ErrorProvider, "ErrorProvider")
        '
        'CHB_INSURANCE
        '
        resources.ApplyResources(Me.CHB_INSURANCE, "CHB_INSURANCE")
        Me.CHB_INSURANCE.Name = "CHB_INSURANCE"
        '
        'CHB_TERMS
        '
        resources.ApplyResources(Me.CHB_TERMS, "CHB_TERMS")
        Me.CHB_TERMS.Name = "CHB_TERMS"
        '
        'TBX_SALESPERSON
        '
        resources.ApplyResources(Me.TBX_SALESPERSON, "TBX_SALESPERSON")
        Me.TBX_SALESPERSON.Name = "TBX_SALESPERSON"
        '
        'LBL_SALESPERSON
        '
        resources.ApplyResources(Me.LBL_SALESPERSON, "LBL_SALESPERSON")
        Me.LBL_SALESPERSON.Name = "LBL_SALESPERSON"
        '
        'BTN_SALESPERSON
        '
        resources.ApplyResources(Me.BTN_SALESPERSON, "BTN_SALESPERSON")
        Me.BTN_SALESPERSON.Name = "BTN_SALESPERSON"
        '
        'TBX_VATNB
        '
        resources.ApplyResources(Me.TBX_VATNB, "TBX_VATNB")
        Me.TBX_VATNB.Name = "TBX_VATNB"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'CBX_OPTIONEXCHANGERATEDATE
        '
        Me.CBX_OPTIONEXCHANGERATEDATE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_OPTIONEXCHANGERATEDATE, "CBX_OPTIONEXCHANGERATEDATE")
        Me.CBX_OPTIONEXCHANGERATEDATE.Name = "CBX_OPTIONEXCHANGERATEDATE"
        '
        'LBL_EXCHANGERATEDATEOPTION
        '
        resources.ApplyResources(Me.LBL_EXCHANGERATEDATEOPTION, "LBL_EXCHANGERATEDATEOPTION")
        Me.LBL_EXCHANGERATEDATEOPTION.Name = "LBL_EXCHANGERATEDATEOPTION"
        '
        'TBX_SafetyCaf
        '
        resources.ApplyResources(Me.TBX_SafetyCaf, "TBX_SafetyCaf")
        Me.TBX_SafetyCaf.Name = "TBX_SafetyCaf"
        '
        'CHB_SafetyCaf
        '
        resources.ApplyResources(Me.CHB_SafetyCaf, "CHB_SafetyCaf")
        Me.CHB_SafetyCaf.Name = "CHB_SafetyCaf"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'btn_POStatus
        '
        resources.ApplyResources(Me.btn_POStatus, "btn_POStatus")
        Me.btn_POStatus.Name = "btn_POStatus"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.salesman_48
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'btn_webAccess
        '
        resources.ApplyResources(Me.btn_webAccess, "btn_webAccess")
        Me.btn_webAccess.Name = "btn_webAccess"
        Me.btn_webAccess.UseVisualStyleBackColor = True
        '
        'chk_excludeFromStat
        '
        resources.ApplyResources(Me.chk_excludeFromStat, "chk_excludeFromStat")
        Me.chk_excludeFromStat.Name = "chk_excludeFromStat"
        Me.chk_excludeFromStat.UseVisualStyleBackColor = True
        '
        'cbx_incoterm
        '
        Me.cbx_incoterm.DataSource = Me.BindIncoterm
        Me.cbx_incoterm.DisplayMember = "libelle"
        Me.cbx_incoterm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_incoterm.FormattingEnabled = True
        resources.ApplyResources(Me.cbx_incoterm, "cbx_incoterm")
        Me.cbx_incoterm.Name = "cbx_incoterm"
        Me.cbx_incoterm.ValueMember = "id"
        '
        'BindIncoterm
        '
        Me.BindIncoterm.DataMember = "Incoterms"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'cbx_day
        '
        Me.cbx_day.DataSource = Me.BindIncoterm
        Me.cbx_day.DisplayMember = "libelle"
        Me.cbx_day.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_day.FormattingEnabled = True
        resources.ApplyResources(Me.cbx_day, "cbx_day")
        Me.cbx_day.Name = "cbx_day"
        Me.cbx_day.ValueMember = "id"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'chk_incoterm
        '
        resources.ApplyResources(Me.chk_incoterm, "chk_incoterm")
        Me.chk_incoterm.Name = "chk_incoterm"
        '
        'chk_day
        '
        resources.ApplyResources(Me.chk_day, "chk_day")
        Me.chk_day.Name = "chk_day"
        '
        'chk_lock
        '
        resources.ApplyResources(Me.chk_lock, "chk_lock")
        Me.chk_lock.Name = "chk_lock"
        Me.chk_lock.UseVisualStyleBackColor = False
        '
        'MenuExtender1
        '
        Me.MenuExtender1.FocusColor2 = System.Drawing.Color.LightSteelBlue
        Me.MenuExtender1.FocusType = CType(1, VelveVik.MenuExtender.MenuDrawStyle)
        Me.MenuExtender1.MenuBarTextColor = System.Drawing.Color.Black
        Me.MenuExtender1.SideBarColor2 = System.Drawing.Color.Gainsboro
        '
        'FRM_CUSTOMER
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.chk_lock)
        Me.Controls.Add(Me.chk_incoterm)
        Me.Controls.Add(Me.chk_day)
        Me.Controls.Add(Me.CHB_TERMS)
        Me.Controls.Add(Me.chk_excludeFromStat)
        Me.Controls.Add(Me.CHB_SafetyCaf)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cbx_day)
        Me.Controls.Add(Me.TBX_SafetyCaf)
        Me.Controls.Add(Me.CBX_MODE_PAYMENT)
        Me.Controls.Add(Me.cbx_incoterm)
        Me.Controls.Add(Me.btn_webAccess)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btn_POStatus)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TBX_SALESPERSON)
        Me.Controls.Add(Me.TBX_CODE)
        Me.Controls.Add(Me.TBX_NAME)
        Me.Controls.Add(Me.TBX_DISCOUNT)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TBX_VATNB)
        Me.Controls.Add(Me.BTN_SALESPERSON)
        Me.Controls.Add(Me.LBL_SALESPERSON)
        Me.Controls.Add(Me.CHB_INSURANCE)
        Me.Controls.Add(Me.CBX_CURRENCY)
        Me.Controls.Add(Me.CHB_FREIGHTINCLUDED)
        Me.Controls.Add(Me.TAB_ADDRESS)
        Me.Controls.Add(Me.LBL_CODE)
        Me.Controls.Add(Me.LBL_NAME)
        Me.Controls.Add(Me.LBL_CURRENCY)
        Me.Controls.Add(Me.LBL_DISCOUNT)
        Me.Controls.Add(Me.LBL_MODEPAYMENT)
        Me.Controls.Add(Me.LBL_DELAYPAYMENT)
        Me.Controls.Add(Me.LBL_VAT)
        Me.Controls.Add(Me.TAB_QUOTATIONS_ORDERS)
        Me.Controls.Add(Me.LBL_RELIABILITY)
        Me.Controls.Add(Me.CBX_RELIABILITY)
        Me.Controls.Add(Me.CBX_DELAY_PAYMENT)
        Me.Controls.Add(Me.CBX_VAT)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CBX_OPTIONEXCHANGERATEDATE)
        Me.Controls.Add(Me.LBL_EXCHANGERATEDATEOPTION)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Name = "FRM_CUSTOMER"
        Me.TAB_ADDRESS.ResumeLayout(False)
        Me.TAB_MAIN_ADDRESS.ResumeLayout(False)
        Me.TAB_MAIN_ADDRESS.PerformLayout()
        CType(Me.PCT_MAIL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCT_WEB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_INVOICING_ADDRESS.ResumeLayout(False)
        CType(Me.FPS_INVOICING_ADDRESS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_INVOICING_ADDRESS_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_INVOICING_ADDRESS_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_INVOICING_ADDRESS_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_DELIVERY_ADDRESS.ResumeLayout(False)
        CType(Me.FPS_DELIVERY_ADDRESS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_DELIVERY_ADDRESS_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_DELIVERY_ADDRESS_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_DELIVERY_ADDRESS_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_CONTACT.ResumeLayout(False)
        CType(Me.FPS_CONTACT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_CONTACT_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_CONTACT_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_CONTACT_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_FORWARDAGENT.ResumeLayout(False)
        CType(Me.FPS_FORWARDAGENT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_FORWARDAGENT_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_FORWARDAGENT_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_FORWARDAGENT_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_CATEGORY.ResumeLayout(False)
        CType(Me.FPS_CATEGORY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_CATEGORY_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_NOTE.ResumeLayout(False)
        Me.TAB_NOTE.PerformLayout()
        Me.Tab_Packing.ResumeLayout(False)
        Me.Tab_Packing.PerformLayout()
        CType(Me.bind_pkg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bind_pack_UOM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_QUOTATIONS_ORDERS.ResumeLayout(False)
        Me.TAB_QUOTATIONS.ResumeLayout(False)
        CType(Me.FPS_QUOTATION, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_QUOTATION_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_QUOTATION_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_QUOTATION_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_REQUISITIONS.ResumeLayout(False)
        CType(Me.FPS_REQUISITION, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_REQUISITION_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_REQUISITION_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_REQUISITION_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_REPAIRREQ.ResumeLayout(False)
        CType(Me.grid_rrq, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_EXCHANGE.ResumeLayout(False)
        CType(Me.grid_exchange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_INVOICE.ResumeLayout(False)
        CType(Me.FPS_INVOICE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_INVOICE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_INVOICE_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_INVOICE_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindIncoterm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
