Partial Class FRM_ExcFour
    Inherits SPM.CDocMDI

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim IDINCOTERMLabel As System.Windows.Forms.Label
        Dim Label11 As System.Windows.Forms.Label
        Dim CERTIFICATIONLabel As System.Windows.Forms.Label
        Dim IDCONDLabel As System.Windows.Forms.Label
        Dim IDDEPOTRECELabel As System.Windows.Forms.Label
        Dim DESCRIPTIONLabel As System.Windows.Forms.Label
        Dim PNLabel As System.Windows.Forms.Label
        Dim Label8 As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim MISCCOSTSLabel As System.Windows.Forms.Label
        Dim PRIXUNITALabel As System.Windows.Forms.Label
        Dim COMMENTAIRELabel As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Dim Label10 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_ExcFour))
        Me.LBL_DUEDATE = New System.Windows.Forms.Label
        Me.DTP_DUEDATE = New System.Windows.Forms.DateTimePicker
        Me.Bind_cmd = New System.Windows.Forms.BindingSource(Me.components)
        Me.TBT_Vendor = New SPM_Core.CacheTools.Tiers.TextBoxTiers
        Me.PCB_INTERSITE = New System.Windows.Forms.PictureBox
        Me.DTP_DeadLine = New System.Windows.Forms.DateTimePicker
        Me.LBL_RECEIPT = New System.Windows.Forms.Label
        Me.TBX_NUMBER = New System.Windows.Forms.TextBox
        Me.CHB_VALIDATED = New System.Windows.Forms.CheckBox
        Me.LBL_STATUS = New System.Windows.Forms.Label
        Me.BTN_NUMBER = New System.Windows.Forms.Button
        Me.LBL_NUMBER = New System.Windows.Forms.Label
        Me.LBL_RepairShop = New System.Windows.Forms.Label
        Me.CBX_SITE = New System.Windows.Forms.ComboBox
        Me.Bind_Site = New System.Windows.Forms.BindingSource(Me.components)
        Me.LBL_SITE = New System.Windows.Forms.Label
        Me.GPB_GENERAL = New System.Windows.Forms.GroupBox
        Me.DTP_DATE = New System.Windows.Forms.DateTimePicker
        Me.LBL_DATE = New System.Windows.Forms.Label
        Me.LBL_PRIORITYLEVEL = New System.Windows.Forms.Label
        Me.CBX_PRIORITYLEVEL = New System.Windows.Forms.ComboBox
        Me.Bind_PriorityLevel = New System.Windows.Forms.BindingSource(Me.components)
        Me.TBX_CUSTOMER_REF = New System.Windows.Forms.TextBox
        Me.LBL_CUSTOMER_REF = New System.Windows.Forms.Label
        Me.TBX_USER = New System.Windows.Forms.TextBox
        Me.LBL_USER = New System.Windows.Forms.Label
        Me.CBX_CURRENCY = New System.Windows.Forms.ComboBox
        Me.Bind_Currency = New System.Windows.Forms.BindingSource(Me.components)
        Me.LBL_CURRENCY = New System.Windows.Forms.Label
        Me.ctx_invoice = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctx_Invoice_open = New System.Windows.Forms.ToolStripMenuItem
        Me.grid_invoices = New System.Windows.Forms.DataGridView
        Me.Tab_Main = New System.Windows.Forms.TabPage
        Me.btn_viewEXC = New System.Windows.Forms.Button
        Me.btn_createRF = New System.Windows.Forms.Button
        Me.btn_createDN = New System.Windows.Forms.Button
        Me.GPB_STATUS = New System.Windows.Forms.GroupBox
        Me.btn_send = New System.Windows.Forms.Button
        Me.chb_ackReceived = New System.Windows.Forms.CheckBox
        Me.CHB_WAITINGVALIDATION = New System.Windows.Forms.CheckBox
        Me.TBX_STATUS = New System.Windows.Forms.TextBox
        Me.TBX_VALIDATEDBY = New System.Windows.Forms.TextBox
        Me.Tab_GeneralInfos = New System.Windows.Forms.TabControl
        Me.tab_InvoiceAddress = New System.Windows.Forms.TabPage
        Me.UsR_InvoiceAddress1 = New SPM.USR_InvoiceAddress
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
        Me.tab_invoice = New System.Windows.Forms.TabPage
        Me.cbx_incoterms = New System.Windows.Forms.ComboBox
        Me.Bind_Line = New System.Windows.Forms.BindingSource(Me.components)
        Me.Bind_Incoterms = New System.Windows.Forms.BindingSource(Me.components)
        Me.btn_choosepn = New System.Windows.Forms.Button
        Me.btn_certif = New System.Windows.Forms.Button
        Me.chk_DSToCustomer = New System.Windows.Forms.CheckBox
        Me.errorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Bind_RepairType = New System.Windows.Forms.BindingSource(Me.components)
        Me.ctx_rfdn_open = New System.Windows.Forms.ToolStripMenuItem
        Me.lbl_Devise3 = New System.Windows.Forms.Label
        Me.cbx_tva = New System.Windows.Forms.ComboBox
        Me.Bind_TVA = New System.Windows.Forms.BindingSource(Me.components)
        Me.lbl_Devise2 = New System.Windows.Forms.Label
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.tbx_ExpectedSN = New System.Windows.Forms.TextBox
        Me.cbx_condReceiving = New System.Windows.Forms.ComboBox
        Me.Bind_ReceivingCondition = New System.Windows.Forms.BindingSource(Me.components)
        Me.tbx_certif = New SPM.CCertifTextBox
        Me.cbx_store = New System.Windows.Forms.ComboBox
        Me.Bind_testSit = New System.Windows.Forms.BindingSource(Me.components)
        Me.IDCONDComboBox = New System.Windows.Forms.ComboBox
        Me.Bind_Condition = New System.Windows.Forms.BindingSource(Me.components)
        Me.DESCRIPTIONTextBox = New System.Windows.Forms.TextBox
        Me.PNTextBox = New System.Windows.Forms.TextBox
        Me.tbx_Total = New System.Windows.Forms.TextBox
        Me.Bind_Calcul = New System.Windows.Forms.BindingSource(Me.components)
        Me.lbl_Devise1 = New System.Windows.Forms.Label
        Me.dtp_exchangeRateDate = New System.Windows.Forms.DateTimePicker
        Me.tbx_Tva = New System.Windows.Forms.TextBox
        Me.tbx_frais = New SPM.CFraisTextBox
        Me.btn_miscCosts = New System.Windows.Forms.Button
        Me.tbx_TotalTva = New System.Windows.Forms.TextBox
        Me.lbl_devise4 = New System.Windows.Forms.Label
        Me.COMMENTAIRETextBox = New System.Windows.Forms.TextBox
        Me.PRIXUNITATextBox = New System.Windows.Forms.TextBox
        Me.IDDEVISEAComboBox = New System.Windows.Forms.ComboBox
        Me.Bind_DeviseV = New System.Windows.Forms.BindingSource(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.tab_cartoucheBas = New System.Windows.Forms.TabControl
        Me.tab_history = New System.Windows.Forms.TabPage
        Me.grid_rfdn = New System.Windows.Forms.DataGridView
        Me.ctx_rfdn = New System.Windows.Forms.ContextMenuStrip(Me.components)
        IDINCOTERMLabel = New System.Windows.Forms.Label
        Label11 = New System.Windows.Forms.Label
        CERTIFICATIONLabel = New System.Windows.Forms.Label
        IDCONDLabel = New System.Windows.Forms.Label
        IDDEPOTRECELabel = New System.Windows.Forms.Label
        DESCRIPTIONLabel = New System.Windows.Forms.Label
        PNLabel = New System.Windows.Forms.Label
        Label8 = New System.Windows.Forms.Label
        Label6 = New System.Windows.Forms.Label
        Label5 = New System.Windows.Forms.Label
        Label7 = New System.Windows.Forms.Label
        MISCCOSTSLabel = New System.Windows.Forms.Label
        PRIXUNITALabel = New System.Windows.Forms.Label
        COMMENTAIRELabel = New System.Windows.Forms.Label
        Label1 = New System.Windows.Forms.Label
        Label10 = New System.Windows.Forms.Label
        CType(Me.Bind_cmd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCB_INTERSITE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_Site, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GPB_GENERAL.SuspendLayout()
        CType(Me.Bind_PriorityLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_Currency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctx_invoice.SuspendLayout()
        CType(Me.grid_invoices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Main.SuspendLayout()
        Me.GPB_STATUS.SuspendLayout()
        Me.Tab_GeneralInfos.SuspendLayout()
        Me.tab_InvoiceAddress.SuspendLayout()
        Me.Tab_DeliveryAddress.SuspendLayout()
        Me.Tab_RepairAddress.SuspendLayout()
        Me.Tab_Contact.SuspendLayout()
        Me.Tab_Transitaire.SuspendLayout()
        Me.Tab_Comment.SuspendLayout()
        Me.tab_invoice.SuspendLayout()
        CType(Me.Bind_Line, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_Incoterms, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_RepairType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_TVA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.Bind_ReceivingCondition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_testSit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_Condition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_Calcul, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_DeviseV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.tab_cartoucheBas.SuspendLayout()
        Me.tab_history.SuspendLayout()
        CType(Me.grid_rfdn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctx_rfdn.SuspendLayout()
        Me.SuspendLayout()
        '
        'IDINCOTERMLabel
        '
        IDINCOTERMLabel.AutoSize = True
        IDINCOTERMLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        IDINCOTERMLabel.Location = New System.Drawing.Point(25, 102)
        IDINCOTERMLabel.Name = "IDINCOTERMLabel"
        IDINCOTERMLabel.Size = New System.Drawing.Size(59, 13)
        IDINCOTERMLabel.TabIndex = 4
        IDINCOTERMLabel.Text = "Incoterms :"
        '
        'Label11
        '
        Label11.AutoSize = True
        Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Label11.Location = New System.Drawing.Point(25, 232)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(114, 13)
        Label11.TabIndex = 56
        Label11.Text = "Dropship to Customer :"
        '
        'CERTIFICATIONLabel
        '
        CERTIFICATIONLabel.AutoSize = True
        CERTIFICATIONLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CERTIFICATIONLabel.Location = New System.Drawing.Point(26, 183)
        CERTIFICATIONLabel.Name = "CERTIFICATIONLabel"
        CERTIFICATIONLabel.Size = New System.Drawing.Size(68, 13)
        CERTIFICATIONLabel.TabIndex = 59
        CERTIFICATIONLabel.Text = "Certification :"
        '
        'IDCONDLabel
        '
        IDCONDLabel.AutoSize = True
        IDCONDLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        IDCONDLabel.Location = New System.Drawing.Point(25, 75)
        IDCONDLabel.Name = "IDCONDLabel"
        IDCONDLabel.Size = New System.Drawing.Size(57, 13)
        IDCONDLabel.TabIndex = 36
        IDCONDLabel.Text = "Condition :"
        '
        'IDDEPOTRECELabel
        '
        IDDEPOTRECELabel.AutoSize = True
        IDDEPOTRECELabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        IDDEPOTRECELabel.Location = New System.Drawing.Point(25, 129)
        IDDEPOTRECELabel.Name = "IDDEPOTRECELabel"
        IDDEPOTRECELabel.Size = New System.Drawing.Size(89, 13)
        IDDEPOTRECELabel.TabIndex = 6
        IDDEPOTRECELabel.Text = "Receiving Store :"
        '
        'DESCRIPTIONLabel
        '
        DESCRIPTIONLabel.AutoSize = True
        DESCRIPTIONLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        DESCRIPTIONLabel.Location = New System.Drawing.Point(25, 49)
        DESCRIPTIONLabel.Name = "DESCRIPTIONLabel"
        DESCRIPTIONLabel.Size = New System.Drawing.Size(66, 13)
        DESCRIPTIONLabel.TabIndex = 33
        DESCRIPTIONLabel.Text = "Description :"
        '
        'PNLabel
        '
        PNLabel.AutoSize = True
        PNLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        PNLabel.Location = New System.Drawing.Point(25, 23)
        PNLabel.Name = "PNLabel"
        PNLabel.Size = New System.Drawing.Size(70, 13)
        PNLabel.TabIndex = 31
        PNLabel.Text = "Part number :"
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Label8.Location = New System.Drawing.Point(33, 156)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(106, 13)
        Label8.TabIndex = 67
        Label8.Text = "Exchange rate date :"
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Label6.Location = New System.Drawing.Point(33, 101)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(42, 13)
        Label6.TabIndex = 50
        Label6.Text = "Taxes :"
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Label5.Location = New System.Drawing.Point(33, 75)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(128, 13)
        Label5.TabIndex = 45
        Label5.Text = "Total amount excl. taxes :"
        '
        'Label7
        '
        Label7.AutoSize = True
        Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Label7.Location = New System.Drawing.Point(33, 127)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(125, 13)
        Label7.TabIndex = 46
        Label7.Text = "Total amount incl. taxes :"
        '
        'MISCCOSTSLabel
        '
        MISCCOSTSLabel.AutoSize = True
        MISCCOSTSLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        MISCCOSTSLabel.Location = New System.Drawing.Point(33, 49)
        MISCCOSTSLabel.Name = "MISCCOSTSLabel"
        MISCCOSTSLabel.Size = New System.Drawing.Size(63, 13)
        MISCCOSTSLabel.TabIndex = 60
        MISCCOSTSLabel.Text = "Misc costs :"
        '
        'PRIXUNITALabel
        '
        PRIXUNITALabel.AutoSize = True
        PRIXUNITALabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        PRIXUNITALabel.Location = New System.Drawing.Point(33, 23)
        PRIXUNITALabel.Name = "PRIXUNITALabel"
        PRIXUNITALabel.Size = New System.Drawing.Size(84, 13)
        PRIXUNITALabel.TabIndex = 39
        PRIXUNITALabel.Text = "Exchange cost :"
        '
        'COMMENTAIRELabel
        '
        COMMENTAIRELabel.AutoSize = True
        COMMENTAIRELabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        COMMENTAIRELabel.Location = New System.Drawing.Point(33, 187)
        COMMENTAIRELabel.Name = "COMMENTAIRELabel"
        COMMENTAIRELabel.Size = New System.Drawing.Size(54, 13)
        COMMENTAIRELabel.TabIndex = 0
        COMMENTAIRELabel.Text = "Comment:"
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Label1.Location = New System.Drawing.Point(25, 156)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(108, 13)
        Label1.TabIndex = 63
        Label1.Text = "Receiving Condition :"
        '
        'Label10
        '
        Label10.AutoSize = True
        Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Label10.Location = New System.Drawing.Point(23, 208)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(127, 13)
        Label10.TabIndex = 82
        Label10.Text = "Expected Serial Number :"
        '
        'LBL_DUEDATE
        '
        Me.LBL_DUEDATE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_DUEDATE.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_DUEDATE.Location = New System.Drawing.Point(264, 116)
        Me.LBL_DUEDATE.Name = "LBL_DUEDATE"
        Me.LBL_DUEDATE.Size = New System.Drawing.Size(64, 16)
        Me.LBL_DUEDATE.TabIndex = 32
        Me.LBL_DUEDATE.Text = "Due date"
        Me.LBL_DUEDATE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DTP_DUEDATE
        '
        Me.DTP_DUEDATE.CustomFormat = ""
        Me.DTP_DUEDATE.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.Bind_cmd, "DATEECHEANCE", True))
        Me.DTP_DUEDATE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_DUEDATE.Location = New System.Drawing.Point(334, 114)
        Me.DTP_DUEDATE.Name = "DTP_DUEDATE"
        Me.DTP_DUEDATE.Size = New System.Drawing.Size(162, 20)
        Me.DTP_DUEDATE.TabIndex = 31
        '
        'Bind_cmd
        '
        Me.Bind_cmd.DataMember = "TBL_EXC_CMDFOUR"
        '
        'TBT_Vendor
        '
        Me.TBT_Vendor.Location = New System.Drawing.Point(80, 40)
        Me.TBT_Vendor.Name = "TBT_Vendor"
        Me.TBT_Vendor.Size = New System.Drawing.Size(160, 20)
        Me.TBT_Vendor.TabIndex = 24
        Me.TBT_Vendor.TypeDeTiers = TalvoVia.RSCache.typeCacheTiers.Fournisseur
        '
        'PCB_INTERSITE
        '
        Me.PCB_INTERSITE.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PCB_INTERSITE.Location = New System.Drawing.Point(56, 16)
        Me.PCB_INTERSITE.Name = "PCB_INTERSITE"
        Me.PCB_INTERSITE.Size = New System.Drawing.Size(16, 24)
        Me.PCB_INTERSITE.TabIndex = 23
        Me.PCB_INTERSITE.TabStop = False
        '
        'DTP_DeadLine
        '
        Me.DTP_DeadLine.CustomFormat = ""
        Me.DTP_DeadLine.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.Bind_cmd, "DATELIMITE", True))
        Me.DTP_DeadLine.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_DeadLine.Location = New System.Drawing.Point(80, 114)
        Me.DTP_DeadLine.Name = "DTP_DeadLine"
        Me.DTP_DeadLine.Size = New System.Drawing.Size(160, 20)
        Me.DTP_DeadLine.TabIndex = 19
        '
        'LBL_RECEIPT
        '
        Me.LBL_RECEIPT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_RECEIPT.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_RECEIPT.Location = New System.Drawing.Point(8, 114)
        Me.LBL_RECEIPT.Name = "LBL_RECEIPT"
        Me.LBL_RECEIPT.Size = New System.Drawing.Size(72, 20)
        Me.LBL_RECEIPT.TabIndex = 18
        Me.LBL_RECEIPT.Text = "Deadline"
        Me.LBL_RECEIPT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'CHB_VALIDATED
        '
        Me.CHB_VALIDATED.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CHB_VALIDATED.Location = New System.Drawing.Point(16, 56)
        Me.CHB_VALIDATED.Name = "CHB_VALIDATED"
        Me.CHB_VALIDATED.Size = New System.Drawing.Size(88, 16)
        Me.CHB_VALIDATED.TabIndex = 11
        Me.CHB_VALIDATED.Text = "Approved by"
        '
        'LBL_STATUS
        '
        Me.LBL_STATUS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_STATUS.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_STATUS.Location = New System.Drawing.Point(13, 15)
        Me.LBL_STATUS.Name = "LBL_STATUS"
        Me.LBL_STATUS.Size = New System.Drawing.Size(80, 16)
        Me.LBL_STATUS.TabIndex = 8
        Me.LBL_STATUS.Text = "Status"
        Me.LBL_STATUS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'LBL_RepairShop
        '
        Me.LBL_RepairShop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_RepairShop.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_RepairShop.Location = New System.Drawing.Point(8, 42)
        Me.LBL_RepairShop.Name = "LBL_RepairShop"
        Me.LBL_RepairShop.Size = New System.Drawing.Size(72, 16)
        Me.LBL_RepairShop.TabIndex = 5
        Me.LBL_RepairShop.Text = "Vendor"
        Me.LBL_RepairShop.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CBX_SITE
        '
        Me.CBX_SITE.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_cmd, "IDSITE", True))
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
        'GPB_GENERAL
        '
        Me.GPB_GENERAL.Controls.Add(Me.LBL_DUEDATE)
        Me.GPB_GENERAL.Controls.Add(Me.DTP_DUEDATE)
        Me.GPB_GENERAL.Controls.Add(Me.TBT_Vendor)
        Me.GPB_GENERAL.Controls.Add(Me.PCB_INTERSITE)
        Me.GPB_GENERAL.Controls.Add(Me.DTP_DeadLine)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_RECEIPT)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_NUMBER)
        Me.GPB_GENERAL.Controls.Add(Me.BTN_NUMBER)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_NUMBER)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_RepairShop)
        Me.GPB_GENERAL.Controls.Add(Me.CBX_SITE)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_SITE)
        Me.GPB_GENERAL.Controls.Add(Me.DTP_DATE)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_DATE)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_PRIORITYLEVEL)
        Me.GPB_GENERAL.Controls.Add(Me.CBX_PRIORITYLEVEL)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_CUSTOMER_REF)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_CUSTOMER_REF)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_USER)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_USER)
        Me.GPB_GENERAL.Controls.Add(Me.CBX_CURRENCY)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_CURRENCY)
        Me.GPB_GENERAL.Location = New System.Drawing.Point(6, 3)
        Me.GPB_GENERAL.Name = "GPB_GENERAL"
        Me.GPB_GENERAL.Size = New System.Drawing.Size(512, 144)
        Me.GPB_GENERAL.TabIndex = 3
        Me.GPB_GENERAL.TabStop = False
        Me.GPB_GENERAL.Text = "General"
        '
        'DTP_DATE
        '
        Me.DTP_DATE.CustomFormat = ""
        Me.DTP_DATE.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.Bind_cmd, "DATECMD", True))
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
        Me.LBL_DATE.Location = New System.Drawing.Point(8, 90)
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
        'CBX_PRIORITYLEVEL
        '
        Me.CBX_PRIORITYLEVEL.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_cmd, "IDCRITICITE", True))
        Me.CBX_PRIORITYLEVEL.DataSource = Me.Bind_PriorityLevel
        Me.CBX_PRIORITYLEVEL.DisplayMember = "libelle"
        Me.CBX_PRIORITYLEVEL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_PRIORITYLEVEL.ItemHeight = 13
        Me.CBX_PRIORITYLEVEL.Location = New System.Drawing.Point(336, 16)
        Me.CBX_PRIORITYLEVEL.Name = "CBX_PRIORITYLEVEL"
        Me.CBX_PRIORITYLEVEL.Size = New System.Drawing.Size(160, 21)
        Me.CBX_PRIORITYLEVEL.TabIndex = 4
        Me.CBX_PRIORITYLEVEL.ValueMember = "id"
        '
        'Bind_PriorityLevel
        '
        Me.Bind_PriorityLevel.DataMember = "PriorityLevels"
        '
        'TBX_CUSTOMER_REF
        '
        Me.TBX_CUSTOMER_REF.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TBX_CUSTOMER_REF.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_cmd, "REFFOUR", True))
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
        Me.LBL_CUSTOMER_REF.Text = "Vendor's reference"
        Me.LBL_CUSTOMER_REF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TBX_USER
        '
        Me.TBX_USER.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_cmd, "user_doc", True))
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
        Me.CBX_CURRENCY.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_cmd, "IDDEVISE", True))
        Me.CBX_CURRENCY.DataSource = Me.Bind_Currency
        Me.CBX_CURRENCY.DisplayMember = "libelle"
        Me.CBX_CURRENCY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_CURRENCY.ItemHeight = 13
        Me.CBX_CURRENCY.Location = New System.Drawing.Point(336, 64)
        Me.CBX_CURRENCY.Name = "CBX_CURRENCY"
        Me.CBX_CURRENCY.Size = New System.Drawing.Size(160, 21)
        Me.CBX_CURRENCY.TabIndex = 13
        Me.CBX_CURRENCY.ValueMember = "id"
        '
        'Bind_Currency
        '
        Me.Bind_Currency.DataMember = "Devises"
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
        'ctx_invoice
        '
        Me.ctx_invoice.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_Invoice_open})
        Me.ctx_invoice.Name = "ctx_invoice"
        Me.ctx_invoice.Size = New System.Drawing.Size(104, 26)
        '
        'ctx_Invoice_open
        '
        Me.ctx_Invoice_open.Image = My.Resources.Resources.open
        Me.ctx_Invoice_open.Name = "ctx_Invoice_open"
        Me.ctx_Invoice_open.Size = New System.Drawing.Size(103, 22)
        Me.ctx_Invoice_open.Text = "Open"
        '
        'grid_invoices
        '
        Me.grid_invoices.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_invoices.ContextMenuStrip = Me.ctx_invoice
        Me.grid_invoices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grid_invoices.Location = New System.Drawing.Point(3, 3)
        Me.grid_invoices.Name = "grid_invoices"
        Me.grid_invoices.Size = New System.Drawing.Size(785, 127)
        Me.grid_invoices.TabIndex = 0
        '
        'Tab_Main
        '
        Me.Tab_Main.Controls.Add(Me.btn_viewEXC)
        Me.Tab_Main.Controls.Add(Me.btn_createRF)
        Me.Tab_Main.Controls.Add(Me.btn_createDN)
        Me.Tab_Main.Controls.Add(Me.GPB_STATUS)
        Me.Tab_Main.Controls.Add(Me.GPB_GENERAL)
        Me.Tab_Main.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Main.Name = "Tab_Main"
        Me.Tab_Main.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Main.Size = New System.Drawing.Size(795, 154)
        Me.Tab_Main.TabIndex = 0
        Me.Tab_Main.Text = "Main infos"
        Me.Tab_Main.UseVisualStyleBackColor = True
        '
        'btn_viewEXC
        '
        Me.btn_viewEXC.Image = CType(resources.GetObject("btn_viewEXC.Image"), System.Drawing.Image)
        Me.btn_viewEXC.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_viewEXC.Location = New System.Drawing.Point(765, 126)
        Me.btn_viewEXC.Name = "btn_viewEXC"
        Me.btn_viewEXC.Size = New System.Drawing.Size(24, 22)
        Me.btn_viewEXC.TabIndex = 34
        Me.btn_viewEXC.UseVisualStyleBackColor = True
        '
        'btn_createRF
        '
        Me.btn_createRF.Enabled = False
        Me.btn_createRF.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_createRF.Location = New System.Drawing.Point(524, 126)
        Me.btn_createRF.Name = "btn_createRF"
        Me.btn_createRF.Size = New System.Drawing.Size(75, 22)
        Me.btn_createRF.TabIndex = 1
        Me.btn_createRF.Text = "Create RF"
        Me.btn_createRF.UseVisualStyleBackColor = True
        '
        'btn_createDN
        '
        Me.btn_createDN.Enabled = False
        Me.btn_createDN.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_createDN.Location = New System.Drawing.Point(605, 126)
        Me.btn_createDN.Name = "btn_createDN"
        Me.btn_createDN.Size = New System.Drawing.Size(75, 22)
        Me.btn_createDN.TabIndex = 0
        Me.btn_createDN.Text = "Create DN"
        Me.btn_createDN.UseVisualStyleBackColor = True
        '
        'GPB_STATUS
        '
        Me.GPB_STATUS.Controls.Add(Me.btn_send)
        Me.GPB_STATUS.Controls.Add(Me.chb_ackReceived)
        Me.GPB_STATUS.Controls.Add(Me.CHB_WAITINGVALIDATION)
        Me.GPB_STATUS.Controls.Add(Me.TBX_STATUS)
        Me.GPB_STATUS.Controls.Add(Me.TBX_VALIDATEDBY)
        Me.GPB_STATUS.Controls.Add(Me.CHB_VALIDATED)
        Me.GPB_STATUS.Controls.Add(Me.LBL_STATUS)
        Me.GPB_STATUS.Location = New System.Drawing.Point(524, 3)
        Me.GPB_STATUS.Name = "GPB_STATUS"
        Me.GPB_STATUS.Size = New System.Drawing.Size(264, 122)
        Me.GPB_STATUS.TabIndex = 19
        Me.GPB_STATUS.TabStop = False
        Me.GPB_STATUS.Text = "Status"
        '
        'btn_send
        '
        Me.btn_send.Enabled = False
        Me.btn_send.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_send.Location = New System.Drawing.Point(15, 74)
        Me.btn_send.Name = "btn_send"
        Me.btn_send.Size = New System.Drawing.Size(75, 22)
        Me.btn_send.TabIndex = 35
        Me.btn_send.Text = "Send"
        Me.btn_send.UseVisualStyleBackColor = True
        '
        'chb_ackReceived
        '
        Me.chb_ackReceived.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.Bind_cmd, "ACKRECEIVED", True))
        Me.chb_ackReceived.Enabled = False
        Me.chb_ackReceived.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chb_ackReceived.Location = New System.Drawing.Point(16, 100)
        Me.chb_ackReceived.Name = "chb_ackReceived"
        Me.chb_ackReceived.Size = New System.Drawing.Size(210, 16)
        Me.chb_ackReceived.TabIndex = 14
        Me.chb_ackReceived.Text = "Acknowledgement  received"
        '
        'CHB_WAITINGVALIDATION
        '
        Me.CHB_WAITINGVALIDATION.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CHB_WAITINGVALIDATION.Location = New System.Drawing.Point(16, 34)
        Me.CHB_WAITINGVALIDATION.Name = "CHB_WAITINGVALIDATION"
        Me.CHB_WAITINGVALIDATION.Size = New System.Drawing.Size(224, 16)
        Me.CHB_WAITINGVALIDATION.TabIndex = 10
        Me.CHB_WAITINGVALIDATION.Text = "Awaiting validation"
        '
        'TBX_STATUS
        '
        Me.TBX_STATUS.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_cmd, "STATUT", True))
        Me.TBX_STATUS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TBX_STATUS.Location = New System.Drawing.Point(104, 14)
        Me.TBX_STATUS.Name = "TBX_STATUS"
        Me.TBX_STATUS.Size = New System.Drawing.Size(154, 20)
        Me.TBX_STATUS.TabIndex = 9
        '
        'TBX_VALIDATEDBY
        '
        Me.TBX_VALIDATEDBY.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_cmd, "user_statut", True))
        Me.TBX_VALIDATEDBY.Location = New System.Drawing.Point(104, 54)
        Me.TBX_VALIDATEDBY.Name = "TBX_VALIDATEDBY"
        Me.TBX_VALIDATEDBY.Size = New System.Drawing.Size(154, 20)
        Me.TBX_VALIDATEDBY.TabIndex = 12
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
        Me.UsR_InvoiceAddress1.Type = SPM.FRM_DocListe.ETypeNewList.RepairRequisition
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
        Me.UsR_DeliveryAddress1.Type = SPM.FRM_DocListe.ETypeNewList.RepairRequisition
        '
        'Tab_RepairAddress
        '
        Me.Tab_RepairAddress.Controls.Add(Me.UsR_RepairAddress1)
        Me.Tab_RepairAddress.Location = New System.Drawing.Point(4, 22)
        Me.Tab_RepairAddress.Name = "Tab_RepairAddress"
        Me.Tab_RepairAddress.Size = New System.Drawing.Size(795, 154)
        Me.Tab_RepairAddress.TabIndex = 6
        Me.Tab_RepairAddress.Text = "Vendor Address"
        Me.Tab_RepairAddress.UseVisualStyleBackColor = True
        '
        'UsR_RepairAddress1
        '
        Me.UsR_RepairAddress1.Location = New System.Drawing.Point(0, 0)
        Me.UsR_RepairAddress1.Name = "UsR_RepairAddress1"
        Me.UsR_RepairAddress1.Size = New System.Drawing.Size(789, 154)
        Me.UsR_RepairAddress1.TabIndex = 0
        Me.UsR_RepairAddress1.Type = SPM.FRM_DocListe.ETypeNewList.RepairRequisition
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
        Me.UsR_Contact1.Type = SPM.FRM_DocListe.ETypeNewList.RepairRequisition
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
        Me.UsR_Transitaire1.Type = SPM.FRM_DocListe.ETypeNewList.RepairRequisition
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
        Me.RTB_Comment.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_cmd, "COMMENT", True))
        Me.RTB_Comment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RTB_Comment.Location = New System.Drawing.Point(0, 0)
        Me.RTB_Comment.Name = "RTB_Comment"
        Me.RTB_Comment.Size = New System.Drawing.Size(795, 154)
        Me.RTB_Comment.TabIndex = 0
        Me.RTB_Comment.Text = ""
        '
        'tab_invoice
        '
        Me.tab_invoice.Controls.Add(Me.grid_invoices)
        Me.tab_invoice.Location = New System.Drawing.Point(4, 22)
        Me.tab_invoice.Name = "tab_invoice"
        Me.tab_invoice.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_invoice.Size = New System.Drawing.Size(791, 133)
        Me.tab_invoice.TabIndex = 1
        Me.tab_invoice.Text = "Invoices"
        Me.tab_invoice.UseVisualStyleBackColor = True
        '
        'cbx_incoterms
        '
        Me.cbx_incoterms.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Line, "IDINCOTERM", True))
        Me.cbx_incoterms.DataSource = Me.Bind_Incoterms
        Me.cbx_incoterms.DisplayMember = "libelle"
        Me.cbx_incoterms.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_incoterms.FormattingEnabled = True
        Me.cbx_incoterms.Location = New System.Drawing.Point(160, 98)
        Me.cbx_incoterms.Name = "cbx_incoterms"
        Me.cbx_incoterms.Size = New System.Drawing.Size(186, 21)
        Me.cbx_incoterms.TabIndex = 8
        Me.cbx_incoterms.ValueMember = "id"
        '
        'Bind_Line
        '
        Me.Bind_Line.DataMember = "TBL_EXC_LGNCMDFOUR"
        '
        'Bind_Incoterms
        '
        Me.Bind_Incoterms.DataMember = "Incoterms"
        '
        'btn_choosepn
        '
        Me.btn_choosepn.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_choosepn.Location = New System.Drawing.Point(320, 18)
        Me.btn_choosepn.Name = "btn_choosepn"
        Me.btn_choosepn.Size = New System.Drawing.Size(26, 22)
        Me.btn_choosepn.TabIndex = 45
        Me.btn_choosepn.Text = "..."
        Me.btn_choosepn.UseVisualStyleBackColor = True
        '
        'btn_certif
        '
        Me.btn_certif.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_certif.Location = New System.Drawing.Point(318, 177)
        Me.btn_certif.Name = "btn_certif"
        Me.btn_certif.Size = New System.Drawing.Size(26, 23)
        Me.btn_certif.TabIndex = 62
        Me.btn_certif.Text = "..."
        Me.btn_certif.UseVisualStyleBackColor = True
        '
        'chk_DSToCustomer
        '
        Me.chk_DSToCustomer.AutoSize = True
        Me.chk_DSToCustomer.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.Bind_cmd, "DSToCustomer", True))
        Me.chk_DSToCustomer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chk_DSToCustomer.Location = New System.Drawing.Point(160, 231)
        Me.chk_DSToCustomer.Name = "chk_DSToCustomer"
        Me.chk_DSToCustomer.Size = New System.Drawing.Size(15, 14)
        Me.chk_DSToCustomer.TabIndex = 55
        Me.chk_DSToCustomer.UseVisualStyleBackColor = True
        '
        'errorProvider
        '
        Me.errorProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errorProvider.ContainerControl = Me
        '
        'Bind_RepairType
        '
        Me.Bind_RepairType.DataMember = "RepairTypes"
        '
        'ctx_rfdn_open
        '
        Me.ctx_rfdn_open.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ctx_rfdn_open.Image = My.Resources.Resources.open
        Me.ctx_rfdn_open.Name = "ctx_rfdn_open"
        Me.ctx_rfdn_open.Size = New System.Drawing.Size(104, 22)
        Me.ctx_rfdn_open.Text = "Open"
        '
        'lbl_Devise3
        '
        Me.lbl_Devise3.AutoSize = True
        Me.lbl_Devise3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Devise3.Location = New System.Drawing.Point(267, 102)
        Me.lbl_Devise3.Name = "lbl_Devise3"
        Me.lbl_Devise3.Size = New System.Drawing.Size(19, 13)
        Me.lbl_Devise3.TabIndex = 51
        Me.lbl_Devise3.Text = "d1"
        '
        'cbx_tva
        '
        Me.cbx_tva.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_cmd, "IDTVA", True))
        Me.cbx_tva.DataSource = Me.Bind_TVA
        Me.cbx_tva.DisplayMember = "libelle"
        Me.cbx_tva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_tva.FormattingEnabled = True
        Me.cbx_tva.Location = New System.Drawing.Point(71, 98)
        Me.cbx_tva.Name = "cbx_tva"
        Me.cbx_tva.Size = New System.Drawing.Size(86, 21)
        Me.cbx_tva.TabIndex = 52
        Me.cbx_tva.ValueMember = "id"
        '
        'Bind_TVA
        '
        Me.Bind_TVA.DataMember = "TVA"
        '
        'lbl_Devise2
        '
        Me.lbl_Devise2.AutoSize = True
        Me.lbl_Devise2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Devise2.Location = New System.Drawing.Point(267, 129)
        Me.lbl_Devise2.Name = "lbl_Devise2"
        Me.lbl_Devise2.Size = New System.Drawing.Size(19, 13)
        Me.lbl_Devise2.TabIndex = 48
        Me.lbl_Devise2.Text = "d1"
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
        Me.SplitContainer2.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.SplitContainer2.Panel1.Controls.Add(Label10)
        Me.SplitContainer2.Panel1.Controls.Add(Me.tbx_ExpectedSN)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cbx_condReceiving)
        Me.SplitContainer2.Panel1.Controls.Add(Label1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.chk_DSToCustomer)
        Me.SplitContainer2.Panel1.Controls.Add(Label11)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cbx_incoterms)
        Me.SplitContainer2.Panel1.Controls.Add(IDINCOTERMLabel)
        Me.SplitContainer2.Panel1.Controls.Add(Me.btn_choosepn)
        Me.SplitContainer2.Panel1.Controls.Add(Me.btn_certif)
        Me.SplitContainer2.Panel1.Controls.Add(Me.tbx_certif)
        Me.SplitContainer2.Panel1.Controls.Add(CERTIFICATIONLabel)
        Me.SplitContainer2.Panel1.Controls.Add(IDCONDLabel)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cbx_store)
        Me.SplitContainer2.Panel1.Controls.Add(IDDEPOTRECELabel)
        Me.SplitContainer2.Panel1.Controls.Add(Me.IDCONDComboBox)
        Me.SplitContainer2.Panel1.Controls.Add(DESCRIPTIONLabel)
        Me.SplitContainer2.Panel1.Controls.Add(Me.DESCRIPTIONTextBox)
        Me.SplitContainer2.Panel1.Controls.Add(PNLabel)
        Me.SplitContainer2.Panel1.Controls.Add(Me.PNTextBox)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.AutoScroll = True
        Me.SplitContainer2.Panel2.BackColor = System.Drawing.Color.LightGray
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbx_Total)
        Me.SplitContainer2.Panel2.Controls.Add(Me.cbx_tva)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lbl_Devise3)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lbl_Devise2)
        Me.SplitContainer2.Panel2.Controls.Add(Label8)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lbl_Devise1)
        Me.SplitContainer2.Panel2.Controls.Add(Me.dtp_exchangeRateDate)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbx_Tva)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbx_frais)
        Me.SplitContainer2.Panel2.Controls.Add(Label5)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btn_miscCosts)
        Me.SplitContainer2.Panel2.Controls.Add(Label7)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbx_TotalTva)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lbl_devise4)
        Me.SplitContainer2.Panel2.Controls.Add(MISCCOSTSLabel)
        Me.SplitContainer2.Panel2.Controls.Add(Me.COMMENTAIRETextBox)
        Me.SplitContainer2.Panel2.Controls.Add(PRIXUNITALabel)
        Me.SplitContainer2.Panel2.Controls.Add(Me.PRIXUNITATextBox)
        Me.SplitContainer2.Panel2.Controls.Add(COMMENTAIRELabel)
        Me.SplitContainer2.Panel2.Controls.Add(Me.IDDEVISEAComboBox)
        Me.SplitContainer2.Panel2.Controls.Add(Label6)
        Me.SplitContainer2.Size = New System.Drawing.Size(797, 264)
        Me.SplitContainer2.SplitterDistance = 379
        Me.SplitContainer2.SplitterWidth = 1
        Me.SplitContainer2.TabIndex = 0
        '
        'tbx_ExpectedSN
        '
        Me.tbx_ExpectedSN.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "EXPECTEDSERIAL", True))
        Me.tbx_ExpectedSN.Location = New System.Drawing.Point(160, 205)
        Me.tbx_ExpectedSN.Name = "tbx_ExpectedSN"
        Me.tbx_ExpectedSN.Size = New System.Drawing.Size(186, 20)
        Me.tbx_ExpectedSN.TabIndex = 81
        '
        'cbx_condReceiving
        '
        Me.cbx_condReceiving.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Line, "IDCONDRECEIVING", True))
        Me.cbx_condReceiving.DataSource = Me.Bind_ReceivingCondition
        Me.cbx_condReceiving.DisplayMember = "libelle"
        Me.cbx_condReceiving.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_condReceiving.FormattingEnabled = True
        Me.cbx_condReceiving.Location = New System.Drawing.Point(160, 152)
        Me.cbx_condReceiving.Name = "cbx_condReceiving"
        Me.cbx_condReceiving.Size = New System.Drawing.Size(186, 21)
        Me.cbx_condReceiving.TabIndex = 64
        Me.cbx_condReceiving.ValueMember = "id"
        '
        'Bind_ReceivingCondition
        '
        Me.Bind_ReceivingCondition.DataMember = "Conditions"
        '
        'tbx_certif
        '
        Me.tbx_certif.Cursor = System.Windows.Forms.Cursors.Default
        Me.tbx_certif.Location = New System.Drawing.Point(160, 179)
        Me.tbx_certif.Name = "tbx_certif"
        Me.tbx_certif.ReadOnly = True
        Me.tbx_certif.Size = New System.Drawing.Size(152, 20)
        Me.tbx_certif.TabIndex = 61
        '
        'cbx_store
        '
        Me.cbx_store.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Line, "IDDEPOTRECE", True))
        Me.cbx_store.DataSource = Me.Bind_testSit
        Me.cbx_store.DisplayMember = "codeName"
        Me.cbx_store.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_store.FormattingEnabled = True
        Me.cbx_store.Location = New System.Drawing.Point(160, 125)
        Me.cbx_store.Name = "cbx_store"
        Me.cbx_store.Size = New System.Drawing.Size(186, 21)
        Me.cbx_store.TabIndex = 9
        Me.cbx_store.ValueMember = "idTiers_Depot"
        '
        'Bind_testSit
        '
        Me.Bind_testSit.DataMember = "TBL_CacheDepot"
        Me.Bind_testSit.Filter = ""
        '
        'IDCONDComboBox
        '
        Me.IDCONDComboBox.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Line, "IDCOND", True))
        Me.IDCONDComboBox.DataSource = Me.Bind_Condition
        Me.IDCONDComboBox.DisplayMember = "libelle"
        Me.IDCONDComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IDCONDComboBox.Location = New System.Drawing.Point(160, 71)
        Me.IDCONDComboBox.Name = "IDCONDComboBox"
        Me.IDCONDComboBox.Size = New System.Drawing.Size(186, 21)
        Me.IDCONDComboBox.TabIndex = 37
        Me.IDCONDComboBox.ValueMember = "id"
        '
        'Bind_Condition
        '
        Me.Bind_Condition.DataMember = "Conditions"
        '
        'DESCRIPTIONTextBox
        '
        Me.DESCRIPTIONTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "DESCRIPTION", True))
        Me.DESCRIPTIONTextBox.Location = New System.Drawing.Point(160, 45)
        Me.DESCRIPTIONTextBox.Name = "DESCRIPTIONTextBox"
        Me.DESCRIPTIONTextBox.ReadOnly = True
        Me.DESCRIPTIONTextBox.Size = New System.Drawing.Size(186, 20)
        Me.DESCRIPTIONTextBox.TabIndex = 34
        '
        'PNTextBox
        '
        Me.PNTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "pn", True))
        Me.PNTextBox.Location = New System.Drawing.Point(160, 19)
        Me.PNTextBox.Name = "PNTextBox"
        Me.PNTextBox.ReadOnly = True
        Me.PNTextBox.Size = New System.Drawing.Size(154, 20)
        Me.PNTextBox.TabIndex = 32
        '
        'tbx_Total
        '
        Me.tbx_Total.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Calcul, "TotalHT", True))
        Me.tbx_Total.Location = New System.Drawing.Point(163, 72)
        Me.tbx_Total.Name = "tbx_Total"
        Me.tbx_Total.ReadOnly = True
        Me.tbx_Total.Size = New System.Drawing.Size(101, 20)
        Me.tbx_Total.TabIndex = 43
        Me.tbx_Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Bind_Calcul
        '
        Me.Bind_Calcul.DataSource = GetType(Global.SPM.CCalculPrix)
        '
        'lbl_Devise1
        '
        Me.lbl_Devise1.AutoSize = True
        Me.lbl_Devise1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Devise1.Location = New System.Drawing.Point(267, 76)
        Me.lbl_Devise1.Name = "lbl_Devise1"
        Me.lbl_Devise1.Size = New System.Drawing.Size(19, 13)
        Me.lbl_Devise1.TabIndex = 47
        Me.lbl_Devise1.Text = "d2"
        '
        'dtp_exchangeRateDate
        '
        Me.dtp_exchangeRateDate.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.Bind_Line, "EXCHANGERATEDATE", True))
        Me.dtp_exchangeRateDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_exchangeRateDate.Location = New System.Drawing.Point(163, 150)
        Me.dtp_exchangeRateDate.Name = "dtp_exchangeRateDate"
        Me.dtp_exchangeRateDate.Size = New System.Drawing.Size(184, 20)
        Me.dtp_exchangeRateDate.TabIndex = 66
        '
        'tbx_Tva
        '
        Me.tbx_Tva.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Calcul, "TVA", True))
        Me.tbx_Tva.Location = New System.Drawing.Point(163, 98)
        Me.tbx_Tva.Name = "tbx_Tva"
        Me.tbx_Tva.ReadOnly = True
        Me.tbx_Tva.Size = New System.Drawing.Size(101, 20)
        Me.tbx_Tva.TabIndex = 49
        Me.tbx_Tva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbx_frais
        '
        Me.tbx_frais.Cursor = System.Windows.Forms.Cursors.Default
        Me.tbx_frais.FraisManager = Nothing
        Me.tbx_frais.Location = New System.Drawing.Point(163, 46)
        Me.tbx_frais.Name = "tbx_frais"
        Me.tbx_frais.ReadOnly = True
        Me.tbx_frais.Size = New System.Drawing.Size(100, 20)
        Me.tbx_frais.TabIndex = 65
        Me.tbx_frais.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btn_miscCosts
        '
        Me.btn_miscCosts.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_miscCosts.Location = New System.Drawing.Point(323, 44)
        Me.btn_miscCosts.Name = "btn_miscCosts"
        Me.btn_miscCosts.Size = New System.Drawing.Size(26, 23)
        Me.btn_miscCosts.TabIndex = 64
        Me.btn_miscCosts.Text = "..."
        Me.btn_miscCosts.UseVisualStyleBackColor = True
        '
        'tbx_TotalTva
        '
        Me.tbx_TotalTva.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Calcul, "TotalTTC", True))
        Me.tbx_TotalTva.Location = New System.Drawing.Point(163, 124)
        Me.tbx_TotalTva.Name = "tbx_TotalTva"
        Me.tbx_TotalTva.ReadOnly = True
        Me.tbx_TotalTva.Size = New System.Drawing.Size(101, 20)
        Me.tbx_TotalTva.TabIndex = 44
        Me.tbx_TotalTva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl_devise4
        '
        Me.lbl_devise4.AutoSize = True
        Me.lbl_devise4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_devise4.Location = New System.Drawing.Point(267, 49)
        Me.lbl_devise4.Name = "lbl_devise4"
        Me.lbl_devise4.Size = New System.Drawing.Size(19, 13)
        Me.lbl_devise4.TabIndex = 63
        Me.lbl_devise4.Text = "d4"
        '
        'COMMENTAIRETextBox
        '
        Me.COMMENTAIRETextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "COMMENT", True))
        Me.COMMENTAIRETextBox.Location = New System.Drawing.Point(36, 207)
        Me.COMMENTAIRETextBox.Multiline = True
        Me.COMMENTAIRETextBox.Name = "COMMENTAIRETextBox"
        Me.COMMENTAIRETextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.COMMENTAIRETextBox.Size = New System.Drawing.Size(311, 49)
        Me.COMMENTAIRETextBox.TabIndex = 1
        '
        'PRIXUNITATextBox
        '
        Me.PRIXUNITATextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "PRIXEXCHANGE", True))
        Me.PRIXUNITATextBox.Location = New System.Drawing.Point(163, 20)
        Me.PRIXUNITATextBox.Name = "PRIXUNITATextBox"
        Me.PRIXUNITATextBox.ReadOnly = True
        Me.PRIXUNITATextBox.Size = New System.Drawing.Size(101, 20)
        Me.PRIXUNITATextBox.TabIndex = 41
        Me.PRIXUNITATextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'IDDEVISEAComboBox
        '
        Me.IDDEVISEAComboBox.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Line, "IDDEVISE", True))
        Me.IDDEVISEAComboBox.DataSource = Me.Bind_DeviseV
        Me.IDDEVISEAComboBox.DisplayMember = "libelle"
        Me.IDDEVISEAComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IDDEVISEAComboBox.FormattingEnabled = True
        Me.IDDEVISEAComboBox.Location = New System.Drawing.Point(270, 19)
        Me.IDDEVISEAComboBox.Name = "IDDEVISEAComboBox"
        Me.IDDEVISEAComboBox.Size = New System.Drawing.Size(79, 21)
        Me.IDDEVISEAComboBox.TabIndex = 35
        Me.IDDEVISEAComboBox.ValueMember = "id"
        '
        'Bind_DeviseV
        '
        Me.Bind_DeviseV.DataMember = "Devises"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.SplitContainer2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(799, 266)
        Me.Panel1.TabIndex = 1
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(11, 198)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.tab_cartoucheBas)
        Me.SplitContainer1.Size = New System.Drawing.Size(799, 429)
        Me.SplitContainer1.SplitterDistance = 266
        Me.SplitContainer1.TabIndex = 4
        '
        'tab_cartoucheBas
        '
        Me.tab_cartoucheBas.Controls.Add(Me.tab_history)
        Me.tab_cartoucheBas.Controls.Add(Me.tab_invoice)
        Me.tab_cartoucheBas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tab_cartoucheBas.Location = New System.Drawing.Point(0, 0)
        Me.tab_cartoucheBas.Name = "tab_cartoucheBas"
        Me.tab_cartoucheBas.SelectedIndex = 0
        Me.tab_cartoucheBas.Size = New System.Drawing.Size(799, 159)
        Me.tab_cartoucheBas.TabIndex = 1
        '
        'tab_history
        '
        Me.tab_history.Controls.Add(Me.grid_rfdn)
        Me.tab_history.Location = New System.Drawing.Point(4, 22)
        Me.tab_history.Name = "tab_history"
        Me.tab_history.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_history.Size = New System.Drawing.Size(791, 133)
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
        Me.grid_rfdn.Size = New System.Drawing.Size(785, 127)
        Me.grid_rfdn.TabIndex = 0
        '
        'ctx_rfdn
        '
        Me.ctx_rfdn.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_rfdn_open})
        Me.ctx_rfdn.Name = "ctx_rfdn"
        Me.ctx_rfdn.Size = New System.Drawing.Size(105, 26)
        '
        'FRM_ExcFour
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(825, 639)
        Me.Controls.Add(Me.Tab_GeneralInfos)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FRM_ExcFour"
        CType(Me.Bind_cmd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCB_INTERSITE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_Site, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GPB_GENERAL.ResumeLayout(False)
        Me.GPB_GENERAL.PerformLayout()
        CType(Me.Bind_PriorityLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_Currency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctx_invoice.ResumeLayout(False)
        CType(Me.grid_invoices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Main.ResumeLayout(False)
        Me.GPB_STATUS.ResumeLayout(False)
        Me.GPB_STATUS.PerformLayout()
        Me.Tab_GeneralInfos.ResumeLayout(False)
        Me.tab_InvoiceAddress.ResumeLayout(False)
        Me.Tab_DeliveryAddress.ResumeLayout(False)
        Me.Tab_RepairAddress.ResumeLayout(False)
        Me.Tab_Contact.ResumeLayout(False)
        Me.Tab_Transitaire.ResumeLayout(False)
        Me.Tab_Comment.ResumeLayout(False)
        Me.tab_invoice.ResumeLayout(False)
        CType(Me.Bind_Line, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_Incoterms, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_RepairType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_TVA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.Bind_ReceivingCondition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_testSit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_Condition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_Calcul, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_DeviseV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.tab_cartoucheBas.ResumeLayout(False)
        Me.tab_history.ResumeLayout(False)
        CType(Me.grid_rfdn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctx_rfdn.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LBL_DUEDATE As System.Windows.Forms.Label
    Friend WithEvents DTP_DUEDATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents btn_createRF As System.Windows.Forms.Button
    Friend WithEvents btn_createDN As System.Windows.Forms.Button
    Friend WithEvents Bind_cmd As System.Windows.Forms.BindingSource
    Friend WithEvents TBT_Vendor As SPM_Core.CacheTools.Tiers.TextBoxTiers
    Friend WithEvents PCB_INTERSITE As System.Windows.Forms.PictureBox
    Friend WithEvents DTP_DeadLine As System.Windows.Forms.DateTimePicker
    Friend WithEvents LBL_RECEIPT As System.Windows.Forms.Label
    Friend WithEvents TBX_NUMBER As System.Windows.Forms.TextBox
    Friend WithEvents CHB_VALIDATED As System.Windows.Forms.CheckBox
    Friend WithEvents LBL_STATUS As System.Windows.Forms.Label
    Friend WithEvents BTN_NUMBER As System.Windows.Forms.Button
    Friend WithEvents LBL_NUMBER As System.Windows.Forms.Label
    Friend WithEvents LBL_RepairShop As System.Windows.Forms.Label
    Friend WithEvents CBX_SITE As System.Windows.Forms.ComboBox
    Friend WithEvents Bind_Site As System.Windows.Forms.BindingSource
    Friend WithEvents LBL_SITE As System.Windows.Forms.Label
    Friend WithEvents GPB_GENERAL As System.Windows.Forms.GroupBox
    Friend WithEvents DTP_DATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents LBL_DATE As System.Windows.Forms.Label
    Friend WithEvents LBL_PRIORITYLEVEL As System.Windows.Forms.Label
    Friend WithEvents CBX_PRIORITYLEVEL As System.Windows.Forms.ComboBox
    Friend WithEvents Bind_PriorityLevel As System.Windows.Forms.BindingSource
    Friend WithEvents TBX_CUSTOMER_REF As System.Windows.Forms.TextBox
    Friend WithEvents LBL_CUSTOMER_REF As System.Windows.Forms.Label
    Friend WithEvents TBX_USER As System.Windows.Forms.TextBox
    Friend WithEvents LBL_USER As System.Windows.Forms.Label
    Friend WithEvents CBX_CURRENCY As System.Windows.Forms.ComboBox
    Friend WithEvents Bind_Currency As System.Windows.Forms.BindingSource
    Friend WithEvents LBL_CURRENCY As System.Windows.Forms.Label
    Friend WithEvents ctx_invoice As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctx_Invoice_open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grid_invoices As System.Windows.Forms.DataGridView
    Friend WithEvents Tab_Main As System.Windows.Forms.TabPage
    Friend WithEvents GPB_STATUS As System.Windows.Forms.GroupBox
    Friend WithEvents btn_send As System.Windows.Forms.Button
    Friend WithEvents chb_ackReceived As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_WAITINGVALIDATION As System.Windows.Forms.CheckBox
    Friend WithEvents TBX_STATUS As System.Windows.Forms.TextBox
    Friend WithEvents TBX_VALIDATEDBY As System.Windows.Forms.TextBox
    Friend WithEvents Tab_GeneralInfos As System.Windows.Forms.TabControl
    Friend WithEvents tab_InvoiceAddress As System.Windows.Forms.TabPage
    Friend WithEvents UsR_InvoiceAddress1 As SPM.USR_InvoiceAddress
    Friend WithEvents Tab_DeliveryAddress As System.Windows.Forms.TabPage
    Friend WithEvents UsR_DeliveryAddress1 As SPM.USR_DeliveryAddress
    Friend WithEvents Tab_RepairAddress As System.Windows.Forms.TabPage
    Friend WithEvents UsR_RepairAddress1 As SPM.USR_RepairAddress
    Friend WithEvents Tab_Contact As System.Windows.Forms.TabPage
    Friend WithEvents UsR_Contact1 As SPM.USR_Contact
    Friend WithEvents Tab_Transitaire As System.Windows.Forms.TabPage
    Friend WithEvents UsR_Transitaire1 As SPM.USR_Transitaire
    Friend WithEvents Tab_Comment As System.Windows.Forms.TabPage
    Friend WithEvents RTB_Comment As System.Windows.Forms.RichTextBox
    Friend WithEvents tab_invoice As System.Windows.Forms.TabPage
    Friend WithEvents cbx_incoterms As System.Windows.Forms.ComboBox
    Friend WithEvents Bind_Line As System.Windows.Forms.BindingSource
    Friend WithEvents Bind_Incoterms As System.Windows.Forms.BindingSource
    Friend WithEvents btn_choosepn As System.Windows.Forms.Button
    Friend WithEvents btn_certif As System.Windows.Forms.Button
    Friend WithEvents chk_DSToCustomer As System.Windows.Forms.CheckBox
    Friend WithEvents errorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents Bind_RepairType As System.Windows.Forms.BindingSource
    Friend WithEvents lbl_Devise3 As System.Windows.Forms.Label
    Friend WithEvents cbx_tva As System.Windows.Forms.ComboBox
    Friend WithEvents Bind_TVA As System.Windows.Forms.BindingSource
    Friend WithEvents lbl_Devise2 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents cbx_store As System.Windows.Forms.ComboBox
    Friend WithEvents Bind_testSit As System.Windows.Forms.BindingSource
    Friend WithEvents IDCONDComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Bind_Condition As System.Windows.Forms.BindingSource
    Friend WithEvents DESCRIPTIONTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PNTextBox As System.Windows.Forms.TextBox
    Friend WithEvents tbx_Total As System.Windows.Forms.TextBox
    Friend WithEvents Bind_Calcul As System.Windows.Forms.BindingSource
    Friend WithEvents lbl_Devise1 As System.Windows.Forms.Label
    Friend WithEvents dtp_exchangeRateDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents tbx_Tva As System.Windows.Forms.TextBox
    Friend WithEvents tbx_frais As SPM.CFraisTextBox
    Friend WithEvents btn_miscCosts As System.Windows.Forms.Button
    Friend WithEvents tbx_TotalTva As System.Windows.Forms.TextBox
    Friend WithEvents lbl_devise4 As System.Windows.Forms.Label
    Friend WithEvents COMMENTAIRETextBox As System.Windows.Forms.TextBox
    Friend WithEvents PRIXUNITATextBox As System.Windows.Forms.TextBox
    Friend WithEvents IDDEVISEAComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Bind_DeviseV As System.Windows.Forms.BindingSource
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents tab_cartoucheBas As System.Windows.Forms.TabControl
    Friend WithEvents tab_history As System.Windows.Forms.TabPage
    Friend WithEvents grid_rfdn As System.Windows.Forms.DataGridView
    Friend WithEvents ctx_rfdn As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctx_rfdn_open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbx_certif As SPM.CCertifTextBox
    Friend WithEvents btn_viewEXC As System.Windows.Forms.Button
    Friend WithEvents tbx_ExpectedSN As System.Windows.Forms.TextBox
    Friend WithEvents cbx_condReceiving As System.Windows.Forms.ComboBox
    Friend WithEvents Bind_ReceivingCondition As System.Windows.Forms.BindingSource
End Class
