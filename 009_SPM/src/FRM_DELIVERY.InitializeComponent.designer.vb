Partial Class FRM_DELIVERY
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l’aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l’aide de l’éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_DELIVERY))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Me.LBL_DELIVERY_NOTE = New System.Windows.Forms.Label()
        Me.CBX_FORWARDAGENT = New System.Windows.Forms.ComboBox()
        Me.TBX_EXPORTDOC = New System.Windows.Forms.TextBox()
        Me.LBL_EXPORTDOC = New System.Windows.Forms.Label()
        Me.TAB_DELIVERY = New System.Windows.Forms.TabControl()
        Me.TAB_DELIVERY_DETAILS = New System.Windows.Forms.TabPage()
        Me.FPS_DELIVERY = New FarPoint.Win.Spread.FpSpread()
        Me.CTXMNU_DELIVERY = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_DELIVERY_VIEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_DELIVERY_PNINFOS = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_DELIVERY_VIEW_PN = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_DELIVERY_VIEW_RF = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_DELIVERY_ADD = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_DELIVERY_DUPLICATE = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_DELIVERY_PNCOPY = New System.Windows.Forms.MenuItem()
        Me.FPS_DELIVERY_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TAB_PACKAGES = New System.Windows.Forms.TabPage()
        Me.FPS_PACKAGES = New FarPoint.Win.Spread.FpSpread()
        Me.CTXMNU_PACKAGE = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_PACKAGE_NEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_PACKAGE_DELETE = New System.Windows.Forms.MenuItem()
        Me.FPS_PACKAGES_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TAB_DELIVERY_NOTE = New System.Windows.Forms.TabPage()
        Me.RTB_COMMENT = New System.Windows.Forms.RichTextBox()
        Me.TBX_DELIVERY_NOTE = New System.Windows.Forms.TextBox()
        Me.TBX_ORDER = New System.Windows.Forms.TextBox()
        Me.LBL_ORDER = New System.Windows.Forms.Label()
        Me.LBL_DATE = New System.Windows.Forms.Label()
        Me.LBL_FORWARDAGENT = New System.Windows.Forms.Label()
        Me.LBL_AWB = New System.Windows.Forms.Label()
        Me.TBX_AWB = New System.Windows.Forms.TextBox()
        Me.DTP_DATE = New System.Windows.Forms.DateTimePicker()
        Me.BTN_ORDER = New System.Windows.Forms.Button()
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.CBX_PRIORITYLEVEL = New System.Windows.Forms.ComboBox()
        Me.LBL_PRIORITYLEVEL = New System.Windows.Forms.Label()
        Me.TBX_CUSTOMER = New System.Windows.Forms.TextBox()
        Me.LBL_CUSTOMER = New System.Windows.Forms.Label()
        Me.BTN_DELIVERY_NOTE = New System.Windows.Forms.Button()
        Me.CHB_HANDDELIVERED = New System.Windows.Forms.CheckBox()
        Me.CBX_DELIVERYTYPE = New System.Windows.Forms.ComboBox()
        Me.LBL_DELIVERYTYPE = New System.Windows.Forms.Label()
        Me.TBX_ITEM = New System.Windows.Forms.TextBox()
        Me.LBL_ITEM = New System.Windows.Forms.Label()
        Me.LBL_CUSTOMSDATE = New System.Windows.Forms.Label()
        Me.DTP_CUSTOMSDATE = New System.Windows.Forms.DateTimePicker()
        Me.TAB_MAIN = New System.Windows.Forms.TabControl()
        Me.TAB_GENERAL = New System.Windows.Forms.TabPage()
        Me.chk_readyToShip = New System.Windows.Forms.CheckBox()
        Me.dtp_readyToShip = New System.Windows.Forms.DateTimePicker()
        Me.PCB_AUTOGENERATE = New System.Windows.Forms.PictureBox()
        Me.PCB_AUTO = New System.Windows.Forms.PictureBox()
        Me.DTP_SHIPPED = New System.Windows.Forms.DateTimePicker()
        Me.DTP_COLLECTEDBYFA = New System.Windows.Forms.DateTimePicker()
        Me.CBX_SITE = New System.Windows.Forms.ComboBox()
        Me.LBL_OUTLET = New System.Windows.Forms.Label()
        Me.CHB_COLLECTEDBYFA = New System.Windows.Forms.CheckBox()
        Me.CHB_SHIPPED = New System.Windows.Forms.CheckBox()
        Me.DTP_HANDDELIVERED = New System.Windows.Forms.DateTimePicker()
        Me.TAB_REQUISITION = New System.Windows.Forms.TabPage()
        Me.RTB_PARTIAL = New System.Windows.Forms.RichTextBox()
        Me.CHB_PARTIAL = New System.Windows.Forms.CheckBox()
        Me.TBX_CUSTOMERREF = New System.Windows.Forms.TextBox()
        Me.LBL_CUSTOMERREF = New System.Windows.Forms.Label()
        Me.TAB_CUSTOMS = New System.Windows.Forms.TabPage()
        Me.TBX_COCENCLOSED = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TAB_RO = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btn_ro = New System.Windows.Forms.Button()
        Me.TBX_RONumber = New System.Windows.Forms.TextBox()
        Me.TAB_RRQ = New System.Windows.Forms.TabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btn_repairReq = New System.Windows.Forms.Button()
        Me.tbx_RepairReq = New System.Windows.Forms.TextBox()
        Me.TAB_EXC_FLAT = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btn_exc_flat = New System.Windows.Forms.Button()
        Me.tbx_Exc_Flat = New System.Windows.Forms.TextBox()
        Me.TAB_EXC_FOUR = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.tbx_EONumber = New System.Windows.Forms.TextBox()
        Me.TAB_WORKORDER = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btn_WorkOrder = New System.Windows.Forms.Button()
        Me.tbx_WorkOrder = New System.Windows.Forms.TextBox()
        Me.BTN_CREATERF = New System.Windows.Forms.Button()
        Me.MenuExtender1 = New VelveVik.MenuExtender()
        Me.ShowToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_packingList = New System.Windows.Forms.Button()
        Me.TAB_DELIVERY.SuspendLayout()
        Me.TAB_DELIVERY_DETAILS.SuspendLayout()
        CType(Me.FPS_DELIVERY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_DELIVERY_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_PACKAGES.SuspendLayout()
        CType(Me.FPS_PACKAGES, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PACKAGES_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_DELIVERY_NOTE.SuspendLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_MAIN.SuspendLayout()
        Me.TAB_GENERAL.SuspendLayout()
        CType(Me.PCB_AUTOGENERATE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCB_AUTO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_REQUISITION.SuspendLayout()
        Me.TAB_CUSTOMS.SuspendLayout()
        Me.TAB_RO.SuspendLayout()
        Me.TAB_RRQ.SuspendLayout()
        Me.TAB_EXC_FLAT.SuspendLayout()
        Me.TAB_EXC_FOUR.SuspendLayout()
        Me.TAB_WORKORDER.SuspendLayout()
        Me.SuspendLayout()
        '
        'LBL_DELIVERY_NOTE
        '
        resources.ApplyResources(Me.LBL_DELIVERY_NOTE, "LBL_DELIVERY_NOTE")
        Me.LBL_DELIVERY_NOTE.Name = "LBL_DELIVERY_NOTE"
        '
        'CBX_FORWARDAGENT
        '
        Me.CBX_FORWARDAGENT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_FORWARDAGENT, "CBX_FORWARDAGENT")
        Me.CBX_FORWARDAGENT.Name = "CBX_FORWARDAGENT"
        '
        'TBX_EXPORTDOC
        '
        resources.ApplyResources(Me.TBX_EXPORTDOC, "TBX_EXPORTDOC")
        Me.TBX_EXPORTDOC.Name = "TBX_EXPORTDOC"
        '
        'LBL_EXPORTDOC
        '
        resources.ApplyResources(Me.LBL_EXPORTDOC, "LBL_EXPORTDOC")
        Me.LBL_EXPORTDOC.Name = "LBL_EXPORTDOC"
        '
        'TAB_DELIVERY
        '
        resources.ApplyResources(Me.TAB_DELIVERY, "TAB_DELIVERY")
        Me.TAB_DELIVERY.Controls.Add(Me.TAB_DELIVERY_DETAILS)
        Me.TAB_DELIVERY.Controls.Add(Me.TAB_PACKAGES)
        Me.TAB_DELIVERY.Controls.Add(Me.TAB_DELIVERY_NOTE)
        Me.TAB_DELIVERY.Name = "TAB_DELIVERY"
        Me.TAB_DELIVERY.SelectedIndex = 0
        Me.TAB_DELIVERY.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'TAB_DELIVERY_DETAILS
        '
        Me.TAB_DELIVERY_DETAILS.Controls.Add(Me.FPS_DELIVERY)
        resources.ApplyResources(Me.TAB_DELIVERY_DETAILS, "TAB_DELIVERY_DETAILS")
        Me.TAB_DELIVERY_DETAILS.Name = "TAB_DELIVERY_DETAILS"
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
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_DELIVERY.TextTipAppearance = TipAppearance1
        Me.FPS_DELIVERY.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_DELIVERY
        '
        Me.CTXMNU_DELIVERY.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_DELIVERY_VIEW, Me.CTXMNU_DELIVERY_ADD, Me.CTXMNU_DELIVERY_DUPLICATE, Me.CTXMNU_DELIVERY_PNCOPY})
        '
        'CTXMNU_DELIVERY_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DELIVERY_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_DELIVERY_VIEW, "CTXMNU_DELIVERY_VIEW")
        Me.CTXMNU_DELIVERY_VIEW.Index = 0
        Me.CTXMNU_DELIVERY_VIEW.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_DELIVERY_PNINFOS, Me.CTXMNU_DELIVERY_VIEW_PN, Me.CTXMNU_DELIVERY_VIEW_RF})
        Me.CTXMNU_DELIVERY_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_DELIVERY_VIEW, Nothing)
        '
        'CTXMNU_DELIVERY_PNINFOS
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DELIVERY_PNINFOS, True)
        Me.CTXMNU_DELIVERY_PNINFOS.Index = 0
        Me.CTXMNU_DELIVERY_PNINFOS.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_DELIVERY_PNINFOS, "CTXMNU_DELIVERY_PNINFOS")
        '
        'CTXMNU_DELIVERY_VIEW_PN
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DELIVERY_VIEW_PN, True)
        Me.MenuExtender1.SetImage(Me.CTXMNU_DELIVERY_VIEW_PN, CType(resources.GetObject("CTXMNU_DELIVERY_VIEW_PN.Image"), System.Drawing.Image))
        Me.CTXMNU_DELIVERY_VIEW_PN.Index = 1
        Me.CTXMNU_DELIVERY_VIEW_PN.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_DELIVERY_VIEW_PN, Nothing)
        resources.ApplyResources(Me.CTXMNU_DELIVERY_VIEW_PN, "CTXMNU_DELIVERY_VIEW_PN")
        '
        'CTXMNU_DELIVERY_VIEW_RF
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DELIVERY_VIEW_RF, True)
        Me.CTXMNU_DELIVERY_VIEW_RF.Index = 2
        Me.CTXMNU_DELIVERY_VIEW_RF.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_DELIVERY_VIEW_RF, "Traceability")
        resources.ApplyResources(Me.CTXMNU_DELIVERY_VIEW_RF, "CTXMNU_DELIVERY_VIEW_RF")
        '
        'CTXMNU_DELIVERY_ADD
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DELIVERY_ADD, True)
        resources.ApplyResources(Me.CTXMNU_DELIVERY_ADD, "CTXMNU_DELIVERY_ADD")
        Me.CTXMNU_DELIVERY_ADD.Index = 1
        Me.CTXMNU_DELIVERY_ADD.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_DELIVERY_ADD, "Add")
        '
        'CTXMNU_DELIVERY_DUPLICATE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DELIVERY_DUPLICATE, True)
        resources.ApplyResources(Me.CTXMNU_DELIVERY_DUPLICATE, "CTXMNU_DELIVERY_DUPLICATE")
        Me.CTXMNU_DELIVERY_DUPLICATE.Index = 2
        Me.CTXMNU_DELIVERY_DUPLICATE.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_DELIVERY_DUPLICATE, Nothing)
        '
        'CTXMNU_DELIVERY_PNCOPY
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DELIVERY_PNCOPY, True)
        resources.ApplyResources(Me.CTXMNU_DELIVERY_PNCOPY, "CTXMNU_DELIVERY_PNCOPY")
        Me.MenuExtender1.SetImage(Me.CTXMNU_DELIVERY_PNCOPY, CType(resources.GetObject("CTXMNU_DELIVERY_PNCOPY.Image"), System.Drawing.Image))
        Me.CTXMNU_DELIVERY_PNCOPY.Index = 3
        Me.CTXMNU_DELIVERY_PNCOPY.OwnerDraw = True
        '
        'FPS_DELIVERY_Sheet1
        '
        Me.FPS_DELIVERY_Sheet1.Reset()
        Me.FPS_DELIVERY_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_DELIVERY_Sheet1.SheetName = "Sheet1"
        Me.FPS_DELIVERY_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_PACKAGES
        '
        Me.TAB_PACKAGES.Controls.Add(Me.FPS_PACKAGES)
        resources.ApplyResources(Me.TAB_PACKAGES, "TAB_PACKAGES")
        Me.TAB_PACKAGES.Name = "TAB_PACKAGES"
        '
        'FPS_PACKAGES
        '
        Me.FPS_PACKAGES.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_PACKAGES.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_PACKAGES.ContextMenu = Me.CTXMNU_PACKAGE
        resources.ApplyResources(Me.FPS_PACKAGES, "FPS_PACKAGES")
        Me.FPS_PACKAGES.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_PACKAGES.Name = "FPS_PACKAGES"
        Me.FPS_PACKAGES.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_PACKAGES.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_PACKAGES_Sheet1})
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_PACKAGES.TextTipAppearance = TipAppearance2
        Me.FPS_PACKAGES.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_PACKAGE
        '
        Me.CTXMNU_PACKAGE.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_PACKAGE_NEW, Me.CTXMNU_PACKAGE_DELETE})
        '
        'CTXMNU_PACKAGE_NEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PACKAGE_NEW, True)
        resources.ApplyResources(Me.CTXMNU_PACKAGE_NEW, "CTXMNU_PACKAGE_NEW")
        Me.CTXMNU_PACKAGE_NEW.Index = 0
        Me.CTXMNU_PACKAGE_NEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_PACKAGE_NEW, "New")
        '
        'CTXMNU_PACKAGE_DELETE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PACKAGE_DELETE, True)
        resources.ApplyResources(Me.CTXMNU_PACKAGE_DELETE, "CTXMNU_PACKAGE_DELETE")
        Me.CTXMNU_PACKAGE_DELETE.Index = 1
        Me.CTXMNU_PACKAGE_DELETE.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_PACKAGE_DELETE, "Delete")
        '
        'FPS_PACKAGES_Sheet1
        '
        Me.FPS_PACKAGES_Sheet1.Reset()
        Me.FPS_PACKAGES_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_PACKAGES_Sheet1.SheetName = "Sheet1"
        Me.FPS_PACKAGES_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_DELIVERY_NOTE
        '
        Me.TAB_DELIVERY_NOTE.Controls.Add(Me.RTB_COMMENT)
        resources.ApplyResources(Me.TAB_DELIVERY_NOTE, "TAB_DELIVERY_NOTE")
        Me.TAB_DELIVERY_NOTE.Name = "TAB_DELIVERY_NOTE"
        '
        'RTB_COMMENT
        '
        resources.ApplyResources(Me.RTB_COMMENT, "RTB_COMMENT")
        Me.RTB_COMMENT.Name = "RTB_COMMENT"
        '
        'TBX_DELIVERY_NOTE
        '
        Me.TBX_DELIVERY_NOTE.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.TBX_DELIVERY_NOTE, "TBX_DELIVERY_NOTE")
        Me.TBX_DELIVERY_NOTE.Name = "TBX_DELIVERY_NOTE"
        '
        'TBX_ORDER
        '
        Me.TBX_ORDER.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.TBX_ORDER, "TBX_ORDER")
        Me.TBX_ORDER.Name = "TBX_ORDER"
        '
        'LBL_ORDER
        '
        resources.ApplyResources(Me.LBL_ORDER, "LBL_ORDER")
        Me.LBL_ORDER.Name = "LBL_ORDER"
        '
        'LBL_DATE
        '
        resources.ApplyResources(Me.LBL_DATE, "LBL_DATE")
        Me.LBL_DATE.Name = "LBL_DATE"
        '
        'LBL_FORWARDAGENT
        '
        resources.ApplyResources(Me.LBL_FORWARDAGENT, "LBL_FORWARDAGENT")
        Me.LBL_FORWARDAGENT.Name = "LBL_FORWARDAGENT"
        '
        'LBL_AWB
        '
        resources.ApplyResources(Me.LBL_AWB, "LBL_AWB")
        Me.LBL_AWB.Name = "LBL_AWB"
        '
        'TBX_AWB
        '
        resources.ApplyResources(Me.TBX_AWB, "TBX_AWB")
        Me.TBX_AWB.Name = "TBX_AWB"
        '
        'DTP_DATE
        '
        resources.ApplyResources(Me.DTP_DATE, "DTP_DATE")
        Me.DTP_DATE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_DATE.Name = "DTP_DATE"
        '
        'BTN_ORDER
        '
        resources.ApplyResources(Me.BTN_ORDER, "BTN_ORDER")
        Me.BTN_ORDER.Name = "BTN_ORDER"
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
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
        'TBX_CUSTOMER
        '
        resources.ApplyResources(Me.TBX_CUSTOMER, "TBX_CUSTOMER")
        Me.TBX_CUSTOMER.Name = "TBX_CUSTOMER"
        '
        'LBL_CUSTOMER
        '
        resources.ApplyResources(Me.LBL_CUSTOMER, "LBL_CUSTOMER")
        Me.LBL_CUSTOMER.Name = "LBL_CUSTOMER"
        '
        'BTN_DELIVERY_NOTE
        '
        resources.ApplyResources(Me.BTN_DELIVERY_NOTE, "BTN_DELIVERY_NOTE")
        Me.BTN_DELIVERY_NOTE.Name = "BTN_DELIVERY_NOTE"
        '
        'CHB_HANDDELIVERED
        '
        resources.ApplyResources(Me.CHB_HANDDELIVERED, "CHB_HANDDELIVERED")
        Me.CHB_HANDDELIVERED.Name = "CHB_HANDDELIVERED"
        '
        'CBX_DELIVERYTYPE
        '
        Me.CBX_DELIVERYTYPE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_DELIVERYTYPE, "CBX_DELIVERYTYPE")
        Me.CBX_DELIVERYTYPE.Name = "CBX_DELIVERYTYPE"
        '
        'LBL_DELIVERYTYPE
        '
        resources.ApplyResources(Me.LBL_DELIVERYTYPE, "LBL_DELIVERYTYPE")
        Me.LBL_DELIVERYTYPE.Name = "LBL_DELIVERYTYPE"
        '
        'TBX_ITEM
        '
        resources.ApplyResources(Me.TBX_ITEM, "TBX_ITEM")
        Me.TBX_ITEM.Name = "TBX_ITEM"
        '
        'LBL_ITEM
        '
        resources.ApplyResources(Me.LBL_ITEM, "LBL_ITEM")
        Me.LBL_ITEM.Name = "LBL_ITEM"
        '
        'LBL_CUSTOMSDATE
        '
        resources.ApplyResources(Me.LBL_CUSTOMSDATE, "LBL_CUSTOMSDATE")
        Me.LBL_CUSTOMSDATE.Name = "LBL_CUSTOMSDATE"
        '
        'DTP_CUSTOMSDATE
        '
        resources.ApplyResources(Me.DTP_CUSTOMSDATE, "DTP_CUSTOMSDATE")
        Me.DTP_CUSTOMSDATE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_CUSTOMSDATE.Name = "DTP_CUSTOMSDATE"
        Me.DTP_CUSTOMSDATE.ShowUpDown = True
        '
        'TAB_MAIN
        '
        resources.ApplyResources(Me.TAB_MAIN, "TAB_MAIN")
        Me.TAB_MAIN.Controls.Add(Me.TAB_GENERAL)
        Me.TAB_MAIN.Controls.Add(Me.TAB_REQUISITION)
        Me.TAB_MAIN.Controls.Add(Me.TAB_CUSTOMS)
        Me.TAB_MAIN.Controls.Add(Me.TAB_RO)
        Me.TAB_MAIN.Controls.Add(Me.TAB_RRQ)
        Me.TAB_MAIN.Controls.Add(Me.TAB_EXC_FLAT)
        Me.TAB_MAIN.Controls.Add(Me.TAB_EXC_FOUR)
        Me.TAB_MAIN.Controls.Add(Me.TAB_WORKORDER)
        Me.TAB_MAIN.Name = "TAB_MAIN"
        Me.TAB_MAIN.SelectedIndex = 0
        Me.TAB_MAIN.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'TAB_GENERAL
        '
        Me.TAB_GENERAL.Controls.Add(Me.chk_readyToShip)
        Me.TAB_GENERAL.Controls.Add(Me.dtp_readyToShip)
        Me.TAB_GENERAL.Controls.Add(Me.PCB_AUTOGENERATE)
        Me.TAB_GENERAL.Controls.Add(Me.PCB_AUTO)
        Me.TAB_GENERAL.Controls.Add(Me.DTP_SHIPPED)
        Me.TAB_GENERAL.Controls.Add(Me.DTP_COLLECTEDBYFA)
        Me.TAB_GENERAL.Controls.Add(Me.CBX_SITE)
        Me.TAB_GENERAL.Controls.Add(Me.LBL_OUTLET)
        Me.TAB_GENERAL.Controls.Add(Me.TBX_DELIVERY_NOTE)
        Me.TAB_GENERAL.Controls.Add(Me.LBL_DELIVERY_NOTE)
        Me.TAB_GENERAL.Controls.Add(Me.BTN_DELIVERY_NOTE)
        Me.TAB_GENERAL.Controls.Add(Me.LBL_FORWARDAGENT)
        Me.TAB_GENERAL.Controls.Add(Me.CBX_FORWARDAGENT)
        Me.TAB_GENERAL.Controls.Add(Me.LBL_DATE)
        Me.TAB_GENERAL.Controls.Add(Me.DTP_DATE)
        Me.TAB_GENERAL.Controls.Add(Me.TBX_AWB)
        Me.TAB_GENERAL.Controls.Add(Me.LBL_AWB)
        Me.TAB_GENERAL.Controls.Add(Me.CBX_DELIVERYTYPE)
        Me.TAB_GENERAL.Controls.Add(Me.LBL_DELIVERYTYPE)
        Me.TAB_GENERAL.Controls.Add(Me.CHB_HANDDELIVERED)
        Me.TAB_GENERAL.Controls.Add(Me.CHB_COLLECTEDBYFA)
        Me.TAB_GENERAL.Controls.Add(Me.CHB_SHIPPED)
        Me.TAB_GENERAL.Controls.Add(Me.DTP_HANDDELIVERED)
        resources.ApplyResources(Me.TAB_GENERAL, "TAB_GENERAL")
        Me.TAB_GENERAL.Name = "TAB_GENERAL"
        Me.TAB_GENERAL.UseVisualStyleBackColor = True
        '
        'chk_readyToShip
        '
        resources.ApplyResources(Me.chk_readyToShip, "chk_readyToShip")
        Me.chk_readyToShip.Name = "chk_readyToShip"
        '
        'dtp_readyToShip
        '
        resources.ApplyResources(Me.dtp_readyToShip, "dtp_readyToShip")
        Me.dtp_readyToShip.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_readyToShip.Name = "dtp_readyToShip"
        Me.dtp_readyToShip.ShowUpDown = True
        '
        'PCB_AUTOGENERATE
        '
        resources.ApplyResources(Me.PCB_AUTOGENERATE, "PCB_AUTOGENERATE")
        Me.PCB_AUTOGENERATE.Name = "PCB_AUTOGENERATE"
        Me.PCB_AUTOGENERATE.TabStop = False
        '
        'PCB_AUTO
        '
        resources.ApplyResources(Me.PCB_AUTO, "PCB_AUTO")
        Me.PCB_AUTO.Name = "PCB_AUTO"
        Me.PCB_AUTO.TabStop = False
        '
        'DTP_SHIPPED
        '
        resources.ApplyResources(Me.DTP_SHIPPED, "DTP_SHIPPED")
        Me.DTP_SHIPPED.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_SHIPPED.Name = "DTP_SHIPPED"
        Me.DTP_SHIPPED.ShowUpDown = True
        '
        'DTP_COLLECTEDBYFA
        '
        resources.ApplyResources(Me.DTP_COLLECTEDBYFA, "DTP_COLLECTEDBYFA")
        Me.DTP_COLLECTEDBYFA.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_COLLECTEDBYFA.Name = "DTP_COLLECTEDBYFA"
        Me.DTP_COLLECTEDBYFA.ShowUpDown = True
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
        'CHB_COLLECTEDBYFA
        '
        resources.ApplyResources(Me.CHB_COLLECTEDBYFA, "CHB_COLLECTEDBYFA")
        Me.CHB_COLLECTEDBYFA.Name = "CHB_COLLECTEDBYFA"
        '
        'CHB_SHIPPED
        '
        resources.ApplyResources(Me.CHB_SHIPPED, "CHB_SHIPPED")
        Me.CHB_SHIPPED.Name = "CHB_SHIPPED"
        '
        'DTP_HANDDELIVERED
        '
        resources.ApplyResources(Me.DTP_HANDDELIVERED, "DTP_HANDDELIVERED")
        Me.DTP_HANDDELIVERED.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_HANDDELIVERED.Name = "DTP_HANDDELIVERED"
        Me.DTP_HANDDELIVERED.ShowUpDown = True
        '
        'TAB_REQUISITION
        '
        Me.TAB_REQUISITION.Controls.Add(Me.RTB_PARTIAL)
        Me.TAB_REQUISITION.Controls.Add(Me.CHB_PARTIAL)
        Me.TAB_REQUISITION.Controls.Add(Me.TBX_CUSTOMERREF)
        Me.TAB_REQUISITION.Controls.Add(Me.LBL_CUSTOMERREF)
        Me.TAB_REQUISITION.Controls.Add(Me.LBL_ORDER)
        Me.TAB_REQUISITION.Controls.Add(Me.BTN_ORDER)
        Me.TAB_REQUISITION.Controls.Add(Me.CBX_PRIORITYLEVEL)
        Me.TAB_REQUISITION.Controls.Add(Me.LBL_PRIORITYLEVEL)
        Me.TAB_REQUISITION.Controls.Add(Me.TBX_CUSTOMER)
        Me.TAB_REQUISITION.Controls.Add(Me.TBX_ORDER)
        Me.TAB_REQUISITION.Controls.Add(Me.LBL_CUSTOMER)
        resources.ApplyResources(Me.TAB_REQUISITION, "TAB_REQUISITION")
        Me.TAB_REQUISITION.Name = "TAB_REQUISITION"
        Me.TAB_REQUISITION.UseVisualStyleBackColor = True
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
        'TBX_CUSTOMERREF
        '
        resources.ApplyResources(Me.TBX_CUSTOMERREF, "TBX_CUSTOMERREF")
        Me.TBX_CUSTOMERREF.Name = "TBX_CUSTOMERREF"
        '
        'LBL_CUSTOMERREF
        '
        resources.ApplyResources(Me.LBL_CUSTOMERREF, "LBL_CUSTOMERREF")
        Me.LBL_CUSTOMERREF.Name = "LBL_CUSTOMERREF"
        '
        'TAB_CUSTOMS
        '
        Me.TAB_CUSTOMS.Controls.Add(Me.TBX_COCENCLOSED)
        Me.TAB_CUSTOMS.Controls.Add(Me.Label1)
        Me.TAB_CUSTOMS.Controls.Add(Me.LBL_EXPORTDOC)
        Me.TAB_CUSTOMS.Controls.Add(Me.LBL_ITEM)
        Me.TAB_CUSTOMS.Controls.Add(Me.LBL_CUSTOMSDATE)
        Me.TAB_CUSTOMS.Controls.Add(Me.DTP_CUSTOMSDATE)
        Me.TAB_CUSTOMS.Controls.Add(Me.TBX_EXPORTDOC)
        Me.TAB_CUSTOMS.Controls.Add(Me.TBX_ITEM)
        resources.ApplyResources(Me.TAB_CUSTOMS, "TAB_CUSTOMS")
        Me.TAB_CUSTOMS.Name = "TAB_CUSTOMS"
        Me.TAB_CUSTOMS.UseVisualStyleBackColor = True
        '
        'TBX_COCENCLOSED
        '
        resources.ApplyResources(Me.TBX_COCENCLOSED, "TBX_COCENCLOSED")
        Me.TBX_COCENCLOSED.Name = "TBX_COCENCLOSED"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'TAB_RO
        '
        Me.TAB_RO.Controls.Add(Me.Label2)
        Me.TAB_RO.Controls.Add(Me.btn_ro)
        Me.TAB_RO.Controls.Add(Me.TBX_RONumber)
        resources.ApplyResources(Me.TAB_RO, "TAB_RO")
        Me.TAB_RO.Name = "TAB_RO"
        Me.TAB_RO.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'btn_ro
        '
        resources.ApplyResources(Me.btn_ro, "btn_ro")
        Me.btn_ro.Name = "btn_ro"
        '
        'TBX_RONumber
        '
        Me.TBX_RONumber.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.TBX_RONumber, "TBX_RONumber")
        Me.TBX_RONumber.Name = "TBX_RONumber"
        '
        'TAB_RRQ
        '
        Me.TAB_RRQ.Controls.Add(Me.Label3)
        Me.TAB_RRQ.Controls.Add(Me.btn_repairReq)
        Me.TAB_RRQ.Controls.Add(Me.tbx_RepairReq)
        resources.ApplyResources(Me.TAB_RRQ, "TAB_RRQ")
        Me.TAB_RRQ.Name = "TAB_RRQ"
        Me.TAB_RRQ.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'btn_repairReq
        '
        resources.ApplyResources(Me.btn_repairReq, "btn_repairReq")
        Me.btn_repairReq.Name = "btn_repairReq"
        '
        'tbx_RepairReq
        '
        Me.tbx_RepairReq.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.tbx_RepairReq, "tbx_RepairReq")
        Me.tbx_RepairReq.Name = "tbx_RepairReq"
        '
        'TAB_EXC_FLAT
        '
        Me.TAB_EXC_FLAT.Controls.Add(Me.Label4)
        Me.TAB_EXC_FLAT.Controls.Add(Me.btn_exc_flat)
        Me.TAB_EXC_FLAT.Controls.Add(Me.tbx_Exc_Flat)
        resources.ApplyResources(Me.TAB_EXC_FLAT, "TAB_EXC_FLAT")
        Me.TAB_EXC_FLAT.Name = "TAB_EXC_FLAT"
        Me.TAB_EXC_FLAT.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'btn_exc_flat
        '
        resources.ApplyResources(Me.btn_exc_flat, "btn_exc_flat")
        Me.btn_exc_flat.Name = "btn_exc_flat"
        '
        'tbx_Exc_Flat
        '
        Me.tbx_Exc_Flat.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.tbx_Exc_Flat, "tbx_Exc_Flat")
        Me.tbx_Exc_Flat.Name = "tbx_Exc_Flat"
        '
        'TAB_EXC_FOUR
        '
        Me.TAB_EXC_FOUR.Controls.Add(Me.Label5)
        Me.TAB_EXC_FOUR.Controls.Add(Me.Button1)
        Me.TAB_EXC_FOUR.Controls.Add(Me.tbx_EONumber)
        resources.ApplyResources(Me.TAB_EXC_FOUR, "TAB_EXC_FOUR")
        Me.TAB_EXC_FOUR.Name = "TAB_EXC_FOUR"
        Me.TAB_EXC_FOUR.UseVisualStyleBackColor = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        '
        'tbx_EONumber
        '
        Me.tbx_EONumber.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.tbx_EONumber, "tbx_EONumber")
        Me.tbx_EONumber.Name = "tbx_EONumber"
        '
        'TAB_WORKORDER
        '
        Me.TAB_WORKORDER.Controls.Add(Me.Label6)
        Me.TAB_WORKORDER.Controls.Add(Me.btn_WorkOrder)
        Me.TAB_WORKORDER.Controls.Add(Me.tbx_WorkOrder)
        resources.ApplyResources(Me.TAB_WORKORDER, "TAB_WORKORDER")
        Me.TAB_WORKORDER.Name = "TAB_WORKORDER"
        Me.TAB_WORKORDER.UseVisualStyleBackColor = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'btn_WorkOrder
        '
        resources.ApplyResources(Me.btn_WorkOrder, "btn_WorkOrder")
        Me.btn_WorkOrder.Name = "btn_WorkOrder"
        '
        'tbx_WorkOrder
        '
        Me.tbx_WorkOrder.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.tbx_WorkOrder, "tbx_WorkOrder")
        Me.tbx_WorkOrder.Name = "tbx_WorkOrder"
        '
        'BTN_CREATERF
        '
        resources.ApplyResources(Me.BTN_CREATERF, "BTN_CREATERF")
        Me.BTN_CREATERF.Name = "BTN_CREATERF"
        '
        'ShowToolTip
        '
        Me.ShowToolTip.ShowAlways = True
        '
        'btn_packingList
        '
        resources.ApplyResources(Me.btn_packingList, "btn_packingList")
        Me.btn_packingList.Name = "btn_packingList"
        '
        'FRM_DELIVERY
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.btn_packingList)
        Me.Controls.Add(Me.BTN_CREATERF)
        Me.Controls.Add(Me.TAB_MAIN)
        Me.Controls.Add(Me.TAB_DELIVERY)
        Me.Name = "FRM_DELIVERY"
        Me.TAB_DELIVERY.ResumeLayout(False)
        Me.TAB_DELIVERY_DETAILS.ResumeLayout(False)
        CType(Me.FPS_DELIVERY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_DELIVERY_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_PACKAGES.ResumeLayout(False)
        CType(Me.FPS_PACKAGES, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PACKAGES_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_DELIVERY_NOTE.ResumeLayout(False)
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_MAIN.ResumeLayout(False)
        Me.TAB_GENERAL.ResumeLayout(False)
        Me.TAB_GENERAL.PerformLayout()
        CType(Me.PCB_AUTOGENERATE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCB_AUTO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_REQUISITION.ResumeLayout(False)
        Me.TAB_REQUISITION.PerformLayout()
        Me.TAB_CUSTOMS.ResumeLayout(False)
        Me.TAB_CUSTOMS.PerformLayout()
        Me.TAB_RO.ResumeLayout(False)
        Me.TAB_RO.PerformLayout()
        Me.TAB_RRQ.ResumeLayout(False)
        Me.TAB_RRQ.PerformLayout()
        Me.TAB_EXC_FLAT.ResumeLayout(False)
        Me.TAB_EXC_FLAT.PerformLayout()
        Me.TAB_EXC_FOUR.ResumeLayout(False)
        Me.TAB_EXC_FOUR.PerformLayout()
        Me.TAB_WORKORDER.ResumeLayout(False)
        Me.TAB_WORKORDER.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
