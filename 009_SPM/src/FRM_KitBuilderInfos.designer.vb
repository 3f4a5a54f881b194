Partial Class FRM_KitBuilderInfos
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FRM_RequisitionInfos))
        Me.TAB_INFOS_PN = New System.Windows.Forms.TabControl
        Me.CTXMNU_REQ = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_REQ_VIEW = New System.Windows.Forms.MenuItem
        Me.TAB_STOCK = New System.Windows.Forms.TabPage
        Me.FPS_STOCK = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_STOCK = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_STOCK_VIEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_STOCK_ADD = New System.Windows.Forms.MenuItem
        Me.FPS_STOCK_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_VENDOR = New System.Windows.Forms.TabPage
        Me.FPS_VENDOR = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_VENDOR = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_VENDOR_VIEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_VENDOR_ADD = New System.Windows.Forms.MenuItem
        Me.FPS_VENDOR_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_QUOT = New System.Windows.Forms.TabPage
        Me.FPS_QUOTATION = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_QUOT = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_QUOT_VIEW = New System.Windows.Forms.MenuItem
        Me.FPS_QUOTATION_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_REQ = New System.Windows.Forms.TabPage
        Me.FPS_REQUISITION = New FarPoint.Win.Spread.FpSpread
        Me.FPS_REQUISITION_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_RFQ = New System.Windows.Forms.TabPage
        Me.FPS_RFQ = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_RFQ = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_RFQ_VIEW = New System.Windows.Forms.MenuItem
        Me.FPS_RFQ_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_PO = New System.Windows.Forms.TabPage
        Me.FPS_PO = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_PO = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_PO_VIEW = New System.Windows.Forms.MenuItem
        Me.FPS_PO_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.MenuExtender1 = New VelveVik.MenuExtender
        Me.Timer_Vendor = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Stock = New System.Windows.Forms.Timer(Me.components)
        Me.TAB_INFOS_PN.SuspendLayout()
        Me.TAB_STOCK.SuspendLayout()
        CType(Me.FPS_STOCK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_STOCK_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_VENDOR.SuspendLayout()
        CType(Me.FPS_VENDOR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_VENDOR_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_QUOT.SuspendLayout()
        CType(Me.FPS_QUOTATION, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_QUOTATION_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_REQ.SuspendLayout()
        CType(Me.FPS_REQUISITION, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_REQUISITION_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_RFQ.SuspendLayout()
        CType(Me.FPS_RFQ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_RFQ_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_PO.SuspendLayout()
        CType(Me.FPS_PO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PO_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TAB_INFOS_PN
        '
        Me.TAB_INFOS_PN.AccessibleDescription = resources.GetString("TAB_INFOS_PN.AccessibleDescription")
        Me.TAB_INFOS_PN.AccessibleName = resources.GetString("TAB_INFOS_PN.AccessibleName")
        Me.TAB_INFOS_PN.Alignment = CType(resources.GetObject("TAB_INFOS_PN.Alignment"), System.Windows.Forms.TabAlignment)
        Me.TAB_INFOS_PN.Anchor = CType(resources.GetObject("TAB_INFOS_PN.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TAB_INFOS_PN.Appearance = CType(resources.GetObject("TAB_INFOS_PN.Appearance"), System.Windows.Forms.TabAppearance)
        Me.TAB_INFOS_PN.BackgroundImage = CType(resources.GetObject("TAB_INFOS_PN.BackgroundImage"), System.Drawing.Image)
        Me.TAB_INFOS_PN.ContextMenu = Me.CTXMNU_REQ
        Me.TAB_INFOS_PN.Controls.Add(Me.TAB_STOCK)
        Me.TAB_INFOS_PN.Controls.Add(Me.TAB_VENDOR)
        Me.TAB_INFOS_PN.Controls.Add(Me.TAB_QUOT)
        Me.TAB_INFOS_PN.Controls.Add(Me.TAB_REQ)
        Me.TAB_INFOS_PN.Controls.Add(Me.TAB_RFQ)
        Me.TAB_INFOS_PN.Controls.Add(Me.TAB_PO)
        Me.TAB_INFOS_PN.Dock = CType(resources.GetObject("TAB_INFOS_PN.Dock"), System.Windows.Forms.DockStyle)
        Me.TAB_INFOS_PN.Enabled = CType(resources.GetObject("TAB_INFOS_PN.Enabled"), Boolean)
        Me.TAB_INFOS_PN.Font = CType(resources.GetObject("TAB_INFOS_PN.Font"), System.Drawing.Font)
        Me.TAB_INFOS_PN.ImeMode = CType(resources.GetObject("TAB_INFOS_PN.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TAB_INFOS_PN.ItemSize = CType(resources.GetObject("TAB_INFOS_PN.ItemSize"), System.Drawing.Size)
        Me.TAB_INFOS_PN.Location = CType(resources.GetObject("TAB_INFOS_PN.Location"), System.Drawing.Point)
        Me.TAB_INFOS_PN.Multiline = True
        Me.TAB_INFOS_PN.Name = "TAB_INFOS_PN"
        Me.TAB_INFOS_PN.Padding = CType(resources.GetObject("TAB_INFOS_PN.Padding"), System.Drawing.Point)
        Me.TAB_INFOS_PN.RightToLeft = CType(resources.GetObject("TAB_INFOS_PN.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TAB_INFOS_PN.SelectedIndex = 0
        Me.TAB_INFOS_PN.ShowToolTips = CType(resources.GetObject("TAB_INFOS_PN.ShowToolTips"), Boolean)
        Me.TAB_INFOS_PN.Size = CType(resources.GetObject("TAB_INFOS_PN.Size"), System.Drawing.Size)
        Me.TAB_INFOS_PN.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TAB_INFOS_PN.TabIndex = CType(resources.GetObject("TAB_INFOS_PN.TabIndex"), Integer)
        Me.TAB_INFOS_PN.Text = resources.GetString("TAB_INFOS_PN.Text")
        Me.TAB_INFOS_PN.Visible = CType(resources.GetObject("TAB_INFOS_PN.Visible"), Boolean)
        '
        'CTXMNU_REQ
        '
        Me.CTXMNU_REQ.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_REQ_VIEW})
        Me.CTXMNU_REQ.RightToLeft = CType(resources.GetObject("CTXMNU_REQ.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        'CTXMNU_REQ_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQ_VIEW, True)
        Me.CTXMNU_REQ_VIEW.Enabled = CType(resources.GetObject("CTXMNU_REQ_VIEW.Enabled"), Boolean)
        Me.CTXMNU_REQ_VIEW.Index = 0
        Me.CTXMNU_REQ_VIEW.OwnerDraw = True
        Me.CTXMNU_REQ_VIEW.Shortcut = CType(resources.GetObject("CTXMNU_REQ_VIEW.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_REQ_VIEW.ShowShortcut = CType(resources.GetObject("CTXMNU_REQ_VIEW.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_REQ_VIEW, "View")
        Me.CTXMNU_REQ_VIEW.Text = resources.GetString("CTXMNU_REQ_VIEW.Text")
        Me.CTXMNU_REQ_VIEW.Visible = CType(resources.GetObject("CTXMNU_REQ_VIEW.Visible"), Boolean)
        '
        'TAB_STOCK
        '
        Me.TAB_STOCK.AccessibleDescription = resources.GetString("TAB_STOCK.AccessibleDescription")
        Me.TAB_STOCK.AccessibleName = resources.GetString("TAB_STOCK.AccessibleName")
        Me.TAB_STOCK.Anchor = CType(resources.GetObject("TAB_STOCK.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TAB_STOCK.AutoScroll = CType(resources.GetObject("TAB_STOCK.AutoScroll"), Boolean)
        Me.TAB_STOCK.AutoScrollMargin = CType(resources.GetObject("TAB_STOCK.AutoScrollMargin"), System.Drawing.Size)
        Me.TAB_STOCK.AutoScrollMinSize = CType(resources.GetObject("TAB_STOCK.AutoScrollMinSize"), System.Drawing.Size)
        Me.TAB_STOCK.BackgroundImage = CType(resources.GetObject("TAB_STOCK.BackgroundImage"), System.Drawing.Image)
        Me.TAB_STOCK.Controls.Add(Me.FPS_STOCK)
        Me.TAB_STOCK.Dock = CType(resources.GetObject("TAB_STOCK.Dock"), System.Windows.Forms.DockStyle)
        Me.TAB_STOCK.Enabled = CType(resources.GetObject("TAB_STOCK.Enabled"), Boolean)
        Me.TAB_STOCK.Font = CType(resources.GetObject("TAB_STOCK.Font"), System.Drawing.Font)
        Me.TAB_STOCK.ImageIndex = CType(resources.GetObject("TAB_STOCK.ImageIndex"), Integer)
        Me.TAB_STOCK.ImeMode = CType(resources.GetObject("TAB_STOCK.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TAB_STOCK.Location = CType(resources.GetObject("TAB_STOCK.Location"), System.Drawing.Point)
        Me.TAB_STOCK.Name = "TAB_STOCK"
        Me.TAB_STOCK.RightToLeft = CType(resources.GetObject("TAB_STOCK.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TAB_STOCK.Size = CType(resources.GetObject("TAB_STOCK.Size"), System.Drawing.Size)
        Me.TAB_STOCK.TabIndex = CType(resources.GetObject("TAB_STOCK.TabIndex"), Integer)
        Me.TAB_STOCK.Text = resources.GetString("TAB_STOCK.Text")
        Me.TAB_STOCK.ToolTipText = resources.GetString("TAB_STOCK.ToolTipText")
        Me.TAB_STOCK.Visible = CType(resources.GetObject("TAB_STOCK.Visible"), Boolean)
        '
        'FPS_STOCK
        '
        Me.FPS_STOCK.AccessibleDescription = resources.GetString("FPS_STOCK.AccessibleDescription")
        Me.FPS_STOCK.AccessibleName = resources.GetString("FPS_STOCK.AccessibleName")
        Me.FPS_STOCK.Anchor = CType(resources.GetObject("FPS_STOCK.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.FPS_STOCK.BackgroundImage = CType(resources.GetObject("FPS_STOCK.BackgroundImage"), System.Drawing.Image)
        Me.FPS_STOCK.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_STOCK.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_STOCK.ContextMenu = Me.CTXMNU_STOCK
        Me.FPS_STOCK.Dock = CType(resources.GetObject("FPS_STOCK.Dock"), System.Windows.Forms.DockStyle)
        Me.FPS_STOCK.Enabled = CType(resources.GetObject("FPS_STOCK.Enabled"), Boolean)
        Me.FPS_STOCK.Font = CType(resources.GetObject("FPS_STOCK.Font"), System.Drawing.Font)
        Me.FPS_STOCK.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_STOCK.ImeMode = CType(resources.GetObject("FPS_STOCK.ImeMode"), System.Windows.Forms.ImeMode)
        Me.FPS_STOCK.Location = CType(resources.GetObject("FPS_STOCK.Location"), System.Drawing.Point)
        Me.FPS_STOCK.Name = "FPS_STOCK"
        Me.FPS_STOCK.RightToLeft = CType(resources.GetObject("FPS_STOCK.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.FPS_STOCK.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_STOCK.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_STOCK_Sheet1})
        Me.FPS_STOCK.Size = CType(resources.GetObject("FPS_STOCK.Size"), System.Drawing.Size)
        Me.FPS_STOCK.TabIndex = CType(resources.GetObject("FPS_STOCK.TabIndex"), Integer)
        Me.FPS_STOCK.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_STOCK.Visible = CType(resources.GetObject("FPS_STOCK.Visible"), Boolean)
        '
        'CTXMNU_STOCK
        '
        Me.CTXMNU_STOCK.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_STOCK_VIEW, Me.CTXMNU_STOCK_ADD})
        Me.CTXMNU_STOCK.RightToLeft = CType(resources.GetObject("CTXMNU_STOCK.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        'CTXMNU_STOCK_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_STOCK_VIEW, True)
        Me.CTXMNU_STOCK_VIEW.Enabled = CType(resources.GetObject("CTXMNU_STOCK_VIEW.Enabled"), Boolean)
        Me.CTXMNU_STOCK_VIEW.Index = 0
        Me.CTXMNU_STOCK_VIEW.OwnerDraw = True
        Me.CTXMNU_STOCK_VIEW.Shortcut = CType(resources.GetObject("CTXMNU_STOCK_VIEW.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_STOCK_VIEW.ShowShortcut = CType(resources.GetObject("CTXMNU_STOCK_VIEW.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_STOCK_VIEW, "View")
        Me.CTXMNU_STOCK_VIEW.Text = resources.GetString("CTXMNU_STOCK_VIEW.Text")
        Me.CTXMNU_STOCK_VIEW.Visible = CType(resources.GetObject("CTXMNU_STOCK_VIEW.Visible"), Boolean)
        '
        'CTXMNU_STOCK_ADD
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_STOCK_ADD, True)
        Me.CTXMNU_STOCK_ADD.Enabled = CType(resources.GetObject("CTXMNU_STOCK_ADD.Enabled"), Boolean)
        Me.CTXMNU_STOCK_ADD.Index = 1
        Me.CTXMNU_STOCK_ADD.OwnerDraw = True
        Me.CTXMNU_STOCK_ADD.Shortcut = CType(resources.GetObject("CTXMNU_STOCK_ADD.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_STOCK_ADD.ShowShortcut = CType(resources.GetObject("CTXMNU_STOCK_ADD.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_STOCK_ADD, "Cart")
        Me.CTXMNU_STOCK_ADD.Text = resources.GetString("CTXMNU_STOCK_ADD.Text")
        Me.CTXMNU_STOCK_ADD.Visible = CType(resources.GetObject("CTXMNU_STOCK_ADD.Visible"), Boolean)
        '
        'FPS_STOCK_Sheet1
        '
        Me.FPS_STOCK_Sheet1.Reset()
        Me.FPS_STOCK_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_STOCK_Sheet1.SheetName = "Sheet1"
        Me.FPS_STOCK_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_VENDOR
        '
        Me.TAB_VENDOR.AccessibleDescription = resources.GetString("TAB_VENDOR.AccessibleDescription")
        Me.TAB_VENDOR.AccessibleName = resources.GetString("TAB_VENDOR.AccessibleName")
        Me.TAB_VENDOR.Anchor = CType(resources.GetObject("TAB_VENDOR.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TAB_VENDOR.AutoScroll = CType(resources.GetObject("TAB_VENDOR.AutoScroll"), Boolean)
        Me.TAB_VENDOR.AutoScrollMargin = CType(resources.GetObject("TAB_VENDOR.AutoScrollMargin"), System.Drawing.Size)
        Me.TAB_VENDOR.AutoScrollMinSize = CType(resources.GetObject("TAB_VENDOR.AutoScrollMinSize"), System.Drawing.Size)
        Me.TAB_VENDOR.BackgroundImage = CType(resources.GetObject("TAB_VENDOR.BackgroundImage"), System.Drawing.Image)
        Me.TAB_VENDOR.Controls.Add(Me.FPS_VENDOR)
        Me.TAB_VENDOR.Dock = CType(resources.GetObject("TAB_VENDOR.Dock"), System.Windows.Forms.DockStyle)
        Me.TAB_VENDOR.Enabled = CType(resources.GetObject("TAB_VENDOR.Enabled"), Boolean)
        Me.TAB_VENDOR.Font = CType(resources.GetObject("TAB_VENDOR.Font"), System.Drawing.Font)
        Me.TAB_VENDOR.ImageIndex = CType(resources.GetObject("TAB_VENDOR.ImageIndex"), Integer)
        Me.TAB_VENDOR.ImeMode = CType(resources.GetObject("TAB_VENDOR.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TAB_VENDOR.Location = CType(resources.GetObject("TAB_VENDOR.Location"), System.Drawing.Point)
        Me.TAB_VENDOR.Name = "TAB_VENDOR"
        Me.TAB_VENDOR.RightToLeft = CType(resources.GetObject("TAB_VENDOR.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TAB_VENDOR.Size = CType(resources.GetObject("TAB_VENDOR.Size"), System.Drawing.Size)
        Me.TAB_VENDOR.TabIndex = CType(resources.GetObject("TAB_VENDOR.TabIndex"), Integer)
        Me.TAB_VENDOR.Text = resources.GetString("TAB_VENDOR.Text")
        Me.TAB_VENDOR.ToolTipText = resources.GetString("TAB_VENDOR.ToolTipText")
        Me.TAB_VENDOR.Visible = CType(resources.GetObject("TAB_VENDOR.Visible"), Boolean)
        '
        'FPS_VENDOR
        '
        Me.FPS_VENDOR.AccessibleDescription = resources.GetString("FPS_VENDOR.AccessibleDescription")
        Me.FPS_VENDOR.AccessibleName = resources.GetString("FPS_VENDOR.AccessibleName")
        Me.FPS_VENDOR.Anchor = CType(resources.GetObject("FPS_VENDOR.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.FPS_VENDOR.BackgroundImage = CType(resources.GetObject("FPS_VENDOR.BackgroundImage"), System.Drawing.Image)
        Me.FPS_VENDOR.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_VENDOR.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_VENDOR.ContextMenu = Me.CTXMNU_VENDOR
        Me.FPS_VENDOR.Dock = CType(resources.GetObject("FPS_VENDOR.Dock"), System.Windows.Forms.DockStyle)
        Me.FPS_VENDOR.Enabled = CType(resources.GetObject("FPS_VENDOR.Enabled"), Boolean)
        Me.FPS_VENDOR.Font = CType(resources.GetObject("FPS_VENDOR.Font"), System.Drawing.Font)
        Me.FPS_VENDOR.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_VENDOR.ImeMode = CType(resources.GetObject("FPS_VENDOR.ImeMode"), System.Windows.Forms.ImeMode)
        Me.FPS_VENDOR.Location = CType(resources.GetObject("FPS_VENDOR.Location"), System.Drawing.Point)
        Me.FPS_VENDOR.Name = "FPS_VENDOR"
        Me.FPS_VENDOR.RightToLeft = CType(resources.GetObject("FPS_VENDOR.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.FPS_VENDOR.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_VENDOR.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_VENDOR_Sheet1})
        Me.FPS_VENDOR.Size = CType(resources.GetObject("FPS_VENDOR.Size"), System.Drawing.Size)
        Me.FPS_VENDOR.TabIndex = CType(resources.GetObject("FPS_VENDOR.TabIndex"), Integer)
        Me.FPS_VENDOR.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_VENDOR.Visible = CType(resources.GetObject("FPS_VENDOR.Visible"), Boolean)
        '
        'CTXMNU_VENDOR
        '
        Me.CTXMNU_VENDOR.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_VENDOR_VIEW, Me.CTXMNU_VENDOR_ADD})
        Me.CTXMNU_VENDOR.RightToLeft = CType(resources.GetObject("CTXMNU_VENDOR.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        'CTXMNU_VENDOR_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_VENDOR_VIEW, True)
        Me.CTXMNU_VENDOR_VIEW.Enabled = CType(resources.GetObject("CTXMNU_VENDOR_VIEW.Enabled"), Boolean)
        Me.CTXMNU_VENDOR_VIEW.Index = 0
        Me.CTXMNU_VENDOR_VIEW.OwnerDraw = True
        Me.CTXMNU_VENDOR_VIEW.Shortcut = CType(resources.GetObject("CTXMNU_VENDOR_VIEW.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_VENDOR_VIEW.ShowShortcut = CType(resources.GetObject("CTXMNU_VENDOR_VIEW.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_VENDOR_VIEW, "View")
        Me.CTXMNU_VENDOR_VIEW.Text = resources.GetString("CTXMNU_VENDOR_VIEW.Text")
        Me.CTXMNU_VENDOR_VIEW.Visible = CType(resources.GetObject("CTXMNU_VENDOR_VIEW.Visible"), Boolean)
        '
        'CTXMNU_VENDOR_ADD
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_VENDOR_ADD, True)
        Me.CTXMNU_VENDOR_ADD.Enabled = CType(resources.GetObject("CTXMNU_VENDOR_ADD.Enabled"), Boolean)
        Me.CTXMNU_VENDOR_ADD.Index = 1
        Me.CTXMNU_VENDOR_ADD.OwnerDraw = True
        Me.CTXMNU_VENDOR_ADD.Shortcut = CType(resources.GetObject("CTXMNU_VENDOR_ADD.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_VENDOR_ADD.ShowShortcut = CType(resources.GetObject("CTXMNU_VENDOR_ADD.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_VENDOR_ADD, "Cart")
        Me.CTXMNU_VENDOR_ADD.Text = resources.GetString("CTXMNU_VENDOR_ADD.Text")
        Me.CTXMNU_VENDOR_ADD.Visible = CType(resources.GetObject("CTXMNU_VENDOR_ADD.Visible"), Boolean)
        '
        'FPS_VENDOR_Sheet1
        '
        Me.FPS_VENDOR_Sheet1.Reset()
        Me.FPS_VENDOR_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_VENDOR_Sheet1.SheetName = "Sheet1"
        Me.FPS_VENDOR_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_QUOT
        '
        Me.TAB_QUOT.AccessibleDescription = resources.GetString("TAB_QUOT.AccessibleDescription")
        Me.TAB_QUOT.AccessibleName = resources.GetString("TAB_QUOT.AccessibleName")
        Me.TAB_QUOT.Anchor = CType(resources.GetObject("TAB_QUOT.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TAB_QUOT.AutoScroll = CType(resources.GetObject("TAB_QUOT.AutoScroll"), Boolean)
        Me.TAB_QUOT.AutoScrollMargin = CType(resources.GetObject("TAB_QUOT.AutoScrollMargin"), System.Drawing.Size)
        Me.TAB_QUOT.AutoScrollMinSize = CType(resources.GetObject("TAB_QUOT.AutoScrollMinSize"), System.Drawing.Size)
        Me.TAB_QUOT.BackgroundImage = CType(resources.GetObject("TAB_QUOT.BackgroundImage"), System.Drawing.Image)
        Me.TAB_QUOT.Controls.Add(Me.FPS_QUOTATION)
        Me.TAB_QUOT.Dock = CType(resources.GetObject("TAB_QUOT.Dock"), System.Windows.Forms.DockStyle)
        Me.TAB_QUOT.Enabled = CType(resources.GetObject("TAB_QUOT.Enabled"), Boolean)
        Me.TAB_QUOT.Font = CType(resources.GetObject("TAB_QUOT.Font"), System.Drawing.Font)
        Me.TAB_QUOT.ImageIndex = CType(resources.GetObject("TAB_QUOT.ImageIndex"), Integer)
        Me.TAB_QUOT.ImeMode = CType(resources.GetObject("TAB_QUOT.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TAB_QUOT.Location = CType(resources.GetObject("TAB_QUOT.Location"), System.Drawing.Point)
        Me.TAB_QUOT.Name = "TAB_QUOT"
        Me.TAB_QUOT.RightToLeft = CType(resources.GetObject("TAB_QUOT.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TAB_QUOT.Size = CType(resources.GetObject("TAB_QUOT.Size"), System.Drawing.Size)
        Me.TAB_QUOT.TabIndex = CType(resources.GetObject("TAB_QUOT.TabIndex"), Integer)
        Me.TAB_QUOT.Text = resources.GetString("TAB_QUOT.Text")
        Me.TAB_QUOT.ToolTipText = resources.GetString("TAB_QUOT.ToolTipText")
        Me.TAB_QUOT.Visible = CType(resources.GetObject("TAB_QUOT.Visible"), Boolean)
        '
        'FPS_QUOTATION
        '
        Me.FPS_QUOTATION.AccessibleDescription = resources.GetString("FPS_QUOTATION.AccessibleDescription")
        Me.FPS_QUOTATION.AccessibleName = resources.GetString("FPS_QUOTATION.AccessibleName")
        Me.FPS_QUOTATION.Anchor = CType(resources.GetObject("FPS_QUOTATION.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.FPS_QUOTATION.BackgroundImage = CType(resources.GetObject("FPS_QUOTATION.BackgroundImage"), System.Drawing.Image)
        Me.FPS_QUOTATION.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_QUOTATION.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_QUOTATION.ContextMenu = Me.CTXMNU_QUOT
        Me.FPS_QUOTATION.Dock = CType(resources.GetObject("FPS_QUOTATION.Dock"), System.Windows.Forms.DockStyle)
        Me.FPS_QUOTATION.Enabled = CType(resources.GetObject("FPS_QUOTATION.Enabled"), Boolean)
        Me.FPS_QUOTATION.Font = CType(resources.GetObject("FPS_QUOTATION.Font"), System.Drawing.Font)
        Me.FPS_QUOTATION.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_QUOTATION.ImeMode = CType(resources.GetObject("FPS_QUOTATION.ImeMode"), System.Windows.Forms.ImeMode)
        Me.FPS_QUOTATION.Location = CType(resources.GetObject("FPS_QUOTATION.Location"), System.Drawing.Point)
        Me.FPS_QUOTATION.Name = "FPS_QUOTATION"
        Me.FPS_QUOTATION.RightToLeft = CType(resources.GetObject("FPS_QUOTATION.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.FPS_QUOTATION.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_QUOTATION.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_QUOTATION_Sheet1})
        Me.FPS_QUOTATION.Size = CType(resources.GetObject("FPS_QUOTATION.Size"), System.Drawing.Size)
        Me.FPS_QUOTATION.TabIndex = CType(resources.GetObject("FPS_QUOTATION.TabIndex"), Integer)
        Me.FPS_QUOTATION.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_QUOTATION.Visible = CType(resources.GetObject("FPS_QUOTATION.Visible"), Boolean)
        '
        'CTXMNU_QUOT
        '
        Me.CTXMNU_QUOT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_QUOT_VIEW})
        Me.CTXMNU_QUOT.RightToLeft = CType(resources.GetObject("CTXMNU_QUOT.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        'CTXMNU_QUOT_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUOT_VIEW, True)
        Me.CTXMNU_QUOT_VIEW.Enabled = CType(resources.GetObject("CTXMNU_QUOT_VIEW.Enabled"), Boolean)
        Me.CTXMNU_QUOT_VIEW.Index = 0
        Me.CTXMNU_QUOT_VIEW.OwnerDraw = True
        Me.CTXMNU_QUOT_VIEW.Shortcut = CType(resources.GetObject("CTXMNU_QUOT_VIEW.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_QUOT_VIEW.ShowShortcut = CType(resources.GetObject("CTXMNU_QUOT_VIEW.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_QUOT_VIEW, "View")
        Me.CTXMNU_QUOT_VIEW.Text = resources.GetString("CTXMNU_QUOT_VIEW.Text")
        Me.CTXMNU_QUOT_VIEW.Visible = CType(resources.GetObject("CTXMNU_QUOT_VIEW.Visible"), Boolean)
        '
        'FPS_QUOTATION_Sheet1
        '
        Me.FPS_QUOTATION_Sheet1.Reset()
        Me.FPS_QUOTATION_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_QUOTATION_Sheet1.SheetName = "Sheet1"
        Me.FPS_QUOTATION_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_REQ
        '
        Me.TAB_REQ.AccessibleDescription = resources.GetString("TAB_REQ.AccessibleDescription")
        Me.TAB_REQ.AccessibleName = resources.GetString("TAB_REQ.AccessibleName")
        Me.TAB_REQ.Anchor = CType(resources.GetObject("TAB_REQ.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TAB_REQ.AutoScroll = CType(resources.GetObject("TAB_REQ.AutoScroll"), Boolean)
        Me.TAB_REQ.AutoScrollMargin = CType(resources.GetObject("TAB_REQ.AutoScrollMargin"), System.Drawing.Size)
        Me.TAB_REQ.AutoScrollMinSize = CType(resources.GetObject("TAB_REQ.AutoScrollMinSize"), System.Drawing.Size)
        Me.TAB_REQ.BackgroundImage = CType(resources.GetObject("TAB_REQ.BackgroundImage"), System.Drawing.Image)
        Me.TAB_REQ.Controls.Add(Me.FPS_REQUISITION)
        Me.TAB_REQ.Dock = CType(resources.GetObject("TAB_REQ.Dock"), System.Windows.Forms.DockStyle)
        Me.TAB_REQ.Enabled = CType(resources.GetObject("TAB_REQ.Enabled"), Boolean)
        Me.TAB_REQ.Font = CType(resources.GetObject("TAB_REQ.Font"), System.Drawing.Font)
        Me.TAB_REQ.ImageIndex = CType(resources.GetObject("TAB_REQ.ImageIndex"), Integer)
        Me.TAB_REQ.ImeMode = CType(resources.GetObject("TAB_REQ.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TAB_REQ.Location = CType(resources.GetObject("TAB_REQ.Location"), System.Drawing.Point)
        Me.TAB_REQ.Name = "TAB_REQ"
        Me.TAB_REQ.RightToLeft = CType(resources.GetObject("TAB_REQ.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TAB_REQ.Size = CType(resources.GetObject("TAB_REQ.Size"), System.Drawing.Size)
        Me.TAB_REQ.TabIndex = CType(resources.GetObject("TAB_REQ.TabIndex"), Integer)
        Me.TAB_REQ.Text = resources.GetString("TAB_REQ.Text")
        Me.TAB_REQ.ToolTipText = resources.GetString("TAB_REQ.ToolTipText")
        Me.TAB_REQ.Visible = CType(resources.GetObject("TAB_REQ.Visible"), Boolean)
        '
        'FPS_REQUISITION
        '
        Me.FPS_REQUISITION.AccessibleDescription = resources.GetString("FPS_REQUISITION.AccessibleDescription")
        Me.FPS_REQUISITION.AccessibleName = resources.GetString("FPS_REQUISITION.AccessibleName")
        Me.FPS_REQUISITION.Anchor = CType(resources.GetObject("FPS_REQUISITION.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.FPS_REQUISITION.BackgroundImage = CType(resources.GetObject("FPS_REQUISITION.BackgroundImage"), System.Drawing.Image)
        Me.FPS_REQUISITION.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_REQUISITION.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_REQUISITION.Dock = CType(resources.GetObject("FPS_REQUISITION.Dock"), System.Windows.Forms.DockStyle)
        Me.FPS_REQUISITION.Enabled = CType(resources.GetObject("FPS_REQUISITION.Enabled"), Boolean)
        Me.FPS_REQUISITION.Font = CType(resources.GetObject("FPS_REQUISITION.Font"), System.Drawing.Font)
        Me.FPS_REQUISITION.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_REQUISITION.ImeMode = CType(resources.GetObject("FPS_REQUISITION.ImeMode"), System.Windows.Forms.ImeMode)
        Me.FPS_REQUISITION.Location = CType(resources.GetObject("FPS_REQUISITION.Location"), System.Drawing.Point)
        Me.FPS_REQUISITION.Name = "FPS_REQUISITION"
        Me.FPS_REQUISITION.RightToLeft = CType(resources.GetObject("FPS_REQUISITION.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.FPS_REQUISITION.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_REQUISITION.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_REQUISITION_Sheet1})
        Me.FPS_REQUISITION.Size = CType(resources.GetObject("FPS_REQUISITION.Size"), System.Drawing.Size)
        Me.FPS_REQUISITION.TabIndex = CType(resources.GetObject("FPS_REQUISITION.TabIndex"), Integer)
        Me.FPS_REQUISITION.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_REQUISITION.Visible = CType(resources.GetObject("FPS_REQUISITION.Visible"), Boolean)
        '
        'FPS_REQUISITION_Sheet1
        '
        Me.FPS_REQUISITION_Sheet1.Reset()
        Me.FPS_REQUISITION_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_REQUISITION_Sheet1.SheetName = "Sheet1"
        Me.FPS_REQUISITION_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_RFQ
        '
        Me.TAB_RFQ.AccessibleDescription = resources.GetString("TAB_RFQ.AccessibleDescription")
        Me.TAB_RFQ.AccessibleName = resources.GetString("TAB_RFQ.AccessibleName")
        Me.TAB_RFQ.Anchor = CType(resources.GetObject("TAB_RFQ.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TAB_RFQ.AutoScroll = CType(resources.GetObject("TAB_RFQ.AutoScroll"), Boolean)
        Me.TAB_RFQ.AutoScrollMargin = CType(resources.GetObject("TAB_RFQ.AutoScrollMargin"), System.Drawing.Size)
        Me.TAB_RFQ.AutoScrollMinSize = CType(resources.GetObject("TAB_RFQ.AutoScrollMinSize"), System.Drawing.Size)
        Me.TAB_RFQ.BackgroundImage = CType(resources.GetObject("TAB_RFQ.BackgroundImage"), System.Drawing.Image)
        Me.TAB_RFQ.Controls.Add(Me.FPS_RFQ)
        Me.TAB_RFQ.Dock = CType(resources.GetObject("TAB_RFQ.Dock"), System.Windows.Forms.DockStyle)
        Me.TAB_RFQ.Enabled = CType(resources.GetObject("TAB_RFQ.Enabled"), Boolean)
        Me.TAB_RFQ.Font = CType(resources.GetObject("TAB_RFQ.Font"), System.Drawing.Font)
        Me.TAB_RFQ.ImageIndex = CType(resources.GetObject("TAB_RFQ.ImageIndex"), Integer)
        Me.TAB_RFQ.ImeMode = CType(resources.GetObject("TAB_RFQ.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TAB_RFQ.Location = CType(resources.GetObject("TAB_RFQ.Location"), System.Drawing.Point)
        Me.TAB_RFQ.Name = "TAB_RFQ"
        Me.TAB_RFQ.RightToLeft = CType(resources.GetObject("TAB_RFQ.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TAB_RFQ.Size = CType(resources.GetObject("TAB_RFQ.Size"), System.Drawing.Size)
        Me.TAB_RFQ.TabIndex = CType(resources.GetObject("TAB_RFQ.TabIndex"), Integer)
        Me.TAB_RFQ.Text = resources.GetString("TAB_RFQ.Text")
        Me.TAB_RFQ.ToolTipText = resources.GetString("TAB_RFQ.ToolTipText")
        Me.TAB_RFQ.Visible = CType(resources.GetObject("TAB_RFQ.Visible"), Boolean)
        '
        'FPS_RFQ
        '
        Me.FPS_RFQ.AccessibleDescription = resources.GetString("FPS_RFQ.AccessibleDescription")
        Me.FPS_RFQ.AccessibleName = resources.GetString("FPS_RFQ.AccessibleName")
        Me.FPS_RFQ.Anchor = CType(resources.GetObject("FPS_RFQ.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.FPS_RFQ.BackgroundImage = CType(resources.GetObject("FPS_RFQ.BackgroundImage"), System.Drawing.Image)
        Me.FPS_RFQ.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_RFQ.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_RFQ.ContextMenu = Me.CTXMNU_RFQ
        Me.FPS_RFQ.Dock = CType(resources.GetObject("FPS_RFQ.Dock"), System.Windows.Forms.DockStyle)
        Me.FPS_RFQ.Enabled = CType(resources.GetObject("FPS_RFQ.Enabled"), Boolean)
        Me.FPS_RFQ.Font = CType(resources.GetObject("FPS_RFQ.Font"), System.Drawing.Font)
        Me.FPS_RFQ.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_RFQ.ImeMode = CType(resources.GetObject("FPS_RFQ.ImeMode"), System.Windows.Forms.ImeMode)
        Me.FPS_RFQ.Location = CType(resources.GetObject("FPS_RFQ.Location"), System.Drawing.Point)
        Me.FPS_RFQ.Name = "FPS_RFQ"
        Me.FPS_RFQ.RightToLeft = CType(resources.GetObject("FPS_RFQ.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.FPS_RFQ.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_RFQ.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_RFQ_Sheet1})
        Me.FPS_RFQ.Size = CType(resources.GetObject("FPS_RFQ.Size"), System.Drawing.Size)
        Me.FPS_RFQ.TabIndex = CType(resources.GetObject("FPS_RFQ.TabIndex"), Integer)
        Me.FPS_RFQ.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_RFQ.Visible = CType(resources.GetObject("FPS_RFQ.Visible"), Boolean)
        '
        'CTXMNU_RFQ
        '
        Me.CTXMNU_RFQ.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_RFQ_VIEW})
        Me.CTXMNU_RFQ.RightToLeft = CType(resources.GetObject("CTXMNU_RFQ.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        'CTXMNU_RFQ_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RFQ_VIEW, True)
        Me.CTXMNU_RFQ_VIEW.Enabled = CType(resources.GetObject("CTXMNU_RFQ_VIEW.Enabled"), Boolean)
        Me.CTXMNU_RFQ_VIEW.Index = 0
        Me.CTXMNU_RFQ_VIEW.OwnerDraw = True
        Me.CTXMNU_RFQ_VIEW.Shortcut = CType(resources.GetObject("CTXMNU_RFQ_VIEW.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_RFQ_VIEW.ShowShortcut = CType(resources.GetObject("CTXMNU_RFQ_VIEW.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_RFQ_VIEW, "View")
        Me.CTXMNU_RFQ_VIEW.Text = resources.GetString("CTXMNU_RFQ_VIEW.Text")
        Me.CTXMNU_RFQ_VIEW.Visible = CType(resources.GetObject("CTXMNU_RFQ_VIEW.Visible"), Boolean)
        '
        'FPS_RFQ_Sheet1
        '
        Me.FPS_RFQ_Sheet1.Reset()
        Me.FPS_RFQ_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_RFQ_Sheet1.SheetName = "Sheet1"
        Me.FPS_RFQ_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_PO
        '
        Me.TAB_PO.AccessibleDescription = resources.GetString("TAB_PO.AccessibleDescription")
        Me.TAB_PO.AccessibleName = resources.GetString("TAB_PO.AccessibleName")
        Me.TAB_PO.Anchor = CType(resources.GetObject("TAB_PO.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TAB_PO.AutoScroll = CType(resources.GetObject("TAB_PO.AutoScroll"), Boolean)
        Me.TAB_PO.AutoScrollMargin = CType(resources.GetObject("TAB_PO.AutoScrollMargin"), System.Drawing.Size)
        Me.TAB_PO.AutoScrollMinSize = CType(resources.GetObject("TAB_PO.AutoScrollMinSize"), System.Drawing.Size)
        Me.TAB_PO.BackgroundImage = CType(resources.GetObject("TAB_PO.BackgroundImage"), System.Drawing.Image)
        Me.TAB_PO.Controls.Add(Me.FPS_PO)
        Me.TAB_PO.Dock = CType(resources.GetObject("TAB_PO.Dock"), System.Windows.Forms.DockStyle)
        Me.TAB_PO.Enabled = CType(resources.GetObject("TAB_PO.Enabled"), Boolean)
        Me.TAB_PO.Font = CType(resources.GetObject("TAB_PO.Font"), System.Drawing.Font)
        Me.TAB_PO.ImageIndex = CType(resources.GetObject("TAB_PO.ImageIndex"), Integer)
        Me.TAB_PO.ImeMode = CType(resources.GetObject("TAB_PO.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TAB_PO.Location = CType(resources.GetObject("TAB_PO.Location"), System.Drawing.Point)
        Me.TAB_PO.Name = "TAB_PO"
        Me.TAB_PO.RightToLeft = CType(resources.GetObject("TAB_PO.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TAB_PO.Size = CType(resources.GetObject("TAB_PO.Size"), System.Drawing.Size)
        Me.TAB_PO.TabIndex = CType(resources.GetObject("TAB_PO.TabIndex"), Integer)
        Me.TAB_PO.Text = resources.GetString("TAB_PO.Text")
        Me.TAB_PO.ToolTipText = resources.GetString("TAB_PO.ToolTipText")
        Me.TAB_PO.Visible = CType(resources.GetObject("TAB_PO.Visible"), Boolean)
        '
        'FPS_PO
        '
        Me.FPS_PO.AccessibleDescription = resources.GetString("FPS_PO.AccessibleDescription")
        Me.FPS_PO.AccessibleName = resources.GetString("FPS_PO.AccessibleName")
        Me.FPS_PO.Anchor = CType(resources.GetObject("FPS_PO.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.FPS_PO.BackgroundImage = CType(resources.GetObject("FPS_PO.BackgroundImage"), System.Drawing.Image)
        Me.FPS_PO.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_PO.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_PO.ContextMenu = Me.CTXMNU_PO
        Me.FPS_PO.Dock = CType(resources.GetObject("FPS_PO.Dock"), System.Windows.Forms.DockStyle)
        Me.FPS_PO.Enabled = CType(resources.GetObject("FPS_PO.Enabled"), Boolean)
        Me.FPS_PO.Font = CType(resources.GetObject("FPS_PO.Font"), System.Drawing.Font)
        Me.FPS_PO.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_PO.ImeMode = CType(resources.GetObject("FPS_PO.ImeMode"), System.Windows.Forms.ImeMode)
        Me.FPS_PO.Location = CType(resources.GetObject("FPS_PO.Location"), System.Drawing.Point)
        Me.FPS_PO.Name = "FPS_PO"
        Me.FPS_PO.RightToLeft = CType(resources.GetObject("FPS_PO.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.FPS_PO.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_PO.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_PO_Sheet1})
        Me.FPS_PO.Size = CType(resources.GetObject("FPS_PO.Size"), System.Drawing.Size)
        Me.FPS_PO.TabIndex = CType(resources.GetObject("FPS_PO.TabIndex"), Integer)
        Me.FPS_PO.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_PO.Visible = CType(resources.GetObject("FPS_PO.Visible"), Boolean)
        '
        'CTXMNU_PO
        '
        Me.CTXMNU_PO.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_PO_VIEW})
        Me.CTXMNU_PO.RightToLeft = CType(resources.GetObject("CTXMNU_PO.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        'CTXMNU_PO_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PO_VIEW, True)
        Me.CTXMNU_PO_VIEW.Enabled = CType(resources.GetObject("CTXMNU_PO_VIEW.Enabled"), Boolean)
        Me.CTXMNU_PO_VIEW.Index = 0
        Me.CTXMNU_PO_VIEW.OwnerDraw = True
        Me.CTXMNU_PO_VIEW.Shortcut = CType(resources.GetObject("CTXMNU_PO_VIEW.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_PO_VIEW.ShowShortcut = CType(resources.GetObject("CTXMNU_PO_VIEW.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_PO_VIEW, "View")
        Me.CTXMNU_PO_VIEW.Text = resources.GetString("CTXMNU_PO_VIEW.Text")
        Me.CTXMNU_PO_VIEW.Visible = CType(resources.GetObject("CTXMNU_PO_VIEW.Visible"), Boolean)
        '
        'FPS_PO_Sheet1
        '
        Me.FPS_PO_Sheet1.Reset()
        Me.FPS_PO_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_PO_Sheet1.SheetName = "Sheet1"
        Me.FPS_PO_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'MenuExtender1
        '
        Me.MenuExtender1.FocusColor2 = System.Drawing.Color.LightSteelBlue
        Me.MenuExtender1.FocusType = CType(1, VelveVik.MenuExtender.MenuDrawStyle)
        Me.MenuExtender1.MenuBarTextColor = System.Drawing.Color.Black
        Me.MenuExtender1.SideBarColor2 = System.Drawing.Color.Gainsboro
        '
        'FRM_KitBuilderInfos
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.TAB_INFOS_PN)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "FRM_RequisitionInfos"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ShowInTaskbar = False
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.TAB_INFOS_PN.ResumeLayout(False)
        Me.TAB_STOCK.ResumeLayout(False)
        CType(Me.FPS_STOCK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_STOCK_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_VENDOR.ResumeLayout(False)
        CType(Me.FPS_VENDOR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_VENDOR_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_QUOT.ResumeLayout(False)
        CType(Me.FPS_QUOTATION, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_QUOTATION_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_REQ.ResumeLayout(False)
        CType(Me.FPS_REQUISITION, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_REQUISITION_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_RFQ.ResumeLayout(False)
        CType(Me.FPS_RFQ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_RFQ_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_PO.ResumeLayout(False)
        CType(Me.FPS_PO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PO_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
