<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_SynchroAvecModifFour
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

    Friend WithEvents TBX_Avertissement As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BTN_Chx1 As System.Windows.Forms.RadioButton

    Friend WithEvents BTN_Chx2 As System.Windows.Forms.RadioButton
    Friend WithEvents BTN_OK As System.Windows.Forms.Button
    Friend WithEvents BTN_Cancel As System.Windows.Forms.Button
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FRM_SynchroAvecModifFour))
        Me.TBX_Avertissement = New System.Windows.Forms.TextBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.BTN_Chx1 = New System.Windows.Forms.RadioButton
        Me.BTN_Chx2 = New System.Windows.Forms.RadioButton
        Me.BTN_OK = New System.Windows.Forms.Button
        Me.BTN_Cancel = New System.Windows.Forms.Button
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TBX_Avertissement
        '
        Me.TBX_Avertissement.AccessibleDescription = resources.GetString("TBX_Avertissement.AccessibleDescription")
        Me.TBX_Avertissement.AccessibleName = resources.GetString("TBX_Avertissement.AccessibleName")
        Me.TBX_Avertissement.Anchor = CType(resources.GetObject("TBX_Avertissement.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TBX_Avertissement.AutoSize = CType(resources.GetObject("TBX_Avertissement.AutoSize"), Boolean)
        Me.TBX_Avertissement.BackgroundImage = CType(resources.GetObject("TBX_Avertissement.BackgroundImage"), System.Drawing.Image)
        Me.TBX_Avertissement.Dock = CType(resources.GetObject("TBX_Avertissement.Dock"), System.Windows.Forms.DockStyle)
        Me.TBX_Avertissement.Enabled = CType(resources.GetObject("TBX_Avertissement.Enabled"), Boolean)
        Me.TBX_Avertissement.Font = CType(resources.GetObject("TBX_Avertissement.Font"), System.Drawing.Font)
        Me.TBX_Avertissement.ImeMode = CType(resources.GetObject("TBX_Avertissement.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TBX_Avertissement.Location = CType(resources.GetObject("TBX_Avertissement.Location"), System.Drawing.Point)
        Me.TBX_Avertissement.MaxLength = CType(resources.GetObject("TBX_Avertissement.MaxLength"), Integer)
        Me.TBX_Avertissement.Multiline = CType(resources.GetObject("TBX_Avertissement.Multiline"), Boolean)
        Me.TBX_Avertissement.Name = "TBX_Avertissement"
        Me.TBX_Avertissement.PasswordChar = CType(resources.GetObject("TBX_Avertissement.PasswordChar"), Char)
        Me.TBX_Avertissement.ReadOnly = True
        Me.TBX_Avertissement.RightToLeft = CType(resources.GetObject("TBX_Avertissement.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TBX_Avertissement.ScrollBars = CType(resources.GetObject("TBX_Avertissement.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.TBX_Avertissement.Size = CType(resources.GetObject("TBX_Avertissement.Size"), System.Drawing.Size)
        Me.TBX_Avertissement.TabIndex = CType(resources.GetObject("TBX_Avertissement.TabIndex"), Integer)
        Me.TBX_Avertissement.Text = resources.GetString("TBX_Avertissement.Text")
        Me.TBX_Avertissement.TextAlign = CType(resources.GetObject("TBX_Avertissement.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.TBX_Avertissement.Visible = CType(resources.GetObject("TBX_Avertissement.Visible"), Boolean)
        Me.TBX_Avertissement.WordWrap = CType(resources.GetObject("TBX_Avertissement.WordWrap"), Boolean)
        '
        'PictureBox2
        '
        Me.PictureBox2.AccessibleDescription = resources.GetString("PictureBox2.AccessibleDescription")
        Me.PictureBox2.AccessibleName = resources.GetString("PictureBox2.AccessibleName")
        Me.PictureBox2.Anchor = CType(resources.GetObject("PictureBox2.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.Dock = CType(resources.GetObject("PictureBox2.Dock"), System.Windows.Forms.DockStyle)
        Me.PictureBox2.Enabled = CType(resources.GetObject("PictureBox2.Enabled"), Boolean)
        Me.PictureBox2.Font = CType(resources.GetObject("PictureBox2.Font"), System.Drawing.Font)
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.ImeMode = CType(resources.GetObject("PictureBox2.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PictureBox2.Location = CType(resources.GetObject("PictureBox2.Location"), System.Drawing.Point)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.RightToLeft = CType(resources.GetObject("PictureBox2.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PictureBox2.Size = CType(resources.GetObject("PictureBox2.Size"), System.Drawing.Size)
        Me.PictureBox2.SizeMode = CType(resources.GetObject("PictureBox2.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PictureBox2.TabIndex = CType(resources.GetObject("PictureBox2.TabIndex"), Integer)
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Text = resources.GetString("PictureBox2.Text")
        Me.PictureBox2.Visible = CType(resources.GetObject("PictureBox2.Visible"), Boolean)
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleDescription = resources.GetString("PictureBox1.AccessibleDescription")
        Me.PictureBox1.AccessibleName = resources.GetString("PictureBox1.AccessibleName")
        Me.PictureBox1.Anchor = CType(resources.GetObject("PictureBox1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.Dock = CType(resources.GetObject("PictureBox1.Dock"), System.Windows.Forms.DockStyle)
        Me.PictureBox1.Enabled = CType(resources.GetObject("PictureBox1.Enabled"), Boolean)
        Me.PictureBox1.Font = CType(resources.GetObject("PictureBox1.Font"), System.Drawing.Font)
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
        Me.Panel2.Controls.Add(Me.BTN_Chx1)
        Me.Panel2.Controls.Add(Me.BTN_Chx2)
        Me.Panel2.Dock = CType(resources.GetObject("Panel2.Dock"), System.Windows.Forms.DockStyle)
        Me.Panel2.Enabled = CType(resources.GetObject("Panel2.Enabled"), Boolean)
        Me.Panel2.Font = CType(resources.GetObject("Panel2.Font"), System.Drawing.Font)
        Me.Panel2.ImeMode = CType(resources.GetObject("Panel2.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Panel2.Location = CType(resources.GetObject("Panel2.Location"), System.Drawing.Point)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.RightToLeft = CType(resources.GetObject("Panel2.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Panel2.Size = CType(resources.GetObject("Panel2.Size"), System.Drawing.Size)
        Me.Panel2.TabIndex = CType(resources.GetObject("Panel2.TabIndex"), Integer)
        Me.Panel2.Text = resources.GetString("Panel2.Text")
        Me.Panel2.Visible = CType(resources.GetObject("Panel2.Visible"), Boolean)
        '
        'BTN_Chx1
        '
        Me.BTN_Chx1.AccessibleDescription = resources.GetString("BTN_Chx1.AccessibleDescription")
        Me.BTN_Chx1.AccessibleName = resources.GetString("BTN_Chx1.AccessibleName")
        Me.BTN_Chx1.Anchor = CType(resources.GetObject("BTN_Chx1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.BTN_Chx1.Appearance = CType(resources.GetObject("BTN_Chx1.Appearance"), System.Windows.Forms.Appearance)
        Me.BTN_Chx1.BackgroundImage = CType(resources.GetObject("BTN_Chx1.BackgroundImage"), System.Drawing.Image)
        Me.BTN_Chx1.CheckAlign = CType(resources.GetObject("BTN_Chx1.CheckAlign"), System.Drawing.ContentAlignment)
        Me.BTN_Chx1.Dock = CType(resources.GetObject("BTN_Chx1.Dock"), System.Windows.Forms.DockStyle)
        Me.BTN_Chx1.Enabled = CType(resources.GetObject("BTN_Chx1.Enabled"), Boolean)
        Me.BTN_Chx1.FlatStyle = CType(resources.GetObject("BTN_Chx1.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.BTN_Chx1.Font = CType(resources.GetObject("BTN_Chx1.Font"), System.Drawing.Font)
        Me.BTN_Chx1.Image = CType(resources.GetObject("BTN_Chx1.Image"), System.Drawing.Image)
        Me.BTN_Chx1.ImageAlign = CType(resources.GetObject("BTN_Chx1.ImageAlign"), System.Drawing.ContentAlignment)
        Me.BTN_Chx1.ImageIndex = CType(resources.GetObject("BTN_Chx1.ImageIndex"), Integer)
        Me.BTN_Chx1.ImeMode = CType(resources.GetObject("BTN_Chx1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.BTN_Chx1.Location = CType(resources.GetObject("BTN_Chx1.Location"), System.Drawing.Point)
        Me.BTN_Chx1.Name = "BTN_Chx1"
        Me.BTN_Chx1.RightToLeft = CType(resources.GetObject("BTN_Chx1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.BTN_Chx1.Size = CType(resources.GetObject("BTN_Chx1.Size"), System.Drawing.Size)
        Me.BTN_Chx1.TabIndex = CType(resources.GetObject("BTN_Chx1.TabIndex"), Integer)
        Me.BTN_Chx1.Text = resources.GetString("BTN_Chx1.Text")
        Me.BTN_Chx1.TextAlign = CType(resources.GetObject("BTN_Chx1.TextAlign"), System.Drawing.ContentAlignment)
        Me.BTN_Chx1.Visible = CType(resources.GetObject("BTN_Chx1.Visible"), Boolean)
        '
        'BTN_Chx2
        '
        Me.BTN_Chx2.AccessibleDescription = resources.GetString("BTN_Chx2.AccessibleDescription")
        Me.BTN_Chx2.AccessibleName = resources.GetString("BTN_Chx2.AccessibleName")
        Me.BTN_Chx2.Anchor = CType(resources.GetObject("BTN_Chx2.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.BTN_Chx2.Appearance = CType(resources.GetObject("BTN_Chx2.Appearance"), System.Windows.Forms.Appearance)
        Me.BTN_Chx2.BackgroundImage = CType(resources.GetObject("BTN_Chx2.BackgroundImage"), System.Drawing.Image)
        Me.BTN_Chx2.CheckAlign = CType(resources.GetObject("BTN_Chx2.CheckAlign"), System.Drawing.ContentAlignment)
        Me.BTN_Chx2.Dock = CType(resources.GetObject("BTN_Chx2.Dock"), System.Windows.Forms.DockStyle)
        Me.BTN_Chx2.Enabled = CType(resources.GetObject("BTN_Chx2.Enabled"), Boolean)
        Me.BTN_Chx2.FlatStyle = CType(resources.GetObject("BTN_Chx2.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.BTN_Chx2.Font = CType(resources.GetObject("BTN_Chx2.Font"), System.Drawing.Font)
        Me.BTN_Chx2.Image = CType(resources.GetObject("BTN_Chx2.Image"), System.Drawing.Image)
        Me.BTN_Chx2.ImageAlign = CType(resources.GetObject("BTN_Chx2.ImageAlign"), System.Drawing.ContentAlignment)
        Me.BTN_Chx2.ImageIndex = CType(resources.GetObject("BTN_Chx2.ImageIndex"), Integer)
        Me.BTN_Chx2.ImeMode = CType(resources.GetObject("BTN_Chx2.ImeMode"), System.Windows.Forms.ImeMode)
        Me.BTN_Chx2.Location = CType(resources.GetObject("BTN_Chx2.Location"), System.Drawing.Point)
        Me.BTN_Chx2.Name = "BTN_Chx2"
        Me.BTN_Chx2.RightToLeft = CType(resources.GetObject("BTN_Chx2.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.BTN_Chx2.Size = CType(resources.GetObject("BTN_Chx2.Size"), System.Drawing.Size)
        Me.BTN_Chx2.TabIndex = CType(resources.GetObject("BTN_Chx2.TabIndex"), Integer)
        Me.BTN_Chx2.Text = resources.GetString("BTN_Chx2.Text")
        Me.BTN_Chx2.TextAlign = CType(resources.GetObject("BTN_Chx2.TextAlign"), System.Drawing.ContentAlignment)
        Me.BTN_Chx2.Visible = CType(resources.GetObject("BTN_Chx2.Visible"), Boolean)
        '
        'BTN_OK
        '
        Me.BTN_OK.AccessibleDescription = resources.GetString("BTN_OK.AccessibleDescription")
        Me.BTN_OK.AccessibleName = resources.GetString("BTN_OK.AccessibleName")
        Me.BTN_OK.Anchor = CType(resources.GetObject("BTN_OK.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.BTN_OK.BackgroundImage = CType(resources.GetObject("BTN_OK.BackgroundImage"), System.Drawing.Image)
        Me.BTN_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BTN_OK.Dock = CType(resources.GetObject("BTN_OK.Dock"), System.Windows.Forms.DockStyle)
        Me.BTN_OK.Enabled = CType(resources.GetObject("BTN_OK.Enabled"), Boolean)
        Me.BTN_OK.FlatStyle = CType(resources.GetObject("BTN_OK.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.BTN_OK.Font = CType(resources.GetObject("BTN_OK.Font"), System.Drawing.Font)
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
        'BTN_Cancel
        '
        Me.BTN_Cancel.AccessibleDescription = resources.GetString("BTN_Cancel.AccessibleDescription")
        Me.BTN_Cancel.AccessibleName = resources.GetString("BTN_Cancel.AccessibleName")
        Me.BTN_Cancel.Anchor = CType(resources.GetObject("BTN_Cancel.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.BTN_Cancel.BackgroundImage = CType(resources.GetObject("BTN_Cancel.BackgroundImage"), System.Drawing.Image)
        Me.BTN_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTN_Cancel.Dock = CType(resources.GetObject("BTN_Cancel.Dock"), System.Windows.Forms.DockStyle)
        Me.BTN_Cancel.Enabled = CType(resources.GetObject("BTN_Cancel.Enabled"), Boolean)
        Me.BTN_Cancel.FlatStyle = CType(resources.GetObject("BTN_Cancel.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.BTN_Cancel.Font = CType(resources.GetObject("BTN_Cancel.Font"), System.Drawing.Font)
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
        'FRM_SynchroAvecModifFour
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
        Me.Controls.Add(Me.TBX_Avertissement)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.BTN_OK)
        Me.Controls.Add(Me.BTN_Cancel)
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
        Me.Name = "FRM_SynchroAvecModifFour"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
