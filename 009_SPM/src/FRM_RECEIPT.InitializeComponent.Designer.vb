Imports FarPoint.Win.Spread.CellType
Imports System.Windows.Forms
Imports FarPoint.Win.Spread
Imports AMS.DocumentXML

Partial Class FRM_RECEIPT
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_RECEIPT))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Me.TBX_BOE = New System.Windows.Forms.TextBox
        Me.LBL_BOE = New System.Windows.Forms.Label
        Me.TBX_ORDER = New System.Windows.Forms.TextBox
        Me.LBL_ORDER = New System.Windows.Forms.Label
        Me.LBL_DATE = New System.Windows.Forms.Label
        Me.TBX_IMPORTDOC = New System.Windows.Forms.TextBox
        Me.LBL_IMPORTDOC = New System.Windows.Forms.Label
        Me.LBL_FORWARDAGENT = New System.Windows.Forms.Label
        Me.CBX_FORWARDAGENT = New System.Windows.Forms.ComboBox
        Me.TAB_RECEIPT = New System.Windows.Forms.TabControl
        Me.TAB_RECEIPT_DETAILS = New System.Windows.Forms.TabPage
        Me.FPS_RECEIPT = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_RECEIPT = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_RECEIPT_VIEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_RECEIPT_VIEW_PN = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.CTXMNU_RECEIPT_ADD = New System.Windows.Forms.MenuItem
        Me.CTXMNU_RECEIPT_ALTERNATE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_RECEIPT_DUPLICATE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_RECEIPT_PNCOPY = New System.Windows.Forms.MenuItem
        Me.CTXMNU_RECEIPT_SetManufacturer = New System.Windows.Forms.MenuItem
        Me.ctx_pictures = New System.Windows.Forms.MenuItem
        Me.FPS_RECEIPT_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_PACKAGES = New System.Windows.Forms.TabPage
        Me.FPS_PACKAGES = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_PACKAGE = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_PACKAGE_NEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_PACKAGE_DELETE = New System.Windows.Forms.MenuItem
        Me.FPS_PACKAGES_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_RECEIPT_NOTE = New System.Windows.Forms.TabPage
        Me.RTB_COMMENT = New System.Windows.Forms.RichTextBox
        Me.LBL_AWB = New System.Windows.Forms.Label
        Me.TBX_AWB = New System.Windows.Forms.TextBox
        Me.BTN_ORDER = New System.Windows.Forms.Button
        Me.DTP_DATE = New System.Windows.Forms.DateTimePicker
        Me.MenuExtender1 = New VelveVik.MenuExtender
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TBX_VENDOR = New System.Windows.Forms.TextBox
        Me.LBL_VENDOR = New System.Windows.Forms.Label
        Me.CBX_PRIORITYLEVEL = New System.Windows.Forms.ComboBox
        Me.LBL_PRIORITYLEVEL = New System.Windows.Forms.Label
        Me.BTN_NUMBER = New System.Windows.Forms.Button
        Me.LBL_NUMBER = New System.Windows.Forms.Label
        Me.TBX_NUMBER = New System.Windows.Forms.TextBox
        Me.CBX_RECEIPTTYPE = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.CBX_SITE = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TBX_ITEM = New System.Windows.Forms.TextBox
        Me.LBL_ITEM = New System.Windows.Forms.Label
        Me.LBL_CUSTOMSDATE = New System.Windows.Forms.Label
        Me.DTP_CUSTOMSDATE = New System.Windows.Forms.DateTimePicker
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TAB_GENERAL = New System.Windows.Forms.TabPage
        Me.dtp_physically = New System.Windows.Forms.DateTimePicker
        Me.PCT_AUTOGENERATE = New System.Windows.Forms.PictureBox
        Me.PCT_DROPSHIPMENT = New System.Windows.Forms.PictureBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.LBL_SUPPCOC = New System.Windows.Forms.Label
        Me.TBX_SUPPCOC = New System.Windows.Forms.TextBox
        Me.TAB_PO = New System.Windows.Forms.TabPage
        Me.TAB_CUSTOMS = New System.Windows.Forms.TabPage
        Me.TAB_RRQ = New System.Windows.Forms.TabPage
        Me.btn_rrq = New System.Windows.Forms.Button
        Me.TBX_RRQ = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TAB_RO = New System.Windows.Forms.TabPage
        Me.Label5 = New System.Windows.Forms.Label
        Me.btn_custSuppliedMaterial = New System.Windows.Forms.Button
        Me.btn_Ro = New System.Windows.Forms.Button
        Me.tbx_ro = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TAB_EXCCLIENT = New System.Windows.Forms.TabPage
        Me.btn_excClient = New System.Windows.Forms.Button
        Me.tbx_excClient = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TAB_EXCORDER = New System.Windows.Forms.TabPage
        Me.btn_EO = New System.Windows.Forms.Button
        Me.tbx_eo = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TAB_WORKORDER = New System.Windows.Forms.TabPage
        Me.btn_WorkOrder = New System.Windows.Forms.Button
        Me.tbx_WorkOrder = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.ShowToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProviderWarning = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ctx_item = New System.Windows.Forms.MenuItem
        Me.TAB_RECEIPT.SuspendLayout()
        Me.TAB_RECEIPT_DETAILS.SuspendLayout()
        CType(Me.FPS_RECEIPT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_RECEIPT_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_PACKAGES.SuspendLayout()
        CType(Me.FPS_PACKAGES, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PACKAGES_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_RECEIPT_NOTE.SuspendLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TAB_GENERAL.SuspendLayout()
        CType(Me.PCT_AUTOGENERATE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCT_DROPSHIPMENT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_PO.SuspendLayout()
        Me.TAB_CUSTOMS.SuspendLayout()
        Me.TAB_RRQ.SuspendLayout()
        Me.TAB_RO.SuspendLayout()
        Me.TAB_EXCCLIENT.SuspendLayout()
        Me.TAB_EXCORDER.SuspendLayout()
        Me.TAB_WORKORDER.SuspendLayout()
        CType(Me.ErrorProviderWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TBX_BOE
        '
        resources.ApplyResources(Me.TBX_BOE, "TBX_BOE")
        Me.TBX_BOE.Name = "TBX_BOE"
        '
        'LBL_BOE
        '
        resources.ApplyResources(Me.LBL_BOE, "LBL_BOE")
        Me.LBL_BOE.Name = "LBL_BOE"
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
        'TBX_IMPORTDOC
        '
        resources.ApplyResources(Me.TBX_IMPORTDOC, "TBX_IMPORTDOC")
        Me.TBX_IMPORTDOC.Name = "TBX_IMPORTDOC"
        '
        'LBL_IMPORTDOC
        '
        resources.ApplyResources(Me.LBL_IMPORTDOC, "LBL_IMPORTDOC")
        Me.LBL_IMPORTDOC.Name = "LBL_IMPORTDOC"
        '
        'LBL_FORWARDAGENT
        '
        resources.ApplyResources(Me.LBL_FORWARDAGENT, "LBL_FORWARDAGENT")
        Me.LBL_FORWARDAGENT.Name = "LBL_FORWARDAGENT"
        '
        'CBX_FORWARDAGENT
        '
        Me.CBX_FORWARDAGENT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_FORWARDAGENT, "CBX_FORWARDAGENT")
        Me.CBX_FORWARDAGENT.Name = "CBX_FORWARDAGENT"
        '
        'TAB_RECEIPT
        '
        resources.ApplyResources(Me.TAB_RECEIPT, "TAB_RECEIPT")
        Me.TAB_RECEIPT.Controls.Add(Me.TAB_RECEIPT_DETAILS)
        Me.TAB_RECEIPT.Controls.Add(Me.TAB_PACKAGES)
        Me.TAB_RECEIPT.Controls.Add(Me.TAB_RECEIPT_NOTE)
        Me.TAB_RECEIPT.Name = "TAB_RECEIPT"
        Me.TAB_RECEIPT.SelectedIndex = 0
        Me.TAB_RECEIPT.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'TAB_RECEIPT_DETAILS
        '
        Me.TAB_RECEIPT_DETAILS.Controls.Add(Me.FPS_RECEIPT)
        resources.ApplyResources(Me.TAB_RECEIPT_DETAILS, "TAB_RECEIPT_DETAILS")
        Me.TAB_RECEIPT_DETAILS.Name = "TAB_RECEIPT_DETAILS"
        '
        'FPS_RECEIPT
        '
        resources.ApplyResources(Me.FPS_RECEIPT, "FPS_RECEIPT")
        Me.FPS_RECEIPT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_RECEIPT.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_RECEIPT.ContextMenu = Me.CTXMNU_RECEIPT
        Me.FPS_RECEIPT.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_RECEIPT.Name = "FPS_RECEIPT"
        Me.FPS_RECEIPT.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_RECEIPT.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_RECEIPT_Sheet1})
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_RECEIPT.TextTipAppearance = TipAppearance1
        Me.FPS_RECEIPT.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_RECEIPT
        '
        Me.CTXMNU_RECEIPT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_RECEIPT_VIEW, Me.CTXMNU_RECEIPT_ADD, Me.CTXMNU_RECEIPT_ALTERNATE, Me.CTXMNU_RECEIPT_DUPLICATE, Me.CTXMNU_RECEIPT_PNCOPY, Me.CTXMNU_RECEIPT_SetManufacturer, Me.ctx_pictures})
        '
        'CTXMNU_RECEIPT_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RECEIPT_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_RECEIPT_VIEW, "CTXMNU_RECEIPT_VIEW")
        Me.CTXMNU_RECEIPT_VIEW.Index = 0
        Me.CTXMNU_RECEIPT_VIEW.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_RECEIPT_VIEW_PN, Me.MenuItem1, Me.ctx_item})
        Me.CTXMNU_RECEIPT_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_RECEIPT_VIEW, Nothing)
        '
        'CTXMNU_RECEIPT_VIEW_PN
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RECEIPT_VIEW_PN, True)
        Me.MenuExtender1.SetImage(Me.CTXMNU_RECEIPT_VIEW_PN, CType(resources.GetObject("CTXMNU_RECEIPT_VIEW_PN.Image"), System.Drawing.Image))
        Me.CTXMNU_RECEIPT_VIEW_PN.Index = 0
        Me.CTXMNU_RECEIPT_VIEW_PN.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_RECEIPT_VIEW_PN, Nothing)
        resources.ApplyResources(Me.CTXMNU_RECEIPT_VIEW_PN, "CTXMNU_RECEIPT_VIEW_PN")
        '
        'MenuItem1
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem1, True)
        Me.MenuItem1.Index = 1
        Me.MenuItem1.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.MenuItem1, "Traceability")
        resources.ApplyResources(Me.MenuItem1, "MenuItem1")
        '
        'CTXMNU_RECEIPT_ADD
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RECEIPT_ADD, True)
        resources.ApplyResources(Me.CTXMNU_RECEIPT_ADD, "CTXMNU_RECEIPT_ADD")
        Me.CTXMNU_RECEIPT_ADD.Index = 1
        Me.CTXMNU_RECEIPT_ADD.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_RECEIPT_ADD, "Add")
        '
        'CTXMNU_RECEIPT_ALTERNATE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RECEIPT_ALTERNATE, True)
        resources.ApplyResources(Me.CTXMNU_RECEIPT_ALTERNATE, "CTXMNU_RECEIPT_ALTERNATE")
        Me.CTXMNU_RECEIPT_ALTERNATE.Index = 2
        Me.CTXMNU_RECEIPT_ALTERNATE.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_RECEIPT_ALTERNATE, Nothing)
        '
        'CTXMNU_RECEIPT_DUPLICATE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RECEIPT_DUPLICATE, True)
        resources.ApplyResources(Me.CTXMNU_RECEIPT_DUPLICATE, "CTXMNU_RECEIPT_DUPLICATE")
        Me.CTXMNU_RECEIPT_DUPLICATE.Index = 3
        Me.CTXMNU_RECEIPT_DUPLICATE.OwnerDraw = True
        '
        'CTXMNU_RECEIPT_PNCOPY
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RECEIPT_PNCOPY, True)
        resources.ApplyResources(Me.CTXMNU_RECEIPT_PNCOPY, "CTXMNU_RECEIPT_PNCOPY")
        Me.MenuExtender1.SetImage(Me.CTXMNU_RECEIPT_PNCOPY, CType(resources.GetObject("CTXMNU_RECEIPT_PNCOPY.Image"), System.Drawing.Image))
        Me.CTXMNU_RECEIPT_PNCOPY.Index = 4
        Me.CTXMNU_RECEIPT_PNCOPY.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_RECEIPT_PNCOPY, Nothing)
        '
        'CTXMNU_RECEIPT_SetManufacturer
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RECEIPT_SetManufacturer, True)
        resources.ApplyResources(Me.CTXMNU_RECEIPT_SetManufacturer, "CTXMNU_RECEIPT_SetManufacturer")
        Me.CTXMNU_RECEIPT_SetManufacturer.Index = 5
        Me.CTXMNU_RECEIPT_SetManufacturer.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_RECEIPT_SetManufacturer, "Manufacturer")
        '
        'ctx_pictures
        '
        Me.MenuExtender1.SetDrawMenu(Me.ctx_pictures, True)
        Me.MenuExtender1.SetImage(Me.ctx_pictures, CType(resources.GetObject("ctx_pictures.Image"), System.Drawing.Image))
        Me.ctx_pictures.Index = 6
        Me.ctx_pictures.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.ctx_pictures, Nothing)
        resources.ApplyResources(Me.ctx_pictures, "ctx_pictures")
        '
        'FPS_RECEIPT_Sheet1
        '
        Me.FPS_RECEIPT_Sheet1.Reset()
        Me.FPS_RECEIPT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_RECEIPT_Sheet1.SheetName = "Sheet1"
        Me.FPS_RECEIPT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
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
        'TAB_RECEIPT_NOTE
        '
        Me.TAB_RECEIPT_NOTE.Controls.Add(Me.RTB_COMMENT)
        resources.ApplyResources(Me.TAB_RECEIPT_NOTE, "TAB_RECEIPT_NOTE")
        Me.TAB_RECEIPT_NOTE.Name = "TAB_RECEIPT_NOTE"
        '
        'RTB_COMMENT
        '
        resources.ApplyResources(Me.RTB_COMMENT, "RTB_COMMENT")
        Me.RTB_COMMENT.Name = "RTB_COMMENT"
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
        'BTN_ORDER
        '
        resources.ApplyResources(Me.BTN_ORDER, "BTN_ORDER")
        Me.BTN_ORDER.Name = "BTN_ORDER"
        '
        'DTP_DATE
        '
        resources.ApplyResources(Me.DTP_DATE, "DTP_DATE")
        Me.DTP_DATE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_DATE.Name = "DTP_DATE"
        '
        'MenuExtender1
        '
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        '
        'TBX_VENDOR
        '
        resources.ApplyResources(Me.TBX_VENDOR, "TBX_VENDOR")
        Me.TBX_VENDOR.Name = "TBX_VENDOR"
        '
        'LBL_VENDOR
        '
        resources.ApplyResources(Me.LBL_VENDOR, "LBL_VENDOR")
        Me.LBL_VENDOR.Name = "LBL_VENDOR"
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
        'TBX_NUMBER
        '
        Me.TBX_NUMBER.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.TBX_NUMBER, "TBX_NUMBER")
        Me.TBX_NUMBER.Name = "TBX_NUMBER"
        '
        'CBX_RECEIPTTYPE
        '
        Me.CBX_RECEIPTTYPE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_RECEIPTTYPE, "CBX_RECEIPTTYPE")
        Me.CBX_RECEIPTTYPE.Name = "CBX_RECEIPTTYPE"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'CBX_SITE
        '
        Me.CBX_SITE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_SITE, "CBX_SITE")
        Me.CBX_SITE.Name = "CBX_SITE"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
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
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TAB_GENERAL)
        Me.TabControl1.Controls.Add(Me.TAB_PO)
        Me.TabControl1.Controls.Add(Me.TAB_CUSTOMS)
        Me.TabControl1.Controls.Add(Me.TAB_RRQ)
        Me.TabControl1.Controls.Add(Me.TAB_RO)
        Me.TabControl1.Controls.Add(Me.TAB_EXCCLIENT)
        Me.TabControl1.Controls.Add(Me.TAB_EXCORDER)
        Me.TabControl1.Controls.Add(Me.TAB_WORKORDER)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'TAB_GENERAL
        '
        Me.TAB_GENERAL.Controls.Add(Me.CBX_FORWARDAGENT)
        Me.TAB_GENERAL.Controls.Add(Me.dtp_physically)
        Me.TAB_GENERAL.Controls.Add(Me.PCT_AUTOGENERATE)
        Me.TAB_GENERAL.Controls.Add(Me.PCT_DROPSHIPMENT)
        Me.TAB_GENERAL.Controls.Add(Me.TBX_NUMBER)
        Me.TAB_GENERAL.Controls.Add(Me.BTN_NUMBER)
        Me.TAB_GENERAL.Controls.Add(Me.LBL_NUMBER)
        Me.TAB_GENERAL.Controls.Add(Me.LBL_FORWARDAGENT)
        Me.TAB_GENERAL.Controls.Add(Me.TBX_BOE)
        Me.TAB_GENERAL.Controls.Add(Me.LBL_AWB)
        Me.TAB_GENERAL.Controls.Add(Me.TBX_AWB)
        Me.TAB_GENERAL.Controls.Add(Me.LBL_BOE)
        Me.TAB_GENERAL.Controls.Add(Me.DTP_DATE)
        Me.TAB_GENERAL.Controls.Add(Me.Label9)
        Me.TAB_GENERAL.Controls.Add(Me.LBL_DATE)
        Me.TAB_GENERAL.Controls.Add(Me.CBX_RECEIPTTYPE)
        Me.TAB_GENERAL.Controls.Add(Me.Label2)
        Me.TAB_GENERAL.Controls.Add(Me.Label1)
        Me.TAB_GENERAL.Controls.Add(Me.CBX_SITE)
        Me.TAB_GENERAL.Controls.Add(Me.LBL_SUPPCOC)
        Me.TAB_GENERAL.Controls.Add(Me.TBX_SUPPCOC)
        resources.ApplyResources(Me.TAB_GENERAL, "TAB_GENERAL")
        Me.TAB_GENERAL.Name = "TAB_GENERAL"
        Me.TAB_GENERAL.UseVisualStyleBackColor = True
        '
        'dtp_physically
        '
        Me.dtp_physically.Checked = False
        Me.dtp_physically.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        resources.ApplyResources(Me.dtp_physically, "dtp_physically")
        Me.dtp_physically.Name = "dtp_physically"
        Me.dtp_physically.ShowCheckBox = True
        '
        'PCT_AUTOGENERATE
        '
        resources.ApplyResources(Me.PCT_AUTOGENERATE, "PCT_AUTOGENERATE")
        Me.PCT_AUTOGENERATE.Name = "PCT_AUTOGENERATE"
        Me.PCT_AUTOGENERATE.TabStop = False
        '
        'PCT_DROPSHIPMENT
        '
        resources.ApplyResources(Me.PCT_DROPSHIPMENT, "PCT_DROPSHIPMENT")
        Me.PCT_DROPSHIPMENT.Name = "PCT_DROPSHIPMENT"
        Me.PCT_DROPSHIPMENT.TabStop = False
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'LBL_SUPPCOC
        '
        resources.ApplyResources(Me.LBL_SUPPCOC, "LBL_SUPPCOC")
        Me.LBL_SUPPCOC.Name = "LBL_SUPPCOC"
        '
        'TBX_SUPPCOC
        '
        resources.ApplyResources(Me.TBX_SUPPCOC, "TBX_SUPPCOC")
        Me.TBX_SUPPCOC.Name = "TBX_SUPPCOC"
        '
        'TAB_PO
        '
        Me.TAB_PO.Controls.Add(Me.BTN_ORDER)
        Me.TAB_PO.Controls.Add(Me.TBX_ORDER)
        Me.TAB_PO.Controls.Add(Me.LBL_ORDER)
        Me.TAB_PO.Controls.Add(Me.TBX_VENDOR)
        Me.TAB_PO.Controls.Add(Me.LBL_VENDOR)
        Me.TAB_PO.Controls.Add(Me.CBX_PRIORITYLEVEL)
        Me.TAB_PO.Controls.Add(Me.LBL_PRIORITYLEVEL)
        resources.ApplyResources(Me.TAB_PO, "TAB_PO")
        Me.TAB_PO.Name = "TAB_PO"
        Me.TAB_PO.UseVisualStyleBackColor = True
        '
        'TAB_CUSTOMS
        '
        Me.TAB_CUSTOMS.Controls.Add(Me.LBL_IMPORTDOC)
        Me.TAB_CUSTOMS.Controls.Add(Me.DTP_CUSTOMSDATE)
        Me.TAB_CUSTOMS.Controls.Add(Me.LBL_CUSTOMSDATE)
        Me.TAB_CUSTOMS.Controls.Add(Me.LBL_ITEM)
        Me.TAB_CUSTOMS.Controls.Add(Me.TBX_IMPORTDOC)
        Me.TAB_CUSTOMS.Controls.Add(Me.TBX_ITEM)
        resources.ApplyResources(Me.TAB_CUSTOMS, "TAB_CUSTOMS")
        Me.TAB_CUSTOMS.Name = "TAB_CUSTOMS"
        Me.TAB_CUSTOMS.UseVisualStyleBackColor = True
        '
        'TAB_RRQ
        '
        Me.TAB_RRQ.Controls.Add(Me.btn_rrq)
        Me.TAB_RRQ.Controls.Add(Me.TBX_RRQ)
        Me.TAB_RRQ.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.TAB_RRQ, "TAB_RRQ")
        Me.TAB_RRQ.Name = "TAB_RRQ"
        Me.TAB_RRQ.UseVisualStyleBackColor = True
        '
        'btn_rrq
        '
        resources.ApplyResources(Me.btn_rrq, "btn_rrq")
        Me.btn_rrq.Name = "btn_rrq"
        '
        'TBX_RRQ
        '
        Me.TBX_RRQ.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.TBX_RRQ, "TBX_RRQ")
        Me.TBX_RRQ.Name = "TBX_RRQ"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'TAB_RO
        '
        Me.TAB_RO.Controls.Add(Me.Label5)
        Me.TAB_RO.Controls.Add(Me.btn_custSuppliedMaterial)
        Me.TAB_RO.Controls.Add(Me.btn_Ro)
        Me.TAB_RO.Controls.Add(Me.tbx_ro)
        Me.TAB_RO.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.TAB_RO, "TAB_RO")
        Me.TAB_RO.Name = "TAB_RO"
        Me.TAB_RO.UseVisualStyleBackColor = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'btn_custSuppliedMaterial
        '
        resources.ApplyResources(Me.btn_custSuppliedMaterial, "btn_custSuppliedMaterial")
        Me.btn_custSuppliedMaterial.Name = "btn_custSuppliedMaterial"
        Me.btn_custSuppliedMaterial.UseVisualStyleBackColor = True
        '
        'btn_Ro
        '
        resources.ApplyResources(Me.btn_Ro, "btn_Ro")
        Me.btn_Ro.Name = "btn_Ro"
        '
        'tbx_ro
        '
        Me.tbx_ro.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.tbx_ro, "tbx_ro")
        Me.tbx_ro.Name = "tbx_ro"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'TAB_EXCCLIENT
        '
        Me.TAB_EXCCLIENT.Controls.Add(Me.btn_excClient)
        Me.TAB_EXCCLIENT.Controls.Add(Me.tbx_excClient)
        Me.TAB_EXCCLIENT.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.TAB_EXCCLIENT, "TAB_EXCCLIENT")
        Me.TAB_EXCCLIENT.Name = "TAB_EXCCLIENT"
        Me.TAB_EXCCLIENT.UseVisualStyleBackColor = True
        '
        'btn_excClient
        '
        resources.ApplyResources(Me.btn_excClient, "btn_excClient")
        Me.btn_excClient.Name = "btn_excClient"
        '
        'tbx_excClient
        '
        Me.tbx_excClient.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.tbx_excClient, "tbx_excClient")
        Me.tbx_excClient.Name = "tbx_excClient"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'TAB_EXCORDER
        '
        Me.TAB_EXCORDER.Controls.Add(Me.btn_EO)
        Me.TAB_EXCORDER.Controls.Add(Me.tbx_eo)
        Me.TAB_EXCORDER.Controls.Add(Me.Label7)
        resources.ApplyResources(Me.TAB_EXCORDER, "TAB_EXCORDER")
        Me.TAB_EXCORDER.Name = "TAB_EXCORDER"
        Me.TAB_EXCORDER.UseVisualStyleBackColor = True
        '
        'btn_EO
        '
        resources.ApplyResources(Me.btn_EO, "btn_EO")
        Me.btn_EO.Name = "btn_EO"
        '
        'tbx_eo
        '
        Me.tbx_eo.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.tbx_eo, "tbx_eo")
        Me.tbx_eo.Name = "tbx_eo"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'TAB_WORKORDER
        '
        Me.TAB_WORKORDER.Controls.Add(Me.btn_WorkOrder)
        Me.TAB_WORKORDER.Controls.Add(Me.tbx_WorkOrder)
        Me.TAB_WORKORDER.Controls.Add(Me.Label8)
        resources.ApplyResources(Me.TAB_WORKORDER, "TAB_WORKORDER")
        Me.TAB_WORKORDER.Name = "TAB_WORKORDER"
        Me.TAB_WORKORDER.UseVisualStyleBackColor = True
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
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'ErrorProviderWarning
        '
        Me.ErrorProviderWarning.ContainerControl = Me
        '
        'ctx_item
        '
        Me.MenuExtender1.SetDrawMenu(Me.ctx_item, True)
        Me.MenuExtender1.SetImage(Me.ctx_item, CType(resources.GetObject("ctx_item.Image"), System.Drawing.Image))
        Me.ctx_item.Index = 2
        Me.ctx_item.OwnerDraw = True
        resources.ApplyResources(Me.ctx_item, "ctx_item")
        '
        'FRM_RECEIPT
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TAB_RECEIPT)
        Me.Name = "FRM_RECEIPT"
        Me.TAB_RECEIPT.ResumeLayout(False)
        Me.TAB_RECEIPT_DETAILS.ResumeLayout(False)
        CType(Me.FPS_RECEIPT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_RECEIPT_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_PACKAGES.ResumeLayout(False)
        CType(Me.FPS_PACKAGES, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PACKAGES_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_RECEIPT_NOTE.ResumeLayout(False)
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TAB_GENERAL.ResumeLayout(False)
        Me.TAB_GENERAL.PerformLayout()
        CType(Me.PCT_AUTOGENERATE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCT_DROPSHIPMENT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_PO.ResumeLayout(False)
        Me.TAB_PO.PerformLayout()
        Me.TAB_CUSTOMS.ResumeLayout(False)
        Me.TAB_CUSTOMS.PerformLayout()
        Me.TAB_RRQ.ResumeLayout(False)
        Me.TAB_RRQ.PerformLayout()
        Me.TAB_RO.ResumeLayout(False)
        Me.TAB_RO.PerformLayout()
        Me.TAB_EXCCLIENT.ResumeLayout(False)
        Me.TAB_EXCCLIENT.PerformLayout()
        Me.TAB_EXCORDER.ResumeLayout(False)
        Me.TAB_EXCORDER.PerformLayout()
        Me.TAB_WORKORDER.ResumeLayout(False)
        Me.TAB_WORKORDER.PerformLayout()
        CType(Me.ErrorProviderWarning, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
