Partial Class FRM_VendorInvoice
    Inherits System.Windows.Forms.Form


    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_VendorInvoice))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance4 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Me.TAB_MAIN = New System.Windows.Forms.TabControl()
        Me.TAB_GENERAL = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BTN_CreditNote = New System.Windows.Forms.Button()
        Me.LBL_Linked = New System.Windows.Forms.Label()
        Me.TBX_Linked = New System.Windows.Forms.TextBox()
        Me.GPB_STATUS = New System.Windows.Forms.GroupBox()
        Me.LBL_STATUS = New System.Windows.Forms.Label()
        Me.TBX_STATUS = New System.Windows.Forms.TextBox()
        Me.CHB_WAITINGVALIDATION = New System.Windows.Forms.CheckBox()
        Me.CHB_VALIDATED = New System.Windows.Forms.CheckBox()
        Me.TBX_VALIDATEDBY = New System.Windows.Forms.TextBox()
        Me.GPB_GENERAL = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbx_typefacture = New System.Windows.Forms.ComboBox()
        Me.Bind_TypeFacture = New System.Windows.Forms.BindingSource(Me.components)
        Me.TBX_VENDOR = New SPM_Core.CacheTools.Tiers.TextBoxTiers()
        Me.LBL_VENDOR = New System.Windows.Forms.Label()
        Me.TBX_TRAY = New System.Windows.Forms.TextBox()
        Me.BTN_TRAY = New System.Windows.Forms.Button()
        Me.LBL_TRAY = New System.Windows.Forms.Label()
        Me.TBX_NUMBER = New System.Windows.Forms.TextBox()
        Me.CBX_CURRENCY = New System.Windows.Forms.ComboBox()
        Me.BTN_NUMBER = New System.Windows.Forms.Button()
        Me.LBL_DATE = New System.Windows.Forms.Label()
        Me.DTP_DATE = New System.Windows.Forms.DateTimePicker()
        Me.LBL_NUMBER = New System.Windows.Forms.Label()
        Me.TBX_USER = New System.Windows.Forms.TextBox()
        Me.LBL_USER = New System.Windows.Forms.Label()
        Me.LBL_CURRENCY = New System.Windows.Forms.Label()
        Me.TBX_VENDORREF = New System.Windows.Forms.TextBox()
        Me.LBL_VENDORREF = New System.Windows.Forms.Label()
        Me.LBL_DATEOFPAYMENT = New System.Windows.Forms.Label()
        Me.DTP_DATEOFPAYMENT = New System.Windows.Forms.DateTimePicker()
        Me.LBL_STARTINGDATE = New System.Windows.Forms.Label()
        Me.DTP_STARTINGDATE = New System.Windows.Forms.DateTimePicker()
        Me.CBX_SITE = New System.Windows.Forms.ComboBox()
        Me.LBL_OUTLET = New System.Windows.Forms.Label()
        Me.TAB_ORDERS = New System.Windows.Forms.TabPage()
        Me.FPS_ORDERS = New FarPoint.Win.Spread.FpSpread()
        Me.CTXMNU_ORDER = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_ORDER_VIEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_ORDER_ADD = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_ORDER_REMOVE = New System.Windows.Forms.MenuItem()
        Me.FPS_ORDERS_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TAB_PAYMENT = New System.Windows.Forms.TabPage()
        Me.FPS_PAYMENT = New FarPoint.Win.Spread.FpSpread()
        Me.CTXMNU_PAYMENT = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_PAYMENT_ADD = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_PAYMENT_REMOVE = New System.Windows.Forms.MenuItem()
        Me.FPS_PAYMENT_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TAB_NOTE = New System.Windows.Forms.TabPage()
        Me.RTB_NOTE = New System.Windows.Forms.RichTextBox()
        Me.CTXMNU_COMMENT = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_COMMENT_ADD = New System.Windows.Forms.MenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.FPS_INVOICE = New FarPoint.Win.Spread.FpSpread()
        Me.CTXMNU_INVOICE = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_INVOICE_VIEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_INVOICE_VIEW_PN = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_INVOICE_ADD = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_INVOICE_DUPLICATE = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_INVOICE_REMOVE = New System.Windows.Forms.MenuItem()
        Me.FPS_INVOICE_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FPS_COSTS = New FarPoint.Win.Spread.FpSpread()
        Me.CTXMNU_COSTS = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_COSTS_ADD = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_COSTS_REMOVE = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_COSTS_ALLOCATE = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_COSTS_REMOVEALLOCATION = New System.Windows.Forms.MenuItem()
        Me.FPS_COSTS_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TBX_TOTALAMOUNT_ET = New System.Windows.Forms.TextBox()
        Me.LBL_TOTALAMOUNT_ET = New System.Windows.Forms.Label()
        Me.TBX_TOTALPAID_ET = New System.Windows.Forms.TextBox()
        Me.LBL_TOTALPAID_ET = New System.Windows.Forms.Label()
        Me.TBX_DUETOTAL_ET = New System.Windows.Forms.TextBox()
        Me.LBL_DUETOTAL_ET = New System.Windows.Forms.Label()
        Me.TBX_DUETOTAL_IT = New System.Windows.Forms.TextBox()
        Me.LBL_DUETOTAL_IT = New System.Windows.Forms.Label()
        Me.TBX_TOTALPAID_IT = New System.Windows.Forms.TextBox()
        Me.LBL_TOTALPAID_IT = New System.Windows.Forms.Label()
        Me.TBX_TOTALAMOUNT_IT = New System.Windows.Forms.TextBox()
        Me.LBL_TOTALAMOUNT_IT = New System.Windows.Forms.Label()
        Me.LBL_TOTALAMOUNT_ET_CURRENCY = New System.Windows.Forms.Label()
        Me.LBL_TOTALPAID_ET_CURRENCY = New System.Windows.Forms.Label()
        Me.LBL_DUETOTAL_ET_CURRENCY = New System.Windows.Forms.Label()
        Me.LBL_DUETOTAL_IT_CURRENCY = New System.Windows.Forms.Label()
        Me.LBL_TOTALPAID_IT_CURRENCY = New System.Windows.Forms.Label()
        Me.LBL_TOTALAMOUNT_IT_CURRENCY = New System.Windows.Forms.Label()
        Me.CBX_VAT = New System.Windows.Forms.ComboBox()
        Me.LBL_VAT = New System.Windows.Forms.Label()
        Me.MenuExtender1 = New VelveVik.MenuExtender()
        Me.CBX_PAYMENTMODE = New System.Windows.Forms.ComboBox()
        Me.LBL_PAYMENTMODE = New System.Windows.Forms.Label()
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.CBX_DELAY_PAYMENT = New System.Windows.Forms.ComboBox()
        Me.LBL_DELAY_PAYEMENT = New System.Windows.Forms.Label()
        Me.ShowToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TAB_MAIN.SuspendLayout()
        Me.TAB_GENERAL.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GPB_STATUS.SuspendLayout()
        Me.GPB_GENERAL.SuspendLayout()
        CType(Me.Bind_TypeFacture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_ORDERS.SuspendLayout()
        CType(Me.FPS_ORDERS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_ORDERS_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_PAYMENT.SuspendLayout()
        CType(Me.FPS_PAYMENT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PAYMENT_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_NOTE.SuspendLayout()
        CType(Me.FPS_INVOICE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_INVOICE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_COSTS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_COSTS_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TAB_MAIN
        '
        resources.ApplyResources(Me.TAB_MAIN, "TAB_MAIN")
        Me.TAB_MAIN.Controls.Add(Me.TAB_GENERAL)
        Me.TAB_MAIN.Controls.Add(Me.TAB_ORDERS)
        Me.TAB_MAIN.Controls.Add(Me.TAB_PAYMENT)
        Me.TAB_MAIN.Controls.Add(Me.TAB_NOTE)
        Me.TAB_MAIN.ImageList = Me.ImageList1
        Me.TAB_MAIN.Name = "TAB_MAIN"
        Me.TAB_MAIN.SelectedIndex = 0
        Me.TAB_MAIN.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'TAB_GENERAL
        '
        Me.TAB_GENERAL.Controls.Add(Me.GroupBox1)
        Me.TAB_GENERAL.Controls.Add(Me.GPB_STATUS)
        Me.TAB_GENERAL.Controls.Add(Me.GPB_GENERAL)
        resources.ApplyResources(Me.TAB_GENERAL, "TAB_GENERAL")
        Me.TAB_GENERAL.Name = "TAB_GENERAL"
        Me.TAB_GENERAL.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BTN_CreditNote)
        Me.GroupBox1.Controls.Add(Me.LBL_Linked)
        Me.GroupBox1.Controls.Add(Me.TBX_Linked)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'BTN_CreditNote
        '
        resources.ApplyResources(Me.BTN_CreditNote, "BTN_CreditNote")
        Me.BTN_CreditNote.Name = "BTN_CreditNote"
        '
        'LBL_Linked
        '
        resources.ApplyResources(Me.LBL_Linked, "LBL_Linked")
        Me.LBL_Linked.Name = "LBL_Linked"
        '
        'TBX_Linked
        '
        Me.TBX_Linked.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.TBX_Linked, "TBX_Linked")
        Me.TBX_Linked.Name = "TBX_Linked"
        Me.TBX_Linked.ReadOnly = True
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
        Me.GPB_GENERAL.Controls.Add(Me.Label2)
        Me.GPB_GENERAL.Controls.Add(Me.cbx_typefacture)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_VENDOR)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_VENDOR)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_TRAY)
        Me.GPB_GENERAL.Controls.Add(Me.BTN_TRAY)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_TRAY)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_NUMBER)
        Me.GPB_GENERAL.Controls.Add(Me.CBX_CURRENCY)
        Me.GPB_GENERAL.Controls.Add(Me.BTN_NUMBER)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_DATE)
        Me.GPB_GENERAL.Controls.Add(Me.DTP_DATE)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_NUMBER)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_USER)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_USER)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_CURRENCY)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_VENDORREF)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_VENDORREF)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_DATEOFPAYMENT)
        Me.GPB_GENERAL.Controls.Add(Me.DTP_DATEOFPAYMENT)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_STARTINGDATE)
        Me.GPB_GENERAL.Controls.Add(Me.DTP_STARTINGDATE)
        Me.GPB_GENERAL.Controls.Add(Me.CBX_SITE)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_OUTLET)
        resources.ApplyResources(Me.GPB_GENERAL, "GPB_GENERAL")
        Me.GPB_GENERAL.Name = "GPB_GENERAL"
        Me.GPB_GENERAL.TabStop = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cbx_typefacture
        '
        Me.cbx_typefacture.DataSource = Me.Bind_TypeFacture
        Me.cbx_typefacture.DisplayMember = "NOM"
        Me.cbx_typefacture.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_typefacture.FormattingEnabled = True
        resources.ApplyResources(Me.cbx_typefacture, "cbx_typefacture")
        Me.cbx_typefacture.Name = "cbx_typefacture"
        Me.cbx_typefacture.ValueMember = "ID"
        '
        'Bind_TypeFacture
        '
        Me.Bind_TypeFacture.DataMember = "TypesFactureRO"
        '
        'TBX_VENDOR
        '
        resources.ApplyResources(Me.TBX_VENDOR, "TBX_VENDOR")
        Me.TBX_VENDOR.Name = "TBX_VENDOR"
        Me.TBX_VENDOR.TypeDeTiers = TalvoVia.RSCache.typeCacheTiers.TiersFournisseurs
        '
        'LBL_VENDOR
        '
        resources.ApplyResources(Me.LBL_VENDOR, "LBL_VENDOR")
        Me.LBL_VENDOR.Name = "LBL_VENDOR"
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
        'CBX_CURRENCY
        '
        Me.CBX_CURRENCY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_CURRENCY, "CBX_CURRENCY")
        Me.CBX_CURRENCY.Name = "CBX_CURRENCY"
        '
        'BTN_NUMBER
        '
        resources.ApplyResources(Me.BTN_NUMBER, "BTN_NUMBER")
        Me.BTN_NUMBER.Name = "BTN_NUMBER"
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
        'LBL_NUMBER
        '
        resources.ApplyResources(Me.LBL_NUMBER, "LBL_NUMBER")
        Me.LBL_NUMBER.Name = "LBL_NUMBER"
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
        'LBL_CURRENCY
        '
        resources.ApplyResources(Me.LBL_CURRENCY, "LBL_CURRENCY")
        Me.LBL_CURRENCY.Name = "LBL_CURRENCY"
        '
        'TBX_VENDORREF
        '
        resources.ApplyResources(Me.TBX_VENDORREF, "TBX_VENDORREF")
        Me.TBX_VENDORREF.Name = "TBX_VENDORREF"
        '
        'LBL_VENDORREF
        '
        resources.ApplyResources(Me.LBL_VENDORREF, "LBL_VENDORREF")
        Me.LBL_VENDORREF.Name = "LBL_VENDORREF"
        '
        'LBL_DATEOFPAYMENT
        '
        resources.ApplyResources(Me.LBL_DATEOFPAYMENT, "LBL_DATEOFPAYMENT")
        Me.LBL_DATEOFPAYMENT.Name = "LBL_DATEOFPAYMENT"
        '
        'DTP_DATEOFPAYMENT
        '
        resources.ApplyResources(Me.DTP_DATEOFPAYMENT, "DTP_DATEOFPAYMENT")
        Me.DTP_DATEOFPAYMENT.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_DATEOFPAYMENT.Name = "DTP_DATEOFPAYMENT"
        '
        'LBL_STARTINGDATE
        '
        resources.ApplyResources(Me.LBL_STARTINGDATE, "LBL_STARTINGDATE")
        Me.LBL_STARTINGDATE.Name = "LBL_STARTINGDATE"
        '
        'DTP_STARTINGDATE
        '
        resources.ApplyResources(Me.DTP_STARTINGDATE, "DTP_STARTINGDATE")
        Me.DTP_STARTINGDATE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_STARTINGDATE.Name = "DTP_STARTINGDATE"
        '
        'CBX_SITE
        '
        Me.CBX_SITE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_SITE, "CBX_SITE")
        Me.CBX_SITE.Name = "CBX_SITE"
        '
        'LBL_OUTLET
        '
        resources.ApplyResources(Me.LBL_OUTLET, "LBL_OUTLET")
        Me.LBL_OUTLET.Name = "LBL_OUTLET"
        '
        'TAB_ORDERS
        '
        Me.TAB_ORDERS.Controls.Add(Me.FPS_ORDERS)
        resources.ApplyResources(Me.TAB_ORDERS, "TAB_ORDERS")
        Me.TAB_ORDERS.Name = "TAB_ORDERS"
        Me.TAB_ORDERS.UseVisualStyleBackColor = True
        '
        'FPS_ORDERS
        '
        Me.FPS_ORDERS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_ORDERS.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_ORDERS.ContextMenu = Me.CTXMNU_ORDER
        resources.ApplyResources(Me.FPS_ORDERS, "FPS_ORDERS")
        Me.FPS_ORDERS.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_ORDERS.Name = "FPS_ORDERS"
        Me.FPS_ORDERS.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_ORDERS.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_ORDERS_Sheet1})
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_ORDERS.TextTipAppearance = TipAppearance1
        Me.FPS_ORDERS.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_ORDER
        '
        Me.CTXMNU_ORDER.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_ORDER_VIEW, Me.CTXMNU_ORDER_ADD, Me.CTXMNU_ORDER_REMOVE})
        '
        'CTXMNU_ORDER_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_ORDER_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_ORDER_VIEW, "CTXMNU_ORDER_VIEW")
        Me.CTXMNU_ORDER_VIEW.Index = 0
        Me.CTXMNU_ORDER_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_ORDER_VIEW, "View")
        '
        'CTXMNU_ORDER_ADD
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_ORDER_ADD, True)
        resources.ApplyResources(Me.CTXMNU_ORDER_ADD, "CTXMNU_ORDER_ADD")
        Me.CTXMNU_ORDER_ADD.Index = 1
        Me.CTXMNU_ORDER_ADD.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_ORDER_ADD, "Add")
        '
        'CTXMNU_ORDER_REMOVE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_ORDER_REMOVE, True)
        resources.ApplyResources(Me.CTXMNU_ORDER_REMOVE, "CTXMNU_ORDER_REMOVE")
        Me.CTXMNU_ORDER_REMOVE.Index = 2
        Me.CTXMNU_ORDER_REMOVE.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_ORDER_REMOVE, "Delete")
        '
        'FPS_ORDERS_Sheet1
        '
        Me.FPS_ORDERS_Sheet1.Reset()
        Me.FPS_ORDERS_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_ORDERS_Sheet1.SheetName = "Sheet1"
        Me.FPS_ORDERS_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_PAYMENT
        '
        Me.TAB_PAYMENT.Controls.Add(Me.FPS_PAYMENT)
        resources.ApplyResources(Me.TAB_PAYMENT, "TAB_PAYMENT")
        Me.TAB_PAYMENT.Name = "TAB_PAYMENT"
        Me.TAB_PAYMENT.UseVisualStyleBackColor = True
        '
        'FPS_PAYMENT
        '
        Me.FPS_PAYMENT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_PAYMENT.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_PAYMENT.ContextMenu = Me.CTXMNU_PAYMENT
        resources.ApplyResources(Me.FPS_PAYMENT, "FPS_PAYMENT")
        Me.FPS_PAYMENT.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_PAYMENT.Name = "FPS_PAYMENT"
        Me.FPS_PAYMENT.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_PAYMENT.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_PAYMENT_Sheet1})
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_PAYMENT.TextTipAppearance = TipAppearance2
        Me.FPS_PAYMENT.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_PAYMENT
        '
        Me.CTXMNU_PAYMENT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_PAYMENT_ADD, Me.CTXMNU_PAYMENT_REMOVE})
        '
        'CTXMNU_PAYMENT_ADD
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PAYMENT_ADD, True)
        resources.ApplyResources(Me.CTXMNU_PAYMENT_ADD, "CTXMNU_PAYMENT_ADD")
        Me.CTXMNU_PAYMENT_ADD.Index = 0
        Me.CTXMNU_PAYMENT_ADD.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_PAYMENT_ADD, "Add")
        '
        'CTXMNU_PAYMENT_REMOVE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PAYMENT_REMOVE, True)
        resources.ApplyResources(Me.CTXMNU_PAYMENT_REMOVE, "CTXMNU_PAYMENT_REMOVE")
        Me.CTXMNU_PAYMENT_REMOVE.Index = 1
        Me.CTXMNU_PAYMENT_REMOVE.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_PAYMENT_REMOVE, "Delete")
        '
        'FPS_PAYMENT_Sheet1
        '
        Me.FPS_PAYMENT_Sheet1.Reset()
        Me.FPS_PAYMENT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_PAYMENT_Sheet1.SheetName = "Sheet1"
        Me.FPS_PAYMENT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_NOTE
        '
        Me.TAB_NOTE.Controls.Add(Me.RTB_NOTE)
        resources.ApplyResources(Me.TAB_NOTE, "TAB_NOTE")
        Me.TAB_NOTE.Name = "TAB_NOTE"
        Me.TAB_NOTE.UseVisualStyleBackColor = True
        '
        'RTB_NOTE
        '
        Me.RTB_NOTE.ContextMenu = Me.CTXMNU_COMMENT
        resources.ApplyResources(Me.RTB_NOTE, "RTB_NOTE")
        Me.RTB_NOTE.Name = "RTB_NOTE"
        '
        'CTXMNU_COMMENT
        '
        Me.CTXMNU_COMMENT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_COMMENT_ADD})
        '
        'CTXMNU_COMMENT_ADD
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_COMMENT_ADD, True)
        resources.ApplyResources(Me.CTXMNU_COMMENT_ADD, "CTXMNU_COMMENT_ADD")
        Me.CTXMNU_COMMENT_ADD.Index = 0
        Me.CTXMNU_COMMENT_ADD.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_COMMENT_ADD, "Add")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        '
        'FPS_INVOICE
        '
        resources.ApplyResources(Me.FPS_INVOICE, "FPS_INVOICE")
        Me.FPS_INVOICE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_INVOICE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_INVOICE.ContextMenu = Me.CTXMNU_INVOICE
        Me.FPS_INVOICE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_INVOICE.Name = "FPS_INVOICE"
        Me.FPS_INVOICE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_INVOICE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_INVOICE_Sheet1})
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_INVOICE.TextTipAppearance = TipAppearance3
        Me.FPS_INVOICE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_INVOICE
        '
        Me.CTXMNU_INVOICE.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_INVOICE_VIEW, Me.CTXMNU_INVOICE_ADD, Me.CTXMNU_INVOICE_DUPLICATE, Me.CTXMNU_INVOICE_REMOVE})
        '
        'CTXMNU_INVOICE_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_INVOICE_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_INVOICE_VIEW, "CTXMNU_INVOICE_VIEW")
        Me.CTXMNU_INVOICE_VIEW.Index = 0
        Me.CTXMNU_INVOICE_VIEW.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_INVOICE_VIEW_PN})
        Me.CTXMNU_INVOICE_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_INVOICE_VIEW, Nothing)
        '
        'CTXMNU_INVOICE_VIEW_PN
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_INVOICE_VIEW_PN, True)
        Me.MenuExtender1.SetImage(Me.CTXMNU_INVOICE_VIEW_PN, CType(resources.GetObject("CTXMNU_INVOICE_VIEW_PN.Image"), System.Drawing.Image))
        Me.CTXMNU_INVOICE_VIEW_PN.Index = 0
        Me.CTXMNU_INVOICE_VIEW_PN.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_INVOICE_VIEW_PN, Nothing)
        resources.ApplyResources(Me.CTXMNU_INVOICE_VIEW_PN, "CTXMNU_INVOICE_VIEW_PN")
        '
        'CTXMNU_INVOICE_ADD
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_INVOICE_ADD, True)
        resources.ApplyResources(Me.CTXMNU_INVOICE_ADD, "CTXMNU_INVOICE_ADD")
        Me.CTXMNU_INVOICE_ADD.Index = 1
        Me.CTXMNU_INVOICE_ADD.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_INVOICE_ADD, "Add")
        '
        'CTXMNU_INVOICE_DUPLICATE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_INVOICE_DUPLICATE, True)
        resources.ApplyResources(Me.CTXMNU_INVOICE_DUPLICATE, "CTXMNU_INVOICE_DUPLICATE")
        Me.CTXMNU_INVOICE_DUPLICATE.Index = 2
        Me.CTXMNU_INVOICE_DUPLICATE.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_INVOICE_DUPLICATE, Nothing)
        '
        'CTXMNU_INVOICE_REMOVE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_INVOICE_REMOVE, True)
        resources.ApplyResources(Me.CTXMNU_INVOICE_REMOVE, "CTXMNU_INVOICE_REMOVE")
        Me.CTXMNU_INVOICE_REMOVE.Index = 3
        Me.CTXMNU_INVOICE_REMOVE.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_INVOICE_REMOVE, "Delete")
        '
        'FPS_INVOICE_Sheet1
        '
        Me.FPS_INVOICE_Sheet1.Reset()
        Me.FPS_INVOICE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_INVOICE_Sheet1.SheetName = "Sheet1"
        Me.FPS_INVOICE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_COSTS
        '
        resources.ApplyResources(Me.FPS_COSTS, "FPS_COSTS")
        Me.FPS_COSTS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_COSTS.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_COSTS.ContextMenu = Me.CTXMNU_COSTS
        Me.FPS_COSTS.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_COSTS.Name = "FPS_COSTS"
        Me.FPS_COSTS.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_COSTS.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_COSTS_Sheet1})
        TipAppearance4.BackColor = System.Drawing.SystemColors.Info
        TipAppearance4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_COSTS.TextTipAppearance = TipAppearance4
        Me.FPS_COSTS.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_COSTS
        '
        Me.CTXMNU_COSTS.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_COSTS_ADD, Me.CTXMNU_COSTS_REMOVE, Me.CTXMNU_COSTS_ALLOCATE, Me.CTXMNU_COSTS_REMOVEALLOCATION})
        '
        'CTXMNU_COSTS_ADD
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_COSTS_ADD, True)
        resources.ApplyResources(Me.CTXMNU_COSTS_ADD, "CTXMNU_COSTS_ADD")
        Me.CTXMNU_COSTS_ADD.Index = 0
        Me.CTXMNU_COSTS_ADD.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_COSTS_ADD, "Add")
        '
        'CTXMNU_COSTS_REMOVE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_COSTS_REMOVE, True)
        resources.ApplyResources(Me.CTXMNU_COSTS_REMOVE, "CTXMNU_COSTS_REMOVE")
        Me.CTXMNU_COSTS_REMOVE.Index = 1
        Me.CTXMNU_COSTS_REMOVE.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_COSTS_REMOVE, "Delete")
        '
        'CTXMNU_COSTS_ALLOCATE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_COSTS_ALLOCATE, True)
        resources.ApplyResources(Me.CTXMNU_COSTS_ALLOCATE, "CTXMNU_COSTS_ALLOCATE")
        Me.CTXMNU_COSTS_ALLOCATE.Index = 2
        Me.CTXMNU_COSTS_ALLOCATE.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_COSTS_ALLOCATE, "Allocation")
        '
        'CTXMNU_COSTS_REMOVEALLOCATION
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_COSTS_REMOVEALLOCATION, True)
        resources.ApplyResources(Me.CTXMNU_COSTS_REMOVEALLOCATION, "CTXMNU_COSTS_REMOVEALLOCATION")
        Me.CTXMNU_COSTS_REMOVEALLOCATION.Index = 3
        Me.CTXMNU_COSTS_REMOVEALLOCATION.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_COSTS_REMOVEALLOCATION, "Delete")
        '
        'FPS_COSTS_Sheet1
        '
        Me.FPS_COSTS_Sheet1.Reset()
        Me.FPS_COSTS_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_COSTS_Sheet1.SheetName = "Sheet1"
        Me.FPS_COSTS_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TBX_TOTALAMOUNT_ET
        '
        resources.ApplyResources(Me.TBX_TOTALAMOUNT_ET, "TBX_TOTALAMOUNT_ET")
        Me.TBX_TOTALAMOUNT_ET.Name = "TBX_TOTALAMOUNT_ET"
        '
        'LBL_TOTALAMOUNT_ET
        '
        resources.ApplyResources(Me.LBL_TOTALAMOUNT_ET, "LBL_TOTALAMOUNT_ET")
        Me.LBL_TOTALAMOUNT_ET.Name = "LBL_TOTALAMOUNT_ET"
        '
        'TBX_TOTALPAID_ET
        '
        resources.ApplyResources(Me.TBX_TOTALPAID_ET, "TBX_TOTALPAID_ET")
        Me.TBX_TOTALPAID_ET.Name = "TBX_TOTALPAID_ET"
        '
        'LBL_TOTALPAID_ET
        '
        resources.ApplyResources(Me.LBL_TOTALPAID_ET, "LBL_TOTALPAID_ET")
        Me.LBL_TOTALPAID_ET.Name = "LBL_TOTALPAID_ET"
        '
        'TBX_DUETOTAL_ET
        '
        resources.ApplyResources(Me.TBX_DUETOTAL_ET, "TBX_DUETOTAL_ET")
        Me.TBX_DUETOTAL_ET.Name = "TBX_DUETOTAL_ET"
        '
        'LBL_DUETOTAL_ET
        '
        resources.ApplyResources(Me.LBL_DUETOTAL_ET, "LBL_DUETOTAL_ET")
        Me.LBL_DUETOTAL_ET.Name = "LBL_DUETOTAL_ET"
        '
        'TBX_DUETOTAL_IT
        '
        resources.ApplyResources(Me.TBX_DUETOTAL_IT, "TBX_DUETOTAL_IT")
        Me.TBX_DUETOTAL_IT.Name = "TBX_DUETOTAL_IT"
        '
        'LBL_DUETOTAL_IT
        '
        resources.ApplyResources(Me.LBL_DUETOTAL_IT, "LBL_DUETOTAL_IT")
        Me.LBL_DUETOTAL_IT.Name = "LBL_DUETOTAL_IT"
        '
        'TBX_TOTALPAID_IT
        '
        resources.ApplyResources(Me.TBX_TOTALPAID_IT, "TBX_TOTALPAID_IT")
        Me.TBX_TOTALPAID_IT.Name = "TBX_TOTALPAID_IT"
        '
        'LBL_TOTALPAID_IT
        '
        resources.ApplyResources(Me.LBL_TOTALPAID_IT, "LBL_TOTALPAID_IT")
        Me.LBL_TOTALPAID_IT.Name = "LBL_TOTALPAID_IT"
        '
        'TBX_TOTALAMOUNT_IT
        '
        resources.ApplyResources(Me.TBX_TOTALAMOUNT_IT, "TBX_TOTALAMOUNT_IT")
        Me.TBX_TOTALAMOUNT_IT.Name = "TBX_TOTALAMOUNT_IT"
        '
        'LBL_TOTALAMOUNT_IT
        '
        resources.ApplyResources(Me.LBL_TOTALAMOUNT_IT, "LBL_TOTALAMOUNT_IT")
        Me.LBL_TOTALAMOUNT_IT.Name = "LBL_TOTALAMOUNT_IT"
        '
        'LBL_TOTALAMOUNT_ET_CURRENCY
        '
        resources.ApplyResources(Me.LBL_TOTALAMOUNT_ET_CURRENCY, "LBL_TOTALAMOUNT_ET_CURRENCY")
        Me.LBL_TOTALAMOUNT_ET_CURRENCY.Name = "LBL_TOTALAMOUNT_ET_CURRENCY"
        '
        'LBL_TOTALPAID_ET_CURRENCY
        '
        resources.ApplyResources(Me.LBL_TOTALPAID_ET_CURRENCY, "LBL_TOTALPAID_ET_CURRENCY")
        Me.LBL_TOTALPAID_ET_CURRENCY.Name = "LBL_TOTALPAID_ET_CURRENCY"
        '
        'LBL_DUETOTAL_ET_CURRENCY
        '
        resources.ApplyResources(Me.LBL_DUETOTAL_ET_CURRENCY, "LBL_DUETOTAL_ET_CURRENCY")
        Me.LBL_DUETOTAL_ET_CURRENCY.Name = "LBL_DUETOTAL_ET_CURRENCY"
        '
        'LBL_DUETOTAL_IT_CURRENCY
        '
        resources.ApplyResources(Me.LBL_DUETOTAL_IT_CURRENCY, "LBL_DUETOTAL_IT_CURRENCY")
        Me.LBL_DUETOTAL_IT_CURRENCY.Name = "LBL_DUETOTAL_IT_CURRENCY"
        '
        'LBL_TOTALPAID_IT_CURRENCY
        '
        resources.ApplyResources(Me.LBL_TOTALPAID_IT_CURRENCY, "LBL_TOTALPAID_IT_CURRENCY")
        Me.LBL_TOTALPAID_IT_CURRENCY.Name = "LBL_TOTALPAID_IT_CURRENCY"
        '
        'LBL_TOTALAMOUNT_IT_CURRENCY
        '
        resources.ApplyResources(Me.LBL_TOTALAMOUNT_IT_CURRENCY, "LBL_TOTALAMOUNT_IT_CURRENCY")
        Me.LBL_TOTALAMOUNT_IT_CURRENCY.Name = "LBL_TOTALAMOUNT_IT_CURRENCY"
        '
        'CBX_VAT
        '
        resources.ApplyResources(Me.CBX_VAT, "CBX_VAT")
        Me.CBX_VAT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_VAT.Name = "CBX_VAT"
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
        'CBX_PAYMENTMODE
        '
        resources.ApplyResources(Me.CBX_PAYMENTMODE, "CBX_PAYMENTMODE")
        Me.CBX_PAYMENTMODE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_PAYMENTMODE.Name = "CBX_PAYMENTMODE"
        '
        'LBL_PAYMENTMODE
        '
        resources.ApplyResources(Me.LBL_PAYMENTMODE, "LBL_PAYMENTMODE")
        Me.LBL_PAYMENTMODE.Name = "LBL_PAYMENTMODE"
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        resources.ApplyResources(Me.ErrorProvider, "ErrorProvider")
        '
        'CBX_DELAY_PAYMENT
        '
        resources.ApplyResources(Me.CBX_DELAY_PAYMENT, "CBX_DELAY_PAYMENT")
        Me.CBX_DELAY_PAYMENT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_DELAY_PAYMENT.Name = "CBX_DELAY_PAYMENT"
        '
        'LBL_DELAY_PAYEMENT
        '
        resources.ApplyResources(Me.LBL_DELAY_PAYEMENT, "LBL_DELAY_PAYEMENT")
        Me.LBL_DELAY_PAYEMENT.Name = "LBL_DELAY_PAYEMENT"
        '
        'ShowToolTip
        '
        Me.ShowToolTip.ShowAlways = True
        '
        'FRM_VendorInvoice
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.CBX_DELAY_PAYMENT)
        Me.Controls.Add(Me.LBL_DELAY_PAYEMENT)
        Me.Controls.Add(Me.CBX_PAYMENTMODE)
        Me.Controls.Add(Me.CBX_VAT)
        Me.Controls.Add(Me.LBL_VAT)
        Me.Controls.Add(Me.LBL_DUETOTAL_IT_CURRENCY)
        Me.Controls.Add(Me.LBL_TOTALPAID_IT_CURRENCY)
        Me.Controls.Add(Me.LBL_TOTALAMOUNT_IT_CURRENCY)
        Me.Controls.Add(Me.LBL_DUETOTAL_ET_CURRENCY)
        Me.Controls.Add(Me.LBL_TOTALPAID_ET_CURRENCY)
        Me.Controls.Add(Me.LBL_TOTALAMOUNT_ET_CURRENCY)
        Me.Controls.Add(Me.TBX_DUETOTAL_IT)
        Me.Controls.Add(Me.TBX_TOTALPAID_IT)
        Me.Controls.Add(Me.TBX_TOTALAMOUNT_IT)
        Me.Controls.Add(Me.TBX_DUETOTAL_ET)
        Me.Controls.Add(Me.TBX_TOTALPAID_ET)
        Me.Controls.Add(Me.TBX_TOTALAMOUNT_ET)
        Me.Controls.Add(Me.LBL_DUETOTAL_IT)
        Me.Controls.Add(Me.LBL_TOTALPAID_IT)
        Me.Controls.Add(Me.LBL_TOTALAMOUNT_IT)
        Me.Controls.Add(Me.LBL_DUETOTAL_ET)
        Me.Controls.Add(Me.LBL_TOTALPAID_ET)
        Me.Controls.Add(Me.LBL_TOTALAMOUNT_ET)
        Me.Controls.Add(Me.TAB_MAIN)
        Me.Controls.Add(Me.FPS_COSTS)
        Me.Controls.Add(Me.FPS_INVOICE)
        Me.Controls.Add(Me.LBL_PAYMENTMODE)
        Me.Name = "FRM_VendorInvoice"
        Me.TAB_MAIN.ResumeLayout(False)
        Me.TAB_GENERAL.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GPB_STATUS.ResumeLayout(False)
        Me.GPB_STATUS.PerformLayout()
        Me.GPB_GENERAL.ResumeLayout(False)
        Me.GPB_GENERAL.PerformLayout()
        CType(Me.Bind_TypeFacture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_ORDERS.ResumeLayout(False)
        CType(Me.FPS_ORDERS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_ORDERS_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_PAYMENT.ResumeLayout(False)
        CType(Me.FPS_PAYMENT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PAYMENT_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_NOTE.ResumeLayout(False)
        CType(Me.FPS_INVOICE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_INVOICE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_COSTS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_COSTS_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
