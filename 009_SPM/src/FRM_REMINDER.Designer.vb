<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_REMINDER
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_REMINDER))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.RB_PURCHASEORDER = New System.Windows.Forms.RadioButton()
        Me.RB_VENDOR = New System.Windows.Forms.RadioButton()
        Me.RB_ALL = New System.Windows.Forms.RadioButton()
        Me.TBX_PO = New System.Windows.Forms.TextBox()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.ctx = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctx_modify = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_po = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_pn = New System.Windows.Forms.ToolStripMenuItem()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cbx_site = New System.Windows.Forms.ComboBox()
        Me.RB_SITE = New System.Windows.Forms.RadioButton()
        Me.TextBoxTiers1 = New SPM_Core.CacheTools.Tiers.TextBoxTiers()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.rb_allNotReceived = New System.Windows.Forms.RadioButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btn_Excel = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctx.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.bomb_48
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'RB_PURCHASEORDER
        '
        Me.RB_PURCHASEORDER.AutoSize = True
        Me.RB_PURCHASEORDER.Enabled = False
        Me.RB_PURCHASEORDER.Location = New System.Drawing.Point(6, 19)
        Me.RB_PURCHASEORDER.Name = "RB_PURCHASEORDER"
        Me.RB_PURCHASEORDER.Size = New System.Drawing.Size(99, 17)
        Me.RB_PURCHASEORDER.TabIndex = 1
        Me.RB_PURCHASEORDER.TabStop = True
        Me.RB_PURCHASEORDER.Text = "Purchase Order"
        Me.RB_PURCHASEORDER.UseVisualStyleBackColor = True
        '
        'RB_VENDOR
        '
        Me.RB_VENDOR.AutoSize = True
        Me.RB_VENDOR.Location = New System.Drawing.Point(6, 42)
        Me.RB_VENDOR.Name = "RB_VENDOR"
        Me.RB_VENDOR.Size = New System.Drawing.Size(59, 17)
        Me.RB_VENDOR.TabIndex = 1
        Me.RB_VENDOR.TabStop = True
        Me.RB_VENDOR.Text = "Vendor"
        Me.RB_VENDOR.UseVisualStyleBackColor = True
        '
        'RB_ALL
        '
        Me.RB_ALL.AutoSize = True
        Me.RB_ALL.Location = New System.Drawing.Point(6, 88)
        Me.RB_ALL.Name = "RB_ALL"
        Me.RB_ALL.Size = New System.Drawing.Size(36, 17)
        Me.RB_ALL.TabIndex = 1
        Me.RB_ALL.TabStop = True
        Me.RB_ALL.Text = "All"
        Me.RB_ALL.UseVisualStyleBackColor = True
        '
        'TBX_PO
        '
        Me.TBX_PO.Enabled = False
        Me.TBX_PO.Location = New System.Drawing.Point(111, 19)
        Me.TBX_PO.Name = "TBX_PO"
        Me.TBX_PO.Size = New System.Drawing.Size(160, 20)
        Me.TBX_PO.TabIndex = 2
        '
        'Grid
        '
        Me.Grid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.ContextMenuStrip = Me.ctx
        Me.Grid.Location = New System.Drawing.Point(12, 129)
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(663, 304)
        Me.Grid.TabIndex = 4
        '
        'ctx
        '
        Me.ctx.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_modify, Me.ctx_po, Me.ctx_pn})
        Me.ctx.Name = "ctx"
        Me.ctx.Size = New System.Drawing.Size(119, 70)
        '
        'ctx_modify
        '
        Me.ctx_modify.Name = "ctx_modify"
        Me.ctx_modify.Size = New System.Drawing.Size(118, 22)
        Me.ctx_modify.Text = "Modify"
        '
        'ctx_po
        '
        Me.ctx_po.Name = "ctx_po"
        Me.ctx_po.Size = New System.Drawing.Size(118, 22)
        Me.ctx_po.Text = "View PO"
        '
        'ctx_pn
        '
        Me.ctx_pn.Image = My.Resources.Resources.PN_VIEW
        Me.ctx_pn.Name = "ctx_pn"
        Me.ctx_pn.Size = New System.Drawing.Size(118, 22)
        Me.ctx_pn.Text = "View PN"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(6, 19)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(55, 17)
        Me.RadioButton1.TabIndex = 7
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Today"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cbx_site)
        Me.GroupBox1.Controls.Add(Me.RB_PURCHASEORDER)
        Me.GroupBox1.Controls.Add(Me.RB_VENDOR)
        Me.GroupBox1.Controls.Add(Me.RB_SITE)
        Me.GroupBox1.Controls.Add(Me.RB_ALL)
        Me.GroupBox1.Controls.Add(Me.TBX_PO)
        Me.GroupBox1.Controls.Add(Me.TextBoxTiers1)
        Me.GroupBox1.Location = New System.Drawing.Point(66, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(291, 111)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Reminder origin"
        '
        'cbx_site
        '
        Me.cbx_site.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_site.FormattingEnabled = True
        Me.cbx_site.Location = New System.Drawing.Point(111, 64)
        Me.cbx_site.Name = "cbx_site"
        Me.cbx_site.Size = New System.Drawing.Size(160, 21)
        Me.cbx_site.TabIndex = 6
        '
        'RB_SITE
        '
        Me.RB_SITE.AutoSize = True
        Me.RB_SITE.Location = New System.Drawing.Point(6, 65)
        Me.RB_SITE.Name = "RB_SITE"
        Me.RB_SITE.Size = New System.Drawing.Size(43, 17)
        Me.RB_SITE.TabIndex = 1
        Me.RB_SITE.TabStop = True
        Me.RB_SITE.Text = "Site"
        Me.RB_SITE.UseVisualStyleBackColor = True
        '
        'TextBoxTiers1
        '
        Me.TextBoxTiers1.Location = New System.Drawing.Point(111, 41)
        Me.TextBoxTiers1.Name = "TextBoxTiers1"
        Me.TextBoxTiers1.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxTiers1.TabIndex = 5
        Me.TextBoxTiers1.TypeDeTiers = TalvoVia.RSCache.typeCacheTiers.All
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(6, 42)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(71, 17)
        Me.RadioButton2.TabIndex = 7
        Me.RadioButton2.Text = "Two days"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton5)
        Me.GroupBox2.Controls.Add(Me.RadioButton4)
        Me.GroupBox2.Controls.Add(Me.RadioButton3)
        Me.GroupBox2.Controls.Add(Me.RadioButton2)
        Me.GroupBox2.Controls.Add(Me.RadioButton1)
        Me.GroupBox2.Controls.Add(Me.rb_allNotReceived)
        Me.GroupBox2.Location = New System.Drawing.Point(363, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(222, 91)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Reminder to re-call"
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(122, 65)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(36, 17)
        Me.RadioButton5.TabIndex = 7
        Me.RadioButton5.Text = "All"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(122, 19)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(72, 17)
        Me.RadioButton4.TabIndex = 7
        Me.RadioButton4.Text = "All current"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(6, 65)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(78, 17)
        Me.RadioButton3.TabIndex = 7
        Me.RadioButton3.Text = "Three days"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'rb_allNotReceived
        '
        Me.rb_allNotReceived.AutoSize = True
        Me.rb_allNotReceived.Location = New System.Drawing.Point(122, 42)
        Me.rb_allNotReceived.Name = "rb_allNotReceived"
        Me.rb_allNotReceived.Size = New System.Drawing.Size(98, 17)
        Me.rb_allNotReceived.TabIndex = 8
        Me.rb_allNotReceived.Text = "All not received"
        Me.rb_allNotReceived.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 435)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(687, 22)
        Me.StatusStrip1.TabIndex = 10
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(121, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'btn_Excel
        '
        Me.btn_Excel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Excel.Image = My.Resources.Resources.Excel
        Me.btn_Excel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Excel.Location = New System.Drawing.Point(591, 17)
        Me.btn_Excel.Name = "btn_Excel"
        Me.btn_Excel.Size = New System.Drawing.Size(84, 24)
        Me.btn_Excel.TabIndex = 11
        Me.btn_Excel.Text = "Excel"
        Me.btn_Excel.UseVisualStyleBackColor = True
        '
        'FRM_REMINDER
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(687, 457)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btn_Excel)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FRM_REMINDER"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Reminder"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctx.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents RB_PURCHASEORDER As System.Windows.Forms.RadioButton
    Friend WithEvents RB_VENDOR As System.Windows.Forms.RadioButton
    Friend WithEvents RB_ALL As System.Windows.Forms.RadioButton
    Friend WithEvents TBX_PO As System.Windows.Forms.TextBox
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents TextBoxTiers1 As SPM_Core.CacheTools.Tiers.TextBoxTiers
    Friend WithEvents ctx As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctx_modify As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ctx_po As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RB_SITE As System.Windows.Forms.RadioButton
    Friend WithEvents ctx_pn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_Excel As System.Windows.Forms.Button
    Friend WithEvents cbx_site As System.Windows.Forms.ComboBox
    Friend WithEvents rb_allNotReceived As System.Windows.Forms.RadioButton
End Class
