Partial Class FRM_Site
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_Site))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance4 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance5 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance6 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance7 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance8 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance9 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance10 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        TipAppearance2 = New FarPoint.Win.Spread.TipAppearance
        Me.TBX_CODE = New System.Windows.Forms.TextBox
        Me.TBX_NAME = New System.Windows.Forms.TextBox
        Me.LBL_CODE = New System.Windows.Forms.Label
        Me.LBL_NAME = New System.Windows.Forms.Label
        Me.TAB_SITE = New System.Windows.Forms.TabControl
        Me.TAB_MAIN_ADDRESS = New System.Windows.Forms.TabPage
        Me.LBL_MAIN_STATE = New System.Windows.Forms.Label
        Me.TBX_MAIN_STATE = New System.Windows.Forms.TextBox
        Me.PCT_MAIL = New System.Windows.Forms.PictureBox
        Me.CBX_MAIN_COUNTRY = New System.Windows.Forms.ComboBox
        Me.LBL_MAIN_ADDRESS = New System.Windows.Forms.Label
        Me.LBL_MAIN_ZC = New System.Windows.Forms.Label
        Me.LBL_MAIN_CITY = New System.Windows.Forms.Label
        Me.LBL_MAIN_COUNTRY = New System.Windows.Forms.Label
        Me.TBX_MAIN_ADDRESS_1 = New System.Windows.Forms.TextBox
        Me.TBX_MAIN_ZC = New System.Windows.Forms.TextBox
        Me.TBX_MAIN_CITY = New System.Windows.Forms.TextBox
        Me.TBX_MAIN_ADDRESS_2 = New System.Windows.Forms.TextBox
        Me.TBX_MAIN_ADDRESS_3 = New System.Windows.Forms.TextBox
        Me.TBX_MAIN_PHONE = New System.Windows.Forms.TextBox
        Me.TBX_MAIN_FAX = New System.Windows.Forms.TextBox
        Me.TBX_MAIN_MAIL = New System.Windows.Forms.TextBox
        Me.LBL_MAIN_PHONE = New System.Windows.Forms.Label
        Me.LBL_MAIN_FAX = New System.Windows.Forms.Label
        Me.LBL_MAIN_MAIL = New System.Windows.Forms.Label
        Me.LBL_MAIN_WEBSITE = New System.Windows.Forms.Label
        Me.TBX_MAIN_WEBSITE = New System.Windows.Forms.TextBox
        Me.PCT_WEB = New System.Windows.Forms.PictureBox
        Me.TAB_INVOICING_ADDRESS = New System.Windows.Forms.TabPage
        Me.FPS_INVOICING_ADDRESS = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_INVOICING = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_INVOICING_VIEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_INVOICING_NEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_INVOICING_DEL = New System.Windows.Forms.MenuItem
        Me.CTXMNU_INVOICING_DISPLAYALL = New System.Windows.Forms.MenuItem
        Me.CTXMNU_INVOICING_CREATEFROM = New System.Windows.Forms.MenuItem
        Me.FPS_INVOICING_ADDRESS_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.FPS_INVOICING_ADDRESS_FILTRE = New FarPoint.Win.Spread.FpSpread
        Me.FPS_INVOICING_ADDRESS_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_DELIVERY_ADDRESS = New System.Windows.Forms.TabPage
        Me.FPS_DELIVERY_ADDRESS = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_DELIVERY = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_DELIVERY_VIEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_DELIVERY_NEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_DELIVERY_DEL = New System.Windows.Forms.MenuItem
        Me.CTXMNU_DELIVERY_DISPLAYALL = New System.Windows.Forms.MenuItem
        Me.CTXMNU_DELIVERY_CREATEFROM = New System.Windows.Forms.MenuItem
        Me.FPS_DELIVERY_ADDRESS_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.FPS_DELIVERY_ADDRESS_FILTRE = New FarPoint.Win.Spread.FpSpread
        Me.FPS_DELIVERY_ADDRESS_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_CONTACT = New System.Windows.Forms.TabPage
        Me.FPS_CONTACT = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_CONTACT = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_CONTACT_VIEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_CONTACT_NEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_CONTACT_DEL = New System.Windows.Forms.MenuItem
        Me.CTXMNU_CONTACT_DISPLAYALL = New System.Windows.Forms.MenuItem
        Me.FPS_CONTACT_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.FPS_CONTACT_FILTRE = New FarPoint.Win.Spread.FpSpread
        Me.FPS_CONTACT_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_STORES = New System.Windows.Forms.TabPage
        Me.FPS_STORES = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_STORE = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_STORE_VIEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_STORE_ADD = New System.Windows.Forms.MenuItem
        Me.mnu_store_link = New System.Windows.Forms.MenuItem
        Me.CTXMNU_STORE_NEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_STORE_REMOVE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_STORE_DISPLAYALL = New System.Windows.Forms.MenuItem
        Me.FPS_STORES_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.FPS_STORES_FILTRE = New FarPoint.Win.Spread.FpSpread
        Me.FPS_STORES_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_IMPORTLICENCE = New System.Windows.Forms.TabPage
        Me.FPS_IMPORTLICENCE = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_IMPORTLICENCE = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_IMPORTLICENCE_ADD = New System.Windows.Forms.MenuItem
        Me.CTXMNU_IMPORTLICENCE_REMOVE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_IMPORTLICENCE_DISPLAYALL = New System.Windows.Forms.MenuItem
        Me.FPS_IMPORTLICENCE_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.FPS_IMPORTLICENCE_FILTRE = New FarPoint.Win.Spread.FpSpread
        Me.FPS_IMPORTLICENCE_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_NOTE = New System.Windows.Forms.TabPage
        Me.TBX_NOTE = New System.Windows.Forms.TextBox
        Me.CBX_CURRENCY = New System.Windows.Forms.ComboBox
        Me.LBL_CURRENCY = New System.Windows.Forms.Label
        Me.LBL_DELAYPAYMENT = New System.Windows.Forms.Label
        Me.CBX_DELAY_PAYMENT = New System.Windows.Forms.ComboBox
        Me.MenuExtender1 = New VelveVik.MenuExtender
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.LBL_VAT = New System.Windows.Forms.Label
        Me.CBX_VAT = New System.Windows.Forms.ComboBox
        Me.LBL_MOV = New System.Windows.Forms.Label
        Me.TBX_MOV = New System.Windows.Forms.TextBox
        Me.TBX_MLV = New System.Windows.Forms.TextBox
        Me.LBL_MLV = New System.Windows.Forms.Label
        Me.TBX_AOGFEE = New System.Windows.Forms.TextBox
        Me.LBL_AOGFEE = New System.Windows.Forms.Label
        Me.CHB_AUTODS = New System.Windows.Forms.CheckBox
        Me.tbx_capital = New System.Windows.Forms.TextBox
        Me.bind_print = New System.Windows.Forms.BindingSource(Me.components)
        Me.Capital = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.tbx_vat = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbx_siret = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbx_agent = New System.Windows.Forms.TextBox
        Me.btn_bank = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.chk_distributor = New System.Windows.Forms.CheckBox
        Me.chk_customer = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.chk_vendor = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Timer_Contact = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Store = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Invoicing = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Delivery = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_ImportLicence = New System.Windows.Forms.Timer(Me.components)
        Me.TAB_SITE.SuspendLayout()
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
        Me.TAB_STORES.SuspendLayout()
        CType(Me.FPS_STORES, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_STORES_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_STORES_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_STORES_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_IMPORTLICENCE.SuspendLayout()
        CType(Me.FPS_IMPORTLICENCE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_IMPORTLICENCE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_IMPORTLICENCE_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_IMPORTLICENCE_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_NOTE.SuspendLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bind_print, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TBX_CODE
        '
        Me.TBX_CODE.AccessibleDescription = Nothing
        Me.TBX_CODE.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_CODE, "TBX_CODE")
        Me.TBX_CODE.BackColor = System.Drawing.Color.AliceBlue
        Me.TBX_CODE.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_CODE, resources.GetString("TBX_CODE.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_CODE, CType(resources.GetObject("TBX_CODE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_CODE, CType(resources.GetObject("TBX_CODE.IconPadding"), Integer))
        Me.TBX_CODE.Name = "TBX_CODE"
        '
        'TBX_NAME
        '
        Me.TBX_NAME.AccessibleDescription = Nothing
        Me.TBX_NAME.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_NAME, "TBX_NAME")
        Me.TBX_NAME.BackColor = System.Drawing.Color.AliceBlue
        Me.TBX_NAME.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_NAME, resources.GetString("TBX_NAME.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_NAME, CType(resources.GetObject("TBX_NAME.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_NAME, CType(resources.GetObject("TBX_NAME.IconPadding"), Integer))
        Me.TBX_NAME.Name = "TBX_NAME"
        '
        'LBL_CODE
        '
        Me.LBL_CODE.AccessibleDescription = Nothing
        Me.LBL_CODE.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_CODE, "LBL_CODE")
        Me.ErrorProvider.SetError(Me.LBL_CODE, resources.GetString("LBL_CODE.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_CODE, CType(resources.GetObject("LBL_CODE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_CODE, CType(resources.GetObject("LBL_CODE.IconPadding"), Integer))
        Me.LBL_CODE.Name = "LBL_CODE"
        '
        'LBL_NAME
        '
        Me.LBL_NAME.AccessibleDescription = Nothing
        Me.LBL_NAME.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_NAME, "LBL_NAME")
        Me.ErrorProvider.SetError(Me.LBL_NAME, resources.GetString("LBL_NAME.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_NAME, CType(resources.GetObject("LBL_NAME.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_NAME, CType(resources.GetObject("LBL_NAME.IconPadding"), Integer))
        Me.LBL_NAME.Name = "LBL_NAME"
        '
        'TAB_SITE
        '
        Me.TAB_SITE.AccessibleDescription = Nothing
        Me.TAB_SITE.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_SITE, "TAB_SITE")
        Me.TAB_SITE.BackgroundImage = Nothing
        Me.TAB_SITE.Controls.Add(Me.TAB_MAIN_ADDRESS)
        Me.TAB_SITE.Controls.Add(Me.TAB_INVOICING_ADDRESS)
        Me.TAB_SITE.Controls.Add(Me.TAB_DELIVERY_ADDRESS)
        Me.TAB_SITE.Controls.Add(Me.TAB_CONTACT)
        Me.TAB_SITE.Controls.Add(Me.TAB_STORES)
        Me.TAB_SITE.Controls.Add(Me.TAB_IMPORTLICENCE)
        Me.TAB_SITE.Controls.Add(Me.TAB_NOTE)
        Me.ErrorProvider.SetError(Me.TAB_SITE, resources.GetString("TAB_SITE.Error"))
        Me.TAB_SITE.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.TAB_SITE, CType(resources.GetObject("TAB_SITE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TAB_SITE, CType(resources.GetObject("TAB_SITE.IconPadding"), Integer))
        Me.TAB_SITE.Name = "TAB_SITE"
        Me.TAB_SITE.SelectedIndex = 0
        Me.TAB_SITE.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'TAB_MAIN_ADDRESS
        '
        Me.TAB_MAIN_ADDRESS.AccessibleDescription = Nothing
        Me.TAB_MAIN_ADDRESS.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_MAIN_ADDRESS, "TAB_MAIN_ADDRESS")
        Me.TAB_MAIN_ADDRESS.BackgroundImage = Nothing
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
        Me.TAB_MAIN_ADDRESS.Font = Nothing
        Me.TAB_MAIN_ADDRESS.Name = "TAB_MAIN_ADDRESS"
        '
        'LBL_MAIN_STATE
        '
        Me.LBL_MAIN_STATE.AccessibleDescription = Nothing
        Me.LBL_MAIN_STATE.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_MAIN_STATE, "LBL_MAIN_STATE")
        Me.ErrorProvider.SetError(Me.LBL_MAIN_STATE, resources.GetString("LBL_MAIN_STATE.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_MAIN_STATE, CType(resources.GetObject("LBL_MAIN_STATE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_MAIN_STATE, CType(resources.GetObject("LBL_MAIN_STATE.IconPadding"), Integer))
        Me.LBL_MAIN_STATE.Name = "LBL_MAIN_STATE"
        '
        'TBX_MAIN_STATE
        '
        Me.TBX_MAIN_STATE.AccessibleDescription = Nothing
        Me.TBX_MAIN_STATE.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_MAIN_STATE, "TBX_MAIN_STATE")
        Me.TBX_MAIN_STATE.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_MAIN_STATE, resources.GetString("TBX_MAIN_STATE.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_MAIN_STATE, CType(resources.GetObject("TBX_MAIN_STATE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_MAIN_STATE, CType(resources.GetObject("TBX_MAIN_STATE.IconPadding"), Integer))
        Me.TBX_MAIN_STATE.Name = "TBX_MAIN_STATE"
        '
        'PCT_MAIL
        '
        Me.PCT_MAIL.AccessibleDescription = Nothing
        Me.PCT_MAIL.AccessibleName = Nothing
        resources.ApplyResources(Me.PCT_MAIL, "PCT_MAIL")
        Me.PCT_MAIL.BackgroundImage = Nothing
        Me.PCT_MAIL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ErrorProvider.SetError(Me.PCT_MAIL, resources.GetString("PCT_MAIL.Error"))
        Me.PCT_MAIL.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.PCT_MAIL, CType(resources.GetObject("PCT_MAIL.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.PCT_MAIL, CType(resources.GetObject("PCT_MAIL.IconPadding"), Integer))
        Me.PCT_MAIL.ImageLocation = Nothing
        Me.PCT_MAIL.Name = "PCT_MAIL"
        Me.PCT_MAIL.TabStop = False
        Me.PCT_MAIL.Tag = "Mail"
        '
        'CBX_MAIN_COUNTRY
        '
        Me.CBX_MAIN_COUNTRY.AccessibleDescription = Nothing
        Me.CBX_MAIN_COUNTRY.AccessibleName = Nothing
        resources.ApplyResources(Me.CBX_MAIN_COUNTRY, "CBX_MAIN_COUNTRY")
        Me.CBX_MAIN_COUNTRY.BackgroundImage = Nothing
        Me.CBX_MAIN_COUNTRY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ErrorProvider.SetError(Me.CBX_MAIN_COUNTRY, resources.GetString("CBX_MAIN_COUNTRY.Error"))
        Me.CBX_MAIN_COUNTRY.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CBX_MAIN_COUNTRY, CType(resources.GetObject("CBX_MAIN_COUNTRY.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CBX_MAIN_COUNTRY, CType(resources.GetObject("CBX_MAIN_COUNTRY.IconPadding"), Integer))
        Me.CBX_MAIN_COUNTRY.Name = "CBX_MAIN_COUNTRY"
        '
        'LBL_MAIN_ADDRESS
        '
        Me.LBL_MAIN_ADDRESS.AccessibleDescription = Nothing
        Me.LBL_MAIN_ADDRESS.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_MAIN_ADDRESS, "LBL_MAIN_ADDRESS")
        Me.ErrorProvider.SetError(Me.LBL_MAIN_ADDRESS, resources.GetString("LBL_MAIN_ADDRESS.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_MAIN_ADDRESS, CType(resources.GetObject("LBL_MAIN_ADDRESS.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_MAIN_ADDRESS, CType(resources.GetObject("LBL_MAIN_ADDRESS.IconPadding"), Integer))
        Me.LBL_MAIN_ADDRESS.Name = "LBL_MAIN_ADDRESS"
        '
        'LBL_MAIN_ZC
        '
        Me.LBL_MAIN_ZC.AccessibleDescription = Nothing
        Me.LBL_MAIN_ZC.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_MAIN_ZC, "LBL_MAIN_ZC")
        Me.ErrorProvider.SetError(Me.LBL_MAIN_ZC, resources.GetString("LBL_MAIN_ZC.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_MAIN_ZC, CType(resources.GetObject("LBL_MAIN_ZC.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_MAIN_ZC, CType(resources.GetObject("LBL_MAIN_ZC.IconPadding"), Integer))
        Me.LBL_MAIN_ZC.Name = "LBL_MAIN_ZC"
        '
        'LBL_MAIN_CITY
        '
        Me.LBL_MAIN_CITY.AccessibleDescription = Nothing
        Me.LBL_MAIN_CITY.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_MAIN_CITY, "LBL_MAIN_CITY")
        Me.ErrorProvider.SetError(Me.LBL_MAIN_CITY, resources.GetString("LBL_MAIN_CITY.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_MAIN_CITY, CType(resources.GetObject("LBL_MAIN_CITY.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_MAIN_CITY, CType(resources.GetObject("LBL_MAIN_CITY.IconPadding"), Integer))
        Me.LBL_MAIN_CITY.Name = "LBL_MAIN_CITY"
        '
        'LBL_MAIN_COUNTRY
        '
        Me.LBL_MAIN_COUNTRY.AccessibleDescription = Nothing
        Me.LBL_MAIN_COUNTRY.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_MAIN_COUNTRY, "LBL_MAIN_COUNTRY")
        Me.ErrorProvider.SetError(Me.LBL_MAIN_COUNTRY, resources.GetString("LBL_MAIN_COUNTRY.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_MAIN_COUNTRY, CType(resources.GetObject("LBL_MAIN_COUNTRY.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_MAIN_COUNTRY, CType(resources.GetObject("LBL_MAIN_COUNTRY.IconPadding"), Integer))
        Me.LBL_MAIN_COUNTRY.Name = "LBL_MAIN_COUNTRY"
        '
        'TBX_MAIN_ADDRESS_1
        '
        Me.TBX_MAIN_ADDRESS_1.AccessibleDescription = Nothing
        Me.TBX_MAIN_ADDRESS_1.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_MAIN_ADDRESS_1, "TBX_MAIN_ADDRESS_1")
        Me.TBX_MAIN_ADDRESS_1.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_MAIN_ADDRESS_1, resources.GetString("TBX_MAIN_ADDRESS_1.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_MAIN_ADDRESS_1, CType(resources.GetObject("TBX_MAIN_ADDRESS_1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_MAIN_ADDRESS_1, CType(resources.GetObject("TBX_MAIN_ADDRESS_1.IconPadding"), Integer))
        Me.TBX_MAIN_ADDRESS_1.Name = "TBX_MAIN_ADDRESS_1"
        '
        'TBX_MAIN_ZC
        '
        Me.TBX_MAIN_ZC.AccessibleDescription = Nothing
        Me.TBX_MAIN_ZC.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_MAIN_ZC, "TBX_MAIN_ZC")
        Me.TBX_MAIN_ZC.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_MAIN_ZC, resources.GetString("TBX_MAIN_ZC.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_MAIN_ZC, CType(resources.GetObject("TBX_MAIN_ZC.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_MAIN_ZC, CType(resources.GetObject("TBX_MAIN_ZC.IconPadding"), Integer))
        Me.TBX_MAIN_ZC.Name = "TBX_MAIN_ZC"
        '
        'TBX_MAIN_CITY
        '
        Me.TBX_MAIN_CITY.AccessibleDescription = Nothing
        Me.TBX_MAIN_CITY.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_MAIN_CITY, "TBX_MAIN_CITY")
        Me.TBX_MAIN_CITY.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_MAIN_CITY, resources.GetString("TBX_MAIN_CITY.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_MAIN_CITY, CType(resources.GetObject("TBX_MAIN_CITY.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_MAIN_CITY, CType(resources.GetObject("TBX_MAIN_CITY.IconPadding"), Integer))
        Me.TBX_MAIN_CITY.Name = "TBX_MAIN_CITY"
        '
        'TBX_MAIN_ADDRESS_2
        '
        Me.TBX_MAIN_ADDRESS_2.AccessibleDescription = Nothing
        Me.TBX_MAIN_ADDRESS_2.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_MAIN_ADDRESS_2, "TBX_MAIN_ADDRESS_2")
        Me.TBX_MAIN_ADDRESS_2.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_MAIN_ADDRESS_2, resources.GetString("TBX_MAIN_ADDRESS_2.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_MAIN_ADDRESS_2, CType(resources.GetObject("TBX_MAIN_ADDRESS_2.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_MAIN_ADDRESS_2, CType(resources.GetObject("TBX_MAIN_ADDRESS_2.IconPadding"), Integer))
        Me.TBX_MAIN_ADDRESS_2.Name = "TBX_MAIN_ADDRESS_2"
        '
        'TBX_MAIN_ADDRESS_3
        '
        Me.TBX_MAIN_ADDRESS_3.AccessibleDescription = Nothing
        Me.TBX_MAIN_ADDRESS_3.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_MAIN_ADDRESS_3, "TBX_MAIN_ADDRESS_3")
        Me.TBX_MAIN_ADDRESS_3.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_MAIN_ADDRESS_3, resources.GetString("TBX_MAIN_ADDRESS_3.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_MAIN_ADDRESS_3, CType(resources.GetObject("TBX_MAIN_ADDRESS_3.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_MAIN_ADDRESS_3, CType(resources.GetObject("TBX_MAIN_ADDRESS_3.IconPadding"), Integer))
        Me.TBX_MAIN_ADDRESS_3.Name = "TBX_MAIN_ADDRESS_3"
        '
        'TBX_MAIN_PHONE
        '
        Me.TBX_MAIN_PHONE.AccessibleDescription = Nothing
        Me.TBX_MAIN_PHONE.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_MAIN_PHONE, "TBX_MAIN_PHONE")
        Me.TBX_MAIN_PHONE.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_MAIN_PHONE, resources.GetString("TBX_MAIN_PHONE.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_MAIN_PHONE, CType(resources.GetObject("TBX_MAIN_PHONE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_MAIN_PHONE, CType(resources.GetObject("TBX_MAIN_PHONE.IconPadding"), Integer))
        Me.TBX_MAIN_PHONE.Name = "TBX_MAIN_PHONE"
        '
        'TBX_MAIN_FAX
        '
        Me.TBX_MAIN_FAX.AccessibleDescription = Nothing
        Me.TBX_MAIN_FAX.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_MAIN_FAX, "TBX_MAIN_FAX")
        Me.TBX_MAIN_FAX.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_MAIN_FAX, resources.GetString("TBX_MAIN_FAX.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_MAIN_FAX, CType(resources.GetObject("TBX_MAIN_FAX.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_MAIN_FAX, CType(resources.GetObject("TBX_MAIN_FAX.IconPadding"), Integer))
        Me.TBX_MAIN_FAX.Name = "TBX_MAIN_FAX"
        '
        'TBX_MAIN_MAIL
        '
        Me.TBX_MAIN_MAIL.AccessibleDescription = Nothing
        Me.TBX_MAIN_MAIL.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_MAIN_MAIL, "TBX_MAIN_MAIL")
        Me.TBX_MAIN_MAIL.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_MAIN_MAIL, resources.GetString("TBX_MAIN_MAIL.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_MAIN_MAIL, CType(resources.GetObject("TBX_MAIN_MAIL.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_MAIN_MAIL, CType(resources.GetObject("TBX_MAIN_MAIL.IconPadding"), Integer))
        Me.TBX_MAIN_MAIL.Name = "TBX_MAIN_MAIL"
        '
        'LBL_MAIN_PHONE
        '
        Me.LBL_MAIN_PHONE.AccessibleDescription = Nothing
        Me.LBL_MAIN_PHONE.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_MAIN_PHONE, "LBL_MAIN_PHONE")
        Me.ErrorProvider.SetError(Me.LBL_MAIN_PHONE, resources.GetString("LBL_MAIN_PHONE.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_MAIN_PHONE, CType(resources.GetObject("LBL_MAIN_PHONE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_MAIN_PHONE, CType(resources.GetObject("LBL_MAIN_PHONE.IconPadding"), Integer))
        Me.LBL_MAIN_PHONE.Name = "LBL_MAIN_PHONE"
        '
        'LBL_MAIN_FAX
        '
        Me.LBL_MAIN_FAX.AccessibleDescription = Nothing
        Me.LBL_MAIN_FAX.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_MAIN_FAX, "LBL_MAIN_FAX")
        Me.ErrorProvider.SetError(Me.LBL_MAIN_FAX, resources.GetString("LBL_MAIN_FAX.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_MAIN_FAX, CType(resources.GetObject("LBL_MAIN_FAX.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_MAIN_FAX, CType(resources.GetObject("LBL_MAIN_FAX.IconPadding"), Integer))
        Me.LBL_MAIN_FAX.Name = "LBL_MAIN_FAX"
        '
        'LBL_MAIN_MAIL
        '
        Me.LBL_MAIN_MAIL.AccessibleDescription = Nothing
        Me.LBL_MAIN_MAIL.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_MAIN_MAIL, "LBL_MAIN_MAIL")
        Me.ErrorProvider.SetError(Me.LBL_MAIN_MAIL, resources.GetString("LBL_MAIN_MAIL.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_MAIN_MAIL, CType(resources.GetObject("LBL_MAIN_MAIL.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_MAIN_MAIL, CType(resources.GetObject("LBL_MAIN_MAIL.IconPadding"), Integer))
        Me.LBL_MAIN_MAIL.Name = "LBL_MAIN_MAIL"
        '
        'LBL_MAIN_WEBSITE
        '
        Me.LBL_MAIN_WEBSITE.AccessibleDescription = Nothing
        Me.LBL_MAIN_WEBSITE.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_MAIN_WEBSITE, "LBL_MAIN_WEBSITE")
        Me.ErrorProvider.SetError(Me.LBL_MAIN_WEBSITE, resources.GetString("LBL_MAIN_WEBSITE.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_MAIN_WEBSITE, CType(resources.GetObject("LBL_MAIN_WEBSITE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_MAIN_WEBSITE, CType(resources.GetObject("LBL_MAIN_WEBSITE.IconPadding"), Integer))
        Me.LBL_MAIN_WEBSITE.Name = "LBL_MAIN_WEBSITE"
        '
        'TBX_MAIN_WEBSITE
        '
        Me.TBX_MAIN_WEBSITE.AccessibleDescription = Nothing
        Me.TBX_MAIN_WEBSITE.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_MAIN_WEBSITE, "TBX_MAIN_WEBSITE")
        Me.TBX_MAIN_WEBSITE.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_MAIN_WEBSITE, resources.GetString("TBX_MAIN_WEBSITE.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_MAIN_WEBSITE, CType(resources.GetObject("TBX_MAIN_WEBSITE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_MAIN_WEBSITE, CType(resources.GetObject("TBX_MAIN_WEBSITE.IconPadding"), Integer))
        Me.TBX_MAIN_WEBSITE.Name = "TBX_MAIN_WEBSITE"
        '
        'PCT_WEB
        '
        Me.PCT_WEB.AccessibleDescription = Nothing
        Me.PCT_WEB.AccessibleName = Nothing
        resources.ApplyResources(Me.PCT_WEB, "PCT_WEB")
        Me.PCT_WEB.BackgroundImage = Nothing
        Me.PCT_WEB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ErrorProvider.SetError(Me.PCT_WEB, resources.GetString("PCT_WEB.Error"))
        Me.PCT_WEB.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.PCT_WEB, CType(resources.GetObject("PCT_WEB.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.PCT_WEB, CType(resources.GetObject("PCT_WEB.IconPadding"), Integer))
        Me.PCT_WEB.ImageLocation = Nothing
        Me.PCT_WEB.Name = "PCT_WEB"
        Me.PCT_WEB.TabStop = False
        Me.PCT_WEB.Tag = "Web"
        '
        'TAB_INVOICING_ADDRESS
        '
        Me.TAB_INVOICING_ADDRESS.AccessibleDescription = Nothing
        Me.TAB_INVOICING_ADDRESS.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_INVOICING_ADDRESS, "TAB_INVOICING_ADDRESS")
        Me.TAB_INVOICING_ADDRESS.BackgroundImage = Nothing
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.FPS_INVOICING_ADDRESS)
        Me.TAB_INVOICING_ADDRESS.Controls.Add(Me.FPS_INVOICING_ADDRESS_FILTRE)
        Me.TAB_INVOICING_ADDRESS.Font = Nothing
        Me.TAB_INVOICING_ADDRESS.Name = "TAB_INVOICING_ADDRESS"
        '
        'FPS_INVOICING_ADDRESS
        '
        Me.FPS_INVOICING_ADDRESS.AccessibleDescription = Nothing
        Me.FPS_INVOICING_ADDRESS.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_INVOICING_ADDRESS, "FPS_INVOICING_ADDRESS")
        Me.FPS_INVOICING_ADDRESS.BackgroundImage = Nothing
        Me.FPS_INVOICING_ADDRESS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_INVOICING_ADDRESS.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_INVOICING_ADDRESS.ContextMenu = Me.CTXMNU_INVOICING
        Me.ErrorProvider.SetError(Me.FPS_INVOICING_ADDRESS, resources.GetString("FPS_INVOICING_ADDRESS.Error"))
        Me.FPS_INVOICING_ADDRESS.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.FPS_INVOICING_ADDRESS, CType(resources.GetObject("FPS_INVOICING_ADDRESS.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_INVOICING_ADDRESS, CType(resources.GetObject("FPS_INVOICING_ADDRESS.IconPadding"), Integer))
        Me.FPS_INVOICING_ADDRESS.Name = "FPS_INVOICING_ADDRESS"
        Me.FPS_INVOICING_ADDRESS.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_INVOICING_ADDRESS.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_INVOICING_ADDRESS_Sheet1})
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_INVOICING_ADDRESS.TextTipAppearance = TipAppearance1
        '
        'CTXMNU_INVOICING
        '
        Me.CTXMNU_INVOICING.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_INVOICING_VIEW, Me.CTXMNU_INVOICING_NEW, Me.CTXMNU_INVOICING_DEL, Me.CTXMNU_INVOICING_DISPLAYALL, Me.CTXMNU_INVOICING_CREATEFROM})
        resources.ApplyResources(Me.CTXMNU_INVOICING, "CTXMNU_INVOICING")
        '
        'CTXMNU_INVOICING_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_INVOICING_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_INVOICING_VIEW, "CTXMNU_INVOICING_VIEW")
        Me.CTXMNU_INVOICING_VIEW.Index = 0
        Me.CTXMNU_INVOICING_VIEW.OwnerDraw = True
        Me.CTXMNU_INVOICING_VIEW.Tag = "View"
        Me.MenuExtender1.SetTag(Me.CTXMNU_INVOICING_VIEW, "View")
        '
        'CTXMNU_INVOICING_NEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_INVOICING_NEW, True)
        resources.ApplyResources(Me.CTXMNU_INVOICING_NEW, "CTXMNU_INVOICING_NEW")
        Me.CTXMNU_INVOICING_NEW.Index = 1
        Me.CTXMNU_INVOICING_NEW.OwnerDraw = True
        Me.CTXMNU_INVOICING_NEW.Tag = "New"
        Me.MenuExtender1.SetTag(Me.CTXMNU_INVOICING_NEW, "New")
        '
        'CTXMNU_INVOICING_DEL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_INVOICING_DEL, True)
        resources.ApplyResources(Me.CTXMNU_INVOICING_DEL, "CTXMNU_INVOICING_DEL")
        Me.CTXMNU_INVOICING_DEL.Index = 2
        Me.CTXMNU_INVOICING_DEL.OwnerDraw = True
        Me.CTXMNU_INVOICING_DEL.Tag = "Delete"
        Me.MenuExtender1.SetTag(Me.CTXMNU_INVOICING_DEL, "Delete")
        '
        'CTXMNU_INVOICING_DISPLAYALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_INVOICING_DISPLAYALL, True)
        resources.ApplyResources(Me.CTXMNU_INVOICING_DISPLAYALL, "CTXMNU_INVOICING_DISPLAYALL")
        Me.CTXMNU_INVOICING_DISPLAYALL.Index = 3
        Me.CTXMNU_INVOICING_DISPLAYALL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_INVOICING_DISPLAYALL, Nothing)
        '
        'CTXMNU_INVOICING_CREATEFROM
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_INVOICING_CREATEFROM, True)
        resources.ApplyResources(Me.CTXMNU_INVOICING_CREATEFROM, "CTXMNU_INVOICING_CREATEFROM")
        Me.CTXMNU_INVOICING_CREATEFROM.Index = 4
        Me.CTXMNU_INVOICING_CREATEFROM.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_INVOICING_CREATEFROM, Nothing)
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
        Me.FPS_INVOICING_ADDRESS_FILTRE.AccessibleDescription = Nothing
        Me.FPS_INVOICING_ADDRESS_FILTRE.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_INVOICING_ADDRESS_FILTRE, "FPS_INVOICING_ADDRESS_FILTRE")
        Me.FPS_INVOICING_ADDRESS_FILTRE.BackgroundImage = Nothing
        Me.FPS_INVOICING_ADDRESS_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_INVOICING_ADDRESS_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.ErrorProvider.SetError(Me.FPS_INVOICING_ADDRESS_FILTRE, resources.GetString("FPS_INVOICING_ADDRESS_FILTRE.Error"))
        Me.FPS_INVOICING_ADDRESS_FILTRE.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.FPS_INVOICING_ADDRESS_FILTRE, CType(resources.GetObject("FPS_INVOICING_ADDRESS_FILTRE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_INVOICING_ADDRESS_FILTRE, CType(resources.GetObject("FPS_INVOICING_ADDRESS_FILTRE.IconPadding"), Integer))
        Me.FPS_INVOICING_ADDRESS_FILTRE.Name = "FPS_INVOICING_ADDRESS_FILTRE"
        Me.FPS_INVOICING_ADDRESS_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_INVOICING_ADDRESS_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_INVOICING_ADDRESS_FILTRE_Sheet1})
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_INVOICING_ADDRESS_FILTRE.TextTipAppearance = TipAppearance3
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
        Me.TAB_DELIVERY_ADDRESS.AccessibleDescription = Nothing
        Me.TAB_DELIVERY_ADDRESS.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_DELIVERY_ADDRESS, "TAB_DELIVERY_ADDRESS")
        Me.TAB_DELIVERY_ADDRESS.BackgroundImage = Nothing
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.FPS_DELIVERY_ADDRESS)
        Me.TAB_DELIVERY_ADDRESS.Controls.Add(Me.FPS_DELIVERY_ADDRESS_FILTRE)
        Me.TAB_DELIVERY_ADDRESS.Font = Nothing
        Me.TAB_DELIVERY_ADDRESS.Name = "TAB_DELIVERY_ADDRESS"
        '
        'FPS_DELIVERY_ADDRESS
        '
        Me.FPS_DELIVERY_ADDRESS.AccessibleDescription = Nothing
        Me.FPS_DELIVERY_ADDRESS.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_DELIVERY_ADDRESS, "FPS_DELIVERY_ADDRESS")
        Me.FPS_DELIVERY_ADDRESS.BackgroundImage = Nothing
        Me.FPS_DELIVERY_ADDRESS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_DELIVERY_ADDRESS.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_DELIVERY_ADDRESS.ContextMenu = Me.CTXMNU_DELIVERY
        Me.ErrorProvider.SetError(Me.FPS_DELIVERY_ADDRESS, resources.GetString("FPS_DELIVERY_ADDRESS.Error"))
        Me.FPS_DELIVERY_ADDRESS.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.FPS_DELIVERY_ADDRESS, CType(resources.GetObject("FPS_DELIVERY_ADDRESS.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_DELIVERY_ADDRESS, CType(resources.GetObject("FPS_DELIVERY_ADDRESS.IconPadding"), Integer))
        Me.FPS_DELIVERY_ADDRESS.Name = "FPS_DELIVERY_ADDRESS"
        Me.FPS_DELIVERY_ADDRESS.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_DELIVERY_ADDRESS.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_DELIVERY_ADDRESS_Sheet1})
        TipAppearance4.BackColor = System.Drawing.SystemColors.Info
        TipAppearance4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_DELIVERY_ADDRESS.TextTipAppearance = TipAppearance4
        '
        'CTXMNU_DELIVERY
        '
        Me.CTXMNU_DELIVERY.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_DELIVERY_VIEW, Me.CTXMNU_DELIVERY_NEW, Me.CTXMNU_DELIVERY_DEL, Me.CTXMNU_DELIVERY_DISPLAYALL, Me.CTXMNU_DELIVERY_CREATEFROM})
        resources.ApplyResources(Me.CTXMNU_DELIVERY, "CTXMNU_DELIVERY")
        '
        'CTXMNU_DELIVERY_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DELIVERY_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_DELIVERY_VIEW, "CTXMNU_DELIVERY_VIEW")
        Me.CTXMNU_DELIVERY_VIEW.Index = 0
        Me.CTXMNU_DELIVERY_VIEW.OwnerDraw = True
        Me.CTXMNU_DELIVERY_VIEW.Tag = "View"
        Me.MenuExtender1.SetTag(Me.CTXMNU_DELIVERY_VIEW, "View")
        '
        'CTXMNU_DELIVERY_NEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DELIVERY_NEW, True)
        resources.ApplyResources(Me.CTXMNU_DELIVERY_NEW, "CTXMNU_DELIVERY_NEW")
        Me.CTXMNU_DELIVERY_NEW.Index = 1
        Me.CTXMNU_DELIVERY_NEW.OwnerDraw = True
        Me.CTXMNU_DELIVERY_NEW.Tag = "New"
        Me.MenuExtender1.SetTag(Me.CTXMNU_DELIVERY_NEW, "New")
        '
        'CTXMNU_DELIVERY_DEL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DELIVERY_DEL, True)
        resources.ApplyResources(Me.CTXMNU_DELIVERY_DEL, "CTXMNU_DELIVERY_DEL")
        Me.CTXMNU_DELIVERY_DEL.Index = 2
        Me.CTXMNU_DELIVERY_DEL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_DELIVERY_DEL, "Delete")
        Me.CTXMNU_DELIVERY_DEL.Tag = "Delete"
        '
        'CTXMNU_DELIVERY_DISPLAYALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DELIVERY_DISPLAYALL, True)
        resources.ApplyResources(Me.CTXMNU_DELIVERY_DISPLAYALL, "CTXMNU_DELIVERY_DISPLAYALL")
        Me.CTXMNU_DELIVERY_DISPLAYALL.Index = 3
        Me.CTXMNU_DELIVERY_DISPLAYALL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_DELIVERY_DISPLAYALL, Nothing)
        '
        'CTXMNU_DELIVERY_CREATEFROM
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DELIVERY_CREATEFROM, True)
        resources.ApplyResources(Me.CTXMNU_DELIVERY_CREATEFROM, "CTXMNU_DELIVERY_CREATEFROM")
        Me.CTXMNU_DELIVERY_CREATEFROM.Index = 4
        Me.CTXMNU_DELIVERY_CREATEFROM.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_DELIVERY_CREATEFROM, Nothing)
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
        Me.FPS_DELIVERY_ADDRESS_FILTRE.AccessibleDescription = Nothing
        Me.FPS_DELIVERY_ADDRESS_FILTRE.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_DELIVERY_ADDRESS_FILTRE, "FPS_DELIVERY_ADDRESS_FILTRE")
        Me.FPS_DELIVERY_ADDRESS_FILTRE.BackgroundImage = Nothing
        Me.FPS_DELIVERY_ADDRESS_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_DELIVERY_ADDRESS_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.ErrorProvider.SetError(Me.FPS_DELIVERY_ADDRESS_FILTRE, resources.GetString("FPS_DELIVERY_ADDRESS_FILTRE.Error"))
        Me.FPS_DELIVERY_ADDRESS_FILTRE.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.FPS_DELIVERY_ADDRESS_FILTRE, CType(resources.GetObject("FPS_DELIVERY_ADDRESS_FILTRE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_DELIVERY_ADDRESS_FILTRE, CType(resources.GetObject("FPS_DELIVERY_ADDRESS_FILTRE.IconPadding"), Integer))
        Me.FPS_DELIVERY_ADDRESS_FILTRE.Name = "FPS_DELIVERY_ADDRESS_FILTRE"
        Me.FPS_DELIVERY_ADDRESS_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_DELIVERY_ADDRESS_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_DELIVERY_ADDRESS_FILTRE_Sheet1})
        TipAppearance5.BackColor = System.Drawing.SystemColors.Info
        TipAppearance5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance5.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_DELIVERY_ADDRESS_FILTRE.TextTipAppearance = TipAppearance5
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
        Me.TAB_CONTACT.AccessibleDescription = Nothing
        Me.TAB_CONTACT.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_CONTACT, "TAB_CONTACT")
        Me.TAB_CONTACT.BackgroundImage = Nothing
        Me.TAB_CONTACT.Controls.Add(Me.FPS_CONTACT)
        Me.TAB_CONTACT.Controls.Add(Me.FPS_CONTACT_FILTRE)
        Me.TAB_CONTACT.Font = Nothing
        Me.TAB_CONTACT.Name = "TAB_CONTACT"
        '
        'FPS_CONTACT
        '
        Me.FPS_CONTACT.AccessibleDescription = Nothing
        Me.FPS_CONTACT.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_CONTACT, "FPS_CONTACT")
        Me.FPS_CONTACT.BackgroundImage = Nothing
        Me.FPS_CONTACT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_CONTACT.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_CONTACT.ContextMenu = Me.CTXMNU_CONTACT
        Me.ErrorProvider.SetError(Me.FPS_CONTACT, resources.GetString("FPS_CONTACT.Error"))
        Me.FPS_CONTACT.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.FPS_CONTACT, CType(resources.GetObject("FPS_CONTACT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_CONTACT, CType(resources.GetObject("FPS_CONTACT.IconPadding"), Integer))
        Me.FPS_CONTACT.Name = "FPS_CONTACT"
        Me.FPS_CONTACT.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_CONTACT.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_CONTACT_Sheet1})
        TipAppearance6.BackColor = System.Drawing.SystemColors.Info
        TipAppearance6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance6.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_CONTACT.TextTipAppearance = TipAppearance6
        '
        'CTXMNU_CONTACT
        '
        Me.CTXMNU_CONTACT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_CONTACT_VIEW, Me.CTXMNU_CONTACT_NEW, Me.CTXMNU_CONTACT_DEL, Me.CTXMNU_CONTACT_DISPLAYALL})
        resources.ApplyResources(Me.CTXMNU_CONTACT, "CTXMNU_CONTACT")
        '
        'CTXMNU_CONTACT_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_CONTACT_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_CONTACT_VIEW, "CTXMNU_CONTACT_VIEW")
        Me.CTXMNU_CONTACT_VIEW.Index = 0
        Me.CTXMNU_CONTACT_VIEW.OwnerDraw = True
        Me.CTXMNU_CONTACT_VIEW.Tag = "View"
        Me.MenuExtender1.SetTag(Me.CTXMNU_CONTACT_VIEW, "View")
        '
        'CTXMNU_CONTACT_NEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_CONTACT_NEW, True)
        resources.ApplyResources(Me.CTXMNU_CONTACT_NEW, "CTXMNU_CONTACT_NEW")
        Me.CTXMNU_CONTACT_NEW.Index = 1
        Me.CTXMNU_CONTACT_NEW.OwnerDraw = True
        Me.CTXMNU_CONTACT_NEW.Tag = "New"
        Me.MenuExtender1.SetTag(Me.CTXMNU_CONTACT_NEW, "New")
        '
        'CTXMNU_CONTACT_DEL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_CONTACT_DEL, True)
        resources.ApplyResources(Me.CTXMNU_CONTACT_DEL, "CTXMNU_CONTACT_DEL")
        Me.CTXMNU_CONTACT_DEL.Index = 2
        Me.CTXMNU_CONTACT_DEL.OwnerDraw = True
        Me.CTXMNU_CONTACT_DEL.Tag = "Delete"
        Me.MenuExtender1.SetTag(Me.CTXMNU_CONTACT_DEL, "Delete")
        '
        'CTXMNU_CONTACT_DISPLAYALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_CONTACT_DISPLAYALL, True)
        resources.ApplyResources(Me.CTXMNU_CONTACT_DISPLAYALL, "CTXMNU_CONTACT_DISPLAYALL")
        Me.CTXMNU_CONTACT_DISPLAYALL.Index = 3
        Me.CTXMNU_CONTACT_DISPLAYALL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_CONTACT_DISPLAYALL, Nothing)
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
        Me.FPS_CONTACT_FILTRE.AccessibleDescription = Nothing
        Me.FPS_CONTACT_FILTRE.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_CONTACT_FILTRE, "FPS_CONTACT_FILTRE")
        Me.FPS_CONTACT_FILTRE.BackgroundImage = Nothing
        Me.FPS_CONTACT_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_CONTACT_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.ErrorProvider.SetError(Me.FPS_CONTACT_FILTRE, resources.GetString("FPS_CONTACT_FILTRE.Error"))
        Me.FPS_CONTACT_FILTRE.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.FPS_CONTACT_FILTRE, CType(resources.GetObject("FPS_CONTACT_FILTRE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_CONTACT_FILTRE, CType(resources.GetObject("FPS_CONTACT_FILTRE.IconPadding"), Integer))
        Me.FPS_CONTACT_FILTRE.Name = "FPS_CONTACT_FILTRE"
        Me.FPS_CONTACT_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_CONTACT_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_CONTACT_FILTRE_Sheet1})
        TipAppearance7.BackColor = System.Drawing.SystemColors.Info
        TipAppearance7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance7.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_CONTACT_FILTRE.TextTipAppearance = TipAppearance7
        '
        'FPS_CONTACT_FILTRE_Sheet1
        '
        Me.FPS_CONTACT_FILTRE_Sheet1.Reset()
        Me.FPS_CONTACT_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_CONTACT_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_CONTACT_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_STORES
        '
        Me.TAB_STORES.AccessibleDescription = Nothing
        Me.TAB_STORES.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_STORES, "TAB_STORES")
        Me.TAB_STORES.BackgroundImage = Nothing
        Me.TAB_STORES.Controls.Add(Me.FPS_STORES)
        Me.TAB_STORES.Controls.Add(Me.FPS_STORES_FILTRE)
        Me.TAB_STORES.Font = Nothing
        Me.TAB_STORES.Name = "TAB_STORES"
        '
        'FPS_STORES
        '
        Me.FPS_STORES.AccessibleDescription = Nothing
        Me.FPS_STORES.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_STORES, "FPS_STORES")
        Me.FPS_STORES.BackgroundImage = Nothing
        Me.FPS_STORES.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_STORES.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_STORES.ContextMenu = Me.CTXMNU_STORE
        Me.ErrorProvider.SetError(Me.FPS_STORES, resources.GetString("FPS_STORES.Error"))
        Me.FPS_STORES.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.FPS_STORES, CType(resources.GetObject("FPS_STORES.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_STORES, CType(resources.GetObject("FPS_STORES.IconPadding"), Integer))
        Me.FPS_STORES.Name = "FPS_STORES"
        Me.FPS_STORES.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_STORES.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_STORES_Sheet1})
        TipAppearance8.BackColor = System.Drawing.SystemColors.Info
        TipAppearance8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance8.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_STORES.TextTipAppearance = TipAppearance8
        '
        'CTXMNU_STORE
        '
        Me.CTXMNU_STORE.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_STORE_VIEW, Me.CTXMNU_STORE_ADD, Me.mnu_store_link, Me.CTXMNU_STORE_NEW, Me.CTXMNU_STORE_REMOVE, Me.CTXMNU_STORE_DISPLAYALL})
        resources.ApplyResources(Me.CTXMNU_STORE, "CTXMNU_STORE")
        '
        'CTXMNU_STORE_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_STORE_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_STORE_VIEW, "CTXMNU_STORE_VIEW")
        Me.CTXMNU_STORE_VIEW.Index = 0
        Me.CTXMNU_STORE_VIEW.OwnerDraw = True
        Me.CTXMNU_STORE_VIEW.Tag = "View"
        Me.MenuExtender1.SetTag(Me.CTXMNU_STORE_VIEW, "View")
        '
        'CTXMNU_STORE_ADD
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_STORE_ADD, True)
        resources.ApplyResources(Me.CTXMNU_STORE_ADD, "CTXMNU_STORE_ADD")
        Me.CTXMNU_STORE_ADD.Index = 1
        Me.CTXMNU_STORE_ADD.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_STORE_ADD, "Add")
        Me.CTXMNU_STORE_ADD.Tag = "Add"
        '
        'mnu_store_link
        '
        Me.MenuExtender1.SetDrawMenu(Me.mnu_store_link, True)
        resources.ApplyResources(Me.mnu_store_link, "mnu_store_link")
        Me.mnu_store_link.Index = 2
        Me.mnu_store_link.OwnerDraw = True
        Me.mnu_store_link.Tag = "Add"
        Me.MenuExtender1.SetTag(Me.mnu_store_link, "Add")
        '
        'CTXMNU_STORE_NEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_STORE_NEW, True)
        resources.ApplyResources(Me.CTXMNU_STORE_NEW, "CTXMNU_STORE_NEW")
        Me.CTXMNU_STORE_NEW.Index = 3
        Me.CTXMNU_STORE_NEW.OwnerDraw = True
        Me.CTXMNU_STORE_NEW.Tag = "New"
        Me.MenuExtender1.SetTag(Me.CTXMNU_STORE_NEW, "New")
        '
        'CTXMNU_STORE_REMOVE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_STORE_REMOVE, True)
        resources.ApplyResources(Me.CTXMNU_STORE_REMOVE, "CTXMNU_STORE_REMOVE")
        Me.CTXMNU_STORE_REMOVE.Index = 4
        Me.CTXMNU_STORE_REMOVE.OwnerDraw = True
        Me.CTXMNU_STORE_REMOVE.Tag = "Delete"
        Me.MenuExtender1.SetTag(Me.CTXMNU_STORE_REMOVE, "Delete")
        '
        'CTXMNU_STORE_DISPLAYALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_STORE_DISPLAYALL, True)
        resources.ApplyResources(Me.CTXMNU_STORE_DISPLAYALL, "CTXMNU_STORE_DISPLAYALL")
        Me.CTXMNU_STORE_DISPLAYALL.Index = 5
        Me.CTXMNU_STORE_DISPLAYALL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_STORE_DISPLAYALL, Nothing)
        '
        'FPS_STORES_Sheet1
        '
        Me.FPS_STORES_Sheet1.Reset()
        Me.FPS_STORES_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_STORES_Sheet1.SheetName = "Sheet1"
        Me.FPS_STORES_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_STORES_FILTRE
        '
        Me.FPS_STORES_FILTRE.AccessibleDescription = Nothing
        Me.FPS_STORES_FILTRE.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_STORES_FILTRE, "FPS_STORES_FILTRE")
        Me.FPS_STORES_FILTRE.BackgroundImage = Nothing
        Me.FPS_STORES_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_STORES_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.ErrorProvider.SetError(Me.FPS_STORES_FILTRE, resources.GetString("FPS_STORES_FILTRE.Error"))
        Me.FPS_STORES_FILTRE.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.FPS_STORES_FILTRE, CType(resources.GetObject("FPS_STORES_FILTRE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_STORES_FILTRE, CType(resources.GetObject("FPS_STORES_FILTRE.IconPadding"), Integer))
        Me.FPS_STORES_FILTRE.Name = "FPS_STORES_FILTRE"
        Me.FPS_STORES_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_STORES_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_STORES_FILTRE_Sheet1})
        TipAppearance9.BackColor = System.Drawing.SystemColors.Info
        TipAppearance9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance9.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_STORES_FILTRE.TextTipAppearance = TipAppearance9
        '
        'FPS_STORES_FILTRE_Sheet1
        '
        Me.FPS_STORES_FILTRE_Sheet1.Reset()
        Me.FPS_STORES_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_STORES_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_STORES_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_IMPORTLICENCE
        '
        Me.TAB_IMPORTLICENCE.AccessibleDescription = Nothing
        Me.TAB_IMPORTLICENCE.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_IMPORTLICENCE, "TAB_IMPORTLICENCE")
        Me.TAB_IMPORTLICENCE.BackgroundImage = Nothing
        Me.TAB_IMPORTLICENCE.Controls.Add(Me.FPS_IMPORTLICENCE)
        Me.TAB_IMPORTLICENCE.Controls.Add(Me.FPS_IMPORTLICENCE_FILTRE)
        Me.TAB_IMPORTLICENCE.Font = Nothing
        Me.TAB_IMPORTLICENCE.Name = "TAB_IMPORTLICENCE"
        '
        'FPS_IMPORTLICENCE
        '
        Me.FPS_IMPORTLICENCE.AccessibleDescription = Nothing
        Me.FPS_IMPORTLICENCE.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_IMPORTLICENCE, "FPS_IMPORTLICENCE")
        Me.FPS_IMPORTLICENCE.BackgroundImage = Nothing
        Me.FPS_IMPORTLICENCE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_IMPORTLICENCE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_IMPORTLICENCE.ContextMenu = Me.CTXMNU_IMPORTLICENCE
        Me.ErrorProvider.SetError(Me.FPS_IMPORTLICENCE, resources.GetString("FPS_IMPORTLICENCE.Error"))
        Me.FPS_IMPORTLICENCE.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.FPS_IMPORTLICENCE, CType(resources.GetObject("FPS_IMPORTLICENCE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_IMPORTLICENCE, CType(resources.GetObject("FPS_IMPORTLICENCE.IconPadding"), Integer))
        Me.FPS_IMPORTLICENCE.Name = "FPS_IMPORTLICENCE"
        Me.FPS_IMPORTLICENCE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_IMPORTLICENCE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_IMPORTLICENCE_Sheet1})
        TipAppearance10.BackColor = System.Drawing.SystemColors.Info
        TipAppearance10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance10.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_IMPORTLICENCE.TextTipAppearance = TipAppearance10
        '
        'CTXMNU_IMPORTLICENCE
        '
        Me.CTXMNU_IMPORTLICENCE.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_IMPORTLICENCE_ADD, Me.CTXMNU_IMPORTLICENCE_REMOVE, Me.CTXMNU_IMPORTLICENCE_DISPLAYALL})
        resources.ApplyResources(Me.CTXMNU_IMPORTLICENCE, "CTXMNU_IMPORTLICENCE")
        '
        'CTXMNU_IMPORTLICENCE_ADD
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_IMPORTLICENCE_ADD, True)
        resources.ApplyResources(Me.CTXMNU_IMPORTLICENCE_ADD, "CTXMNU_IMPORTLICENCE_ADD")
        Me.CTXMNU_IMPORTLICENCE_ADD.Index = 0
        Me.CTXMNU_IMPORTLICENCE_ADD.OwnerDraw = True
        Me.CTXMNU_IMPORTLICENCE_ADD.Tag = "Add"
        Me.MenuExtender1.SetTag(Me.CTXMNU_IMPORTLICENCE_ADD, "Add")
        '
        'CTXMNU_IMPORTLICENCE_REMOVE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_IMPORTLICENCE_REMOVE, True)
        resources.ApplyResources(Me.CTXMNU_IMPORTLICENCE_REMOVE, "CTXMNU_IMPORTLICENCE_REMOVE")
        Me.CTXMNU_IMPORTLICENCE_REMOVE.Index = 1
        Me.CTXMNU_IMPORTLICENCE_REMOVE.OwnerDraw = True
        Me.CTXMNU_IMPORTLICENCE_REMOVE.Tag = "Delete"
        Me.MenuExtender1.SetTag(Me.CTXMNU_IMPORTLICENCE_REMOVE, "Delete")
        '
        'CTXMNU_IMPORTLICENCE_DISPLAYALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_IMPORTLICENCE_DISPLAYALL, True)
        resources.ApplyResources(Me.CTXMNU_IMPORTLICENCE_DISPLAYALL, "CTXMNU_IMPORTLICENCE_DISPLAYALL")
        Me.CTXMNU_IMPORTLICENCE_DISPLAYALL.Index = 2
        Me.CTXMNU_IMPORTLICENCE_DISPLAYALL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_IMPORTLICENCE_DISPLAYALL, Nothing)
        '
        'FPS_IMPORTLICENCE_Sheet1
        '
        Me.FPS_IMPORTLICENCE_Sheet1.Reset()
        Me.FPS_IMPORTLICENCE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_IMPORTLICENCE_Sheet1.SheetName = "Sheet1"
        Me.FPS_IMPORTLICENCE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_IMPORTLICENCE_FILTRE
        '
        Me.FPS_IMPORTLICENCE_FILTRE.AccessibleDescription = Nothing
        Me.FPS_IMPORTLICENCE_FILTRE.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_IMPORTLICENCE_FILTRE, "FPS_IMPORTLICENCE_FILTRE")
        Me.FPS_IMPORTLICENCE_FILTRE.BackgroundImage = Nothing
        Me.FPS_IMPORTLICENCE_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_IMPORTLICENCE_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.ErrorProvider.SetError(Me.FPS_IMPORTLICENCE_FILTRE, resources.GetString("FPS_IMPORTLICENCE_FILTRE.Error"))
        Me.FPS_IMPORTLICENCE_FILTRE.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.FPS_IMPORTLICENCE_FILTRE, CType(resources.GetObject("FPS_IMPORTLICENCE_FILTRE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_IMPORTLICENCE_FILTRE, CType(resources.GetObject("FPS_IMPORTLICENCE_FILTRE.IconPadding"), Integer))
        Me.FPS_IMPORTLICENCE_FILTRE.Name = "FPS_IMPORTLICENCE_FILTRE"
        Me.FPS_IMPORTLICENCE_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_IMPORTLICENCE_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_IMPORTLICENCE_FILTRE_Sheet1})
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_IMPORTLICENCE_FILTRE.TextTipAppearance = TipAppearance2
        '
        'FPS_IMPORTLICENCE_FILTRE_Sheet1
        '
        Me.FPS_IMPORTLICENCE_FILTRE_Sheet1.Reset()
        Me.FPS_IMPORTLICENCE_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_IMPORTLICENCE_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_IMPORTLICENCE_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_NOTE
        '
        Me.TAB_NOTE.AccessibleDescription = Nothing
        Me.TAB_NOTE.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_NOTE, "TAB_NOTE")
        Me.TAB_NOTE.BackgroundImage = Nothing
        Me.TAB_NOTE.Controls.Add(Me.TBX_NOTE)
        Me.TAB_NOTE.Font = Nothing
        Me.TAB_NOTE.Name = "TAB_NOTE"
        '
        'TBX_NOTE
        '
        Me.TBX_NOTE.AccessibleDescription = Nothing
        Me.TBX_NOTE.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_NOTE, "TBX_NOTE")
        Me.TBX_NOTE.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_NOTE, resources.GetString("TBX_NOTE.Error"))
        Me.TBX_NOTE.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.TBX_NOTE, CType(resources.GetObject("TBX_NOTE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_NOTE, CType(resources.GetObject("TBX_NOTE.IconPadding"), Integer))
        Me.TBX_NOTE.Name = "TBX_NOTE"
        '
        'CBX_CURRENCY
        '
        Me.CBX_CURRENCY.AccessibleDescription = Nothing
        Me.CBX_CURRENCY.AccessibleName = Nothing
        resources.ApplyResources(Me.CBX_CURRENCY, "CBX_CURRENCY")
        Me.CBX_CURRENCY.BackgroundImage = Nothing
        Me.CBX_CURRENCY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ErrorProvider.SetError(Me.CBX_CURRENCY, resources.GetString("CBX_CURRENCY.Error"))
        Me.CBX_CURRENCY.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CBX_CURRENCY, CType(resources.GetObject("CBX_CURRENCY.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CBX_CURRENCY, CType(resources.GetObject("CBX_CURRENCY.IconPadding"), Integer))
        Me.CBX_CURRENCY.Name = "CBX_CURRENCY"
        '
        'LBL_CURRENCY
        '
        Me.LBL_CURRENCY.AccessibleDescription = Nothing
        Me.LBL_CURRENCY.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_CURRENCY, "LBL_CURRENCY")
        Me.ErrorProvider.SetError(Me.LBL_CURRENCY, resources.GetString("LBL_CURRENCY.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_CURRENCY, CType(resources.GetObject("LBL_CURRENCY.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_CURRENCY, CType(resources.GetObject("LBL_CURRENCY.IconPadding"), Integer))
        Me.LBL_CURRENCY.Name = "LBL_CURRENCY"
        '
        'LBL_DELAYPAYMENT
        '
        Me.LBL_DELAYPAYMENT.AccessibleDescription = Nothing
        Me.LBL_DELAYPAYMENT.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_DELAYPAYMENT, "LBL_DELAYPAYMENT")
        Me.ErrorProvider.SetError(Me.LBL_DELAYPAYMENT, resources.GetString("LBL_DELAYPAYMENT.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_DELAYPAYMENT, CType(resources.GetObject("LBL_DELAYPAYMENT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_DELAYPAYMENT, CType(resources.GetObject("LBL_DELAYPAYMENT.IconPadding"), Integer))
        Me.LBL_DELAYPAYMENT.Name = "LBL_DELAYPAYMENT"
        '
        'CBX_DELAY_PAYMENT
        '
        Me.CBX_DELAY_PAYMENT.AccessibleDescription = Nothing
        Me.CBX_DELAY_PAYMENT.AccessibleName = Nothing
        resources.ApplyResources(Me.CBX_DELAY_PAYMENT, "CBX_DELAY_PAYMENT")
        Me.CBX_DELAY_PAYMENT.BackgroundImage = Nothing
        Me.CBX_DELAY_PAYMENT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ErrorProvider.SetError(Me.CBX_DELAY_PAYMENT, resources.GetString("CBX_DELAY_PAYMENT.Error"))
        Me.CBX_DELAY_PAYMENT.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CBX_DELAY_PAYMENT, CType(resources.GetObject("CBX_DELAY_PAYMENT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CBX_DELAY_PAYMENT, CType(resources.GetObject("CBX_DELAY_PAYMENT.IconPadding"), Integer))
        Me.CBX_DELAY_PAYMENT.Name = "CBX_DELAY_PAYMENT"
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        resources.ApplyResources(Me.ErrorProvider, "ErrorProvider")
        '
        'LBL_VAT
        '
        Me.LBL_VAT.AccessibleDescription = Nothing
        Me.LBL_VAT.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_VAT, "LBL_VAT")
        Me.ErrorProvider.SetError(Me.LBL_VAT, resources.GetString("LBL_VAT.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_VAT, CType(resources.GetObject("LBL_VAT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_VAT, CType(resources.GetObject("LBL_VAT.IconPadding"), Integer))
        Me.LBL_VAT.Name = "LBL_VAT"
        '
        'CBX_VAT
        '
        Me.CBX_VAT.AccessibleDescription = Nothing
        Me.CBX_VAT.AccessibleName = Nothing
        resources.ApplyResources(Me.CBX_VAT, "CBX_VAT")
        Me.CBX_VAT.BackgroundImage = Nothing
        Me.CBX_VAT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ErrorProvider.SetError(Me.CBX_VAT, resources.GetString("CBX_VAT.Error"))
        Me.CBX_VAT.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CBX_VAT, CType(resources.GetObject("CBX_VAT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CBX_VAT, CType(resources.GetObject("CBX_VAT.IconPadding"), Integer))
        Me.CBX_VAT.Name = "CBX_VAT"
        '
        'LBL_MOV
        '
        Me.LBL_MOV.AccessibleDescription = Nothing
        Me.LBL_MOV.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_MOV, "LBL_MOV")
        Me.ErrorProvider.SetError(Me.LBL_MOV, resources.GetString("LBL_MOV.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_MOV, CType(resources.GetObject("LBL_MOV.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_MOV, CType(resources.GetObject("LBL_MOV.IconPadding"), Integer))
        Me.LBL_MOV.Name = "LBL_MOV"
        '
        'TBX_MOV
        '
        Me.TBX_MOV.AccessibleDescription = Nothing
        Me.TBX_MOV.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_MOV, "TBX_MOV")
        Me.TBX_MOV.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_MOV, resources.GetString("TBX_MOV.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_MOV, CType(resources.GetObject("TBX_MOV.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_MOV, CType(resources.GetObject("TBX_MOV.IconPadding"), Integer))
        Me.TBX_MOV.Name = "TBX_MOV"
        '
        'TBX_MLV
        '
        Me.TBX_MLV.AccessibleDescription = Nothing
        Me.TBX_MLV.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_MLV, "TBX_MLV")
        Me.TBX_MLV.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_MLV, resources.GetString("TBX_MLV.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_MLV, CType(resources.GetObject("TBX_MLV.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_MLV, CType(resources.GetObject("TBX_MLV.IconPadding"), Integer))
        Me.TBX_MLV.Name = "TBX_MLV"
        '
        'LBL_MLV
        '
        Me.LBL_MLV.AccessibleDescription = Nothing
        Me.LBL_MLV.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_MLV, "LBL_MLV")
        Me.ErrorProvider.SetError(Me.LBL_MLV, resources.GetString("LBL_MLV.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_MLV, CType(resources.GetObject("LBL_MLV.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_MLV, CType(resources.GetObject("LBL_MLV.IconPadding"), Integer))
        Me.LBL_MLV.Name = "LBL_MLV"
        '
        'TBX_AOGFEE
        '
        Me.TBX_AOGFEE.AccessibleDescription = Nothing
        Me.TBX_AOGFEE.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_AOGFEE, "TBX_AOGFEE")
        Me.TBX_AOGFEE.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.TBX_AOGFEE, resources.GetString("TBX_AOGFEE.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.TBX_AOGFEE, CType(resources.GetObject("TBX_AOGFEE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_AOGFEE, CType(resources.GetObject("TBX_AOGFEE.IconPadding"), Integer))
        Me.TBX_AOGFEE.Name = "TBX_AOGFEE"
        '
        'LBL_AOGFEE
        '
        Me.LBL_AOGFEE.AccessibleDescription = Nothing
        Me.LBL_AOGFEE.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_AOGFEE, "LBL_AOGFEE")
        Me.ErrorProvider.SetError(Me.LBL_AOGFEE, resources.GetString("LBL_AOGFEE.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.LBL_AOGFEE, CType(resources.GetObject("LBL_AOGFEE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_AOGFEE, CType(resources.GetObject("LBL_AOGFEE.IconPadding"), Integer))
        Me.LBL_AOGFEE.Name = "LBL_AOGFEE"
        '
        'CHB_AUTODS
        '
        Me.CHB_AUTODS.AccessibleDescription = Nothing
        Me.CHB_AUTODS.AccessibleName = Nothing
        resources.ApplyResources(Me.CHB_AUTODS, "CHB_AUTODS")
        Me.CHB_AUTODS.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.CHB_AUTODS, resources.GetString("CHB_AUTODS.Error"))
        Me.CHB_AUTODS.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CHB_AUTODS, CType(resources.GetObject("CHB_AUTODS.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CHB_AUTODS, CType(resources.GetObject("CHB_AUTODS.IconPadding"), Integer))
        Me.CHB_AUTODS.Name = "CHB_AUTODS"
        Me.CHB_AUTODS.UseVisualStyleBackColor = True
        '
        'tbx_capital
        '
        Me.tbx_capital.AccessibleDescription = Nothing
        Me.tbx_capital.AccessibleName = Nothing
        resources.ApplyResources(Me.tbx_capital, "tbx_capital")
        Me.tbx_capital.BackgroundImage = Nothing
        Me.tbx_capital.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_print, "CAPITAL", True))
        Me.ErrorProvider.SetError(Me.tbx_capital, resources.GetString("tbx_capital.Error"))
        Me.tbx_capital.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.tbx_capital, CType(resources.GetObject("tbx_capital.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.tbx_capital, CType(resources.GetObject("tbx_capital.IconPadding"), Integer))
        Me.tbx_capital.Name = "tbx_capital"
        '
        'bind_print
        '
        Me.bind_print.DataMember = "TBL_INFOSSITE_PRINT"
        '
        'Capital
        '
        Me.Capital.AccessibleDescription = Nothing
        Me.Capital.AccessibleName = Nothing
        resources.ApplyResources(Me.Capital, "Capital")
        Me.ErrorProvider.SetError(Me.Capital, resources.GetString("Capital.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.Capital, CType(resources.GetObject("Capital.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.Capital, CType(resources.GetObject("Capital.IconPadding"), Integer))
        Me.Capital.Name = "Capital"
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.ErrorProvider.SetError(Me.Label1, resources.GetString("Label1.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.Label1, CType(resources.GetObject("Label1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.Label1, CType(resources.GetObject("Label1.IconPadding"), Integer))
        Me.Label1.Name = "Label1"
        '
        'tbx_vat
        '
        Me.tbx_vat.AccessibleDescription = Nothing
        Me.tbx_vat.AccessibleName = Nothing
        resources.ApplyResources(Me.tbx_vat, "tbx_vat")
        Me.tbx_vat.BackgroundImage = Nothing
        Me.tbx_vat.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_print, "VAT", True))
        Me.ErrorProvider.SetError(Me.tbx_vat, resources.GetString("tbx_vat.Error"))
        Me.tbx_vat.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.tbx_vat, CType(resources.GetObject("tbx_vat.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.tbx_vat, CType(resources.GetObject("tbx_vat.IconPadding"), Integer))
        Me.tbx_vat.Name = "tbx_vat"
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.ErrorProvider.SetError(Me.Label2, resources.GetString("Label2.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.Label2, CType(resources.GetObject("Label2.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.Label2, CType(resources.GetObject("Label2.IconPadding"), Integer))
        Me.Label2.Name = "Label2"
        '
        'tbx_siret
        '
        Me.tbx_siret.AccessibleDescription = Nothing
        Me.tbx_siret.AccessibleName = Nothing
        resources.ApplyResources(Me.tbx_siret, "tbx_siret")
        Me.tbx_siret.BackgroundImage = Nothing
        Me.tbx_siret.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_print, "SIRET", True))
        Me.ErrorProvider.SetError(Me.tbx_siret, resources.GetString("tbx_siret.Error"))
        Me.tbx_siret.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.tbx_siret, CType(resources.GetObject("tbx_siret.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.tbx_siret, CType(resources.GetObject("tbx_siret.IconPadding"), Integer))
        Me.tbx_siret.Name = "tbx_siret"
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = Nothing
        Me.Label3.AccessibleName = Nothing
        resources.ApplyResources(Me.Label3, "Label3")
        Me.ErrorProvider.SetError(Me.Label3, resources.GetString("Label3.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.Label3, CType(resources.GetObject("Label3.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.Label3, CType(resources.GetObject("Label3.IconPadding"), Integer))
        Me.Label3.Name = "Label3"
        '
        'tbx_agent
        '
        Me.tbx_agent.AccessibleDescription = Nothing
        Me.tbx_agent.AccessibleName = Nothing
        resources.ApplyResources(Me.tbx_agent, "tbx_agent")
        Me.tbx_agent.BackgroundImage = Nothing
        Me.tbx_agent.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_print, "MANDATAIRE", True))
        Me.ErrorProvider.SetError(Me.tbx_agent, resources.GetString("tbx_agent.Error"))
        Me.tbx_agent.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.tbx_agent, CType(resources.GetObject("tbx_agent.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.tbx_agent, CType(resources.GetObject("tbx_agent.IconPadding"), Integer))
        Me.tbx_agent.Name = "tbx_agent"
        '
        'btn_bank
        '
        Me.btn_bank.AccessibleDescription = Nothing
        Me.btn_bank.AccessibleName = Nothing
        resources.ApplyResources(Me.btn_bank, "btn_bank")
        Me.btn_bank.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.btn_bank, resources.GetString("btn_bank.Error"))
        Me.btn_bank.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.btn_bank, CType(resources.GetObject("btn_bank.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.btn_bank, CType(resources.GetObject("btn_bank.IconPadding"), Integer))
        Me.btn_bank.Name = "btn_bank"
        Me.btn_bank.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AccessibleDescription = Nothing
        Me.Label4.AccessibleName = Nothing
        resources.ApplyResources(Me.Label4, "Label4")
        Me.ErrorProvider.SetError(Me.Label4, resources.GetString("Label4.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.Label4, CType(resources.GetObject("Label4.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.Label4, CType(resources.GetObject("Label4.IconPadding"), Integer))
        Me.Label4.Name = "Label4"
        '
        'chk_distributor
        '
        Me.chk_distributor.AccessibleDescription = Nothing
        Me.chk_distributor.AccessibleName = Nothing
        resources.ApplyResources(Me.chk_distributor, "chk_distributor")
        Me.chk_distributor.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.chk_distributor, resources.GetString("chk_distributor.Error"))
        Me.chk_distributor.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.chk_distributor, CType(resources.GetObject("chk_distributor.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.chk_distributor, CType(resources.GetObject("chk_distributor.IconPadding"), Integer))
        Me.chk_distributor.Name = "chk_distributor"
        Me.chk_distributor.UseVisualStyleBackColor = True
        '
        'chk_customer
        '
        Me.chk_customer.AccessibleDescription = Nothing
        Me.chk_customer.AccessibleName = Nothing
        resources.ApplyResources(Me.chk_customer, "chk_customer")
        Me.chk_customer.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.chk_customer, resources.GetString("chk_customer.Error"))
        Me.chk_customer.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.chk_customer, CType(resources.GetObject("chk_customer.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.chk_customer, CType(resources.GetObject("chk_customer.IconPadding"), Integer))
        Me.chk_customer.Name = "chk_customer"
        Me.chk_customer.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AccessibleDescription = Nothing
        Me.Label8.AccessibleName = Nothing
        resources.ApplyResources(Me.Label8, "Label8")
        Me.ErrorProvider.SetError(Me.Label8, resources.GetString("Label8.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.Label8, CType(resources.GetObject("Label8.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.Label8, CType(resources.GetObject("Label8.IconPadding"), Integer))
        Me.Label8.Name = "Label8"
        '
        'chk_vendor
        '
        Me.chk_vendor.AccessibleDescription = Nothing
        Me.chk_vendor.AccessibleName = Nothing
        resources.ApplyResources(Me.chk_vendor, "chk_vendor")
        Me.chk_vendor.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.chk_vendor, resources.GetString("chk_vendor.Error"))
        Me.chk_vendor.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.chk_vendor, CType(resources.GetObject("chk_vendor.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.chk_vendor, CType(resources.GetObject("chk_vendor.IconPadding"), Integer))
        Me.chk_vendor.Name = "chk_vendor"
        Me.chk_vendor.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AccessibleDescription = Nothing
        Me.Label9.AccessibleName = Nothing
        resources.ApplyResources(Me.Label9, "Label9")
        Me.ErrorProvider.SetError(Me.Label9, resources.GetString("Label9.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.Label9, CType(resources.GetObject("Label9.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.Label9, CType(resources.GetObject("Label9.IconPadding"), Integer))
        Me.Label9.Name = "Label9"
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleDescription = Nothing
        Me.PictureBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.PictureBox1, resources.GetString("PictureBox1.Error"))
        Me.PictureBox1.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.PictureBox1, CType(resources.GetObject("PictureBox1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.PictureBox1, CType(resources.GetObject("PictureBox1.IconPadding"), Integer))
        Me.PictureBox1.Image = My.Resources.Resources.house_48
        Me.PictureBox1.ImageLocation = Nothing
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'FRM_Site
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.tbx_siret)
        Me.Controls.Add(Me.tbx_agent)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.chk_vendor)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.chk_customer)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.chk_distributor)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btn_bank)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbx_vat)
        Me.Controls.Add(Me.Capital)
        Me.Controls.Add(Me.tbx_capital)
        Me.Controls.Add(Me.CHB_AUTODS)
        Me.Controls.Add(Me.TBX_AOGFEE)
        Me.Controls.Add(Me.TBX_MLV)
        Me.Controls.Add(Me.TBX_CODE)
        Me.Controls.Add(Me.TBX_NAME)
        Me.Controls.Add(Me.TBX_MOV)
        Me.Controls.Add(Me.LBL_AOGFEE)
        Me.Controls.Add(Me.LBL_MLV)
        Me.Controls.Add(Me.LBL_VAT)
        Me.Controls.Add(Me.CBX_VAT)
        Me.Controls.Add(Me.CBX_CURRENCY)
        Me.Controls.Add(Me.LBL_CURRENCY)
        Me.Controls.Add(Me.LBL_DELAYPAYMENT)
        Me.Controls.Add(Me.CBX_DELAY_PAYMENT)
        Me.Controls.Add(Me.TAB_SITE)
        Me.Controls.Add(Me.LBL_NAME)
        Me.Controls.Add(Me.LBL_CODE)
        Me.Controls.Add(Me.LBL_MOV)
        Me.Font = Nothing
        Me.Name = "FRM_Site"
        Me.TAB_SITE.ResumeLayout(False)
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
        Me.TAB_STORES.ResumeLayout(False)
        CType(Me.FPS_STORES, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_STORES_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_STORES_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_STORES_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_IMPORTLICENCE.ResumeLayout(False)
        CType(Me.FPS_IMPORTLICENCE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_IMPORTLICENCE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_IMPORTLICENCE_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_IMPORTLICENCE_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_NOTE.ResumeLayout(False)
        Me.TAB_NOTE.PerformLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bind_print, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
