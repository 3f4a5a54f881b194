Partial Class CTabGlobalPO
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents TAB_GLOBAL As System.Windows.Forms.TabPage
    Friend WithEvents CTXMNU_PO As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_PO_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PO_VIEW_PN As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PO_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PO_REMOVE As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PO_VIEW_INFOS As System.Windows.Forms.MenuItem
    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents FPS_PO As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_PO_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents TAB_PO As System.Windows.Forms.TabControl
    Friend WithEvents CBX_SITE As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_SITE As System.Windows.Forms.Label
    Friend WithEvents CTXMNU_PO_PNCOPY As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(CTabGlobalPO))
        Me.TAB_PO = New System.Windows.Forms.TabControl
        Me.TAB_GLOBAL = New System.Windows.Forms.TabPage
        Me.CBX_SITE = New System.Windows.Forms.ComboBox
        Me.LBL_SITE = New System.Windows.Forms.Label
        Me.FPS_PO = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_PO = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_PO_VIEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_PO_VIEW_INFOS = New System.Windows.Forms.MenuItem
        Me.CTXMNU_PO_VIEW_PN = New System.Windows.Forms.MenuItem
        Me.CTXMNU_PO_ADD = New System.Windows.Forms.MenuItem
        Me.CTXMNU_PO_REMOVE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_PO_PNCOPY = New System.Windows.Forms.MenuItem
        Me.FPS_PO_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.MenuExtender1 = New VelveVik.MenuExtender
        Me.TAB_PO.SuspendLayout()
        Me.TAB_GLOBAL.SuspendLayout()
        CType(Me.FPS_PO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PO_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TAB_PO
        '
        Me.TAB_PO.AccessibleDescription = resources.GetString("TAB_PO.AccessibleDescription")
        Me.TAB_PO.AccessibleName = resources.GetString("TAB_PO.AccessibleName")
        Me.TAB_PO.Alignment = CType(resources.GetObject("TAB_PO.Alignment"), System.Windows.Forms.TabAlignment)
        Me.TAB_PO.Anchor = CType(resources.GetObject("TAB_PO.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TAB_PO.Appearance = CType(resources.GetObject("TAB_PO.Appearance"), System.Windows.Forms.TabAppearance)
        Me.TAB_PO.BackgroundImage = CType(resources.GetObject("TAB_PO.BackgroundImage"), System.Drawing.Image)
        Me.TAB_PO.Controls.Add(Me.TAB_GLOBAL)
        Me.TAB_PO.Dock = CType(resources.GetObject("TAB_PO.Dock"), System.Windows.Forms.DockStyle)
        Me.TAB_PO.Enabled = CType(resources.GetObject("TAB_PO.Enabled"), Boolean)
        Me.TAB_PO.Font = CType(resources.GetObject("TAB_PO.Font"), System.Drawing.Font)
        Me.TAB_PO.ImeMode = CType(resources.GetObject("TAB_PO.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TAB_PO.ItemSize = CType(resources.GetObject("TAB_PO.ItemSize"), System.Drawing.Size)
        Me.TAB_PO.Location = CType(resources.GetObject("TAB_PO.Location"), System.Drawing.Point)
        Me.TAB_PO.Name = "TAB_PO"
        Me.TAB_PO.Padding = CType(resources.GetObject("TAB_PO.Padding"), System.Drawing.Point)
        Me.TAB_PO.RightToLeft = CType(resources.GetObject("TAB_PO.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TAB_PO.SelectedIndex = 0
        Me.TAB_PO.ShowToolTips = CType(resources.GetObject("TAB_PO.ShowToolTips"), Boolean)
        Me.TAB_PO.Size = CType(resources.GetObject("TAB_PO.Size"), System.Drawing.Size)
        Me.TAB_PO.TabIndex = CType(resources.GetObject("TAB_PO.TabIndex"), Integer)
        Me.TAB_PO.Text = resources.GetString("TAB_PO.Text")
        Me.TAB_PO.Visible = CType(resources.GetObject("TAB_PO.Visible"), Boolean)
        '
        'TAB_GLOBAL
        '
        Me.TAB_GLOBAL.AccessibleDescription = resources.GetString("TAB_GLOBAL.AccessibleDescription")
        Me.TAB_GLOBAL.AccessibleName = resources.GetString("TAB_GLOBAL.AccessibleName")
        Me.TAB_GLOBAL.Anchor = CType(resources.GetObject("TAB_GLOBAL.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TAB_GLOBAL.AutoScroll = CType(resources.GetObject("TAB_GLOBAL.AutoScroll"), Boolean)
        Me.TAB_GLOBAL.AutoScrollMargin = CType(resources.GetObject("TAB_GLOBAL.AutoScrollMargin"), System.Drawing.Size)
        Me.TAB_GLOBAL.AutoScrollMinSize = CType(resources.GetObject("TAB_GLOBAL.AutoScrollMinSize"), System.Drawing.Size)
        Me.TAB_GLOBAL.BackgroundImage = CType(resources.GetObject("TAB_GLOBAL.BackgroundImage"), System.Drawing.Image)
        Me.TAB_GLOBAL.Controls.Add(Me.CBX_SITE)
        Me.TAB_GLOBAL.Controls.Add(Me.LBL_SITE)
        Me.TAB_GLOBAL.Controls.Add(Me.FPS_PO)
        Me.TAB_GLOBAL.Dock = CType(resources.GetObject("TAB_GLOBAL.Dock"), System.Windows.Forms.DockStyle)
        Me.TAB_GLOBAL.Enabled = CType(resources.GetObject("TAB_GLOBAL.Enabled"), Boolean)
        Me.TAB_GLOBAL.Font = CType(resources.GetObject("TAB_GLOBAL.Font"), System.Drawing.Font)
        Me.TAB_GLOBAL.ImageIndex = CType(resources.GetObject("TAB_GLOBAL.ImageIndex"), Integer)
        Me.TAB_GLOBAL.ImeMode = CType(resources.GetObject("TAB_GLOBAL.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TAB_GLOBAL.Location = CType(resources.GetObject("TAB_GLOBAL.Location"), System.Drawing.Point)
        Me.TAB_GLOBAL.Name = "TAB_GLOBAL"
        Me.TAB_GLOBAL.RightToLeft = CType(resources.GetObject("TAB_GLOBAL.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TAB_GLOBAL.Size = CType(resources.GetObject("TAB_GLOBAL.Size"), System.Drawing.Size)
        Me.TAB_GLOBAL.TabIndex = CType(resources.GetObject("TAB_GLOBAL.TabIndex"), Integer)
        Me.TAB_GLOBAL.Text = resources.GetString("TAB_GLOBAL.Text")
        Me.TAB_GLOBAL.ToolTipText = resources.GetString("TAB_GLOBAL.ToolTipText")
        Me.TAB_GLOBAL.Visible = CType(resources.GetObject("TAB_GLOBAL.Visible"), Boolean)
        '
        'CBX_SITE
        '
        Me.CBX_SITE.AccessibleDescription = resources.GetString("CBX_SITE.AccessibleDescription")
        Me.CBX_SITE.AccessibleName = resources.GetString("CBX_SITE.AccessibleName")
        Me.CBX_SITE.Anchor = CType(resources.GetObject("CBX_SITE.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.CBX_SITE.BackColor = System.Drawing.Color.AliceBlue
        Me.CBX_SITE.BackgroundImage = CType(resources.GetObject("CBX_SITE.BackgroundImage"), System.Drawing.Image)
        Me.CBX_SITE.Dock = CType(resources.GetObject("CBX_SITE.Dock"), System.Windows.Forms.DockStyle)
        Me.CBX_SITE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_SITE.Enabled = CType(resources.GetObject("CBX_SITE.Enabled"), Boolean)
        Me.CBX_SITE.Font = CType(resources.GetObject("CBX_SITE.Font"), System.Drawing.Font)
        Me.CBX_SITE.ImeMode = CType(resources.GetObject("CBX_SITE.ImeMode"), System.Windows.Forms.ImeMode)
        Me.CBX_SITE.IntegralHeight = CType(resources.GetObject("CBX_SITE.IntegralHeight"), Boolean)
        Me.CBX_SITE.ItemHeight = CType(resources.GetObject("CBX_SITE.ItemHeight"), Integer)
        Me.CBX_SITE.Location = CType(resources.GetObject("CBX_SITE.Location"), System.Drawing.Point)
        Me.CBX_SITE.MaxDropDownItems = CType(resources.GetObject("CBX_SITE.MaxDropDownItems"), Integer)
        Me.CBX_SITE.MaxLength = CType(resources.GetObject("CBX_SITE.MaxLength"), Integer)
        Me.CBX_SITE.Name = "CBX_SITE"
        Me.CBX_SITE.RightToLeft = CType(resources.GetObject("CBX_SITE.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.CBX_SITE.Size = CType(resources.GetObject("CBX_SITE.Size"), System.Drawing.Size)
        Me.CBX_SITE.TabIndex = CType(resources.GetObject("CBX_SITE.TabIndex"), Integer)
        Me.CBX_SITE.Text = resources.GetString("CBX_SITE.Text")
        Me.CBX_SITE.Visible = CType(resources.GetObject("CBX_SITE.Visible"), Boolean)
        '
        'LBL_SITE
        '
        Me.LBL_SITE.AccessibleDescription = resources.GetString("LBL_SITE.AccessibleDescription")
        Me.LBL_SITE.AccessibleName = resources.GetString("LBL_SITE.AccessibleName")
        Me.LBL_SITE.Anchor = CType(resources.GetObject("LBL_SITE.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.LBL_SITE.AutoSize = CType(resources.GetObject("LBL_SITE.AutoSize"), Boolean)
        Me.LBL_SITE.Dock = CType(resources.GetObject("LBL_SITE.Dock"), System.Windows.Forms.DockStyle)
        Me.LBL_SITE.Enabled = CType(resources.GetObject("LBL_SITE.Enabled"), Boolean)
        Me.LBL_SITE.Font = CType(resources.GetObject("LBL_SITE.Font"), System.Drawing.Font)
        Me.LBL_SITE.Image = CType(resources.GetObject("LBL_SITE.Image"), System.Drawing.Image)
        Me.LBL_SITE.ImageAlign = CType(resources.GetObject("LBL_SITE.ImageAlign"), System.Drawing.ContentAlignment)
        Me.LBL_SITE.ImageIndex = CType(resources.GetObject("LBL_SITE.ImageIndex"), Integer)
        Me.LBL_SITE.ImeMode = CType(resources.GetObject("LBL_SITE.ImeMode"), System.Windows.Forms.ImeMode)
        Me.LBL_SITE.Location = CType(resources.GetObject("LBL_SITE.Location"), System.Drawing.Point)
        Me.LBL_SITE.Name = "LBL_SITE"
        Me.LBL_SITE.RightToLeft = CType(resources.GetObject("LBL_SITE.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.LBL_SITE.Size = CType(resources.GetObject("LBL_SITE.Size"), System.Drawing.Size)
        Me.LBL_SITE.TabIndex = CType(resources.GetObject("LBL_SITE.TabIndex"), Integer)
        Me.LBL_SITE.Text = resources.GetString("LBL_SITE.Text")
        Me.LBL_SITE.TextAlign = CType(resources.GetObject("LBL_SITE.TextAlign"), System.Drawing.ContentAlignment)
        Me.LBL_SITE.Visible = CType(resources.GetObject("LBL_SITE.Visible"), Boolean)
        '
        'FPS_PO
        '
        Me.FPS_PO.AccessibleDescription = resources.GetString("FPS_PO.AccessibleDescription")
        Me.FPS_PO.AccessibleName = resources.GetString("FPS_PO.AccessibleName")
        Me.FPS_PO.Anchor = CType(resources.GetObject("FPS_PO.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.FPS_PO.BackgroundImage = CType(resources.GetObject("FPS_PO.BackgroundImage"), System.Drawing.Image)
        Me.FPS_PO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FPS_PO.ColumnSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.FPS_PO.ContextMenu = Me.CTXMNU_PO
        Me.FPS_PO.Dock = CType(resources.GetObject("FPS_PO.Dock"), System.Windows.Forms.DockStyle)
        Me.FPS_PO.Enabled = CType(resources.GetObject("FPS_PO.Enabled"), Boolean)
        Me.FPS_PO.Font = CType(resources.GetObject("FPS_PO.Font"), System.Drawing.Font)
        Me.FPS_PO.HorizontalScrollBarPolicy = CType(0, FarPoint.Win.Spread.ScrollBarPolicy)
        Me.FPS_PO.ImeMode = CType(resources.GetObject("FPS_PO.ImeMode"), System.Windows.Forms.ImeMode)
        Me.FPS_PO.Location = CType(resources.GetObject("FPS_PO.Location"), System.Drawing.Point)
        Me.FPS_PO.Name = "FPS_PO"
        Me.FPS_PO.RightToLeft = CType(resources.GetObject("FPS_PO.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.FPS_PO.RowSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.FPS_PO.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_PO_Sheet1})
        Me.FPS_PO.Size = CType(resources.GetObject("FPS_PO.Size"), System.Drawing.Size)
        Me.FPS_PO.TabIndex = CType(resources.GetObject("FPS_PO.TabIndex"), Integer)
        Me.FPS_PO.VerticalScrollBarPolicy = CType(0, FarPoint.Win.Spread.ScrollBarPolicy)
        Me.FPS_PO.Visible = CType(resources.GetObject("FPS_PO.Visible"), Boolean)
        '
        'CTXMNU_PO
        '
        Me.CTXMNU_PO.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_PO_VIEW, Me.CTXMNU_PO_ADD, Me.CTXMNU_PO_REMOVE, Me.CTXMNU_PO_PNCOPY})
        Me.CTXMNU_PO.RightToLeft = CType(resources.GetObject("CTXMNU_PO.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        'CTXMNU_PO_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PO_VIEW, True)
        Me.CTXMNU_PO_VIEW.Enabled = CType(resources.GetObject("CTXMNU_PO_VIEW.Enabled"), Boolean)
        Me.CTXMNU_PO_VIEW.Index = 0
        Me.CTXMNU_PO_VIEW.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_PO_VIEW_INFOS, Me.CTXMNU_PO_VIEW_PN})
        Me.CTXMNU_PO_VIEW.OwnerDraw = True
        Me.CTXMNU_PO_VIEW.Shortcut = CType(resources.GetObject("CTXMNU_PO_VIEW.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_PO_VIEW.ShowShortcut = CType(resources.GetObject("CTXMNU_PO_VIEW.ShowShortcut"), Boolean)
        Me.CTXMNU_PO_VIEW.Text = resources.GetString("CTXMNU_PO_VIEW.Text")
        Me.CTXMNU_PO_VIEW.Visible = CType(resources.GetObject("CTXMNU_PO_VIEW.Visible"), Boolean)
        '
        'CTXMNU_PO_VIEW_INFOS
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PO_VIEW_INFOS, True)
        Me.CTXMNU_PO_VIEW_INFOS.Enabled = CType(resources.GetObject("CTXMNU_PO_VIEW_INFOS.Enabled"), Boolean)
        Me.CTXMNU_PO_VIEW_INFOS.Index = 0
        Me.CTXMNU_PO_VIEW_INFOS.OwnerDraw = True
        Me.CTXMNU_PO_VIEW_INFOS.Shortcut = CType(resources.GetObject("CTXMNU_PO_VIEW_INFOS.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_PO_VIEW_INFOS.ShowShortcut = CType(resources.GetObject("CTXMNU_PO_VIEW_INFOS.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_PO_VIEW_INFOS, "Infos")
        Me.CTXMNU_PO_VIEW_INFOS.Text = resources.GetString("CTXMNU_PO_VIEW_INFOS.Text")
        Me.CTXMNU_PO_VIEW_INFOS.Visible = CType(resources.GetObject("CTXMNU_PO_VIEW_INFOS.Visible"), Boolean)
        '
        'CTXMNU_PO_VIEW_PN
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PO_VIEW_PN, True)
        Me.CTXMNU_PO_VIEW_PN.Enabled = CType(resources.GetObject("CTXMNU_PO_VIEW_PN.Enabled"), Boolean)
        Me.MenuExtender1.SetImage(Me.CTXMNU_PO_VIEW_PN, CType(resources.GetObject("CTXMNU_PO_VIEW_PN.Image"), System.Drawing.Image))
        Me.CTXMNU_PO_VIEW_PN.Index = 1
        Me.CTXMNU_PO_VIEW_PN.OwnerDraw = True
        Me.CTXMNU_PO_VIEW_PN.Shortcut = CType(resources.GetObject("CTXMNU_PO_VIEW_PN.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_PO_VIEW_PN.ShowShortcut = CType(resources.GetObject("CTXMNU_PO_VIEW_PN.ShowShortcut"), Boolean)
        Me.CTXMNU_PO_VIEW_PN.Text = resources.GetString("CTXMNU_PO_VIEW_PN.Text")
        Me.CTXMNU_PO_VIEW_PN.Visible = CType(resources.GetObject("CTXMNU_PO_VIEW_PN.Visible"), Boolean)
        '
        'CTXMNU_PO_ADD
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PO_ADD, True)
        Me.CTXMNU_PO_ADD.Enabled = CType(resources.GetObject("CTXMNU_PO_ADD.Enabled"), Boolean)
        Me.CTXMNU_PO_ADD.Index = 1
        Me.CTXMNU_PO_ADD.OwnerDraw = True
        Me.CTXMNU_PO_ADD.Shortcut = CType(resources.GetObject("CTXMNU_PO_ADD.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_PO_ADD.ShowShortcut = CType(resources.GetObject("CTXMNU_PO_ADD.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_PO_ADD, "Add")
        Me.CTXMNU_PO_ADD.Text = resources.GetString("CTXMNU_PO_ADD.Text")
        Me.CTXMNU_PO_ADD.Visible = CType(resources.GetObject("CTXMNU_PO_ADD.Visible"), Boolean)
        '
        'CTXMNU_PO_REMOVE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PO_REMOVE, True)
        Me.CTXMNU_PO_REMOVE.Enabled = CType(resources.GetObject("CTXMNU_PO_REMOVE.Enabled"), Boolean)
        Me.CTXMNU_PO_REMOVE.Index = 2
        Me.CTXMNU_PO_REMOVE.OwnerDraw = True
        Me.CTXMNU_PO_REMOVE.Shortcut = CType(resources.GetObject("CTXMNU_PO_REMOVE.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_PO_REMOVE.ShowShortcut = CType(resources.GetObject("CTXMNU_PO_REMOVE.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_PO_REMOVE, "Delete")
        Me.CTXMNU_PO_REMOVE.Text = resources.GetString("CTXMNU_PO_REMOVE.Text")
        Me.CTXMNU_PO_REMOVE.Visible = CType(resources.GetObject("CTXMNU_PO_REMOVE.Visible"), Boolean)
        '
        'CTXMNU_PO_PNCOPY
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PO_PNCOPY, True)
        Me.CTXMNU_PO_PNCOPY.Enabled = CType(resources.GetObject("CTXMNU_PO_PNCOPY.Enabled"), Boolean)
        Me.MenuExtender1.SetImage(Me.CTXMNU_PO_PNCOPY, CType(resources.GetObject("CTXMNU_PO_PNCOPY.Image"), System.Drawing.Image))
        Me.CTXMNU_PO_PNCOPY.Index = 3
        Me.CTXMNU_PO_PNCOPY.OwnerDraw = True
        Me.CTXMNU_PO_PNCOPY.Shortcut = CType(resources.GetObject("CTXMNU_PO_PNCOPY.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_PO_PNCOPY.ShowShortcut = CType(resources.GetObject("CTXMNU_PO_PNCOPY.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_PO_PNCOPY, CType(Nothing, String))
        Me.CTXMNU_PO_PNCOPY.Text = resources.GetString("CTXMNU_PO_PNCOPY.Text")
        Me.CTXMNU_PO_PNCOPY.Visible = CType(resources.GetObject("CTXMNU_PO_PNCOPY.Visible"), Boolean)
        '
        'FPS_PO_Sheet1
        '
        Me.FPS_PO_Sheet1.Reset()
        Me.FPS_PO_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_PO_Sheet1.SheetName = "Sheet1"
        Me.FPS_PO_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'CTabGlobalPO
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.Controls.Add(Me.TAB_PO)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.Name = "CTabGlobalPO"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Size = CType(resources.GetObject("$this.Size"), System.Drawing.Size)
        Me.TAB_PO.ResumeLayout(False)
        Me.TAB_GLOBAL.ResumeLayout(False)
        CType(Me.FPS_PO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PO_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
