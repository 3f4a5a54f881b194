<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FRM_Format
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requis par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents FPS_FORMAT As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_FORMAT_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents LBL_DOCTYPE As System.Windows.Forms.Label
    Friend WithEvents CBX_DOCTYPE As System.Windows.Forms.ComboBox
    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents CTXMNU_FORMAT As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_REMOVE As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_MOVEUP As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_MOVEDOWN As System.Windows.Forms.MenuItem
    Friend WithEvents LBL_NAME As System.Windows.Forms.Label
    Friend WithEvents TBX_NAME As System.Windows.Forms.TextBox
    Friend WithEvents LBL_EX As System.Windows.Forms.Label
    Friend WithEvents LBL_EXAMPLE As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CBX_SITE As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_SUBDOCTYPE As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_SUBDOCTYPE As System.Windows.Forms.Label
    Friend WithEvents CHB_DEFAULT As System.Windows.Forms.CheckBox

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form. 
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FRM_Format))
        Me.FPS_FORMAT = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_FORMAT = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_ADD = New System.Windows.Forms.MenuItem
        Me.CTXMNU_REMOVE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_MOVEUP = New System.Windows.Forms.MenuItem
        Me.CTXMNU_MOVEDOWN = New System.Windows.Forms.MenuItem
        Me.FPS_FORMAT_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.LBL_EX = New System.Windows.Forms.Label
        Me.LBL_EXAMPLE = New System.Windows.Forms.Label
        Me.LBL_DOCTYPE = New System.Windows.Forms.Label
        Me.CBX_DOCTYPE = New System.Windows.Forms.ComboBox
        Me.MenuExtender1 = New VelveVik.MenuExtender
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider
        Me.LBL_NAME = New System.Windows.Forms.Label
        Me.TBX_NAME = New System.Windows.Forms.TextBox
        Me.CBX_SITE = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CBX_SUBDOCTYPE = New System.Windows.Forms.ComboBox
        Me.LBL_SUBDOCTYPE = New System.Windows.Forms.Label
        Me.CHB_DEFAULT = New System.Windows.Forms.CheckBox
        CType(Me.FPS_FORMAT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_FORMAT_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FPS_FORMAT
        '
        Me.FPS_FORMAT.AccessibleDescription = resources.GetString("FPS_FORMAT.AccessibleDescription")
        Me.FPS_FORMAT.AccessibleName = resources.GetString("FPS_FORMAT.AccessibleName")
        Me.FPS_FORMAT.AllowDragDrop = True
        Me.FPS_FORMAT.Anchor = CType(resources.GetObject("FPS_FORMAT.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.FPS_FORMAT.BackgroundImage = CType(resources.GetObject("FPS_FORMAT.BackgroundImage"), System.Drawing.Image)
        Me.FPS_FORMAT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FPS_FORMAT.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_FORMAT.ContextMenu = Me.CTXMNU_FORMAT
        Me.FPS_FORMAT.Dock = CType(resources.GetObject("FPS_FORMAT.Dock"), System.Windows.Forms.DockStyle)
        Me.FPS_FORMAT.Enabled = CType(resources.GetObject("FPS_FORMAT.Enabled"), Boolean)
        Me.ErrorProvider1.SetError(Me.FPS_FORMAT, resources.GetString("FPS_FORMAT.Error"))
        Me.FPS_FORMAT.Font = CType(resources.GetObject("FPS_FORMAT.Font"), System.Drawing.Font)
        Me.FPS_FORMAT.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.ErrorProvider1.SetIconAlignment(Me.FPS_FORMAT, CType(resources.GetObject("FPS_FORMAT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.FPS_FORMAT, CType(resources.GetObject("FPS_FORMAT.IconPadding"), Integer))
        Me.FPS_FORMAT.ImeMode = CType(resources.GetObject("FPS_FORMAT.ImeMode"), System.Windows.Forms.ImeMode)
        Me.FPS_FORMAT.Location = CType(resources.GetObject("FPS_FORMAT.Location"), System.Drawing.Point)
        Me.FPS_FORMAT.Name = "FPS_FORMAT"
        Me.FPS_FORMAT.RightToLeft = CType(resources.GetObject("FPS_FORMAT.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.FPS_FORMAT.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_FORMAT.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_FORMAT_Sheet1})
        Me.FPS_FORMAT.Size = CType(resources.GetObject("FPS_FORMAT.Size"), System.Drawing.Size)
        Me.FPS_FORMAT.TabIndex = CType(resources.GetObject("FPS_FORMAT.TabIndex"), Integer)
        Me.FPS_FORMAT.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_FORMAT.Visible = CType(resources.GetObject("FPS_FORMAT.Visible"), Boolean)
        '
        'CTXMNU_FORMAT
        '
        Me.CTXMNU_FORMAT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_ADD, Me.CTXMNU_REMOVE, Me.CTXMNU_MOVEUP, Me.CTXMNU_MOVEDOWN})
        Me.CTXMNU_FORMAT.RightToLeft = CType(resources.GetObject("CTXMNU_FORMAT.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        'CTXMNU_ADD
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_ADD, True)
        Me.CTXMNU_ADD.Enabled = CType(resources.GetObject("CTXMNU_ADD.Enabled"), Boolean)
        Me.CTXMNU_ADD.Index = 0
        Me.CTXMNU_ADD.OwnerDraw = True
        Me.CTXMNU_ADD.Shortcut = CType(resources.GetObject("CTXMNU_ADD.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_ADD.ShowShortcut = CType(resources.GetObject("CTXMNU_ADD.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_ADD, "Add")
        Me.CTXMNU_ADD.Text = resources.GetString("CTXMNU_ADD.Text")
        Me.CTXMNU_ADD.Visible = CType(resources.GetObject("CTXMNU_ADD.Visible"), Boolean)
        '
        'CTXMNU_REMOVE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REMOVE, True)
        Me.CTXMNU_REMOVE.Enabled = CType(resources.GetObject("CTXMNU_REMOVE.Enabled"), Boolean)
        Me.CTXMNU_REMOVE.Index = 1
        Me.CTXMNU_REMOVE.OwnerDraw = True
        Me.CTXMNU_REMOVE.Shortcut = CType(resources.GetObject("CTXMNU_REMOVE.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_REMOVE.ShowShortcut = CType(resources.GetObject("CTXMNU_REMOVE.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_REMOVE, "Delete")
        Me.CTXMNU_REMOVE.Text = resources.GetString("CTXMNU_REMOVE.Text")
        Me.CTXMNU_REMOVE.Visible = CType(resources.GetObject("CTXMNU_REMOVE.Visible"), Boolean)
        '
        'CTXMNU_MOVEUP
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_MOVEUP, True)
        Me.CTXMNU_MOVEUP.Enabled = CType(resources.GetObject("CTXMNU_MOVEUP.Enabled"), Boolean)
        Me.CTXMNU_MOVEUP.Index = 2
        Me.CTXMNU_MOVEUP.OwnerDraw = True
        Me.CTXMNU_MOVEUP.Shortcut = CType(resources.GetObject("CTXMNU_MOVEUP.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_MOVEUP.ShowShortcut = CType(resources.GetObject("CTXMNU_MOVEUP.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_MOVEUP, "Up")
        Me.CTXMNU_MOVEUP.Text = resources.GetString("CTXMNU_MOVEUP.Text")
        Me.CTXMNU_MOVEUP.Visible = CType(resources.GetObject("CTXMNU_MOVEUP.Visible"), Boolean)
        '
        'CTXMNU_MOVEDOWN
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_MOVEDOWN, True)
        Me.CTXMNU_MOVEDOWN.Enabled = CType(resources.GetObject("CTXMNU_MOVEDOWN.Enabled"), Boolean)
        Me.CTXMNU_MOVEDOWN.Index = 3
        Me.CTXMNU_MOVEDOWN.OwnerDraw = True
        Me.CTXMNU_MOVEDOWN.Shortcut = CType(resources.GetObject("CTXMNU_MOVEDOWN.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_MOVEDOWN.ShowShortcut = CType(resources.GetObject("CTXMNU_MOVEDOWN.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_MOVEDOWN, "Down")
        Me.CTXMNU_MOVEDOWN.Text = resources.GetString("CTXMNU_MOVEDOWN.Text")
        Me.CTXMNU_MOVEDOWN.Visible = CType(resources.GetObject("CTXMNU_MOVEDOWN.Visible"), Boolean)
        '
        'FPS_FORMAT_Sheet1
        '
        Me.FPS_FORMAT_Sheet1.Reset()
        Me.FPS_FORMAT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_FORMAT_Sheet1.SheetName = "Sheet1"
        Me.FPS_FORMAT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'LBL_EX
        '
        Me.LBL_EX.AccessibleDescription = resources.GetString("LBL_EX.AccessibleDescription")
        Me.LBL_EX.AccessibleName = resources.GetString("LBL_EX.AccessibleName")
        Me.LBL_EX.Anchor = CType(resources.GetObject("LBL_EX.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.LBL_EX.AutoSize = CType(resources.GetObject("LBL_EX.AutoSize"), Boolean)
        Me.LBL_EX.Dock = CType(resources.GetObject("LBL_EX.Dock"), System.Windows.Forms.DockStyle)
        Me.LBL_EX.Enabled = CType(resources.GetObject("LBL_EX.Enabled"), Boolean)
        Me.ErrorProvider1.SetError(Me.LBL_EX, resources.GetString("LBL_EX.Error"))
        Me.LBL_EX.Font = CType(resources.GetObject("LBL_EX.Font"), System.Drawing.Font)
        Me.ErrorProvider1.SetIconAlignment(Me.LBL_EX, CType(resources.GetObject("LBL_EX.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.LBL_EX, CType(resources.GetObject("LBL_EX.IconPadding"), Integer))
        Me.LBL_EX.Image = CType(resources.GetObject("LBL_EX.Image"), System.Drawing.Image)
        Me.LBL_EX.ImageAlign = CType(resources.GetObject("LBL_EX.ImageAlign"), System.Drawing.ContentAlignment)
        Me.LBL_EX.ImageIndex = CType(resources.GetObject("LBL_EX.ImageIndex"), Integer)
        Me.LBL_EX.ImeMode = CType(resources.GetObject("LBL_EX.ImeMode"), System.Windows.Forms.ImeMode)
        Me.LBL_EX.Location = CType(resources.GetObject("LBL_EX.Location"), System.Drawing.Point)
        Me.LBL_EX.Name = "LBL_EX"
        Me.LBL_EX.RightToLeft = CType(resources.GetObject("LBL_EX.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.LBL_EX.Size = CType(resources.GetObject("LBL_EX.Size"), System.Drawing.Size)
        Me.LBL_EX.TabIndex = CType(resources.GetObject("LBL_EX.TabIndex"), Integer)
        Me.LBL_EX.Text = resources.GetString("LBL_EX.Text")
        Me.LBL_EX.TextAlign = CType(resources.GetObject("LBL_EX.TextAlign"), System.Drawing.ContentAlignment)
        Me.LBL_EX.Visible = CType(resources.GetObject("LBL_EX.Visible"), Boolean)
        '
        'LBL_EXAMPLE
        '
        Me.LBL_EXAMPLE.AccessibleDescription = resources.GetString("LBL_EXAMPLE.AccessibleDescription")
        Me.LBL_EXAMPLE.AccessibleName = resources.GetString("LBL_EXAMPLE.AccessibleName")
        Me.LBL_EXAMPLE.Anchor = CType(resources.GetObject("LBL_EXAMPLE.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.LBL_EXAMPLE.AutoSize = CType(resources.GetObject("LBL_EXAMPLE.AutoSize"), Boolean)
        Me.LBL_EXAMPLE.Dock = CType(resources.GetObject("LBL_EXAMPLE.Dock"), System.Windows.Forms.DockStyle)
        Me.LBL_EXAMPLE.Enabled = CType(resources.GetObject("LBL_EXAMPLE.Enabled"), Boolean)
        Me.ErrorProvider1.SetError(Me.LBL_EXAMPLE, resources.GetString("LBL_EXAMPLE.Error"))
        Me.LBL_EXAMPLE.Font = CType(resources.GetObject("LBL_EXAMPLE.Font"), System.Drawing.Font)
        Me.ErrorProvider1.SetIconAlignment(Me.LBL_EXAMPLE, CType(resources.GetObject("LBL_EXAMPLE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.LBL_EXAMPLE, CType(resources.GetObject("LBL_EXAMPLE.IconPadding"), Integer))
        Me.LBL_EXAMPLE.Image = CType(resources.GetObject("LBL_EXAMPLE.Image"), System.Drawing.Image)
        Me.LBL_EXAMPLE.ImageAlign = CType(resources.GetObject("LBL_EXAMPLE.ImageAlign"), System.Drawing.ContentAlignment)
        Me.LBL_EXAMPLE.ImageIndex = CType(resources.GetObject("LBL_EXAMPLE.ImageIndex"), Integer)
        Me.LBL_EXAMPLE.ImeMode = CType(resources.GetObject("LBL_EXAMPLE.ImeMode"), System.Windows.Forms.ImeMode)
        Me.LBL_EXAMPLE.Location = CType(resources.GetObject("LBL_EXAMPLE.Location"), System.Drawing.Point)
        Me.LBL_EXAMPLE.Name = "LBL_EXAMPLE"
        Me.LBL_EXAMPLE.RightToLeft = CType(resources.GetObject("LBL_EXAMPLE.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.LBL_EXAMPLE.Size = CType(resources.GetObject("LBL_EXAMPLE.Size"), System.Drawing.Size)
        Me.LBL_EXAMPLE.TabIndex = CType(resources.GetObject("LBL_EXAMPLE.TabIndex"), Integer)
        Me.LBL_EXAMPLE.Text = resources.GetString("LBL_EXAMPLE.Text")
        Me.LBL_EXAMPLE.TextAlign = CType(resources.GetObject("LBL_EXAMPLE.TextAlign"), System.Drawing.ContentAlignment)
        Me.LBL_EXAMPLE.Visible = CType(resources.GetObject("LBL_EXAMPLE.Visible"), Boolean)
        '
        'LBL_DOCTYPE
        '
        Me.LBL_DOCTYPE.AccessibleDescription = resources.GetString("LBL_DOCTYPE.AccessibleDescription")
        Me.LBL_DOCTYPE.AccessibleName = resources.GetString("LBL_DOCTYPE.AccessibleName")
        Me.LBL_DOCTYPE.Anchor = CType(resources.GetObject("LBL_DOCTYPE.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.LBL_DOCTYPE.AutoSize = CType(resources.GetObject("LBL_DOCTYPE.AutoSize"), Boolean)
        Me.LBL_DOCTYPE.Dock = CType(resources.GetObject("LBL_DOCTYPE.Dock"), System.Windows.Forms.DockStyle)
        Me.LBL_DOCTYPE.Enabled = CType(resources.GetObject("LBL_DOCTYPE.Enabled"), Boolean)
        Me.ErrorProvider1.SetError(Me.LBL_DOCTYPE, resources.GetString("LBL_DOCTYPE.Error"))
        Me.LBL_DOCTYPE.Font = CType(resources.GetObject("LBL_DOCTYPE.Font"), System.Drawing.Font)
        Me.ErrorProvider1.SetIconAlignment(Me.LBL_DOCTYPE, CType(resources.GetObject("LBL_DOCTYPE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.LBL_DOCTYPE, CType(resources.GetObject("LBL_DOCTYPE.IconPadding"), Integer))
        Me.LBL_DOCTYPE.Image = CType(resources.GetObject("LBL_DOCTYPE.Image"), System.Drawing.Image)
        Me.LBL_DOCTYPE.ImageAlign = CType(resources.GetObject("LBL_DOCTYPE.ImageAlign"), System.Drawing.ContentAlignment)
        Me.LBL_DOCTYPE.ImageIndex = CType(resources.GetObject("LBL_DOCTYPE.ImageIndex"), Integer)
        Me.LBL_DOCTYPE.ImeMode = CType(resources.GetObject("LBL_DOCTYPE.ImeMode"), System.Windows.Forms.ImeMode)
        Me.LBL_DOCTYPE.Location = CType(resources.GetObject("LBL_DOCTYPE.Location"), System.Drawing.Point)
        Me.LBL_DOCTYPE.Name = "LBL_DOCTYPE"
        Me.LBL_DOCTYPE.RightToLeft = CType(resources.GetObject("LBL_DOCTYPE.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.LBL_DOCTYPE.Size = CType(resources.GetObject("LBL_DOCTYPE.Size"), System.Drawing.Size)
        Me.LBL_DOCTYPE.TabIndex = CType(resources.GetObject("LBL_DOCTYPE.TabIndex"), Integer)
        Me.LBL_DOCTYPE.Text = resources.GetString("LBL_DOCTYPE.Text")
        Me.LBL_DOCTYPE.TextAlign = CType(resources.GetObject("LBL_DOCTYPE.TextAlign"), System.Drawing.ContentAlignment)
        Me.LBL_DOCTYPE.Visible = CType(resources.GetObject("LBL_DOCTYPE.Visible"), Boolean)
        '
        'CBX_DOCTYPE
        '
        Me.CBX_DOCTYPE.AccessibleDescription = resources.GetString("CBX_DOCTYPE.AccessibleDescription")
        Me.CBX_DOCTYPE.AccessibleName = resources.GetString("CBX_DOCTYPE.AccessibleName")
        Me.CBX_DOCTYPE.Anchor = CType(resources.GetObject("CBX_DOCTYPE.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.CBX_DOCTYPE.BackColor = System.Drawing.Color.AliceBlue
        Me.CBX_DOCTYPE.BackgroundImage = CType(resources.GetObject("CBX_DOCTYPE.BackgroundImage"), System.Drawing.Image)
        Me.CBX_DOCTYPE.Dock = CType(resources.GetObject("CBX_DOCTYPE.Dock"), System.Windows.Forms.DockStyle)
        Me.CBX_DOCTYPE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_DOCTYPE.Enabled = CType(resources.GetObject("CBX_DOCTYPE.Enabled"), Boolean)
        Me.ErrorProvider1.SetError(Me.CBX_DOCTYPE, resources.GetString("CBX_DOCTYPE.Error"))
        Me.CBX_DOCTYPE.Font = CType(resources.GetObject("CBX_DOCTYPE.Font"), System.Drawing.Font)
        Me.ErrorProvider1.SetIconAlignment(Me.CBX_DOCTYPE, CType(resources.GetObject("CBX_DOCTYPE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.CBX_DOCTYPE, CType(resources.GetObject("CBX_DOCTYPE.IconPadding"), Integer))
        Me.CBX_DOCTYPE.ImeMode = CType(resources.GetObject("CBX_DOCTYPE.ImeMode"), System.Windows.Forms.ImeMode)
        Me.CBX_DOCTYPE.IntegralHeight = CType(resources.GetObject("CBX_DOCTYPE.IntegralHeight"), Boolean)
        Me.CBX_DOCTYPE.ItemHeight = CType(resources.GetObject("CBX_DOCTYPE.ItemHeight"), Integer)
        Me.CBX_DOCTYPE.Location = CType(resources.GetObject("CBX_DOCTYPE.Location"), System.Drawing.Point)
        Me.CBX_DOCTYPE.MaxDropDownItems = CType(resources.GetObject("CBX_DOCTYPE.MaxDropDownItems"), Integer)
        Me.CBX_DOCTYPE.MaxLength = CType(resources.GetObject("CBX_DOCTYPE.MaxLength"), Integer)
        Me.CBX_DOCTYPE.Name = "CBX_DOCTYPE"
        Me.CBX_DOCTYPE.RightToLeft = CType(resources.GetObject("CBX_DOCTYPE.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.CBX_DOCTYPE.Size = CType(resources.GetObject("CBX_DOCTYPE.Size"), System.Drawing.Size)
        Me.CBX_DOCTYPE.TabIndex = CType(resources.GetObject("CBX_DOCTYPE.TabIndex"), Integer)
        Me.CBX_DOCTYPE.Text = resources.GetString("CBX_DOCTYPE.Text")
        Me.CBX_DOCTYPE.Visible = CType(resources.GetObject("CBX_DOCTYPE.Visible"), Boolean)
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        Me.ErrorProvider1.Icon = CType(resources.GetObject("ErrorProvider1.Icon"), System.Drawing.Icon)
        '
        'LBL_NAME
        '
        Me.LBL_NAME.AccessibleDescription = resources.GetString("LBL_NAME.AccessibleDescription")
        Me.LBL_NAME.AccessibleName = resources.GetString("LBL_NAME.AccessibleName")
        Me.LBL_NAME.Anchor = CType(resources.GetObject("LBL_NAME.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.LBL_NAME.AutoSize = CType(resources.GetObject("LBL_NAME.AutoSize"), Boolean)
        Me.LBL_NAME.Dock = CType(resources.GetObject("LBL_NAME.Dock"), System.Windows.Forms.DockStyle)
        Me.LBL_NAME.Enabled = CType(resources.GetObject("LBL_NAME.Enabled"), Boolean)
        Me.ErrorProvider1.SetError(Me.LBL_NAME, resources.GetString("LBL_NAME.Error"))
        Me.LBL_NAME.Font = CType(resources.GetObject("LBL_NAME.Font"), System.Drawing.Font)
        Me.ErrorProvider1.SetIconAlignment(Me.LBL_NAME, CType(resources.GetObject("LBL_NAME.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.LBL_NAME, CType(resources.GetObject("LBL_NAME.IconPadding"), Integer))
        Me.LBL_NAME.Image = CType(resources.GetObject("LBL_NAME.Image"), System.Drawing.Image)
        Me.LBL_NAME.ImageAlign = CType(resources.GetObject("LBL_NAME.ImageAlign"), System.Drawing.ContentAlignment)
        Me.LBL_NAME.ImageIndex = CType(resources.GetObject("LBL_NAME.ImageIndex"), Integer)
        Me.LBL_NAME.ImeMode = CType(resources.GetObject("LBL_NAME.ImeMode"), System.Windows.Forms.ImeMode)
        Me.LBL_NAME.Location = CType(resources.GetObject("LBL_NAME.Location"), System.Drawing.Point)
        Me.LBL_NAME.Name = "LBL_NAME"
        Me.LBL_NAME.RightToLeft = CType(resources.GetObject("LBL_NAME.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.LBL_NAME.Size = CType(resources.GetObject("LBL_NAME.Size"), System.Drawing.Size)
        Me.LBL_NAME.TabIndex = CType(resources.GetObject("LBL_NAME.TabIndex"), Integer)
        Me.LBL_NAME.Text = resources.GetString("LBL_NAME.Text")
        Me.LBL_NAME.TextAlign = CType(resources.GetObject("LBL_NAME.TextAlign"), System.Drawing.ContentAlignment)
        Me.LBL_NAME.Visible = CType(resources.GetObject("LBL_NAME.Visible"), Boolean)
        '
        'TBX_NAME
        '
        Me.TBX_NAME.AccessibleDescription = resources.GetString("TBX_NAME.AccessibleDescription")
        Me.TBX_NAME.AccessibleName = resources.GetString("TBX_NAME.AccessibleName")
        Me.TBX_NAME.Anchor = CType(resources.GetObject("TBX_NAME.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TBX_NAME.AutoSize = CType(resources.GetObject("TBX_NAME.AutoSize"), Boolean)
        Me.TBX_NAME.BackColor = System.Drawing.Color.AliceBlue
        Me.TBX_NAME.BackgroundImage = CType(resources.GetObject("TBX_NAME.BackgroundImage"), System.Drawing.Image)
        Me.TBX_NAME.Dock = CType(resources.GetObject("TBX_NAME.Dock"), System.Windows.Forms.DockStyle)
        Me.TBX_NAME.Enabled = CType(resources.GetObject("TBX_NAME.Enabled"), Boolean)
        Me.ErrorProvider1.SetError(Me.TBX_NAME, resources.GetString("TBX_NAME.Error"))
        Me.TBX_NAME.Font = CType(resources.GetObject("TBX_NAME.Font"), System.Drawing.Font)
        Me.ErrorProvider1.SetIconAlignment(Me.TBX_NAME, CType(resources.GetObject("TBX_NAME.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.TBX_NAME, CType(resources.GetObject("TBX_NAME.IconPadding"), Integer))
        Me.TBX_NAME.ImeMode = CType(resources.GetObject("TBX_NAME.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TBX_NAME.Location = CType(resources.GetObject("TBX_NAME.Location"), System.Drawing.Point)
        Me.TBX_NAME.MaxLength = CType(resources.GetObject("TBX_NAME.MaxLength"), Integer)
        Me.TBX_NAME.Multiline = CType(resources.GetObject("TBX_NAME.Multiline"), Boolean)
        Me.TBX_NAME.Name = "TBX_NAME"
        Me.TBX_NAME.PasswordChar = CType(resources.GetObject("TBX_NAME.PasswordChar"), Char)
        Me.TBX_NAME.RightToLeft = CType(resources.GetObject("TBX_NAME.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TBX_NAME.ScrollBars = CType(resources.GetObject("TBX_NAME.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.TBX_NAME.Size = CType(resources.GetObject("TBX_NAME.Size"), System.Drawing.Size)
        Me.TBX_NAME.TabIndex = CType(resources.GetObject("TBX_NAME.TabIndex"), Integer)
        Me.TBX_NAME.Text = resources.GetString("TBX_NAME.Text")
        Me.TBX_NAME.TextAlign = CType(resources.GetObject("TBX_NAME.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.TBX_NAME.Visible = CType(resources.GetObject("TBX_NAME.Visible"), Boolean)
        Me.TBX_NAME.WordWrap = CType(resources.GetObject("TBX_NAME.WordWrap"), Boolean)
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
        Me.ErrorProvider1.SetError(Me.CBX_SITE, resources.GetString("CBX_SITE.Error"))
        Me.CBX_SITE.Font = CType(resources.GetObject("CBX_SITE.Font"), System.Drawing.Font)
        Me.ErrorProvider1.SetIconAlignment(Me.CBX_SITE, CType(resources.GetObject("CBX_SITE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.CBX_SITE, CType(resources.GetObject("CBX_SITE.IconPadding"), Integer))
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
        'Label1
        '
        Me.Label1.AccessibleDescription = resources.GetString("Label1.AccessibleDescription")
        Me.Label1.AccessibleName = resources.GetString("Label1.AccessibleName")
        Me.Label1.Anchor = CType(resources.GetObject("Label1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = CType(resources.GetObject("Label1.AutoSize"), Boolean)
        Me.Label1.Dock = CType(resources.GetObject("Label1.Dock"), System.Windows.Forms.DockStyle)
        Me.Label1.Enabled = CType(resources.GetObject("Label1.Enabled"), Boolean)
        Me.ErrorProvider1.SetError(Me.Label1, resources.GetString("Label1.Error"))
        Me.Label1.Font = CType(resources.GetObject("Label1.Font"), System.Drawing.Font)
        Me.ErrorProvider1.SetIconAlignment(Me.Label1, CType(resources.GetObject("Label1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label1, CType(resources.GetObject("Label1.IconPadding"), Integer))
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
        'CBX_SUBDOCTYPE
        '
        Me.CBX_SUBDOCTYPE.AccessibleDescription = resources.GetString("CBX_SUBDOCTYPE.AccessibleDescription")
        Me.CBX_SUBDOCTYPE.AccessibleName = resources.GetString("CBX_SUBDOCTYPE.AccessibleName")
        Me.CBX_SUBDOCTYPE.Anchor = CType(resources.GetObject("CBX_SUBDOCTYPE.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.CBX_SUBDOCTYPE.BackgroundImage = CType(resources.GetObject("CBX_SUBDOCTYPE.BackgroundImage"), System.Drawing.Image)
        Me.CBX_SUBDOCTYPE.Dock = CType(resources.GetObject("CBX_SUBDOCTYPE.Dock"), System.Windows.Forms.DockStyle)
        Me.CBX_SUBDOCTYPE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_SUBDOCTYPE.Enabled = CType(resources.GetObject("CBX_SUBDOCTYPE.Enabled"), Boolean)
        Me.ErrorProvider1.SetError(Me.CBX_SUBDOCTYPE, resources.GetString("CBX_SUBDOCTYPE.Error"))
        Me.CBX_SUBDOCTYPE.Font = CType(resources.GetObject("CBX_SUBDOCTYPE.Font"), System.Drawing.Font)
        Me.ErrorProvider1.SetIconAlignment(Me.CBX_SUBDOCTYPE, CType(resources.GetObject("CBX_SUBDOCTYPE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.CBX_SUBDOCTYPE, CType(resources.GetObject("CBX_SUBDOCTYPE.IconPadding"), Integer))
        Me.CBX_SUBDOCTYPE.ImeMode = CType(resources.GetObject("CBX_SUBDOCTYPE.ImeMode"), System.Windows.Forms.ImeMode)
        Me.CBX_SUBDOCTYPE.IntegralHeight = CType(resources.GetObject("CBX_SUBDOCTYPE.IntegralHeight"), Boolean)
        Me.CBX_SUBDOCTYPE.ItemHeight = CType(resources.GetObject("CBX_SUBDOCTYPE.ItemHeight"), Integer)
        Me.CBX_SUBDOCTYPE.Location = CType(resources.GetObject("CBX_SUBDOCTYPE.Location"), System.Drawing.Point)
        Me.CBX_SUBDOCTYPE.MaxDropDownItems = CType(resources.GetObject("CBX_SUBDOCTYPE.MaxDropDownItems"), Integer)
        Me.CBX_SUBDOCTYPE.MaxLength = CType(resources.GetObject("CBX_SUBDOCTYPE.MaxLength"), Integer)
        Me.CBX_SUBDOCTYPE.Name = "CBX_SUBDOCTYPE"
        Me.CBX_SUBDOCTYPE.RightToLeft = CType(resources.GetObject("CBX_SUBDOCTYPE.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.CBX_SUBDOCTYPE.Size = CType(resources.GetObject("CBX_SUBDOCTYPE.Size"), System.Drawing.Size)
        Me.CBX_SUBDOCTYPE.TabIndex = CType(resources.GetObject("CBX_SUBDOCTYPE.TabIndex"), Integer)
        Me.CBX_SUBDOCTYPE.Text = resources.GetString("CBX_SUBDOCTYPE.Text")
        Me.CBX_SUBDOCTYPE.Visible = CType(resources.GetObject("CBX_SUBDOCTYPE.Visible"), Boolean)
        '
        'LBL_SUBDOCTYPE
        '
        Me.LBL_SUBDOCTYPE.AccessibleDescription = resources.GetString("LBL_SUBDOCTYPE.AccessibleDescription")
        Me.LBL_SUBDOCTYPE.AccessibleName = resources.GetString("LBL_SUBDOCTYPE.AccessibleName")
        Me.LBL_SUBDOCTYPE.Anchor = CType(resources.GetObject("LBL_SUBDOCTYPE.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.LBL_SUBDOCTYPE.AutoSize = CType(resources.GetObject("LBL_SUBDOCTYPE.AutoSize"), Boolean)
        Me.LBL_SUBDOCTYPE.Dock = CType(resources.GetObject("LBL_SUBDOCTYPE.Dock"), System.Windows.Forms.DockStyle)
        Me.LBL_SUBDOCTYPE.Enabled = CType(resources.GetObject("LBL_SUBDOCTYPE.Enabled"), Boolean)
        Me.ErrorProvider1.SetError(Me.LBL_SUBDOCTYPE, resources.GetString("LBL_SUBDOCTYPE.Error"))
        Me.LBL_SUBDOCTYPE.Font = CType(resources.GetObject("LBL_SUBDOCTYPE.Font"), System.Drawing.Font)
        Me.ErrorProvider1.SetIconAlignment(Me.LBL_SUBDOCTYPE, CType(resources.GetObject("LBL_SUBDOCTYPE.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.LBL_SUBDOCTYPE, CType(resources.GetObject("LBL_SUBDOCTYPE.IconPadding"), Integer))
        Me.LBL_SUBDOCTYPE.Image = CType(resources.GetObject("LBL_SUBDOCTYPE.Image"), System.Drawing.Image)
        Me.LBL_SUBDOCTYPE.ImageAlign = CType(resources.GetObject("LBL_SUBDOCTYPE.ImageAlign"), System.Drawing.ContentAlignment)
        Me.LBL_SUBDOCTYPE.ImageIndex = CType(resources.GetObject("LBL_SUBDOCTYPE.ImageIndex"), Integer)
        Me.LBL_SUBDOCTYPE.ImeMode = CType(resources.GetObject("LBL_SUBDOCTYPE.ImeMode"), System.Windows.Forms.ImeMode)
        Me.LBL_SUBDOCTYPE.Location = CType(resources.GetObject("LBL_SUBDOCTYPE.Location"), System.Drawing.Point)
        Me.LBL_SUBDOCTYPE.Name = "LBL_SUBDOCTYPE"
        Me.LBL_SUBDOCTYPE.RightToLeft = CType(resources.GetObject("LBL_SUBDOCTYPE.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.LBL_SUBDOCTYPE.Size = CType(resources.GetObject("LBL_SUBDOCTYPE.Size"), System.Drawing.Size)
        Me.LBL_SUBDOCTYPE.TabIndex = CType(resources.GetObject("LBL_SUBDOCTYPE.TabIndex"), Integer)
        Me.LBL_SUBDOCTYPE.Text = resources.GetString("LBL_SUBDOCTYPE.Text")
        Me.LBL_SUBDOCTYPE.TextAlign = CType(resources.GetObject("LBL_SUBDOCTYPE.TextAlign"), System.Drawing.ContentAlignment)
        Me.LBL_SUBDOCTYPE.Visible = CType(resources.GetObject("LBL_SUBDOCTYPE.Visible"), Boolean)
        '
        'CHB_DEFAULT
        '
        Me.CHB_DEFAULT.AccessibleDescription = resources.GetString("CHB_DEFAULT.AccessibleDescription")
        Me.CHB_DEFAULT.AccessibleName = resources.GetString("CHB_DEFAULT.AccessibleName")
        Me.CHB_DEFAULT.Anchor = CType(resources.GetObject("CHB_DEFAULT.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.CHB_DEFAULT.Appearance = CType(resources.GetObject("CHB_DEFAULT.Appearance"), System.Windows.Forms.Appearance)
        Me.CHB_DEFAULT.BackgroundImage = CType(resources.GetObject("CHB_DEFAULT.BackgroundImage"), System.Drawing.Image)
        Me.CHB_DEFAULT.CheckAlign = CType(resources.GetObject("CHB_DEFAULT.CheckAlign"), System.Drawing.ContentAlignment)
        Me.CHB_DEFAULT.Dock = CType(resources.GetObject("CHB_DEFAULT.Dock"), System.Windows.Forms.DockStyle)
        Me.CHB_DEFAULT.Enabled = CType(resources.GetObject("CHB_DEFAULT.Enabled"), Boolean)
        Me.ErrorProvider1.SetError(Me.CHB_DEFAULT, resources.GetString("CHB_DEFAULT.Error"))
        Me.CHB_DEFAULT.FlatStyle = CType(resources.GetObject("CHB_DEFAULT.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.CHB_DEFAULT.Font = CType(resources.GetObject("CHB_DEFAULT.Font"), System.Drawing.Font)
        Me.ErrorProvider1.SetIconAlignment(Me.CHB_DEFAULT, CType(resources.GetObject("CHB_DEFAULT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.CHB_DEFAULT, CType(resources.GetObject("CHB_DEFAULT.IconPadding"), Integer))
        Me.CHB_DEFAULT.Image = CType(resources.GetObject("CHB_DEFAULT.Image"), System.Drawing.Image)
        Me.CHB_DEFAULT.ImageAlign = CType(resources.GetObject("CHB_DEFAULT.ImageAlign"), System.Drawing.ContentAlignment)
        Me.CHB_DEFAULT.ImageIndex = CType(resources.GetObject("CHB_DEFAULT.ImageIndex"), Integer)
        Me.CHB_DEFAULT.ImeMode = CType(resources.GetObject("CHB_DEFAULT.ImeMode"), System.Windows.Forms.ImeMode)
        Me.CHB_DEFAULT.Location = CType(resources.GetObject("CHB_DEFAULT.Location"), System.Drawing.Point)
        Me.CHB_DEFAULT.Name = "CHB_DEFAULT"
        Me.CHB_DEFAULT.RightToLeft = CType(resources.GetObject("CHB_DEFAULT.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.CHB_DEFAULT.Size = CType(resources.GetObject("CHB_DEFAULT.Size"), System.Drawing.Size)
        Me.CHB_DEFAULT.TabIndex = CType(resources.GetObject("CHB_DEFAULT.TabIndex"), Integer)
        Me.CHB_DEFAULT.Text = resources.GetString("CHB_DEFAULT.Text")
        Me.CHB_DEFAULT.TextAlign = CType(resources.GetObject("CHB_DEFAULT.TextAlign"), System.Drawing.ContentAlignment)
        Me.CHB_DEFAULT.Visible = CType(resources.GetObject("CHB_DEFAULT.Visible"), Boolean)
        '
        'FRM_Format
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.CHB_DEFAULT)
        Me.Controls.Add(Me.TBX_NAME)
        Me.Controls.Add(Me.CBX_SUBDOCTYPE)
        Me.Controls.Add(Me.LBL_SUBDOCTYPE)
        Me.Controls.Add(Me.CBX_SITE)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CBX_DOCTYPE)
        Me.Controls.Add(Me.LBL_DOCTYPE)
        Me.Controls.Add(Me.LBL_EXAMPLE)
        Me.Controls.Add(Me.LBL_EX)
        Me.Controls.Add(Me.FPS_FORMAT)
        Me.Controls.Add(Me.LBL_NAME)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "FRM_Format"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        CType(Me.FPS_FORMAT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_FORMAT_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
