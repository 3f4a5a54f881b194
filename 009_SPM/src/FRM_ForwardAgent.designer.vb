Partial Class FRM_ForwardAgent
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_ForwardAgent))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance4 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Me.CBX_CURRENCY = New System.Windows.Forms.ComboBox
        Me.LBL_CURRENCY = New System.Windows.Forms.Label
        Me.LBL_RELIABILITY = New System.Windows.Forms.Label
        Me.TBX_CODE = New System.Windows.Forms.TextBox
        Me.TBX_NAME = New System.Windows.Forms.TextBox
        Me.LBL_DELAYPAYMENT = New System.Windows.Forms.Label
        Me.LBL_CODE = New System.Windows.Forms.Label
        Me.LBL_NAME = New System.Windows.Forms.Label
        Me.CBX_RELIABILITY = New System.Windows.Forms.ComboBox
        Me.CBX_VAT = New System.Windows.Forms.ComboBox
        Me.CBX_DELAY_PAYMENT = New System.Windows.Forms.ComboBox
        Me.TAB_ADDRESS = New System.Windows.Forms.TabControl
        Me.TAB_MAIN_ADDRESS = New System.Windows.Forms.TabPage
        Me.LBL_MAIN_STATE = New System.Windows.Forms.Label
        Me.TBX_MAIN_STATE = New System.Windows.Forms.TextBox
        Me.PCT_MAIL = New System.Windows.Forms.PictureBox
        Me.PCT_WEB = New System.Windows.Forms.PictureBox
        Me.CBX_MAIN_ADDRESS_COUNTRY = New System.Windows.Forms.ComboBox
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
        Me.TAB_SITE_ADDRESS = New System.Windows.Forms.TabPage
        Me.FPS_SITE_ADDRESS = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_SITE = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_SITE_VIEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_SITE_NEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_SITE_DEL = New System.Windows.Forms.MenuItem
        Me.CTXMNU_SITE_DISPLAYALL = New System.Windows.Forms.MenuItem
        Me.CTXMNU_SITE_CREATEFROM = New System.Windows.Forms.MenuItem
        Me.FPS_SITE_ADDRESS_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.FPS_SITE_ADDRESS_FILTRE = New FarPoint.Win.Spread.FpSpread
        Me.FPS_SITE_ADDRESS_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView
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
        Me.TAB_NOTE = New System.Windows.Forms.TabPage
        Me.TBX_NOTE = New System.Windows.Forms.TextBox
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.LBL_VAT = New System.Windows.Forms.Label
        Me.MenuExtender1 = New VelveVik.MenuExtender
        Me.Timer_Site = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Contact = New System.Windows.Forms.Timer(Me.components)
        Me.TAB_ADDRESS.SuspendLayout()
        Me.TAB_MAIN_ADDRESS.SuspendLayout()
        CType(Me.PCT_MAIL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCT_WEB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_SITE_ADDRESS.SuspendLayout()
        CType(Me.FPS_SITE_ADDRESS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_SITE_ADDRESS_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_SITE_ADDRESS_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_SITE_ADDRESS_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_CONTACT.SuspendLayout()
        CType(Me.FPS_CONTACT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_CONTACT_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_CONTACT_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_CONTACT_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_NOTE.SuspendLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'LBL_RELIABILITY
        '
        resources.ApplyResources(Me.LBL_RELIABILITY, "LBL_RELIABILITY")
        Me.LBL_RELIABILITY.Name = "LBL_RELIABILITY"
        '
        'TBX_CODE
        '
        Me.TBX_CODE.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.TBX_CODE, "TBX_CODE")
        Me.TBX_CODE.Name = "TBX_CODE"
        '
        'TBX_NAME
        '
        resources.ApplyResources(Me.TBX_NAME, "TBX_NAME")
        Me.TBX_NAME.BackColor = System.Drawing.Color.AliceBlue
        Me.TBX_NAME.Name = "TBX_NAME"
        '
        'LBL_DELAYPAYMENT
        '
        resources.ApplyResources(Me.LBL_DELAYPAYMENT, "LBL_DELAYPAYMENT")
        Me.LBL_DELAYPAYMENT.Name = "LBL_DELAYPAYMENT"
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
        'CBX_RELIABILITY
        '
        resources.ApplyResources(Me.CBX_RELIABILITY, "CBX_RELIABILITY")
        Me.CBX_RELIABILITY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_RELIABILITY.Name = "CBX_RELIABILITY"
        '
        'CBX_VAT
        '
        resources.ApplyResources(Me.CBX_VAT, "CBX_VAT")
        Me.CBX_VAT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_VAT.Name = "CBX_VAT"
        '
        'CBX_DELAY_PAYMENT
        '
        resources.ApplyResources(Me.CBX_DELAY_PAYMENT, "CBX_DELAY_PAYMENT")
        Me.CBX_DELAY_PAYMENT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_DELAY_PAYMENT.Name = "CBX_DELAY_PAYMENT"
        '
        'TAB_ADDRESS
        '
        resources.ApplyResources(Me.TAB_ADDRESS, "TAB_ADDRESS")
        Me.TAB_ADDRESS.Controls.Add(Me.TAB_MAIN_ADDRESS)
        Me.TAB_ADDRESS.Controls.Add(Me.TAB_SITE_ADDRESS)
        Me.TAB_ADDRESS.Controls.Add(Me.TAB_CONTACT)
        Me.TAB_ADDRESS.Controls.Add(Me.TAB_NOTE)
        Me.TAB_ADDRESS.Name = "TAB_ADDRESS"
        Me.TAB_ADDRESS.SelectedIndex = 0
        Me.TAB_ADDRESS.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'TAB_MAIN_ADDRESS
        '
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.LBL_MAIN_STATE)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.TBX_MAIN_STATE)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.PCT_MAIL)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.PCT_WEB)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.CBX_MAIN_ADDRESS_COUNTRY)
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
        resources.ApplyResources(Me.TAB_MAIN_ADDRESS, "TAB_MAIN_ADDRESS")
        Me.TAB_MAIN_ADDRESS.Name = "TAB_MAIN_ADDRESS"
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
        'PCT_WEB
        '
        Me.PCT_WEB.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_WEB, "PCT_WEB")
        Me.PCT_WEB.Name = "PCT_WEB"
        Me.PCT_WEB.TabStop = False
        Me.PCT_WEB.Tag = "Web"
        '
        'CBX_MAIN_ADDRESS_COUNTRY
        '
        Me.CBX_MAIN_ADDRESS_COUNTRY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_MAIN_ADDRESS_COUNTRY, "CBX_MAIN_ADDRESS_COUNTRY")
        Me.CBX_MAIN_ADDRESS_COUNTRY.Name = "CBX_MAIN_ADDRESS_COUNTRY"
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
        'TAB_SITE_ADDRESS
        '
        Me.TAB_SITE_ADDRESS.Controls.Add(Me.FPS_SITE_ADDRESS)
        Me.TAB_SITE_ADDRESS.Controls.Add(Me.FPS_SITE_ADDRESS_FILTRE)
        resources.ApplyResources(Me.TAB_SITE_ADDRESS, "TAB_SITE_ADDRESS")
        Me.TAB_SITE_ADDRESS.Name = "TAB_SITE_ADDRESS"
        '
        'FPS_SITE_ADDRESS
        '
        Me.FPS_SITE_ADDRESS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_SITE_ADDRESS.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_SITE_ADDRESS.ContextMenu = Me.CTXMNU_SITE
        resources.ApplyResources(Me.FPS_SITE_ADDRESS, "FPS_SITE_ADDRESS")
        Me.FPS_SITE_ADDRESS.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_SITE_ADDRESS.Name = "FPS_SITE_ADDRESS"
        Me.FPS_SITE_ADDRESS.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_SITE_ADDRESS.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_SITE_ADDRESS_Sheet1})
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_SITE_ADDRESS.TextTipAppearance = TipAppearance1
        Me.FPS_SITE_ADDRESS.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_SITE
        '
        Me.CTXMNU_SITE.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_SITE_VIEW, Me.CTXMNU_SITE_NEW, Me.CTXMNU_SITE_DEL, Me.CTXMNU_SITE_DISPLAYALL, Me.CTXMNU_SITE_CREATEFROM})
        '
        'CTXMNU_SITE_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_SITE_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_SITE_VIEW, "CTXMNU_SITE_VIEW")
        Me.CTXMNU_SITE_VIEW.Index = 0
        Me.CTXMNU_SITE_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_SITE_VIEW, "View")
        '
        'CTXMNU_SITE_NEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_SITE_NEW, True)
        resources.ApplyResources(Me.CTXMNU_SITE_NEW, "CTXMNU_SITE_NEW")
        Me.CTXMNU_SITE_NEW.Index = 1
        Me.CTXMNU_SITE_NEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_SITE_NEW, "New")
        '
        'CTXMNU_SITE_DEL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_SITE_DEL, True)
        resources.ApplyResources(Me.CTXMNU_SITE_DEL, "CTXMNU_SITE_DEL")
        Me.CTXMNU_SITE_DEL.Index = 2
        Me.CTXMNU_SITE_DEL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_SITE_DEL, "Delete")
        '
        'CTXMNU_SITE_DISPLAYALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_SITE_DISPLAYALL, True)
        Me.CTXMNU_SITE_DISPLAYALL.Index = 3
        Me.CTXMNU_SITE_DISPLAYALL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_SITE_DISPLAYALL, Nothing)
        resources.ApplyResources(Me.CTXMNU_SITE_DISPLAYALL, "CTXMNU_SITE_DISPLAYALL")
        '
        'CTXMNU_SITE_CREATEFROM
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_SITE_CREATEFROM, True)
        resources.ApplyResources(Me.CTXMNU_SITE_CREATEFROM, "CTXMNU_SITE_CREATEFROM")
        Me.CTXMNU_SITE_CREATEFROM.Index = 4
        Me.CTXMNU_SITE_CREATEFROM.OwnerDraw = True
        '
        'FPS_SITE_ADDRESS_Sheet1
        '
        Me.FPS_SITE_ADDRESS_Sheet1.Reset()
        Me.FPS_SITE_ADDRESS_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_SITE_ADDRESS_Sheet1.SheetName = "Sheet1"
        Me.FPS_SITE_ADDRESS_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_SITE_ADDRESS_FILTRE
        '
        Me.FPS_SITE_ADDRESS_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_SITE_ADDRESS_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        resources.ApplyResources(Me.FPS_SITE_ADDRESS_FILTRE, "FPS_SITE_ADDRESS_FILTRE")
        Me.FPS_SITE_ADDRESS_FILTRE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_SITE_ADDRESS_FILTRE.Name = "FPS_SITE_ADDRESS_FILTRE"
        Me.FPS_SITE_ADDRESS_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_SITE_ADDRESS_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_SITE_ADDRESS_FILTRE_Sheet1})
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_SITE_ADDRESS_FILTRE.TextTipAppearance = TipAppearance2
        Me.FPS_SITE_ADDRESS_FILTRE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'FPS_SITE_ADDRESS_FILTRE_Sheet1
        '
        Me.FPS_SITE_ADDRESS_FILTRE_Sheet1.Reset()
        Me.FPS_SITE_ADDRESS_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_SITE_ADDRESS_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_SITE_ADDRESS_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_CONTACT
        '
        Me.TAB_CONTACT.Controls.Add(Me.FPS_CONTACT)
        Me.TAB_CONTACT.Controls.Add(Me.FPS_CONTACT_FILTRE)
        resources.ApplyResources(Me.TAB_CONTACT, "TAB_CONTACT")
        Me.TAB_CONTACT.Name = "TAB_CONTACT"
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
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_CONTACT.TextTipAppearance = TipAppearance3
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
        Me.MenuExtender1.SetTag(Me.CTXMNU_CONTACT_DISPLAYALL, Nothing)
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
        Me.FPS_CONTACT_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        resources.ApplyResources(Me.FPS_CONTACT_FILTRE, "FPS_CONTACT_FILTRE")
        Me.FPS_CONTACT_FILTRE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_CONTACT_FILTRE.Name = "FPS_CONTACT_FILTRE"
        Me.FPS_CONTACT_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_CONTACT_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_CONTACT_FILTRE_Sheet1})
        TipAppearance4.BackColor = System.Drawing.SystemColors.Info
        TipAppearance4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_CONTACT_FILTRE.TextTipAppearance = TipAppearance4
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
        Me.TAB_NOTE.Controls.Add(Me.TBX_NOTE)
        resources.ApplyResources(Me.TAB_NOTE, "TAB_NOTE")
        Me.TAB_NOTE.Name = "TAB_NOTE"
        '
        'TBX_NOTE
        '
        resources.ApplyResources(Me.TBX_NOTE, "TBX_NOTE")
        Me.TBX_NOTE.Name = "TBX_NOTE"
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        resources.ApplyResources(Me.ErrorProvider, "ErrorProvider")
        '
        'LBL_VAT
        '
        resources.ApplyResources(Me.LBL_VAT, "LBL_VAT")
        Me.LBL_VAT.Name = "LBL_VAT"
        '
        'MenuExtender1
        '
        Me.MenuExtender1.FocusColor2 = System.Drawing.Color.LightSteelBlue
        Me.MenuExtender1.FocusType = CType(1, VelveVik.MenuExtender.MenuDrawStyle)
        Me.MenuExtender1.MenuBarTextColor = System.Drawing.Color.Black
        Me.MenuExtender1.SideBarColor2 = System.Drawing.Color.Gainsboro
        '
        'FRM_ForwardAgent
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TAB_ADDRESS)
        Me.Controls.Add(Me.LBL_DELAYPAYMENT)
        Me.Controls.Add(Me.LBL_CODE)
        Me.Controls.Add(Me.LBL_NAME)
        Me.Controls.Add(Me.CBX_RELIABILITY)
        Me.Controls.Add(Me.CBX_VAT)
        Me.Controls.Add(Me.CBX_DELAY_PAYMENT)
        Me.Controls.Add(Me.CBX_CURRENCY)
        Me.Controls.Add(Me.LBL_CURRENCY)
        Me.Controls.Add(Me.LBL_RELIABILITY)
        Me.Controls.Add(Me.TBX_CODE)
        Me.Controls.Add(Me.TBX_NAME)
        Me.Controls.Add(Me.LBL_VAT)
        Me.Name = "FRM_ForwardAgent"
        Me.TAB_ADDRESS.ResumeLayout(False)
        Me.TAB_MAIN_ADDRESS.ResumeLayout(False)
        Me.TAB_MAIN_ADDRESS.PerformLayout()
        CType(Me.PCT_MAIL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCT_WEB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_SITE_ADDRESS.ResumeLayout(False)
        CType(Me.FPS_SITE_ADDRESS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_SITE_ADDRESS_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_SITE_ADDRESS_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_SITE_ADDRESS_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_CONTACT.ResumeLayout(False)
        CType(Me.FPS_CONTACT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_CONTACT_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_CONTACT_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_CONTACT_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_NOTE.ResumeLayout(False)
        Me.TAB_NOTE.PerformLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CBX_CURRENCY As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_DELAY_PAYMENT As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_MAIN_ADDRESS_COUNTRY As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_RELIABILITY As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_VAT As System.Windows.Forms.ComboBox
    Friend WithEvents CTXMNU_CONTACT As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_CONTACT_DISPLAYALL As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_SITE As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_SITE_DISPLAYALL As System.Windows.Forms.MenuItem
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents LBL_CODE As System.Windows.Forms.Label
    Friend WithEvents LBL_CURRENCY As System.Windows.Forms.Label
    Friend WithEvents LBL_DELAYPAYMENT As System.Windows.Forms.Label
    Friend WithEvents LBL_MAIN_ADDRESS As System.Windows.Forms.Label
    Friend WithEvents LBL_MAIN_CITY As System.Windows.Forms.Label
    Friend WithEvents LBL_MAIN_COUNTRY As System.Windows.Forms.Label
    Friend WithEvents LBL_MAIN_FAX As System.Windows.Forms.Label
    Friend WithEvents LBL_MAIN_MAIL As System.Windows.Forms.Label
    Friend WithEvents LBL_MAIN_PHONE As System.Windows.Forms.Label
    Friend WithEvents LBL_MAIN_STATE As System.Windows.Forms.Label
    Friend WithEvents LBL_MAIN_WEBSITE As System.Windows.Forms.Label
    Friend WithEvents LBL_MAIN_ZC As System.Windows.Forms.Label
    Friend WithEvents LBL_NAME As System.Windows.Forms.Label
    Friend WithEvents LBL_RELIABILITY As System.Windows.Forms.Label
    Friend WithEvents LBL_VAT As System.Windows.Forms.Label
    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents PCT_MAIL As System.Windows.Forms.PictureBox
    Friend WithEvents PCT_WEB As System.Windows.Forms.PictureBox
    Friend WithEvents TAB_ADDRESS As System.Windows.Forms.TabControl
    Friend WithEvents TAB_CONTACT As System.Windows.Forms.TabPage
    Friend WithEvents TAB_MAIN_ADDRESS As System.Windows.Forms.TabPage
    Friend WithEvents TAB_NOTE As System.Windows.Forms.TabPage
    Friend WithEvents TAB_SITE_ADDRESS As System.Windows.Forms.TabPage
    Friend WithEvents TBX_MAIN_ADDRESS_1 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_ADDRESS_2 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_ADDRESS_3 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_CITY As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_FAX As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_MAIL As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_PHONE As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_STATE As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_WEBSITE As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIN_ZC As System.Windows.Forms.TextBox
    Friend WithEvents TBX_NOTE As System.Windows.Forms.TextBox
    Friend WithEvents Timer_Contact As System.Windows.Forms.Timer
    Friend WithEvents Timer_Site As System.Windows.Forms.Timer
    Private components As System.ComponentModel.IContainer
End Class
