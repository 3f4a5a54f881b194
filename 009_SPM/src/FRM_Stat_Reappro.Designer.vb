<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_Stat_Reappro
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_Stat_Reappro))
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ViewPNToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_limits = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ctx_delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.nbLine = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cbx_manuf = New System.Windows.Forms.CheckBox()
        Me.TBT_Manuf = New SPM_Core.CacheTools.Tiers.TextBoxTiers()
        Me.TBT_Vendor = New SPM_Core.CacheTools.Tiers.TextBoxTiers()
        Me.cbx_vendor = New System.Windows.Forms.CheckBox()
        Me.cbx_famille = New System.Windows.Forms.ComboBox()
        Me.chk_famille = New System.Windows.Forms.CheckBox()
        Me.cbx_cust = New System.Windows.Forms.CheckBox()
        Me.TBT_Customer = New SPM_Core.CacheTools.Tiers.TextBoxTiers()
        Me.btn_Options = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_excel = New System.Windows.Forms.Button()
        Me.cbx = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbx_outlet = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btn_extract = New System.Windows.Forms.Button()
        Me.cbx_store = New System.Windows.Forms.ComboBox()
        Me.dtp = New System.Windows.Forms.DateTimePicker()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.grid = New System.Windows.Forms.DataGridView()
        Me.TB_NBCommandes = New System.Windows.Forms.TrackBar()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PNL_TB = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TB_LastLeadTime = New System.Windows.Forms.TrackBar()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TB_QteTotaleDispo = New System.Windows.Forms.TrackBar()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TB_QtySortie = New System.Windows.Forms.TrackBar()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.RB_VendorInUse = New System.Windows.Forms.RadioButton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.RB_VendorWithPriceList = New System.Windows.Forms.RadioButton()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_NBCommandes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_TB.SuspendLayout()
        CType(Me.TB_LastLeadTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_QteTotaleDispo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_QtySortie, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewPNToolStripMenuItem, Me.ctx_limits, Me.ToolStripSeparator1, Me.ctx_delete})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(123, 76)
        '
        'ViewPNToolStripMenuItem
        '
        Me.ViewPNToolStripMenuItem.Image = Global.SPM.My.Resources.Resources.PN_VIEW
        Me.ViewPNToolStripMenuItem.Name = "ViewPNToolStripMenuItem"
        Me.ViewPNToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.ViewPNToolStripMenuItem.Text = "View PN"
        '
        'ctx_limits
        '
        Me.ctx_limits.Name = "ctx_limits"
        Me.ctx_limits.Size = New System.Drawing.Size(122, 22)
        Me.ctx_limits.Text = "Set limits"
        Me.ctx_limits.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(119, 6)
        '
        'ctx_delete
        '
        Me.ctx_delete.Image = Global.SPM.My.Resources.Resources.delete
        Me.ctx_delete.Name = "ctx_delete"
        Me.ctx_delete.Size = New System.Drawing.Size(122, 22)
        Me.ctx_delete.Text = "Hide"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.nbLine})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 502)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(806, 22)
        Me.StatusStrip1.TabIndex = 12
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(49, 17)
        Me.ToolStripStatusLabel1.Text = "   Lines :"
        '
        'nbLine
        '
        Me.nbLine.Name = "nbLine"
        Me.nbLine.Size = New System.Drawing.Size(13, 17)
        Me.nbLine.Text = "0"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.RB_VendorWithPriceList)
        Me.Panel2.Controls.Add(Me.RB_VendorInUse)
        Me.Panel2.Controls.Add(Me.cbx_manuf)
        Me.Panel2.Controls.Add(Me.TBT_Manuf)
        Me.Panel2.Controls.Add(Me.TBT_Vendor)
        Me.Panel2.Controls.Add(Me.cbx_vendor)
        Me.Panel2.Controls.Add(Me.cbx_famille)
        Me.Panel2.Controls.Add(Me.chk_famille)
        Me.Panel2.Controls.Add(Me.cbx_cust)
        Me.Panel2.Controls.Add(Me.TBT_Customer)
        Me.Panel2.Controls.Add(Me.btn_Options)
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.btn_excel)
        Me.Panel2.Controls.Add(Me.cbx)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.cbx_outlet)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.btn_extract)
        Me.Panel2.Controls.Add(Me.cbx_store)
        Me.Panel2.Controls.Add(Me.dtp)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(806, 136)
        Me.Panel2.TabIndex = 17
        '
        'cbx_manuf
        '
        Me.cbx_manuf.AutoSize = True
        Me.cbx_manuf.Location = New System.Drawing.Point(358, 92)
        Me.cbx_manuf.Name = "cbx_manuf"
        Me.cbx_manuf.Size = New System.Drawing.Size(62, 17)
        Me.cbx_manuf.TabIndex = 35
        Me.cbx_manuf.Text = "Manuf :"
        Me.cbx_manuf.UseVisualStyleBackColor = True
        '
        'TBT_Manuf
        '
        Me.TBT_Manuf.Enabled = False
        Me.TBT_Manuf.Location = New System.Drawing.Point(437, 90)
        Me.TBT_Manuf.Name = "TBT_Manuf"
        Me.TBT_Manuf.Size = New System.Drawing.Size(238, 20)
        Me.TBT_Manuf.TabIndex = 34
        Me.TBT_Manuf.TypeDeTiers = TalvoVia.RSCache.typeCacheTiers.TOUS
        '
        'TBT_Vendor
        '
        Me.TBT_Vendor.Enabled = False
        Me.TBT_Vendor.Location = New System.Drawing.Point(170, 90)
        Me.TBT_Vendor.Name = "TBT_Vendor"
        Me.TBT_Vendor.Size = New System.Drawing.Size(178, 20)
        Me.TBT_Vendor.TabIndex = 34
        Me.TBT_Vendor.TypeDeTiers = TalvoVia.RSCache.typeCacheTiers.TOUS
        '
        'cbx_vendor
        '
        Me.cbx_vendor.AutoSize = True
        Me.cbx_vendor.Location = New System.Drawing.Point(69, 92)
        Me.cbx_vendor.Name = "cbx_vendor"
        Me.cbx_vendor.Size = New System.Drawing.Size(66, 17)
        Me.cbx_vendor.TabIndex = 33
        Me.cbx_vendor.Text = "Vendor :"
        Me.cbx_vendor.UseVisualStyleBackColor = True
        '
        'cbx_famille
        '
        Me.cbx_famille.DisplayMember = "id"
        Me.cbx_famille.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_famille.Enabled = False
        Me.cbx_famille.FormattingEnabled = True
        Me.cbx_famille.Location = New System.Drawing.Point(171, 63)
        Me.cbx_famille.Name = "cbx_famille"
        Me.cbx_famille.Size = New System.Drawing.Size(178, 21)
        Me.cbx_famille.TabIndex = 32
        Me.cbx_famille.ValueMember = "id"
        '
        'chk_famille
        '
        Me.chk_famille.AutoSize = True
        Me.chk_famille.Location = New System.Drawing.Point(69, 65)
        Me.chk_famille.Name = "chk_famille"
        Me.chk_famille.Size = New System.Drawing.Size(61, 17)
        Me.chk_famille.TabIndex = 31
        Me.chk_famille.Text = "Family :"
        Me.chk_famille.UseVisualStyleBackColor = True
        '
        'cbx_cust
        '
        Me.cbx_cust.AutoSize = True
        Me.cbx_cust.Location = New System.Drawing.Point(358, 66)
        Me.cbx_cust.Name = "cbx_cust"
        Me.cbx_cust.Size = New System.Drawing.Size(76, 17)
        Me.cbx_cust.TabIndex = 30
        Me.cbx_cust.Text = "Customer :"
        Me.cbx_cust.UseVisualStyleBackColor = True
        '
        'TBT_Customer
        '
        Me.TBT_Customer.Enabled = False
        Me.TBT_Customer.Location = New System.Drawing.Point(437, 63)
        Me.TBT_Customer.Name = "TBT_Customer"
        Me.TBT_Customer.Size = New System.Drawing.Size(238, 20)
        Me.TBT_Customer.TabIndex = 29
        Me.TBT_Customer.TypeDeTiers = TalvoVia.RSCache.typeCacheTiers.CLIENTS
        '
        'btn_Options
        '
        Me.btn_Options.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Options.Location = New System.Drawing.Point(693, 63)
        Me.btn_Options.Name = "btn_Options"
        Me.btn_Options.Size = New System.Drawing.Size(101, 23)
        Me.btn_Options.TabIndex = 27
        Me.btn_Options.Text = "Options"
        Me.btn_Options.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.SPM.My.Resources.Resources.loop_config_48
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 26
        Me.PictureBox1.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(252, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 13)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "month"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(374, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Outlet :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(66, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Analysis start date :"
        '
        'btn_excel
        '
        Me.btn_excel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_excel.Image = Global.SPM.My.Resources.Resources.Excel
        Me.btn_excel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_excel.Location = New System.Drawing.Point(693, 36)
        Me.btn_excel.Name = "btn_excel"
        Me.btn_excel.Size = New System.Drawing.Size(101, 24)
        Me.btn_excel.TabIndex = 24
        Me.btn_excel.Text = "Excel"
        Me.btn_excel.UseVisualStyleBackColor = True
        '
        'cbx
        '
        Me.cbx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx.FormattingEnabled = True
        Me.cbx.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.cbx.Location = New System.Drawing.Point(171, 36)
        Me.cbx.Name = "cbx"
        Me.cbx.Size = New System.Drawing.Size(75, 21)
        Me.cbx.TabIndex = 19
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(374, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Store :"
        '
        'cbx_outlet
        '
        Me.cbx_outlet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_outlet.FormattingEnabled = True
        Me.cbx_outlet.Location = New System.Drawing.Point(437, 10)
        Me.cbx_outlet.Name = "cbx_outlet"
        Me.cbx_outlet.Size = New System.Drawing.Size(238, 21)
        Me.cbx_outlet.TabIndex = 21
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(66, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Forecast period  :"
        '
        'btn_extract
        '
        Me.btn_extract.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_extract.Image = Global.SPM.My.Resources.Resources.Refresh_small
        Me.btn_extract.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_extract.Location = New System.Drawing.Point(693, 9)
        Me.btn_extract.Name = "btn_extract"
        Me.btn_extract.Size = New System.Drawing.Size(101, 24)
        Me.btn_extract.TabIndex = 15
        Me.btn_extract.Text = "Extract"
        Me.btn_extract.UseVisualStyleBackColor = True
        '
        'cbx_store
        '
        Me.cbx_store.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_store.FormattingEnabled = True
        Me.cbx_store.Location = New System.Drawing.Point(437, 37)
        Me.cbx_store.Name = "cbx_store"
        Me.cbx_store.Size = New System.Drawing.Size(238, 21)
        Me.cbx_store.TabIndex = 23
        '
        'dtp
        '
        Me.dtp.Location = New System.Drawing.Point(170, 10)
        Me.dtp.Name = "dtp"
        Me.dtp.Size = New System.Drawing.Size(178, 20)
        Me.dtp.TabIndex = 17
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.grid)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 136)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(686, 366)
        Me.Panel1.TabIndex = 19
        '
        'grid
        '
        Me.grid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                                Or System.Windows.Forms.AnchorStyles.Left) _
                                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid.ContextMenuStrip = Me.ContextMenuStrip1
        Me.grid.Location = New System.Drawing.Point(12, 3)
        Me.grid.Name = "grid"
        Me.grid.Size = New System.Drawing.Size(661, 360)
        Me.grid.TabIndex = 0
        '
        'TB_NBCommandes
        '
        Me.TB_NBCommandes.Location = New System.Drawing.Point(3, 69)
        Me.TB_NBCommandes.Name = "TB_NBCommandes"
        Me.TB_NBCommandes.Size = New System.Drawing.Size(114, 45)
        Me.TB_NBCommandes.TabIndex = 15
        Me.TB_NBCommandes.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.TB_NBCommandes.Value = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(18, 53)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Customer's order"
        '
        'PNL_TB
        '
        Me.PNL_TB.Controls.Add(Me.Label9)
        Me.PNL_TB.Controls.Add(Me.TB_LastLeadTime)
        Me.PNL_TB.Controls.Add(Me.Label8)
        Me.PNL_TB.Controls.Add(Me.TB_QteTotaleDispo)
        Me.PNL_TB.Controls.Add(Me.Label7)
        Me.PNL_TB.Controls.Add(Me.TB_QtySortie)
        Me.PNL_TB.Controls.Add(Me.Label12)
        Me.PNL_TB.Controls.Add(Me.Label11)
        Me.PNL_TB.Controls.Add(Me.Label10)
        Me.PNL_TB.Controls.Add(Me.Label6)
        Me.PNL_TB.Controls.Add(Me.TB_NBCommandes)
        Me.PNL_TB.Dock = System.Windows.Forms.DockStyle.Right
        Me.PNL_TB.Location = New System.Drawing.Point(686, 136)
        Me.PNL_TB.Name = "PNL_TB"
        Me.PNL_TB.Size = New System.Drawing.Size(120, 366)
        Me.PNL_TB.TabIndex = 18
        Me.PNL_TB.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(24, 245)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 13)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Last lead time"
        '
        'TB_LastLeadTime
        '
        Me.TB_LastLeadTime.Location = New System.Drawing.Point(3, 261)
        Me.TB_LastLeadTime.Name = "TB_LastLeadTime"
        Me.TB_LastLeadTime.Size = New System.Drawing.Size(114, 45)
        Me.TB_LastLeadTime.TabIndex = 23
        Me.TB_LastLeadTime.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.TB_LastLeadTime.Value = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(14, 181)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 13)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Total available qty"
        '
        'TB_QteTotaleDispo
        '
        Me.TB_QteTotaleDispo.Location = New System.Drawing.Point(3, 197)
        Me.TB_QteTotaleDispo.Name = "TB_QteTotaleDispo"
        Me.TB_QteTotaleDispo.Size = New System.Drawing.Size(114, 45)
        Me.TB_QteTotaleDispo.TabIndex = 21
        Me.TB_QteTotaleDispo.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.TB_QteTotaleDispo.Value = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(26, 117)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Delivered qty"
        '
        'TB_QtySortie
        '
        Me.TB_QtySortie.Location = New System.Drawing.Point(3, 133)
        Me.TB_QtySortie.Name = "TB_QtySortie"
        Me.TB_QtySortie.Size = New System.Drawing.Size(114, 45)
        Me.TB_QtySortie.TabIndex = 19
        Me.TB_QtySortie.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.TB_QtySortie.Value = 10
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(88, 309)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 13)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "max."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(4, 309)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(26, 13)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "min."
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.SandyBrown
        Me.Label10.Location = New System.Drawing.Point(3, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(113, 16)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Priority weights"
        '
        'RB_VendorInUse
        '
        Me.RB_VendorInUse.AutoSize = True
        Me.RB_VendorInUse.Checked = True
        Me.RB_VendorInUse.Location = New System.Drawing.Point(170, 116)
        Me.RB_VendorInUse.Name = "RB_VendorInUse"
        Me.RB_VendorInUse.Size = New System.Drawing.Size(212, 17)
        Me.RB_VendorInUse.TabIndex = 36
        Me.RB_VendorInUse.TabStop = True
        Me.RB_VendorInUse.Text = "Vendor in use during the analysis period"
        Me.RB_VendorInUse.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(66, 118)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(87, 13)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "Vendor relation  :"
        '
        'RB_VendorWithPriceList
        '
        Me.RB_VendorWithPriceList.AutoSize = True
        Me.RB_VendorWithPriceList.Location = New System.Drawing.Point(437, 116)
        Me.RB_VendorWithPriceList.Name = "RB_VendorWithPriceList"
        Me.RB_VendorWithPriceList.Size = New System.Drawing.Size(193, 17)
        Me.RB_VendorWithPriceList.TabIndex = 36
        Me.RB_VendorWithPriceList.Text = "Vendor with the parts in his price list"
        Me.RB_VendorWithPriceList.UseVisualStyleBackColor = True
        '
        'FRM_Stat_Reappro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(806, 524)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PNL_TB)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(814, 420)
        Me.Name = "FRM_Stat_Reappro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Re-provisioning"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_NBCommandes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_TB.ResumeLayout(False)
        Me.PNL_TB.PerformLayout()
        CType(Me.TB_LastLeadTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_QteTotaleDispo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_QtySortie, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ViewPNToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents nbLine As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ctx_delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_limits As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_excel As System.Windows.Forms.Button
    Friend WithEvents cbx As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbx_outlet As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btn_extract As System.Windows.Forms.Button
    Friend WithEvents cbx_store As System.Windows.Forms.ComboBox
    Friend WithEvents dtp As System.Windows.Forms.DateTimePicker
    Friend WithEvents btn_Options As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents grid As System.Windows.Forms.DataGridView
    Friend WithEvents TB_NBCommandes As System.Windows.Forms.TrackBar
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PNL_TB As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TB_QteTotaleDispo As System.Windows.Forms.TrackBar
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TB_QtySortie As System.Windows.Forms.TrackBar
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TB_LastLeadTime As System.Windows.Forms.TrackBar
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TBT_Customer As SPM_Core.CacheTools.Tiers.TextBoxTiers
    Friend WithEvents cbx_cust As System.Windows.Forms.CheckBox
    Friend WithEvents cbx_famille As System.Windows.Forms.ComboBox
    Friend WithEvents chk_famille As System.Windows.Forms.CheckBox
    Friend WithEvents cbx_vendor As System.Windows.Forms.CheckBox
    Friend WithEvents TBT_Vendor As SPM_Core.CacheTools.Tiers.TextBoxTiers
    Friend WithEvents cbx_manuf As System.Windows.Forms.CheckBox
    Friend WithEvents TBT_Manuf As SPM_Core.CacheTools.Tiers.TextBoxTiers
    Friend WithEvents RB_VendorWithPriceList As System.Windows.Forms.RadioButton
    Friend WithEvents RB_VendorInUse As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
End Class
