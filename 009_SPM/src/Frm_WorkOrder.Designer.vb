<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_WorkOrder
    Inherits SPM.CDocMDI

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
        Me.components = New System.ComponentModel.Container
        Dim IDCONDLabel As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_WorkOrder))
        Me.GPB_GENERAL = New System.Windows.Forms.GroupBox
        Me.LibelleUOM = New System.Windows.Forms.Label
        Me.cbx_cond = New System.Windows.Forms.ComboBox
        Me.Bind_Cmd = New System.Windows.Forms.BindingSource(Me.components)
        Me.Bind_Condition = New System.Windows.Forms.BindingSource(Me.components)
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Bind_synthese = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbx_devise = New System.Windows.Forms.ComboBox
        Me.Bind_Devise = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label5 = New System.Windows.Forms.Label
        Me.dtp_expdate = New System.Windows.Forms.DateTimePicker
        Me.tbx_unitprice = New System.Windows.Forms.TextBox
        Me.cbx_uomQty = New System.Windows.Forms.ComboBox
        Me.Bind_UOM = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label3 = New System.Windows.Forms.Label
        Me.TBX_NBR = New System.Windows.Forms.TextBox
        Me.dtp_manufdate = New System.Windows.Forms.DateTimePicker
        Me.LBL_Nbr = New System.Windows.Forms.Label
        Me.cbx_Store = New System.Windows.Forms.ComboBox
        Me.Bind_Store = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label4 = New System.Windows.Forms.Label
        Me.tbx_Kit = New System.Windows.Forms.TextBox
        Me.btn_kit = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.LBL_RECEIPT = New System.Windows.Forms.Label
        Me.DTP_Deadline = New System.Windows.Forms.DateTimePicker
        Me.TBX_NUMBER = New System.Windows.Forms.TextBox
        Me.BTN_NUMBER = New System.Windows.Forms.Button
        Me.LBL_NUMBER = New System.Windows.Forms.Label
        Me.CBX_SITE = New System.Windows.Forms.ComboBox
        Me.Bind_Site = New System.Windows.Forms.BindingSource(Me.components)
        Me.LBL_SITE = New System.Windows.Forms.Label
        Me.DTP_DATE = New System.Windows.Forms.DateTimePicker
        Me.LBL_DATE = New System.Windows.Forms.Label
        Me.Tab_General = New System.Windows.Forms.TabControl
        Me.Tab_Process = New System.Windows.Forms.TabPage
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btn_making = New System.Windows.Forms.Button
        Me.btn_createReq = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.tbx_availaibleKitQty = New System.Windows.Forms.TextBox
        Me.tbx_req = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.btn_CreateRF = New System.Windows.Forms.Button
        Me.btn_createDN = New System.Windows.Forms.Button
        Me.NUD_QtyKitToDeliver = New System.Windows.Forms.NumericUpDown
        Me.NUD_QtyKitToPrepare = New System.Windows.Forms.NumericUpDown
        Me.tbx_QtyInProgress = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Tab_Synthese = New System.Windows.Forms.TabPage
        Me.Grid_Synthesis = New System.Windows.Forms.DataGridView
        Me.ctx_synthesis = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctx_synthesis_open = New System.Windows.Forms.ToolStripMenuItem
        Me.ctx_rf = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctx_rf_open = New System.Windows.Forms.ToolStripMenuItem
        Me.ctx_dn = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctx_dn_open = New System.Windows.Forms.ToolStripMenuItem
        Me.Label12 = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.stat = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.chk_inProgress = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.tbx_user = New System.Windows.Forms.TextBox
        Me.TBX_STATUS = New System.Windows.Forms.TextBox
        Me.LBL_STATUS = New System.Windows.Forms.Label
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Tab_History = New System.Windows.Forms.TabControl
        Me.Tab_RF = New System.Windows.Forms.TabPage
        Me.Grid_KitReceivedFromWorkShop = New System.Windows.Forms.DataGridView
        Me.Tab_DN = New System.Windows.Forms.TabPage
        Me.grid_PartsInWorkshop = New System.Windows.Forms.DataGridView
        IDCONDLabel = New System.Windows.Forms.Label
        Me.GPB_GENERAL.SuspendLayout()
        CType(Me.Bind_Cmd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_Condition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_synthese, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_Devise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_UOM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_Store, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_Site, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_General.SuspendLayout()
        Me.Tab_Process.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_QtyKitToDeliver, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_QtyKitToPrepare, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Synthese.SuspendLayout()
        CType(Me.Grid_Synthesis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctx_synthesis.SuspendLayout()
        Me.ctx_rf.SuspendLayout()
        Me.ctx_dn.SuspendLayout()
        Me.stat.SuspendLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_History.SuspendLayout()
        Me.Tab_RF.SuspendLayout()
        CType(Me.Grid_KitReceivedFromWorkShop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_DN.SuspendLayout()
        CType(Me.grid_PartsInWorkshop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'IDCONDLabel
        '
        IDCONDLabel.AutoSize = True
        IDCONDLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        IDCONDLabel.Location = New System.Drawing.Point(263, 70)
        IDCONDLabel.Name = "IDCONDLabel"
        IDCONDLabel.Size = New System.Drawing.Size(51, 13)
        IDCONDLabel.TabIndex = 73
        IDCONDLabel.Text = "Condition"
        '
        'GPB_GENERAL
        '
        Me.GPB_GENERAL.Controls.Add(Me.LibelleUOM)
        Me.GPB_GENERAL.Controls.Add(Me.cbx_cond)
        Me.GPB_GENERAL.Controls.Add(IDCONDLabel)
        Me.GPB_GENERAL.Controls.Add(Me.TextBox1)
        Me.GPB_GENERAL.Controls.Add(Me.Label6)
        Me.GPB_GENERAL.Controls.Add(Me.Label2)
        Me.GPB_GENERAL.Controls.Add(Me.cbx_devise)
        Me.GPB_GENERAL.Controls.Add(Me.Label5)
        Me.GPB_GENERAL.Controls.Add(Me.dtp_expdate)
        Me.GPB_GENERAL.Controls.Add(Me.tbx_unitprice)
        Me.GPB_GENERAL.Controls.Add(Me.cbx_uomQty)
        Me.GPB_GENERAL.Controls.Add(Me.Label3)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_NBR)
        Me.GPB_GENERAL.Controls.Add(Me.dtp_manufdate)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_Nbr)
        Me.GPB_GENERAL.Controls.Add(Me.cbx_Store)
        Me.GPB_GENERAL.Controls.Add(Me.Label4)
        Me.GPB_GENERAL.Controls.Add(Me.tbx_Kit)
        Me.GPB_GENERAL.Controls.Add(Me.btn_kit)
        Me.GPB_GENERAL.Controls.Add(Me.Label1)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_RECEIPT)
        Me.GPB_GENERAL.Controls.Add(Me.DTP_Deadline)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_NUMBER)
        Me.GPB_GENERAL.Controls.Add(Me.BTN_NUMBER)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_NUMBER)
        Me.GPB_GENERAL.Controls.Add(Me.CBX_SITE)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_SITE)
        Me.GPB_GENERAL.Controls.Add(Me.DTP_DATE)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_DATE)
        Me.GPB_GENERAL.Location = New System.Drawing.Point(12, 12)
        Me.GPB_GENERAL.Name = "GPB_GENERAL"
        Me.GPB_GENERAL.Size = New System.Drawing.Size(528, 174)
        Me.GPB_GENERAL.TabIndex = 5
        Me.GPB_GENERAL.TabStop = False
        Me.GPB_GENERAL.Text = "General"
        '
        'LibelleUOM
        '
        Me.LibelleUOM.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_UOM, "libelle", True))
        Me.LibelleUOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LibelleUOM.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LibelleUOM.Location = New System.Drawing.Point(443, 43)
        Me.LibelleUOM.Name = "LibelleUOM"
        Me.LibelleUOM.Size = New System.Drawing.Size(64, 16)
        Me.LibelleUOM.TabIndex = 75
        Me.LibelleUOM.Text = "UOM"
        Me.LibelleUOM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbx_cond
        '
        Me.cbx_cond.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Cmd, "IDCOND", True))
        Me.cbx_cond.DataSource = Me.Bind_Condition
        Me.cbx_cond.DisplayMember = "libelle"
        Me.cbx_cond.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_cond.FormattingEnabled = True
        Me.cbx_cond.Location = New System.Drawing.Point(341, 67)
        Me.cbx_cond.Name = "cbx_cond"
        Me.cbx_cond.Size = New System.Drawing.Size(96, 21)
        Me.cbx_cond.TabIndex = 74
        Me.cbx_cond.ValueMember = "id"
        '
        'Bind_Cmd
        '
        Me.Bind_Cmd.DataMember = "TBL_KIT_WORKORDER"
        '
        'Bind_Condition
        '
        Me.Bind_Condition.DataMember = "Conditions"
        '
        'TextBox1
        '
        Me.TextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_synthese, "NBKITCREATED", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "N2"))
        Me.TextBox1.Location = New System.Drawing.Point(341, 42)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(96, 20)
        Me.TextBox1.TabIndex = 71
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Bind_synthese
        '
        Me.Bind_synthese.DataMember = "TBL_VKIT_SYNTHESE"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(263, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 16)
        Me.Label6.TabIndex = 70
        Me.Label6.Text = "Qty created"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(263, 122)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 20)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Exp. date"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbx_devise
        '
        Me.cbx_devise.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Cmd, "IDDEVISE", True))
        Me.cbx_devise.DataSource = Me.Bind_Devise
        Me.cbx_devise.DisplayMember = "libelle"
        Me.cbx_devise.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_devise.FormattingEnabled = True
        Me.cbx_devise.Location = New System.Drawing.Point(443, 147)
        Me.cbx_devise.Name = "cbx_devise"
        Me.cbx_devise.Size = New System.Drawing.Size(79, 21)
        Me.cbx_devise.TabIndex = 66
        Me.cbx_devise.ValueMember = "id"
        '
        'Bind_Devise
        '
        Me.Bind_Devise.DataMember = "Devises"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(263, 149)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 16)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Unit price"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtp_expdate
        '
        Me.dtp_expdate.CustomFormat = ""
        Me.dtp_expdate.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.Bind_Cmd, "DATE_EXP", True))
        Me.dtp_expdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_expdate.Location = New System.Drawing.Point(341, 122)
        Me.dtp_expdate.Name = "dtp_expdate"
        Me.dtp_expdate.Size = New System.Drawing.Size(181, 20)
        Me.dtp_expdate.TabIndex = 26
        '
        'tbx_unitprice
        '
        Me.tbx_unitprice.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Cmd, "UNITPRICE", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "N4"))
        Me.tbx_unitprice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.tbx_unitprice.Location = New System.Drawing.Point(341, 147)
        Me.tbx_unitprice.Name = "tbx_unitprice"
        Me.tbx_unitprice.Size = New System.Drawing.Size(96, 20)
        Me.tbx_unitprice.TabIndex = 30
        Me.tbx_unitprice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbx_uomQty
        '
        Me.cbx_uomQty.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Cmd, "IDUOM", True))
        Me.cbx_uomQty.DataSource = Me.Bind_UOM
        Me.cbx_uomQty.DisplayMember = "libelle"
        Me.cbx_uomQty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_uomQty.FormattingEnabled = True
        Me.cbx_uomQty.Location = New System.Drawing.Point(443, 16)
        Me.cbx_uomQty.Name = "cbx_uomQty"
        Me.cbx_uomQty.Size = New System.Drawing.Size(79, 21)
        Me.cbx_uomQty.TabIndex = 69
        Me.cbx_uomQty.ValueMember = "id"
        '
        'Bind_UOM
        '
        Me.Bind_UOM.DataMember = "uoms"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(263, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 16)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Manuf. date"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TBX_NBR
        '
        Me.TBX_NBR.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Cmd, "QTY", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "N2"))
        Me.TBX_NBR.Location = New System.Drawing.Point(341, 16)
        Me.TBX_NBR.Name = "TBX_NBR"
        Me.TBX_NBR.Size = New System.Drawing.Size(96, 20)
        Me.TBX_NBR.TabIndex = 68
        Me.TBX_NBR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dtp_manufdate
        '
        Me.dtp_manufdate.CustomFormat = ""
        Me.dtp_manufdate.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.Bind_Cmd, "DATE_MANUF", True))
        Me.dtp_manufdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_manufdate.Location = New System.Drawing.Point(341, 96)
        Me.dtp_manufdate.Name = "dtp_manufdate"
        Me.dtp_manufdate.Size = New System.Drawing.Size(181, 20)
        Me.dtp_manufdate.TabIndex = 24
        '
        'LBL_Nbr
        '
        Me.LBL_Nbr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_Nbr.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_Nbr.Location = New System.Drawing.Point(263, 17)
        Me.LBL_Nbr.Name = "LBL_Nbr"
        Me.LBL_Nbr.Size = New System.Drawing.Size(72, 16)
        Me.LBL_Nbr.TabIndex = 67
        Me.LBL_Nbr.Text = "Qty to create"
        Me.LBL_Nbr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbx_Store
        '
        Me.cbx_Store.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Cmd, "IDTIERS_STORE", True))
        Me.cbx_Store.DataSource = Me.Bind_Store
        Me.cbx_Store.DisplayMember = "codeName"
        Me.cbx_Store.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_Store.ItemHeight = 13
        Me.cbx_Store.Location = New System.Drawing.Point(80, 93)
        Me.cbx_Store.Name = "cbx_Store"
        Me.cbx_Store.Size = New System.Drawing.Size(160, 21)
        Me.cbx_Store.TabIndex = 28
        Me.cbx_Store.ValueMember = "idTiers_Depot"
        '
        'Bind_Store
        '
        Me.Bind_Store.DataMember = "TBL_CacheDepot"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(8, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 16)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "Store"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbx_Kit
        '
        Me.tbx_Kit.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Cmd, "PN", True))
        Me.tbx_Kit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.tbx_Kit.Location = New System.Drawing.Point(80, 41)
        Me.tbx_Kit.Name = "tbx_Kit"
        Me.tbx_Kit.ReadOnly = True
        Me.tbx_Kit.Size = New System.Drawing.Size(128, 20)
        Me.tbx_Kit.TabIndex = 21
        '
        'btn_kit
        '
        Me.btn_kit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_kit.Location = New System.Drawing.Point(216, 41)
        Me.btn_kit.Name = "btn_kit"
        Me.btn_kit.Size = New System.Drawing.Size(24, 20)
        Me.btn_kit.TabIndex = 22
        Me.btn_kit.Text = "..."
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(8, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Kit"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBL_RECEIPT
        '
        Me.LBL_RECEIPT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_RECEIPT.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_RECEIPT.Location = New System.Drawing.Point(8, 148)
        Me.LBL_RECEIPT.Name = "LBL_RECEIPT"
        Me.LBL_RECEIPT.Size = New System.Drawing.Size(72, 20)
        Me.LBL_RECEIPT.TabIndex = 18
        Me.LBL_RECEIPT.Text = "Deadline"
        Me.LBL_RECEIPT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DTP_Deadline
        '
        Me.DTP_Deadline.CustomFormat = ""
        Me.DTP_Deadline.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.Bind_Cmd, "DATE_DEADLINE", True))
        Me.DTP_Deadline.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_Deadline.Location = New System.Drawing.Point(80, 148)
        Me.DTP_Deadline.Name = "DTP_Deadline"
        Me.DTP_Deadline.Size = New System.Drawing.Size(160, 20)
        Me.DTP_Deadline.TabIndex = 19
        '
        'TBX_NUMBER
        '
        Me.TBX_NUMBER.BackColor = System.Drawing.Color.AliceBlue
        Me.TBX_NUMBER.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TBX_NUMBER.Location = New System.Drawing.Point(80, 16)
        Me.TBX_NUMBER.Name = "TBX_NUMBER"
        Me.TBX_NUMBER.ReadOnly = True
        Me.TBX_NUMBER.Size = New System.Drawing.Size(128, 20)
        Me.TBX_NUMBER.TabIndex = 1
        '
        'BTN_NUMBER
        '
        Me.BTN_NUMBER.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BTN_NUMBER.Location = New System.Drawing.Point(216, 16)
        Me.BTN_NUMBER.Name = "BTN_NUMBER"
        Me.BTN_NUMBER.Size = New System.Drawing.Size(24, 20)
        Me.BTN_NUMBER.TabIndex = 2
        Me.BTN_NUMBER.Text = "..."
        '
        'LBL_NUMBER
        '
        Me.LBL_NUMBER.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_NUMBER.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_NUMBER.Location = New System.Drawing.Point(8, 18)
        Me.LBL_NUMBER.Name = "LBL_NUMBER"
        Me.LBL_NUMBER.Size = New System.Drawing.Size(40, 16)
        Me.LBL_NUMBER.TabIndex = 0
        Me.LBL_NUMBER.Text = "Doc #"
        Me.LBL_NUMBER.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CBX_SITE
        '
        Me.CBX_SITE.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Cmd, "IDTIERS_OUTLET", True))
        Me.CBX_SITE.DataSource = Me.Bind_Site
        Me.CBX_SITE.DisplayMember = "NOM"
        Me.CBX_SITE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_SITE.ItemHeight = 13
        Me.CBX_SITE.Location = New System.Drawing.Point(80, 67)
        Me.CBX_SITE.Name = "CBX_SITE"
        Me.CBX_SITE.Size = New System.Drawing.Size(160, 21)
        Me.CBX_SITE.TabIndex = 11
        Me.CBX_SITE.ValueMember = "IDTIERS"
        '
        'Bind_Site
        '
        Me.Bind_Site.DataMember = "TBL_Sites"
        '
        'LBL_SITE
        '
        Me.LBL_SITE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_SITE.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_SITE.Location = New System.Drawing.Point(8, 68)
        Me.LBL_SITE.Name = "LBL_SITE"
        Me.LBL_SITE.Size = New System.Drawing.Size(66, 16)
        Me.LBL_SITE.TabIndex = 10
        Me.LBL_SITE.Text = "Outlet"
        Me.LBL_SITE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DTP_DATE
        '
        Me.DTP_DATE.CustomFormat = ""
        Me.DTP_DATE.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.Bind_Cmd, "DATE_CREATION", True))
        Me.DTP_DATE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_DATE.Location = New System.Drawing.Point(80, 122)
        Me.DTP_DATE.Name = "DTP_DATE"
        Me.DTP_DATE.Size = New System.Drawing.Size(160, 20)
        Me.DTP_DATE.TabIndex = 15
        '
        'LBL_DATE
        '
        Me.LBL_DATE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_DATE.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_DATE.Location = New System.Drawing.Point(8, 123)
        Me.LBL_DATE.Name = "LBL_DATE"
        Me.LBL_DATE.Size = New System.Drawing.Size(72, 16)
        Me.LBL_DATE.TabIndex = 14
        Me.LBL_DATE.Text = "Date"
        Me.LBL_DATE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tab_General
        '
        Me.Tab_General.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tab_General.Controls.Add(Me.Tab_Process)
        Me.Tab_General.Controls.Add(Me.Tab_Synthese)
        Me.Tab_General.Location = New System.Drawing.Point(12, 192)
        Me.Tab_General.Name = "Tab_General"
        Me.Tab_General.SelectedIndex = 0
        Me.Tab_General.Size = New System.Drawing.Size(801, 236)
        Me.Tab_General.TabIndex = 6
        '
        'Tab_Process
        '
        Me.Tab_Process.Controls.Add(Me.PictureBox7)
        Me.Tab_Process.Controls.Add(Me.PictureBox6)
        Me.Tab_Process.Controls.Add(Me.PictureBox5)
        Me.Tab_Process.Controls.Add(Me.PictureBox4)
        Me.Tab_Process.Controls.Add(Me.PictureBox3)
        Me.Tab_Process.Controls.Add(Me.PictureBox1)
        Me.Tab_Process.Controls.Add(Me.btn_making)
        Me.Tab_Process.Controls.Add(Me.btn_createReq)
        Me.Tab_Process.Controls.Add(Me.Label13)
        Me.Tab_Process.Controls.Add(Me.tbx_availaibleKitQty)
        Me.Tab_Process.Controls.Add(Me.tbx_req)
        Me.Tab_Process.Controls.Add(Me.Label15)
        Me.Tab_Process.Controls.Add(Me.Label11)
        Me.Tab_Process.Controls.Add(Me.btn_CreateRF)
        Me.Tab_Process.Controls.Add(Me.btn_createDN)
        Me.Tab_Process.Controls.Add(Me.NUD_QtyKitToDeliver)
        Me.Tab_Process.Controls.Add(Me.NUD_QtyKitToPrepare)
        Me.Tab_Process.Controls.Add(Me.tbx_QtyInProgress)
        Me.Tab_Process.Controls.Add(Me.Label9)
        Me.Tab_Process.Controls.Add(Me.Label8)
        Me.Tab_Process.Controls.Add(Me.Label10)
        Me.Tab_Process.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Process.Name = "Tab_Process"
        Me.Tab_Process.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Process.Size = New System.Drawing.Size(793, 210)
        Me.Tab_Process.TabIndex = 1
        Me.Tab_Process.Text = "Creation process"
        Me.Tab_Process.UseVisualStyleBackColor = True
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = My.Resources.Resources.arrow_right
        Me.PictureBox7.Location = New System.Drawing.Point(554, 125)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 80
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = My.Resources.Resources.arrow_right
        Me.PictureBox6.Location = New System.Drawing.Point(431, 125)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 80
        Me.PictureBox6.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = My.Resources.Resources.arrow_right
        Me.PictureBox5.Location = New System.Drawing.Point(307, 125)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 80
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.arrow_right
        Me.PictureBox4.Location = New System.Drawing.Point(183, 125)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 80
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.objects_48
        Me.PictureBox3.Location = New System.Drawing.Point(452, 51)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(96, 48)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox3.TabIndex = 79
        Me.PictureBox3.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.inventory_category_48
        Me.PictureBox1.Location = New System.Drawing.Point(205, 51)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(96, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 79
        Me.PictureBox1.TabStop = False
        '
        'btn_making
        '
        Me.btn_making.Location = New System.Drawing.Point(452, 149)
        Me.btn_making.Name = "btn_making"
        Me.btn_making.Size = New System.Drawing.Size(96, 23)
        Me.btn_making.TabIndex = 78
        Me.btn_making.Text = "Batch details"
        Me.btn_making.UseVisualStyleBackColor = True
        '
        'btn_createReq
        '
        Me.btn_createReq.Location = New System.Drawing.Point(81, 149)
        Me.btn_createReq.Name = "btn_createReq"
        Me.btn_createReq.Size = New System.Drawing.Size(96, 23)
        Me.btn_createReq.TabIndex = 77
        Me.btn_createReq.Text = "Create order"
        Me.btn_createReq.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(81, 102)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(96, 16)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "Kit requisition"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbx_availaibleKitQty
        '
        Me.tbx_availaibleKitQty.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_synthese, "NBKITAVAILABLE", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "N2"))
        Me.tbx_availaibleKitQty.Location = New System.Drawing.Point(205, 123)
        Me.tbx_availaibleKitQty.Name = "tbx_availaibleKitQty"
        Me.tbx_availaibleKitQty.ReadOnly = True
        Me.tbx_availaibleKitQty.Size = New System.Drawing.Size(96, 20)
        Me.tbx_availaibleKitQty.TabIndex = 75
        Me.tbx_availaibleKitQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbx_req
        '
        Me.tbx_req.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Cmd, "NUMDOCREQ", True))
        Me.tbx_req.Location = New System.Drawing.Point(81, 123)
        Me.tbx_req.Name = "tbx_req"
        Me.tbx_req.ReadOnly = True
        Me.tbx_req.Size = New System.Drawing.Size(96, 20)
        Me.tbx_req.TabIndex = 15
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(205, 102)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(96, 16)
        Me.Label15.TabIndex = 74
        Me.Label15.Text = "Stock booked"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(205, 152)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 16)
        Me.Label11.TabIndex = 74
        Me.Label11.Text = "Available qty"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_CreateRF
        '
        Me.btn_CreateRF.Location = New System.Drawing.Point(576, 150)
        Me.btn_CreateRF.Name = "btn_CreateRF"
        Me.btn_CreateRF.Size = New System.Drawing.Size(96, 23)
        Me.btn_CreateRF.TabIndex = 73
        Me.btn_CreateRF.Text = "Create RF"
        Me.btn_CreateRF.UseVisualStyleBackColor = True
        '
        'btn_createDN
        '
        Me.btn_createDN.Location = New System.Drawing.Point(329, 149)
        Me.btn_createDN.Name = "btn_createDN"
        Me.btn_createDN.Size = New System.Drawing.Size(96, 23)
        Me.btn_createDN.TabIndex = 72
        Me.btn_createDN.Text = "Create DN"
        Me.btn_createDN.UseVisualStyleBackColor = True
        '
        'NUD_QtyKitToDeliver
        '
        Me.NUD_QtyKitToDeliver.Location = New System.Drawing.Point(576, 124)
        Me.NUD_QtyKitToDeliver.Name = "NUD_QtyKitToDeliver"
        Me.NUD_QtyKitToDeliver.Size = New System.Drawing.Size(96, 20)
        Me.NUD_QtyKitToDeliver.TabIndex = 71
        '
        'NUD_QtyKitToPrepare
        '
        Me.NUD_QtyKitToPrepare.Location = New System.Drawing.Point(329, 124)
        Me.NUD_QtyKitToPrepare.Name = "NUD_QtyKitToPrepare"
        Me.NUD_QtyKitToPrepare.Size = New System.Drawing.Size(96, 20)
        Me.NUD_QtyKitToPrepare.TabIndex = 70
        '
        'tbx_QtyInProgress
        '
        Me.tbx_QtyInProgress.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_synthese, "NBKITINPROGRESS", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "N2"))
        Me.tbx_QtyInProgress.Location = New System.Drawing.Point(452, 123)
        Me.tbx_QtyInProgress.Name = "tbx_QtyInProgress"
        Me.tbx_QtyInProgress.ReadOnly = True
        Me.tbx_QtyInProgress.Size = New System.Drawing.Size(96, 20)
        Me.tbx_QtyInProgress.TabIndex = 69
        Me.tbx_QtyInProgress.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(452, 102)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 16)
        Me.Label9.TabIndex = 62
        Me.Label9.Text = "Workshop stock"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(343, 104)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 16)
        Me.Label8.TabIndex = 60
        Me.Label8.Text = "Qty to prepare"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(576, 104)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 16)
        Me.Label10.TabIndex = 61
        Me.Label10.Text = "Qty to create"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Tab_Synthese
        '
        Me.Tab_Synthese.Controls.Add(Me.Grid_Synthesis)
        Me.Tab_Synthese.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Synthese.Name = "Tab_Synthese"
        Me.Tab_Synthese.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Synthese.Size = New System.Drawing.Size(793, 210)
        Me.Tab_Synthese.TabIndex = 0
        Me.Tab_Synthese.Text = "Ingredients analysis"
        Me.Tab_Synthese.UseVisualStyleBackColor = True
        '
        'Grid_Synthesis
        '
        Me.Grid_Synthesis.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid_Synthesis.ContextMenuStrip = Me.ctx_synthesis
        Me.Grid_Synthesis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid_Synthesis.Location = New System.Drawing.Point(3, 3)
        Me.Grid_Synthesis.Name = "Grid_Synthesis"
        Me.Grid_Synthesis.Size = New System.Drawing.Size(787, 204)
        Me.Grid_Synthesis.TabIndex = 0
        '
        'ctx_synthesis
        '
        Me.ctx_synthesis.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_synthesis_open})
        Me.ctx_synthesis.Name = "ctx_synthesis"
        Me.ctx_synthesis.Size = New System.Drawing.Size(105, 26)
        '
        'ctx_synthesis_open
        '
        Me.ctx_synthesis_open.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ctx_synthesis_open.Image = My.Resources.Resources.open
        Me.ctx_synthesis_open.Name = "ctx_synthesis_open"
        Me.ctx_synthesis_open.Size = New System.Drawing.Size(104, 22)
        Me.ctx_synthesis_open.Text = "Open"
        '
        'ctx_rf
        '
        Me.ctx_rf.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_rf_open})
        Me.ctx_rf.Name = "ctx_rf"
        Me.ctx_rf.Size = New System.Drawing.Size(105, 26)
        '
        'ctx_rf_open
        '
        Me.ctx_rf_open.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ctx_rf_open.Image = My.Resources.Resources.open
        Me.ctx_rf_open.Name = "ctx_rf_open"
        Me.ctx_rf_open.Size = New System.Drawing.Size(104, 22)
        Me.ctx_rf_open.Text = "Open"
        '
        'ctx_dn
        '
        Me.ctx_dn.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_dn_open})
        Me.ctx_dn.Name = "ctx_dn"
        Me.ctx_dn.Size = New System.Drawing.Size(105, 26)
        '
        'ctx_dn_open
        '
        Me.ctx_dn_open.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ctx_dn_open.Image = My.Resources.Resources.open
        Me.ctx_dn_open.Name = "ctx_dn_open"
        Me.ctx_dn_open.Size = New System.Drawing.Size(104, 22)
        Me.ctx_dn_open.Text = "Open"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(13, 67)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 16)
        Me.Label12.TabIndex = 76
        Me.Label12.Text = "Progress"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.Bind_synthese, "NBKITCREATED", True))
        Me.ProgressBar1.Location = New System.Drawing.Point(104, 67)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(150, 14)
        Me.ProgressBar1.TabIndex = 59
        '
        'stat
        '
        Me.stat.Controls.Add(Me.Label14)
        Me.stat.Controls.Add(Me.chk_inProgress)
        Me.stat.Controls.Add(Me.Label7)
        Me.stat.Controls.Add(Me.Label12)
        Me.stat.Controls.Add(Me.tbx_user)
        Me.stat.Controls.Add(Me.ProgressBar1)
        Me.stat.Controls.Add(Me.TBX_STATUS)
        Me.stat.Controls.Add(Me.LBL_STATUS)
        Me.stat.Location = New System.Drawing.Point(549, 12)
        Me.stat.Name = "stat"
        Me.stat.Size = New System.Drawing.Size(264, 125)
        Me.stat.TabIndex = 20
        Me.stat.TabStop = False
        Me.stat.Text = "State"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(13, 39)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 16)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "In progress"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk_inProgress
        '
        Me.chk_inProgress.AutoSize = True
        Me.chk_inProgress.Location = New System.Drawing.Point(104, 42)
        Me.chk_inProgress.Name = "chk_inProgress"
        Me.chk_inProgress.Size = New System.Drawing.Size(15, 14)
        Me.chk_inProgress.TabIndex = 15
        Me.chk_inProgress.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(13, 94)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 16)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "User"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbx_user
        '
        Me.tbx_user.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Cmd, "USER_DOC", True))
        Me.tbx_user.Location = New System.Drawing.Point(104, 93)
        Me.tbx_user.Name = "tbx_user"
        Me.tbx_user.ReadOnly = True
        Me.tbx_user.Size = New System.Drawing.Size(150, 20)
        Me.tbx_user.TabIndex = 13
        '
        'TBX_STATUS
        '
        Me.TBX_STATUS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TBX_STATUS.Location = New System.Drawing.Point(104, 15)
        Me.TBX_STATUS.Name = "TBX_STATUS"
        Me.TBX_STATUS.ReadOnly = True
        Me.TBX_STATUS.Size = New System.Drawing.Size(150, 20)
        Me.TBX_STATUS.TabIndex = 9
        '
        'LBL_STATUS
        '
        Me.LBL_STATUS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_STATUS.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_STATUS.Location = New System.Drawing.Point(13, 16)
        Me.LBL_STATUS.Name = "LBL_STATUS"
        Me.LBL_STATUS.Size = New System.Drawing.Size(80, 16)
        Me.LBL_STATUS.TabIndex = 8
        Me.LBL_STATUS.Text = "Status"
        Me.LBL_STATUS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ErrorProvider
        '
        Me.ErrorProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProvider.ContainerControl = Me
        '
        'Tab_History
        '
        Me.Tab_History.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tab_History.Controls.Add(Me.Tab_RF)
        Me.Tab_History.Controls.Add(Me.Tab_DN)
        Me.Tab_History.Location = New System.Drawing.Point(12, 434)
        Me.Tab_History.Name = "Tab_History"
        Me.Tab_History.SelectedIndex = 0
        Me.Tab_History.Size = New System.Drawing.Size(801, 197)
        Me.Tab_History.TabIndex = 21
        '
        'Tab_RF
        '
        Me.Tab_RF.Controls.Add(Me.Grid_KitReceivedFromWorkShop)
        Me.Tab_RF.Location = New System.Drawing.Point(4, 22)
        Me.Tab_RF.Name = "Tab_RF"
        Me.Tab_RF.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_RF.Size = New System.Drawing.Size(793, 171)
        Me.Tab_RF.TabIndex = 1
        Me.Tab_RF.Text = "Kit created"
        Me.Tab_RF.UseVisualStyleBackColor = True
        '
        'Grid_KitReceivedFromWorkShop
        '
        Me.Grid_KitReceivedFromWorkShop.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid_KitReceivedFromWorkShop.ContextMenuStrip = Me.ctx_rf
        Me.Grid_KitReceivedFromWorkShop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid_KitReceivedFromWorkShop.Location = New System.Drawing.Point(3, 3)
        Me.Grid_KitReceivedFromWorkShop.Name = "Grid_KitReceivedFromWorkShop"
        Me.Grid_KitReceivedFromWorkShop.Size = New System.Drawing.Size(787, 165)
        Me.Grid_KitReceivedFromWorkShop.TabIndex = 0
        '
        'Tab_DN
        '
        Me.Tab_DN.Controls.Add(Me.grid_PartsInWorkshop)
        Me.Tab_DN.Location = New System.Drawing.Point(4, 22)
        Me.Tab_DN.Name = "Tab_DN"
        Me.Tab_DN.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_DN.Size = New System.Drawing.Size(793, 171)
        Me.Tab_DN.TabIndex = 0
        Me.Tab_DN.Text = "History of parts used by work order"
        Me.Tab_DN.UseVisualStyleBackColor = True
        '
        'grid_PartsInWorkshop
        '
        Me.grid_PartsInWorkshop.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_PartsInWorkshop.ContextMenuStrip = Me.ctx_dn
        Me.grid_PartsInWorkshop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grid_PartsInWorkshop.Location = New System.Drawing.Point(3, 3)
        Me.grid_PartsInWorkshop.Name = "grid_PartsInWorkshop"
        Me.grid_PartsInWorkshop.Size = New System.Drawing.Size(787, 165)
        Me.grid_PartsInWorkshop.TabIndex = 0
        '
        'Frm_WorkOrder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(825, 639)
        Me.Controls.Add(Me.Tab_History)
        Me.Controls.Add(Me.stat)
        Me.Controls.Add(Me.Tab_General)
        Me.Controls.Add(Me.GPB_GENERAL)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm_WorkOrder"
        Me.Text = "Work Order"
        Me.GPB_GENERAL.ResumeLayout(False)
        Me.GPB_GENERAL.PerformLayout()
        CType(Me.Bind_Cmd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_Condition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_synthese, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_Devise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_UOM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_Store, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_Site, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_General.ResumeLayout(False)
        Me.Tab_Process.ResumeLayout(False)
        Me.Tab_Process.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_QtyKitToDeliver, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_QtyKitToPrepare, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Synthese.ResumeLayout(False)
        CType(Me.Grid_Synthesis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctx_synthesis.ResumeLayout(False)
        Me.ctx_rf.ResumeLayout(False)
        Me.ctx_dn.ResumeLayout(False)
        Me.stat.ResumeLayout(False)
        Me.stat.PerformLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_History.ResumeLayout(False)
        Me.Tab_RF.ResumeLayout(False)
        CType(Me.Grid_KitReceivedFromWorkShop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_DN.ResumeLayout(False)
        CType(Me.grid_PartsInWorkshop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GPB_GENERAL As System.Windows.Forms.GroupBox
    Friend WithEvents LBL_RECEIPT As System.Windows.Forms.Label
    Friend WithEvents DTP_Deadline As System.Windows.Forms.DateTimePicker
    Friend WithEvents TBX_NUMBER As System.Windows.Forms.TextBox
    Friend WithEvents BTN_NUMBER As System.Windows.Forms.Button
    Friend WithEvents LBL_NUMBER As System.Windows.Forms.Label
    Friend WithEvents CBX_SITE As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_SITE As System.Windows.Forms.Label
    Friend WithEvents DTP_DATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents LBL_DATE As System.Windows.Forms.Label
    Friend WithEvents tbx_Kit As System.Windows.Forms.TextBox
    Friend WithEvents btn_kit As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtp_expdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtp_manufdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbx_Store As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Tab_General As System.Windows.Forms.TabControl
    Friend WithEvents Tab_Synthese As System.Windows.Forms.TabPage
    Friend WithEvents Tab_Process As System.Windows.Forms.TabPage
    Friend WithEvents tbx_unitprice As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbx_devise As System.Windows.Forms.ComboBox
    Friend WithEvents TBX_NBR As System.Windows.Forms.TextBox
    Friend WithEvents LBL_Nbr As System.Windows.Forms.Label
    Friend WithEvents cbx_uomQty As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbx_cond As System.Windows.Forms.ComboBox
    Friend WithEvents stat As System.Windows.Forms.GroupBox
    Friend WithEvents TBX_STATUS As System.Windows.Forms.TextBox
    Friend WithEvents LBL_STATUS As System.Windows.Forms.Label
    Friend WithEvents tbx_user As System.Windows.Forms.TextBox
    Friend WithEvents Grid_Synthesis As System.Windows.Forms.DataGridView
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btn_createDN As System.Windows.Forms.Button
    Friend WithEvents NUD_QtyKitToDeliver As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_QtyKitToPrepare As System.Windows.Forms.NumericUpDown
    Friend WithEvents tbx_QtyInProgress As System.Windows.Forms.TextBox
    Friend WithEvents btn_CreateRF As System.Windows.Forms.Button
    Friend WithEvents tbx_availaibleKitQty As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LibelleUOM As System.Windows.Forms.Label
    Friend WithEvents tbx_req As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btn_createReq As System.Windows.Forms.Button
    Friend WithEvents Bind_Cmd As System.Windows.Forms.BindingSource
    Friend WithEvents Bind_Condition As System.Windows.Forms.BindingSource
    Friend WithEvents Bind_UOM As System.Windows.Forms.BindingSource
    Friend WithEvents Bind_Devise As System.Windows.Forms.BindingSource
    Friend WithEvents Bind_Site As System.Windows.Forms.BindingSource
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents Bind_Store As System.Windows.Forms.BindingSource
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chk_inProgress As System.Windows.Forms.CheckBox
    Friend WithEvents Bind_synthese As System.Windows.Forms.BindingSource
    Friend WithEvents ctx_dn As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctx_dn_open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_rf As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctx_rf_open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tab_History As System.Windows.Forms.TabControl
    Friend WithEvents Tab_RF As System.Windows.Forms.TabPage
    Friend WithEvents Grid_KitReceivedFromWorkShop As System.Windows.Forms.DataGridView
    Friend WithEvents Tab_DN As System.Windows.Forms.TabPage
    Friend WithEvents grid_PartsInWorkshop As System.Windows.Forms.DataGridView
    Friend WithEvents btn_making As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents ctx_synthesis As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctx_synthesis_open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox

End Class
