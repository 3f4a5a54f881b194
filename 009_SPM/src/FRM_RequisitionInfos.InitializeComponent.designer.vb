Partial Class FRM_RequisitionInfos
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_RequisitionInfos))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance4 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance5 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance6 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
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
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.CTXMNU_VENDOR_WEBSPM = New System.Windows.Forms.MenuItem
        Me.CTXMNU_VENDOR_WEBBROWSER = New System.Windows.Forms.MenuItem
        Me.CTXMNU_VENDOR_ADD = New System.Windows.Forms.MenuItem
        Me.FPS_VENDOR_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_WORKORDER = New System.Windows.Forms.TabPage
        Me.grid_wo = New System.Windows.Forms.DataGridView
        Me.ctx_wo = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctx_wo_open = New System.Windows.Forms.ToolStripMenuItem
        Me.ctx_wo_add = New System.Windows.Forms.ToolStripMenuItem
        Me.ctx_wo_new = New System.Windows.Forms.ToolStripMenuItem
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
        Me.TAB_COMMENT = New System.Windows.Forms.TabPage
        Me.RCT = New System.Windows.Forms.RichTextBox
        Me.TAB_PN = New System.Windows.Forms.TabPage
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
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
        Me.TAB_WORKORDER.SuspendLayout()
        CType(Me.grid_wo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctx_wo.SuspendLayout()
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
        Me.TAB_COMMENT.SuspendLayout()
        Me.TAB_PN.SuspendLayout()
        Me.SuspendLayout()
        '
        'TAB_INFOS_PN
        '
        Me.TAB_INFOS_PN.ContextMenu = Me.CTXMNU_REQ
        Me.TAB_INFOS_PN.Controls.Add(Me.TAB_STOCK)
        Me.TAB_INFOS_PN.Controls.Add(Me.TAB_VENDOR)
        Me.TAB_INFOS_PN.Controls.Add(Me.TAB_WORKORDER)
        Me.TAB_INFOS_PN.Controls.Add(Me.TAB_QUOT)
        Me.TAB_INFOS_PN.Controls.Add(Me.TAB_REQ)
        Me.TAB_INFOS_PN.Controls.Add(Me.TAB_RFQ)
        Me.TAB_INFOS_PN.Controls.Add(Me.TAB_PO)
        Me.TAB_INFOS_PN.Controls.Add(Me.TAB_COMMENT)
        Me.TAB_INFOS_PN.Controls.Add(Me.TAB_PN)
        resources.ApplyResources(Me.TAB_INFOS_PN, "TAB_INFOS_PN")
        Me.TAB_INFOS_PN.ImageList = Me.ImageList1
        Me.TAB_INFOS_PN.Multiline = True
        Me.TAB_INFOS_PN.Name = "TAB_INFOS_PN"
        Me.TAB_INFOS_PN.SelectedIndex = 0
        Me.TAB_INFOS_PN.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'CTXMNU_REQ
        '
        Me.CTXMNU_REQ.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_REQ_VIEW})
        '
        'CTXMNU_REQ_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQ_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_REQ_VIEW, "CTXMNU_REQ_VIEW")
        Me.CTXMNU_REQ_VIEW.Index = 0
        Me.CTXMNU_REQ_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_REQ_VIEW, "View")
        '
        'TAB_STOCK
        '
        Me.TAB_STOCK.Controls.Add(Me.FPS_STOCK)
        resources.ApplyResources(Me.TAB_STOCK, "TAB_STOCK")
        Me.TAB_STOCK.Name = "TAB_STOCK"
        Me.TAB_STOCK.UseVisualStyleBackColor = True
        '
        'FPS_STOCK
        '
        Me.FPS_STOCK.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_STOCK.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FPS_STOCK.ContextMenu = Me.CTXMNU_STOCK
        resources.ApplyResources(Me.FPS_STOCK, "FPS_STOCK")
        Me.FPS_STOCK.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_STOCK.Name = "FPS_STOCK"
        Me.FPS_STOCK.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FPS_STOCK.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_STOCK_Sheet1})
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_STOCK.TextTipAppearance = TipAppearance1
        Me.FPS_STOCK.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'CTXMNU_STOCK
        '
        Me.CTXMNU_STOCK.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_STOCK_VIEW, Me.CTXMNU_STOCK_ADD})
        '
        'CTXMNU_STOCK_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_STOCK_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_STOCK_VIEW, "CTXMNU_STOCK_VIEW")
        Me.CTXMNU_STOCK_VIEW.Index = 0
        Me.CTXMNU_STOCK_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_STOCK_VIEW, "View")
        '
        'CTXMNU_STOCK_ADD
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_STOCK_ADD, True)
        resources.ApplyResources(Me.CTXMNU_STOCK_ADD, "CTXMNU_STOCK_ADD")
        Me.CTXMNU_STOCK_ADD.Index = 1
        Me.CTXMNU_STOCK_ADD.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_STOCK_ADD, "Cart")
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
        Me.TAB_VENDOR.Controls.Add(Me.FPS_VENDOR)
        resources.ApplyResources(Me.TAB_VENDOR, "TAB_VENDOR")
        Me.TAB_VENDOR.Name = "TAB_VENDOR"
        Me.TAB_VENDOR.UseVisualStyleBackColor = True
        '
        'FPS_VENDOR
        '
        Me.FPS_VENDOR.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_VENDOR.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FPS_VENDOR.ContextMenu = Me.CTXMNU_VENDOR
        resources.ApplyResources(Me.FPS_VENDOR, "FPS_VENDOR")
        Me.FPS_VENDOR.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_VENDOR.Name = "FPS_VENDOR"
        Me.FPS_VENDOR.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FPS_VENDOR.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_VENDOR_Sheet1})
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_VENDOR.TextTipAppearance = TipAppearance2
        Me.FPS_VENDOR.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'CTXMNU_VENDOR
        '
        Me.CTXMNU_VENDOR.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_VENDOR_VIEW, Me.MenuItem1, Me.CTXMNU_VENDOR_ADD})
        '
        'CTXMNU_VENDOR_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_VENDOR_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_VENDOR_VIEW, "CTXMNU_VENDOR_VIEW")
        Me.CTXMNU_VENDOR_VIEW.Index = 0
        Me.CTXMNU_VENDOR_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_VENDOR_VIEW, "View")
        '
        'MenuItem1
        '
        Me.MenuExtender1.SetDrawMenu(Me.MenuItem1, True)
        Me.MenuItem1.Index = 1
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_VENDOR_WEBSPM, Me.CTXMNU_VENDOR_WEBBROWSER})
        Me.MenuItem1.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.MenuItem1, "Web")
        resources.ApplyResources(Me.MenuItem1, "MenuItem1")
        '
        'CTXMNU_VENDOR_WEBSPM
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_VENDOR_WEBSPM, True)
        Me.CTXMNU_VENDOR_WEBSPM.Index = 0
        Me.CTXMNU_VENDOR_WEBSPM.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_VENDOR_WEBSPM, Nothing)
        resources.ApplyResources(Me.CTXMNU_VENDOR_WEBSPM, "CTXMNU_VENDOR_WEBSPM")
        '
        'CTXMNU_VENDOR_WEBBROWSER
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_VENDOR_WEBBROWSER, True)
        Me.CTXMNU_VENDOR_WEBBROWSER.Index = 1
        Me.CTXMNU_VENDOR_WEBBROWSER.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_VENDOR_WEBBROWSER, Nothing)
        resources.ApplyResources(Me.CTXMNU_VENDOR_WEBBROWSER, "CTXMNU_VENDOR_WEBBROWSER")
        '
        'CTXMNU_VENDOR_ADD
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_VENDOR_ADD, True)
        resources.ApplyResources(Me.CTXMNU_VENDOR_ADD, "CTXMNU_VENDOR_ADD")
        Me.CTXMNU_VENDOR_ADD.Index = 2
        Me.CTXMNU_VENDOR_ADD.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_VENDOR_ADD, "Cart")
        '
        'FPS_VENDOR_Sheet1
        '
        Me.FPS_VENDOR_Sheet1.Reset()
        Me.FPS_VENDOR_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_VENDOR_Sheet1.SheetName = "Sheet1"
        Me.FPS_VENDOR_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_WORKORDER
        '
        Me.TAB_WORKORDER.Controls.Add(Me.grid_wo)
        resources.ApplyResources(Me.TAB_WORKORDER, "TAB_WORKORDER")
        Me.TAB_WORKORDER.Name = "TAB_WORKORDER"
        Me.TAB_WORKORDER.UseVisualStyleBackColor = True
        '
        'grid_wo
        '
        Me.grid_wo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_wo.ContextMenuStrip = Me.ctx_wo
        resources.ApplyResources(Me.grid_wo, "grid_wo")
        Me.grid_wo.Name = "grid_wo"
        '
        'ctx_wo
        '
        Me.ctx_wo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_wo_open, Me.ctx_wo_add, Me.ctx_wo_new})
        Me.ctx_wo.Name = "ctx_wo"
        resources.ApplyResources(Me.ctx_wo, "ctx_wo")
        '
        'ctx_wo_open
        '
        resources.ApplyResources(Me.ctx_wo_open, "ctx_wo_open")
        Me.ctx_wo_open.Image = My.Resources.Resources.open
        Me.ctx_wo_open.Name = "ctx_wo_open"
        '
        'ctx_wo_add
        '
        Me.ctx_wo_add.Name = "ctx_wo_add"
        resources.ApplyResources(Me.ctx_wo_add, "ctx_wo_add")
        '
        'ctx_wo_new
        '
        Me.ctx_wo_new.Image = My.Resources.Resources._new
        Me.ctx_wo_new.Name = "ctx_wo_new"
        resources.ApplyResources(Me.ctx_wo_new, "ctx_wo_new")
        '
        'TAB_QUOT
        '
        Me.TAB_QUOT.Controls.Add(Me.FPS_QUOTATION)
        resources.ApplyResources(Me.TAB_QUOT, "TAB_QUOT")
        Me.TAB_QUOT.Name = "TAB_QUOT"
        Me.TAB_QUOT.UseVisualStyleBackColor = True
        '
        'FPS_QUOTATION
        '
        Me.FPS_QUOTATION.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_QUOTATION.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FPS_QUOTATION.ContextMenu = Me.CTXMNU_QUOT
        resources.ApplyResources(Me.FPS_QUOTATION, "FPS_QUOTATION")
        Me.FPS_QUOTATION.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_QUOTATION.Name = "FPS_QUOTATION"
        Me.FPS_QUOTATION.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FPS_QUOTATION.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_QUOTATION_Sheet1})
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_QUOTATION.TextTipAppearance = TipAppearance3
        Me.FPS_QUOTATION.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'CTXMNU_QUOT
        '
        Me.CTXMNU_QUOT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_QUOT_VIEW})
        '
        'CTXMNU_QUOT_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_QUOT_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_QUOT_VIEW, "CTXMNU_QUOT_VIEW")
        Me.CTXMNU_QUOT_VIEW.Index = 0
        Me.CTXMNU_QUOT_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_QUOT_VIEW, "View")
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
        Me.TAB_REQ.Controls.Add(Me.FPS_REQUISITION)
        resources.ApplyResources(Me.TAB_REQ, "TAB_REQ")
        Me.TAB_REQ.Name = "TAB_REQ"
        Me.TAB_REQ.UseVisualStyleBackColor = True
        '
        'FPS_REQUISITION
        '
        Me.FPS_REQUISITION.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_REQUISITION.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        resources.ApplyResources(Me.FPS_REQUISITION, "FPS_REQUISITION")
        Me.FPS_REQUISITION.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_REQUISITION.Name = "FPS_REQUISITION"
        Me.FPS_REQUISITION.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FPS_REQUISITION.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_REQUISITION_Sheet1})
        TipAppearance4.BackColor = System.Drawing.SystemColors.Info
        TipAppearance4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_REQUISITION.TextTipAppearance = TipAppearance4
        Me.FPS_REQUISITION.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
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
        Me.TAB_RFQ.Controls.Add(Me.FPS_RFQ)
        resources.ApplyResources(Me.TAB_RFQ, "TAB_RFQ")
        Me.TAB_RFQ.Name = "TAB_RFQ"
        Me.TAB_RFQ.UseVisualStyleBackColor = True
        '
        'FPS_RFQ
        '
        Me.FPS_RFQ.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_RFQ.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FPS_RFQ.ContextMenu = Me.CTXMNU_RFQ
        resources.ApplyResources(Me.FPS_RFQ, "FPS_RFQ")
        Me.FPS_RFQ.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_RFQ.Name = "FPS_RFQ"
        Me.FPS_RFQ.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FPS_RFQ.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_RFQ_Sheet1})
        TipAppearance5.BackColor = System.Drawing.SystemColors.Info
        TipAppearance5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance5.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_RFQ.TextTipAppearance = TipAppearance5
        Me.FPS_RFQ.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'CTXMNU_RFQ
        '
        Me.CTXMNU_RFQ.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_RFQ_VIEW})
        '
        'CTXMNU_RFQ_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RFQ_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_RFQ_VIEW, "CTXMNU_RFQ_VIEW")
        Me.CTXMNU_RFQ_VIEW.Index = 0
        Me.CTXMNU_RFQ_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_RFQ_VIEW, "View")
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
        Me.TAB_PO.Controls.Add(Me.FPS_PO)
        resources.ApplyResources(Me.TAB_PO, "TAB_PO")
        Me.TAB_PO.Name = "TAB_PO"
        Me.TAB_PO.UseVisualStyleBackColor = True
        '
        'FPS_PO
        '
        Me.FPS_PO.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_PO.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FPS_PO.ContextMenu = Me.CTXMNU_PO
        resources.ApplyResources(Me.FPS_PO, "FPS_PO")
        Me.FPS_PO.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_PO.Name = "FPS_PO"
        Me.FPS_PO.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FPS_PO.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_PO_Sheet1})
        TipAppearance6.BackColor = System.Drawing.SystemColors.Info
        TipAppearance6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance6.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_PO.TextTipAppearance = TipAppearance6
        Me.FPS_PO.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'CTXMNU_PO
        '
        Me.CTXMNU_PO.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_PO_VIEW})
        '
        'CTXMNU_PO_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PO_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_PO_VIEW, "CTXMNU_PO_VIEW")
        Me.CTXMNU_PO_VIEW.Index = 0
        Me.CTXMNU_PO_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_PO_VIEW, "View")
        '
        'FPS_PO_Sheet1
        '
        Me.FPS_PO_Sheet1.Reset()
        Me.FPS_PO_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_PO_Sheet1.SheetName = "Sheet1"
        Me.FPS_PO_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_COMMENT
        '
        Me.TAB_COMMENT.Controls.Add(Me.RCT)
        resources.ApplyResources(Me.TAB_COMMENT, "TAB_COMMENT")
        Me.TAB_COMMENT.Name = "TAB_COMMENT"
        Me.TAB_COMMENT.UseVisualStyleBackColor = True
        '
        'RCT
        '
        resources.ApplyResources(Me.RCT, "RCT")
        Me.RCT.Name = "RCT"
        '
        'TAB_PN
        '
        Me.TAB_PN.Controls.Add(Me.LinkLabel1)
        resources.ApplyResources(Me.TAB_PN, "TAB_PN")
        Me.TAB_PN.Name = "TAB_PN"
        Me.TAB_PN.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        resources.ApplyResources(Me.LinkLabel1, "LinkLabel1")
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.UseCompatibleTextRendering = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        '
        'MenuExtender1
        '
        Me.MenuExtender1.FocusColor2 = System.Drawing.Color.LightSteelBlue
        Me.MenuExtender1.FocusType = CType(1, VelveVik.MenuExtender.MenuDrawStyle)
        Me.MenuExtender1.MenuBarTextColor = System.Drawing.Color.Black
        Me.MenuExtender1.SideBarColor2 = System.Drawing.Color.Gainsboro
        '
        'FRM_RequisitionInfos
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TAB_INFOS_PN)
        Me.MinimizeBox = False
        Me.Name = "FRM_RequisitionInfos"
        Me.ShowInTaskbar = False
        Me.TAB_INFOS_PN.ResumeLayout(False)
        Me.TAB_STOCK.ResumeLayout(False)
        CType(Me.FPS_STOCK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_STOCK_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_VENDOR.ResumeLayout(False)
        CType(Me.FPS_VENDOR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_VENDOR_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_WORKORDER.ResumeLayout(False)
        CType(Me.grid_wo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctx_wo.ResumeLayout(False)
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
        Me.TAB_COMMENT.ResumeLayout(False)
        Me.TAB_PN.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
