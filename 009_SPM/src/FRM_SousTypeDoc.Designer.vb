Partial Class FRM_SousTypeDoc
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LBL_NAME As System.Windows.Forms.Label
    Friend WithEvents TBX_NAME As System.Windows.Forms.TextBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents LBL_DEFAULT As System.Windows.Forms.Label
    Friend WithEvents CBX_DEFAULT As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_DOCTYPE As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_DOCTYPE As System.Windows.Forms.Label

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FRM_SousTypeDoc))
        Me.LBL_NAME = New System.Windows.Forms.Label
        Me.TBX_NAME = New System.Windows.Forms.TextBox
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider
        Me.LBL_DEFAULT = New System.Windows.Forms.Label
        Me.CBX_DEFAULT = New System.Windows.Forms.ComboBox
        Me.CBX_DOCTYPE = New System.Windows.Forms.ComboBox
        Me.LBL_DOCTYPE = New System.Windows.Forms.Label
        Me.SuspendLayout()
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
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        Me.ErrorProvider1.Icon = CType(resources.GetObject("ErrorProvider1.Icon"), System.Drawing.Icon)
        '
        'LBL_DEFAULT
        '
        Me.LBL_DEFAULT.AccessibleDescription = resources.GetString("LBL_DEFAULT.AccessibleDescription")
        Me.LBL_DEFAULT.AccessibleName = resources.GetString("LBL_DEFAULT.AccessibleName")
        Me.LBL_DEFAULT.Anchor = CType(resources.GetObject("LBL_DEFAULT.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.LBL_DEFAULT.AutoSize = CType(resources.GetObject("LBL_DEFAULT.AutoSize"), Boolean)
        Me.LBL_DEFAULT.Dock = CType(resources.GetObject("LBL_DEFAULT.Dock"), System.Windows.Forms.DockStyle)
        Me.LBL_DEFAULT.Enabled = CType(resources.GetObject("LBL_DEFAULT.Enabled"), Boolean)
        Me.ErrorProvider1.SetError(Me.LBL_DEFAULT, resources.GetString("LBL_DEFAULT.Error"))
        Me.LBL_DEFAULT.Font = CType(resources.GetObject("LBL_DEFAULT.Font"), System.Drawing.Font)
        Me.ErrorProvider1.SetIconAlignment(Me.LBL_DEFAULT, CType(resources.GetObject("LBL_DEFAULT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.LBL_DEFAULT, CType(resources.GetObject("LBL_DEFAULT.IconPadding"), Integer))
        Me.LBL_DEFAULT.Image = CType(resources.GetObject("LBL_DEFAULT.Image"), System.Drawing.Image)
        Me.LBL_DEFAULT.ImageAlign = CType(resources.GetObject("LBL_DEFAULT.ImageAlign"), System.Drawing.ContentAlignment)
        Me.LBL_DEFAULT.ImageIndex = CType(resources.GetObject("LBL_DEFAULT.ImageIndex"), Integer)
        Me.LBL_DEFAULT.ImeMode = CType(resources.GetObject("LBL_DEFAULT.ImeMode"), System.Windows.Forms.ImeMode)
        Me.LBL_DEFAULT.Location = CType(resources.GetObject("LBL_DEFAULT.Location"), System.Drawing.Point)
        Me.LBL_DEFAULT.Name = "LBL_DEFAULT"
        Me.LBL_DEFAULT.RightToLeft = CType(resources.GetObject("LBL_DEFAULT.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.LBL_DEFAULT.Size = CType(resources.GetObject("LBL_DEFAULT.Size"), System.Drawing.Size)
        Me.LBL_DEFAULT.TabIndex = CType(resources.GetObject("LBL_DEFAULT.TabIndex"), Integer)
        Me.LBL_DEFAULT.Text = resources.GetString("LBL_DEFAULT.Text")
        Me.LBL_DEFAULT.TextAlign = CType(resources.GetObject("LBL_DEFAULT.TextAlign"), System.Drawing.ContentAlignment)
        Me.LBL_DEFAULT.Visible = CType(resources.GetObject("LBL_DEFAULT.Visible"), Boolean)
        '
        'CBX_DEFAULT
        '
        Me.CBX_DEFAULT.AccessibleDescription = resources.GetString("CBX_DEFAULT.AccessibleDescription")
        Me.CBX_DEFAULT.AccessibleName = resources.GetString("CBX_DEFAULT.AccessibleName")
        Me.CBX_DEFAULT.Anchor = CType(resources.GetObject("CBX_DEFAULT.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.CBX_DEFAULT.BackColor = System.Drawing.Color.AliceBlue
        Me.CBX_DEFAULT.BackgroundImage = CType(resources.GetObject("CBX_DEFAULT.BackgroundImage"), System.Drawing.Image)
        Me.CBX_DEFAULT.Dock = CType(resources.GetObject("CBX_DEFAULT.Dock"), System.Windows.Forms.DockStyle)
        Me.CBX_DEFAULT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_DEFAULT.Enabled = CType(resources.GetObject("CBX_DEFAULT.Enabled"), Boolean)
        Me.ErrorProvider1.SetError(Me.CBX_DEFAULT, resources.GetString("CBX_DEFAULT.Error"))
        Me.CBX_DEFAULT.Font = CType(resources.GetObject("CBX_DEFAULT.Font"), System.Drawing.Font)
        Me.ErrorProvider1.SetIconAlignment(Me.CBX_DEFAULT, CType(resources.GetObject("CBX_DEFAULT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.CBX_DEFAULT, CType(resources.GetObject("CBX_DEFAULT.IconPadding"), Integer))
        Me.CBX_DEFAULT.ImeMode = CType(resources.GetObject("CBX_DEFAULT.ImeMode"), System.Windows.Forms.ImeMode)
        Me.CBX_DEFAULT.IntegralHeight = CType(resources.GetObject("CBX_DEFAULT.IntegralHeight"), Boolean)
        Me.CBX_DEFAULT.ItemHeight = CType(resources.GetObject("CBX_DEFAULT.ItemHeight"), Integer)
        Me.CBX_DEFAULT.Location = CType(resources.GetObject("CBX_DEFAULT.Location"), System.Drawing.Point)
        Me.CBX_DEFAULT.MaxDropDownItems = CType(resources.GetObject("CBX_DEFAULT.MaxDropDownItems"), Integer)
        Me.CBX_DEFAULT.MaxLength = CType(resources.GetObject("CBX_DEFAULT.MaxLength"), Integer)
        Me.CBX_DEFAULT.Name = "CBX_DEFAULT"
        Me.CBX_DEFAULT.RightToLeft = CType(resources.GetObject("CBX_DEFAULT.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.CBX_DEFAULT.Size = CType(resources.GetObject("CBX_DEFAULT.Size"), System.Drawing.Size)
        Me.CBX_DEFAULT.TabIndex = CType(resources.GetObject("CBX_DEFAULT.TabIndex"), Integer)
        Me.CBX_DEFAULT.Text = resources.GetString("CBX_DEFAULT.Text")
        Me.CBX_DEFAULT.Visible = CType(resources.GetObject("CBX_DEFAULT.Visible"), Boolean)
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
        'FRM_SousTypeDoc
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.CBX_DEFAULT)
        Me.Controls.Add(Me.LBL_DEFAULT)
        Me.Controls.Add(Me.CBX_DOCTYPE)
        Me.Controls.Add(Me.TBX_NAME)
        Me.Controls.Add(Me.LBL_DOCTYPE)
        Me.Controls.Add(Me.LBL_NAME)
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
        Me.Name = "FRM_SousTypeDoc"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.ResumeLayout(False)

    End Sub

End Class
