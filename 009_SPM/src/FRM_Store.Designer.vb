Partial Public Class FRM_Store
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_Store))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Me.MenuExtender1 = New VelveVik.MenuExtender()
        Me.CTXMNU_CONTACT_VIEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_CONTACT_NEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_CONTACT_DEL = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_CONTACT_DISPLAYALL = New System.Windows.Forms.MenuItem()
        Me.LBL_CURRENCY = New System.Windows.Forms.Label()
        Me.LBL_DELAYPAYMENT = New System.Windows.Forms.Label()
        Me.CBX_DELAY_PAYMENT = New System.Windows.Forms.ComboBox()
        Me.FPS_CONTACT_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.CBX_CURRENCY = New System.Windows.Forms.ComboBox()
        Me.LBL_VAT = New System.Windows.Forms.Label()
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.CBX_VAT = New System.Windows.Forms.ComboBox()
        Me.TBX_CODE = New System.Windows.Forms.TextBox()
        Me.TBX_NAME = New System.Windows.Forms.TextBox()
        Me.TAB_SITE = New System.Windows.Forms.TabControl()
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
        Me.TAB_CONTACT = New System.Windows.Forms.TabPage()
        Me.FPS_CONTACT = New FarPoint.Win.Spread.FpSpread()
        Me.CTXMNU_CONTACT = New System.Windows.Forms.ContextMenu()
        Me.FPS_CONTACT_FILTRE = New FarPoint.Win.Spread.FpSpread()
        Me.FPS_CONTACT_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TAB_NOTE = New System.Windows.Forms.TabPage()
        Me.TBX_NOTE = New System.Windows.Forms.TextBox()
        Me.LBL_CODE = New System.Windows.Forms.Label()
        Me.LBL_NAME = New System.Windows.Forms.Label()
        Me.CHB_INVENTORY = New System.Windows.Forms.CheckBox()
        Me.CHB_EXTRACTION = New System.Windows.Forms.CheckBox()
        Me.CHB_VIRTUALSTORE = New System.Windows.Forms.CheckBox()
        Me.Timer_Contact = New System.Windows.Forms.Timer(Me.components)
        Me.tbx_owner = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.FPS_CONTACT_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_SITE.SuspendLayout()
        Me.TAB_MAIN_ADDRESS.SuspendLayout()
        CType(Me.PCT_MAIL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCT_WEB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_CONTACT.SuspendLayout()
        CType(Me.FPS_CONTACT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_CONTACT_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_CONTACT_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_NOTE.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuExtender1
        '
        Me.MenuExtender1.FocusColor2 = System.Drawing.Color.LightSteelBlue
        Me.MenuExtender1.FocusType = CType(1, VelveVik.MenuExtender.MenuDrawStyle)
        Me.MenuExtender1.MenuBarTextColor = System.Drawing.Color.Black
        Me.MenuExtender1.SideBarColor2 = System.Drawing.Color.Gainsboro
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
        resources.ApplyResources(Me.CTXMNU_CONTACT_DISPLAYALL, "CTXMNU_CONTACT_DISPLAYALL")
        Me.CTXMNU_CONTACT_DISPLAYALL.Index = 3
        Me.CTXMNU_CONTACT_DISPLAYALL.OwnerDraw = True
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
        'FPS_CONTACT_Sheet1
        '
        Me.FPS_CONTACT_Sheet1.Reset()
        Me.FPS_CONTACT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_CONTACT_Sheet1.SheetName = "Sheet1"
        Me.FPS_CONTACT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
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
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        resources.ApplyResources(Me.ErrorProvider, "ErrorProvider")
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
        'TAB_SITE
        '
        Me.TAB_SITE.AccessibleDescription = Nothing
        Me.TAB_SITE.AccessibleName = Nothing
        resources.ApplyResources(Me.TAB_SITE, "TAB_SITE")
        Me.TAB_SITE.BackgroundImage = Nothing
        Me.TAB_SITE.Controls.Add(Me.TAB_MAIN_ADDRESS)
        Me.TAB_SITE.Controls.Add(Me.TAB_CONTACT)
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
        CType(Me.FPS_CONTACT, System.Windows.Forms.Control).AccessibleDescription = Nothing
        CType(Me.FPS_CONTACT, System.Windows.Forms.Control).AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_CONTACT, "FPS_CONTACT")
        Me.FPS_CONTACT.BackgroundImage = Nothing
        Me.FPS_CONTACT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_CONTACT.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        CType(Me.FPS_CONTACT, System.Windows.Forms.Control).ContextMenu = Me.CTXMNU_CONTACT
        Me.ErrorProvider.SetError(Me.FPS_CONTACT, resources.GetString("FPS_CONTACT.Error"))
        Me.FPS_CONTACT.Font = Nothing
        Me.FPS_CONTACT.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.ErrorProvider.SetIconAlignment(Me.FPS_CONTACT, CType(resources.GetObject("FPS_CONTACT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_CONTACT, CType(resources.GetObject("FPS_CONTACT.IconPadding"), Integer))
        CType(Me.FPS_CONTACT, System.Windows.Forms.Control).Name = "FPS_CONTACT"
        Me.FPS_CONTACT.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FPS_CONTACT.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_CONTACT_Sheet1})
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_CONTACT.TextTipAppearance = TipAppearance1
        Me.FPS_CONTACT.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_CONTACT
        '
        Me.CTXMNU_CONTACT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_CONTACT_VIEW, Me.CTXMNU_CONTACT_NEW, Me.CTXMNU_CONTACT_DEL, Me.CTXMNU_CONTACT_DISPLAYALL})
        resources.ApplyResources(Me.CTXMNU_CONTACT, "CTXMNU_CONTACT")
        '
        'FPS_CONTACT_FILTRE
        '
        CType(Me.FPS_CONTACT_FILTRE, System.Windows.Forms.Control).AccessibleDescription = Nothing
        CType(Me.FPS_CONTACT_FILTRE, System.Windows.Forms.Control).AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_CONTACT_FILTRE, "FPS_CONTACT_FILTRE")
        Me.FPS_CONTACT_FILTRE.BackgroundImage = Nothing
        Me.FPS_CONTACT_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_CONTACT_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.ErrorProvider.SetError(Me.FPS_CONTACT_FILTRE, resources.GetString("FPS_CONTACT_FILTRE.Error"))
        Me.FPS_CONTACT_FILTRE.Font = Nothing
        Me.FPS_CONTACT_FILTRE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.ErrorProvider.SetIconAlignment(Me.FPS_CONTACT_FILTRE, CType(resources.GetObject("FPS_CONTACT_FILTRE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_CONTACT_FILTRE, CType(resources.GetObject("FPS_CONTACT_FILTRE.IconPadding"), Integer))
        CType(Me.FPS_CONTACT_FILTRE, System.Windows.Forms.Control).Name = "FPS_CONTACT_FILTRE"
        Me.FPS_CONTACT_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FPS_CONTACT_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_CONTACT_FILTRE_Sheet1})
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_CONTACT_FILTRE.TextTipAppearance = TipAppearance2
        Me.FPS_CONTACT_FILTRE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'FPS_CONTACT_FILTRE_Sheet1
        '
        Me.FPS_CONTACT_FILTRE_Sheet1.Reset()
        Me.FPS_CONTACT_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_CONTACT_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_CONTACT_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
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
        'CHB_INVENTORY
        '
        Me.CHB_INVENTORY.AccessibleDescription = Nothing
        Me.CHB_INVENTORY.AccessibleName = Nothing
        resources.ApplyResources(Me.CHB_INVENTORY, "CHB_INVENTORY")
        Me.CHB_INVENTORY.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.CHB_INVENTORY, resources.GetString("CHB_INVENTORY.Error"))
        Me.CHB_INVENTORY.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CHB_INVENTORY, CType(resources.GetObject("CHB_INVENTORY.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CHB_INVENTORY, CType(resources.GetObject("CHB_INVENTORY.IconPadding"), Integer))
        Me.CHB_INVENTORY.Name = "CHB_INVENTORY"
        '
        'CHB_EXTRACTION
        '
        Me.CHB_EXTRACTION.AccessibleDescription = Nothing
        Me.CHB_EXTRACTION.AccessibleName = Nothing
        resources.ApplyResources(Me.CHB_EXTRACTION, "CHB_EXTRACTION")
        Me.CHB_EXTRACTION.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.CHB_EXTRACTION, resources.GetString("CHB_EXTRACTION.Error"))
        Me.CHB_EXTRACTION.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CHB_EXTRACTION, CType(resources.GetObject("CHB_EXTRACTION.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CHB_EXTRACTION, CType(resources.GetObject("CHB_EXTRACTION.IconPadding"), Integer))
        Me.CHB_EXTRACTION.Name = "CHB_EXTRACTION"
        '
        'CHB_VIRTUALSTORE
        '
        Me.CHB_VIRTUALSTORE.AccessibleDescription = Nothing
        Me.CHB_VIRTUALSTORE.AccessibleName = Nothing
        resources.ApplyResources(Me.CHB_VIRTUALSTORE, "CHB_VIRTUALSTORE")
        Me.CHB_VIRTUALSTORE.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.CHB_VIRTUALSTORE, resources.GetString("CHB_VIRTUALSTORE.Error"))
        Me.CHB_VIRTUALSTORE.Font = Nothing
        Me.ErrorProvider.SetIconAlignment(Me.CHB_VIRTUALSTORE, CType(resources.GetObject("CHB_VIRTUALSTORE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CHB_VIRTUALSTORE, CType(resources.GetObject("CHB_VIRTUALSTORE.IconPadding"), Integer))
        Me.CHB_VIRTUALSTORE.Name = "CHB_VIRTUALSTORE"
        '
        'tbx_owner
        '
        Me.tbx_owner.AccessibleDescription = Nothing
        Me.tbx_owner.AccessibleName = Nothing
        resources.ApplyResources(Me.tbx_owner, "tbx_owner")
        Me.tbx_owner.BackColor = System.Drawing.Color.AliceBlue
        Me.tbx_owner.BackgroundImage = Nothing
        Me.ErrorProvider.SetError(Me.tbx_owner, resources.GetString("tbx_owner.Error"))
        Me.ErrorProvider.SetIconAlignment(Me.tbx_owner, CType(resources.GetObject("tbx_owner.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.tbx_owner, CType(resources.GetObject("tbx_owner.IconPadding"), Integer))
        Me.tbx_owner.Name = "tbx_owner"
        Me.tbx_owner.ReadOnly = True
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
        Me.PictureBox1.Image = My.Resources.Resources.avalabity_48
        Me.PictureBox1.ImageLocation = Nothing
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'FRM_Store
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.tbx_owner)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CHB_INVENTORY)
        Me.Controls.Add(Me.CHB_EXTRACTION)
        Me.Controls.Add(Me.CHB_VIRTUALSTORE)
        Me.Controls.Add(Me.CBX_CURRENCY)
        Me.Controls.Add(Me.CBX_VAT)
        Me.Controls.Add(Me.TBX_CODE)
        Me.Controls.Add(Me.TBX_NAME)
        Me.Controls.Add(Me.TAB_SITE)
        Me.Controls.Add(Me.LBL_CODE)
        Me.Controls.Add(Me.LBL_NAME)
        Me.Controls.Add(Me.LBL_CURRENCY)
        Me.Controls.Add(Me.LBL_DELAYPAYMENT)
        Me.Controls.Add(Me.CBX_DELAY_PAYMENT)
        Me.Controls.Add(Me.LBL_VAT)
        Me.Font = Nothing
        Me.Name = "FRM_Store"
        CType(Me.FPS_CONTACT_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_SITE.ResumeLayout(False)
        Me.TAB_MAIN_ADDRESS.ResumeLayout(False)
        Me.TAB_MAIN_ADDRESS.PerformLayout()
        CType(Me.PCT_MAIL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCT_WEB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_CONTACT.ResumeLayout(False)
        CType(Me.FPS_CONTACT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_CONTACT_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_CONTACT_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_NOTE.ResumeLayout(False)
        Me.TAB_NOTE.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents CTXMNU_CONTACT_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_CONTACT_NEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_CONTACT_DEL As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_CONTACT_DISPLAYALL As System.Windows.Forms.MenuItem
    Friend WithEvents LBL_CURRENCY As System.Windows.Forms.Label
    Friend WithEvents LBL_DELAYPAYMENT As System.Windows.Forms.Label
    Friend WithEvents CBX_DELAY_PAYMENT As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_CURRENCY As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_VAT As System.Windows.Forms.Label
    Public WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents CBX_VAT As System.Windows.Forms.ComboBox
    Friend WithEvents TBX_CODE As System.Windows.Forms.TextBox
    Friend WithEvents TBX_NAME As System.Windows.Forms.TextBox
    Friend WithEvents TAB_SITE As System.Windows.Forms.TabControl
    Friend WithEvents TAB_MAIN_ADDRESS As System.Windows.Forms.TabPage
    Friend WithEvents LBL_MAIN_STATE As System.Windows.Forms.Label
    Friend WithEvents TBX_MAIN_STATE As System.Windows.Forms.TextBox
    Friend WithEvents PCT_MAIL As System.Windows.Forms.PictureBox
    Friend WithEvents CBX_MAIN_COUNTRY As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_MAIN_ADDRESS As System.Windows.Forms.Label
    Friend WithEvents LBL_MAIN_ZC As System.Windows.Forms.Label
    Friend WithEvents LBL_MAIN_CITY As System.Windows.Forms.Label
    Friend WithEvents LBL_MAIN_COUNTRY As System.Windows.Forms.Label
    Friend WithEvents TBX_MAIN_ADDRESS_1 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_ZC As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_CITY As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_ADDRESS_2 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_ADDRESS_3 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_PHONE As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_FAX As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_MAIL As System.Windows.Forms.TextBox
    Friend WithEvents LBL_MAIN_PHONE As System.Windows.Forms.Label
    Friend WithEvents LBL_MAIN_FAX As System.Windows.Forms.Label
    Friend WithEvents LBL_MAIN_MAIL As System.Windows.Forms.Label
    Friend WithEvents LBL_MAIN_WEBSITE As System.Windows.Forms.Label
    Friend WithEvents TBX_MAIN_WEBSITE As System.Windows.Forms.TextBox
    Friend WithEvents PCT_WEB As System.Windows.Forms.PictureBox
    Friend WithEvents TAB_CONTACT As System.Windows.Forms.TabPage
    Friend WithEvents FPS_CONTACT As FarPoint.Win.Spread.FpSpread
    Friend WithEvents CTXMNU_CONTACT As System.Windows.Forms.ContextMenu
    Friend WithEvents FPS_CONTACT_FILTRE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents TAB_NOTE As System.Windows.Forms.TabPage
    Friend WithEvents TBX_NOTE As System.Windows.Forms.TextBox
    Friend WithEvents LBL_CODE As System.Windows.Forms.Label
    Friend WithEvents LBL_NAME As System.Windows.Forms.Label
    Friend WithEvents CHB_INVENTORY As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_EXTRACTION As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_VIRTUALSTORE As System.Windows.Forms.CheckBox
    Friend WithEvents Timer_Contact As System.Windows.Forms.Timer
    Friend WithEvents tbx_owner As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Private components As System.ComponentModel.IContainer
End Class
