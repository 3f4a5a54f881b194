Partial Class CTabRFQ
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CTabRFQ))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Me.TAB_RFQ = New System.Windows.Forms.TabControl()
        Me.TAB_MAIN = New System.Windows.Forms.TabPage()
        Me.BTN_Send = New System.Windows.Forms.Button()
        Me.GPB_GENERAL = New System.Windows.Forms.GroupBox()
        Me.TBX_TRAY = New System.Windows.Forms.TextBox()
        Me.BTN_TRAY = New System.Windows.Forms.Button()
        Me.LBL_TRAY = New System.Windows.Forms.Label()
        Me.TBX_NUMBER = New System.Windows.Forms.TextBox()
        Me.LBL_NUMBER = New System.Windows.Forms.Label()
        Me.TBX_VENDOR = New System.Windows.Forms.TextBox()
        Me.LBL_VENDOR = New System.Windows.Forms.Label()
        Me.TBX_SITE = New System.Windows.Forms.TextBox()
        Me.LBL_SITE = New System.Windows.Forms.Label()
        Me.DTP_DATE = New System.Windows.Forms.DateTimePicker()
        Me.LBL_DATE = New System.Windows.Forms.Label()
        Me.LBL_PRIORITYLEVEL = New System.Windows.Forms.Label()
        Me.CBX_PRIORITYLEVEL = New System.Windows.Forms.ComboBox()
        Me.TBX_VENDOR_REF = New System.Windows.Forms.TextBox()
        Me.LBL_VENDOR_REF = New System.Windows.Forms.Label()
        Me.LBL_USER = New System.Windows.Forms.Label()
        Me.TBX_USER = New System.Windows.Forms.TextBox()
        Me.DTP_DEADLINE = New System.Windows.Forms.DateTimePicker()
        Me.LBL_DEADLINE = New System.Windows.Forms.Label()
        Me.GPB_STATUS = New System.Windows.Forms.GroupBox()
        Me.LBL_STATUS = New System.Windows.Forms.Label()
        Me.TBX_STATUS = New System.Windows.Forms.TextBox()
        Me.TBX_VALIDATEDBY = New System.Windows.Forms.TextBox()
        Me.CHB_VALIDATED = New System.Windows.Forms.CheckBox()
        Me.CHB_WAITINGVALIDATION = New System.Windows.Forms.CheckBox()
        Me.TAB_CONTACT = New System.Windows.Forms.TabPage()
        Me.FPS_CONTACT = New FarPoint.Win.Spread.FpSpread()
        Me.CTXMNU_CONTACT = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_CONTACT_VIEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_CONTACT_ADD = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_CONTACT_REMOVE = New System.Windows.Forms.MenuItem()
        Me.FPS_CONTACT_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TAB_ADDRESS = New System.Windows.Forms.TabPage()
        Me.LBL_STATE = New System.Windows.Forms.Label()
        Me.TBX_STATE = New System.Windows.Forms.TextBox()
        Me.BTN_ADDRESS_SITE = New System.Windows.Forms.Button()
        Me.CBX_ADDRESS_COUNTRY = New System.Windows.Forms.ComboBox()
        Me.LBL_ADDRESS = New System.Windows.Forms.Label()
        Me.LBL_ZC = New System.Windows.Forms.Label()
        Me.LBL_CITY = New System.Windows.Forms.Label()
        Me.LBL_COUNTRY = New System.Windows.Forms.Label()
        Me.TBX_ADDRESS_1 = New System.Windows.Forms.TextBox()
        Me.TBX_ZC = New System.Windows.Forms.TextBox()
        Me.TBX_CITY = New System.Windows.Forms.TextBox()
        Me.TBX_ADDRESS_2 = New System.Windows.Forms.TextBox()
        Me.TBX_ADDRESS_3 = New System.Windows.Forms.TextBox()
        Me.TBX_PHONE = New System.Windows.Forms.TextBox()
        Me.TBX_FAX = New System.Windows.Forms.TextBox()
        Me.TBX_MAIL = New System.Windows.Forms.TextBox()
        Me.LBL_PHONE = New System.Windows.Forms.Label()
        Me.LBL_FAX = New System.Windows.Forms.Label()
        Me.LBL_MAIL = New System.Windows.Forms.Label()
        Me.LBL_ADDRESS_SITE = New System.Windows.Forms.Label()
        Me.TBX_ADDRESS_SITE = New System.Windows.Forms.TextBox()
        Me.TAB_COMMENT = New System.Windows.Forms.TabPage()
        Me.RTB_COMMENT = New System.Windows.Forms.RichTextBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.FPS_RFQ = New FarPoint.Win.Spread.FpSpread()
        Me.FPS_RFQ_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FPS_RFQ_Sheet2 = New FarPoint.Win.Spread.SheetView()
        Me.MenuExtender1 = New VelveVik.MenuExtender()
        Me.CTXMNU_RFQ_VIEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_RFQ_VIEW_PN = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_RFQ_VIEW_PO = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_COMMENT_ADD = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_COMMENT_REMOVE = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_KIT_VIEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_KIT_VIEW_PN = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_KIT_REMOVE = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_KIT_ADDVENDOR = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_RFQ_PNCOPY = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_RFQ = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_COMMENT = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_KIT = New System.Windows.Forms.ContextMenu()
        Me.ShowToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TAB_RFQ.SuspendLayout()
        Me.TAB_MAIN.SuspendLayout()
        Me.GPB_GENERAL.SuspendLayout()
        Me.GPB_STATUS.SuspendLayout()
        Me.TAB_CONTACT.SuspendLayout()
        CType(Me.FPS_CONTACT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_CONTACT_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_ADDRESS.SuspendLayout()
        Me.TAB_COMMENT.SuspendLayout()
        CType(Me.FPS_RFQ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_RFQ_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_RFQ_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TAB_RFQ
        '
        resources.ApplyResources(Me.TAB_RFQ, "TAB_RFQ")
        Me.TAB_RFQ.Controls.Add(Me.TAB_MAIN)
        Me.TAB_RFQ.Controls.Add(Me.TAB_CONTACT)
        Me.TAB_RFQ.Controls.Add(Me.TAB_ADDRESS)
        Me.TAB_RFQ.Controls.Add(Me.TAB_COMMENT)
        Me.TAB_RFQ.ImageList = Me.ImageList1
        Me.TAB_RFQ.Name = "TAB_RFQ"
        Me.TAB_RFQ.SelectedIndex = 0
        Me.TAB_RFQ.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'TAB_MAIN
        '
        Me.TAB_MAIN.Controls.Add(Me.BTN_Send)
        Me.TAB_MAIN.Controls.Add(Me.GPB_GENERAL)
        Me.TAB_MAIN.Controls.Add(Me.GPB_STATUS)
        resources.ApplyResources(Me.TAB_MAIN, "TAB_MAIN")
        Me.TAB_MAIN.Name = "TAB_MAIN"
        '
        'BTN_Send
        '
        resources.ApplyResources(Me.BTN_Send, "BTN_Send")
        Me.BTN_Send.Name = "BTN_Send"
        Me.BTN_Send.UseVisualStyleBackColor = True
        '
        'GPB_GENERAL
        '
        Me.GPB_GENERAL.Controls.Add(Me.TBX_TRAY)
        Me.GPB_GENERAL.Controls.Add(Me.BTN_TRAY)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_TRAY)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_NUMBER)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_NUMBER)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_VENDOR)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_VENDOR)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_SITE)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_SITE)
        Me.GPB_GENERAL.Controls.Add(Me.DTP_DATE)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_DATE)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_PRIORITYLEVEL)
        Me.GPB_GENERAL.Controls.Add(Me.CBX_PRIORITYLEVEL)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_VENDOR_REF)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_VENDOR_REF)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_USER)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_USER)
        Me.GPB_GENERAL.Controls.Add(Me.DTP_DEADLINE)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_DEADLINE)
        resources.ApplyResources(Me.GPB_GENERAL, "GPB_GENERAL")
        Me.GPB_GENERAL.Name = "GPB_GENERAL"
        Me.GPB_GENERAL.TabStop = False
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
        'TBX_VENDOR
        '
        Me.TBX_VENDOR.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.TBX_VENDOR, "TBX_VENDOR")
        Me.TBX_VENDOR.Name = "TBX_VENDOR"
        '
        'LBL_VENDOR
        '
        resources.ApplyResources(Me.LBL_VENDOR, "LBL_VENDOR")
        Me.LBL_VENDOR.Name = "LBL_VENDOR"
        '
        'TBX_SITE
        '
        resources.ApplyResources(Me.TBX_SITE, "TBX_SITE")
        Me.TBX_SITE.Name = "TBX_SITE"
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
        'DTP_DEADLINE
        '
        resources.ApplyResources(Me.DTP_DEADLINE, "DTP_DEADLINE")
        Me.DTP_DEADLINE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_DEADLINE.Name = "DTP_DEADLINE"
        '
        'LBL_DEADLINE
        '
        resources.ApplyResources(Me.LBL_DEADLINE, "LBL_DEADLINE")
        Me.LBL_DEADLINE.Name = "LBL_DEADLINE"
        '
        'GPB_STATUS
        '
        Me.GPB_STATUS.Controls.Add(Me.LBL_STATUS)
        Me.GPB_STATUS.Controls.Add(Me.TBX_STATUS)
        Me.GPB_STATUS.Controls.Add(Me.TBX_VALIDATEDBY)
        Me.GPB_STATUS.Controls.Add(Me.CHB_VALIDATED)
        Me.GPB_STATUS.Controls.Add(Me.CHB_WAITINGVALIDATION)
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
        'CHB_WAITINGVALIDATION
        '
        resources.ApplyResources(Me.CHB_WAITINGVALIDATION, "CHB_WAITINGVALIDATION")
        Me.CHB_WAITINGVALIDATION.Name = "CHB_WAITINGVALIDATION"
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
        Me.FPS_CONTACT.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_CONTACT.Name = "FPS_CONTACT"
        Me.FPS_CONTACT.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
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
        'TAB_ADDRESS
        '
        Me.TAB_ADDRESS.Controls.Add(Me.LBL_STATE)
        Me.TAB_ADDRESS.Controls.Add(Me.TBX_STATE)
        Me.TAB_ADDRESS.Controls.Add(Me.BTN_ADDRESS_SITE)
        Me.TAB_ADDRESS.Controls.Add(Me.CBX_ADDRESS_COUNTRY)
        Me.TAB_ADDRESS.Controls.Add(Me.LBL_ADDRESS)
        Me.TAB_ADDRESS.Controls.Add(Me.LBL_ZC)
        Me.TAB_ADDRESS.Controls.Add(Me.LBL_CITY)
        Me.TAB_ADDRESS.Controls.Add(Me.LBL_COUNTRY)
        Me.TAB_ADDRESS.Controls.Add(Me.TBX_ADDRESS_1)
        Me.TAB_ADDRESS.Controls.Add(Me.TBX_ZC)
        Me.TAB_ADDRESS.Controls.Add(Me.TBX_CITY)
        Me.TAB_ADDRESS.Controls.Add(Me.TBX_ADDRESS_2)
        Me.TAB_ADDRESS.Controls.Add(Me.TBX_ADDRESS_3)
        Me.TAB_ADDRESS.Controls.Add(Me.TBX_PHONE)
        Me.TAB_ADDRESS.Controls.Add(Me.TBX_FAX)
        Me.TAB_ADDRESS.Controls.Add(Me.TBX_MAIL)
        Me.TAB_ADDRESS.Controls.Add(Me.LBL_PHONE)
        Me.TAB_ADDRESS.Controls.Add(Me.LBL_FAX)
        Me.TAB_ADDRESS.Controls.Add(Me.LBL_MAIL)
        Me.TAB_ADDRESS.Controls.Add(Me.LBL_ADDRESS_SITE)
        Me.TAB_ADDRESS.Controls.Add(Me.TBX_ADDRESS_SITE)
        resources.ApplyResources(Me.TAB_ADDRESS, "TAB_ADDRESS")
        Me.TAB_ADDRESS.Name = "TAB_ADDRESS"
        '
        'LBL_STATE
        '
        resources.ApplyResources(Me.LBL_STATE, "LBL_STATE")
        Me.LBL_STATE.Name = "LBL_STATE"
        '
        'TBX_STATE
        '
        resources.ApplyResources(Me.TBX_STATE, "TBX_STATE")
        Me.TBX_STATE.Name = "TBX_STATE"
        '
        'BTN_ADDRESS_SITE
        '
        resources.ApplyResources(Me.BTN_ADDRESS_SITE, "BTN_ADDRESS_SITE")
        Me.BTN_ADDRESS_SITE.Name = "BTN_ADDRESS_SITE"
        '
        'CBX_ADDRESS_COUNTRY
        '
        Me.CBX_ADDRESS_COUNTRY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_ADDRESS_COUNTRY, "CBX_ADDRESS_COUNTRY")
        Me.CBX_ADDRESS_COUNTRY.Name = "CBX_ADDRESS_COUNTRY"
        '
        'LBL_ADDRESS
        '
        resources.ApplyResources(Me.LBL_ADDRESS, "LBL_ADDRESS")
        Me.LBL_ADDRESS.Name = "LBL_ADDRESS"
        '
        'LBL_ZC
        '
        resources.ApplyResources(Me.LBL_ZC, "LBL_ZC")
        Me.LBL_ZC.Name = "LBL_ZC"
        '
        'LBL_CITY
        '
        resources.ApplyResources(Me.LBL_CITY, "LBL_CITY")
        Me.LBL_CITY.Name = "LBL_CITY"
        '
        'LBL_COUNTRY
        '
        resources.ApplyResources(Me.LBL_COUNTRY, "LBL_COUNTRY")
        Me.LBL_COUNTRY.Name = "LBL_COUNTRY"
        '
        'TBX_ADDRESS_1
        '
        resources.ApplyResources(Me.TBX_ADDRESS_1, "TBX_ADDRESS_1")
        Me.TBX_ADDRESS_1.Name = "TBX_ADDRESS_1"
        '
        'TBX_ZC
        '
        resources.ApplyResources(Me.TBX_ZC, "TBX_ZC")
        Me.TBX_ZC.Name = "TBX_ZC"
        '
        'TBX_CITY
        '
        resources.ApplyResources(Me.TBX_CITY, "TBX_CITY")
        Me.TBX_CITY.Name = "TBX_CITY"
        '
        'TBX_ADDRESS_2
        '
        resources.ApplyResources(Me.TBX_ADDRESS_2, "TBX_ADDRESS_2")
        Me.TBX_ADDRESS_2.Name = "TBX_ADDRESS_2"
        '
        'TBX_ADDRESS_3
        '
        resources.ApplyResources(Me.TBX_ADDRESS_3, "TBX_ADDRESS_3")
        Me.TBX_ADDRESS_3.Name = "TBX_ADDRESS_3"
        '
        'TBX_PHONE
        '
        resources.ApplyResources(Me.TBX_PHONE, "TBX_PHONE")
        Me.TBX_PHONE.Name = "TBX_PHONE"
        '
        'TBX_FAX
        '
        resources.ApplyResources(Me.TBX_FAX, "TBX_FAX")
        Me.TBX_FAX.Name = "TBX_FAX"
        '
        'TBX_MAIL
        '
        resources.ApplyResources(Me.TBX_MAIL, "TBX_MAIL")
        Me.TBX_MAIL.Name = "TBX_MAIL"
        '
        'LBL_PHONE
        '
        resources.ApplyResources(Me.LBL_PHONE, "LBL_PHONE")
        Me.LBL_PHONE.Name = "LBL_PHONE"
        '
        'LBL_FAX
        '
        resources.ApplyResources(Me.LBL_FAX, "LBL_FAX")
        Me.LBL_FAX.Name = "LBL_FAX"
        '
        'LBL_MAIL
        '
        resources.ApplyResources(Me.LBL_MAIL, "LBL_MAIL")
        Me.LBL_MAIL.Name = "LBL_MAIL"
        '
        'LBL_ADDRESS_SITE
        '
        resources.ApplyResources(Me.LBL_ADDRESS_SITE, "LBL_ADDRESS_SITE")
        Me.LBL_ADDRESS_SITE.Name = "LBL_ADDRESS_SITE"
        '
        'TBX_ADDRESS_SITE
        '
        resources.ApplyResources(Me.TBX_ADDRESS_SITE, "TBX_ADDRESS_SITE")
        Me.TBX_ADDRESS_SITE.Name = "TBX_ADDRESS_SITE"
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
        'FPS_RFQ
        '
        resources.ApplyResources(Me.FPS_RFQ, "FPS_RFQ")
        Me.FPS_RFQ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FPS_RFQ.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_RFQ.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_RFQ.Name = "FPS_RFQ"
        Me.FPS_RFQ.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_RFQ.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_RFQ_Sheet1, Me.FPS_RFQ_Sheet2})
        Me.FPS_RFQ.TabStrip.ButtonPolicy = FarPoint.Win.Spread.TabStripButtonPolicy.AsNeeded
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_RFQ.TextTipAppearance = TipAppearance2
        Me.FPS_RFQ.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'FPS_RFQ_Sheet1
        '
        Me.FPS_RFQ_Sheet1.Reset()
        Me.FPS_RFQ_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_RFQ_Sheet1.RowCount = 0
        Me.FPS_RFQ_Sheet1.SheetName = "PN"
        Me.FPS_RFQ_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_RFQ_Sheet2
        '
        Me.FPS_RFQ_Sheet2.Reset()
        Me.FPS_RFQ_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_RFQ_Sheet2.RowCount = 0
        Me.FPS_RFQ_Sheet2.SheetName = "Comment"
        Me.FPS_RFQ_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'CTXMNU_RFQ_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RFQ_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_RFQ_VIEW, "CTXMNU_RFQ_VIEW")
        Me.CTXMNU_RFQ_VIEW.Index = 0
        Me.CTXMNU_RFQ_VIEW.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_RFQ_VIEW_PN, Me.CTXMNU_RFQ_VIEW_PO})
        Me.CTXMNU_RFQ_VIEW.OwnerDraw = True
        '
        'CTXMNU_RFQ_VIEW_PN
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RFQ_VIEW_PN, True)
        Me.MenuExtender1.SetImage(Me.CTXMNU_RFQ_VIEW_PN, CType(resources.GetObject("CTXMNU_RFQ_VIEW_PN.Image"), System.Drawing.Image))
        Me.CTXMNU_RFQ_VIEW_PN.Index = 0
        Me.CTXMNU_RFQ_VIEW_PN.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_RFQ_VIEW_PN, "CTXMNU_RFQ_VIEW_PN")
        '
        'CTXMNU_RFQ_VIEW_PO
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RFQ_VIEW_PO, True)
        Me.CTXMNU_RFQ_VIEW_PO.Index = 1
        Me.CTXMNU_RFQ_VIEW_PO.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_RFQ_VIEW_PO, "CTXMNU_RFQ_VIEW_PO")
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
        Me.CTXMNU_KIT_VIEW.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_KIT_VIEW_PN})
        Me.CTXMNU_KIT_VIEW.OwnerDraw = True
        '
        'CTXMNU_KIT_VIEW_PN
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_KIT_VIEW_PN, True)
        Me.CTXMNU_KIT_VIEW_PN.Index = 0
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
        'CTXMNU_KIT_ADDVENDOR
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_KIT_ADDVENDOR, True)
        resources.ApplyResources(Me.CTXMNU_KIT_ADDVENDOR, "CTXMNU_KIT_ADDVENDOR")
        Me.CTXMNU_KIT_ADDVENDOR.Index = 2
        Me.CTXMNU_KIT_ADDVENDOR.OwnerDraw = True
        '
        'CTXMNU_RFQ_PNCOPY
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RFQ_PNCOPY, True)
        Me.MenuExtender1.SetImage(Me.CTXMNU_RFQ_PNCOPY, CType(resources.GetObject("CTXMNU_RFQ_PNCOPY.Image"), System.Drawing.Image))
        Me.CTXMNU_RFQ_PNCOPY.Index = 1
        Me.CTXMNU_RFQ_PNCOPY.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_RFQ_PNCOPY, "CTXMNU_RFQ_PNCOPY")
        '
        'CTXMNU_RFQ
        '
        Me.CTXMNU_RFQ.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_RFQ_VIEW, Me.CTXMNU_RFQ_PNCOPY})
        '
        'CTXMNU_COMMENT
        '
        Me.CTXMNU_COMMENT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_COMMENT_ADD, Me.CTXMNU_COMMENT_REMOVE})
        '
        'CTXMNU_KIT
        '
        Me.CTXMNU_KIT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_KIT_VIEW, Me.CTXMNU_KIT_REMOVE, Me.CTXMNU_KIT_ADDVENDOR})
        '
        'ShowToolTip
        '
        Me.ShowToolTip.ShowAlways = True
        '
        'CTabRFQ
        '
        Me.Controls.Add(Me.TAB_RFQ)
        Me.Controls.Add(Me.FPS_RFQ)
        Me.Name = "CTabRFQ"
        resources.ApplyResources(Me, "$this")
        Me.TAB_RFQ.ResumeLayout(False)
        Me.TAB_MAIN.ResumeLayout(False)
        Me.GPB_GENERAL.ResumeLayout(False)
        Me.GPB_GENERAL.PerformLayout()
        Me.GPB_STATUS.ResumeLayout(False)
        Me.GPB_STATUS.PerformLayout()
        Me.TAB_CONTACT.ResumeLayout(False)
        CType(Me.FPS_CONTACT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_CONTACT_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_ADDRESS.ResumeLayout(False)
        Me.TAB_ADDRESS.PerformLayout()
        Me.TAB_COMMENT.ResumeLayout(False)
        CType(Me.FPS_RFQ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_RFQ_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_RFQ_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
