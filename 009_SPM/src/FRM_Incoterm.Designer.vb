<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_Incoterm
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
	Friend WithEvents BTN_CANCEL As System.Windows.Forms.Button
	Friend WithEvents BTN_OK As System.Windows.Forms.Button
	Friend WithEvents LBL_ACRONYM As System.Windows.Forms.Label
	Friend WithEvents TBX_ACRONYM As System.Windows.Forms.TextBox
	Friend WithEvents TBX_DESCRIPTION As System.Windows.Forms.TextBox
	Friend WithEvents LBL_DESCRIPTION As System.Windows.Forms.Label
	Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FRM_Incoterm))
        Me.BTN_CANCEL = New System.Windows.Forms.Button
        Me.BTN_OK = New System.Windows.Forms.Button
        Me.TBX_DESCRIPTION = New System.Windows.Forms.TextBox
        Me.LBL_DESCRIPTION = New System.Windows.Forms.Label
        Me.LBL_ACRONYM = New System.Windows.Forms.Label
        Me.TBX_ACRONYM = New System.Windows.Forms.TextBox
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider
        Me.SuspendLayout()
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
        'TBX_DESCRIPTION
        '
        Me.TBX_DESCRIPTION.AccessibleDescription = resources.GetString("TBX_DESCRIPTION.AccessibleDescription")
        Me.TBX_DESCRIPTION.AccessibleName = resources.GetString("TBX_DESCRIPTION.AccessibleName")
        Me.TBX_DESCRIPTION.Anchor = CType(resources.GetObject("TBX_DESCRIPTION.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TBX_DESCRIPTION.AutoSize = CType(resources.GetObject("TBX_DESCRIPTION.AutoSize"), Boolean)
        Me.TBX_DESCRIPTION.BackgroundImage = CType(resources.GetObject("TBX_DESCRIPTION.BackgroundImage"), System.Drawing.Image)
        Me.TBX_DESCRIPTION.Dock = CType(resources.GetObject("TBX_DESCRIPTION.Dock"), System.Windows.Forms.DockStyle)
        Me.TBX_DESCRIPTION.Enabled = CType(resources.GetObject("TBX_DESCRIPTION.Enabled"), Boolean)
        Me.ErrorProvider.SetError(Me.TBX_DESCRIPTION, resources.GetString("TBX_DESCRIPTION.Error"))
        Me.TBX_DESCRIPTION.Font = CType(resources.GetObject("TBX_DESCRIPTION.Font"), System.Drawing.Font)
        Me.ErrorProvider.SetIconAlignment(Me.TBX_DESCRIPTION, CType(resources.GetObject("TBX_DESCRIPTION.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_DESCRIPTION, CType(resources.GetObject("TBX_DESCRIPTION.IconPadding"), Integer))
        Me.TBX_DESCRIPTION.ImeMode = CType(resources.GetObject("TBX_DESCRIPTION.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TBX_DESCRIPTION.Location = CType(resources.GetObject("TBX_DESCRIPTION.Location"), System.Drawing.Point)
        Me.TBX_DESCRIPTION.MaxLength = CType(resources.GetObject("TBX_DESCRIPTION.MaxLength"), Integer)
        Me.TBX_DESCRIPTION.Multiline = CType(resources.GetObject("TBX_DESCRIPTION.Multiline"), Boolean)
        Me.TBX_DESCRIPTION.Name = "TBX_DESCRIPTION"
        Me.TBX_DESCRIPTION.PasswordChar = CType(resources.GetObject("TBX_DESCRIPTION.PasswordChar"), Char)
        Me.TBX_DESCRIPTION.RightToLeft = CType(resources.GetObject("TBX_DESCRIPTION.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TBX_DESCRIPTION.ScrollBars = CType(resources.GetObject("TBX_DESCRIPTION.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.TBX_DESCRIPTION.Size = CType(resources.GetObject("TBX_DESCRIPTION.Size"), System.Drawing.Size)
        Me.TBX_DESCRIPTION.TabIndex = CType(resources.GetObject("TBX_DESCRIPTION.TabIndex"), Integer)
        Me.TBX_DESCRIPTION.Text = resources.GetString("TBX_DESCRIPTION.Text")
        Me.TBX_DESCRIPTION.TextAlign = CType(resources.GetObject("TBX_DESCRIPTION.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.TBX_DESCRIPTION.Visible = CType(resources.GetObject("TBX_DESCRIPTION.Visible"), Boolean)
        Me.TBX_DESCRIPTION.WordWrap = CType(resources.GetObject("TBX_DESCRIPTION.WordWrap"), Boolean)
        '
        'LBL_DESCRIPTION
        '
        Me.LBL_DESCRIPTION.AccessibleDescription = resources.GetString("LBL_DESCRIPTION.AccessibleDescription")
        Me.LBL_DESCRIPTION.AccessibleName = resources.GetString("LBL_DESCRIPTION.AccessibleName")
        Me.LBL_DESCRIPTION.Anchor = CType(resources.GetObject("LBL_DESCRIPTION.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.LBL_DESCRIPTION.AutoSize = CType(resources.GetObject("LBL_DESCRIPTION.AutoSize"), Boolean)
        Me.LBL_DESCRIPTION.Dock = CType(resources.GetObject("LBL_DESCRIPTION.Dock"), System.Windows.Forms.DockStyle)
        Me.LBL_DESCRIPTION.Enabled = CType(resources.GetObject("LBL_DESCRIPTION.Enabled"), Boolean)
        Me.ErrorProvider.SetError(Me.LBL_DESCRIPTION, resources.GetString("LBL_DESCRIPTION.Error"))
        Me.LBL_DESCRIPTION.Font = CType(resources.GetObject("LBL_DESCRIPTION.Font"), System.Drawing.Font)
        Me.ErrorProvider.SetIconAlignment(Me.LBL_DESCRIPTION, CType(resources.GetObject("LBL_DESCRIPTION.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_DESCRIPTION, CType(resources.GetObject("LBL_DESCRIPTION.IconPadding"), Integer))
        Me.LBL_DESCRIPTION.Image = CType(resources.GetObject("LBL_DESCRIPTION.Image"), System.Drawing.Image)
        Me.LBL_DESCRIPTION.ImageAlign = CType(resources.GetObject("LBL_DESCRIPTION.ImageAlign"), System.Drawing.ContentAlignment)
        Me.LBL_DESCRIPTION.ImageIndex = CType(resources.GetObject("LBL_DESCRIPTION.ImageIndex"), Integer)
        Me.LBL_DESCRIPTION.ImeMode = CType(resources.GetObject("LBL_DESCRIPTION.ImeMode"), System.Windows.Forms.ImeMode)
        Me.LBL_DESCRIPTION.Location = CType(resources.GetObject("LBL_DESCRIPTION.Location"), System.Drawing.Point)
        Me.LBL_DESCRIPTION.Name = "LBL_DESCRIPTION"
        Me.LBL_DESCRIPTION.RightToLeft = CType(resources.GetObject("LBL_DESCRIPTION.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.LBL_DESCRIPTION.Size = CType(resources.GetObject("LBL_DESCRIPTION.Size"), System.Drawing.Size)
        Me.LBL_DESCRIPTION.TabIndex = CType(resources.GetObject("LBL_DESCRIPTION.TabIndex"), Integer)
        Me.LBL_DESCRIPTION.Text = resources.GetString("LBL_DESCRIPTION.Text")
        Me.LBL_DESCRIPTION.TextAlign = CType(resources.GetObject("LBL_DESCRIPTION.TextAlign"), System.Drawing.ContentAlignment)
        Me.LBL_DESCRIPTION.Visible = CType(resources.GetObject("LBL_DESCRIPTION.Visible"), Boolean)
        '
        'LBL_ACRONYM
        '
        Me.LBL_ACRONYM.AccessibleDescription = resources.GetString("LBL_ACRONYM.AccessibleDescription")
        Me.LBL_ACRONYM.AccessibleName = resources.GetString("LBL_ACRONYM.AccessibleName")
        Me.LBL_ACRONYM.Anchor = CType(resources.GetObject("LBL_ACRONYM.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.LBL_ACRONYM.AutoSize = CType(resources.GetObject("LBL_ACRONYM.AutoSize"), Boolean)
        Me.LBL_ACRONYM.Dock = CType(resources.GetObject("LBL_ACRONYM.Dock"), System.Windows.Forms.DockStyle)
        Me.LBL_ACRONYM.Enabled = CType(resources.GetObject("LBL_ACRONYM.Enabled"), Boolean)
        Me.ErrorProvider.SetError(Me.LBL_ACRONYM, resources.GetString("LBL_ACRONYM.Error"))
        Me.LBL_ACRONYM.Font = CType(resources.GetObject("LBL_ACRONYM.Font"), System.Drawing.Font)
        Me.ErrorProvider.SetIconAlignment(Me.LBL_ACRONYM, CType(resources.GetObject("LBL_ACRONYM.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_ACRONYM, CType(resources.GetObject("LBL_ACRONYM.IconPadding"), Integer))
        Me.LBL_ACRONYM.Image = CType(resources.GetObject("LBL_ACRONYM.Image"), System.Drawing.Image)
        Me.LBL_ACRONYM.ImageAlign = CType(resources.GetObject("LBL_ACRONYM.ImageAlign"), System.Drawing.ContentAlignment)
        Me.LBL_ACRONYM.ImageIndex = CType(resources.GetObject("LBL_ACRONYM.ImageIndex"), Integer)
        Me.LBL_ACRONYM.ImeMode = CType(resources.GetObject("LBL_ACRONYM.ImeMode"), System.Windows.Forms.ImeMode)
        Me.LBL_ACRONYM.Location = CType(resources.GetObject("LBL_ACRONYM.Location"), System.Drawing.Point)
        Me.LBL_ACRONYM.Name = "LBL_ACRONYM"
        Me.LBL_ACRONYM.RightToLeft = CType(resources.GetObject("LBL_ACRONYM.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.LBL_ACRONYM.Size = CType(resources.GetObject("LBL_ACRONYM.Size"), System.Drawing.Size)
        Me.LBL_ACRONYM.TabIndex = CType(resources.GetObject("LBL_ACRONYM.TabIndex"), Integer)
        Me.LBL_ACRONYM.Text = resources.GetString("LBL_ACRONYM.Text")
        Me.LBL_ACRONYM.TextAlign = CType(resources.GetObject("LBL_ACRONYM.TextAlign"), System.Drawing.ContentAlignment)
        Me.LBL_ACRONYM.Visible = CType(resources.GetObject("LBL_ACRONYM.Visible"), Boolean)
        '
        'TBX_ACRONYM
        '
        Me.TBX_ACRONYM.AccessibleDescription = resources.GetString("TBX_ACRONYM.AccessibleDescription")
        Me.TBX_ACRONYM.AccessibleName = resources.GetString("TBX_ACRONYM.AccessibleName")
        Me.TBX_ACRONYM.Anchor = CType(resources.GetObject("TBX_ACRONYM.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TBX_ACRONYM.AutoSize = CType(resources.GetObject("TBX_ACRONYM.AutoSize"), Boolean)
        Me.TBX_ACRONYM.BackgroundImage = CType(resources.GetObject("TBX_ACRONYM.BackgroundImage"), System.Drawing.Image)
        Me.TBX_ACRONYM.Dock = CType(resources.GetObject("TBX_ACRONYM.Dock"), System.Windows.Forms.DockStyle)
        Me.TBX_ACRONYM.Enabled = CType(resources.GetObject("TBX_ACRONYM.Enabled"), Boolean)
        Me.ErrorProvider.SetError(Me.TBX_ACRONYM, resources.GetString("TBX_ACRONYM.Error"))
        Me.TBX_ACRONYM.Font = CType(resources.GetObject("TBX_ACRONYM.Font"), System.Drawing.Font)
        Me.ErrorProvider.SetIconAlignment(Me.TBX_ACRONYM, CType(resources.GetObject("TBX_ACRONYM.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_ACRONYM, CType(resources.GetObject("TBX_ACRONYM.IconPadding"), Integer))
        Me.TBX_ACRONYM.ImeMode = CType(resources.GetObject("TBX_ACRONYM.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TBX_ACRONYM.Location = CType(resources.GetObject("TBX_ACRONYM.Location"), System.Drawing.Point)
        Me.TBX_ACRONYM.MaxLength = CType(resources.GetObject("TBX_ACRONYM.MaxLength"), Integer)
        Me.TBX_ACRONYM.Multiline = CType(resources.GetObject("TBX_ACRONYM.Multiline"), Boolean)
        Me.TBX_ACRONYM.Name = "TBX_ACRONYM"
        Me.TBX_ACRONYM.PasswordChar = CType(resources.GetObject("TBX_ACRONYM.PasswordChar"), Char)
        Me.TBX_ACRONYM.RightToLeft = CType(resources.GetObject("TBX_ACRONYM.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TBX_ACRONYM.ScrollBars = CType(resources.GetObject("TBX_ACRONYM.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.TBX_ACRONYM.Size = CType(resources.GetObject("TBX_ACRONYM.Size"), System.Drawing.Size)
        Me.TBX_ACRONYM.TabIndex = CType(resources.GetObject("TBX_ACRONYM.TabIndex"), Integer)
        Me.TBX_ACRONYM.Text = resources.GetString("TBX_ACRONYM.Text")
        Me.TBX_ACRONYM.TextAlign = CType(resources.GetObject("TBX_ACRONYM.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.TBX_ACRONYM.Visible = CType(resources.GetObject("TBX_ACRONYM.Visible"), Boolean)
        Me.TBX_ACRONYM.WordWrap = CType(resources.GetObject("TBX_ACRONYM.WordWrap"), Boolean)
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        Me.ErrorProvider.Icon = CType(resources.GetObject("ErrorProvider.Icon"), System.Drawing.Icon)
        '
        'FRM_Incoterm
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
        Me.Controls.Add(Me.BTN_CANCEL)
        Me.Controls.Add(Me.BTN_OK)
        Me.Controls.Add(Me.TBX_DESCRIPTION)
        Me.Controls.Add(Me.TBX_ACRONYM)
        Me.Controls.Add(Me.LBL_DESCRIPTION)
        Me.Controls.Add(Me.LBL_ACRONYM)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.MinimizeBox = False
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "FRM_Incoterm"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.ResumeLayout(False)

    End Sub

End Class
