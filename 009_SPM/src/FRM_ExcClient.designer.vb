Partial Class FRM_ExcClient
    Inherits CDocMDI

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Label8 As System.Windows.Forms.Label
        Dim Label17 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim LBL_TIER As System.Windows.Forms.Label
        Dim EXCHANGERATEDATELabel As System.Windows.Forms.Label
        Dim PRIXUNITVLabel As System.Windows.Forms.Label
        Dim PRIXUNITALabel As System.Windows.Forms.Label
        Dim MISCCOSTSLabel As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim Label11 As System.Windows.Forms.Label
        Dim Label12 As System.Windows.Forms.Label
        Dim Label13 As System.Windows.Forms.Label
        Dim Label9 As System.Windows.Forms.Label
        Dim Label14 As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim Label16 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_ExcClient))
        Dim Label15 As System.Windows.Forms.Label
        Me.lbl_percent = New System.Windows.Forms.Label
        Me.lbl_four = New System.Windows.Forms.Label
        Me.tab_InvoiceAddress = New System.Windows.Forms.TabPage
        Me.UsR_InvoiceAddress1 = New SPM.USR_InvoiceAddress
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.tbx_returnLeadTime = New System.Windows.Forms.TextBox
        Me.Bind_Line = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label8 = New System.Windows.Forms.Label
        Me.tbx_DeliveryLeadTime = New System.Windows.Forms.TextBox
        Me.pb_leadtime_returnfromcust = New System.Windows.Forms.PictureBox
        Me.tbx_Cond = New System.Windows.Forms.TextBox
        Me.btn_pnInfos = New System.Windows.Forms.Button
        Me.chk_DSToCustomer = New System.Windows.Forms.CheckBox
        Me.Bind_Cmd = New System.Windows.Forms.BindingSource(Me.components)
        Me.chk_DSToRepairShop = New System.Windows.Forms.CheckBox
        Me.tbx_ExpectedSN = New System.Windows.Forms.TextBox
        Me.tbx_repairStation = New SPM_Core.CacheTools.Tiers.TextBoxTiers
        Me.cbx_repairtypes = New System.Windows.Forms.ComboBox
        Me.Bind_TypeRepair = New System.Windows.Forms.BindingSource(Me.components)
        Me.btn_choosepn = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.DESCRIPTIONTextBox = New System.Windows.Forms.TextBox
        Me.PNTextBox = New System.Windows.Forms.TextBox
        Me.cbx_incoterms = New System.Windows.Forms.ComboBox
        Me.Bind_Incoterm = New System.Windows.Forms.BindingSource(Me.components)
        Me.COMMENTAIRETextBox = New System.Windows.Forms.TextBox
        Me.cbx_tva = New System.Windows.Forms.ComboBox
        Me.Bind_TVA = New System.Windows.Forms.BindingSource(Me.components)
        Me.lbl_Devise3 = New System.Windows.Forms.Label
        Me.tbx_Tva = New System.Windows.Forms.TextBox
        Me.Bind_Calcul = New System.Windows.Forms.BindingSource(Me.components)
        Me.lbl_Devise2 = New System.Windows.Forms.Label
        Me.tbx_frais = New SPM.CFraisTextBox
        Me.lbl_Devise1 = New System.Windows.Forms.Label
        Me.tbx_Total = New System.Windows.Forms.TextBox
        Me.btn_miscCosts = New System.Windows.Forms.Button
        Me.tbx_TotalTva = New System.Windows.Forms.TextBox
        Me.lbl_devise4 = New System.Windows.Forms.Label
        Me.tbx_markup = New System.Windows.Forms.TextBox
        Me.dtp_exchangeratedate = New System.Windows.Forms.DateTimePicker
        Me.PRIXUNITVTextBox = New System.Windows.Forms.TextBox
        Me.PRIXUNITATextBox = New System.Windows.Forms.TextBox
        Me.IDDEVISEVComboBox = New System.Windows.Forms.ComboBox
        Me.Bind_DeviseV = New System.Windows.Forms.BindingSource(Me.components)
        Me.IDDEVISEAComboBox = New System.Windows.Forms.ComboBox
        Me.Bind_DeviseA = New System.Windows.Forms.BindingSource(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.tab_CartoucheBas = New System.Windows.Forms.TabControl
        Me.tab_history = New System.Windows.Forms.TabPage
        Me.grid_rfdn = New System.Windows.Forms.DataGridView
        Me.ctx_rfdn = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctx_rfdn_open = New System.Windows.Forms.ToolStripMenuItem
        Me.ctx_generateInvoice = New System.Windows.Forms.ToolStripMenuItem
        Me.tab_invoice = New System.Windows.Forms.TabPage
        Me.grid_Invoices = New System.Windows.Forms.DataGridView
        Me.ctx_invoices = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctx_Invoices_View = New System.Windows.Forms.ToolStripMenuItem
        Me.Tab_Main = New System.Windows.Forms.TabPage
        Me.Usr_Exc_Status1 = New SPM.Usr_Exc_Status
        Me.GPB_GENERAL = New System.Windows.Forms.GroupBox
        Me.LBL_RECEIPT = New System.Windows.Forms.Label
        Me.TBX_TRAY = New System.Windows.Forms.TextBox
        Me.BTN_TRAY = New System.Windows.Forms.Button
        Me.cbx_PriorityLevels = New System.Windows.Forms.ComboBox
        Me.Bind_PriorityLevels = New System.Windows.Forms.BindingSource(Me.components)
        Me.LBL_folder = New System.Windows.Forms.Label
        Me.TBT_Customer = New SPM_Core.CacheTools.Tiers.TextBoxTiers
        Me.DTP_DateReception = New System.Windows.Forms.DateTimePicker
        Me.TBX_NUMBER = New System.Windows.Forms.TextBox
        Me.BTN_NUMBER = New System.Windows.Forms.Button
        Me.LBL_NUMBER = New System.Windows.Forms.Label
        Me.LBL_cust = New System.Windows.Forms.Label
        Me.CBX_SITE = New System.Windows.Forms.ComboBox
        Me.Bind_Site = New System.Windows.Forms.BindingSource(Me.components)
        Me.LBL_SITE = New System.Windows.Forms.Label
        Me.DTP_DATE = New System.Windows.Forms.DateTimePicker
        Me.LBL_DATE = New System.Windows.Forms.Label
        Me.LBL_PRIORITYLEVEL = New System.Windows.Forms.Label
        Me.TBX_CUSTOMER_REF = New System.Windows.Forms.TextBox
        Me.LBL_CUSTOMER_REF = New System.Windows.Forms.Label
        Me.TBX_USER = New System.Windows.Forms.TextBox
        Me.LBL_USER = New System.Windows.Forms.Label
        Me.CBX_CURRENCY = New System.Windows.Forms.ComboBox
        Me.Bind_Devise = New System.Windows.Forms.BindingSource(Me.components)
        Me.LBL_CURRENCY = New System.Windows.Forms.Label
        Me.Tab_GeneralInfos = New System.Windows.Forms.TabControl
        Me.Tab_DeliveryAddress = New System.Windows.Forms.TabPage
        Me.UsR_DeliveryAddress1 = New SPM.USR_DeliveryAddress
        Me.Tab_RepairAddress = New System.Windows.Forms.TabPage
        Me.UsR_RepairAddress1 = New SPM.USR_RepairAddress
        Me.Tab_Contact = New System.Windows.Forms.TabPage
        Me.UsR_Contact1 = New SPM.USR_Contact
        Me.Tab_Transitaire = New System.Windows.Forms.TabPage
        Me.UsR_Transitaire1 = New SPM.USR_Transitaire
        Me.Tab_Comment = New System.Windows.Forms.TabPage
        Me.RTB_Comment = New System.Windows.Forms.RichTextBox
        Me.Bind_Condition = New System.Windows.Forms.BindingSource(Me.components)
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.AlertProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btn_certif = New System.Windows.Forms.Button
        Me.tbx_certif = New SPM.CCertifTextBox
        Label8 = New System.Windows.Forms.Label
        Label17 = New System.Windows.Forms.Label
        Label2 = New System.Windows.Forms.Label
        LBL_TIER = New System.Windows.Forms.Label
        Label14 = New System.Windows.Forms.Label
        Label16 = New System.Windows.Forms.Label
        Label1 = New System.Windows.Forms.Label
        Label12 = New System.Windows.Forms.Label
        Label11 = New System.Windows.Forms.Label
        Label6 = New System.Windows.Forms.Label
        Label13 = New System.Windows.Forms.Label
        Label9 = New System.Windows.Forms.Label
        Label3 = New System.Windows.Forms.Label
        EXCHANGERATEDATELabel = New System.Windows.Forms.Label
        PRIXUNITVLabel = New System.Windows.Forms.Label
        PRIXUNITALabel = New System.Windows.Forms.Label
        MISCCOSTSLabel = New System.Windows.Forms.Label
        Label4 = New System.Windows.Forms.Label
        Label5 = New System.Windows.Forms.Label
        Label15 = New System.Windows.Forms.Label
        Me.tab_InvoiceAddress.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.Bind_Line, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb_leadtime_returnfromcust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_Cmd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_TypeRepair, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_Incoterm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_TVA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_Calcul, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_DeviseV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_DeviseA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.tab_CartoucheBas.SuspendLayout()
        Me.tab_history.SuspendLayout()
        CType(Me.grid_rfdn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctx_rfdn.SuspendLayout()
        Me.tab_invoice.SuspendLayout()
        CType(Me.grid_Invoices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctx_invoices.SuspendLayout()
        Me.Tab_Main.SuspendLayout()
        Me.GPB_GENERAL.SuspendLayout()
        CType(Me.Bind_PriorityLevels, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_Site, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_Devise, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_GeneralInfos.SuspendLayout()
        Me.Tab_DeliveryAddress.SuspendLayout()
        Me.Tab_RepairAddress.SuspendLayout()
        Me.Tab_Contact.SuspendLayout()
        Me.Tab_Transitaire.SuspendLayout()
        Me.Tab_Comment.SuspendLayout()
        CType(Me.Bind_Condition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AlertProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Label8.Location = New System.Drawing.Point(20, 102)
        Label8.Name = "Label1"
        Label8.Size = New System.Drawing.Size(80, 13)
        Label8.TabIndex = 73
        Label8.Text = "Work required :"
        '
        'Label17
        '
        Label17.AutoSize = True
        Label17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Label17.Location = New System.Drawing.Point(20, 75)
        Label17.Name = "IDCONDLabel"
        Label17.Size = New System.Drawing.Size(57, 13)
        Label17.TabIndex = 62
        Label17.Text = "Condition :"
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Label2.Location = New System.Drawing.Point(20, 49)
        Label2.Name = "DESCRIPTIONLabel"
        Label2.Size = New System.Drawing.Size(66, 13)
        Label2.TabIndex = 57
        Label2.Text = "Description :"
        '
        'LBL_TIER
        '
        LBL_TIER.AutoSize = True
        LBL_TIER.ImeMode = System.Windows.Forms.ImeMode.NoControl
        LBL_TIER.Location = New System.Drawing.Point(20, 20)
        LBL_TIER.Name = "PNLabel"
        LBL_TIER.Size = New System.Drawing.Size(70, 13)
        LBL_TIER.TabIndex = 55
        LBL_TIER.Text = "Part number :"
        '
        'Label14
        '
        Label14.AutoSize = True
        Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Label14.Location = New System.Drawing.Point(20, 233)
        Label14.Name = "IDINCOTERMLabel"
        Label14.Size = New System.Drawing.Size(59, 13)
        Label14.TabIndex = 58
        Label14.Text = "Incoterms :"
        '
        'Label16
        '
        Label16.AutoSize = True
        Label16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Label16.Location = New System.Drawing.Point(20, 181)
        Label16.Name = "Lbl_Delay"
        Label16.Size = New System.Drawing.Size(135, 13)
        Label16.TabIndex = 64
        Label16.Text = "Authorized return leadtime :"
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Label1.Location = New System.Drawing.Point(20, 260)
        Label1.Name = "Label10"
        Label1.Size = New System.Drawing.Size(127, 13)
        Label1.TabIndex = 80
        Label1.Text = "Expected Serial Number :"
        '
        'Label12
        '
        Label12.AutoSize = True
        Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Label12.Location = New System.Drawing.Point(20, 303)
        Label12.Name = "Label12"
        Label12.Size = New System.Drawing.Size(114, 13)
        Label12.TabIndex = 84
        Label12.Text = "Dropship to Customer :"
        '
        'Label11
        '
        Label11.AutoSize = True
        Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Label11.Location = New System.Drawing.Point(20, 283)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(104, 13)
        Label11.TabIndex = 82
        Label11.Text = "Dropship to Vendor :"
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Label6.Location = New System.Drawing.Point(45, 155)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(42, 13)
        Label6.TabIndex = 82
        Label6.Text = "Taxes :"
        '
        'Label13
        '
        Label13.AutoSize = True
        Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Label13.Location = New System.Drawing.Point(45, 129)
        Label13.Name = "Label2"
        Label13.Size = New System.Drawing.Size(128, 13)
        Label13.TabIndex = 76
        Label13.Text = "Total amount excl. taxes :"
        '
        'Label9
        '
        Label9.AutoSize = True
        Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Label9.Location = New System.Drawing.Point(46, 77)
        Label9.Name = "Label5"
        Label9.Size = New System.Drawing.Size(49, 13)
        Label9.TabIndex = 74
        Label9.Text = "Markup :"
        '
        'Label3
        '
        Label3.AutoSize = True
        Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Label3.Location = New System.Drawing.Point(45, 181)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(125, 13)
        Label3.TabIndex = 78
        Label3.Text = "Total amount incl. taxes :"
        '
        'EXCHANGERATEDATELabel
        '
        EXCHANGERATEDATELabel.AutoSize = True
        EXCHANGERATEDATELabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        EXCHANGERATEDATELabel.Location = New System.Drawing.Point(46, 209)
        EXCHANGERATEDATELabel.Name = "EXCHANGERATEDATELabel"
        EXCHANGERATEDATELabel.Size = New System.Drawing.Size(106, 13)
        EXCHANGERATEDATELabel.TabIndex = 64
        EXCHANGERATEDATELabel.Text = "Exchange rate date :"
        '
        'PRIXUNITVLabel
        '
        PRIXUNITVLabel.AutoSize = True
        PRIXUNITVLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        PRIXUNITVLabel.Location = New System.Drawing.Point(46, 50)
        PRIXUNITVLabel.Name = "PRIXUNITVLabel"
        PRIXUNITVLabel.Size = New System.Drawing.Size(76, 13)
        PRIXUNITVLabel.TabIndex = 68
        PRIXUNITVLabel.Text = "Sell unit price :"
        '
        'PRIXUNITALabel
        '
        PRIXUNITALabel.AutoSize = True
        PRIXUNITALabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        PRIXUNITALabel.Location = New System.Drawing.Point(46, 23)
        PRIXUNITALabel.Name = "PRIXUNITALabel"
        PRIXUNITALabel.Size = New System.Drawing.Size(80, 13)
        PRIXUNITALabel.TabIndex = 67
        PRIXUNITALabel.Text = "Total unit cost :"
        '
        'MISCCOSTSLabel
        '
        MISCCOSTSLabel.AutoSize = True
        MISCCOSTSLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        MISCCOSTSLabel.Location = New System.Drawing.Point(45, 103)
        MISCCOSTSLabel.Name = "MISCCOSTSLabel"
        MISCCOSTSLabel.Size = New System.Drawing.Size(63, 13)
        MISCCOSTSLabel.TabIndex = 70
        MISCCOSTSLabel.Text = "Misc costs :"
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Label4.Location = New System.Drawing.Point(46, 232)
        Label4.Name = "COMMENTAIRELabel"
        Label4.Size = New System.Drawing.Size(57, 13)
        Label4.TabIndex = 88
        Label4.Text = "Comment :"
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Label5.Location = New System.Drawing.Point(20, 155)
        Label5.Name = "Label9"
        Label5.Size = New System.Drawing.Size(93, 13)
        Label5.TabIndex = 88
        Label5.Text = "Delivery leadtime :"
        '
        'lbl_percent
        '
        Me.lbl_percent.AutoSize = True
        Me.lbl_percent.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_percent.Location = New System.Drawing.Point(290, 77)
        Me.lbl_percent.Name = "lbl_percent"
        Me.lbl_percent.Size = New System.Drawing.Size(15, 13)
        Me.lbl_percent.TabIndex = 77
        Me.lbl_percent.Text = "%"
        '
        'lbl_four
        '
        Me.lbl_four.AutoSize = True
        Me.lbl_four.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_four.Location = New System.Drawing.Point(20, 129)
        Me.lbl_four.Name = "lbl_four"
        Me.lbl_four.Size = New System.Drawing.Size(113, 13)
        Me.lbl_four.TabIndex = 60
        Me.lbl_four.Text = "Shop or repair station :"
        '
        'tab_InvoiceAddress
        '
        Me.tab_InvoiceAddress.Controls.Add(Me.UsR_InvoiceAddress1)
        Me.tab_InvoiceAddress.Location = New System.Drawing.Point(4, 22)
        Me.tab_InvoiceAddress.Name = "tab_InvoiceAddress"
        Me.tab_InvoiceAddress.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_InvoiceAddress.Size = New System.Drawing.Size(795, 154)
        Me.tab_InvoiceAddress.TabIndex = 1
        Me.tab_InvoiceAddress.Text = "Invoicing address"
        Me.tab_InvoiceAddress.UseVisualStyleBackColor = True
        '
        'UsR_InvoiceAddress1
        '
        Me.UsR_InvoiceAddress1.Location = New System.Drawing.Point(0, 0)
        Me.UsR_InvoiceAddress1.Name = "UsR_InvoiceAddress1"
        Me.UsR_InvoiceAddress1.Size = New System.Drawing.Size(772, 154)
        Me.UsR_InvoiceAddress1.TabIndex = 0
        Me.UsR_InvoiceAddress1.Type = FRM_DocListe.ETypeNewList.RepairRequisition
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.SplitContainer2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(801, 296)
        Me.Panel1.TabIndex = 0
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.AutoScroll = True
        Me.SplitContainer2.Panel1.AutoScrollMinSize = New System.Drawing.Size(0, 340)
        Me.SplitContainer2.Panel1.Controls.Add(Me.btn_certif)
        Me.SplitContainer2.Panel1.Controls.Add(Me.tbx_certif)
        Me.SplitContainer2.Panel1.Controls.Add(Label15)
        Me.SplitContainer2.Panel1.Controls.Add(Me.tbx_returnLeadTime)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label8)
        Me.SplitContainer2.Panel1.Controls.Add(Label5)
        Me.SplitContainer2.Panel1.Controls.Add(Me.tbx_DeliveryLeadTime)
        Me.SplitContainer2.Panel1.Controls.Add(Me.pb_leadtime_returnfromcust)
        Me.SplitContainer2.Panel1.Controls.Add(Me.tbx_Cond)
        Me.SplitContainer2.Panel1.Controls.Add(Me.btn_pnInfos)
        Me.SplitContainer2.Panel1.Controls.Add(Label12)
        Me.SplitContainer2.Panel1.Controls.Add(Me.chk_DSToCustomer)
        Me.SplitContainer2.Panel1.Controls.Add(Label11)
        Me.SplitContainer2.Panel1.Controls.Add(Me.chk_DSToRepairShop)
        Me.SplitContainer2.Panel1.Controls.Add(Label1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.tbx_ExpectedSN)
        Me.SplitContainer2.Panel1.Controls.Add(Me.tbx_repairStation)
        Me.SplitContainer2.Panel1.Controls.Add(Label8)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cbx_repairtypes)
        Me.SplitContainer2.Panel1.Controls.Add(Me.btn_choosepn)
        Me.SplitContainer2.Panel1.Controls.Add(Label17)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lbl_four)
        Me.SplitContainer2.Panel1.Controls.Add(Label2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.DESCRIPTIONTextBox)
        Me.SplitContainer2.Panel1.Controls.Add(LBL_TIER)
        Me.SplitContainer2.Panel1.Controls.Add(Me.PNTextBox)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cbx_incoterms)
        Me.SplitContainer2.Panel1.Controls.Add(Label14)
        Me.SplitContainer2.Panel1.Controls.Add(Label16)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.AutoScroll = True
        Me.SplitContainer2.Panel2.Controls.Add(Me.COMMENTAIRETextBox)
        Me.SplitContainer2.Panel2.Controls.Add(Label4)
        Me.SplitContainer2.Panel2.Controls.Add(Me.cbx_tva)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lbl_Devise3)
        Me.SplitContainer2.Panel2.Controls.Add(Label6)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbx_Tva)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lbl_Devise2)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lbl_percent)
        Me.SplitContainer2.Panel2.Controls.Add(Label13)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbx_frais)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lbl_Devise1)
        Me.SplitContainer2.Panel2.Controls.Add(Label9)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbx_Total)
        Me.SplitContainer2.Panel2.Controls.Add(Label3)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btn_miscCosts)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbx_TotalTva)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lbl_devise4)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbx_markup)
        Me.SplitContainer2.Panel2.Controls.Add(Me.dtp_exchangeratedate)
        Me.SplitContainer2.Panel2.Controls.Add(EXCHANGERATEDATELabel)
        Me.SplitContainer2.Panel2.Controls.Add(PRIXUNITVLabel)
        Me.SplitContainer2.Panel2.Controls.Add(Me.PRIXUNITVTextBox)
        Me.SplitContainer2.Panel2.Controls.Add(PRIXUNITALabel)
        Me.SplitContainer2.Panel2.Controls.Add(Me.PRIXUNITATextBox)
        Me.SplitContainer2.Panel2.Controls.Add(Me.IDDEVISEVComboBox)
        Me.SplitContainer2.Panel2.Controls.Add(MISCCOSTSLabel)
        Me.SplitContainer2.Panel2.Controls.Add(Me.IDDEVISEAComboBox)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel2)
        Me.SplitContainer2.Size = New System.Drawing.Size(799, 294)
        Me.SplitContainer2.SplitterDistance = 379
        Me.SplitContainer2.SplitterWidth = 1
        Me.SplitContainer2.TabIndex = 1
        '
        'tbx_returnLeadTime
        '
        Me.tbx_returnLeadTime.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "LEADTIME_RETURNFROMCUSTOMER", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, "30"))
        Me.tbx_returnLeadTime.Location = New System.Drawing.Point(157, 178)
        Me.tbx_returnLeadTime.Name = "tbx_returnLeadTime"
        Me.tbx_returnLeadTime.Size = New System.Drawing.Size(90, 20)
        Me.tbx_returnLeadTime.TabIndex = 65
        Me.tbx_returnLeadTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Bind_Line
        '
        Me.Bind_Line.DataMember = "TBL_EXC_LGNCMDCLIENT"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(253, 155)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 90
        Me.Label8.Text = "day(s)"
        '
        'tbx_DeliveryLeadTime
        '
        Me.tbx_DeliveryLeadTime.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "LEADTIME_SENDTOCUSTOMER", True))
        Me.tbx_DeliveryLeadTime.Location = New System.Drawing.Point(157, 152)
        Me.tbx_DeliveryLeadTime.Name = "tbx_DeliveryLeadTime"
        Me.tbx_DeliveryLeadTime.Size = New System.Drawing.Size(90, 20)
        Me.tbx_DeliveryLeadTime.TabIndex = 89
        Me.tbx_DeliveryLeadTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pb_leadtime_returnfromcust
        '
        Me.pb_leadtime_returnfromcust.Image = My.Resources.Resources.exclamation_16
        Me.pb_leadtime_returnfromcust.Location = New System.Drawing.Point(294, 180)
        Me.pb_leadtime_returnfromcust.Name = "pb_leadtime_returnfromcust"
        Me.pb_leadtime_returnfromcust.Size = New System.Drawing.Size(16, 16)
        Me.pb_leadtime_returnfromcust.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pb_leadtime_returnfromcust.TabIndex = 87
        Me.pb_leadtime_returnfromcust.TabStop = False
        Me.pb_leadtime_returnfromcust.Visible = False
        '
        'tbx_Cond
        '
        Me.tbx_Cond.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "CONDITION", True))
        Me.tbx_Cond.Enabled = False
        Me.tbx_Cond.Location = New System.Drawing.Point(157, 72)
        Me.tbx_Cond.Name = "tbx_Cond"
        Me.tbx_Cond.Size = New System.Drawing.Size(100, 20)
        Me.tbx_Cond.TabIndex = 86
        '
        'btn_pnInfos
        '
        Me.btn_pnInfos.Location = New System.Drawing.Point(268, 70)
        Me.btn_pnInfos.Name = "btn_pnInfos"
        Me.btn_pnInfos.Size = New System.Drawing.Size(75, 23)
        Me.btn_pnInfos.TabIndex = 85
        Me.btn_pnInfos.Text = "PN infos"
        Me.btn_pnInfos.UseVisualStyleBackColor = True
        '
        'chk_DSToCustomer
        '
        Me.chk_DSToCustomer.AutoSize = True
        Me.chk_DSToCustomer.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.Bind_Cmd, "DSTOCUSTOMER", True))
        Me.chk_DSToCustomer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chk_DSToCustomer.Location = New System.Drawing.Point(157, 303)
        Me.chk_DSToCustomer.Name = "chk_DSToCustomer"
        Me.chk_DSToCustomer.Size = New System.Drawing.Size(15, 14)
        Me.chk_DSToCustomer.TabIndex = 83
        Me.chk_DSToCustomer.UseVisualStyleBackColor = True
        '
        'Bind_Cmd
        '
        Me.Bind_Cmd.DataMember = "TBL_EXC_CMDCLIENT"
        '
        'chk_DSToRepairShop
        '
        Me.chk_DSToRepairShop.AutoSize = True
        Me.chk_DSToRepairShop.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.Bind_Cmd, "DSTOFOUR", True))
        Me.chk_DSToRepairShop.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chk_DSToRepairShop.Location = New System.Drawing.Point(157, 283)
        Me.chk_DSToRepairShop.Name = "chk_DSToRepairShop"
        Me.chk_DSToRepairShop.Size = New System.Drawing.Size(15, 14)
        Me.chk_DSToRepairShop.TabIndex = 81
        Me.chk_DSToRepairShop.UseVisualStyleBackColor = True
        '
        'tbx_ExpectedSN
        '
        Me.tbx_ExpectedSN.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "SNATTENDU", True))
        Me.tbx_ExpectedSN.Location = New System.Drawing.Point(157, 257)
        Me.tbx_ExpectedSN.Name = "tbx_ExpectedSN"
        Me.tbx_ExpectedSN.Size = New System.Drawing.Size(186, 20)
        Me.tbx_ExpectedSN.TabIndex = 79
        '
        'tbx_repairStation
        '
        Me.tbx_repairStation.Location = New System.Drawing.Point(157, 126)
        Me.tbx_repairStation.Name = "tbx_repairStation"
        Me.tbx_repairStation.Size = New System.Drawing.Size(186, 20)
        Me.tbx_repairStation.TabIndex = 75
        Me.tbx_repairStation.TypeDeTiers = TalvoVia.RSCache.typeCacheTiers.SHOP
        '
        'cbx_repairtypes
        '
        Me.cbx_repairtypes.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Line, "IDREPAIRTYPE", True))
        Me.cbx_repairtypes.DataSource = Me.Bind_TypeRepair
        Me.cbx_repairtypes.DisplayMember = "VALEUR"
        Me.cbx_repairtypes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_repairtypes.FormattingEnabled = True
        Me.cbx_repairtypes.Location = New System.Drawing.Point(157, 99)
        Me.cbx_repairtypes.Name = "cbx_repairtypes"
        Me.cbx_repairtypes.Size = New System.Drawing.Size(186, 21)
        Me.cbx_repairtypes.TabIndex = 72
        Me.cbx_repairtypes.ValueMember = "ID"
        '
        'Bind_TypeRepair
        '
        Me.Bind_TypeRepair.DataMember = "RepairTypes"
        '
        'btn_choosepn
        '
        Me.btn_choosepn.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_choosepn.Location = New System.Drawing.Point(317, 18)
        Me.btn_choosepn.Name = "btn_choosepn"
        Me.btn_choosepn.Size = New System.Drawing.Size(26, 23)
        Me.btn_choosepn.TabIndex = 70
        Me.btn_choosepn.Text = "..."
        Me.btn_choosepn.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(253, 181)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 76
        Me.Label4.Text = "day(s)"
        '
        'DESCRIPTIONTextBox
        '
        Me.DESCRIPTIONTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "DESCRIPTION", True))
        Me.DESCRIPTIONTextBox.Location = New System.Drawing.Point(157, 46)
        Me.DESCRIPTIONTextBox.Name = "DESCRIPTIONTextBox"
        Me.DESCRIPTIONTextBox.ReadOnly = True
        Me.DESCRIPTIONTextBox.Size = New System.Drawing.Size(186, 20)
        Me.DESCRIPTIONTextBox.TabIndex = 59
        '
        'PNTextBox
        '
        Me.PNTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "PN", True))
        Me.PNTextBox.Location = New System.Drawing.Point(157, 20)
        Me.PNTextBox.Name = "PNTextBox"
        Me.PNTextBox.ReadOnly = True
        Me.PNTextBox.Size = New System.Drawing.Size(154, 20)
        Me.PNTextBox.TabIndex = 56
        '
        'cbx_incoterms
        '
        Me.cbx_incoterms.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Line, "IDINCOTERM", True))
        Me.cbx_incoterms.DataSource = Me.Bind_Incoterm
        Me.cbx_incoterms.DisplayMember = "libelle"
        Me.cbx_incoterms.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_incoterms.FormattingEnabled = True
        Me.cbx_incoterms.Location = New System.Drawing.Point(157, 230)
        Me.cbx_incoterms.Name = "cbx_incoterms"
        Me.cbx_incoterms.Size = New System.Drawing.Size(186, 21)
        Me.cbx_incoterms.TabIndex = 61
        Me.cbx_incoterms.ValueMember = "id"
        '
        'Bind_Incoterm
        '
        Me.Bind_Incoterm.DataMember = "Incoterms"
        '
        'COMMENTAIRETextBox
        '
        Me.COMMENTAIRETextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "COMMENT", True))
        Me.COMMENTAIRETextBox.Location = New System.Drawing.Point(49, 248)
        Me.COMMENTAIRETextBox.Multiline = True
        Me.COMMENTAIRETextBox.Name = "COMMENTAIRETextBox"
        Me.COMMENTAIRETextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.COMMENTAIRETextBox.Size = New System.Drawing.Size(320, 42)
        Me.COMMENTAIRETextBox.TabIndex = 89
        '
        'cbx_tva
        '
        Me.cbx_tva.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Cmd, "IDTVA", True))
        Me.cbx_tva.DataSource = Me.Bind_TVA
        Me.cbx_tva.DisplayMember = "libelle"
        Me.cbx_tva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_tva.FormattingEnabled = True
        Me.cbx_tva.Location = New System.Drawing.Point(90, 152)
        Me.cbx_tva.Name = "cbx_tva"
        Me.cbx_tva.Size = New System.Drawing.Size(86, 21)
        Me.cbx_tva.TabIndex = 84
        Me.cbx_tva.ValueMember = "id"
        '
        'Bind_TVA
        '
        Me.Bind_TVA.DataMember = "TVA"
        '
        'lbl_Devise3
        '
        Me.lbl_Devise3.AutoSize = True
        Me.lbl_Devise3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Devise3.Location = New System.Drawing.Point(289, 155)
        Me.lbl_Devise3.Name = "lbl_Devise3"
        Me.lbl_Devise3.Size = New System.Drawing.Size(19, 13)
        Me.lbl_Devise3.TabIndex = 83
        Me.lbl_Devise3.Text = "d1"
        '
        'tbx_Tva
        '
        Me.tbx_Tva.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Calcul, "TVA", True))
        Me.tbx_Tva.Location = New System.Drawing.Point(182, 152)
        Me.tbx_Tva.Name = "tbx_Tva"
        Me.tbx_Tva.ReadOnly = True
        Me.tbx_Tva.Size = New System.Drawing.Size(101, 20)
        Me.tbx_Tva.TabIndex = 81
        Me.tbx_Tva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Bind_Calcul
        '
        Me.Bind_Calcul.DataSource = GetType(SPM.CCalculPrix)
        '
        'lbl_Devise2
        '
        Me.lbl_Devise2.AutoSize = True
        Me.lbl_Devise2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Devise2.Location = New System.Drawing.Point(289, 181)
        Me.lbl_Devise2.Name = "lbl_Devise2"
        Me.lbl_Devise2.Size = New System.Drawing.Size(19, 13)
        Me.lbl_Devise2.TabIndex = 80
        Me.lbl_Devise2.Text = "d1"
        '
        'tbx_frais
        '
        Me.tbx_frais.Cursor = System.Windows.Forms.Cursors.Default
        Me.tbx_frais.FraisManager = Nothing
        Me.tbx_frais.Location = New System.Drawing.Point(183, 100)
        Me.tbx_frais.Name = "tbx_frais"
        Me.tbx_frais.ReadOnly = True
        Me.tbx_frais.Size = New System.Drawing.Size(100, 20)
        Me.tbx_frais.TabIndex = 87
        Me.tbx_frais.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl_Devise1
        '
        Me.lbl_Devise1.AutoSize = True
        Me.lbl_Devise1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Devise1.Location = New System.Drawing.Point(289, 129)
        Me.lbl_Devise1.Name = "lbl_Devise1"
        Me.lbl_Devise1.Size = New System.Drawing.Size(19, 13)
        Me.lbl_Devise1.TabIndex = 79
        Me.lbl_Devise1.Text = "d2"
        '
        'tbx_Total
        '
        Me.tbx_Total.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Calcul, "TotalHT", True))
        Me.tbx_Total.Location = New System.Drawing.Point(182, 126)
        Me.tbx_Total.Name = "tbx_Total"
        Me.tbx_Total.ReadOnly = True
        Me.tbx_Total.Size = New System.Drawing.Size(101, 20)
        Me.tbx_Total.TabIndex = 72
        Me.tbx_Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btn_miscCosts
        '
        Me.btn_miscCosts.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_miscCosts.Location = New System.Drawing.Point(340, 100)
        Me.btn_miscCosts.Name = "btn_miscCosts"
        Me.btn_miscCosts.Size = New System.Drawing.Size(26, 23)
        Me.btn_miscCosts.TabIndex = 86
        Me.btn_miscCosts.Text = "..."
        Me.btn_miscCosts.UseVisualStyleBackColor = True
        '
        'tbx_TotalTva
        '
        Me.tbx_TotalTva.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Calcul, "TotalTTC", True))
        Me.tbx_TotalTva.Location = New System.Drawing.Point(182, 178)
        Me.tbx_TotalTva.Name = "tbx_TotalTva"
        Me.tbx_TotalTva.ReadOnly = True
        Me.tbx_TotalTva.Size = New System.Drawing.Size(101, 20)
        Me.tbx_TotalTva.TabIndex = 75
        Me.tbx_TotalTva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl_devise4
        '
        Me.lbl_devise4.AutoSize = True
        Me.lbl_devise4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_devise4.Location = New System.Drawing.Point(289, 105)
        Me.lbl_devise4.Name = "lbl_devise4"
        Me.lbl_devise4.Size = New System.Drawing.Size(19, 13)
        Me.lbl_devise4.TabIndex = 85
        Me.lbl_devise4.Text = "d4"
        '
        'tbx_markup
        '
        Me.tbx_markup.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Calcul, "Marge", True))
        Me.tbx_markup.Location = New System.Drawing.Point(183, 74)
        Me.tbx_markup.Name = "tbx_markup"
        Me.tbx_markup.Size = New System.Drawing.Size(101, 20)
        Me.tbx_markup.TabIndex = 73
        Me.tbx_markup.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dtp_exchangeratedate
        '
        Me.dtp_exchangeratedate.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.Bind_Line, "EXCHANGERATEDATE", True))
        Me.dtp_exchangeratedate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_exchangeratedate.Location = New System.Drawing.Point(182, 204)
        Me.dtp_exchangeratedate.Name = "dtp_exchangeratedate"
        Me.dtp_exchangeratedate.Size = New System.Drawing.Size(184, 20)
        Me.dtp_exchangeratedate.TabIndex = 66
        '
        'PRIXUNITVTextBox
        '
        Me.PRIXUNITVTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "PRIXUNITV", True))
        Me.PRIXUNITVTextBox.Location = New System.Drawing.Point(183, 47)
        Me.PRIXUNITVTextBox.Name = "PRIXUNITVTextBox"
        Me.PRIXUNITVTextBox.Size = New System.Drawing.Size(101, 20)
        Me.PRIXUNITVTextBox.TabIndex = 71
        Me.PRIXUNITVTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PRIXUNITATextBox
        '
        Me.PRIXUNITATextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "PRIXUNITA", True))
        Me.PRIXUNITATextBox.Location = New System.Drawing.Point(183, 20)
        Me.PRIXUNITATextBox.Name = "PRIXUNITATextBox"
        Me.PRIXUNITATextBox.Size = New System.Drawing.Size(101, 20)
        Me.PRIXUNITATextBox.TabIndex = 69
        Me.PRIXUNITATextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'IDDEVISEVComboBox
        '
        Me.IDDEVISEVComboBox.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Line, "IDDEVISEV", True))
        Me.IDDEVISEVComboBox.DataSource = Me.Bind_DeviseV
        Me.IDDEVISEVComboBox.DisplayMember = "libelle"
        Me.IDDEVISEVComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IDDEVISEVComboBox.FormattingEnabled = True
        Me.IDDEVISEVComboBox.Location = New System.Drawing.Point(290, 47)
        Me.IDDEVISEVComboBox.Name = "IDDEVISEVComboBox"
        Me.IDDEVISEVComboBox.Size = New System.Drawing.Size(79, 21)
        Me.IDDEVISEVComboBox.TabIndex = 65
        Me.IDDEVISEVComboBox.ValueMember = "id"
        '
        'Bind_DeviseV
        '
        Me.Bind_DeviseV.DataMember = "Devises"
        '
        'IDDEVISEAComboBox
        '
        Me.IDDEVISEAComboBox.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Line, "IDDEVISEA", True))
        Me.IDDEVISEAComboBox.DataSource = Me.Bind_DeviseA
        Me.IDDEVISEAComboBox.DisplayMember = "libelle"
        Me.IDDEVISEAComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IDDEVISEAComboBox.FormattingEnabled = True
        Me.IDDEVISEAComboBox.Location = New System.Drawing.Point(290, 20)
        Me.IDDEVISEAComboBox.Name = "IDDEVISEAComboBox"
        Me.IDDEVISEAComboBox.Size = New System.Drawing.Size(79, 21)
        Me.IDDEVISEAComboBox.TabIndex = 63
        Me.IDDEVISEAComboBox.ValueMember = "id"
        '
        'Bind_DeviseA
        '
        Me.Bind_DeviseA.DataMember = "Devises"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Gray
        Me.Panel2.ForeColor = System.Drawing.Color.Transparent
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1, 5465)
        Me.Panel2.TabIndex = 30
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(11, 194)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.tab_CartoucheBas)
        Me.SplitContainer1.Size = New System.Drawing.Size(801, 433)
        Me.SplitContainer1.SplitterDistance = 296
        Me.SplitContainer1.TabIndex = 4
        '
        'tab_CartoucheBas
        '
        Me.tab_CartoucheBas.Controls.Add(Me.tab_history)
        Me.tab_CartoucheBas.Controls.Add(Me.tab_invoice)
        Me.tab_CartoucheBas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tab_CartoucheBas.Location = New System.Drawing.Point(0, 0)
        Me.tab_CartoucheBas.Name = "tab_CartoucheBas"
        Me.tab_CartoucheBas.SelectedIndex = 0
        Me.tab_CartoucheBas.Size = New System.Drawing.Size(801, 133)
        Me.tab_CartoucheBas.TabIndex = 0
        '
        'tab_history
        '
        Me.tab_history.Controls.Add(Me.grid_rfdn)
        Me.tab_history.Location = New System.Drawing.Point(4, 22)
        Me.tab_history.Name = "tab_history"
        Me.tab_history.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_history.Size = New System.Drawing.Size(793, 107)
        Me.tab_history.TabIndex = 0
        Me.tab_history.Text = "History"
        Me.tab_history.UseVisualStyleBackColor = True
        '
        'grid_rfdn
        '
        Me.grid_rfdn.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_rfdn.ContextMenuStrip = Me.ctx_rfdn
        Me.grid_rfdn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grid_rfdn.Location = New System.Drawing.Point(3, 3)
        Me.grid_rfdn.Name = "grid_rfdn"
        Me.grid_rfdn.Size = New System.Drawing.Size(787, 101)
        Me.grid_rfdn.TabIndex = 0
        '
        'ctx_rfdn
        '
        Me.ctx_rfdn.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_rfdn_open, Me.ctx_generateInvoice})
        Me.ctx_rfdn.Name = "ctx_rfdn"
        Me.ctx_rfdn.Size = New System.Drawing.Size(163, 48)
        '
        'ctx_rfdn_open
        '
        Me.ctx_rfdn_open.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ctx_rfdn_open.Image = My.Resources.Resources.open
        Me.ctx_rfdn_open.Name = "ctx_rfdn_open"
        Me.ctx_rfdn_open.Size = New System.Drawing.Size(162, 22)
        Me.ctx_rfdn_open.Text = "Open"
        '
        'ctx_generateInvoice
        '
        Me.ctx_generateInvoice.Name = "ctx_generateInvoice"
        Me.ctx_generateInvoice.Size = New System.Drawing.Size(162, 22)
        Me.ctx_generateInvoice.Text = "Generate invoice"
        '
        'tab_invoice
        '
        Me.tab_invoice.Controls.Add(Me.grid_Invoices)
        Me.tab_invoice.Location = New System.Drawing.Point(4, 22)
        Me.tab_invoice.Name = "tab_invoice"
        Me.tab_invoice.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_invoice.Size = New System.Drawing.Size(793, 107)
        Me.tab_invoice.TabIndex = 1
        Me.tab_invoice.Text = "Invoices"
        Me.tab_invoice.UseVisualStyleBackColor = True
        '
        'grid_Invoices
        '
        Me.grid_Invoices.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_Invoices.ContextMenuStrip = Me.ctx_invoices
        Me.grid_Invoices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grid_Invoices.Location = New System.Drawing.Point(3, 3)
        Me.grid_Invoices.Name = "grid_Invoices"
        Me.grid_Invoices.Size = New System.Drawing.Size(787, 101)
        Me.grid_Invoices.TabIndex = 0
        '
        'ctx_invoices
        '
        Me.ctx_invoices.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_Invoices_View})
        Me.ctx_invoices.Name = "ctx_invoices"
        Me.ctx_invoices.Size = New System.Drawing.Size(100, 26)
        '
        'ctx_Invoices_View
        '
        Me.ctx_Invoices_View.Image = My.Resources.Resources.open
        Me.ctx_Invoices_View.Name = "ctx_Invoices_View"
        Me.ctx_Invoices_View.Size = New System.Drawing.Size(99, 22)
        Me.ctx_Invoices_View.Text = "View"
        '
        'Tab_Main
        '
        Me.Tab_Main.Controls.Add(Me.Usr_Exc_Status1)
        Me.Tab_Main.Controls.Add(Me.GPB_GENERAL)
        Me.Tab_Main.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Main.Name = "Tab_Main"
        Me.Tab_Main.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Main.Size = New System.Drawing.Size(795, 154)
        Me.Tab_Main.TabIndex = 0
        Me.Tab_Main.Text = "Main infos"
        Me.Tab_Main.UseVisualStyleBackColor = True
        '
        'Usr_Exc_Status1
        '
        Me.Usr_Exc_Status1.Location = New System.Drawing.Point(514, 0)
        Me.Usr_Exc_Status1.Name = "Usr_Exc_Status1"
        Me.Usr_Exc_Status1.Size = New System.Drawing.Size(275, 155)
        Me.Usr_Exc_Status1.TabIndex = 5
        '
        'GPB_GENERAL
        '
        Me.GPB_GENERAL.Controls.Add(Me.LBL_RECEIPT)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_TRAY)
        Me.GPB_GENERAL.Controls.Add(Me.BTN_TRAY)
        Me.GPB_GENERAL.Controls.Add(Me.cbx_PriorityLevels)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_folder)
        Me.GPB_GENERAL.Controls.Add(Me.TBT_Customer)
        Me.GPB_GENERAL.Controls.Add(Me.DTP_DateReception)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_NUMBER)
        Me.GPB_GENERAL.Controls.Add(Me.BTN_NUMBER)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_NUMBER)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_cust)
        Me.GPB_GENERAL.Controls.Add(Me.CBX_SITE)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_SITE)
        Me.GPB_GENERAL.Controls.Add(Me.DTP_DATE)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_DATE)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_PRIORITYLEVEL)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_CUSTOMER_REF)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_CUSTOMER_REF)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_USER)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_USER)
        Me.GPB_GENERAL.Controls.Add(Me.CBX_CURRENCY)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_CURRENCY)
        Me.GPB_GENERAL.Location = New System.Drawing.Point(0, 0)
        Me.GPB_GENERAL.Name = "GPB_GENERAL"
        Me.GPB_GENERAL.Size = New System.Drawing.Size(512, 148)
        Me.GPB_GENERAL.TabIndex = 4
        Me.GPB_GENERAL.TabStop = False
        Me.GPB_GENERAL.Text = "General"
        '
        'LBL_RECEIPT
        '
        Me.LBL_RECEIPT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_RECEIPT.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_RECEIPT.Location = New System.Drawing.Point(8, 114)
        Me.LBL_RECEIPT.Name = "LBL_RECEIPT"
        Me.LBL_RECEIPT.Size = New System.Drawing.Size(72, 20)
        Me.LBL_RECEIPT.TabIndex = 18
        Me.LBL_RECEIPT.Text = "Client's Order"
        Me.LBL_RECEIPT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TBX_TRAY
        '
        Me.TBX_TRAY.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Cmd, "BANETTE", True))
        Me.TBX_TRAY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TBX_TRAY.Location = New System.Drawing.Point(336, 114)
        Me.TBX_TRAY.Name = "TBX_TRAY"
        Me.TBX_TRAY.ReadOnly = True
        Me.TBX_TRAY.Size = New System.Drawing.Size(128, 20)
        Me.TBX_TRAY.TabIndex = 34
        '
        'BTN_TRAY
        '
        Me.BTN_TRAY.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BTN_TRAY.Location = New System.Drawing.Point(472, 114)
        Me.BTN_TRAY.Name = "BTN_TRAY"
        Me.BTN_TRAY.Size = New System.Drawing.Size(24, 20)
        Me.BTN_TRAY.TabIndex = 35
        Me.BTN_TRAY.Text = "..."
        '
        'cbx_PriorityLevels
        '
        Me.cbx_PriorityLevels.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Cmd, "IDCRITICITE", True))
        Me.cbx_PriorityLevels.DataSource = Me.Bind_PriorityLevels
        Me.cbx_PriorityLevels.DisplayMember = "libelle"
        Me.cbx_PriorityLevels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_PriorityLevels.ItemHeight = 13
        Me.cbx_PriorityLevels.Location = New System.Drawing.Point(336, 13)
        Me.cbx_PriorityLevels.Name = "cbx_PriorityLevels"
        Me.cbx_PriorityLevels.Size = New System.Drawing.Size(160, 21)
        Me.cbx_PriorityLevels.TabIndex = 33
        Me.cbx_PriorityLevels.ValueMember = "id"
        '
        'Bind_PriorityLevels
        '
        Me.Bind_PriorityLevels.DataMember = "PriorityLevels"
        '
        'LBL_folder
        '
        Me.LBL_folder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_folder.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_folder.Location = New System.Drawing.Point(264, 116)
        Me.LBL_folder.Name = "LBL_folder"
        Me.LBL_folder.Size = New System.Drawing.Size(64, 16)
        Me.LBL_folder.TabIndex = 32
        Me.LBL_folder.Text = "Folder"
        Me.LBL_folder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TBT_Customer
        '
        Me.TBT_Customer.Location = New System.Drawing.Point(80, 40)
        Me.TBT_Customer.Name = "TBT_Customer"
        Me.TBT_Customer.Size = New System.Drawing.Size(160, 20)
        Me.TBT_Customer.TabIndex = 24
        Me.TBT_Customer.TypeDeTiers = TalvoVia.RSCache.typeCacheTiers.CLIENTFINAL
        '
        'DTP_DateReception
        '
        Me.DTP_DateReception.CustomFormat = ""
        Me.DTP_DateReception.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.Bind_Cmd, "DATERECEPTIONCMD", True))
        Me.DTP_DateReception.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_DateReception.Location = New System.Drawing.Point(80, 114)
        Me.DTP_DateReception.Name = "DTP_DateReception"
        Me.DTP_DateReception.Size = New System.Drawing.Size(160, 20)
        Me.DTP_DateReception.TabIndex = 19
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
        'LBL_cust
        '
        Me.LBL_cust.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_cust.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_cust.Location = New System.Drawing.Point(8, 42)
        Me.LBL_cust.Name = "LBL_cust"
        Me.LBL_cust.Size = New System.Drawing.Size(72, 16)
        Me.LBL_cust.TabIndex = 5
        Me.LBL_cust.Text = "Customer"
        Me.LBL_cust.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CBX_SITE
        '
        Me.CBX_SITE.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Cmd, "IDOUTLET", True))
        Me.CBX_SITE.DataSource = Me.Bind_Site
        Me.CBX_SITE.DisplayMember = "NOM"
        Me.CBX_SITE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_SITE.ItemHeight = 13
        Me.CBX_SITE.Location = New System.Drawing.Point(80, 64)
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
        Me.LBL_SITE.Location = New System.Drawing.Point(8, 66)
        Me.LBL_SITE.Name = "LBL_SITE"
        Me.LBL_SITE.Size = New System.Drawing.Size(72, 16)
        Me.LBL_SITE.TabIndex = 10
        Me.LBL_SITE.Text = "Outlet"
        Me.LBL_SITE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DTP_DATE
        '
        Me.DTP_DATE.CustomFormat = ""
        Me.DTP_DATE.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.Bind_Cmd, "DATECMD", True))
        Me.DTP_DATE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_DATE.Location = New System.Drawing.Point(80, 88)
        Me.DTP_DATE.Name = "DTP_DATE"
        Me.DTP_DATE.Size = New System.Drawing.Size(160, 20)
        Me.DTP_DATE.TabIndex = 15
        '
        'LBL_DATE
        '
        Me.LBL_DATE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_DATE.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_DATE.Location = New System.Drawing.Point(8, 89)
        Me.LBL_DATE.Name = "LBL_DATE"
        Me.LBL_DATE.Size = New System.Drawing.Size(72, 16)
        Me.LBL_DATE.TabIndex = 14
        Me.LBL_DATE.Text = "Date"
        Me.LBL_DATE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBL_PRIORITYLEVEL
        '
        Me.LBL_PRIORITYLEVEL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_PRIORITYLEVEL.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_PRIORITYLEVEL.Location = New System.Drawing.Point(264, 15)
        Me.LBL_PRIORITYLEVEL.Name = "LBL_PRIORITYLEVEL"
        Me.LBL_PRIORITYLEVEL.Size = New System.Drawing.Size(64, 22)
        Me.LBL_PRIORITYLEVEL.TabIndex = 3
        Me.LBL_PRIORITYLEVEL.Text = "Priority level"
        Me.LBL_PRIORITYLEVEL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TBX_CUSTOMER_REF
        '
        Me.TBX_CUSTOMER_REF.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TBX_CUSTOMER_REF.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Cmd, "REFCUSTOMER", True))
        Me.TBX_CUSTOMER_REF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TBX_CUSTOMER_REF.Location = New System.Drawing.Point(336, 40)
        Me.TBX_CUSTOMER_REF.Name = "TBX_CUSTOMER_REF"
        Me.TBX_CUSTOMER_REF.Size = New System.Drawing.Size(160, 20)
        Me.TBX_CUSTOMER_REF.TabIndex = 9
        '
        'LBL_CUSTOMER_REF
        '
        Me.LBL_CUSTOMER_REF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_CUSTOMER_REF.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_CUSTOMER_REF.Location = New System.Drawing.Point(264, 35)
        Me.LBL_CUSTOMER_REF.Name = "LBL_CUSTOMER_REF"
        Me.LBL_CUSTOMER_REF.Size = New System.Drawing.Size(64, 28)
        Me.LBL_CUSTOMER_REF.TabIndex = 8
        Me.LBL_CUSTOMER_REF.Text = "Customer's reference"
        Me.LBL_CUSTOMER_REF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TBX_USER
        '
        Me.TBX_USER.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Cmd, "USER_DOC", True))
        Me.TBX_USER.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TBX_USER.Location = New System.Drawing.Point(336, 88)
        Me.TBX_USER.Name = "TBX_USER"
        Me.TBX_USER.ReadOnly = True
        Me.TBX_USER.Size = New System.Drawing.Size(160, 20)
        Me.TBX_USER.TabIndex = 17
        '
        'LBL_USER
        '
        Me.LBL_USER.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_USER.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_USER.Location = New System.Drawing.Point(264, 90)
        Me.LBL_USER.Name = "LBL_USER"
        Me.LBL_USER.Size = New System.Drawing.Size(64, 16)
        Me.LBL_USER.TabIndex = 16
        Me.LBL_USER.Text = "User"
        Me.LBL_USER.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CBX_CURRENCY
        '
        Me.CBX_CURRENCY.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Cmd, "IDCURRENCY", True))
        Me.CBX_CURRENCY.DataSource = Me.Bind_Devise
        Me.CBX_CURRENCY.DisplayMember = "libelle"
        Me.CBX_CURRENCY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_CURRENCY.ItemHeight = 13
        Me.CBX_CURRENCY.Location = New System.Drawing.Point(336, 64)
        Me.CBX_CURRENCY.Name = "CBX_CURRENCY"
        Me.CBX_CURRENCY.Size = New System.Drawing.Size(160, 21)
        Me.CBX_CURRENCY.TabIndex = 13
        Me.CBX_CURRENCY.ValueMember = "id"
        '
        'Bind_Devise
        '
        Me.Bind_Devise.DataMember = "Devises"
        '
        'LBL_CURRENCY
        '
        Me.LBL_CURRENCY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_CURRENCY.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_CURRENCY.Location = New System.Drawing.Point(264, 66)
        Me.LBL_CURRENCY.Name = "LBL_CURRENCY"
        Me.LBL_CURRENCY.Size = New System.Drawing.Size(64, 16)
        Me.LBL_CURRENCY.TabIndex = 12
        Me.LBL_CURRENCY.Text = "Currency"
        Me.LBL_CURRENCY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tab_GeneralInfos
        '
        Me.Tab_GeneralInfos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tab_GeneralInfos.Controls.Add(Me.Tab_Main)
        Me.Tab_GeneralInfos.Controls.Add(Me.tab_InvoiceAddress)
        Me.Tab_GeneralInfos.Controls.Add(Me.Tab_DeliveryAddress)
        Me.Tab_GeneralInfos.Controls.Add(Me.Tab_RepairAddress)
        Me.Tab_GeneralInfos.Controls.Add(Me.Tab_Contact)
        Me.Tab_GeneralInfos.Controls.Add(Me.Tab_Transitaire)
        Me.Tab_GeneralInfos.Controls.Add(Me.Tab_Comment)
        Me.Tab_GeneralInfos.Location = New System.Drawing.Point(11, 12)
        Me.Tab_GeneralInfos.Name = "Tab_GeneralInfos"
        Me.Tab_GeneralInfos.SelectedIndex = 0
        Me.Tab_GeneralInfos.Size = New System.Drawing.Size(803, 180)
        Me.Tab_GeneralInfos.TabIndex = 3
        '
        'Tab_DeliveryAddress
        '
        Me.Tab_DeliveryAddress.Controls.Add(Me.UsR_DeliveryAddress1)
        Me.Tab_DeliveryAddress.Location = New System.Drawing.Point(4, 22)
        Me.Tab_DeliveryAddress.Name = "Tab_DeliveryAddress"
        Me.Tab_DeliveryAddress.Size = New System.Drawing.Size(795, 154)
        Me.Tab_DeliveryAddress.TabIndex = 2
        Me.Tab_DeliveryAddress.Text = "Delivery Address"
        Me.Tab_DeliveryAddress.UseVisualStyleBackColor = True
        '
        'UsR_DeliveryAddress1
        '
        Me.UsR_DeliveryAddress1.Location = New System.Drawing.Point(0, 0)
        Me.UsR_DeliveryAddress1.Name = "UsR_DeliveryAddress1"
        Me.UsR_DeliveryAddress1.Size = New System.Drawing.Size(789, 154)
        Me.UsR_DeliveryAddress1.TabIndex = 0
        Me.UsR_DeliveryAddress1.Type = FRM_DocListe.ETypeNewList.RepairRequisition
        '
        'Tab_RepairAddress
        '
        Me.Tab_RepairAddress.Controls.Add(Me.UsR_RepairAddress1)
        Me.Tab_RepairAddress.Location = New System.Drawing.Point(4, 22)
        Me.Tab_RepairAddress.Name = "Tab_RepairAddress"
        Me.Tab_RepairAddress.Size = New System.Drawing.Size(795, 154)
        Me.Tab_RepairAddress.TabIndex = 6
        Me.Tab_RepairAddress.Text = "Repair Shop Address"
        Me.Tab_RepairAddress.UseVisualStyleBackColor = True
        '
        'UsR_RepairAddress1
        '
        Me.UsR_RepairAddress1.Location = New System.Drawing.Point(0, 0)
        Me.UsR_RepairAddress1.Name = "UsR_RepairAddress1"
        Me.UsR_RepairAddress1.Size = New System.Drawing.Size(789, 154)
        Me.UsR_RepairAddress1.TabIndex = 0
        Me.UsR_RepairAddress1.Type = FRM_DocListe.ETypeNewList.RepairRequisition
        '
        'Tab_Contact
        '
        Me.Tab_Contact.Controls.Add(Me.UsR_Contact1)
        Me.Tab_Contact.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Contact.Name = "Tab_Contact"
        Me.Tab_Contact.Size = New System.Drawing.Size(795, 154)
        Me.Tab_Contact.TabIndex = 3
        Me.Tab_Contact.Text = "Contact"
        Me.Tab_Contact.UseVisualStyleBackColor = True
        '
        'UsR_Contact1
        '
        Me.UsR_Contact1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsR_Contact1.Location = New System.Drawing.Point(0, 0)
        Me.UsR_Contact1.Name = "UsR_Contact1"
        Me.UsR_Contact1.Size = New System.Drawing.Size(795, 154)
        Me.UsR_Contact1.TabIndex = 0
        Me.UsR_Contact1.Type = FRM_DocListe.ETypeNewList.RepairRequisition
        '
        'Tab_Transitaire
        '
        Me.Tab_Transitaire.Controls.Add(Me.UsR_Transitaire1)
        Me.Tab_Transitaire.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Transitaire.Name = "Tab_Transitaire"
        Me.Tab_Transitaire.Size = New System.Drawing.Size(795, 154)
        Me.Tab_Transitaire.TabIndex = 5
        Me.Tab_Transitaire.Text = "Fowarding agent"
        Me.Tab_Transitaire.UseVisualStyleBackColor = True
        '
        'UsR_Transitaire1
        '
        Me.UsR_Transitaire1.Location = New System.Drawing.Point(0, 0)
        Me.UsR_Transitaire1.Name = "UsR_Transitaire1"
        Me.UsR_Transitaire1.Size = New System.Drawing.Size(789, 154)
        Me.UsR_Transitaire1.TabIndex = 0
        Me.UsR_Transitaire1.Type = FRM_DocListe.ETypeNewList.RepairRequisition
        '
        'Tab_Comment
        '
        Me.Tab_Comment.Controls.Add(Me.RTB_Comment)
        Me.Tab_Comment.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Comment.Name = "Tab_Comment"
        Me.Tab_Comment.Size = New System.Drawing.Size(795, 154)
        Me.Tab_Comment.TabIndex = 4
        Me.Tab_Comment.Text = "Comment"
        Me.Tab_Comment.UseVisualStyleBackColor = True
        '
        'RTB_Comment
        '
        Me.RTB_Comment.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Cmd, "COMMENT", True))
        Me.RTB_Comment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RTB_Comment.Location = New System.Drawing.Point(0, 0)
        Me.RTB_Comment.Name = "RTB_Comment"
        Me.RTB_Comment.Size = New System.Drawing.Size(795, 154)
        Me.RTB_Comment.TabIndex = 0
        Me.RTB_Comment.Text = ""
        '
        'Bind_Condition
        '
        Me.Bind_Condition.DataMember = "Conditions"
        '
        'ErrorProvider
        '
        Me.ErrorProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProvider.ContainerControl = Me
        '
        'AlertProvider
        '
        Me.AlertProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.AlertProvider.ContainerControl = Me
        Me.AlertProvider.Icon = CType(resources.GetObject("AlertProvider.Icon"), System.Drawing.Icon)
        '
        'btn_certif
        '
        Me.btn_certif.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_certif.Location = New System.Drawing.Point(317, 202)
        Me.btn_certif.Name = "btn_certif"
        Me.btn_certif.Size = New System.Drawing.Size(26, 23)
        Me.btn_certif.TabIndex = 93
        Me.btn_certif.Text = "..."
        Me.btn_certif.UseVisualStyleBackColor = True
        '
        'tbx_certif
        '
        Me.tbx_certif.Cursor = System.Windows.Forms.Cursors.Default
        Me.tbx_certif.Location = New System.Drawing.Point(157, 204)
        Me.tbx_certif.Name = "tbx_certif"
        Me.tbx_certif.ReadOnly = True
        Me.tbx_certif.Size = New System.Drawing.Size(154, 20)
        Me.tbx_certif.TabIndex = 92
        '
        'Label15
        '
        Label15.AutoSize = True
        Label15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Label15.Location = New System.Drawing.Point(20, 207)
        Label15.Name = "CERTIFICATIONLabel"
        Label15.Size = New System.Drawing.Size(68, 13)
        Label15.TabIndex = 91
        Label15.Text = "Certification :"
        '
        'FRM_ExcClient
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(825, 639)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Tab_GeneralInfos)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FRM_ExcClient"
        Me.tab_InvoiceAddress.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.Bind_Line, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb_leadtime_returnfromcust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_Cmd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_TypeRepair, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_Incoterm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_TVA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_Calcul, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_DeviseV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_DeviseA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.tab_CartoucheBas.ResumeLayout(False)
        Me.tab_history.ResumeLayout(False)
        CType(Me.grid_rfdn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctx_rfdn.ResumeLayout(False)
        Me.tab_invoice.ResumeLayout(False)
        CType(Me.grid_Invoices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctx_invoices.ResumeLayout(False)
        Me.Tab_Main.ResumeLayout(False)
        Me.GPB_GENERAL.ResumeLayout(False)
        Me.GPB_GENERAL.PerformLayout()
        CType(Me.Bind_PriorityLevels, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_Site, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_Devise, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_GeneralInfos.ResumeLayout(False)
        Me.Tab_DeliveryAddress.ResumeLayout(False)
        Me.Tab_RepairAddress.ResumeLayout(False)
        Me.Tab_Contact.ResumeLayout(False)
        Me.Tab_Transitaire.ResumeLayout(False)
        Me.Tab_Comment.ResumeLayout(False)
        CType(Me.Bind_Condition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AlertProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
