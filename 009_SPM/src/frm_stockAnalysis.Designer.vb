<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_stockAnalysis
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_stockAnalysis))
        Me.grid = New System.Windows.Forms.DataGridView
        Me.ctx = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctx_viewpn = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ctx_avail = New System.Windows.Forms.ToolStripMenuItem
        Me.ctx_notAvail = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ctx_pictures = New System.Windows.Forms.ToolStripMenuItem
        Me.ctx_entry = New System.Windows.Forms.ToolStripMenuItem
        Me.BTN_EXECUTEREQUEST = New System.Windows.Forms.Button
        Me.BTN_EXPORTEXCEL = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbx_outlet = New System.Windows.Forms.ComboBox
        Me.cbx_store = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbx_PN = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cbx_cond = New System.Windows.Forms.ComboBox
        Me.Bind_Cond = New System.Windows.Forms.BindingSource(Me.components)
        Me.chk_cond = New System.Windows.Forms.CheckBox
        Me.tbx_sn = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.tbx_bn = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.tbx_in = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.dtp_debut = New System.Windows.Forms.DateTimePicker
        Me.dtp_fin = New System.Windows.Forms.DateTimePicker
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.clb_status = New System.Windows.Forms.CheckedListBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.chk_status = New System.Windows.Forms.CheckBox
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.nbline = New System.Windows.Forms.ToolStripStatusLabel
        Me.btn_obso = New System.Windows.Forms.Button
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctx.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_Cond, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grid
        '
        Me.grid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid.ContextMenuStrip = Me.ctx
        Me.grid.Location = New System.Drawing.Point(12, 177)
        Me.grid.Name = "grid"
        Me.grid.Size = New System.Drawing.Size(751, 295)
        Me.grid.TabIndex = 0
        '
        'ctx
        '
        Me.ctx.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_entry, Me.ctx_viewpn, Me.ToolStripSeparator1, Me.ctx_avail, Me.ctx_notAvail, Me.ToolStripSeparator2, Me.ctx_pictures})
        Me.ctx.Name = "ctx"
        Me.ctx.Size = New System.Drawing.Size(164, 148)
        '
        'ctx_viewpn
        '
        Me.ctx_viewpn.Image = My.Resources.Resources.PN_VIEW
        Me.ctx_viewpn.Name = "ctx_viewpn"
        Me.ctx_viewpn.Size = New System.Drawing.Size(163, 22)
        Me.ctx_viewpn.Text = "View PN"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(160, 6)
        '
        'ctx_avail
        '
        Me.ctx_avail.Name = "ctx_avail"
        Me.ctx_avail.Size = New System.Drawing.Size(163, 22)
        Me.ctx_avail.Text = "Available for sale"
        '
        'ctx_notAvail
        '
        Me.ctx_notAvail.Name = "ctx_notAvail"
        Me.ctx_notAvail.Size = New System.Drawing.Size(163, 22)
        Me.ctx_notAvail.Text = "Not for sale"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(160, 6)
        '
        'ctx_pictures
        '
        Me.ctx_pictures.Image = My.Resources.Resources.camera_128
        Me.ctx_pictures.Name = "ctx_pictures"
        Me.ctx_pictures.Size = New System.Drawing.Size(163, 22)
        Me.ctx_pictures.Text = "Pictures"
        '
        'ctx_entry
        '
        Me.ctx_entry.Image = My.Resources.Resources.lego_piece_48
        Me.ctx_entry.Name = "ctx_entry"
        Me.ctx_entry.Size = New System.Drawing.Size(163, 22)
        Me.ctx_entry.Text = "View item"
        '
        'BTN_EXECUTEREQUEST
        '
        Me.BTN_EXECUTEREQUEST.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTN_EXECUTEREQUEST.Image = My.Resources.Resources.Refresh_small
        Me.BTN_EXECUTEREQUEST.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_EXECUTEREQUEST.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BTN_EXECUTEREQUEST.Location = New System.Drawing.Point(643, 12)
        Me.BTN_EXECUTEREQUEST.Name = "BTN_EXECUTEREQUEST"
        Me.BTN_EXECUTEREQUEST.Size = New System.Drawing.Size(120, 24)
        Me.BTN_EXECUTEREQUEST.TabIndex = 4
        Me.BTN_EXECUTEREQUEST.Text = "Extract"
        '
        'BTN_EXPORTEXCEL
        '
        Me.BTN_EXPORTEXCEL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTN_EXPORTEXCEL.Image = CType(resources.GetObject("BTN_EXPORTEXCEL.Image"), System.Drawing.Image)
        Me.BTN_EXPORTEXCEL.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_EXPORTEXCEL.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BTN_EXPORTEXCEL.Location = New System.Drawing.Point(643, 42)
        Me.BTN_EXPORTEXCEL.Name = "BTN_EXPORTEXCEL"
        Me.BTN_EXPORTEXCEL.Size = New System.Drawing.Size(120, 24)
        Me.BTN_EXPORTEXCEL.TabIndex = 3
        Me.BTN_EXPORTEXCEL.Text = "Export to Excel"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.database_1_zoom_48
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(65, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Outlet"
        '
        'cbx_outlet
        '
        Me.cbx_outlet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_outlet.FormattingEnabled = True
        Me.cbx_outlet.Location = New System.Drawing.Point(115, 12)
        Me.cbx_outlet.Name = "cbx_outlet"
        Me.cbx_outlet.Size = New System.Drawing.Size(179, 21)
        Me.cbx_outlet.TabIndex = 7
        '
        'cbx_store
        '
        Me.cbx_store.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_store.FormattingEnabled = True
        Me.cbx_store.Location = New System.Drawing.Point(115, 39)
        Me.cbx_store.Name = "cbx_store"
        Me.cbx_store.Size = New System.Drawing.Size(179, 21)
        Me.cbx_store.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(65, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Store"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(65, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "PN"
        '
        'tbx_PN
        '
        Me.tbx_PN.Location = New System.Drawing.Point(115, 66)
        Me.tbx_PN.Name = "tbx_PN"
        Me.tbx_PN.Size = New System.Drawing.Size(179, 20)
        Me.tbx_PN.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(314, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Condition"
        '
        'cbx_cond
        '
        Me.cbx_cond.DataSource = Me.Bind_Cond
        Me.cbx_cond.DisplayMember = "libelle"
        Me.cbx_cond.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_cond.Enabled = False
        Me.cbx_cond.FormattingEnabled = True
        Me.cbx_cond.Location = New System.Drawing.Point(405, 12)
        Me.cbx_cond.Name = "cbx_cond"
        Me.cbx_cond.Size = New System.Drawing.Size(121, 21)
        Me.cbx_cond.TabIndex = 13
        Me.cbx_cond.ValueMember = "id"
        '
        'Bind_Cond
        '
        Me.Bind_Cond.DataMember = "Conditions"
        '
        'chk_cond
        '
        Me.chk_cond.AutoSize = True
        Me.chk_cond.Location = New System.Drawing.Point(384, 15)
        Me.chk_cond.Name = "chk_cond"
        Me.chk_cond.Size = New System.Drawing.Size(15, 14)
        Me.chk_cond.TabIndex = 14
        Me.chk_cond.UseVisualStyleBackColor = True
        '
        'tbx_sn
        '
        Me.tbx_sn.Location = New System.Drawing.Point(115, 92)
        Me.tbx_sn.Name = "tbx_sn"
        Me.tbx_sn.Size = New System.Drawing.Size(179, 20)
        Me.tbx_sn.TabIndex = 16
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(65, 95)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "SN"
        '
        'tbx_bn
        '
        Me.tbx_bn.Location = New System.Drawing.Point(115, 118)
        Me.tbx_bn.Name = "tbx_bn"
        Me.tbx_bn.Size = New System.Drawing.Size(179, 20)
        Me.tbx_bn.TabIndex = 18
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(65, 121)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(22, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "BN"
        '
        'tbx_in
        '
        Me.tbx_in.Location = New System.Drawing.Point(115, 144)
        Me.tbx_in.Name = "tbx_in"
        Me.tbx_in.Size = New System.Drawing.Size(179, 20)
        Me.tbx_in.TabIndex = 20
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(65, 147)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(18, 13)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "IN"
        '
        'dtp_debut
        '
        Me.dtp_debut.Checked = False
        Me.dtp_debut.Location = New System.Drawing.Point(405, 40)
        Me.dtp_debut.Name = "dtp_debut"
        Me.dtp_debut.ShowCheckBox = True
        Me.dtp_debut.Size = New System.Drawing.Size(202, 20)
        Me.dtp_debut.TabIndex = 21
        '
        'dtp_fin
        '
        Me.dtp_fin.Checked = False
        Me.dtp_fin.Location = New System.Drawing.Point(405, 66)
        Me.dtp_fin.Name = "dtp_fin"
        Me.dtp_fin.ShowCheckBox = True
        Me.dtp_fin.Size = New System.Drawing.Size(202, 20)
        Me.dtp_fin.TabIndex = 22
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(314, 46)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 13)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "From"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(314, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(20, 13)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "To"
        '
        'clb_status
        '
        Me.clb_status.CheckOnClick = True
        Me.clb_status.Enabled = False
        Me.clb_status.FormattingEnabled = True
        Me.clb_status.Items.AddRange(New Object() {"Not available", "Not for sale", "Sold out", "Reserved", "Available"})
        Me.clb_status.Location = New System.Drawing.Point(405, 92)
        Me.clb_status.Name = "clb_status"
        Me.clb_status.Size = New System.Drawing.Size(202, 79)
        Me.clb_status.TabIndex = 25
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(314, 95)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(37, 13)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Status"
        '
        'chk_status
        '
        Me.chk_status.AutoSize = True
        Me.chk_status.Location = New System.Drawing.Point(384, 95)
        Me.chk_status.Name = "chk_status"
        Me.chk_status.Size = New System.Drawing.Size(15, 14)
        Me.chk_status.TabIndex = 27
        Me.chk_status.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.nbline})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 475)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(775, 22)
        Me.StatusStrip1.TabIndex = 28
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(49, 17)
        Me.ToolStripStatusLabel1.Text = "   Lines :"
        '
        'nbline
        '
        Me.nbline.Name = "nbline"
        Me.nbline.Size = New System.Drawing.Size(13, 17)
        Me.nbline.Text = "0"
        '
        'btn_obso
        '
        Me.btn_obso.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_obso.BackColor = System.Drawing.SystemColors.Control
        Me.btn_obso.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_obso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btn_obso.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_obso.Location = New System.Drawing.Point(175, 236)
        Me.btn_obso.Name = "btn_obso"
        Me.btn_obso.Size = New System.Drawing.Size(424, 24)
        Me.btn_obso.TabIndex = 29
        Me.btn_obso.TabStop = False
        Me.btn_obso.Text = "Data are obsolete. Please click here to refresh..."
        Me.btn_obso.UseVisualStyleBackColor = False
        '
        'frm_stockAnalysis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(775, 497)
        Me.Controls.Add(Me.btn_obso)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.chk_status)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.clb_status)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.dtp_fin)
        Me.Controls.Add(Me.dtp_debut)
        Me.Controls.Add(Me.tbx_in)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.tbx_bn)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tbx_sn)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.chk_cond)
        Me.Controls.Add(Me.cbx_cond)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tbx_PN)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cbx_store)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cbx_outlet)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.BTN_EXECUTEREQUEST)
        Me.Controls.Add(Me.BTN_EXPORTEXCEL)
        Me.Controls.Add(Me.grid)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_stockAnalysis"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stock analysis"
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctx.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_Cond, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grid As System.Windows.Forms.DataGridView
    Friend WithEvents BTN_EXECUTEREQUEST As System.Windows.Forms.Button
    Friend WithEvents BTN_EXPORTEXCEL As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbx_outlet As System.Windows.Forms.ComboBox
    Friend WithEvents cbx_store As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbx_PN As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbx_cond As System.Windows.Forms.ComboBox
    Friend WithEvents Bind_Cond As System.Windows.Forms.BindingSource
    Friend WithEvents chk_cond As System.Windows.Forms.CheckBox
    Friend WithEvents tbx_sn As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbx_bn As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbx_in As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dtp_debut As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtp_fin As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents clb_status As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chk_status As System.Windows.Forms.CheckBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents nbline As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ctx As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctx_viewpn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctx_avail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_notAvail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_obso As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctx_pictures As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents ctx_entry As System.Windows.Forms.ToolStripMenuItem
End Class
