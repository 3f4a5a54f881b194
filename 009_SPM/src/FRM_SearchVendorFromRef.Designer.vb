<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_SearchVendorFromRef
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_SearchVendorFromRef))
        Me.btn_refresh = New System.Windows.Forms.Button()
        Me.tbx_pn = New System.Windows.Forms.TextBox()
        Me.grid = New System.Windows.Forms.DataGridView()
        Me.PnDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodenameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_idtiers = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_idref = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ctx = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctx_viewPN = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_ViewVendor = New System.Windows.Forms.ToolStripMenuItem()
        Me.bind = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_count = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctx.SuspendLayout()
        CType(Me.bind, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_refresh
        '
        Me.btn_refresh.Location = New System.Drawing.Point(188, 20)
        Me.btn_refresh.Name = "btn_refresh"
        Me.btn_refresh.Size = New System.Drawing.Size(75, 23)
        Me.btn_refresh.TabIndex = 0
        Me.btn_refresh.Text = "Extract"
        Me.btn_refresh.UseVisualStyleBackColor = True
        '
        'tbx_pn
        '
        Me.tbx_pn.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbx_pn.Location = New System.Drawing.Point(41, 22)
        Me.tbx_pn.Name = "tbx_pn"
        Me.tbx_pn.Size = New System.Drawing.Size(141, 20)
        Me.tbx_pn.TabIndex = 1
        '
        'grid
        '
        Me.grid.AllowUserToAddRows = False
        Me.grid.AllowUserToDeleteRows = False
        Me.grid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.grid.AutoGenerateColumns = False
        Me.grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PnDataGridViewTextBoxColumn, Me.DataGridViewTextBoxColumn4, Me.CodenameDataGridViewTextBoxColumn, Me.col_idtiers, Me.col_idref})
        Me.grid.ContextMenuStrip = Me.ctx
        Me.grid.DataSource = Me.bind
        Me.grid.Location = New System.Drawing.Point(12, 67)
        Me.grid.MultiSelect = False
        Me.grid.Name = "grid"
        Me.grid.ReadOnly = True
        Me.grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grid.Size = New System.Drawing.Size(723, 301)
        Me.grid.TabIndex = 2
        '
        'PnDataGridViewTextBoxColumn
        '
        Me.PnDataGridViewTextBoxColumn.DataPropertyName = "pn"
        Me.PnDataGridViewTextBoxColumn.HeaderText = "PN"
        Me.PnDataGridViewTextBoxColumn.Name = "PnDataGridViewTextBoxColumn"
        Me.PnDataGridViewTextBoxColumn.ReadOnly = True
        Me.PnDataGridViewTextBoxColumn.Width = 150
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "libelle"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Description"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 150
        '
        'CodenameDataGridViewTextBoxColumn
        '
        Me.CodenameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.CodenameDataGridViewTextBoxColumn.DataPropertyName = "codename"
        Me.CodenameDataGridViewTextBoxColumn.HeaderText = "Vendor"
        Me.CodenameDataGridViewTextBoxColumn.Name = "CodenameDataGridViewTextBoxColumn"
        Me.CodenameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'col_idtiers
        '
        Me.col_idtiers.DataPropertyName = "idtiers"
        Me.col_idtiers.HeaderText = "idtiers"
        Me.col_idtiers.Name = "col_idtiers"
        Me.col_idtiers.ReadOnly = True
        Me.col_idtiers.Visible = False
        '
        'col_idref
        '
        Me.col_idref.DataPropertyName = "idref"
        Me.col_idref.HeaderText = "idref"
        Me.col_idref.Name = "col_idref"
        Me.col_idref.ReadOnly = True
        Me.col_idref.Visible = False
        '
        'ctx
        '
        Me.ctx.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_viewPN, Me.ctx_ViewVendor})
        Me.ctx.Name = "ctx"
        Me.ctx.Size = New System.Drawing.Size(141, 48)
        '
        'ctx_viewPN
        '
        Me.ctx_viewPN.Image = My.Resources.Resources.PN_VIEW
        Me.ctx_viewPN.Name = "ctx_viewPN"
        Me.ctx_viewPN.Size = New System.Drawing.Size(140, 22)
        Me.ctx_viewPN.Text = "View PN"
        '
        'ctx_ViewVendor
        '
        Me.ctx_ViewVendor.Image = My.Resources.Resources.open
        Me.ctx_ViewVendor.Name = "ctx_ViewVendor"
        Me.ctx_ViewVendor.Size = New System.Drawing.Size(140, 22)
        Me.ctx_ViewVendor.Text = "View Vendor"
        '
        'bind
        '
        Me.bind.DataMember = "GET_SEARCH_VENDOR_FROM_PN"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "PN :"
        '
        'lbl_count
        '
        Me.lbl_count.AutoSize = True
        Me.lbl_count.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbl_count.Location = New System.Drawing.Point(0, 380)
        Me.lbl_count.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.lbl_count.Name = "lbl_count"
        Me.lbl_count.Size = New System.Drawing.Size(0, 13)
        Me.lbl_count.TabIndex = 4
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btn_refresh)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.tbx_pn)
        Me.GroupBox1.Location = New System.Drawing.Point(66, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(279, 56)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "codename"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Vendor"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "idtiers"
        Me.DataGridViewTextBoxColumn2.HeaderText = "idtiers"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Visible = False
        Me.DataGridViewTextBoxColumn2.Width = 150
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "idref"
        Me.DataGridViewTextBoxColumn3.HeaderText = "idref"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Visible = False
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "idref"
        Me.DataGridViewTextBoxColumn5.HeaderText = "idref"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Visible = False
        '
        'FRM_SearchVendorFromRef
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(747, 393)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lbl_count)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.grid)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FRM_SearchVendorFromRef"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Find vendor from PN"
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctx.ResumeLayout(False)
        CType(Me.bind, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_refresh As System.Windows.Forms.Button
    Friend WithEvents tbx_pn As System.Windows.Forms.TextBox
    Friend WithEvents grid As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents bind As System.Windows.Forms.BindingSource
    Friend WithEvents ctx As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctx_viewPN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_ViewVendor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents col_pn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LibelleDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbl_count As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PnDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CodenameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_idtiers As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_idref As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
