Namespace CacheTools.Tiers
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DLG_TiersSelector
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BTN_Cancel As System.Windows.Forms.Button
    Friend WithEvents BTN_OK As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tbx_Tiers As SPM_Core.CacheTools.Tiers.TextBoxTiers
    Friend WithEvents Label As System.Windows.Forms.Label
    Friend WithEvents Img_Customer As System.Windows.Forms.PictureBox
    Friend WithEvents Img_Vendor As System.Windows.Forms.PictureBox
    Friend WithEvents Img_Manufacturer As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(DLG_TiersSelector))
        Me.BTN_Cancel = New System.Windows.Forms.Button
        Me.BTN_OK = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label = New System.Windows.Forms.Label
        Me.tbx_Tiers = New SPM_Core.CacheTools.Tiers.TextBoxTiers
        Me.Img_Customer = New System.Windows.Forms.PictureBox
        Me.Img_Vendor = New System.Windows.Forms.PictureBox
        Me.Img_Manufacturer = New System.Windows.Forms.PictureBox
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'BTN_Cancel
        '
        Me.BTN_Cancel.AccessibleDescription = resources.GetString("BTN_Cancel.AccessibleDescription")
        Me.BTN_Cancel.AccessibleName = resources.GetString("BTN_Cancel.AccessibleName")
        Me.BTN_Cancel.Anchor = CType(resources.GetObject("BTN_Cancel.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.BTN_Cancel.BackgroundImage = CType(resources.GetObject("BTN_Cancel.BackgroundImage"), System.Drawing.Image)
        Me.BTN_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTN_Cancel.Dock = CType(resources.GetObject("BTN_Cancel.Dock"), System.Windows.Forms.DockStyle)
        Me.BTN_Cancel.Enabled = CType(resources.GetObject("BTN_Cancel.Enabled"), Boolean)
        Me.ErrorProvider1.SetError(Me.BTN_Cancel, resources.GetString("BTN_Cancel.Error"))
        Me.BTN_Cancel.FlatStyle = CType(resources.GetObject("BTN_Cancel.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.BTN_Cancel.Font = CType(resources.GetObject("BTN_Cancel.Font"), System.Drawing.Font)
        Me.ErrorProvider1.SetIconAlignment(Me.BTN_Cancel, CType(resources.GetObject("BTN_Cancel.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.BTN_Cancel, CType(resources.GetObject("BTN_Cancel.IconPadding"), Integer))
        Me.BTN_Cancel.Image = CType(resources.GetObject("BTN_Cancel.Image"), System.Drawing.Image)
        Me.BTN_Cancel.ImageAlign = CType(resources.GetObject("BTN_Cancel.ImageAlign"), System.Drawing.ContentAlignment)
        Me.BTN_Cancel.ImageIndex = CType(resources.GetObject("BTN_Cancel.ImageIndex"), Integer)
        Me.BTN_Cancel.ImeMode = CType(resources.GetObject("BTN_Cancel.ImeMode"), System.Windows.Forms.ImeMode)
        Me.BTN_Cancel.Location = CType(resources.GetObject("BTN_Cancel.Location"), System.Drawing.Point)
        Me.BTN_Cancel.Name = "BTN_Cancel"
        Me.BTN_Cancel.RightToLeft = CType(resources.GetObject("BTN_Cancel.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.BTN_Cancel.Size = CType(resources.GetObject("BTN_Cancel.Size"), System.Drawing.Size)
        Me.BTN_Cancel.TabIndex = CType(resources.GetObject("BTN_Cancel.TabIndex"), Integer)
        Me.BTN_Cancel.Text = resources.GetString("BTN_Cancel.Text")
        Me.BTN_Cancel.TextAlign = CType(resources.GetObject("BTN_Cancel.TextAlign"), System.Drawing.ContentAlignment)
        Me.BTN_Cancel.Visible = CType(resources.GetObject("BTN_Cancel.Visible"), Boolean)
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
        'Panel2
        '
        Me.Panel2.AccessibleDescription = resources.GetString("Panel2.AccessibleDescription")
        Me.Panel2.AccessibleName = resources.GetString("Panel2.AccessibleName")
        Me.Panel2.Anchor = CType(resources.GetObject("Panel2.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Panel2.AutoScroll = CType(resources.GetObject("Panel2.AutoScroll"), Boolean)
        Me.Panel2.AutoScrollMargin = CType(resources.GetObject("Panel2.AutoScrollMargin"), System.Drawing.Size)
        Me.Panel2.AutoScrollMinSize = CType(resources.GetObject("Panel2.AutoScrollMinSize"), System.Drawing.Size)
        Me.Panel2.BackColor = System.Drawing.Color.LightGray
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Label)
        Me.Panel2.Controls.Add(Me.tbx_Tiers)
        Me.Panel2.Dock = CType(resources.GetObject("Panel2.Dock"), System.Windows.Forms.DockStyle)
        Me.Panel2.Enabled = CType(resources.GetObject("Panel2.Enabled"), Boolean)
        Me.ErrorProvider1.SetError(Me.Panel2, resources.GetString("Panel2.Error"))
        Me.Panel2.Font = CType(resources.GetObject("Panel2.Font"), System.Drawing.Font)
        Me.ErrorProvider1.SetIconAlignment(Me.Panel2, CType(resources.GetObject("Panel2.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Panel2, CType(resources.GetObject("Panel2.IconPadding"), Integer))
        Me.Panel2.ImeMode = CType(resources.GetObject("Panel2.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Panel2.Location = CType(resources.GetObject("Panel2.Location"), System.Drawing.Point)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.RightToLeft = CType(resources.GetObject("Panel2.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Panel2.Size = CType(resources.GetObject("Panel2.Size"), System.Drawing.Size)
        Me.Panel2.TabIndex = CType(resources.GetObject("Panel2.TabIndex"), Integer)
        Me.Panel2.Text = resources.GetString("Panel2.Text")
        Me.Panel2.Visible = CType(resources.GetObject("Panel2.Visible"), Boolean)
        '
        'Label
        '
        Me.Label.AccessibleDescription = resources.GetString("Label.AccessibleDescription")
        Me.Label.AccessibleName = resources.GetString("Label.AccessibleName")
        Me.Label.Anchor = CType(resources.GetObject("Label.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label.AutoSize = CType(resources.GetObject("Label.AutoSize"), Boolean)
        Me.Label.Dock = CType(resources.GetObject("Label.Dock"), System.Windows.Forms.DockStyle)
        Me.Label.Enabled = CType(resources.GetObject("Label.Enabled"), Boolean)
        Me.ErrorProvider1.SetError(Me.Label, resources.GetString("Label.Error"))
        Me.Label.Font = CType(resources.GetObject("Label.Font"), System.Drawing.Font)
        Me.ErrorProvider1.SetIconAlignment(Me.Label, CType(resources.GetObject("Label.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Label, CType(resources.GetObject("Label.IconPadding"), Integer))
        Me.Label.Image = CType(resources.GetObject("Label.Image"), System.Drawing.Image)
        Me.Label.ImageAlign = CType(resources.GetObject("Label.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label.ImageIndex = CType(resources.GetObject("Label.ImageIndex"), Integer)
        Me.Label.ImeMode = CType(resources.GetObject("Label.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label.Location = CType(resources.GetObject("Label.Location"), System.Drawing.Point)
        Me.Label.Name = "Label"
        Me.Label.RightToLeft = CType(resources.GetObject("Label.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label.Size = CType(resources.GetObject("Label.Size"), System.Drawing.Size)
        Me.Label.TabIndex = CType(resources.GetObject("Label.TabIndex"), Integer)
        Me.Label.Text = resources.GetString("Label.Text")
        Me.Label.TextAlign = CType(resources.GetObject("Label.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label.Visible = CType(resources.GetObject("Label.Visible"), Boolean)
        '
        'tbx_Tiers
        '
        Me.tbx_Tiers.AccessibleDescription = resources.GetString("tbx_Tiers.AccessibleDescription")
        Me.tbx_Tiers.AccessibleName = resources.GetString("tbx_Tiers.AccessibleName")
        Me.tbx_Tiers.Anchor = CType(resources.GetObject("tbx_Tiers.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.tbx_Tiers.AutoSize = CType(resources.GetObject("tbx_Tiers.AutoSize"), Boolean)
        Me.tbx_Tiers.BackgroundImage = CType(resources.GetObject("tbx_Tiers.BackgroundImage"), System.Drawing.Image)
        Me.tbx_Tiers.Dock = CType(resources.GetObject("tbx_Tiers.Dock"), System.Windows.Forms.DockStyle)
        Me.tbx_Tiers.Enabled = CType(resources.GetObject("tbx_Tiers.Enabled"), Boolean)
        Me.ErrorProvider1.SetError(Me.tbx_Tiers, resources.GetString("tbx_Tiers.Error"))
        Me.tbx_Tiers.Font = CType(resources.GetObject("tbx_Tiers.Font"), System.Drawing.Font)
        Me.ErrorProvider1.SetIconAlignment(Me.tbx_Tiers, CType(resources.GetObject("tbx_Tiers.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.tbx_Tiers, CType(resources.GetObject("tbx_Tiers.IconPadding"), Integer))
        Me.tbx_Tiers.ImeMode = CType(resources.GetObject("tbx_Tiers.ImeMode"), System.Windows.Forms.ImeMode)
        Me.tbx_Tiers.Location = CType(resources.GetObject("tbx_Tiers.Location"), System.Drawing.Point)
        Me.tbx_Tiers.MaxLength = CType(resources.GetObject("tbx_Tiers.MaxLength"), Integer)
        Me.tbx_Tiers.Multiline = CType(resources.GetObject("tbx_Tiers.Multiline"), Boolean)
        Me.tbx_Tiers.Name = "tbx_Tiers"
        Me.tbx_Tiers.PasswordChar = CType(resources.GetObject("tbx_Tiers.PasswordChar"), Char)
        Me.tbx_Tiers.RightToLeft = CType(resources.GetObject("tbx_Tiers.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.tbx_Tiers.ScrollBars = CType(resources.GetObject("tbx_Tiers.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.tbx_Tiers.Size = CType(resources.GetObject("tbx_Tiers.Size"), System.Drawing.Size)
        Me.tbx_Tiers.TabIndex = CType(resources.GetObject("tbx_Tiers.TabIndex"), Integer)
        Me.tbx_Tiers.Text = resources.GetString("tbx_Tiers.Text")
        Me.tbx_Tiers.TextAlign = CType(resources.GetObject("tbx_Tiers.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.tbx_Tiers.TypeDeTiers = TalvoVia.RSCache.typeCacheTiers.Vendor
        Me.tbx_Tiers.Visible = CType(resources.GetObject("tbx_Tiers.Visible"), Boolean)
        Me.tbx_Tiers.WordWrap = CType(resources.GetObject("tbx_Tiers.WordWrap"), Boolean)
        '
        'Img_Customer
        '
        Me.Img_Customer.AccessibleDescription = resources.GetString("Img_Customer.AccessibleDescription")
        Me.Img_Customer.AccessibleName = resources.GetString("Img_Customer.AccessibleName")
        Me.Img_Customer.Anchor = CType(resources.GetObject("Img_Customer.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Img_Customer.BackgroundImage = CType(resources.GetObject("Img_Customer.BackgroundImage"), System.Drawing.Image)
        Me.Img_Customer.Dock = CType(resources.GetObject("Img_Customer.Dock"), System.Windows.Forms.DockStyle)
        Me.Img_Customer.Enabled = CType(resources.GetObject("Img_Customer.Enabled"), Boolean)
        Me.ErrorProvider1.SetError(Me.Img_Customer, resources.GetString("Img_Customer.Error"))
        Me.Img_Customer.Font = CType(resources.GetObject("Img_Customer.Font"), System.Drawing.Font)
        Me.ErrorProvider1.SetIconAlignment(Me.Img_Customer, CType(resources.GetObject("Img_Customer.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Img_Customer, CType(resources.GetObject("Img_Customer.IconPadding"), Integer))
        Me.Img_Customer.Image = CType(resources.GetObject("Img_Customer.Image"), System.Drawing.Image)
        Me.Img_Customer.ImeMode = CType(resources.GetObject("Img_Customer.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Img_Customer.Location = CType(resources.GetObject("Img_Customer.Location"), System.Drawing.Point)
        Me.Img_Customer.Name = "Img_Customer"
        Me.Img_Customer.RightToLeft = CType(resources.GetObject("Img_Customer.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Img_Customer.Size = CType(resources.GetObject("Img_Customer.Size"), System.Drawing.Size)
        Me.Img_Customer.SizeMode = CType(resources.GetObject("Img_Customer.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.Img_Customer.TabIndex = CType(resources.GetObject("Img_Customer.TabIndex"), Integer)
        Me.Img_Customer.TabStop = False
        Me.Img_Customer.Text = resources.GetString("Img_Customer.Text")
        Me.Img_Customer.Visible = CType(resources.GetObject("Img_Customer.Visible"), Boolean)
        '
        'Img_Vendor
        '
        Me.Img_Vendor.AccessibleDescription = resources.GetString("Img_Vendor.AccessibleDescription")
        Me.Img_Vendor.AccessibleName = resources.GetString("Img_Vendor.AccessibleName")
        Me.Img_Vendor.Anchor = CType(resources.GetObject("Img_Vendor.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Img_Vendor.BackgroundImage = CType(resources.GetObject("Img_Vendor.BackgroundImage"), System.Drawing.Image)
        Me.Img_Vendor.Dock = CType(resources.GetObject("Img_Vendor.Dock"), System.Windows.Forms.DockStyle)
        Me.Img_Vendor.Enabled = CType(resources.GetObject("Img_Vendor.Enabled"), Boolean)
        Me.ErrorProvider1.SetError(Me.Img_Vendor, resources.GetString("Img_Vendor.Error"))
        Me.Img_Vendor.Font = CType(resources.GetObject("Img_Vendor.Font"), System.Drawing.Font)
        Me.ErrorProvider1.SetIconAlignment(Me.Img_Vendor, CType(resources.GetObject("Img_Vendor.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Img_Vendor, CType(resources.GetObject("Img_Vendor.IconPadding"), Integer))
        Me.Img_Vendor.Image = CType(resources.GetObject("Img_Vendor.Image"), System.Drawing.Image)
        Me.Img_Vendor.ImeMode = CType(resources.GetObject("Img_Vendor.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Img_Vendor.Location = CType(resources.GetObject("Img_Vendor.Location"), System.Drawing.Point)
        Me.Img_Vendor.Name = "Img_Vendor"
        Me.Img_Vendor.RightToLeft = CType(resources.GetObject("Img_Vendor.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Img_Vendor.Size = CType(resources.GetObject("Img_Vendor.Size"), System.Drawing.Size)
        Me.Img_Vendor.SizeMode = CType(resources.GetObject("Img_Vendor.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.Img_Vendor.TabIndex = CType(resources.GetObject("Img_Vendor.TabIndex"), Integer)
        Me.Img_Vendor.TabStop = False
        Me.Img_Vendor.Text = resources.GetString("Img_Vendor.Text")
        Me.Img_Vendor.Visible = CType(resources.GetObject("Img_Vendor.Visible"), Boolean)
        '
        'Img_Manufacturer
        '
        Me.Img_Manufacturer.AccessibleDescription = resources.GetString("Img_Manufacturer.AccessibleDescription")
        Me.Img_Manufacturer.AccessibleName = resources.GetString("Img_Manufacturer.AccessibleName")
        Me.Img_Manufacturer.Anchor = CType(resources.GetObject("Img_Manufacturer.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Img_Manufacturer.BackgroundImage = CType(resources.GetObject("Img_Manufacturer.BackgroundImage"), System.Drawing.Image)
        Me.Img_Manufacturer.Dock = CType(resources.GetObject("Img_Manufacturer.Dock"), System.Windows.Forms.DockStyle)
        Me.Img_Manufacturer.Enabled = CType(resources.GetObject("Img_Manufacturer.Enabled"), Boolean)
        Me.ErrorProvider1.SetError(Me.Img_Manufacturer, resources.GetString("Img_Manufacturer.Error"))
        Me.Img_Manufacturer.Font = CType(resources.GetObject("Img_Manufacturer.Font"), System.Drawing.Font)
        Me.ErrorProvider1.SetIconAlignment(Me.Img_Manufacturer, CType(resources.GetObject("Img_Manufacturer.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider1.SetIconPadding(Me.Img_Manufacturer, CType(resources.GetObject("Img_Manufacturer.IconPadding"), Integer))
        Me.Img_Manufacturer.Image = CType(resources.GetObject("Img_Manufacturer.Image"), System.Drawing.Image)
        Me.Img_Manufacturer.ImeMode = CType(resources.GetObject("Img_Manufacturer.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Img_Manufacturer.Location = CType(resources.GetObject("Img_Manufacturer.Location"), System.Drawing.Point)
        Me.Img_Manufacturer.Name = "Img_Manufacturer"
        Me.Img_Manufacturer.RightToLeft = CType(resources.GetObject("Img_Manufacturer.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Img_Manufacturer.Size = CType(resources.GetObject("Img_Manufacturer.Size"), System.Drawing.Size)
        Me.Img_Manufacturer.SizeMode = CType(resources.GetObject("Img_Manufacturer.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.Img_Manufacturer.TabIndex = CType(resources.GetObject("Img_Manufacturer.TabIndex"), Integer)
        Me.Img_Manufacturer.TabStop = False
        Me.Img_Manufacturer.Text = resources.GetString("Img_Manufacturer.Text")
        Me.Img_Manufacturer.Visible = CType(resources.GetObject("Img_Manufacturer.Visible"), Boolean)
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        Me.ErrorProvider1.Icon = CType(resources.GetObject("ErrorProvider1.Icon"), System.Drawing.Icon)
        '
        'DLG_TiersSelector
        '
        Me.AcceptButton = Me.BTN_OK
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.CancelButton = Me.BTN_Cancel
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.Img_Manufacturer)
        Me.Controls.Add(Me.Img_Vendor)
        Me.Controls.Add(Me.Img_Customer)
        Me.Controls.Add(Me.BTN_Cancel)
        Me.Controls.Add(Me.BTN_OK)
        Me.Controls.Add(Me.Panel2)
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
        Me.Name = "DLG_TiersSelector"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
