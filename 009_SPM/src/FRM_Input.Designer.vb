<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_Input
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BTN_OK As System.Windows.Forms.Button
    Friend WithEvents BTN_CANCEL As System.Windows.Forms.Button
    Friend WithEvents LBL_LABEL As System.Windows.Forms.Label
    Friend WithEvents TBX_VALEUR As System.Windows.Forms.TextBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form. 
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FRM_Input))
        Me.BTN_OK = New System.Windows.Forms.Button
        Me.BTN_CANCEL = New System.Windows.Forms.Button
        Me.LBL_LABEL = New System.Windows.Forms.Label
        Me.TBX_VALEUR = New System.Windows.Forms.TextBox
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider
        Me.SuspendLayout()
        '
        'BTN_OK
        '
        Me.BTN_OK.AccessibleDescription = resources.GetString("BTN_OK.AccessibleDescription")
        Me.BTN_OK.AccessibleName = resources.GetString("BTN_OK.AccessibleName")
        Me.BTN_OK.Anchor = CType(resources.GetObject("BTN_OK.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.BTN_OK.BackgroundImage = CType(resources.GetObject("BTN_OK.BackgroundImage"), System.Drawing.Image)
        Me.BTN_OK.Dock = CType(resources.GetObject("BTN_OK.Dock"), System.Windows.Forms.DockStyle)
        Me.BTN_OK.Enabled = CType(resources.GetObject("BTN_OK.Enabled"), Boolean)
        Me.ErrorProvider1.SetError(Me.BTN_OK, resources.GetString("BTN_OK.Error"))
        Me.BTN_OK.FlatStyle = CType(resources.GetObject("BTN_OK.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.BTN_OK.Font = CType(resources.GetObject("BTN_OK.Font"), System.Drawing.Font)
        Me.ErrorProvider1.SetIconAlignment(Me.BTN_OK, CType(resources.GetObject("BTN_OK.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.BTN_OK, CType(resources.GetObject("BTN_OK.IconPadding"), Integer))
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
        Me.ErrorProvider1.SetError(Me.BTN_CANCEL, resources.GetString("BTN_CANCEL.Error"))
        Me.BTN_CANCEL.FlatStyle = CType(resources.GetObject("BTN_CANCEL.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.BTN_CANCEL.Font = CType(resources.GetObject("BTN_CANCEL.Font"), System.Drawing.Font)
        Me.ErrorProvider1.SetIconAlignment(Me.BTN_CANCEL, CType(resources.GetObject("BTN_CANCEL.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.BTN_CANCEL, CType(resources.GetObject("BTN_CANCEL.IconPadding"), Integer))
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
        'LBL_LABEL
        '
        Me.LBL_LABEL.AccessibleDescription = resources.GetString("LBL_LABEL.AccessibleDescription")
        Me.LBL_LABEL.AccessibleName = resources.GetString("LBL_LABEL.AccessibleName")
        Me.LBL_LABEL.Anchor = CType(resources.GetObject("LBL_LABEL.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.LBL_LABEL.AutoSize = CType(resources.GetObject("LBL_LABEL.AutoSize"), Boolean)
        Me.LBL_LABEL.Dock = CType(resources.GetObject("LBL_LABEL.Dock"), System.Windows.Forms.DockStyle)
        Me.LBL_LABEL.Enabled = CType(resources.GetObject("LBL_LABEL.Enabled"), Boolean)
        Me.ErrorProvider1.SetError(Me.LBL_LABEL, resources.GetString("LBL_LABEL.Error"))
        Me.LBL_LABEL.Font = CType(resources.GetObject("LBL_LABEL.Font"), System.Drawing.Font)
        Me.ErrorProvider1.SetIconAlignment(Me.LBL_LABEL, CType(resources.GetObject("LBL_LABEL.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.LBL_LABEL, CType(resources.GetObject("LBL_LABEL.IconPadding"), Integer))
        Me.LBL_LABEL.Image = CType(resources.GetObject("LBL_LABEL.Image"), System.Drawing.Image)
        Me.LBL_LABEL.ImageAlign = CType(resources.GetObject("LBL_LABEL.ImageAlign"), System.Drawing.ContentAlignment)
        Me.LBL_LABEL.ImageIndex = CType(resources.GetObject("LBL_LABEL.ImageIndex"), Integer)
        Me.LBL_LABEL.ImeMode = CType(resources.GetObject("LBL_LABEL.ImeMode"), System.Windows.Forms.ImeMode)
        Me.LBL_LABEL.Location = CType(resources.GetObject("LBL_LABEL.Location"), System.Drawing.Point)
        Me.LBL_LABEL.Name = "LBL_LABEL"
        Me.LBL_LABEL.RightToLeft = CType(resources.GetObject("LBL_LABEL.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.LBL_LABEL.Size = CType(resources.GetObject("LBL_LABEL.Size"), System.Drawing.Size)
        Me.LBL_LABEL.TabIndex = CType(resources.GetObject("LBL_LABEL.TabIndex"), Integer)
        Me.LBL_LABEL.Text = resources.GetString("LBL_LABEL.Text")
        Me.LBL_LABEL.TextAlign = CType(resources.GetObject("LBL_LABEL.TextAlign"), System.Drawing.ContentAlignment)
        Me.LBL_LABEL.Visible = CType(resources.GetObject("LBL_LABEL.Visible"), Boolean)
        '
        'TBX_VALEUR
        '
        Me.TBX_VALEUR.AccessibleDescription = resources.GetString("TBX_VALEUR.AccessibleDescription")
        Me.TBX_VALEUR.AccessibleName = resources.GetString("TBX_VALEUR.AccessibleName")
        Me.TBX_VALEUR.Anchor = CType(resources.GetObject("TBX_VALEUR.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TBX_VALEUR.AutoSize = CType(resources.GetObject("TBX_VALEUR.AutoSize"), Boolean)
        Me.TBX_VALEUR.BackgroundImage = CType(resources.GetObject("TBX_VALEUR.BackgroundImage"), System.Drawing.Image)
        Me.TBX_VALEUR.Dock = CType(resources.GetObject("TBX_VALEUR.Dock"), System.Windows.Forms.DockStyle)
        Me.TBX_VALEUR.Enabled = CType(resources.GetObject("TBX_VALEUR.Enabled"), Boolean)
        Me.ErrorProvider1.SetError(Me.TBX_VALEUR, resources.GetString("TBX_VALEUR.Error"))
        Me.TBX_VALEUR.Font = CType(resources.GetObject("TBX_VALEUR.Font"), System.Drawing.Font)
        Me.ErrorProvider1.SetIconAlignment(Me.TBX_VALEUR, CType(resources.GetObject("TBX_VALEUR.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.TBX_VALEUR, CType(resources.GetObject("TBX_VALEUR.IconPadding"), Integer))
        Me.TBX_VALEUR.ImeMode = CType(resources.GetObject("TBX_VALEUR.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TBX_VALEUR.Location = CType(resources.GetObject("TBX_VALEUR.Location"), System.Drawing.Point)
        Me.TBX_VALEUR.MaxLength = CType(resources.GetObject("TBX_VALEUR.MaxLength"), Integer)
        Me.TBX_VALEUR.Multiline = CType(resources.GetObject("TBX_VALEUR.Multiline"), Boolean)
        Me.TBX_VALEUR.Name = "TBX_VALEUR"
        Me.TBX_VALEUR.PasswordChar = CType(resources.GetObject("TBX_VALEUR.PasswordChar"), Char)
        Me.TBX_VALEUR.RightToLeft = CType(resources.GetObject("TBX_VALEUR.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TBX_VALEUR.ScrollBars = CType(resources.GetObject("TBX_VALEUR.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.TBX_VALEUR.Size = CType(resources.GetObject("TBX_VALEUR.Size"), System.Drawing.Size)
        Me.TBX_VALEUR.TabIndex = CType(resources.GetObject("TBX_VALEUR.TabIndex"), Integer)
        Me.TBX_VALEUR.Text = resources.GetString("TBX_VALEUR.Text")
        Me.TBX_VALEUR.TextAlign = CType(resources.GetObject("TBX_VALEUR.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.TBX_VALEUR.Visible = CType(resources.GetObject("TBX_VALEUR.Visible"), Boolean)
        Me.TBX_VALEUR.WordWrap = CType(resources.GetObject("TBX_VALEUR.WordWrap"), Boolean)
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        Me.ErrorProvider1.Icon = CType(resources.GetObject("ErrorProvider1.Icon"), System.Drawing.Icon)
        '
        'FRM_Input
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
        Me.Controls.Add(Me.TBX_VALEUR)
        Me.Controls.Add(Me.LBL_LABEL)
        Me.Controls.Add(Me.BTN_OK)
        Me.Controls.Add(Me.BTN_CANCEL)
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
        Me.Name = "FRM_Input"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.ResumeLayout(False)

    End Sub

End Class
