<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_Traca_Receipt
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents FPS As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents BTN_Close As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbx_StockQty As System.Windows.Forms.TextBox
    Friend WithEvents tbx_BookQty As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbx_ReceivedQty As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbx_DispoQty As System.Windows.Forms.TextBox
    Friend WithEvents ctx As System.Windows.Forms.ContextMenu
    Friend WithEvents ctx_View As System.Windows.Forms.MenuItem
    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Err As System.Windows.Forms.ErrorProvider
    Friend WithEvents lbl_UomBase1 As System.Windows.Forms.Label
    Friend WithEvents lbl_UomBase2 As System.Windows.Forms.Label
    Friend WithEvents lbl_UomBase3 As System.Windows.Forms.Label
    Friend WithEvents lbl_UomBase4 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FRM_Traca_Receipt))
        Me.FPS = New FarPoint.Win.Spread.FpSpread
        Me.ctx = New System.Windows.Forms.ContextMenu
        Me.ctx_View = New System.Windows.Forms.MenuItem
        Me.FPS_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.BTN_Close = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbx_StockQty = New System.Windows.Forms.TextBox
        Me.tbx_BookQty = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbx_ReceivedQty = New System.Windows.Forms.TextBox
        Me.lbl_UomBase1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.tbx_DispoQty = New System.Windows.Forms.TextBox
        Me.MenuExtender1 = New VelveVik.MenuExtender
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Err = New System.Windows.Forms.ErrorProvider
        Me.lbl_UomBase2 = New System.Windows.Forms.Label
        Me.lbl_UomBase3 = New System.Windows.Forms.Label
        Me.lbl_UomBase4 = New System.Windows.Forms.Label
        CType(Me.FPS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FPS
        '
        Me.FPS.AccessibleDescription = resources.GetString("FPS.AccessibleDescription")
        Me.FPS.AccessibleName = resources.GetString("FPS.AccessibleName")
        Me.FPS.Anchor = CType(resources.GetObject("FPS.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.FPS.BackgroundImage = CType(resources.GetObject("FPS.BackgroundImage"), System.Drawing.Image)
        Me.FPS.ContextMenu = Me.ctx
        Me.FPS.Dock = CType(resources.GetObject("FPS.Dock"), System.Windows.Forms.DockStyle)
        Me.FPS.Enabled = CType(resources.GetObject("FPS.Enabled"), Boolean)
        Me.Err.SetError(Me.FPS, resources.GetString("FPS.Error"))
        Me.FPS.Font = CType(resources.GetObject("FPS.Font"), System.Drawing.Font)
        Me.Err.SetIconAlignment(Me.FPS, CType(resources.GetObject("FPS.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.Err.SetIconPadding(Me.FPS, CType(resources.GetObject("FPS.IconPadding"), Integer))
        Me.FPS.ImeMode = CType(resources.GetObject("FPS.ImeMode"), System.Windows.Forms.ImeMode)
        Me.FPS.Location = CType(resources.GetObject("FPS.Location"), System.Drawing.Point)
        Me.FPS.Name = "FPS"
        Me.FPS.RightToLeft = CType(resources.GetObject("FPS.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.FPS.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_Sheet1})
        Me.FPS.Size = CType(resources.GetObject("FPS.Size"), System.Drawing.Size)
        Me.FPS.TabIndex = CType(resources.GetObject("FPS.TabIndex"), Integer)
        Me.FPS.Visible = CType(resources.GetObject("FPS.Visible"), Boolean)
        '
        'ctx
        '
        Me.ctx.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ctx_View})
        Me.ctx.RightToLeft = CType(resources.GetObject("ctx.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        'ctx_View
        '
        Me.MenuExtender1.SetDrawMenu(Me.ctx_View, True)
        Me.ctx_View.Enabled = CType(resources.GetObject("ctx_View.Enabled"), Boolean)
        Me.ctx_View.Index = 0
        Me.ctx_View.OwnerDraw = True
        Me.ctx_View.Shortcut = CType(resources.GetObject("ctx_View.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ctx_View.ShowShortcut = CType(resources.GetObject("ctx_View.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.ctx_View, "View")
        Me.ctx_View.Text = resources.GetString("ctx_View.Text")
        Me.ctx_View.Visible = CType(resources.GetObject("ctx_View.Visible"), Boolean)
        '
        'FPS_Sheet1
        '
        Me.FPS_Sheet1.Reset()
        Me.FPS_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_Sheet1.SheetName = "Sheet1"
        Me.FPS_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'BTN_Close
        '
        Me.BTN_Close.AccessibleDescription = resources.GetString("BTN_Close.AccessibleDescription")
        Me.BTN_Close.AccessibleName = resources.GetString("BTN_Close.AccessibleName")
        Me.BTN_Close.Anchor = CType(resources.GetObject("BTN_Close.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.BTN_Close.BackgroundImage = CType(resources.GetObject("BTN_Close.BackgroundImage"), System.Drawing.Image)
        Me.BTN_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTN_Close.Dock = CType(resources.GetObject("BTN_Close.Dock"), System.Windows.Forms.DockStyle)
        Me.BTN_Close.Enabled = CType(resources.GetObject("BTN_Close.Enabled"), Boolean)
        Me.Err.SetError(Me.BTN_Close, resources.GetString("BTN_Close.Error"))
        Me.BTN_Close.FlatStyle = CType(resources.GetObject("BTN_Close.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.BTN_Close.Font = CType(resources.GetObject("BTN_Close.Font"), System.Drawing.Font)
        Me.Err.SetIconAlignment(Me.BTN_Close, CType(resources.GetObject("BTN_Close.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.Err.SetIconPadding(Me.BTN_Close, CType(resources.GetObject("BTN_Close.IconPadding"), Integer))
        Me.BTN_Close.Image = CType(resources.GetObject("BTN_Close.Image"), System.Drawing.Image)
        Me.BTN_Close.ImageAlign = CType(resources.GetObject("BTN_Close.ImageAlign"), System.Drawing.ContentAlignment)
        Me.BTN_Close.ImageIndex = CType(resources.GetObject("BTN_Close.ImageIndex"), Integer)
        Me.BTN_Close.ImeMode = CType(resources.GetObject("BTN_Close.ImeMode"), System.Windows.Forms.ImeMode)
        Me.BTN_Close.Location = CType(resources.GetObject("BTN_Close.Location"), System.Drawing.Point)
        Me.BTN_Close.Name = "BTN_Close"
        Me.BTN_Close.RightToLeft = CType(resources.GetObject("BTN_Close.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.BTN_Close.Size = CType(resources.GetObject("BTN_Close.Size"), System.Drawing.Size)
        Me.BTN_Close.TabIndex = CType(resources.GetObject("BTN_Close.TabIndex"), Integer)
        Me.BTN_Close.Text = resources.GetString("BTN_Close.Text")
        Me.BTN_Close.TextAlign = CType(resources.GetObject("BTN_Close.TextAlign"), System.Drawing.ContentAlignment)
        Me.BTN_Close.Visible = CType(resources.GetObject("BTN_Close.Visible"), Boolean)
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = resources.GetString("Label1.AccessibleDescription")
        Me.Label1.AccessibleName = resources.GetString("Label1.AccessibleName")
        Me.Label1.Anchor = CType(resources.GetObject("Label1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = CType(resources.GetObject("Label1.AutoSize"), Boolean)
        Me.Label1.Dock = CType(resources.GetObject("Label1.Dock"), System.Windows.Forms.DockStyle)
        Me.Label1.Enabled = CType(resources.GetObject("Label1.Enabled"), Boolean)
        Me.Err.SetError(Me.Label1, resources.GetString("Label1.Error"))
        Me.Label1.Font = CType(resources.GetObject("Label1.Font"), System.Drawing.Font)
        Me.Err.SetIconAlignment(Me.Label1, CType(resources.GetObject("Label1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.Err.SetIconPadding(Me.Label1, CType(resources.GetObject("Label1.IconPadding"), Integer))
        Me.Label1.Image = CType(resources.GetObject("Label1.Image"), System.Drawing.Image)
        Me.Label1.ImageAlign = CType(resources.GetObject("Label1.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label1.ImageIndex = CType(resources.GetObject("Label1.ImageIndex"), Integer)
        Me.Label1.ImeMode = CType(resources.GetObject("Label1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label1.Location = CType(resources.GetObject("Label1.Location"), System.Drawing.Point)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = CType(resources.GetObject("Label1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label1.Size = CType(resources.GetObject("Label1.Size"), System.Drawing.Size)
        Me.Label1.TabIndex = CType(resources.GetObject("Label1.TabIndex"), Integer)
        Me.Label1.Text = resources.GetString("Label1.Text")
        Me.Label1.TextAlign = CType(resources.GetObject("Label1.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label1.Visible = CType(resources.GetObject("Label1.Visible"), Boolean)
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = resources.GetString("Label2.AccessibleDescription")
        Me.Label2.AccessibleName = resources.GetString("Label2.AccessibleName")
        Me.Label2.Anchor = CType(resources.GetObject("Label2.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = CType(resources.GetObject("Label2.AutoSize"), Boolean)
        Me.Label2.Dock = CType(resources.GetObject("Label2.Dock"), System.Windows.Forms.DockStyle)
        Me.Label2.Enabled = CType(resources.GetObject("Label2.Enabled"), Boolean)
        Me.Err.SetError(Me.Label2, resources.GetString("Label2.Error"))
        Me.Label2.Font = CType(resources.GetObject("Label2.Font"), System.Drawing.Font)
        Me.Err.SetIconAlignment(Me.Label2, CType(resources.GetObject("Label2.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.Err.SetIconPadding(Me.Label2, CType(resources.GetObject("Label2.IconPadding"), Integer))
        Me.Label2.Image = CType(resources.GetObject("Label2.Image"), System.Drawing.Image)
        Me.Label2.ImageAlign = CType(resources.GetObject("Label2.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label2.ImageIndex = CType(resources.GetObject("Label2.ImageIndex"), Integer)
        Me.Label2.ImeMode = CType(resources.GetObject("Label2.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label2.Location = CType(resources.GetObject("Label2.Location"), System.Drawing.Point)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = CType(resources.GetObject("Label2.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label2.Size = CType(resources.GetObject("Label2.Size"), System.Drawing.Size)
        Me.Label2.TabIndex = CType(resources.GetObject("Label2.TabIndex"), Integer)
        Me.Label2.Text = resources.GetString("Label2.Text")
        Me.Label2.TextAlign = CType(resources.GetObject("Label2.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label2.Visible = CType(resources.GetObject("Label2.Visible"), Boolean)
        '
        'tbx_StockQty
        '
        Me.tbx_StockQty.AccessibleDescription = resources.GetString("tbx_StockQty.AccessibleDescription")
        Me.tbx_StockQty.AccessibleName = resources.GetString("tbx_StockQty.AccessibleName")
        Me.tbx_StockQty.Anchor = CType(resources.GetObject("tbx_StockQty.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.tbx_StockQty.AutoSize = CType(resources.GetObject("tbx_StockQty.AutoSize"), Boolean)
        Me.tbx_StockQty.BackColor = System.Drawing.Color.White
        Me.tbx_StockQty.BackgroundImage = CType(resources.GetObject("tbx_StockQty.BackgroundImage"), System.Drawing.Image)
        Me.tbx_StockQty.Dock = CType(resources.GetObject("tbx_StockQty.Dock"), System.Windows.Forms.DockStyle)
        Me.tbx_StockQty.Enabled = CType(resources.GetObject("tbx_StockQty.Enabled"), Boolean)
        Me.Err.SetError(Me.tbx_StockQty, resources.GetString("tbx_StockQty.Error"))
        Me.tbx_StockQty.Font = CType(resources.GetObject("tbx_StockQty.Font"), System.Drawing.Font)
        Me.Err.SetIconAlignment(Me.tbx_StockQty, CType(resources.GetObject("tbx_StockQty.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.Err.SetIconPadding(Me.tbx_StockQty, CType(resources.GetObject("tbx_StockQty.IconPadding"), Integer))
        Me.tbx_StockQty.ImeMode = CType(resources.GetObject("tbx_StockQty.ImeMode"), System.Windows.Forms.ImeMode)
        Me.tbx_StockQty.Location = CType(resources.GetObject("tbx_StockQty.Location"), System.Drawing.Point)
        Me.tbx_StockQty.MaxLength = CType(resources.GetObject("tbx_StockQty.MaxLength"), Integer)
        Me.tbx_StockQty.Multiline = CType(resources.GetObject("tbx_StockQty.Multiline"), Boolean)
        Me.tbx_StockQty.Name = "tbx_StockQty"
        Me.tbx_StockQty.PasswordChar = CType(resources.GetObject("tbx_StockQty.PasswordChar"), Char)
        Me.tbx_StockQty.ReadOnly = True
        Me.tbx_StockQty.RightToLeft = CType(resources.GetObject("tbx_StockQty.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.tbx_StockQty.ScrollBars = CType(resources.GetObject("tbx_StockQty.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.tbx_StockQty.Size = CType(resources.GetObject("tbx_StockQty.Size"), System.Drawing.Size)
        Me.tbx_StockQty.TabIndex = CType(resources.GetObject("tbx_StockQty.TabIndex"), Integer)
        Me.tbx_StockQty.Text = resources.GetString("tbx_StockQty.Text")
        Me.tbx_StockQty.TextAlign = CType(resources.GetObject("tbx_StockQty.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.tbx_StockQty.Visible = CType(resources.GetObject("tbx_StockQty.Visible"), Boolean)
        Me.tbx_StockQty.WordWrap = CType(resources.GetObject("tbx_StockQty.WordWrap"), Boolean)
        '
        'tbx_BookQty
        '
        Me.tbx_BookQty.AccessibleDescription = resources.GetString("tbx_BookQty.AccessibleDescription")
        Me.tbx_BookQty.AccessibleName = resources.GetString("tbx_BookQty.AccessibleName")
        Me.tbx_BookQty.Anchor = CType(resources.GetObject("tbx_BookQty.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.tbx_BookQty.AutoSize = CType(resources.GetObject("tbx_BookQty.AutoSize"), Boolean)
        Me.tbx_BookQty.BackColor = System.Drawing.Color.White
        Me.tbx_BookQty.BackgroundImage = CType(resources.GetObject("tbx_BookQty.BackgroundImage"), System.Drawing.Image)
        Me.tbx_BookQty.Dock = CType(resources.GetObject("tbx_BookQty.Dock"), System.Windows.Forms.DockStyle)
        Me.tbx_BookQty.Enabled = CType(resources.GetObject("tbx_BookQty.Enabled"), Boolean)
        Me.Err.SetError(Me.tbx_BookQty, resources.GetString("tbx_BookQty.Error"))
        Me.tbx_BookQty.Font = CType(resources.GetObject("tbx_BookQty.Font"), System.Drawing.Font)
        Me.Err.SetIconAlignment(Me.tbx_BookQty, CType(resources.GetObject("tbx_BookQty.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.Err.SetIconPadding(Me.tbx_BookQty, CType(resources.GetObject("tbx_BookQty.IconPadding"), Integer))
        Me.tbx_BookQty.ImeMode = CType(resources.GetObject("tbx_BookQty.ImeMode"), System.Windows.Forms.ImeMode)
        Me.tbx_BookQty.Location = CType(resources.GetObject("tbx_BookQty.Location"), System.Drawing.Point)
        Me.tbx_BookQty.MaxLength = CType(resources.GetObject("tbx_BookQty.MaxLength"), Integer)
        Me.tbx_BookQty.Multiline = CType(resources.GetObject("tbx_BookQty.Multiline"), Boolean)
        Me.tbx_BookQty.Name = "tbx_BookQty"
        Me.tbx_BookQty.PasswordChar = CType(resources.GetObject("tbx_BookQty.PasswordChar"), Char)
        Me.tbx_BookQty.ReadOnly = True
        Me.tbx_BookQty.RightToLeft = CType(resources.GetObject("tbx_BookQty.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.tbx_BookQty.ScrollBars = CType(resources.GetObject("tbx_BookQty.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.tbx_BookQty.Size = CType(resources.GetObject("tbx_BookQty.Size"), System.Drawing.Size)
        Me.tbx_BookQty.TabIndex = CType(resources.GetObject("tbx_BookQty.TabIndex"), Integer)
        Me.tbx_BookQty.Text = resources.GetString("tbx_BookQty.Text")
        Me.tbx_BookQty.TextAlign = CType(resources.GetObject("tbx_BookQty.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.tbx_BookQty.Visible = CType(resources.GetObject("tbx_BookQty.Visible"), Boolean)
        Me.tbx_BookQty.WordWrap = CType(resources.GetObject("tbx_BookQty.WordWrap"), Boolean)
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = resources.GetString("Label3.AccessibleDescription")
        Me.Label3.AccessibleName = resources.GetString("Label3.AccessibleName")
        Me.Label3.Anchor = CType(resources.GetObject("Label3.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = CType(resources.GetObject("Label3.AutoSize"), Boolean)
        Me.Label3.Dock = CType(resources.GetObject("Label3.Dock"), System.Windows.Forms.DockStyle)
        Me.Label3.Enabled = CType(resources.GetObject("Label3.Enabled"), Boolean)
        Me.Err.SetError(Me.Label3, resources.GetString("Label3.Error"))
        Me.Label3.Font = CType(resources.GetObject("Label3.Font"), System.Drawing.Font)
        Me.Err.SetIconAlignment(Me.Label3, CType(resources.GetObject("Label3.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.Err.SetIconPadding(Me.Label3, CType(resources.GetObject("Label3.IconPadding"), Integer))
        Me.Label3.Image = CType(resources.GetObject("Label3.Image"), System.Drawing.Image)
        Me.Label3.ImageAlign = CType(resources.GetObject("Label3.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label3.ImageIndex = CType(resources.GetObject("Label3.ImageIndex"), Integer)
        Me.Label3.ImeMode = CType(resources.GetObject("Label3.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label3.Location = CType(resources.GetObject("Label3.Location"), System.Drawing.Point)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = CType(resources.GetObject("Label3.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label3.Size = CType(resources.GetObject("Label3.Size"), System.Drawing.Size)
        Me.Label3.TabIndex = CType(resources.GetObject("Label3.TabIndex"), Integer)
        Me.Label3.Text = resources.GetString("Label3.Text")
        Me.Label3.TextAlign = CType(resources.GetObject("Label3.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label3.Visible = CType(resources.GetObject("Label3.Visible"), Boolean)
        '
        'tbx_ReceivedQty
        '
        Me.tbx_ReceivedQty.AccessibleDescription = resources.GetString("tbx_ReceivedQty.AccessibleDescription")
        Me.tbx_ReceivedQty.AccessibleName = resources.GetString("tbx_ReceivedQty.AccessibleName")
        Me.tbx_ReceivedQty.Anchor = CType(resources.GetObject("tbx_ReceivedQty.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.tbx_ReceivedQty.AutoSize = CType(resources.GetObject("tbx_ReceivedQty.AutoSize"), Boolean)
        Me.tbx_ReceivedQty.BackColor = System.Drawing.Color.White
        Me.tbx_ReceivedQty.BackgroundImage = CType(resources.GetObject("tbx_ReceivedQty.BackgroundImage"), System.Drawing.Image)
        Me.tbx_ReceivedQty.Dock = CType(resources.GetObject("tbx_ReceivedQty.Dock"), System.Windows.Forms.DockStyle)
        Me.tbx_ReceivedQty.Enabled = CType(resources.GetObject("tbx_ReceivedQty.Enabled"), Boolean)
        Me.Err.SetError(Me.tbx_ReceivedQty, resources.GetString("tbx_ReceivedQty.Error"))
        Me.tbx_ReceivedQty.Font = CType(resources.GetObject("tbx_ReceivedQty.Font"), System.Drawing.Font)
        Me.Err.SetIconAlignment(Me.tbx_ReceivedQty, CType(resources.GetObject("tbx_ReceivedQty.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.Err.SetIconPadding(Me.tbx_ReceivedQty, CType(resources.GetObject("tbx_ReceivedQty.IconPadding"), Integer))
        Me.tbx_ReceivedQty.ImeMode = CType(resources.GetObject("tbx_ReceivedQty.ImeMode"), System.Windows.Forms.ImeMode)
        Me.tbx_ReceivedQty.Location = CType(resources.GetObject("tbx_ReceivedQty.Location"), System.Drawing.Point)
        Me.tbx_ReceivedQty.MaxLength = CType(resources.GetObject("tbx_ReceivedQty.MaxLength"), Integer)
        Me.tbx_ReceivedQty.Multiline = CType(resources.GetObject("tbx_ReceivedQty.Multiline"), Boolean)
        Me.tbx_ReceivedQty.Name = "tbx_ReceivedQty"
        Me.tbx_ReceivedQty.PasswordChar = CType(resources.GetObject("tbx_ReceivedQty.PasswordChar"), Char)
        Me.tbx_ReceivedQty.ReadOnly = True
        Me.tbx_ReceivedQty.RightToLeft = CType(resources.GetObject("tbx_ReceivedQty.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.tbx_ReceivedQty.ScrollBars = CType(resources.GetObject("tbx_ReceivedQty.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.tbx_ReceivedQty.Size = CType(resources.GetObject("tbx_ReceivedQty.Size"), System.Drawing.Size)
        Me.tbx_ReceivedQty.TabIndex = CType(resources.GetObject("tbx_ReceivedQty.TabIndex"), Integer)
        Me.tbx_ReceivedQty.Text = resources.GetString("tbx_ReceivedQty.Text")
        Me.tbx_ReceivedQty.TextAlign = CType(resources.GetObject("tbx_ReceivedQty.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.tbx_ReceivedQty.Visible = CType(resources.GetObject("tbx_ReceivedQty.Visible"), Boolean)
        Me.tbx_ReceivedQty.WordWrap = CType(resources.GetObject("tbx_ReceivedQty.WordWrap"), Boolean)
        '
        'lbl_UomBase1
        '
        Me.lbl_UomBase1.AccessibleDescription = resources.GetString("lbl_UomBase1.AccessibleDescription")
        Me.lbl_UomBase1.AccessibleName = resources.GetString("lbl_UomBase1.AccessibleName")
        Me.lbl_UomBase1.Anchor = CType(resources.GetObject("lbl_UomBase1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lbl_UomBase1.AutoSize = CType(resources.GetObject("lbl_UomBase1.AutoSize"), Boolean)
        Me.lbl_UomBase1.Dock = CType(resources.GetObject("lbl_UomBase1.Dock"), System.Windows.Forms.DockStyle)
        Me.lbl_UomBase1.Enabled = CType(resources.GetObject("lbl_UomBase1.Enabled"), Boolean)
        Me.Err.SetError(Me.lbl_UomBase1, resources.GetString("lbl_UomBase1.Error"))
        Me.lbl_UomBase1.Font = CType(resources.GetObject("lbl_UomBase1.Font"), System.Drawing.Font)
        Me.Err.SetIconAlignment(Me.lbl_UomBase1, CType(resources.GetObject("lbl_UomBase1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.Err.SetIconPadding(Me.lbl_UomBase1, CType(resources.GetObject("lbl_UomBase1.IconPadding"), Integer))
        Me.lbl_UomBase1.Image = CType(resources.GetObject("lbl_UomBase1.Image"), System.Drawing.Image)
        Me.lbl_UomBase1.ImageAlign = CType(resources.GetObject("lbl_UomBase1.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lbl_UomBase1.ImageIndex = CType(resources.GetObject("lbl_UomBase1.ImageIndex"), Integer)
        Me.lbl_UomBase1.ImeMode = CType(resources.GetObject("lbl_UomBase1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lbl_UomBase1.Location = CType(resources.GetObject("lbl_UomBase1.Location"), System.Drawing.Point)
        Me.lbl_UomBase1.Name = "lbl_UomBase1"
        Me.lbl_UomBase1.RightToLeft = CType(resources.GetObject("lbl_UomBase1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lbl_UomBase1.Size = CType(resources.GetObject("lbl_UomBase1.Size"), System.Drawing.Size)
        Me.lbl_UomBase1.TabIndex = CType(resources.GetObject("lbl_UomBase1.TabIndex"), Integer)
        Me.lbl_UomBase1.Text = resources.GetString("lbl_UomBase1.Text")
        Me.lbl_UomBase1.TextAlign = CType(resources.GetObject("lbl_UomBase1.TextAlign"), System.Drawing.ContentAlignment)
        Me.lbl_UomBase1.Visible = CType(resources.GetObject("lbl_UomBase1.Visible"), Boolean)
        '
        'Label4
        '
        Me.Label4.AccessibleDescription = resources.GetString("Label4.AccessibleDescription")
        Me.Label4.AccessibleName = resources.GetString("Label4.AccessibleName")
        Me.Label4.Anchor = CType(resources.GetObject("Label4.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = CType(resources.GetObject("Label4.AutoSize"), Boolean)
        Me.Label4.Dock = CType(resources.GetObject("Label4.Dock"), System.Windows.Forms.DockStyle)
        Me.Label4.Enabled = CType(resources.GetObject("Label4.Enabled"), Boolean)
        Me.Err.SetError(Me.Label4, resources.GetString("Label4.Error"))
        Me.Label4.Font = CType(resources.GetObject("Label4.Font"), System.Drawing.Font)
        Me.Err.SetIconAlignment(Me.Label4, CType(resources.GetObject("Label4.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.Err.SetIconPadding(Me.Label4, CType(resources.GetObject("Label4.IconPadding"), Integer))
        Me.Label4.Image = CType(resources.GetObject("Label4.Image"), System.Drawing.Image)
        Me.Label4.ImageAlign = CType(resources.GetObject("Label4.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label4.ImageIndex = CType(resources.GetObject("Label4.ImageIndex"), Integer)
        Me.Label4.ImeMode = CType(resources.GetObject("Label4.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label4.Location = CType(resources.GetObject("Label4.Location"), System.Drawing.Point)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = CType(resources.GetObject("Label4.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label4.Size = CType(resources.GetObject("Label4.Size"), System.Drawing.Size)
        Me.Label4.TabIndex = CType(resources.GetObject("Label4.TabIndex"), Integer)
        Me.Label4.Text = resources.GetString("Label4.Text")
        Me.Label4.TextAlign = CType(resources.GetObject("Label4.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label4.Visible = CType(resources.GetObject("Label4.Visible"), Boolean)
        '
        'tbx_DispoQty
        '
        Me.tbx_DispoQty.AccessibleDescription = resources.GetString("tbx_DispoQty.AccessibleDescription")
        Me.tbx_DispoQty.AccessibleName = resources.GetString("tbx_DispoQty.AccessibleName")
        Me.tbx_DispoQty.Anchor = CType(resources.GetObject("tbx_DispoQty.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.tbx_DispoQty.AutoSize = CType(resources.GetObject("tbx_DispoQty.AutoSize"), Boolean)
        Me.tbx_DispoQty.BackColor = System.Drawing.Color.White
        Me.tbx_DispoQty.BackgroundImage = CType(resources.GetObject("tbx_DispoQty.BackgroundImage"), System.Drawing.Image)
        Me.tbx_DispoQty.Dock = CType(resources.GetObject("tbx_DispoQty.Dock"), System.Windows.Forms.DockStyle)
        Me.tbx_DispoQty.Enabled = CType(resources.GetObject("tbx_DispoQty.Enabled"), Boolean)
        Me.Err.SetError(Me.tbx_DispoQty, resources.GetString("tbx_DispoQty.Error"))
        Me.tbx_DispoQty.Font = CType(resources.GetObject("tbx_DispoQty.Font"), System.Drawing.Font)
        Me.Err.SetIconAlignment(Me.tbx_DispoQty, CType(resources.GetObject("tbx_DispoQty.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.Err.SetIconPadding(Me.tbx_DispoQty, CType(resources.GetObject("tbx_DispoQty.IconPadding"), Integer))
        Me.tbx_DispoQty.ImeMode = CType(resources.GetObject("tbx_DispoQty.ImeMode"), System.Windows.Forms.ImeMode)
        Me.tbx_DispoQty.Location = CType(resources.GetObject("tbx_DispoQty.Location"), System.Drawing.Point)
        Me.tbx_DispoQty.MaxLength = CType(resources.GetObject("tbx_DispoQty.MaxLength"), Integer)
        Me.tbx_DispoQty.Multiline = CType(resources.GetObject("tbx_DispoQty.Multiline"), Boolean)
        Me.tbx_DispoQty.Name = "tbx_DispoQty"
        Me.tbx_DispoQty.PasswordChar = CType(resources.GetObject("tbx_DispoQty.PasswordChar"), Char)
        Me.tbx_DispoQty.ReadOnly = True
        Me.tbx_DispoQty.RightToLeft = CType(resources.GetObject("tbx_DispoQty.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.tbx_DispoQty.ScrollBars = CType(resources.GetObject("tbx_DispoQty.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.tbx_DispoQty.Size = CType(resources.GetObject("tbx_DispoQty.Size"), System.Drawing.Size)
        Me.tbx_DispoQty.TabIndex = CType(resources.GetObject("tbx_DispoQty.TabIndex"), Integer)
        Me.tbx_DispoQty.Text = resources.GetString("tbx_DispoQty.Text")
        Me.tbx_DispoQty.TextAlign = CType(resources.GetObject("tbx_DispoQty.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.tbx_DispoQty.Visible = CType(resources.GetObject("tbx_DispoQty.Visible"), Boolean)
        Me.tbx_DispoQty.WordWrap = CType(resources.GetObject("tbx_DispoQty.WordWrap"), Boolean)
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleDescription = resources.GetString("PictureBox1.AccessibleDescription")
        Me.PictureBox1.AccessibleName = resources.GetString("PictureBox1.AccessibleName")
        Me.PictureBox1.Anchor = CType(resources.GetObject("PictureBox1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.Dock = CType(resources.GetObject("PictureBox1.Dock"), System.Windows.Forms.DockStyle)
        Me.PictureBox1.Enabled = CType(resources.GetObject("PictureBox1.Enabled"), Boolean)
        Me.Err.SetError(Me.PictureBox1, resources.GetString("PictureBox1.Error"))
        Me.PictureBox1.Font = CType(resources.GetObject("PictureBox1.Font"), System.Drawing.Font)
        Me.Err.SetIconAlignment(Me.PictureBox1, CType(resources.GetObject("PictureBox1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.Err.SetIconPadding(Me.PictureBox1, CType(resources.GetObject("PictureBox1.IconPadding"), Integer))
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.ImeMode = CType(resources.GetObject("PictureBox1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PictureBox1.Location = CType(resources.GetObject("PictureBox1.Location"), System.Drawing.Point)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.RightToLeft = CType(resources.GetObject("PictureBox1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PictureBox1.Size = CType(resources.GetObject("PictureBox1.Size"), System.Drawing.Size)
        Me.PictureBox1.SizeMode = CType(resources.GetObject("PictureBox1.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PictureBox1.TabIndex = CType(resources.GetObject("PictureBox1.TabIndex"), Integer)
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Text = resources.GetString("PictureBox1.Text")
        Me.PictureBox1.Visible = CType(resources.GetObject("PictureBox1.Visible"), Boolean)
        '
        'Err
        '
        Me.Err.ContainerControl = Me
        Me.Err.Icon = CType(resources.GetObject("Err.Icon"), System.Drawing.Icon)
        '
        'lbl_UomBase2
        '
        Me.lbl_UomBase2.AccessibleDescription = resources.GetString("lbl_UomBase2.AccessibleDescription")
        Me.lbl_UomBase2.AccessibleName = resources.GetString("lbl_UomBase2.AccessibleName")
        Me.lbl_UomBase2.Anchor = CType(resources.GetObject("lbl_UomBase2.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lbl_UomBase2.AutoSize = CType(resources.GetObject("lbl_UomBase2.AutoSize"), Boolean)
        Me.lbl_UomBase2.Dock = CType(resources.GetObject("lbl_UomBase2.Dock"), System.Windows.Forms.DockStyle)
        Me.lbl_UomBase2.Enabled = CType(resources.GetObject("lbl_UomBase2.Enabled"), Boolean)
        Me.Err.SetError(Me.lbl_UomBase2, resources.GetString("lbl_UomBase2.Error"))
        Me.lbl_UomBase2.Font = CType(resources.GetObject("lbl_UomBase2.Font"), System.Drawing.Font)
        Me.Err.SetIconAlignment(Me.lbl_UomBase2, CType(resources.GetObject("lbl_UomBase2.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.Err.SetIconPadding(Me.lbl_UomBase2, CType(resources.GetObject("lbl_UomBase2.IconPadding"), Integer))
        Me.lbl_UomBase2.Image = CType(resources.GetObject("lbl_UomBase2.Image"), System.Drawing.Image)
        Me.lbl_UomBase2.ImageAlign = CType(resources.GetObject("lbl_UomBase2.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lbl_UomBase2.ImageIndex = CType(resources.GetObject("lbl_UomBase2.ImageIndex"), Integer)
        Me.lbl_UomBase2.ImeMode = CType(resources.GetObject("lbl_UomBase2.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lbl_UomBase2.Location = CType(resources.GetObject("lbl_UomBase2.Location"), System.Drawing.Point)
        Me.lbl_UomBase2.Name = "lbl_UomBase2"
        Me.lbl_UomBase2.RightToLeft = CType(resources.GetObject("lbl_UomBase2.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lbl_UomBase2.Size = CType(resources.GetObject("lbl_UomBase2.Size"), System.Drawing.Size)
        Me.lbl_UomBase2.TabIndex = CType(resources.GetObject("lbl_UomBase2.TabIndex"), Integer)
        Me.lbl_UomBase2.Text = resources.GetString("lbl_UomBase2.Text")
        Me.lbl_UomBase2.TextAlign = CType(resources.GetObject("lbl_UomBase2.TextAlign"), System.Drawing.ContentAlignment)
        Me.lbl_UomBase2.Visible = CType(resources.GetObject("lbl_UomBase2.Visible"), Boolean)
        '
        'lbl_UomBase3
        '
        Me.lbl_UomBase3.AccessibleDescription = resources.GetString("lbl_UomBase3.AccessibleDescription")
        Me.lbl_UomBase3.AccessibleName = resources.GetString("lbl_UomBase3.AccessibleName")
        Me.lbl_UomBase3.Anchor = CType(resources.GetObject("lbl_UomBase3.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lbl_UomBase3.AutoSize = CType(resources.GetObject("lbl_UomBase3.AutoSize"), Boolean)
        Me.lbl_UomBase3.Dock = CType(resources.GetObject("lbl_UomBase3.Dock"), System.Windows.Forms.DockStyle)
        Me.lbl_UomBase3.Enabled = CType(resources.GetObject("lbl_UomBase3.Enabled"), Boolean)
        Me.Err.SetError(Me.lbl_UomBase3, resources.GetString("lbl_UomBase3.Error"))
        Me.lbl_UomBase3.Font = CType(resources.GetObject("lbl_UomBase3.Font"), System.Drawing.Font)
        Me.Err.SetIconAlignment(Me.lbl_UomBase3, CType(resources.GetObject("lbl_UomBase3.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.Err.SetIconPadding(Me.lbl_UomBase3, CType(resources.GetObject("lbl_UomBase3.IconPadding"), Integer))
        Me.lbl_UomBase3.Image = CType(resources.GetObject("lbl_UomBase3.Image"), System.Drawing.Image)
        Me.lbl_UomBase3.ImageAlign = CType(resources.GetObject("lbl_UomBase3.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lbl_UomBase3.ImageIndex = CType(resources.GetObject("lbl_UomBase3.ImageIndex"), Integer)
        Me.lbl_UomBase3.ImeMode = CType(resources.GetObject("lbl_UomBase3.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lbl_UomBase3.Location = CType(resources.GetObject("lbl_UomBase3.Location"), System.Drawing.Point)
        Me.lbl_UomBase3.Name = "lbl_UomBase3"
        Me.lbl_UomBase3.RightToLeft = CType(resources.GetObject("lbl_UomBase3.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lbl_UomBase3.Size = CType(resources.GetObject("lbl_UomBase3.Size"), System.Drawing.Size)
        Me.lbl_UomBase3.TabIndex = CType(resources.GetObject("lbl_UomBase3.TabIndex"), Integer)
        Me.lbl_UomBase3.Text = resources.GetString("lbl_UomBase3.Text")
        Me.lbl_UomBase3.TextAlign = CType(resources.GetObject("lbl_UomBase3.TextAlign"), System.Drawing.ContentAlignment)
        Me.lbl_UomBase3.Visible = CType(resources.GetObject("lbl_UomBase3.Visible"), Boolean)
        '
        'lbl_UomBase4
        '
        Me.lbl_UomBase4.AccessibleDescription = resources.GetString("lbl_UomBase4.AccessibleDescription")
        Me.lbl_UomBase4.AccessibleName = resources.GetString("lbl_UomBase4.AccessibleName")
        Me.lbl_UomBase4.Anchor = CType(resources.GetObject("lbl_UomBase4.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lbl_UomBase4.AutoSize = CType(resources.GetObject("lbl_UomBase4.AutoSize"), Boolean)
        Me.lbl_UomBase4.Dock = CType(resources.GetObject("lbl_UomBase4.Dock"), System.Windows.Forms.DockStyle)
        Me.lbl_UomBase4.Enabled = CType(resources.GetObject("lbl_UomBase4.Enabled"), Boolean)
        Me.Err.SetError(Me.lbl_UomBase4, resources.GetString("lbl_UomBase4.Error"))
        Me.lbl_UomBase4.Font = CType(resources.GetObject("lbl_UomBase4.Font"), System.Drawing.Font)
        Me.Err.SetIconAlignment(Me.lbl_UomBase4, CType(resources.GetObject("lbl_UomBase4.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.Err.SetIconPadding(Me.lbl_UomBase4, CType(resources.GetObject("lbl_UomBase4.IconPadding"), Integer))
        Me.lbl_UomBase4.Image = CType(resources.GetObject("lbl_UomBase4.Image"), System.Drawing.Image)
        Me.lbl_UomBase4.ImageAlign = CType(resources.GetObject("lbl_UomBase4.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lbl_UomBase4.ImageIndex = CType(resources.GetObject("lbl_UomBase4.ImageIndex"), Integer)
        Me.lbl_UomBase4.ImeMode = CType(resources.GetObject("lbl_UomBase4.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lbl_UomBase4.Location = CType(resources.GetObject("lbl_UomBase4.Location"), System.Drawing.Point)
        Me.lbl_UomBase4.Name = "lbl_UomBase4"
        Me.lbl_UomBase4.RightToLeft = CType(resources.GetObject("lbl_UomBase4.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lbl_UomBase4.Size = CType(resources.GetObject("lbl_UomBase4.Size"), System.Drawing.Size)
        Me.lbl_UomBase4.TabIndex = CType(resources.GetObject("lbl_UomBase4.TabIndex"), Integer)
        Me.lbl_UomBase4.Text = resources.GetString("lbl_UomBase4.Text")
        Me.lbl_UomBase4.TextAlign = CType(resources.GetObject("lbl_UomBase4.TextAlign"), System.Drawing.ContentAlignment)
        Me.lbl_UomBase4.Visible = CType(resources.GetObject("lbl_UomBase4.Visible"), Boolean)
        '
        'FRM_Traca_Receipt
        '
        Me.AcceptButton = Me.BTN_Close
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.CancelButton = Me.BTN_Close
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.lbl_UomBase4)
        Me.Controls.Add(Me.lbl_UomBase3)
        Me.Controls.Add(Me.lbl_UomBase2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tbx_DispoQty)
        Me.Controls.Add(Me.tbx_ReceivedQty)
        Me.Controls.Add(Me.tbx_StockQty)
        Me.Controls.Add(Me.tbx_BookQty)
        Me.Controls.Add(Me.lbl_UomBase1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BTN_Close)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.FPS)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximizeBox = False
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.MinimizeBox = False
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "FRM_Traca_Receipt"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        CType(Me.FPS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
