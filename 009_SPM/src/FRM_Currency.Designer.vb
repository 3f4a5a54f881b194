<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_Currency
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TBX_CURRENCY As System.Windows.Forms.TextBox
    Friend WithEvents TBX_SECURITY As System.Windows.Forms.TextBox
    Friend WithEvents LBL_CURRENCY As System.Windows.Forms.Label
    Friend WithEvents LBL_SECURITY As System.Windows.Forms.Label
    Friend WithEvents BTN_OK As System.Windows.Forms.Button
    Friend WithEvents BTN_CANCEL As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'elle peut être modifiée à l'aide du Concepteur Windows Form
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FRM_Currency))
        Me.TBX_CURRENCY = New System.Windows.Forms.TextBox()
        Me.TBX_SECURITY = New System.Windows.Forms.TextBox()
        Me.LBL_CURRENCY = New System.Windows.Forms.Label()
        Me.LBL_SECURITY = New System.Windows.Forms.Label()
        Me.BTN_OK = New System.Windows.Forms.Button()
        Me.BTN_CANCEL = New System.Windows.Forms.Button()
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TBX_CURRENCY
        '
        Me.TBX_CURRENCY.AccessibleDescription = resources.GetString("TBX_CURRENCY.AccessibleDescription")
        Me.TBX_CURRENCY.AccessibleName = resources.GetString("TBX_CURRENCY.AccessibleName")
        Me.TBX_CURRENCY.Anchor = CType(resources.GetObject("TBX_CURRENCY.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TBX_CURRENCY.AutoSize = CType(resources.GetObject("TBX_CURRENCY.AutoSize"), Boolean)
        Me.TBX_CURRENCY.BackgroundImage = CType(resources.GetObject("TBX_CURRENCY.BackgroundImage"), System.Drawing.Image)
        Me.TBX_CURRENCY.Dock = CType(resources.GetObject("TBX_CURRENCY.Dock"), System.Windows.Forms.DockStyle)
        Me.TBX_CURRENCY.Enabled = CType(resources.GetObject("TBX_CURRENCY.Enabled"), Boolean)
        Me.ErrorProvider.SetError(Me.TBX_CURRENCY, resources.GetString("TBX_CURRENCY.Error"))
        Me.TBX_CURRENCY.Font = CType(resources.GetObject("TBX_CURRENCY.Font"), System.Drawing.Font)
        Me.ErrorProvider.SetIconAlignment(Me.TBX_CURRENCY, CType(resources.GetObject("TBX_CURRENCY.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_CURRENCY, CType(resources.GetObject("TBX_CURRENCY.IconPadding"), Integer))
        Me.TBX_CURRENCY.ImeMode = CType(resources.GetObject("TBX_CURRENCY.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TBX_CURRENCY.Location = CType(resources.GetObject("TBX_CURRENCY.Location"), System.Drawing.Point)
        Me.TBX_CURRENCY.MaxLength = CType(resources.GetObject("TBX_CURRENCY.MaxLength"), Integer)
        Me.TBX_CURRENCY.Multiline = CType(resources.GetObject("TBX_CURRENCY.Multiline"), Boolean)
        Me.TBX_CURRENCY.Name = "TBX_CURRENCY"
        Me.TBX_CURRENCY.PasswordChar = CType(resources.GetObject("TBX_CURRENCY.PasswordChar"), Char)
        Me.TBX_CURRENCY.RightToLeft = CType(resources.GetObject("TBX_CURRENCY.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TBX_CURRENCY.ScrollBars = CType(resources.GetObject("TBX_CURRENCY.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.TBX_CURRENCY.Size = CType(resources.GetObject("TBX_CURRENCY.Size"), System.Drawing.Size)
        Me.TBX_CURRENCY.TabIndex = CType(resources.GetObject("TBX_CURRENCY.TabIndex"), Integer)
        Me.TBX_CURRENCY.Text = resources.GetString("TBX_CURRENCY.Text")
        Me.TBX_CURRENCY.TextAlign = CType(resources.GetObject("TBX_CURRENCY.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.TBX_CURRENCY.Visible = CType(resources.GetObject("TBX_CURRENCY.Visible"), Boolean)
        Me.TBX_CURRENCY.WordWrap = CType(resources.GetObject("TBX_CURRENCY.WordWrap"), Boolean)
        '
        'TBX_SECURITY
        '
        Me.TBX_SECURITY.AccessibleDescription = resources.GetString("TBX_SECURITY.AccessibleDescription")
        Me.TBX_SECURITY.AccessibleName = resources.GetString("TBX_SECURITY.AccessibleName")
        Me.TBX_SECURITY.Anchor = CType(resources.GetObject("TBX_SECURITY.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TBX_SECURITY.AutoSize = CType(resources.GetObject("TBX_SECURITY.AutoSize"), Boolean)
        Me.TBX_SECURITY.BackgroundImage = CType(resources.GetObject("TBX_SECURITY.BackgroundImage"), System.Drawing.Image)
        Me.TBX_SECURITY.Dock = CType(resources.GetObject("TBX_SECURITY.Dock"), System.Windows.Forms.DockStyle)
        Me.TBX_SECURITY.Enabled = CType(resources.GetObject("TBX_SECURITY.Enabled"), Boolean)
        Me.ErrorProvider.SetError(Me.TBX_SECURITY, resources.GetString("TBX_SECURITY.Error"))
        Me.TBX_SECURITY.Font = CType(resources.GetObject("TBX_SECURITY.Font"), System.Drawing.Font)
        Me.ErrorProvider.SetIconAlignment(Me.TBX_SECURITY, CType(resources.GetObject("TBX_SECURITY.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_SECURITY, CType(resources.GetObject("TBX_SECURITY.IconPadding"), Integer))
        Me.TBX_SECURITY.ImeMode = CType(resources.GetObject("TBX_SECURITY.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TBX_SECURITY.Location = CType(resources.GetObject("TBX_SECURITY.Location"), System.Drawing.Point)
        Me.TBX_SECURITY.MaxLength = CType(resources.GetObject("TBX_SECURITY.MaxLength"), Integer)
        Me.TBX_SECURITY.Multiline = CType(resources.GetObject("TBX_SECURITY.Multiline"), Boolean)
        Me.TBX_SECURITY.Name = "TBX_SECURITY"
        Me.TBX_SECURITY.PasswordChar = CType(resources.GetObject("TBX_SECURITY.PasswordChar"), Char)
        Me.TBX_SECURITY.RightToLeft = CType(resources.GetObject("TBX_SECURITY.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TBX_SECURITY.ScrollBars = CType(resources.GetObject("TBX_SECURITY.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.TBX_SECURITY.Size = CType(resources.GetObject("TBX_SECURITY.Size"), System.Drawing.Size)
        Me.TBX_SECURITY.TabIndex = CType(resources.GetObject("TBX_SECURITY.TabIndex"), Integer)
        Me.TBX_SECURITY.Text = resources.GetString("TBX_SECURITY.Text")
        Me.TBX_SECURITY.TextAlign = CType(resources.GetObject("TBX_SECURITY.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.TBX_SECURITY.Visible = CType(resources.GetObject("TBX_SECURITY.Visible"), Boolean)
        Me.TBX_SECURITY.WordWrap = CType(resources.GetObject("TBX_SECURITY.WordWrap"), Boolean)
        '
        'LBL_CURRENCY
        '
        Me.LBL_CURRENCY.AccessibleDescription = resources.GetString("LBL_CURRENCY.AccessibleDescription")
        Me.LBL_CURRENCY.AccessibleName = resources.GetString("LBL_CURRENCY.AccessibleName")
        Me.LBL_CURRENCY.Anchor = CType(resources.GetObject("LBL_CURRENCY.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.LBL_CURRENCY.AutoSize = CType(resources.GetObject("LBL_CURRENCY.AutoSize"), Boolean)
        Me.LBL_CURRENCY.Dock = CType(resources.GetObject("LBL_CURRENCY.Dock"), System.Windows.Forms.DockStyle)
        Me.LBL_CURRENCY.Enabled = CType(resources.GetObject("LBL_CURRENCY.Enabled"), Boolean)
        Me.ErrorProvider.SetError(Me.LBL_CURRENCY, resources.GetString("LBL_CURRENCY.Error"))
        Me.LBL_CURRENCY.Font = CType(resources.GetObject("LBL_CURRENCY.Font"), System.Drawing.Font)
        Me.ErrorProvider.SetIconAlignment(Me.LBL_CURRENCY, CType(resources.GetObject("LBL_CURRENCY.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_CURRENCY, CType(resources.GetObject("LBL_CURRENCY.IconPadding"), Integer))
        Me.LBL_CURRENCY.Image = CType(resources.GetObject("LBL_CURRENCY.Image"), System.Drawing.Image)
        Me.LBL_CURRENCY.ImageAlign = CType(resources.GetObject("LBL_CURRENCY.ImageAlign"), System.Drawing.ContentAlignment)
        Me.LBL_CURRENCY.ImageIndex = CType(resources.GetObject("LBL_CURRENCY.ImageIndex"), Integer)
        Me.LBL_CURRENCY.ImeMode = CType(resources.GetObject("LBL_CURRENCY.ImeMode"), System.Windows.Forms.ImeMode)
        Me.LBL_CURRENCY.Location = CType(resources.GetObject("LBL_CURRENCY.Location"), System.Drawing.Point)
        Me.LBL_CURRENCY.Name = "LBL_CURRENCY"
        Me.LBL_CURRENCY.RightToLeft = CType(resources.GetObject("LBL_CURRENCY.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.LBL_CURRENCY.Size = CType(resources.GetObject("LBL_CURRENCY.Size"), System.Drawing.Size)
        Me.LBL_CURRENCY.TabIndex = CType(resources.GetObject("LBL_CURRENCY.TabIndex"), Integer)
        Me.LBL_CURRENCY.Text = resources.GetString("LBL_CURRENCY.Text")
        Me.LBL_CURRENCY.TextAlign = CType(resources.GetObject("LBL_CURRENCY.TextAlign"), System.Drawing.ContentAlignment)
        Me.LBL_CURRENCY.Visible = CType(resources.GetObject("LBL_CURRENCY.Visible"), Boolean)
        '
        'LBL_SECURITY
        '
        Me.LBL_SECURITY.AccessibleDescription = resources.GetString("LBL_SECURITY.AccessibleDescription")
        Me.LBL_SECURITY.AccessibleName = resources.GetString("LBL_SECURITY.AccessibleName")
        Me.LBL_SECURITY.Anchor = CType(resources.GetObject("LBL_SECURITY.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.LBL_SECURITY.AutoSize = CType(resources.GetObject("LBL_SECURITY.AutoSize"), Boolean)
        Me.LBL_SECURITY.Dock = CType(resources.GetObject("LBL_SECURITY.Dock"), System.Windows.Forms.DockStyle)
        Me.LBL_SECURITY.Enabled = CType(resources.GetObject("LBL_SECURITY.Enabled"), Boolean)
        Me.ErrorProvider.SetError(Me.LBL_SECURITY, resources.GetString("LBL_SECURITY.Error"))
        Me.LBL_SECURITY.Font = CType(resources.GetObject("LBL_SECURITY.Font"), System.Drawing.Font)
        Me.ErrorProvider.SetIconAlignment(Me.LBL_SECURITY, CType(resources.GetObject("LBL_SECURITY.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_SECURITY, CType(resources.GetObject("LBL_SECURITY.IconPadding"), Integer))
        Me.LBL_SECURITY.Image = CType(resources.GetObject("LBL_SECURITY.Image"), System.Drawing.Image)
        Me.LBL_SECURITY.ImageAlign = CType(resources.GetObject("LBL_SECURITY.ImageAlign"), System.Drawing.ContentAlignment)
        Me.LBL_SECURITY.ImageIndex = CType(resources.GetObject("LBL_SECURITY.ImageIndex"), Integer)
        Me.LBL_SECURITY.ImeMode = CType(resources.GetObject("LBL_SECURITY.ImeMode"), System.Windows.Forms.ImeMode)
        Me.LBL_SECURITY.Location = CType(resources.GetObject("LBL_SECURITY.Location"), System.Drawing.Point)
        Me.LBL_SECURITY.Name = "LBL_SECURITY"
        Me.LBL_SECURITY.RightToLeft = CType(resources.GetObject("LBL_SECURITY.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.LBL_SECURITY.Size = CType(resources.GetObject("LBL_SECURITY.Size"), System.Drawing.Size)
        Me.LBL_SECURITY.TabIndex = CType(resources.GetObject("LBL_SECURITY.TabIndex"), Integer)
        Me.LBL_SECURITY.Text = resources.GetString("LBL_SECURITY.Text")
        Me.LBL_SECURITY.TextAlign = CType(resources.GetObject("LBL_SECURITY.TextAlign"), System.Drawing.ContentAlignment)
        Me.LBL_SECURITY.Visible = CType(resources.GetObject("LBL_SECURITY.Visible"), Boolean)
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
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        Me.ErrorProvider.Icon = CType(resources.GetObject("ErrorProvider.Icon"), System.Drawing.Icon)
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
        'FRM_Currency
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
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BTN_CANCEL)
        Me.Controls.Add(Me.BTN_OK)
        Me.Controls.Add(Me.LBL_SECURITY)
        Me.Controls.Add(Me.LBL_CURRENCY)
        Me.Controls.Add(Me.TBX_SECURITY)
        Me.Controls.Add(Me.TBX_CURRENCY)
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
        Me.Name = "FRM_Currency"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.ResumeLayout(False)

    End Sub

End Class
