<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_traca_new_RF
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_traca_new_RF))
        Me.Grid_Origine = New System.Windows.Forms.DataGridView()
        Me.ctx_origin = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctx_origin_open = New System.Windows.Forms.ToolStripMenuItem()
        Me.grid_usage = New System.Windows.Forms.DataGridView()
        Me.ctx_usage = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctx_usage_open = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbx_numdoc = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtp_date = New System.Windows.Forms.DateTimePicker()
        Me.lbl_qty = New System.Windows.Forms.Label()
        Me.tbx_qty = New System.Windows.Forms.TextBox()
        Me.sdfsdq = New System.Windows.Forms.Label()
        Me.sdf = New System.Windows.Forms.Label()
        Me.tbx_sn = New System.Windows.Forms.TextBox()
        Me.tbx_bn = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Split = New System.Windows.Forms.SplitContainer()
        Me.lbl_UomBase4 = New System.Windows.Forms.Label()
        Me.lbl_UomBase3 = New System.Windows.Forms.Label()
        Me.lbl_UomBase2 = New System.Windows.Forms.Label()
        Me.lbl_availableqty = New System.Windows.Forms.Label()
        Me.tbx_DispoQty = New System.Windows.Forms.TextBox()
        Me.tbx_StockQty = New System.Windows.Forms.TextBox()
        Me.tbx_BookQty = New System.Windows.Forms.TextBox()
        Me.lbl_UomBase1 = New System.Windows.Forms.Label()
        Me.lbl_stockqty = New System.Windows.Forms.Label()
        Me.lbl_bookedqty = New System.Windows.Forms.Label()
        CType(Me.Grid_Origine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctx_origin.SuspendLayout()
        CType(Me.grid_usage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctx_usage.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Split.Panel1.SuspendLayout()
        Me.Split.Panel2.SuspendLayout()
        Me.Split.SuspendLayout()
        Me.SuspendLayout()
        '
        'Grid_Origine
        '
        Me.Grid_Origine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Grid_Origine.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid_Origine.ContextMenuStrip = Me.ctx_origin
        Me.Grid_Origine.Location = New System.Drawing.Point(3, 19)
        Me.Grid_Origine.Name = "Grid_Origine"
        Me.Grid_Origine.Size = New System.Drawing.Size(670, 123)
        Me.Grid_Origine.TabIndex = 0
        '
        'ctx_origin
        '
        Me.ctx_origin.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_origin_open})
        Me.ctx_origin.Name = "ctx_origin"
        Me.ctx_origin.Size = New System.Drawing.Size(105, 26)
        '
        'ctx_origin_open
        '
        Me.ctx_origin_open.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ctx_origin_open.Image = My.Resources.Resources.open
        Me.ctx_origin_open.Name = "ctx_origin_open"
        Me.ctx_origin_open.Size = New System.Drawing.Size(104, 22)
        Me.ctx_origin_open.Text = "Open"
        '
        'grid_usage
        '
        Me.grid_usage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grid_usage.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_usage.ContextMenuStrip = Me.ctx_usage
        Me.grid_usage.Location = New System.Drawing.Point(0, 16)
        Me.grid_usage.Name = "grid_usage"
        Me.grid_usage.Size = New System.Drawing.Size(673, 125)
        Me.grid_usage.TabIndex = 1
        '
        'ctx_usage
        '
        Me.ctx_usage.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_usage_open})
        Me.ctx_usage.Name = "ctx_usage"
        Me.ctx_usage.Size = New System.Drawing.Size(105, 26)
        '
        'ctx_usage_open
        '
        Me.ctx_usage_open.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ctx_usage_open.Image = My.Resources.Resources.open
        Me.ctx_usage_open.Name = "ctx_usage_open"
        Me.ctx_usage_open.Size = New System.Drawing.Size(104, 22)
        Me.ctx_usage_open.Text = "Open"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(0, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Origin"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(-3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Usage"
        '
        'tbx_numdoc
        '
        Me.tbx_numdoc.Location = New System.Drawing.Point(120, 12)
        Me.tbx_numdoc.Name = "tbx_numdoc"
        Me.tbx_numdoc.ReadOnly = True
        Me.tbx_numdoc.Size = New System.Drawing.Size(143, 20)
        Me.tbx_numdoc.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(84, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "PN"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(84, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Date"
        '
        'dtp_date
        '
        Me.dtp_date.Enabled = False
        Me.dtp_date.Location = New System.Drawing.Point(120, 39)
        Me.dtp_date.Name = "dtp_date"
        Me.dtp_date.Size = New System.Drawing.Size(143, 20)
        Me.dtp_date.TabIndex = 7
        '
        'lbl_qty
        '
        Me.lbl_qty.AutoSize = True
        Me.lbl_qty.Location = New System.Drawing.Point(299, 15)
        Me.lbl_qty.Name = "lbl_qty"
        Me.lbl_qty.Size = New System.Drawing.Size(23, 13)
        Me.lbl_qty.TabIndex = 9
        Me.lbl_qty.Text = "Qty"
        '
        'tbx_qty
        '
        Me.tbx_qty.Location = New System.Drawing.Point(383, 12)
        Me.tbx_qty.Name = "tbx_qty"
        Me.tbx_qty.ReadOnly = True
        Me.tbx_qty.Size = New System.Drawing.Size(88, 20)
        Me.tbx_qty.TabIndex = 8
        Me.tbx_qty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'sdfsdq
        '
        Me.sdfsdq.AutoSize = True
        Me.sdfsdq.Location = New System.Drawing.Point(84, 99)
        Me.sdfsdq.Name = "sdfsdq"
        Me.sdfsdq.Size = New System.Drawing.Size(22, 13)
        Me.sdfsdq.TabIndex = 14
        Me.sdfsdq.Text = "BN"
        '
        'sdf
        '
        Me.sdf.AutoSize = True
        Me.sdf.Location = New System.Drawing.Point(84, 70)
        Me.sdf.Name = "sdf"
        Me.sdf.Size = New System.Drawing.Size(22, 13)
        Me.sdf.TabIndex = 13
        Me.sdf.Text = "SN"
        '
        'tbx_sn
        '
        Me.tbx_sn.Location = New System.Drawing.Point(120, 67)
        Me.tbx_sn.Name = "tbx_sn"
        Me.tbx_sn.ReadOnly = True
        Me.tbx_sn.Size = New System.Drawing.Size(143, 20)
        Me.tbx_sn.TabIndex = 12
        '
        'tbx_bn
        '
        Me.tbx_bn.Location = New System.Drawing.Point(120, 96)
        Me.tbx_bn.Name = "tbx_bn"
        Me.tbx_bn.ReadOnly = True
        Me.tbx_bn.Size = New System.Drawing.Size(143, 20)
        Me.tbx_bn.TabIndex = 15
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.shuflle_48
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        '
        'Split
        '
        Me.Split.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Split.Location = New System.Drawing.Point(12, 122)
        Me.Split.Name = "Split"
        Me.Split.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'Split.Panel1
        '
        Me.Split.Panel1.Controls.Add(Me.Grid_Origine)
        Me.Split.Panel1.Controls.Add(Me.Label1)
        '
        'Split.Panel2
        '
        Me.Split.Panel2.Controls.Add(Me.grid_usage)
        Me.Split.Panel2.Controls.Add(Me.Label2)
        Me.Split.Size = New System.Drawing.Size(673, 290)
        Me.Split.SplitterDistance = 145
        Me.Split.TabIndex = 18
        '
        'lbl_UomBase4
        '
        Me.lbl_UomBase4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_UomBase4.Location = New System.Drawing.Point(477, 99)
        Me.lbl_UomBase4.Name = "lbl_UomBase4"
        Me.lbl_UomBase4.Size = New System.Drawing.Size(72, 16)
        Me.lbl_UomBase4.TabIndex = 43
        '
        'lbl_UomBase3
        '
        Me.lbl_UomBase3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_UomBase3.Location = New System.Drawing.Point(477, 70)
        Me.lbl_UomBase3.Name = "lbl_UomBase3"
        Me.lbl_UomBase3.Size = New System.Drawing.Size(80, 16)
        Me.lbl_UomBase3.TabIndex = 42
        '
        'lbl_UomBase2
        '
        Me.lbl_UomBase2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_UomBase2.Location = New System.Drawing.Point(477, 42)
        Me.lbl_UomBase2.Name = "lbl_UomBase2"
        Me.lbl_UomBase2.Size = New System.Drawing.Size(80, 16)
        Me.lbl_UomBase2.TabIndex = 41
        '
        'lbl_availableqty
        '
        Me.lbl_availableqty.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_availableqty.Location = New System.Drawing.Point(299, 99)
        Me.lbl_availableqty.Name = "lbl_availableqty"
        Me.lbl_availableqty.Size = New System.Drawing.Size(84, 16)
        Me.lbl_availableqty.TabIndex = 39
        Me.lbl_availableqty.Text = "Available qty"
        '
        'tbx_DispoQty
        '
        Me.tbx_DispoQty.Location = New System.Drawing.Point(383, 96)
        Me.tbx_DispoQty.Name = "tbx_DispoQty"
        Me.tbx_DispoQty.ReadOnly = True
        Me.tbx_DispoQty.Size = New System.Drawing.Size(88, 20)
        Me.tbx_DispoQty.TabIndex = 40
        Me.tbx_DispoQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbx_StockQty
        '
        Me.tbx_StockQty.Location = New System.Drawing.Point(383, 39)
        Me.tbx_StockQty.Name = "tbx_StockQty"
        Me.tbx_StockQty.ReadOnly = True
        Me.tbx_StockQty.Size = New System.Drawing.Size(88, 20)
        Me.tbx_StockQty.TabIndex = 34
        Me.tbx_StockQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbx_BookQty
        '
        Me.tbx_BookQty.Location = New System.Drawing.Point(383, 67)
        Me.tbx_BookQty.Name = "tbx_BookQty"
        Me.tbx_BookQty.ReadOnly = True
        Me.tbx_BookQty.Size = New System.Drawing.Size(88, 20)
        Me.tbx_BookQty.TabIndex = 35
        Me.tbx_BookQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl_UomBase1
        '
        Me.lbl_UomBase1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_UomBase1.Location = New System.Drawing.Point(477, 15)
        Me.lbl_UomBase1.Name = "lbl_UomBase1"
        Me.lbl_UomBase1.Size = New System.Drawing.Size(80, 16)
        Me.lbl_UomBase1.TabIndex = 38
        '
        'lbl_stockqty
        '
        Me.lbl_stockqty.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_stockqty.Location = New System.Drawing.Point(299, 42)
        Me.lbl_stockqty.Name = "lbl_stockqty"
        Me.lbl_stockqty.Size = New System.Drawing.Size(64, 16)
        Me.lbl_stockqty.TabIndex = 32
        Me.lbl_stockqty.Text = "Stock qty"
        '
        'lbl_bookedqty
        '
        Me.lbl_bookedqty.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_bookedqty.Location = New System.Drawing.Point(299, 70)
        Me.lbl_bookedqty.Name = "lbl_bookedqty"
        Me.lbl_bookedqty.Size = New System.Drawing.Size(72, 16)
        Me.lbl_bookedqty.TabIndex = 33
        Me.lbl_bookedqty.Text = "Booked qty"
        '
        'frm_traca_new_RF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(697, 423)
        Me.Controls.Add(Me.lbl_UomBase4)
        Me.Controls.Add(Me.lbl_availableqty)
        Me.Controls.Add(Me.lbl_UomBase3)
        Me.Controls.Add(Me.lbl_UomBase2)
        Me.Controls.Add(Me.tbx_DispoQty)
        Me.Controls.Add(Me.tbx_StockQty)
        Me.Controls.Add(Me.tbx_BookQty)
        Me.Controls.Add(Me.lbl_UomBase1)
        Me.Controls.Add(Me.lbl_stockqty)
        Me.Controls.Add(Me.lbl_bookedqty)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.dtp_date)
        Me.Controls.Add(Me.Split)
        Me.Controls.Add(Me.lbl_qty)
        Me.Controls.Add(Me.tbx_qty)
        Me.Controls.Add(Me.tbx_bn)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tbx_sn)
        Me.Controls.Add(Me.sdfsdq)
        Me.Controls.Add(Me.sdf)
        Me.Controls.Add(Me.tbx_numdoc)
        Me.Controls.Add(Me.Label3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_traca_new_RF"
        Me.Text = "frm_traca_new"
        CType(Me.Grid_Origine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctx_origin.ResumeLayout(False)
        CType(Me.grid_usage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctx_usage.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Split.Panel1.ResumeLayout(False)
        Me.Split.Panel1.PerformLayout()
        Me.Split.Panel2.ResumeLayout(False)
        Me.Split.Panel2.PerformLayout()
        Me.Split.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Grid_Origine As System.Windows.Forms.DataGridView
    Friend WithEvents grid_usage As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbx_numdoc As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtp_date As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl_qty As System.Windows.Forms.Label
    Friend WithEvents tbx_qty As System.Windows.Forms.TextBox
    Friend WithEvents sdfsdq As System.Windows.Forms.Label
    Friend WithEvents sdf As System.Windows.Forms.Label
    Friend WithEvents tbx_sn As System.Windows.Forms.TextBox
    Friend WithEvents tbx_bn As System.Windows.Forms.TextBox
    Friend WithEvents ctx_origin As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctx_origin_open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_usage As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctx_usage_open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Split As System.Windows.Forms.SplitContainer
    Friend WithEvents lbl_UomBase4 As System.Windows.Forms.Label
    Friend WithEvents lbl_UomBase3 As System.Windows.Forms.Label
    Friend WithEvents lbl_UomBase2 As System.Windows.Forms.Label
    Friend WithEvents lbl_availableqty As System.Windows.Forms.Label
    Friend WithEvents tbx_DispoQty As System.Windows.Forms.TextBox
    Friend WithEvents tbx_StockQty As System.Windows.Forms.TextBox
    Friend WithEvents tbx_BookQty As System.Windows.Forms.TextBox
    Friend WithEvents lbl_UomBase1 As System.Windows.Forms.Label
    Friend WithEvents lbl_stockqty As System.Windows.Forms.Label
    Friend WithEvents lbl_bookedqty As System.Windows.Forms.Label
End Class
