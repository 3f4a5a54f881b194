Option Strict Off
Option Explicit On
Partial Class FRM_PriceListChecking
#Region "Windows Form Designer generated code "
	'Form remplace la méthode Dispose pour nettoyer la liste des composants.
	<System.Diagnostics.DebuggerNonUserCode> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Requise par le Concepteur Windows Form
	Private components As System.ComponentModel.IContainer
	Friend WithEvents TAB_PLC As System.Windows.Forms.TabControl
	Friend WithEvents FPS_PLC_COND As FarPoint.Win.Spread.FpSpread
	Friend WithEvents FPS_PLC_COND_Sheet1 As FarPoint.Win.Spread.SheetView
	Friend WithEvents FPS_PLC_UOM As FarPoint.Win.Spread.FpSpread
	Friend WithEvents FPS_PLC_UOM_Sheet1 As FarPoint.Win.Spread.SheetView
	Friend WithEvents FPS_PLC_DESC As FarPoint.Win.Spread.FpSpread
	Friend WithEvents FPS_PLC_DESC_Sheet1 As FarPoint.Win.Spread.SheetView
	Friend WithEvents TP_DESC As System.Windows.Forms.TabPage
	Friend WithEvents TP_COND As System.Windows.Forms.TabPage
	Friend WithEvents TP_UOM As System.Windows.Forms.TabPage
    Friend WithEvents TP_PN As System.Windows.Forms.TabPage
    Friend WithEvents FPS_PLC_PN As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_PLC_PN_Sheet1 As FarPoint.Win.Spread.SheetView
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FRM_PriceListChecking))
        Me.TAB_PLC = New System.Windows.Forms.TabControl
        Me.TP_DESC = New System.Windows.Forms.TabPage
        Me.FPS_PLC_DESC = New FarPoint.Win.Spread.FpSpread
        Me.FPS_PLC_DESC_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TP_COND = New System.Windows.Forms.TabPage
        Me.FPS_PLC_COND = New FarPoint.Win.Spread.FpSpread
        Me.FPS_PLC_COND_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TP_UOM = New System.Windows.Forms.TabPage
        Me.FPS_PLC_UOM = New FarPoint.Win.Spread.FpSpread
        Me.FPS_PLC_UOM_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TP_PN = New System.Windows.Forms.TabPage
        Me.FPS_PLC_PN = New FarPoint.Win.Spread.FpSpread
        Me.FPS_PLC_PN_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_PLC.SuspendLayout()
        Me.TP_DESC.SuspendLayout()
        CType(Me.FPS_PLC_DESC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PLC_DESC_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TP_COND.SuspendLayout()
        CType(Me.FPS_PLC_COND, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PLC_COND_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TP_UOM.SuspendLayout()
        CType(Me.FPS_PLC_UOM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PLC_UOM_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TP_PN.SuspendLayout()
        CType(Me.FPS_PLC_PN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PLC_PN_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TAB_PLC
        '
        Me.TAB_PLC.AccessibleDescription = resources.GetString("TAB_PLC.AccessibleDescription")
        Me.TAB_PLC.AccessibleName = resources.GetString("TAB_PLC.AccessibleName")
        Me.TAB_PLC.Alignment = CType(resources.GetObject("TAB_PLC.Alignment"), System.Windows.Forms.TabAlignment)
        Me.TAB_PLC.Anchor = CType(resources.GetObject("TAB_PLC.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TAB_PLC.Appearance = CType(resources.GetObject("TAB_PLC.Appearance"), System.Windows.Forms.TabAppearance)
        Me.TAB_PLC.BackgroundImage = CType(resources.GetObject("TAB_PLC.BackgroundImage"), System.Drawing.Image)
        Me.TAB_PLC.Controls.Add(Me.TP_DESC)
        Me.TAB_PLC.Controls.Add(Me.TP_COND)
        Me.TAB_PLC.Controls.Add(Me.TP_UOM)
        Me.TAB_PLC.Controls.Add(Me.TP_PN)
        Me.TAB_PLC.Dock = CType(resources.GetObject("TAB_PLC.Dock"), System.Windows.Forms.DockStyle)
        Me.TAB_PLC.Enabled = CType(resources.GetObject("TAB_PLC.Enabled"), Boolean)
        Me.TAB_PLC.Font = CType(resources.GetObject("TAB_PLC.Font"), System.Drawing.Font)
        Me.TAB_PLC.ImeMode = CType(resources.GetObject("TAB_PLC.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TAB_PLC.ItemSize = CType(resources.GetObject("TAB_PLC.ItemSize"), System.Drawing.Size)
        Me.TAB_PLC.Location = CType(resources.GetObject("TAB_PLC.Location"), System.Drawing.Point)
        Me.TAB_PLC.Name = "TAB_PLC"
        Me.TAB_PLC.Padding = CType(resources.GetObject("TAB_PLC.Padding"), System.Drawing.Point)
        Me.TAB_PLC.RightToLeft = CType(resources.GetObject("TAB_PLC.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TAB_PLC.SelectedIndex = 0
        Me.TAB_PLC.ShowToolTips = CType(resources.GetObject("TAB_PLC.ShowToolTips"), Boolean)
        Me.TAB_PLC.Size = CType(resources.GetObject("TAB_PLC.Size"), System.Drawing.Size)
        Me.TAB_PLC.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TAB_PLC.TabIndex = CType(resources.GetObject("TAB_PLC.TabIndex"), Integer)
        Me.TAB_PLC.Tag = ""
        Me.TAB_PLC.Text = resources.GetString("TAB_PLC.Text")
        Me.TAB_PLC.Visible = CType(resources.GetObject("TAB_PLC.Visible"), Boolean)
        '
        'TP_DESC
        '
        Me.TP_DESC.AccessibleDescription = resources.GetString("TP_DESC.AccessibleDescription")
        Me.TP_DESC.AccessibleName = resources.GetString("TP_DESC.AccessibleName")
        Me.TP_DESC.Anchor = CType(resources.GetObject("TP_DESC.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TP_DESC.AutoScroll = CType(resources.GetObject("TP_DESC.AutoScroll"), Boolean)
        Me.TP_DESC.AutoScrollMargin = CType(resources.GetObject("TP_DESC.AutoScrollMargin"), System.Drawing.Size)
        Me.TP_DESC.AutoScrollMinSize = CType(resources.GetObject("TP_DESC.AutoScrollMinSize"), System.Drawing.Size)
        Me.TP_DESC.BackgroundImage = CType(resources.GetObject("TP_DESC.BackgroundImage"), System.Drawing.Image)
        Me.TP_DESC.Controls.Add(Me.FPS_PLC_DESC)
        Me.TP_DESC.Dock = CType(resources.GetObject("TP_DESC.Dock"), System.Windows.Forms.DockStyle)
        Me.TP_DESC.Enabled = CType(resources.GetObject("TP_DESC.Enabled"), Boolean)
        Me.TP_DESC.Font = CType(resources.GetObject("TP_DESC.Font"), System.Drawing.Font)
        Me.TP_DESC.ImageIndex = CType(resources.GetObject("TP_DESC.ImageIndex"), Integer)
        Me.TP_DESC.ImeMode = CType(resources.GetObject("TP_DESC.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TP_DESC.Location = CType(resources.GetObject("TP_DESC.Location"), System.Drawing.Point)
        Me.TP_DESC.Name = "TP_DESC"
        Me.TP_DESC.RightToLeft = CType(resources.GetObject("TP_DESC.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TP_DESC.Size = CType(resources.GetObject("TP_DESC.Size"), System.Drawing.Size)
        Me.TP_DESC.TabIndex = CType(resources.GetObject("TP_DESC.TabIndex"), Integer)
        Me.TP_DESC.Text = resources.GetString("TP_DESC.Text")
        Me.TP_DESC.ToolTipText = resources.GetString("TP_DESC.ToolTipText")
        Me.TP_DESC.Visible = CType(resources.GetObject("TP_DESC.Visible"), Boolean)
        '
        'FPS_PLC_DESC
        '
        Me.FPS_PLC_DESC.AccessibleDescription = resources.GetString("FPS_PLC_DESC.AccessibleDescription")
        Me.FPS_PLC_DESC.AccessibleName = resources.GetString("FPS_PLC_DESC.AccessibleName")
        Me.FPS_PLC_DESC.Anchor = CType(resources.GetObject("FPS_PLC_DESC.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.FPS_PLC_DESC.BackgroundImage = CType(resources.GetObject("FPS_PLC_DESC.BackgroundImage"), System.Drawing.Image)
        Me.FPS_PLC_DESC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FPS_PLC_DESC.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FPS_PLC_DESC.Dock = CType(resources.GetObject("FPS_PLC_DESC.Dock"), System.Windows.Forms.DockStyle)
        Me.FPS_PLC_DESC.Enabled = CType(resources.GetObject("FPS_PLC_DESC.Enabled"), Boolean)
        Me.FPS_PLC_DESC.Font = CType(resources.GetObject("FPS_PLC_DESC.Font"), System.Drawing.Font)
        Me.FPS_PLC_DESC.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_PLC_DESC.ImeMode = CType(resources.GetObject("FPS_PLC_DESC.ImeMode"), System.Windows.Forms.ImeMode)
        Me.FPS_PLC_DESC.Location = CType(resources.GetObject("FPS_PLC_DESC.Location"), System.Drawing.Point)
        Me.FPS_PLC_DESC.Name = "FPS_PLC_DESC"
        Me.FPS_PLC_DESC.RightToLeft = CType(resources.GetObject("FPS_PLC_DESC.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.FPS_PLC_DESC.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FPS_PLC_DESC.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_PLC_DESC_Sheet1})
        Me.FPS_PLC_DESC.Size = CType(resources.GetObject("FPS_PLC_DESC.Size"), System.Drawing.Size)
        Me.FPS_PLC_DESC.TabIndex = CType(resources.GetObject("FPS_PLC_DESC.TabIndex"), Integer)
        Me.FPS_PLC_DESC.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_PLC_DESC.Visible = CType(resources.GetObject("FPS_PLC_DESC.Visible"), Boolean)
        '
        'FPS_PLC_DESC_Sheet1
        '
        Me.FPS_PLC_DESC_Sheet1.Reset()
        Me.FPS_PLC_DESC_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_PLC_DESC_Sheet1.SheetName = "Sheet1"
        Me.FPS_PLC_DESC_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TP_COND
        '
        Me.TP_COND.AccessibleDescription = resources.GetString("TP_COND.AccessibleDescription")
        Me.TP_COND.AccessibleName = resources.GetString("TP_COND.AccessibleName")
        Me.TP_COND.Anchor = CType(resources.GetObject("TP_COND.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TP_COND.AutoScroll = CType(resources.GetObject("TP_COND.AutoScroll"), Boolean)
        Me.TP_COND.AutoScrollMargin = CType(resources.GetObject("TP_COND.AutoScrollMargin"), System.Drawing.Size)
        Me.TP_COND.AutoScrollMinSize = CType(resources.GetObject("TP_COND.AutoScrollMinSize"), System.Drawing.Size)
        Me.TP_COND.BackgroundImage = CType(resources.GetObject("TP_COND.BackgroundImage"), System.Drawing.Image)
        Me.TP_COND.Controls.Add(Me.FPS_PLC_COND)
        Me.TP_COND.Dock = CType(resources.GetObject("TP_COND.Dock"), System.Windows.Forms.DockStyle)
        Me.TP_COND.Enabled = CType(resources.GetObject("TP_COND.Enabled"), Boolean)
        Me.TP_COND.Font = CType(resources.GetObject("TP_COND.Font"), System.Drawing.Font)
        Me.TP_COND.ImageIndex = CType(resources.GetObject("TP_COND.ImageIndex"), Integer)
        Me.TP_COND.ImeMode = CType(resources.GetObject("TP_COND.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TP_COND.Location = CType(resources.GetObject("TP_COND.Location"), System.Drawing.Point)
        Me.TP_COND.Name = "TP_COND"
        Me.TP_COND.RightToLeft = CType(resources.GetObject("TP_COND.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TP_COND.Size = CType(resources.GetObject("TP_COND.Size"), System.Drawing.Size)
        Me.TP_COND.TabIndex = CType(resources.GetObject("TP_COND.TabIndex"), Integer)
        Me.TP_COND.Text = resources.GetString("TP_COND.Text")
        Me.TP_COND.ToolTipText = resources.GetString("TP_COND.ToolTipText")
        Me.TP_COND.Visible = CType(resources.GetObject("TP_COND.Visible"), Boolean)
        '
        'FPS_PLC_COND
        '
        Me.FPS_PLC_COND.AccessibleDescription = resources.GetString("FPS_PLC_COND.AccessibleDescription")
        Me.FPS_PLC_COND.AccessibleName = resources.GetString("FPS_PLC_COND.AccessibleName")
        Me.FPS_PLC_COND.Anchor = CType(resources.GetObject("FPS_PLC_COND.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.FPS_PLC_COND.BackgroundImage = CType(resources.GetObject("FPS_PLC_COND.BackgroundImage"), System.Drawing.Image)
        Me.FPS_PLC_COND.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FPS_PLC_COND.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FPS_PLC_COND.Dock = CType(resources.GetObject("FPS_PLC_COND.Dock"), System.Windows.Forms.DockStyle)
        Me.FPS_PLC_COND.Enabled = CType(resources.GetObject("FPS_PLC_COND.Enabled"), Boolean)
        Me.FPS_PLC_COND.Font = CType(resources.GetObject("FPS_PLC_COND.Font"), System.Drawing.Font)
        Me.FPS_PLC_COND.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_PLC_COND.ImeMode = CType(resources.GetObject("FPS_PLC_COND.ImeMode"), System.Windows.Forms.ImeMode)
        Me.FPS_PLC_COND.Location = CType(resources.GetObject("FPS_PLC_COND.Location"), System.Drawing.Point)
        Me.FPS_PLC_COND.Name = "FPS_PLC_COND"
        Me.FPS_PLC_COND.RightToLeft = CType(resources.GetObject("FPS_PLC_COND.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.FPS_PLC_COND.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FPS_PLC_COND.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_PLC_COND_Sheet1})
        Me.FPS_PLC_COND.Size = CType(resources.GetObject("FPS_PLC_COND.Size"), System.Drawing.Size)
        Me.FPS_PLC_COND.TabIndex = CType(resources.GetObject("FPS_PLC_COND.TabIndex"), Integer)
        Me.FPS_PLC_COND.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_PLC_COND.Visible = CType(resources.GetObject("FPS_PLC_COND.Visible"), Boolean)
        '
        'FPS_PLC_COND_Sheet1
        '
        Me.FPS_PLC_COND_Sheet1.Reset()
        Me.FPS_PLC_COND_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_PLC_COND_Sheet1.SheetName = "Sheet1"
        Me.FPS_PLC_COND_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TP_UOM
        '
        Me.TP_UOM.AccessibleDescription = resources.GetString("TP_UOM.AccessibleDescription")
        Me.TP_UOM.AccessibleName = resources.GetString("TP_UOM.AccessibleName")
        Me.TP_UOM.Anchor = CType(resources.GetObject("TP_UOM.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TP_UOM.AutoScroll = CType(resources.GetObject("TP_UOM.AutoScroll"), Boolean)
        Me.TP_UOM.AutoScrollMargin = CType(resources.GetObject("TP_UOM.AutoScrollMargin"), System.Drawing.Size)
        Me.TP_UOM.AutoScrollMinSize = CType(resources.GetObject("TP_UOM.AutoScrollMinSize"), System.Drawing.Size)
        Me.TP_UOM.BackgroundImage = CType(resources.GetObject("TP_UOM.BackgroundImage"), System.Drawing.Image)
        Me.TP_UOM.Controls.Add(Me.FPS_PLC_UOM)
        Me.TP_UOM.Dock = CType(resources.GetObject("TP_UOM.Dock"), System.Windows.Forms.DockStyle)
        Me.TP_UOM.Enabled = CType(resources.GetObject("TP_UOM.Enabled"), Boolean)
        Me.TP_UOM.Font = CType(resources.GetObject("TP_UOM.Font"), System.Drawing.Font)
        Me.TP_UOM.ImageIndex = CType(resources.GetObject("TP_UOM.ImageIndex"), Integer)
        Me.TP_UOM.ImeMode = CType(resources.GetObject("TP_UOM.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TP_UOM.Location = CType(resources.GetObject("TP_UOM.Location"), System.Drawing.Point)
        Me.TP_UOM.Name = "TP_UOM"
        Me.TP_UOM.RightToLeft = CType(resources.GetObject("TP_UOM.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TP_UOM.Size = CType(resources.GetObject("TP_UOM.Size"), System.Drawing.Size)
        Me.TP_UOM.TabIndex = CType(resources.GetObject("TP_UOM.TabIndex"), Integer)
        Me.TP_UOM.Text = resources.GetString("TP_UOM.Text")
        Me.TP_UOM.ToolTipText = resources.GetString("TP_UOM.ToolTipText")
        Me.TP_UOM.Visible = CType(resources.GetObject("TP_UOM.Visible"), Boolean)
        '
        'FPS_PLC_UOM
        '
        Me.FPS_PLC_UOM.AccessibleDescription = resources.GetString("FPS_PLC_UOM.AccessibleDescription")
        Me.FPS_PLC_UOM.AccessibleName = resources.GetString("FPS_PLC_UOM.AccessibleName")
        Me.FPS_PLC_UOM.Anchor = CType(resources.GetObject("FPS_PLC_UOM.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.FPS_PLC_UOM.BackgroundImage = CType(resources.GetObject("FPS_PLC_UOM.BackgroundImage"), System.Drawing.Image)
        Me.FPS_PLC_UOM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FPS_PLC_UOM.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FPS_PLC_UOM.Dock = CType(resources.GetObject("FPS_PLC_UOM.Dock"), System.Windows.Forms.DockStyle)
        Me.FPS_PLC_UOM.Enabled = CType(resources.GetObject("FPS_PLC_UOM.Enabled"), Boolean)
        Me.FPS_PLC_UOM.Font = CType(resources.GetObject("FPS_PLC_UOM.Font"), System.Drawing.Font)
        Me.FPS_PLC_UOM.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_PLC_UOM.ImeMode = CType(resources.GetObject("FPS_PLC_UOM.ImeMode"), System.Windows.Forms.ImeMode)
        Me.FPS_PLC_UOM.Location = CType(resources.GetObject("FPS_PLC_UOM.Location"), System.Drawing.Point)
        Me.FPS_PLC_UOM.Name = "FPS_PLC_UOM"
        Me.FPS_PLC_UOM.RightToLeft = CType(resources.GetObject("FPS_PLC_UOM.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.FPS_PLC_UOM.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FPS_PLC_UOM.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_PLC_UOM_Sheet1})
        Me.FPS_PLC_UOM.Size = CType(resources.GetObject("FPS_PLC_UOM.Size"), System.Drawing.Size)
        Me.FPS_PLC_UOM.TabIndex = CType(resources.GetObject("FPS_PLC_UOM.TabIndex"), Integer)
        Me.FPS_PLC_UOM.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_PLC_UOM.Visible = CType(resources.GetObject("FPS_PLC_UOM.Visible"), Boolean)
        '
        'FPS_PLC_UOM_Sheet1
        '
        Me.FPS_PLC_UOM_Sheet1.Reset()
        Me.FPS_PLC_UOM_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_PLC_UOM_Sheet1.SheetName = "Sheet1"
        Me.FPS_PLC_UOM_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TP_PN
        '
        Me.TP_PN.AccessibleDescription = resources.GetString("TP_PN.AccessibleDescription")
        Me.TP_PN.AccessibleName = resources.GetString("TP_PN.AccessibleName")
        Me.TP_PN.Anchor = CType(resources.GetObject("TP_PN.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TP_PN.AutoScroll = CType(resources.GetObject("TP_PN.AutoScroll"), Boolean)
        Me.TP_PN.AutoScrollMargin = CType(resources.GetObject("TP_PN.AutoScrollMargin"), System.Drawing.Size)
        Me.TP_PN.AutoScrollMinSize = CType(resources.GetObject("TP_PN.AutoScrollMinSize"), System.Drawing.Size)
        Me.TP_PN.BackgroundImage = CType(resources.GetObject("TP_PN.BackgroundImage"), System.Drawing.Image)
        Me.TP_PN.Controls.Add(Me.FPS_PLC_PN)
        Me.TP_PN.Dock = CType(resources.GetObject("TP_PN.Dock"), System.Windows.Forms.DockStyle)
        Me.TP_PN.Enabled = CType(resources.GetObject("TP_PN.Enabled"), Boolean)
        Me.TP_PN.Font = CType(resources.GetObject("TP_PN.Font"), System.Drawing.Font)
        Me.TP_PN.ImageIndex = CType(resources.GetObject("TP_PN.ImageIndex"), Integer)
        Me.TP_PN.ImeMode = CType(resources.GetObject("TP_PN.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TP_PN.Location = CType(resources.GetObject("TP_PN.Location"), System.Drawing.Point)
        Me.TP_PN.Name = "TP_PN"
        Me.TP_PN.RightToLeft = CType(resources.GetObject("TP_PN.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TP_PN.Size = CType(resources.GetObject("TP_PN.Size"), System.Drawing.Size)
        Me.TP_PN.TabIndex = CType(resources.GetObject("TP_PN.TabIndex"), Integer)
        Me.TP_PN.Text = resources.GetString("TP_PN.Text")
        Me.TP_PN.ToolTipText = resources.GetString("TP_PN.ToolTipText")
        Me.TP_PN.Visible = CType(resources.GetObject("TP_PN.Visible"), Boolean)
        '
        'FPS_PLC_PN
        '
        Me.FPS_PLC_PN.AccessibleDescription = resources.GetString("FPS_PLC_PN.AccessibleDescription")
        Me.FPS_PLC_PN.AccessibleName = resources.GetString("FPS_PLC_PN.AccessibleName")
        Me.FPS_PLC_PN.Anchor = CType(resources.GetObject("FPS_PLC_PN.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.FPS_PLC_PN.BackgroundImage = CType(resources.GetObject("FPS_PLC_PN.BackgroundImage"), System.Drawing.Image)
        Me.FPS_PLC_PN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FPS_PLC_PN.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FPS_PLC_PN.Dock = CType(resources.GetObject("FPS_PLC_PN.Dock"), System.Windows.Forms.DockStyle)
        Me.FPS_PLC_PN.Enabled = CType(resources.GetObject("FPS_PLC_PN.Enabled"), Boolean)
        Me.FPS_PLC_PN.Font = CType(resources.GetObject("FPS_PLC_PN.Font"), System.Drawing.Font)
        Me.FPS_PLC_PN.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_PLC_PN.ImeMode = CType(resources.GetObject("FPS_PLC_PN.ImeMode"), System.Windows.Forms.ImeMode)
        Me.FPS_PLC_PN.Location = CType(resources.GetObject("FPS_PLC_PN.Location"), System.Drawing.Point)
        Me.FPS_PLC_PN.Name = "FPS_PLC_PN"
        Me.FPS_PLC_PN.RightToLeft = CType(resources.GetObject("FPS_PLC_PN.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.FPS_PLC_PN.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FPS_PLC_PN.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_PLC_PN_Sheet1})
        Me.FPS_PLC_PN.Size = CType(resources.GetObject("FPS_PLC_PN.Size"), System.Drawing.Size)
        Me.FPS_PLC_PN.TabIndex = CType(resources.GetObject("FPS_PLC_PN.TabIndex"), Integer)
        Me.FPS_PLC_PN.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_PLC_PN.Visible = CType(resources.GetObject("FPS_PLC_PN.Visible"), Boolean)
        '
        'FPS_PLC_PN_Sheet1
        '
        Me.FPS_PLC_PN_Sheet1.Reset()
        Me.FPS_PLC_PN_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_PLC_PN_Sheet1.SheetName = "Sheet1"
        Me.FPS_PLC_PN_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FRM_PriceListChecking
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.TAB_PLC)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "FRM_PriceListChecking"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.TAB_PLC.ResumeLayout(False)
        Me.TP_DESC.ResumeLayout(False)
        CType(Me.FPS_PLC_DESC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PLC_DESC_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TP_COND.ResumeLayout(False)
        CType(Me.FPS_PLC_COND, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PLC_COND_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TP_UOM.ResumeLayout(False)
        CType(Me.FPS_PLC_UOM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PLC_UOM_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TP_PN.ResumeLayout(False)
        CType(Me.FPS_PLC_PN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PLC_PN_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
