<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_TypeInterchange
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BTN_CANCEL As System.Windows.Forms.Button
    Friend WithEvents BTN_OK As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LBL_TYPEALTB As System.Windows.Forms.Label
    Friend WithEvents CBX_TYPEALTB As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_TYPEALTA As System.Windows.Forms.Label
    Friend WithEvents CBX_TYPEALTA As System.Windows.Forms.ComboBox
    Friend WithEvents TBX_RELA2B As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TBX_RELB2A As System.Windows.Forms.TextBox
    Friend WithEvents LBL_RELB2A As System.Windows.Forms.Label
    Friend WithEvents LBL_B2A As System.Windows.Forms.Label
    Friend WithEvents LBL_A2B As System.Windows.Forms.Label
    Friend WithEvents LBL_RELA2B As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FRM_TypeInterchange))
        Me.TBX_RELB2A = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BTN_CANCEL = New System.Windows.Forms.Button()
        Me.BTN_OK = New System.Windows.Forms.Button()
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider()
        Me.LBL_TYPEALTB = New System.Windows.Forms.Label()
        Me.CBX_TYPEALTB = New System.Windows.Forms.ComboBox()
        Me.LBL_TYPEALTA = New System.Windows.Forms.Label()
        Me.CBX_TYPEALTA = New System.Windows.Forms.ComboBox()
        Me.TBX_RELA2B = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LBL_RELB2A = New System.Windows.Forms.Label()
        Me.LBL_B2A = New System.Windows.Forms.Label()
        Me.LBL_A2B = New System.Windows.Forms.Label()
        Me.LBL_RELA2B = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TBX_RELB2A
        '
        Me.TBX_RELB2A.AccessibleDescription = resources.GetString("TBX_RELB2A.AccessibleDescription")
        Me.TBX_RELB2A.AccessibleName = resources.GetString("TBX_RELB2A.AccessibleName")
        Me.TBX_RELB2A.Anchor = CType(resources.GetObject("TBX_RELB2A.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TBX_RELB2A.AutoSize = CType(resources.GetObject("TBX_RELB2A.AutoSize"), Boolean)
        Me.TBX_RELB2A.BackgroundImage = CType(resources.GetObject("TBX_RELB2A.BackgroundImage"), System.Drawing.Image)
        Me.TBX_RELB2A.Dock = CType(resources.GetObject("TBX_RELB2A.Dock"), System.Windows.Forms.DockStyle)
        Me.TBX_RELB2A.Enabled = CType(resources.GetObject("TBX_RELB2A.Enabled"), Boolean)
        Me.ErrorProvider.SetError(Me.TBX_RELB2A, resources.GetString("TBX_RELB2A.Error"))
        Me.TBX_RELB2A.Font = CType(resources.GetObject("TBX_RELB2A.Font"), System.Drawing.Font)
        Me.ErrorProvider.SetIconAlignment(Me.TBX_RELB2A, CType(resources.GetObject("TBX_RELB2A.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_RELB2A, CType(resources.GetObject("TBX_RELB2A.IconPadding"), Integer))
        Me.TBX_RELB2A.ImeMode = CType(resources.GetObject("TBX_RELB2A.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TBX_RELB2A.Location = CType(resources.GetObject("TBX_RELB2A.Location"), System.Drawing.Point)
        Me.TBX_RELB2A.MaxLength = CType(resources.GetObject("TBX_RELB2A.MaxLength"), Integer)
        Me.TBX_RELB2A.Multiline = CType(resources.GetObject("TBX_RELB2A.Multiline"), Boolean)
        Me.TBX_RELB2A.Name = "TBX_RELB2A"
        Me.TBX_RELB2A.PasswordChar = CType(resources.GetObject("TBX_RELB2A.PasswordChar"), Char)
        Me.TBX_RELB2A.RightToLeft = CType(resources.GetObject("TBX_RELB2A.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TBX_RELB2A.ScrollBars = CType(resources.GetObject("TBX_RELB2A.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.TBX_RELB2A.Size = CType(resources.GetObject("TBX_RELB2A.Size"), System.Drawing.Size)
        Me.TBX_RELB2A.TabIndex = CType(resources.GetObject("TBX_RELB2A.TabIndex"), Integer)
        Me.TBX_RELB2A.Tag = "Name of the relation between B and A"
        Me.TBX_RELB2A.Text = resources.GetString("TBX_RELB2A.Text")
        Me.TBX_RELB2A.TextAlign = CType(resources.GetObject("TBX_RELB2A.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.TBX_RELB2A.Visible = CType(resources.GetObject("TBX_RELB2A.Visible"), Boolean)
        Me.TBX_RELB2A.WordWrap = CType(resources.GetObject("TBX_RELB2A.WordWrap"), Boolean)
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = resources.GetString("Label2.AccessibleDescription")
        Me.Label2.AccessibleName = resources.GetString("Label2.AccessibleName")
        Me.Label2.Anchor = CType(resources.GetObject("Label2.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = CType(resources.GetObject("Label2.AutoSize"), Boolean)
        Me.Label2.Dock = CType(resources.GetObject("Label2.Dock"), System.Windows.Forms.DockStyle)
        Me.Label2.Enabled = CType(resources.GetObject("Label2.Enabled"), Boolean)
        Me.ErrorProvider.SetError(Me.Label2, resources.GetString("Label2.Error"))
        Me.Label2.Font = CType(resources.GetObject("Label2.Font"), System.Drawing.Font)
        Me.ErrorProvider.SetIconAlignment(Me.Label2, CType(resources.GetObject("Label2.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.Label2, CType(resources.GetObject("Label2.IconPadding"), Integer))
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
        'BTN_CANCEL
        '
        Me.BTN_CANCEL.AccessibleDescription = resources.GetString("BTN_CANCEL.AccessibleDescription")
        Me.BTN_CANCEL.AccessibleName = resources.GetString("BTN_CANCEL.AccessibleName")
        Me.BTN_CANCEL.Anchor = CType(resources.GetObject("BTN_CANCEL.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.BTN_CANCEL.BackgroundImage = CType(resources.GetObject("BTN_CANCEL.BackgroundImage"), System.Drawing.Image)
        Me.BTN_CANCEL.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTN_CANCEL.Dock = CType(resources.GetObject("BTN_CANCEL.Dock"), System.Windows.Forms.DockStyle)
        Me.BTN_CANCEL.Enabled = CType(resources.GetObject("BTN_CANCEL.Enabled"), Boolean)
        Me.ErrorProvider.SetError(Me.BTN_CANCEL, resources.GetString("BTN_CANCEL.Error"))
        Me.BTN_CANCEL.FlatStyle = CType(resources.GetObject("BTN_CANCEL.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.BTN_CANCEL.Font = CType(resources.GetObject("BTN_CANCEL.Font"), System.Drawing.Font)
        Me.ErrorProvider.SetIconAlignment(Me.BTN_CANCEL, CType(resources.GetObject("BTN_CANCEL.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.BTN_CANCEL, CType(resources.GetObject("BTN_CANCEL.IconPadding"), Integer))
        Me.BTN_CANCEL.Image = CType(resources.GetObject("BTN_CANCEL.Image"), System.Drawing.Image)
        Me.BTN_CANCEL.ImageAlign = CType(resources.GetObject("BTN_CANCEL.ImageAlign"), System.Drawing.ContentAlignment)
        Me.BTN_CANCEL.ImageIndex = CType(resources.GetObject("BTN_CANCEL.ImageIndex"), Integer)
        Me.BTN_CANCEL.ImeMode = CType(resources.GetObject("BTN_CANCEL.ImeMode"), System.Windows.Forms.ImeMode)
        Me.BTN_CANCEL.Location = CType(resources.GetObject("BTN_CANCEL.Location"), System.Drawing.Point)
        Me.BTN_CANCEL.Name = "BTN_CANCEL"
        Me.BTN_CANCEL.RightToLeft = CType(resources.GetObject("BTN_CANCEL.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.BTN_CANCEL.Size = CType(resources.GetObject("BTN_CANCEL.Size"), System.Drawing.Size)
        Me.BTN_CANCEL.TabIndex = CType(resources.GetObject("BTN_CANCEL.TabIndex"), Integer)
        Me.BTN_CANCEL.Text = resources.GetString("BTN_CANCEL.Text")
        Me.BTN_CANCEL.TextAlign = CType(resources.GetObject("BTN_CANCEL.TextAlign"), System.Drawing.ContentAlignment)
        Me.BTN_CANCEL.Visible = CType(resources.GetObject("BTN_CANCEL.Visible"), Boolean)
        '
        'BTN_OK
        '
        Me.BTN_OK.AccessibleDescription = resources.GetString("BTN_OK.AccessibleDescription")
        Me.BTN_OK.AccessibleName = resources.GetString("BTN_OK.AccessibleName")
        Me.BTN_OK.Anchor = CType(resources.GetObject("BTN_OK.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.BTN_OK.BackgroundImage = CType(resources.GetObject("BTN_OK.BackgroundImage"), System.Drawing.Image)
        Me.BTN_OK.Dock = CType(resources.GetObject("BTN_OK.Dock"), System.Windows.Forms.DockStyle)
        Me.BTN_OK.Enabled = CType(resources.GetObject("BTN_OK.Enabled"), Boolean)
        Me.ErrorProvider.SetError(Me.BTN_OK, resources.GetString("BTN_OK.Error"))
        Me.BTN_OK.FlatStyle = CType(resources.GetObject("BTN_OK.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.BTN_OK.Font = CType(resources.GetObject("BTN_OK.Font"), System.Drawing.Font)
        Me.ErrorProvider.SetIconAlignment(Me.BTN_OK, CType(resources.GetObject("BTN_OK.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.BTN_OK, CType(resources.GetObject("BTN_OK.IconPadding"), Integer))
        Me.BTN_OK.Image = CType(resources.GetObject("BTN_OK.Image"), System.Drawing.Image)
        Me.BTN_OK.ImageAlign = CType(resources.GetObject("BTN_OK.ImageAlign"), System.Drawing.ContentAlignment)
        Me.BTN_OK.ImageIndex = CType(resources.GetObject("BTN_OK.ImageIndex"), Integer)
        Me.BTN_OK.ImeMode = CType(resources.GetObject("BTN_OK.ImeMode"), System.Windows.Forms.ImeMode)
        Me.BTN_OK.Location = CType(resources.GetObject("BTN_OK.Location"), System.Drawing.Point)
        Me.BTN_OK.Name = "BTN_OK"
        Me.BTN_OK.RightToLeft = CType(resources.GetObject("BTN_OK.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.BTN_OK.Size = CType(resources.GetObject("BTN_OK.Size"), System.Drawing.Size)
        Me.BTN_OK.TabIndex = CType(resources.GetObject("BTN_OK.TabIndex"), Integer)
        Me.BTN_OK.Text = resources.GetString("BTN_OK.Text")
        Me.BTN_OK.TextAlign = CType(resources.GetObject("BTN_OK.TextAlign"), System.Drawing.ContentAlignment)
        Me.BTN_OK.Visible = CType(resources.GetObject("BTN_OK.Visible"), Boolean)
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        Me.ErrorProvider.Icon = CType(resources.GetObject("ErrorProvider.Icon"), System.Drawing.Icon)
        '
        'LBL_TYPEALTB
        '
        Me.LBL_TYPEALTB.AccessibleDescription = resources.GetString("LBL_TYPEALTB.AccessibleDescription")
        Me.LBL_TYPEALTB.AccessibleName = resources.GetString("LBL_TYPEALTB.AccessibleName")
        Me.LBL_TYPEALTB.Anchor = CType(resources.GetObject("LBL_TYPEALTB.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.LBL_TYPEALTB.AutoSize = CType(resources.GetObject("LBL_TYPEALTB.AutoSize"), Boolean)
        Me.LBL_TYPEALTB.Dock = CType(resources.GetObject("LBL_TYPEALTB.Dock"), System.Windows.Forms.DockStyle)
        Me.LBL_TYPEALTB.Enabled = CType(resources.GetObject("LBL_TYPEALTB.Enabled"), Boolean)
        Me.ErrorProvider.SetError(Me.LBL_TYPEALTB, resources.GetString("LBL_TYPEALTB.Error"))
        Me.LBL_TYPEALTB.Font = CType(resources.GetObject("LBL_TYPEALTB.Font"), System.Drawing.Font)
        Me.ErrorProvider.SetIconAlignment(Me.LBL_TYPEALTB, CType(resources.GetObject("LBL_TYPEALTB.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_TYPEALTB, CType(resources.GetObject("LBL_TYPEALTB.IconPadding"), Integer))
        Me.LBL_TYPEALTB.Image = CType(resources.GetObject("LBL_TYPEALTB.Image"), System.Drawing.Image)
        Me.LBL_TYPEALTB.ImageAlign = CType(resources.GetObject("LBL_TYPEALTB.ImageAlign"), System.Drawing.ContentAlignment)
        Me.LBL_TYPEALTB.ImageIndex = CType(resources.GetObject("LBL_TYPEALTB.ImageIndex"), Integer)
        Me.LBL_TYPEALTB.ImeMode = CType(resources.GetObject("LBL_TYPEALTB.ImeMode"), System.Windows.Forms.ImeMode)
        Me.LBL_TYPEALTB.Location = CType(resources.GetObject("LBL_TYPEALTB.Location"), System.Drawing.Point)
        Me.LBL_TYPEALTB.Name = "LBL_TYPEALTB"
        Me.LBL_TYPEALTB.RightToLeft = CType(resources.GetObject("LBL_TYPEALTB.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.LBL_TYPEALTB.Size = CType(resources.GetObject("LBL_TYPEALTB.Size"), System.Drawing.Size)
        Me.LBL_TYPEALTB.TabIndex = CType(resources.GetObject("LBL_TYPEALTB.TabIndex"), Integer)
        Me.LBL_TYPEALTB.Text = resources.GetString("LBL_TYPEALTB.Text")
        Me.LBL_TYPEALTB.TextAlign = CType(resources.GetObject("LBL_TYPEALTB.TextAlign"), System.Drawing.ContentAlignment)
        Me.LBL_TYPEALTB.Visible = CType(resources.GetObject("LBL_TYPEALTB.Visible"), Boolean)
        '
        'CBX_TYPEALTB
        '
        Me.CBX_TYPEALTB.AccessibleDescription = resources.GetString("CBX_TYPEALTB.AccessibleDescription")
        Me.CBX_TYPEALTB.AccessibleName = resources.GetString("CBX_TYPEALTB.AccessibleName")
        Me.CBX_TYPEALTB.Anchor = CType(resources.GetObject("CBX_TYPEALTB.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.CBX_TYPEALTB.BackgroundImage = CType(resources.GetObject("CBX_TYPEALTB.BackgroundImage"), System.Drawing.Image)
        Me.CBX_TYPEALTB.Dock = CType(resources.GetObject("CBX_TYPEALTB.Dock"), System.Windows.Forms.DockStyle)
        Me.CBX_TYPEALTB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_TYPEALTB.Enabled = CType(resources.GetObject("CBX_TYPEALTB.Enabled"), Boolean)
        Me.ErrorProvider.SetError(Me.CBX_TYPEALTB, resources.GetString("CBX_TYPEALTB.Error"))
        Me.CBX_TYPEALTB.Font = CType(resources.GetObject("CBX_TYPEALTB.Font"), System.Drawing.Font)
        Me.ErrorProvider.SetIconAlignment(Me.CBX_TYPEALTB, CType(resources.GetObject("CBX_TYPEALTB.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CBX_TYPEALTB, CType(resources.GetObject("CBX_TYPEALTB.IconPadding"), Integer))
        Me.CBX_TYPEALTB.ImeMode = CType(resources.GetObject("CBX_TYPEALTB.ImeMode"), System.Windows.Forms.ImeMode)
        Me.CBX_TYPEALTB.IntegralHeight = CType(resources.GetObject("CBX_TYPEALTB.IntegralHeight"), Boolean)
        Me.CBX_TYPEALTB.ItemHeight = CType(resources.GetObject("CBX_TYPEALTB.ItemHeight"), Integer)
        Me.CBX_TYPEALTB.Location = CType(resources.GetObject("CBX_TYPEALTB.Location"), System.Drawing.Point)
        Me.CBX_TYPEALTB.MaxDropDownItems = CType(resources.GetObject("CBX_TYPEALTB.MaxDropDownItems"), Integer)
        Me.CBX_TYPEALTB.MaxLength = CType(resources.GetObject("CBX_TYPEALTB.MaxLength"), Integer)
        Me.CBX_TYPEALTB.Name = "CBX_TYPEALTB"
        Me.CBX_TYPEALTB.RightToLeft = CType(resources.GetObject("CBX_TYPEALTB.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.CBX_TYPEALTB.Size = CType(resources.GetObject("CBX_TYPEALTB.Size"), System.Drawing.Size)
        Me.CBX_TYPEALTB.TabIndex = CType(resources.GetObject("CBX_TYPEALTB.TabIndex"), Integer)
        Me.CBX_TYPEALTB.Text = resources.GetString("CBX_TYPEALTB.Text")
        Me.CBX_TYPEALTB.Visible = CType(resources.GetObject("CBX_TYPEALTB.Visible"), Boolean)
        '
        'LBL_TYPEALTA
        '
        Me.LBL_TYPEALTA.AccessibleDescription = resources.GetString("LBL_TYPEALTA.AccessibleDescription")
        Me.LBL_TYPEALTA.AccessibleName = resources.GetString("LBL_TYPEALTA.AccessibleName")
        Me.LBL_TYPEALTA.Anchor = CType(resources.GetObject("LBL_TYPEALTA.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.LBL_TYPEALTA.AutoSize = CType(resources.GetObject("LBL_TYPEALTA.AutoSize"), Boolean)
        Me.LBL_TYPEALTA.Dock = CType(resources.GetObject("LBL_TYPEALTA.Dock"), System.Windows.Forms.DockStyle)
        Me.LBL_TYPEALTA.Enabled = CType(resources.GetObject("LBL_TYPEALTA.Enabled"), Boolean)
        Me.ErrorProvider.SetError(Me.LBL_TYPEALTA, resources.GetString("LBL_TYPEALTA.Error"))
        Me.LBL_TYPEALTA.Font = CType(resources.GetObject("LBL_TYPEALTA.Font"), System.Drawing.Font)
        Me.ErrorProvider.SetIconAlignment(Me.LBL_TYPEALTA, CType(resources.GetObject("LBL_TYPEALTA.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_TYPEALTA, CType(resources.GetObject("LBL_TYPEALTA.IconPadding"), Integer))
        Me.LBL_TYPEALTA.Image = CType(resources.GetObject("LBL_TYPEALTA.Image"), System.Drawing.Image)
        Me.LBL_TYPEALTA.ImageAlign = CType(resources.GetObject("LBL_TYPEALTA.ImageAlign"), System.Drawing.ContentAlignment)
        Me.LBL_TYPEALTA.ImageIndex = CType(resources.GetObject("LBL_TYPEALTA.ImageIndex"), Integer)
        Me.LBL_TYPEALTA.ImeMode = CType(resources.GetObject("LBL_TYPEALTA.ImeMode"), System.Windows.Forms.ImeMode)
        Me.LBL_TYPEALTA.Location = CType(resources.GetObject("LBL_TYPEALTA.Location"), System.Drawing.Point)
        Me.LBL_TYPEALTA.Name = "LBL_TYPEALTA"
        Me.LBL_TYPEALTA.RightToLeft = CType(resources.GetObject("LBL_TYPEALTA.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.LBL_TYPEALTA.Size = CType(resources.GetObject("LBL_TYPEALTA.Size"), System.Drawing.Size)
        Me.LBL_TYPEALTA.TabIndex = CType(resources.GetObject("LBL_TYPEALTA.TabIndex"), Integer)
        Me.LBL_TYPEALTA.Text = resources.GetString("LBL_TYPEALTA.Text")
        Me.LBL_TYPEALTA.TextAlign = CType(resources.GetObject("LBL_TYPEALTA.TextAlign"), System.Drawing.ContentAlignment)
        Me.LBL_TYPEALTA.Visible = CType(resources.GetObject("LBL_TYPEALTA.Visible"), Boolean)
        '
        'CBX_TYPEALTA
        '
        Me.CBX_TYPEALTA.AccessibleDescription = resources.GetString("CBX_TYPEALTA.AccessibleDescription")
        Me.CBX_TYPEALTA.AccessibleName = resources.GetString("CBX_TYPEALTA.AccessibleName")
        Me.CBX_TYPEALTA.Anchor = CType(resources.GetObject("CBX_TYPEALTA.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.CBX_TYPEALTA.BackgroundImage = CType(resources.GetObject("CBX_TYPEALTA.BackgroundImage"), System.Drawing.Image)
        Me.CBX_TYPEALTA.Dock = CType(resources.GetObject("CBX_TYPEALTA.Dock"), System.Windows.Forms.DockStyle)
        Me.CBX_TYPEALTA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_TYPEALTA.Enabled = CType(resources.GetObject("CBX_TYPEALTA.Enabled"), Boolean)
        Me.ErrorProvider.SetError(Me.CBX_TYPEALTA, resources.GetString("CBX_TYPEALTA.Error"))
        Me.CBX_TYPEALTA.Font = CType(resources.GetObject("CBX_TYPEALTA.Font"), System.Drawing.Font)
        Me.ErrorProvider.SetIconAlignment(Me.CBX_TYPEALTA, CType(resources.GetObject("CBX_TYPEALTA.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.CBX_TYPEALTA, CType(resources.GetObject("CBX_TYPEALTA.IconPadding"), Integer))
        Me.CBX_TYPEALTA.ImeMode = CType(resources.GetObject("CBX_TYPEALTA.ImeMode"), System.Windows.Forms.ImeMode)
        Me.CBX_TYPEALTA.IntegralHeight = CType(resources.GetObject("CBX_TYPEALTA.IntegralHeight"), Boolean)
        Me.CBX_TYPEALTA.ItemHeight = CType(resources.GetObject("CBX_TYPEALTA.ItemHeight"), Integer)
        Me.CBX_TYPEALTA.Location = CType(resources.GetObject("CBX_TYPEALTA.Location"), System.Drawing.Point)
        Me.CBX_TYPEALTA.MaxDropDownItems = CType(resources.GetObject("CBX_TYPEALTA.MaxDropDownItems"), Integer)
        Me.CBX_TYPEALTA.MaxLength = CType(resources.GetObject("CBX_TYPEALTA.MaxLength"), Integer)
        Me.CBX_TYPEALTA.Name = "CBX_TYPEALTA"
        Me.CBX_TYPEALTA.RightToLeft = CType(resources.GetObject("CBX_TYPEALTA.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.CBX_TYPEALTA.Size = CType(resources.GetObject("CBX_TYPEALTA.Size"), System.Drawing.Size)
        Me.CBX_TYPEALTA.TabIndex = CType(resources.GetObject("CBX_TYPEALTA.TabIndex"), Integer)
        Me.CBX_TYPEALTA.Text = resources.GetString("CBX_TYPEALTA.Text")
        Me.CBX_TYPEALTA.Visible = CType(resources.GetObject("CBX_TYPEALTA.Visible"), Boolean)
        '
        'TBX_RELA2B
        '
        Me.TBX_RELA2B.AccessibleDescription = resources.GetString("TBX_RELA2B.AccessibleDescription")
        Me.TBX_RELA2B.AccessibleName = resources.GetString("TBX_RELA2B.AccessibleName")
        Me.TBX_RELA2B.Anchor = CType(resources.GetObject("TBX_RELA2B.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TBX_RELA2B.AutoSize = CType(resources.GetObject("TBX_RELA2B.AutoSize"), Boolean)
        Me.TBX_RELA2B.BackgroundImage = CType(resources.GetObject("TBX_RELA2B.BackgroundImage"), System.Drawing.Image)
        Me.TBX_RELA2B.Dock = CType(resources.GetObject("TBX_RELA2B.Dock"), System.Windows.Forms.DockStyle)
        Me.TBX_RELA2B.Enabled = CType(resources.GetObject("TBX_RELA2B.Enabled"), Boolean)
        Me.ErrorProvider.SetError(Me.TBX_RELA2B, resources.GetString("TBX_RELA2B.Error"))
        Me.TBX_RELA2B.Font = CType(resources.GetObject("TBX_RELA2B.Font"), System.Drawing.Font)
        Me.ErrorProvider.SetIconAlignment(Me.TBX_RELA2B, CType(resources.GetObject("TBX_RELA2B.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_RELA2B, CType(resources.GetObject("TBX_RELA2B.IconPadding"), Integer))
        Me.TBX_RELA2B.ImeMode = CType(resources.GetObject("TBX_RELA2B.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TBX_RELA2B.Location = CType(resources.GetObject("TBX_RELA2B.Location"), System.Drawing.Point)
        Me.TBX_RELA2B.MaxLength = CType(resources.GetObject("TBX_RELA2B.MaxLength"), Integer)
        Me.TBX_RELA2B.Multiline = CType(resources.GetObject("TBX_RELA2B.Multiline"), Boolean)
        Me.TBX_RELA2B.Name = "TBX_RELA2B"
        Me.TBX_RELA2B.PasswordChar = CType(resources.GetObject("TBX_RELA2B.PasswordChar"), Char)
        Me.TBX_RELA2B.RightToLeft = CType(resources.GetObject("TBX_RELA2B.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TBX_RELA2B.ScrollBars = CType(resources.GetObject("TBX_RELA2B.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.TBX_RELA2B.Size = CType(resources.GetObject("TBX_RELA2B.Size"), System.Drawing.Size)
        Me.TBX_RELA2B.TabIndex = CType(resources.GetObject("TBX_RELA2B.TabIndex"), Integer)
        Me.TBX_RELA2B.Tag = "Name of the relation between A and B"
        Me.TBX_RELA2B.Text = resources.GetString("TBX_RELA2B.Text")
        Me.TBX_RELA2B.TextAlign = CType(resources.GetObject("TBX_RELA2B.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.TBX_RELA2B.Visible = CType(resources.GetObject("TBX_RELA2B.Visible"), Boolean)
        Me.TBX_RELA2B.WordWrap = CType(resources.GetObject("TBX_RELA2B.WordWrap"), Boolean)
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = resources.GetString("Label1.AccessibleDescription")
        Me.Label1.AccessibleName = resources.GetString("Label1.AccessibleName")
        Me.Label1.Anchor = CType(resources.GetObject("Label1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = CType(resources.GetObject("Label1.AutoSize"), Boolean)
        Me.Label1.Dock = CType(resources.GetObject("Label1.Dock"), System.Windows.Forms.DockStyle)
        Me.Label1.Enabled = CType(resources.GetObject("Label1.Enabled"), Boolean)
        Me.ErrorProvider.SetError(Me.Label1, resources.GetString("Label1.Error"))
        Me.Label1.Font = CType(resources.GetObject("Label1.Font"), System.Drawing.Font)
        Me.ErrorProvider.SetIconAlignment(Me.Label1, CType(resources.GetObject("Label1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.Label1, CType(resources.GetObject("Label1.IconPadding"), Integer))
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
        'LBL_RELB2A
        '
        Me.LBL_RELB2A.AccessibleDescription = resources.GetString("LBL_RELB2A.AccessibleDescription")
        Me.LBL_RELB2A.AccessibleName = resources.GetString("LBL_RELB2A.AccessibleName")
        Me.LBL_RELB2A.Anchor = CType(resources.GetObject("LBL_RELB2A.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.LBL_RELB2A.AutoSize = CType(resources.GetObject("LBL_RELB2A.AutoSize"), Boolean)
        Me.LBL_RELB2A.Dock = CType(resources.GetObject("LBL_RELB2A.Dock"), System.Windows.Forms.DockStyle)
        Me.LBL_RELB2A.Enabled = CType(resources.GetObject("LBL_RELB2A.Enabled"), Boolean)
        Me.ErrorProvider.SetError(Me.LBL_RELB2A, resources.GetString("LBL_RELB2A.Error"))
        Me.LBL_RELB2A.Font = CType(resources.GetObject("LBL_RELB2A.Font"), System.Drawing.Font)
        Me.ErrorProvider.SetIconAlignment(Me.LBL_RELB2A, CType(resources.GetObject("LBL_RELB2A.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_RELB2A, CType(resources.GetObject("LBL_RELB2A.IconPadding"), Integer))
        Me.LBL_RELB2A.Image = CType(resources.GetObject("LBL_RELB2A.Image"), System.Drawing.Image)
        Me.LBL_RELB2A.ImageAlign = CType(resources.GetObject("LBL_RELB2A.ImageAlign"), System.Drawing.ContentAlignment)
        Me.LBL_RELB2A.ImageIndex = CType(resources.GetObject("LBL_RELB2A.ImageIndex"), Integer)
        Me.LBL_RELB2A.ImeMode = CType(resources.GetObject("LBL_RELB2A.ImeMode"), System.Windows.Forms.ImeMode)
        Me.LBL_RELB2A.Location = CType(resources.GetObject("LBL_RELB2A.Location"), System.Drawing.Point)
        Me.LBL_RELB2A.Name = "LBL_RELB2A"
        Me.LBL_RELB2A.RightToLeft = CType(resources.GetObject("LBL_RELB2A.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.LBL_RELB2A.Size = CType(resources.GetObject("LBL_RELB2A.Size"), System.Drawing.Size)
        Me.LBL_RELB2A.TabIndex = CType(resources.GetObject("LBL_RELB2A.TabIndex"), Integer)
        Me.LBL_RELB2A.Tag = ""
        Me.LBL_RELB2A.Text = resources.GetString("LBL_RELB2A.Text")
        Me.LBL_RELB2A.TextAlign = CType(resources.GetObject("LBL_RELB2A.TextAlign"), System.Drawing.ContentAlignment)
        Me.LBL_RELB2A.Visible = CType(resources.GetObject("LBL_RELB2A.Visible"), Boolean)
        '
        'LBL_B2A
        '
        Me.LBL_B2A.AccessibleDescription = resources.GetString("LBL_B2A.AccessibleDescription")
        Me.LBL_B2A.AccessibleName = resources.GetString("LBL_B2A.AccessibleName")
        Me.LBL_B2A.Anchor = CType(resources.GetObject("LBL_B2A.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.LBL_B2A.AutoSize = CType(resources.GetObject("LBL_B2A.AutoSize"), Boolean)
        Me.LBL_B2A.Dock = CType(resources.GetObject("LBL_B2A.Dock"), System.Windows.Forms.DockStyle)
        Me.LBL_B2A.Enabled = CType(resources.GetObject("LBL_B2A.Enabled"), Boolean)
        Me.ErrorProvider.SetError(Me.LBL_B2A, resources.GetString("LBL_B2A.Error"))
        Me.LBL_B2A.Font = CType(resources.GetObject("LBL_B2A.Font"), System.Drawing.Font)
        Me.ErrorProvider.SetIconAlignment(Me.LBL_B2A, CType(resources.GetObject("LBL_B2A.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_B2A, CType(resources.GetObject("LBL_B2A.IconPadding"), Integer))
        Me.LBL_B2A.Image = CType(resources.GetObject("LBL_B2A.Image"), System.Drawing.Image)
        Me.LBL_B2A.ImageAlign = CType(resources.GetObject("LBL_B2A.ImageAlign"), System.Drawing.ContentAlignment)
        Me.LBL_B2A.ImageIndex = CType(resources.GetObject("LBL_B2A.ImageIndex"), Integer)
        Me.LBL_B2A.ImeMode = CType(resources.GetObject("LBL_B2A.ImeMode"), System.Windows.Forms.ImeMode)
        Me.LBL_B2A.Location = CType(resources.GetObject("LBL_B2A.Location"), System.Drawing.Point)
        Me.LBL_B2A.Name = "LBL_B2A"
        Me.LBL_B2A.RightToLeft = CType(resources.GetObject("LBL_B2A.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.LBL_B2A.Size = CType(resources.GetObject("LBL_B2A.Size"), System.Drawing.Size)
        Me.LBL_B2A.TabIndex = CType(resources.GetObject("LBL_B2A.TabIndex"), Integer)
        Me.LBL_B2A.Text = resources.GetString("LBL_B2A.Text")
        Me.LBL_B2A.TextAlign = CType(resources.GetObject("LBL_B2A.TextAlign"), System.Drawing.ContentAlignment)
        Me.LBL_B2A.Visible = CType(resources.GetObject("LBL_B2A.Visible"), Boolean)
        '
        'LBL_A2B
        '
        Me.LBL_A2B.AccessibleDescription = resources.GetString("LBL_A2B.AccessibleDescription")
        Me.LBL_A2B.AccessibleName = resources.GetString("LBL_A2B.AccessibleName")
        Me.LBL_A2B.Anchor = CType(resources.GetObject("LBL_A2B.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.LBL_A2B.AutoSize = CType(resources.GetObject("LBL_A2B.AutoSize"), Boolean)
        Me.LBL_A2B.Dock = CType(resources.GetObject("LBL_A2B.Dock"), System.Windows.Forms.DockStyle)
        Me.LBL_A2B.Enabled = CType(resources.GetObject("LBL_A2B.Enabled"), Boolean)
        Me.ErrorProvider.SetError(Me.LBL_A2B, resources.GetString("LBL_A2B.Error"))
        Me.LBL_A2B.Font = CType(resources.GetObject("LBL_A2B.Font"), System.Drawing.Font)
        Me.ErrorProvider.SetIconAlignment(Me.LBL_A2B, CType(resources.GetObject("LBL_A2B.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_A2B, CType(resources.GetObject("LBL_A2B.IconPadding"), Integer))
        Me.LBL_A2B.Image = CType(resources.GetObject("LBL_A2B.Image"), System.Drawing.Image)
        Me.LBL_A2B.ImageAlign = CType(resources.GetObject("LBL_A2B.ImageAlign"), System.Drawing.ContentAlignment)
        Me.LBL_A2B.ImageIndex = CType(resources.GetObject("LBL_A2B.ImageIndex"), Integer)
        Me.LBL_A2B.ImeMode = CType(resources.GetObject("LBL_A2B.ImeMode"), System.Windows.Forms.ImeMode)
        Me.LBL_A2B.Location = CType(resources.GetObject("LBL_A2B.Location"), System.Drawing.Point)
        Me.LBL_A2B.Name = "LBL_A2B"
        Me.LBL_A2B.RightToLeft = CType(resources.GetObject("LBL_A2B.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.LBL_A2B.Size = CType(resources.GetObject("LBL_A2B.Size"), System.Drawing.Size)
        Me.LBL_A2B.TabIndex = CType(resources.GetObject("LBL_A2B.TabIndex"), Integer)
        Me.LBL_A2B.Text = resources.GetString("LBL_A2B.Text")
        Me.LBL_A2B.TextAlign = CType(resources.GetObject("LBL_A2B.TextAlign"), System.Drawing.ContentAlignment)
        Me.LBL_A2B.Visible = CType(resources.GetObject("LBL_A2B.Visible"), Boolean)
        '
        'LBL_RELA2B
        '
        Me.LBL_RELA2B.AccessibleDescription = resources.GetString("LBL_RELA2B.AccessibleDescription")
        Me.LBL_RELA2B.AccessibleName = resources.GetString("LBL_RELA2B.AccessibleName")
        Me.LBL_RELA2B.Anchor = CType(resources.GetObject("LBL_RELA2B.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.LBL_RELA2B.AutoSize = CType(resources.GetObject("LBL_RELA2B.AutoSize"), Boolean)
        Me.LBL_RELA2B.Dock = CType(resources.GetObject("LBL_RELA2B.Dock"), System.Windows.Forms.DockStyle)
        Me.LBL_RELA2B.Enabled = CType(resources.GetObject("LBL_RELA2B.Enabled"), Boolean)
        Me.ErrorProvider.SetError(Me.LBL_RELA2B, resources.GetString("LBL_RELA2B.Error"))
        Me.LBL_RELA2B.Font = CType(resources.GetObject("LBL_RELA2B.Font"), System.Drawing.Font)
        Me.ErrorProvider.SetIconAlignment(Me.LBL_RELA2B, CType(resources.GetObject("LBL_RELA2B.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_RELA2B, CType(resources.GetObject("LBL_RELA2B.IconPadding"), Integer))
        Me.LBL_RELA2B.Image = CType(resources.GetObject("LBL_RELA2B.Image"), System.Drawing.Image)
        Me.LBL_RELA2B.ImageAlign = CType(resources.GetObject("LBL_RELA2B.ImageAlign"), System.Drawing.ContentAlignment)
        Me.LBL_RELA2B.ImageIndex = CType(resources.GetObject("LBL_RELA2B.ImageIndex"), Integer)
        Me.LBL_RELA2B.ImeMode = CType(resources.GetObject("LBL_RELA2B.ImeMode"), System.Windows.Forms.ImeMode)
        Me.LBL_RELA2B.Location = CType(resources.GetObject("LBL_RELA2B.Location"), System.Drawing.Point)
        Me.LBL_RELA2B.Name = "LBL_RELA2B"
        Me.LBL_RELA2B.RightToLeft = CType(resources.GetObject("LBL_RELA2B.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.LBL_RELA2B.Size = CType(resources.GetObject("LBL_RELA2B.Size"), System.Drawing.Size)
        Me.LBL_RELA2B.TabIndex = CType(resources.GetObject("LBL_RELA2B.TabIndex"), Integer)
        Me.LBL_RELA2B.Text = resources.GetString("LBL_RELA2B.Text")
        Me.LBL_RELA2B.TextAlign = CType(resources.GetObject("LBL_RELA2B.TextAlign"), System.Drawing.ContentAlignment)
        Me.LBL_RELA2B.Visible = CType(resources.GetObject("LBL_RELA2B.Visible"), Boolean)
        '
        'FRM_TypeInterchange
        '
        Me.AcceptButton = Me.BTN_OK
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.CancelButton = Me.BTN_CANCEL
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.ControlBox = False
        Me.Controls.Add(Me.LBL_RELA2B)
        Me.Controls.Add(Me.LBL_B2A)
        Me.Controls.Add(Me.LBL_RELB2A)
        Me.Controls.Add(Me.BTN_CANCEL)
        Me.Controls.Add(Me.BTN_OK)
        Me.Controls.Add(Me.TBX_RELA2B)
        Me.Controls.Add(Me.CBX_TYPEALTB)
        Me.Controls.Add(Me.LBL_TYPEALTB)
        Me.Controls.Add(Me.LBL_TYPEALTA)
        Me.Controls.Add(Me.CBX_TYPEALTA)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TBX_RELB2A)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LBL_A2B)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.MinimizeBox = False
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "FRM_TypeInterchange"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.ResumeLayout(False)

    End Sub

End Class
