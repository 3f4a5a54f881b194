<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_stat_LeadtimePerformance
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_stat_LeadtimePerformance))
        Me.grid = New System.Windows.Forms.DataGridView
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chk_criticity = New System.Windows.Forms.CheckBox
        Me.chk_origin = New System.Windows.Forms.CheckBox
        Me.cbx_criticity = New System.Windows.Forms.ComboBox
        Me.bind_criticity = New System.Windows.Forms.BindingSource(Me.components)
        Me.cbx_origin = New System.Windows.Forms.ComboBox
        Me.bind_origin = New System.Windows.Forms.BindingSource(Me.components)
        Me.lbl_criticity = New System.Windows.Forms.Label
        Me.lbl_origin = New System.Windows.Forms.Label
        Me.chk_customer = New System.Windows.Forms.CheckBox
        Me.lb_customer = New System.Windows.Forms.Label
        Me.tbt_customer = New SPM_Core.CacheTools.Tiers.TextBoxTiers
        Me.chk_vendor = New System.Windows.Forms.CheckBox
        Me.lb_vendor = New System.Windows.Forms.Label
        Me.tbt_vendor = New SPM_Core.CacheTools.Tiers.TextBoxTiers
        Me.cbx_site = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtp_fin = New System.Windows.Forms.DateTimePicker
        Me.dtp_debut = New System.Windows.Forms.DateTimePicker
        Me.groupbox2 = New System.Windows.Forms.GroupBox
        Me.rb_notJustified = New System.Windows.Forms.RadioButton
        Me.rb_delayed = New System.Windows.Forms.RadioButton
        Me.rb_all = New System.Windows.Forms.RadioButton
        Me.btn_extract = New System.Windows.Forms.Button
        Me.btn_Excel = New System.Windows.Forms.Button
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.btn_detail = New System.Windows.Forms.Button
        Me.pb_detail = New System.Windows.Forms.PictureBox
        Me.tbx_rate = New System.Windows.Forms.TextBox
        Me.lbl_rate = New System.Windows.Forms.Label
        Me.lbl_percent = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.pnl_cam = New System.Windows.Forms.Panel
        Me.lbl_e = New System.Windows.Forms.Label
        Me.lbl_d = New System.Windows.Forms.Label
        Me.lbl_c = New System.Windows.Forms.Label
        Me.lbl_b = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.pnl_d = New System.Windows.Forms.Panel
        Me.pnl_c = New System.Windows.Forms.Panel
        Me.pnl_b = New System.Windows.Forms.Panel
        Me.pnl_a = New System.Windows.Forms.Panel
        Me.cam_b = New SPM.CCamembert
        Me.lb_camb = New System.Windows.Forms.Label
        Me.cam_a = New SPM.CCamembert
        Me.lb_cama = New System.Windows.Forms.Label
        Me.cam_delayRate = New SPM.CCamembert
        Me.rb_cam_all = New System.Windows.Forms.RadioButton
        Me.rb_cam_perCustomer = New System.Windows.Forms.RadioButton
        Me.lb_camdelay = New System.Windows.Forms.Label
        Me.cam = New SPM.CCamembert
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.bind_criticity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bind_origin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupbox2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.pb_detail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.pnl_cam.SuspendLayout()
        Me.SuspendLayout()
        '
        'grid
        '
        Me.grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grid.Location = New System.Drawing.Point(0, 100)
        Me.grid.Name = "grid"
        Me.grid.Size = New System.Drawing.Size(770, 191)
        Me.grid.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chk_criticity)
        Me.GroupBox1.Controls.Add(Me.chk_origin)
        Me.GroupBox1.Controls.Add(Me.cbx_criticity)
        Me.GroupBox1.Controls.Add(Me.cbx_origin)
        Me.GroupBox1.Controls.Add(Me.lbl_criticity)
        Me.GroupBox1.Controls.Add(Me.lbl_origin)
        Me.GroupBox1.Controls.Add(Me.chk_customer)
        Me.GroupBox1.Controls.Add(Me.lb_customer)
        Me.GroupBox1.Controls.Add(Me.tbt_customer)
        Me.GroupBox1.Controls.Add(Me.chk_vendor)
        Me.GroupBox1.Controls.Add(Me.lb_vendor)
        Me.GroupBox1.Controls.Add(Me.tbt_vendor)
        Me.GroupBox1.Controls.Add(Me.cbx_site)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.dtp_fin)
        Me.GroupBox1.Controls.Add(Me.dtp_debut)
        Me.GroupBox1.Location = New System.Drawing.Point(66, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(344, 181)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Filter"
        '
        'chk_criticity
        '
        Me.chk_criticity.AutoSize = True
        Me.chk_criticity.Location = New System.Drawing.Point(235, 153)
        Me.chk_criticity.Name = "chk_criticity"
        Me.chk_criticity.Size = New System.Drawing.Size(15, 14)
        Me.chk_criticity.TabIndex = 11
        Me.chk_criticity.UseVisualStyleBackColor = True
        '
        'chk_origin
        '
        Me.chk_origin.AutoSize = True
        Me.chk_origin.Location = New System.Drawing.Point(69, 154)
        Me.chk_origin.Name = "chk_origin"
        Me.chk_origin.Size = New System.Drawing.Size(15, 14)
        Me.chk_origin.TabIndex = 11
        Me.chk_origin.UseVisualStyleBackColor = True
        '
        'cbx_criticity
        '
        Me.cbx_criticity.DataSource = Me.bind_criticity
        Me.cbx_criticity.DisplayMember = "libelle"
        Me.cbx_criticity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_criticity.Enabled = False
        Me.cbx_criticity.FormattingEnabled = True
        Me.cbx_criticity.Location = New System.Drawing.Point(256, 149)
        Me.cbx_criticity.Name = "cbx_criticity"
        Me.cbx_criticity.Size = New System.Drawing.Size(82, 21)
        Me.cbx_criticity.TabIndex = 15
        Me.cbx_criticity.ValueMember = "id"
        '
        'bind_criticity
        '
        Me.bind_criticity.DataMember = "PriorityLevels"
        '
        'cbx_origin
        '
        Me.cbx_origin.DataSource = Me.bind_origin
        Me.cbx_origin.DisplayMember = "libelle"
        Me.cbx_origin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_origin.Enabled = False
        Me.cbx_origin.FormattingEnabled = True
        Me.cbx_origin.Location = New System.Drawing.Point(90, 149)
        Me.cbx_origin.Name = "cbx_origin"
        Me.cbx_origin.Size = New System.Drawing.Size(82, 21)
        Me.cbx_origin.TabIndex = 13
        Me.cbx_origin.ValueMember = "id"
        '
        'bind_origin
        '
        Me.bind_origin.DataMember = "DataTable1"
        '
        'lbl_criticity
        '
        Me.lbl_criticity.Location = New System.Drawing.Point(188, 146)
        Me.lbl_criticity.Name = "lbl_criticity"
        Me.lbl_criticity.Size = New System.Drawing.Size(41, 32)
        Me.lbl_criticity.TabIndex = 14
        Me.lbl_criticity.Text = "Priority level"
        '
        'lbl_origin
        '
        Me.lbl_origin.AutoSize = True
        Me.lbl_origin.Location = New System.Drawing.Point(6, 154)
        Me.lbl_origin.Name = "lbl_origin"
        Me.lbl_origin.Size = New System.Drawing.Size(34, 13)
        Me.lbl_origin.TabIndex = 12
        Me.lbl_origin.Text = "Origin"
        '
        'chk_customer
        '
        Me.chk_customer.AutoSize = True
        Me.chk_customer.Location = New System.Drawing.Point(69, 126)
        Me.chk_customer.Name = "chk_customer"
        Me.chk_customer.Size = New System.Drawing.Size(15, 14)
        Me.chk_customer.TabIndex = 11
        Me.chk_customer.UseVisualStyleBackColor = True
        '
        'lb_customer
        '
        Me.lb_customer.AutoSize = True
        Me.lb_customer.Location = New System.Drawing.Point(6, 126)
        Me.lb_customer.Name = "lb_customer"
        Me.lb_customer.Size = New System.Drawing.Size(51, 13)
        Me.lb_customer.TabIndex = 10
        Me.lb_customer.Text = "Customer"
        '
        'tbt_customer
        '
        Me.tbt_customer.Enabled = False
        Me.tbt_customer.Location = New System.Drawing.Point(90, 123)
        Me.tbt_customer.Name = "tbt_customer"
        Me.tbt_customer.Size = New System.Drawing.Size(248, 20)
        Me.tbt_customer.TabIndex = 9
        Me.tbt_customer.TypeDeTiers = TalvoVia.RSCache.typeCacheTiers.client
        '
        'chk_vendor
        '
        Me.chk_vendor.AutoSize = True
        Me.chk_vendor.Location = New System.Drawing.Point(69, 100)
        Me.chk_vendor.Name = "chk_vendor"
        Me.chk_vendor.Size = New System.Drawing.Size(15, 14)
        Me.chk_vendor.TabIndex = 8
        Me.chk_vendor.UseVisualStyleBackColor = True
        '
        'lb_vendor
        '
        Me.lb_vendor.AutoSize = True
        Me.lb_vendor.Location = New System.Drawing.Point(6, 101)
        Me.lb_vendor.Name = "lb_vendor"
        Me.lb_vendor.Size = New System.Drawing.Size(41, 13)
        Me.lb_vendor.TabIndex = 7
        Me.lb_vendor.Text = "Vendor"
        '
        'tbt_vendor
        '
        Me.tbt_vendor.Enabled = False
        Me.tbt_vendor.Location = New System.Drawing.Point(90, 97)
        Me.tbt_vendor.Name = "tbt_vendor"
        Me.tbt_vendor.Size = New System.Drawing.Size(248, 20)
        Me.tbt_vendor.TabIndex = 6
        Me.tbt_vendor.TypeDeTiers = TalvoVia.RSCache.typeCacheTiers.fournisseur
        '
        'cbx_site
        '
        Me.cbx_site.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_site.FormattingEnabled = True
        Me.cbx_site.Location = New System.Drawing.Point(69, 71)
        Me.cbx_site.Name = "cbx_site"
        Me.cbx_site.Size = New System.Drawing.Size(269, 21)
        Me.cbx_site.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Site"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "To"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "From"
        '
        'dtp_fin
        '
        Me.dtp_fin.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_fin.Location = New System.Drawing.Point(69, 45)
        Me.dtp_fin.Name = "dtp_fin"
        Me.dtp_fin.Size = New System.Drawing.Size(188, 20)
        Me.dtp_fin.TabIndex = 1
        '
        'dtp_debut
        '
        Me.dtp_debut.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_debut.Location = New System.Drawing.Point(69, 19)
        Me.dtp_debut.Name = "dtp_debut"
        Me.dtp_debut.Size = New System.Drawing.Size(188, 20)
        Me.dtp_debut.TabIndex = 0
        '
        'groupbox2
        '
        Me.groupbox2.Controls.Add(Me.rb_notJustified)
        Me.groupbox2.Controls.Add(Me.rb_delayed)
        Me.groupbox2.Controls.Add(Me.rb_all)
        Me.groupbox2.Location = New System.Drawing.Point(416, 12)
        Me.groupbox2.Name = "groupbox2"
        Me.groupbox2.Size = New System.Drawing.Size(276, 92)
        Me.groupbox2.TabIndex = 3
        Me.groupbox2.TabStop = False
        Me.groupbox2.Text = "Parameters"
        '
        'rb_notJustified
        '
        Me.rb_notJustified.AutoSize = True
        Me.rb_notJustified.Location = New System.Drawing.Point(6, 69)
        Me.rb_notJustified.Name = "rb_notJustified"
        Me.rb_notJustified.Size = New System.Drawing.Size(178, 17)
        Me.rb_notJustified.TabIndex = 2
        Me.rb_notJustified.Text = "Only delayed without justification"
        Me.rb_notJustified.UseVisualStyleBackColor = True
        '
        'rb_delayed
        '
        Me.rb_delayed.AutoSize = True
        Me.rb_delayed.Location = New System.Drawing.Point(6, 46)
        Me.rb_delayed.Name = "rb_delayed"
        Me.rb_delayed.Size = New System.Drawing.Size(86, 17)
        Me.rb_delayed.TabIndex = 1
        Me.rb_delayed.Text = "Only delayed"
        Me.rb_delayed.UseVisualStyleBackColor = True
        '
        'rb_all
        '
        Me.rb_all.AutoSize = True
        Me.rb_all.Checked = True
        Me.rb_all.Location = New System.Drawing.Point(6, 23)
        Me.rb_all.Name = "rb_all"
        Me.rb_all.Size = New System.Drawing.Size(36, 17)
        Me.rb_all.TabIndex = 0
        Me.rb_all.TabStop = True
        Me.rb_all.Text = "All"
        Me.rb_all.UseVisualStyleBackColor = True
        '
        'btn_extract
        '
        Me.btn_extract.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_extract.Image = CType(resources.GetObject("btn_extract.Image"), System.Drawing.Image)
        Me.btn_extract.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_extract.Location = New System.Drawing.Point(698, 12)
        Me.btn_extract.Name = "btn_extract"
        Me.btn_extract.Size = New System.Drawing.Size(84, 23)
        Me.btn_extract.TabIndex = 5
        Me.btn_extract.Text = "Extract"
        Me.btn_extract.UseVisualStyleBackColor = True
        '
        'btn_Excel
        '
        Me.btn_Excel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Excel.Image = CType(resources.GetObject("btn_Excel.Image"), System.Drawing.Image)
        Me.btn_Excel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Excel.Location = New System.Drawing.Point(698, 41)
        Me.btn_Excel.Name = "btn_Excel"
        Me.btn_Excel.Size = New System.Drawing.Size(84, 24)
        Me.btn_Excel.TabIndex = 12
        Me.btn_Excel.Text = "Excel"
        Me.btn_Excel.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 493)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(794, 22)
        Me.StatusStrip1.TabIndex = 13
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(49, 17)
        Me.ToolStripStatusLabel1.Text = "Lines : 0"
        '
        'btn_detail
        '
        Me.btn_detail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_detail.Image = CType(resources.GetObject("btn_detail.Image"), System.Drawing.Image)
        Me.btn_detail.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_detail.Location = New System.Drawing.Point(698, 71)
        Me.btn_detail.Name = "btn_detail"
        Me.btn_detail.Size = New System.Drawing.Size(84, 24)
        Me.btn_detail.TabIndex = 14
        Me.btn_detail.Text = "List"
        Me.btn_detail.UseVisualStyleBackColor = True
        Me.btn_detail.Visible = False
        '
        'pb_detail
        '
        Me.pb_detail.Image = CType(resources.GetObject("pb_detail.Image"), System.Drawing.Image)
        Me.pb_detail.Location = New System.Drawing.Point(12, 66)
        Me.pb_detail.Name = "pb_detail"
        Me.pb_detail.Size = New System.Drawing.Size(48, 48)
        Me.pb_detail.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pb_detail.TabIndex = 15
        Me.pb_detail.TabStop = False
        Me.pb_detail.Visible = False
        '
        'tbx_rate
        '
        Me.tbx_rate.Location = New System.Drawing.Point(518, 110)
        Me.tbx_rate.Name = "tbx_rate"
        Me.tbx_rate.ReadOnly = True
        Me.tbx_rate.Size = New System.Drawing.Size(61, 20)
        Me.tbx_rate.TabIndex = 16
        Me.tbx_rate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbx_rate.Visible = False
        '
        'lbl_rate
        '
        Me.lbl_rate.AutoSize = True
        Me.lbl_rate.Location = New System.Drawing.Point(416, 113)
        Me.lbl_rate.Name = "lbl_rate"
        Me.lbl_rate.Size = New System.Drawing.Size(96, 13)
        Me.lbl_rate.TabIndex = 12
        Me.lbl_rate.Text = "Average delay rate"
        Me.lbl_rate.Visible = False
        '
        'lbl_percent
        '
        Me.lbl_percent.AutoSize = True
        Me.lbl_percent.Location = New System.Drawing.Point(585, 113)
        Me.lbl_percent.Name = "lbl_percent"
        Me.lbl_percent.Size = New System.Drawing.Size(15, 13)
        Me.lbl_percent.TabIndex = 17
        Me.lbl_percent.Text = "%"
        Me.lbl_percent.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.grid)
        Me.Panel1.Controls.Add(Me.pnl_cam)
        Me.Panel1.Location = New System.Drawing.Point(12, 199)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(770, 291)
        Me.Panel1.TabIndex = 19
        '
        'pnl_cam
        '
        Me.pnl_cam.Controls.Add(Me.lbl_e)
        Me.pnl_cam.Controls.Add(Me.lbl_d)
        Me.pnl_cam.Controls.Add(Me.lbl_c)
        Me.pnl_cam.Controls.Add(Me.lbl_b)
        Me.pnl_cam.Controls.Add(Me.Label10)
        Me.pnl_cam.Controls.Add(Me.Label9)
        Me.pnl_cam.Controls.Add(Me.Label8)
        Me.pnl_cam.Controls.Add(Me.Label7)
        Me.pnl_cam.Controls.Add(Me.pnl_d)
        Me.pnl_cam.Controls.Add(Me.pnl_c)
        Me.pnl_cam.Controls.Add(Me.pnl_b)
        Me.pnl_cam.Controls.Add(Me.pnl_a)
        Me.pnl_cam.Controls.Add(Me.cam_b)
        Me.pnl_cam.Controls.Add(Me.lb_camb)
        Me.pnl_cam.Controls.Add(Me.cam_a)
        Me.pnl_cam.Controls.Add(Me.lb_cama)
        Me.pnl_cam.Controls.Add(Me.cam_delayRate)
        Me.pnl_cam.Controls.Add(Me.rb_cam_all)
        Me.pnl_cam.Controls.Add(Me.rb_cam_perCustomer)
        Me.pnl_cam.Controls.Add(Me.lb_camdelay)
        Me.pnl_cam.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_cam.Location = New System.Drawing.Point(0, 0)
        Me.pnl_cam.Name = "pnl_cam"
        Me.pnl_cam.Size = New System.Drawing.Size(770, 100)
        Me.pnl_cam.TabIndex = 1
        Me.pnl_cam.Visible = False
        '
        'lbl_e
        '
        Me.lbl_e.AutoSize = True
        Me.lbl_e.Location = New System.Drawing.Point(532, 70)
        Me.lbl_e.Name = "lbl_e"
        Me.lbl_e.Size = New System.Drawing.Size(0, 13)
        Me.lbl_e.TabIndex = 15
        '
        'lbl_d
        '
        Me.lbl_d.AutoSize = True
        Me.lbl_d.Location = New System.Drawing.Point(532, 49)
        Me.lbl_d.Name = "lbl_d"
        Me.lbl_d.Size = New System.Drawing.Size(0, 13)
        Me.lbl_d.TabIndex = 14
        '
        'lbl_c
        '
        Me.lbl_c.AutoSize = True
        Me.lbl_c.Location = New System.Drawing.Point(532, 28)
        Me.lbl_c.Name = "lbl_c"
        Me.lbl_c.Size = New System.Drawing.Size(0, 13)
        Me.lbl_c.TabIndex = 13
        '
        'lbl_b
        '
        Me.lbl_b.AutoSize = True
        Me.lbl_b.Location = New System.Drawing.Point(532, 7)
        Me.lbl_b.Name = "lbl_b"
        Me.lbl_b.Size = New System.Drawing.Size(0, 13)
        Me.lbl_b.TabIndex = 12
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(459, 70)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 13)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "Dispatching"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(459, 49)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(45, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Supplier"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(459, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 13)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Purchase"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(459, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Order taking"
        '
        'pnl_d
        '
        Me.pnl_d.BackColor = System.Drawing.Color.LightBlue
        Me.pnl_d.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_d.Location = New System.Drawing.Point(438, 68)
        Me.pnl_d.Name = "pnl_d"
        Me.pnl_d.Size = New System.Drawing.Size(15, 15)
        Me.pnl_d.TabIndex = 7
        '
        'pnl_c
        '
        Me.pnl_c.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnl_c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_c.Location = New System.Drawing.Point(438, 47)
        Me.pnl_c.Name = "pnl_c"
        Me.pnl_c.Size = New System.Drawing.Size(15, 15)
        Me.pnl_c.TabIndex = 7
        '
        'pnl_b
        '
        Me.pnl_b.BackColor = System.Drawing.Color.LightGreen
        Me.pnl_b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_b.Location = New System.Drawing.Point(438, 26)
        Me.pnl_b.Name = "pnl_b"
        Me.pnl_b.Size = New System.Drawing.Size(15, 15)
        Me.pnl_b.TabIndex = 7
        '
        'pnl_a
        '
        Me.pnl_a.BackColor = System.Drawing.Color.Gold
        Me.pnl_a.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_a.Location = New System.Drawing.Point(438, 5)
        Me.pnl_a.Name = "pnl_a"
        Me.pnl_a.Size = New System.Drawing.Size(15, 15)
        Me.pnl_a.TabIndex = 6
        '
        'cam_b
        '
        Me.cam_b.Location = New System.Drawing.Point(340, 3)
        Me.cam_b.Name = "cam_b"
        Me.cam_b.ShowText = False
        Me.cam_b.Size = New System.Drawing.Size(92, 81)
        Me.cam_b.TabIndex = 4
        '
        'lb_camb
        '
        Me.lb_camb.AutoSize = True
        Me.lb_camb.Location = New System.Drawing.Point(344, 87)
        Me.lb_camb.Name = "lb_camb"
        Me.lb_camb.Size = New System.Drawing.Size(84, 13)
        Me.lb_camb.TabIndex = 5
        Me.lb_camb.Text = "Reason of delay"
        '
        'cam_a
        '
        Me.cam_a.Location = New System.Drawing.Point(242, 3)
        Me.cam_a.Name = "cam_a"
        Me.cam_a.ShowText = True
        Me.cam_a.Size = New System.Drawing.Size(92, 81)
        Me.cam_a.TabIndex = 4
        '
        'lb_cama
        '
        Me.lb_cama.AutoSize = True
        Me.lb_cama.Location = New System.Drawing.Point(239, 87)
        Me.lb_cama.Name = "lb_cama"
        Me.lb_cama.Size = New System.Drawing.Size(95, 13)
        Me.lb_cama.TabIndex = 5
        Me.lb_cama.Text = "Wrong Req. estim."
        '
        'cam_delayRate
        '
        Me.cam_delayRate.Location = New System.Drawing.Point(144, 3)
        Me.cam_delayRate.Name = "cam_delayRate"
        Me.cam_delayRate.ShowText = True
        Me.cam_delayRate.Size = New System.Drawing.Size(92, 81)
        Me.cam_delayRate.TabIndex = 2
        '
        'rb_cam_all
        '
        Me.rb_cam_all.AutoSize = True
        Me.rb_cam_all.Location = New System.Drawing.Point(21, 36)
        Me.rb_cam_all.Name = "rb_cam_all"
        Me.rb_cam_all.Size = New System.Drawing.Size(36, 17)
        Me.rb_cam_all.TabIndex = 1
        Me.rb_cam_all.Text = "All"
        Me.rb_cam_all.UseVisualStyleBackColor = True
        '
        'rb_cam_perCustomer
        '
        Me.rb_cam_perCustomer.AutoSize = True
        Me.rb_cam_perCustomer.Checked = True
        Me.rb_cam_perCustomer.Location = New System.Drawing.Point(21, 13)
        Me.rb_cam_perCustomer.Name = "rb_cam_perCustomer"
        Me.rb_cam_perCustomer.Size = New System.Drawing.Size(87, 17)
        Me.rb_cam_perCustomer.TabIndex = 0
        Me.rb_cam_perCustomer.TabStop = True
        Me.rb_cam_perCustomer.Text = "Per customer"
        Me.rb_cam_perCustomer.UseVisualStyleBackColor = True
        '
        'lb_camdelay
        '
        Me.lb_camdelay.AutoSize = True
        Me.lb_camdelay.Location = New System.Drawing.Point(163, 87)
        Me.lb_camdelay.Name = "lb_camdelay"
        Me.lb_camdelay.Size = New System.Drawing.Size(55, 13)
        Me.lb_camdelay.TabIndex = 3
        Me.lb_camdelay.Text = "Delay rate"
        '
        'cam
        '
        Me.cam.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cam.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cam.Location = New System.Drawing.Point(698, 101)
        Me.cam.Name = "cam"
        Me.cam.ShowText = True
        Me.cam.Size = New System.Drawing.Size(84, 66)
        Me.cam.TabIndex = 18
        Me.cam.Visible = False
        '
        'frm_stat_LeadtimePerformance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(794, 515)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cam)
        Me.Controls.Add(Me.lbl_percent)
        Me.Controls.Add(Me.tbx_rate)
        Me.Controls.Add(Me.lbl_rate)
        Me.Controls.Add(Me.pb_detail)
        Me.Controls.Add(Me.btn_detail)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btn_Excel)
        Me.Controls.Add(Me.btn_extract)
        Me.Controls.Add(Me.groupbox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(810, 100)
        Me.Name = "frm_stat_LeadtimePerformance"
        Me.Text = "Suppliers leadtime"
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.bind_criticity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bind_origin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupbox2.ResumeLayout(False)
        Me.groupbox2.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.pb_detail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.pnl_cam.ResumeLayout(False)
        Me.pnl_cam.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grid As System.Windows.Forms.DataGridView
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtp_fin As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtp_debut As System.Windows.Forms.DateTimePicker
    Friend WithEvents cbx_site As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chk_vendor As System.Windows.Forms.CheckBox
    Friend WithEvents lb_vendor As System.Windows.Forms.Label
    Friend WithEvents tbt_vendor As SPM_Core.CacheTools.Tiers.TextBoxTiers
    Friend WithEvents groupbox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rb_notJustified As System.Windows.Forms.RadioButton
    Friend WithEvents rb_delayed As System.Windows.Forms.RadioButton
    Friend WithEvents rb_all As System.Windows.Forms.RadioButton
    Friend WithEvents btn_extract As System.Windows.Forms.Button
    Friend WithEvents btn_Excel As System.Windows.Forms.Button
    Friend WithEvents chk_customer As System.Windows.Forms.CheckBox
    Friend WithEvents lb_customer As System.Windows.Forms.Label
    Friend WithEvents tbt_customer As SPM_Core.CacheTools.Tiers.TextBoxTiers
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btn_detail As System.Windows.Forms.Button
    Friend WithEvents pb_detail As System.Windows.Forms.PictureBox
    Friend WithEvents tbx_rate As System.Windows.Forms.TextBox
    Friend WithEvents lbl_rate As System.Windows.Forms.Label
    Friend WithEvents lbl_percent As System.Windows.Forms.Label
    Friend WithEvents cam As SPM.CCamembert
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pnl_cam As System.Windows.Forms.Panel
    Friend WithEvents lb_camdelay As System.Windows.Forms.Label
    Friend WithEvents cam_delayRate As SPM.CCamembert
    Friend WithEvents rb_cam_all As System.Windows.Forms.RadioButton
    Friend WithEvents rb_cam_perCustomer As System.Windows.Forms.RadioButton
    Friend WithEvents cam_b As SPM.CCamembert
    Friend WithEvents lb_camb As System.Windows.Forms.Label
    Friend WithEvents cam_a As SPM.CCamembert
    Friend WithEvents lb_cama As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pnl_d As System.Windows.Forms.Panel
    Friend WithEvents pnl_c As System.Windows.Forms.Panel
    Friend WithEvents pnl_b As System.Windows.Forms.Panel
    Friend WithEvents pnl_a As System.Windows.Forms.Panel
    Friend WithEvents lbl_e As System.Windows.Forms.Label
    Friend WithEvents lbl_d As System.Windows.Forms.Label
    Friend WithEvents lbl_c As System.Windows.Forms.Label
    Friend WithEvents lbl_b As System.Windows.Forms.Label
    Friend WithEvents cbx_criticity As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_criticity As System.Windows.Forms.Label
    Friend WithEvents cbx_origin As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_origin As System.Windows.Forms.Label
    Friend WithEvents chk_criticity As System.Windows.Forms.CheckBox
    Friend WithEvents chk_origin As System.Windows.Forms.CheckBox
    Friend WithEvents bind_criticity As System.Windows.Forms.BindingSource
    Friend WithEvents bind_origin As System.Windows.Forms.BindingSource
End Class
