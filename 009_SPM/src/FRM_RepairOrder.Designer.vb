Partial Class FRM_RepairOrder
    Inherits CDocMDI

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim QTYTOREPAIRLabel As System.Windows.Forms.Label
        Dim CERTIFICATIONLabel As System.Windows.Forms.Label
        Dim IDCONDLabel As System.Windows.Forms.Label
        Dim DELAISLabel As System.Windows.Forms.Label
        Dim PNLabel As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Dim IDDEPOTRECELabel As System.Windows.Forms.Label
        Dim IDINCOTERMLabel As System.Windows.Forms.Label
        Dim DESCRIPTIONLabel As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label8 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Label9 As System.Windows.Forms.Label
        Dim PRIXUNITALabel As System.Windows.Forms.Label
        Dim COMMENTAIRELabel As System.Windows.Forms.Label
        Dim Label11 As System.Windows.Forms.Label
        Dim Label13 As System.Windows.Forms.Label
        Dim Label10 As System.Windows.Forms.Label
        Dim MISCCOSTSLabel As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim Label16 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_RepairOrder))
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tbx_warranty_cycles = New System.Windows.Forms.TextBox()
        Me.Bind_Line = New System.Windows.Forms.BindingSource(Me.components)
        Me.tbx_warranty_hours = New System.Windows.Forms.TextBox()
        Me.tbx_warranty_month = New System.Windows.Forms.TextBox()
        Me.tbx_reasonforremoval = New System.Windows.Forms.TextBox()
        Me.chk_DSToCustomer = New System.Windows.Forms.CheckBox()
        Me.Bind_cmd = New System.Windows.Forms.BindingSource(Me.components)
        Me.cbx_repairType = New System.Windows.Forms.ComboBox()
        Me.Bind_RepairType = New System.Windows.Forms.BindingSource(Me.components)
        Me.cbx_incoterms = New System.Windows.Forms.ComboBox()
        Me.Bind_Incoterms = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btn_pnInfos = New System.Windows.Forms.Button()
        Me.btn_choosepn = New System.Windows.Forms.Button()
        Me.btn_certif = New System.Windows.Forms.Button()
        Me.tbx_certif = New CCertifTextBox()
        Me.QTYTOREPAIRTextBox = New System.Windows.Forms.TextBox()
        Me.cbx_store = New System.Windows.Forms.ComboBox()
        Me.Bind_testSit = New System.Windows.Forms.BindingSource(Me.components)
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.DELAISTextBox = New System.Windows.Forms.TextBox()
        Me.IDCONDComboBox = New System.Windows.Forms.ComboBox()
        Me.Bind_Condition = New System.Windows.Forms.BindingSource(Me.components)
        Me.DESCRIPTIONTextBox = New System.Windows.Forms.TextBox()
        Me.PNTextBox = New System.Windows.Forms.TextBox()
        Me.Tbx_Sended = New System.Windows.Forms.TextBox()
        Me.tbx_Total = New System.Windows.Forms.TextBox()
        Me.Bind_Calcul = New System.Windows.Forms.BindingSource(Me.components)
        Me.cbx_tva = New System.Windows.Forms.ComboBox()
        Me.Bind_TVA = New System.Windows.Forms.BindingSource(Me.components)
        Me.lbl_Devise3 = New System.Windows.Forms.Label()
        Me.lbl_Devise2 = New System.Windows.Forms.Label()
        Me.lbl_Devise1 = New System.Windows.Forms.Label()
        Me.dtp_exchangeRateDate = New System.Windows.Forms.DateTimePicker()
        Me.tbx_Tva = New System.Windows.Forms.TextBox()
        Me.tbx_frais = New CFraisTextBox()
        Me.btn_miscCosts = New System.Windows.Forms.Button()
        Me.tbx_laborPrice = New System.Windows.Forms.TextBox()
        Me.tbx_sparesPrice = New System.Windows.Forms.TextBox()
        Me.tbx_TotalTva = New System.Windows.Forms.TextBox()
        Me.lbl_devise4 = New System.Windows.Forms.Label()
        Me.COMMENTAIRETextBox = New System.Windows.Forms.TextBox()
        Me.PRIXUNITATextBox = New System.Windows.Forms.TextBox()
        Me.IDDEVISEAComboBox = New System.Windows.Forms.ComboBox()
        Me.Bind_DeviseV = New System.Windows.Forms.BindingSource(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tab_cartoucheBas = New System.Windows.Forms.TabControl()
        Me.tab_history = New System.Windows.Forms.TabPage()
        Me.grid_rfdn = New System.Windows.Forms.DataGridView()
        Me.ctx_rfdn = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctx_rfdn_open = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_generateInvoice = New System.Windows.Forms.ToolStripMenuItem()
        Me.tab_invoice = New System.Windows.Forms.TabPage()
        Me.grid_invoices = New System.Windows.Forms.DataGridView()
        Me.ctx_invoice = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctx_Invoice_open = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tab_GeneralInfos = New System.Windows.Forms.TabControl()
        Me.Tab_Main = New System.Windows.Forms.TabPage()
        Me.btn_viewRRQ = New System.Windows.Forms.Button()
        Me.btn_scrap = New System.Windows.Forms.Button()
        Me.btn_createRF = New System.Windows.Forms.Button()
        Me.btn_createDN = New System.Windows.Forms.Button()
        Me.GPB_STATUS = New System.Windows.Forms.GroupBox()
        Me.btn_teardown = New System.Windows.Forms.Button()
        Me.cbx_CustomerChoice = New System.Windows.Forms.ComboBox()
        Me.chb_quotationSended = New System.Windows.Forms.CheckBox()
        Me.CHB_WAITINGVALIDATION = New System.Windows.Forms.CheckBox()
        Me.TBX_STATUS = New System.Windows.Forms.TextBox()
        Me.TBX_VALIDATEDBY = New System.Windows.Forms.TextBox()
        Me.CHB_VALIDATED = New System.Windows.Forms.CheckBox()
        Me.LBL_STATUS = New System.Windows.Forms.Label()
        Me.chb_CustomerChoice = New System.Windows.Forms.CheckBox()
        Me.GPB_GENERAL = New System.Windows.Forms.GroupBox()
        Me.LBL_DUEDATE = New System.Windows.Forms.Label()
        Me.DTP_DUEDATE = New System.Windows.Forms.DateTimePicker()
        Me.TBT_RepairShop = New SPM_Core.CacheTools.Tiers.TextBoxTiers()
        Me.PCB_INTERSITE = New System.Windows.Forms.PictureBox()
        Me.DTP_DeadLine = New System.Windows.Forms.DateTimePicker()
        Me.LBL_RECEIPT = New System.Windows.Forms.Label()
        Me.TBX_NUMBER = New System.Windows.Forms.TextBox()
        Me.BTN_NUMBER = New System.Windows.Forms.Button()
        Me.LBL_NUMBER = New System.Windows.Forms.Label()
        Me.LBL_RepairShop = New System.Windows.Forms.Label()
        Me.CBX_SITE = New System.Windows.Forms.ComboBox()
        Me.Bind_Site = New System.Windows.Forms.BindingSource(Me.components)
        Me.LBL_SITE = New System.Windows.Forms.Label()
        Me.DTP_DATE = New System.Windows.Forms.DateTimePicker()
        Me.LBL_DATE = New System.Windows.Forms.Label()
        Me.LBL_PRIORITYLEVEL = New System.Windows.Forms.Label()
        Me.CBX_PRIORITYLEVEL = New System.Windows.Forms.ComboBox()
        Me.Bind_PriorityLevel = New System.Windows.Forms.BindingSource(Me.components)
        Me.TBX_CUSTOMER_REF = New System.Windows.Forms.TextBox()
        Me.LBL_CUSTOMER_REF = New System.Windows.Forms.Label()
        Me.TBX_USER = New System.Windows.Forms.TextBox()
        Me.LBL_USER = New System.Windows.Forms.Label()
        Me.CBX_CURRENCY = New System.Windows.Forms.ComboBox()
        Me.Bind_Currency = New System.Windows.Forms.BindingSource(Me.components)
        Me.LBL_CURRENCY = New System.Windows.Forms.Label()
        Me.tab_InvoiceAddress = New System.Windows.Forms.TabPage()
        Me.UsR_InvoiceAddress1 = New USR_InvoiceAddress()
        Me.Tab_DeliveryAddress = New System.Windows.Forms.TabPage()
        Me.UsR_DeliveryAddress1 = New USR_DeliveryAddress()
        Me.Tab_RepairAddress = New System.Windows.Forms.TabPage()
        Me.UsR_RepairAddress1 = New USR_RepairAddress()
        Me.Tab_Contact = New System.Windows.Forms.TabPage()
        Me.UsR_Contact1 = New USR_Contact()
        Me.Tab_Transitaire = New System.Windows.Forms.TabPage()
        Me.UsR_Transitaire1 = New USR_Transitaire()
        Me.Tab_Comment = New System.Windows.Forms.TabPage()
        Me.RTB_Comment = New System.Windows.Forms.RichTextBox()
        Me.errorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.bindtest = New System.Windows.Forms.BindingSource(Me.components)
        QTYTOREPAIRLabel = New System.Windows.Forms.Label()
        Label16 = New System.Windows.Forms.Label()
        Label13 = New System.Windows.Forms.Label()
        Label11 = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        IDINCOTERMLabel = New System.Windows.Forms.Label()
        CERTIFICATIONLabel = New System.Windows.Forms.Label()
        DELAISLabel = New System.Windows.Forms.Label()
        IDCONDLabel = New System.Windows.Forms.Label()
        Label3 = New System.Windows.Forms.Label()
        IDDEPOTRECELabel = New System.Windows.Forms.Label()
        DESCRIPTIONLabel = New System.Windows.Forms.Label()
        PNLabel = New System.Windows.Forms.Label()
        Label1 = New System.Windows.Forms.Label()
        Label8 = New System.Windows.Forms.Label()
        Label6 = New System.Windows.Forms.Label()
        Label10 = New System.Windows.Forms.Label()
        Label9 = New System.Windows.Forms.Label()
        Label5 = New System.Windows.Forms.Label()
        Label7 = New System.Windows.Forms.Label()
        MISCCOSTSLabel = New System.Windows.Forms.Label()
        PRIXUNITALabel = New System.Windows.Forms.Label()
        COMMENTAIRELabel = New System.Windows.Forms.Label()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.Bind_Line, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_cmd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_RepairType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_Incoterms, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_testSit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_Condition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_Calcul, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_TVA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_DeviseV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tab_cartoucheBas.SuspendLayout()
        Me.tab_history.SuspendLayout()
        CType(Me.grid_rfdn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctx_rfdn.SuspendLayout()
        Me.tab_invoice.SuspendLayout()
        CType(Me.grid_invoices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctx_invoice.SuspendLayout()
        Me.Tab_GeneralInfos.SuspendLayout()
        Me.Tab_Main.SuspendLayout()
        Me.GPB_STATUS.SuspendLayout()
        Me.GPB_GENERAL.SuspendLayout()
        CType(Me.PCB_INTERSITE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_Site, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_PriorityLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_Currency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_InvoiceAddress.SuspendLayout()
        Me.Tab_DeliveryAddress.SuspendLayout()
        Me.Tab_RepairAddress.SuspendLayout()
        Me.Tab_Contact.SuspendLayout()
        Me.Tab_Transitaire.SuspendLayout()
        Me.Tab_Comment.SuspendLayout()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bindtest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'QTYTOREPAIRLabel
        '
        resources.ApplyResources(QTYTOREPAIRLabel, "QTYTOREPAIRLabel")
        QTYTOREPAIRLabel.Name = "QTYTOREPAIRLabel"
        '
        'SplitContainer2
        '
        resources.ApplyResources(Me.SplitContainer2, "SplitContainer2")
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        resources.ApplyResources(Me.SplitContainer2.Panel1, "SplitContainer2.Panel1")
        Me.SplitContainer2.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.SplitContainer2.Panel1.Controls.Add(Label16)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label15)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label14)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label12)
        Me.SplitContainer2.Panel1.Controls.Add(Me.tbx_warranty_cycles)
        Me.SplitContainer2.Panel1.Controls.Add(Me.tbx_warranty_hours)
        Me.SplitContainer2.Panel1.Controls.Add(Me.tbx_warranty_month)
        Me.SplitContainer2.Panel1.Controls.Add(Label13)
        Me.SplitContainer2.Panel1.Controls.Add(Me.tbx_reasonforremoval)
        Me.SplitContainer2.Panel1.Controls.Add(Me.chk_DSToCustomer)
        Me.SplitContainer2.Panel1.Controls.Add(Label11)
        Me.SplitContainer2.Panel1.Controls.Add(Label2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cbx_repairType)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cbx_incoterms)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainer2.Panel1.Controls.Add(IDINCOTERMLabel)
        Me.SplitContainer2.Panel1.Controls.Add(Me.btn_pnInfos)
        Me.SplitContainer2.Panel1.Controls.Add(Me.btn_choosepn)
        Me.SplitContainer2.Panel1.Controls.Add(Me.btn_certif)
        Me.SplitContainer2.Panel1.Controls.Add(QTYTOREPAIRLabel)
        Me.SplitContainer2.Panel1.Controls.Add(Me.tbx_certif)
        Me.SplitContainer2.Panel1.Controls.Add(Me.QTYTOREPAIRTextBox)
        Me.SplitContainer2.Panel1.Controls.Add(CERTIFICATIONLabel)
        Me.SplitContainer2.Panel1.Controls.Add(DELAISLabel)
        Me.SplitContainer2.Panel1.Controls.Add(IDCONDLabel)
        Me.SplitContainer2.Panel1.Controls.Add(Label3)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cbx_store)
        Me.SplitContainer2.Panel1.Controls.Add(IDDEPOTRECELabel)
        Me.SplitContainer2.Panel1.Controls.Add(Me.TextBox1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.DELAISTextBox)
        Me.SplitContainer2.Panel1.Controls.Add(Me.IDCONDComboBox)
        Me.SplitContainer2.Panel1.Controls.Add(DESCRIPTIONLabel)
        Me.SplitContainer2.Panel1.Controls.Add(Me.DESCRIPTIONTextBox)
        Me.SplitContainer2.Panel1.Controls.Add(PNLabel)
        Me.SplitContainer2.Panel1.Controls.Add(Me.PNTextBox)
        Me.SplitContainer2.Panel1.Controls.Add(Label1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Tbx_Sended)
        '
        'SplitContainer2.Panel2
        '
        resources.ApplyResources(Me.SplitContainer2.Panel2, "SplitContainer2.Panel2")
        Me.SplitContainer2.Panel2.BackColor = System.Drawing.Color.LightGray
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbx_Total)
        Me.SplitContainer2.Panel2.Controls.Add(Me.cbx_tva)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lbl_Devise3)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lbl_Devise2)
        Me.SplitContainer2.Panel2.Controls.Add(Label8)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lbl_Devise1)
        Me.SplitContainer2.Panel2.Controls.Add(Me.dtp_exchangeRateDate)
        Me.SplitContainer2.Panel2.Controls.Add(Label6)
        Me.SplitContainer2.Panel2.Controls.Add(Label10)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbx_Tva)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbx_frais)
        Me.SplitContainer2.Panel2.Controls.Add(Label9)
        Me.SplitContainer2.Panel2.Controls.Add(Label5)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btn_miscCosts)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbx_laborPrice)
        Me.SplitContainer2.Panel2.Controls.Add(Label7)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbx_sparesPrice)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbx_TotalTva)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lbl_devise4)
        Me.SplitContainer2.Panel2.Controls.Add(MISCCOSTSLabel)
        Me.SplitContainer2.Panel2.Controls.Add(Me.COMMENTAIRETextBox)
        Me.SplitContainer2.Panel2.Controls.Add(PRIXUNITALabel)
        Me.SplitContainer2.Panel2.Controls.Add(Me.PRIXUNITATextBox)
        Me.SplitContainer2.Panel2.Controls.Add(COMMENTAIRELabel)
        Me.SplitContainer2.Panel2.Controls.Add(Me.IDDEVISEAComboBox)
        '
        'Label16
        '
        resources.ApplyResources(Label16, "Label16")
        Label16.Name = "Label16"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'tbx_warranty_cycles
        '
        Me.tbx_warranty_cycles.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "WARRANTY_CYCLE", True))
        resources.ApplyResources(Me.tbx_warranty_cycles, "tbx_warranty_cycles")
        Me.tbx_warranty_cycles.Name = "tbx_warranty_cycles"
        '
        'Bind_Line
        '
        Me.Bind_Line.DataMember = "TBL_REP_LGNCMDFOUR"
        '
        'tbx_warranty_hours
        '
        Me.tbx_warranty_hours.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "WARRANTY_HOUR", True))
        resources.ApplyResources(Me.tbx_warranty_hours, "tbx_warranty_hours")
        Me.tbx_warranty_hours.Name = "tbx_warranty_hours"
        '
        'tbx_warranty_month
        '
        Me.tbx_warranty_month.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "WARRANTY_MONTH", True))
        resources.ApplyResources(Me.tbx_warranty_month, "tbx_warranty_month")
        Me.tbx_warranty_month.Name = "tbx_warranty_month"
        '
        'Label13
        '
        resources.ApplyResources(Label13, "Label13")
        Label13.Name = "Label13"
        '
        'tbx_reasonforremoval
        '
        Me.tbx_reasonforremoval.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "REASONFORREMOVAL", True))
        resources.ApplyResources(Me.tbx_reasonforremoval, "tbx_reasonforremoval")
        Me.tbx_reasonforremoval.Name = "tbx_reasonforremoval"
        '
        'chk_DSToCustomer
        '
        resources.ApplyResources(Me.chk_DSToCustomer, "chk_DSToCustomer")
        Me.chk_DSToCustomer.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.Bind_cmd, "DSToCustomer", True))
        Me.chk_DSToCustomer.Name = "chk_DSToCustomer"
        Me.chk_DSToCustomer.UseVisualStyleBackColor = True
        '
        'Bind_cmd
        '
        Me.Bind_cmd.DataMember = "TBL_REP_CMDFOUR"
        '
        'Label11
        '
        resources.ApplyResources(Label11, "Label11")
        Label11.Name = "Label11"
        '
        'Label2
        '
        resources.ApplyResources(Label2, "Label2")
        Label2.Name = "Label2"
        '
        'cbx_repairType
        '
        Me.cbx_repairType.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Line, "IDREPAIRTYPE", True))
        Me.cbx_repairType.DataSource = Me.Bind_RepairType
        Me.cbx_repairType.DisplayMember = "VALEUR"
        Me.cbx_repairType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_repairType.FormattingEnabled = True
        resources.ApplyResources(Me.cbx_repairType, "cbx_repairType")
        Me.cbx_repairType.Name = "cbx_repairType"
        Me.cbx_repairType.ValueMember = "ID"
        '
        'Bind_RepairType
        '
        Me.Bind_RepairType.DataMember = "RepairTypes"
        '
        'cbx_incoterms
        '
        Me.cbx_incoterms.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Line, "IDINCOTERM", True))
        Me.cbx_incoterms.DataSource = Me.Bind_Incoterms
        Me.cbx_incoterms.DisplayMember = "libelle"
        Me.cbx_incoterms.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_incoterms.FormattingEnabled = True
        resources.ApplyResources(Me.cbx_incoterms, "cbx_incoterms")
        Me.cbx_incoterms.Name = "cbx_incoterms"
        Me.cbx_incoterms.ValueMember = "id"
        '
        'Bind_Incoterms
        '
        Me.Bind_Incoterms.DataMember = "Incoterms"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'IDINCOTERMLabel
        '
        resources.ApplyResources(IDINCOTERMLabel, "IDINCOTERMLabel")
        IDINCOTERMLabel.Name = "IDINCOTERMLabel"
        '
        'btn_pnInfos
        '
        resources.ApplyResources(Me.btn_pnInfos, "btn_pnInfos")
        Me.btn_pnInfos.Name = "btn_pnInfos"
        Me.btn_pnInfos.UseVisualStyleBackColor = True
        '
        'btn_choosepn
        '
        resources.ApplyResources(Me.btn_choosepn, "btn_choosepn")
        Me.btn_choosepn.Name = "btn_choosepn"
        Me.btn_choosepn.UseVisualStyleBackColor = True
        '
        'btn_certif
        '
        resources.ApplyResources(Me.btn_certif, "btn_certif")
        Me.btn_certif.Name = "btn_certif"
        Me.btn_certif.UseVisualStyleBackColor = True
        '
        'tbx_certif
        '
        Me.tbx_certif.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.tbx_certif, "tbx_certif")
        Me.tbx_certif.Name = "tbx_certif"
        Me.tbx_certif.ReadOnly = True
        '
        'QTYTOREPAIRTextBox
        '
        Me.QTYTOREPAIRTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "QTYTOREPAIR", True))
        resources.ApplyResources(Me.QTYTOREPAIRTextBox, "QTYTOREPAIRTextBox")
        Me.QTYTOREPAIRTextBox.Name = "QTYTOREPAIRTextBox"
        Me.QTYTOREPAIRTextBox.ReadOnly = True
        '
        'CERTIFICATIONLabel
        '
        resources.ApplyResources(CERTIFICATIONLabel, "CERTIFICATIONLabel")
        CERTIFICATIONLabel.Name = "CERTIFICATIONLabel"
        '
        'DELAISLabel
        '
        resources.ApplyResources(DELAISLabel, "DELAISLabel")
        DELAISLabel.Name = "DELAISLabel"
        '
        'IDCONDLabel
        '
        resources.ApplyResources(IDCONDLabel, "IDCONDLabel")
        IDCONDLabel.Name = "IDCONDLabel"
        '
        'Label3
        '
        resources.ApplyResources(Label3, "Label3")
        Label3.Name = "Label3"
        '
        'cbx_store
        '
        Me.cbx_store.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Line, "IDDEPOTRECE", True))
        Me.cbx_store.DataSource = Me.Bind_testSit
        Me.cbx_store.DisplayMember = "codeName"
        Me.cbx_store.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_store.FormattingEnabled = True
        resources.ApplyResources(Me.cbx_store, "cbx_store")
        Me.cbx_store.Name = "cbx_store"
        Me.cbx_store.ValueMember = "idTiers_Depot"
        '
        'Bind_testSit
        '
        Me.Bind_testSit.DataMember = "TBL_CacheDepot"
        Me.Bind_testSit.Filter = ""
        '
        'IDDEPOTRECELabel
        '
        resources.ApplyResources(IDDEPOTRECELabel, "IDDEPOTRECELabel")
        IDDEPOTRECELabel.Name = "IDDEPOTRECELabel"
        '
        'TextBox1
        '
        Me.TextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "QTYRECEIVED", True))
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        '
        'DELAISTextBox
        '
        Me.DELAISTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "DELAIS", True))
        resources.ApplyResources(Me.DELAISTextBox, "DELAISTextBox")
        Me.DELAISTextBox.Name = "DELAISTextBox"
        '
        'IDCONDComboBox
        '
        Me.IDCONDComboBox.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Line, "IDCOND", True))
        Me.IDCONDComboBox.DataSource = Me.Bind_Condition
        Me.IDCONDComboBox.DisplayMember = "libelle"
        Me.IDCONDComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.IDCONDComboBox, "IDCONDComboBox")
        Me.IDCONDComboBox.Name = "IDCONDComboBox"
        Me.IDCONDComboBox.ValueMember = "id"
        '
        'Bind_Condition
        '
        Me.Bind_Condition.DataMember = "Conditions"
        '
        'DESCRIPTIONLabel
        '
        resources.ApplyResources(DESCRIPTIONLabel, "DESCRIPTIONLabel")
        DESCRIPTIONLabel.Name = "DESCRIPTIONLabel"
        '
        'DESCRIPTIONTextBox
        '
        Me.DESCRIPTIONTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "DESCRIPTION", True))
        resources.ApplyResources(Me.DESCRIPTIONTextBox, "DESCRIPTIONTextBox")
        Me.DESCRIPTIONTextBox.Name = "DESCRIPTIONTextBox"
        Me.DESCRIPTIONTextBox.ReadOnly = True
        '
        'PNLabel
        '
        resources.ApplyResources(PNLabel, "PNLabel")
        PNLabel.Name = "PNLabel"
        '
        'PNTextBox
        '
        Me.PNTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "pn", True))
        resources.ApplyResources(Me.PNTextBox, "PNTextBox")
        Me.PNTextBox.Name = "PNTextBox"
        Me.PNTextBox.ReadOnly = True
        '
        'Label1
        '
        resources.ApplyResources(Label1, "Label1")
        Label1.Name = "Label1"
        '
        'Tbx_Sended
        '
        Me.Tbx_Sended.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "QTYENVOYE", True))
        resources.ApplyResources(Me.Tbx_Sended, "Tbx_Sended")
        Me.Tbx_Sended.Name = "Tbx_Sended"
        Me.Tbx_Sended.ReadOnly = True
        '
        'tbx_Total
        '
        Me.tbx_Total.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Calcul, "TotalHT", True))
        resources.ApplyResources(Me.tbx_Total, "tbx_Total")
        Me.tbx_Total.Name = "tbx_Total"
        Me.tbx_Total.ReadOnly = True
        '
        'Bind_Calcul
        '
        Me.Bind_Calcul.DataSource = GetType(CCalculPrix)
        '
        'cbx_tva
        '
        Me.cbx_tva.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_cmd, "IDTVA", True))
        Me.cbx_tva.DataSource = Me.Bind_TVA
        Me.cbx_tva.DisplayMember = "libelle"
        Me.cbx_tva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_tva.FormattingEnabled = True
        resources.ApplyResources(Me.cbx_tva, "cbx_tva")
        Me.cbx_tva.Name = "cbx_tva"
        Me.cbx_tva.ValueMember = "id"
        '
        'Bind_TVA
        '
        Me.Bind_TVA.DataMember = "TVA"
        '
        'lbl_Devise3
        '
        resources.ApplyResources(Me.lbl_Devise3, "lbl_Devise3")
        Me.lbl_Devise3.Name = "lbl_Devise3"
        '
        'lbl_Devise2
        '
        resources.ApplyResources(Me.lbl_Devise2, "lbl_Devise2")
        Me.lbl_Devise2.Name = "lbl_Devise2"
        '
        'Label8
        '
        resources.ApplyResources(Label8, "Label8")
        Label8.Name = "Label8"
        '
        'lbl_Devise1
        '
        resources.ApplyResources(Me.lbl_Devise1, "lbl_Devise1")
        Me.lbl_Devise1.Name = "lbl_Devise1"
        '
        'dtp_exchangeRateDate
        '
        Me.dtp_exchangeRateDate.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.Bind_Line, "EXCHANGERATEDATE", True))
        Me.dtp_exchangeRateDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        resources.ApplyResources(Me.dtp_exchangeRateDate, "dtp_exchangeRateDate")
        Me.dtp_exchangeRateDate.Name = "dtp_exchangeRateDate"
        '
        'Label6
        '
        resources.ApplyResources(Label6, "Label6")
        Label6.Name = "Label6"
        '
        'Label10
        '
        resources.ApplyResources(Label10, "Label10")
        Label10.Name = "Label10"
        '
        'tbx_Tva
        '
        Me.tbx_Tva.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Calcul, "TVA", True))
        resources.ApplyResources(Me.tbx_Tva, "tbx_Tva")
        Me.tbx_Tva.Name = "tbx_Tva"
        Me.tbx_Tva.ReadOnly = True
        '
        'tbx_frais
        '
        Me.tbx_frais.Cursor = System.Windows.Forms.Cursors.Default
        Me.tbx_frais.FraisManager = Nothing
        resources.ApplyResources(Me.tbx_frais, "tbx_frais")
        Me.tbx_frais.Name = "tbx_frais"
        Me.tbx_frais.ReadOnly = True
        '
        'Label9
        '
        resources.ApplyResources(Label9, "Label9")
        Label9.Name = "Label9"
        '
        'Label5
        '
        resources.ApplyResources(Label5, "Label5")
        Label5.Name = "Label5"
        '
        'btn_miscCosts
        '
        resources.ApplyResources(Me.btn_miscCosts, "btn_miscCosts")
        Me.btn_miscCosts.Name = "btn_miscCosts"
        Me.btn_miscCosts.UseVisualStyleBackColor = True
        '
        'tbx_laborPrice
        '
        Me.tbx_laborPrice.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "PRIXLABOR", True))
        resources.ApplyResources(Me.tbx_laborPrice, "tbx_laborPrice")
        Me.tbx_laborPrice.Name = "tbx_laborPrice"
        Me.tbx_laborPrice.ReadOnly = True
        '
        'Label7
        '
        resources.ApplyResources(Label7, "Label7")
        Label7.Name = "Label7"
        '
        'tbx_sparesPrice
        '
        Me.tbx_sparesPrice.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "PRIXSPARES", True))
        resources.ApplyResources(Me.tbx_sparesPrice, "tbx_sparesPrice")
        Me.tbx_sparesPrice.Name = "tbx_sparesPrice"
        Me.tbx_sparesPrice.ReadOnly = True
        '
        'tbx_TotalTva
        '
        Me.tbx_TotalTva.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Calcul, "TotalTTC", True))
        resources.ApplyResources(Me.tbx_TotalTva, "tbx_TotalTva")
        Me.tbx_TotalTva.Name = "tbx_TotalTva"
        Me.tbx_TotalTva.ReadOnly = True
        '
        'lbl_devise4
        '
        resources.ApplyResources(Me.lbl_devise4, "lbl_devise4")
        Me.lbl_devise4.Name = "lbl_devise4"
        '
        'MISCCOSTSLabel
        '
        resources.ApplyResources(MISCCOSTSLabel, "MISCCOSTSLabel")
        MISCCOSTSLabel.Name = "MISCCOSTSLabel"
        '
        'COMMENTAIRETextBox
        '
        Me.COMMENTAIRETextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "COMMENTAIRE", True))
        resources.ApplyResources(Me.COMMENTAIRETextBox, "COMMENTAIRETextBox")
        Me.COMMENTAIRETextBox.Name = "COMMENTAIRETextBox"
        '
        'PRIXUNITALabel
        '
        resources.ApplyResources(PRIXUNITALabel, "PRIXUNITALabel")
        PRIXUNITALabel.Name = "PRIXUNITALabel"
        '
        'PRIXUNITATextBox
        '
        Me.PRIXUNITATextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "PRIXUNIT", True))
        resources.ApplyResources(Me.PRIXUNITATextBox, "PRIXUNITATextBox")
        Me.PRIXUNITATextBox.Name = "PRIXUNITATextBox"
        Me.PRIXUNITATextBox.ReadOnly = True
        '
        'COMMENTAIRELabel
        '
        resources.ApplyResources(COMMENTAIRELabel, "COMMENTAIRELabel")
        COMMENTAIRELabel.Name = "COMMENTAIRELabel"
        '
        'IDDEVISEAComboBox
        '
        Me.IDDEVISEAComboBox.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Line, "IDDEVISE", True))
        Me.IDDEVISEAComboBox.DataSource = Me.Bind_DeviseV
        Me.IDDEVISEAComboBox.DisplayMember = "libelle"
        Me.IDDEVISEAComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IDDEVISEAComboBox.FormattingEnabled = True
        resources.ApplyResources(Me.IDDEVISEAComboBox, "IDDEVISEAComboBox")
        Me.IDDEVISEAComboBox.Name = "IDDEVISEAComboBox"
        Me.IDDEVISEAComboBox.ValueMember = "id"
        '
        'Bind_DeviseV
        '
        Me.Bind_DeviseV.DataMember = "Devises"
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.tab_cartoucheBas)
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.SplitContainer2)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'tab_cartoucheBas
        '
        Me.tab_cartoucheBas.Controls.Add(Me.tab_history)
        Me.tab_cartoucheBas.Controls.Add(Me.tab_invoice)
        resources.ApplyResources(Me.tab_cartoucheBas, "tab_cartoucheBas")
        Me.tab_cartoucheBas.Name = "tab_cartoucheBas"
        Me.tab_cartoucheBas.SelectedIndex = 0
        '
        'tab_history
        '
        Me.tab_history.Controls.Add(Me.grid_rfdn)
        resources.ApplyResources(Me.tab_history, "tab_history")
        Me.tab_history.Name = "tab_history"
        Me.tab_history.UseVisualStyleBackColor = True
        '
        'grid_rfdn
        '
        Me.grid_rfdn.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_rfdn.ContextMenuStrip = Me.ctx_rfdn
        resources.ApplyResources(Me.grid_rfdn, "grid_rfdn")
        Me.grid_rfdn.Name = "grid_rfdn"
        '
        'ctx_rfdn
        '
        Me.ctx_rfdn.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_rfdn_open, Me.ctx_generateInvoice})
        Me.ctx_rfdn.Name = "ctx_rfdn"
        resources.ApplyResources(Me.ctx_rfdn, "ctx_rfdn")
        '
        'ctx_rfdn_open
        '
        resources.ApplyResources(Me.ctx_rfdn_open, "ctx_rfdn_open")
        Me.ctx_rfdn_open.Image = My.Resources.Resources.open
        Me.ctx_rfdn_open.Name = "ctx_rfdn_open"
        '
        'ctx_generateInvoice
        '
        Me.ctx_generateInvoice.Name = "ctx_generateInvoice"
        resources.ApplyResources(Me.ctx_generateInvoice, "ctx_generateInvoice")
        '
        'tab_invoice
        '
        Me.tab_invoice.Controls.Add(Me.grid_invoices)
        resources.ApplyResources(Me.tab_invoice, "tab_invoice")
        Me.tab_invoice.Name = "tab_invoice"
        Me.tab_invoice.UseVisualStyleBackColor = True
        '
        'grid_invoices
        '
        Me.grid_invoices.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_invoices.ContextMenuStrip = Me.ctx_invoice
        resources.ApplyResources(Me.grid_invoices, "grid_invoices")
        Me.grid_invoices.Name = "grid_invoices"
        '
        'ctx_invoice
        '
        Me.ctx_invoice.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_Invoice_open})
        Me.ctx_invoice.Name = "ctx_invoice"
        resources.ApplyResources(Me.ctx_invoice, "ctx_invoice")
        '
        'ctx_Invoice_open
        '
        Me.ctx_Invoice_open.Image = My.Resources.Resources.open
        Me.ctx_Invoice_open.Name = "ctx_Invoice_open"
        resources.ApplyResources(Me.ctx_Invoice_open, "ctx_Invoice_open")
        '
        'Tab_GeneralInfos
        '
        resources.ApplyResources(Me.Tab_GeneralInfos, "Tab_GeneralInfos")
        Me.Tab_GeneralInfos.Controls.Add(Me.Tab_Main)
        Me.Tab_GeneralInfos.Controls.Add(Me.tab_InvoiceAddress)
        Me.Tab_GeneralInfos.Controls.Add(Me.Tab_DeliveryAddress)
        Me.Tab_GeneralInfos.Controls.Add(Me.Tab_RepairAddress)
        Me.Tab_GeneralInfos.Controls.Add(Me.Tab_Contact)
        Me.Tab_GeneralInfos.Controls.Add(Me.Tab_Transitaire)
        Me.Tab_GeneralInfos.Controls.Add(Me.Tab_Comment)
        Me.Tab_GeneralInfos.Name = "Tab_GeneralInfos"
        Me.Tab_GeneralInfos.SelectedIndex = 0
        '
        'Tab_Main
        '
        Me.Tab_Main.Controls.Add(Me.btn_viewRRQ)
        Me.Tab_Main.Controls.Add(Me.btn_scrap)
        Me.Tab_Main.Controls.Add(Me.btn_createRF)
        Me.Tab_Main.Controls.Add(Me.btn_createDN)
        Me.Tab_Main.Controls.Add(Me.GPB_STATUS)
        Me.Tab_Main.Controls.Add(Me.GPB_GENERAL)
        resources.ApplyResources(Me.Tab_Main, "Tab_Main")
        Me.Tab_Main.Name = "Tab_Main"
        Me.Tab_Main.UseVisualStyleBackColor = True
        '
        'btn_viewRRQ
        '
        resources.ApplyResources(Me.btn_viewRRQ, "btn_viewRRQ")
        Me.btn_viewRRQ.Name = "btn_viewRRQ"
        Me.btn_viewRRQ.UseVisualStyleBackColor = True
        '
        'btn_scrap
        '
        resources.ApplyResources(Me.btn_scrap, "btn_scrap")
        Me.btn_scrap.Name = "btn_scrap"
        Me.btn_scrap.UseVisualStyleBackColor = True
        '
        'btn_createRF
        '
        resources.ApplyResources(Me.btn_createRF, "btn_createRF")
        Me.btn_createRF.Name = "btn_createRF"
        Me.btn_createRF.UseVisualStyleBackColor = True
        '
        'btn_createDN
        '
        resources.ApplyResources(Me.btn_createDN, "btn_createDN")
        Me.btn_createDN.Name = "btn_createDN"
        Me.btn_createDN.UseVisualStyleBackColor = True
        '
        'GPB_STATUS
        '
        Me.GPB_STATUS.Controls.Add(Me.btn_teardown)
        Me.GPB_STATUS.Controls.Add(Me.cbx_CustomerChoice)
        Me.GPB_STATUS.Controls.Add(Me.chb_quotationSended)
        Me.GPB_STATUS.Controls.Add(Me.CHB_WAITINGVALIDATION)
        Me.GPB_STATUS.Controls.Add(Me.TBX_STATUS)
        Me.GPB_STATUS.Controls.Add(Me.TBX_VALIDATEDBY)
        Me.GPB_STATUS.Controls.Add(Me.CHB_VALIDATED)
        Me.GPB_STATUS.Controls.Add(Me.LBL_STATUS)
        Me.GPB_STATUS.Controls.Add(Me.chb_CustomerChoice)
        resources.ApplyResources(Me.GPB_STATUS, "GPB_STATUS")
        Me.GPB_STATUS.Name = "GPB_STATUS"
        Me.GPB_STATUS.TabStop = False
        '
        'btn_teardown
        '
        resources.ApplyResources(Me.btn_teardown, "btn_teardown")
        Me.btn_teardown.Name = "btn_teardown"
        Me.btn_teardown.UseVisualStyleBackColor = True
        '
        'cbx_CustomerChoice
        '
        Me.cbx_CustomerChoice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbx_CustomerChoice, "cbx_CustomerChoice")
        Me.cbx_CustomerChoice.FormattingEnabled = True
        Me.cbx_CustomerChoice.Name = "cbx_CustomerChoice"
        '
        'chb_quotationSended
        '
        resources.ApplyResources(Me.chb_quotationSended, "chb_quotationSended")
        Me.chb_quotationSended.Name = "chb_quotationSended"
        '
        'CHB_WAITINGVALIDATION
        '
        resources.ApplyResources(Me.CHB_WAITINGVALIDATION, "CHB_WAITINGVALIDATION")
        Me.CHB_WAITINGVALIDATION.Name = "CHB_WAITINGVALIDATION"
        '
        'TBX_STATUS
        '
        Me.TBX_STATUS.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_cmd, "STATUT", True))
        resources.ApplyResources(Me.TBX_STATUS, "TBX_STATUS")
        Me.TBX_STATUS.Name = "TBX_STATUS"
        '
        'TBX_VALIDATEDBY
        '
        Me.TBX_VALIDATEDBY.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_cmd, "user_statut", True))
        resources.ApplyResources(Me.TBX_VALIDATEDBY, "TBX_VALIDATEDBY")
        Me.TBX_VALIDATEDBY.Name = "TBX_VALIDATEDBY"
        '
        'CHB_VALIDATED
        '
        resources.ApplyResources(Me.CHB_VALIDATED, "CHB_VALIDATED")
        Me.CHB_VALIDATED.Name = "CHB_VALIDATED"
        '
        'LBL_STATUS
        '
        resources.ApplyResources(Me.LBL_STATUS, "LBL_STATUS")
        Me.LBL_STATUS.Name = "LBL_STATUS"
        '
        'chb_CustomerChoice
        '
        resources.ApplyResources(Me.chb_CustomerChoice, "chb_CustomerChoice")
        Me.chb_CustomerChoice.Name = "chb_CustomerChoice"
        '
        'GPB_GENERAL
        '
        Me.GPB_GENERAL.Controls.Add(Me.LBL_DUEDATE)
        Me.GPB_GENERAL.Controls.Add(Me.DTP_DUEDATE)
        Me.GPB_GENERAL.Controls.Add(Me.TBT_RepairShop)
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
        resources.ApplyResources(Me.GPB_GENERAL, "GPB_GENERAL")
        Me.GPB_GENERAL.Name = "GPB_GENERAL"
        Me.GPB_GENERAL.TabStop = False
        '
        'LBL_DUEDATE
        '
        resources.ApplyResources(Me.LBL_DUEDATE, "LBL_DUEDATE")
        Me.LBL_DUEDATE.Name = "LBL_DUEDATE"
        '
        'DTP_DUEDATE
        '
        resources.ApplyResources(Me.DTP_DUEDATE, "DTP_DUEDATE")
        Me.DTP_DUEDATE.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.Bind_cmd, "DATEECHEANCE", True))
        Me.DTP_DUEDATE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_DUEDATE.Name = "DTP_DUEDATE"
        '
        'TBT_RepairShop
        '
        resources.ApplyResources(Me.TBT_RepairShop, "TBT_RepairShop")
        Me.TBT_RepairShop.Name = "TBT_RepairShop"
        Me.TBT_RepairShop.TypeDeTiers = TalvoVia.RSCache.typeCacheTiers.tous
        '
        'PCB_INTERSITE
        '
        resources.ApplyResources(Me.PCB_INTERSITE, "PCB_INTERSITE")
        Me.PCB_INTERSITE.Name = "PCB_INTERSITE"
        Me.PCB_INTERSITE.TabStop = False
        '
        'DTP_DeadLine
        '
        resources.ApplyResources(Me.DTP_DeadLine, "DTP_DeadLine")
        Me.DTP_DeadLine.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.Bind_cmd, "DATELIMITE", True))
        Me.DTP_DeadLine.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_DeadLine.Name = "DTP_DeadLine"
        '
        'LBL_RECEIPT
        '
        resources.ApplyResources(Me.LBL_RECEIPT, "LBL_RECEIPT")
        Me.LBL_RECEIPT.Name = "LBL_RECEIPT"
        '
        'TBX_NUMBER
        '
        Me.TBX_NUMBER.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.TBX_NUMBER, "TBX_NUMBER")
        Me.TBX_NUMBER.Name = "TBX_NUMBER"
        Me.TBX_NUMBER.ReadOnly = True
        '
        'BTN_NUMBER
        '
        resources.ApplyResources(Me.BTN_NUMBER, "BTN_NUMBER")
        Me.BTN_NUMBER.Name = "BTN_NUMBER"
        '
        'LBL_NUMBER
        '
        resources.ApplyResources(Me.LBL_NUMBER, "LBL_NUMBER")
        Me.LBL_NUMBER.Name = "LBL_NUMBER"
        '
        'LBL_RepairShop
        '
        resources.ApplyResources(Me.LBL_RepairShop, "LBL_RepairShop")
        Me.LBL_RepairShop.Name = "LBL_RepairShop"
        '
        'CBX_SITE
        '
        Me.CBX_SITE.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_cmd, "IDSITE", True))
        Me.CBX_SITE.DataSource = Me.Bind_Site
        Me.CBX_SITE.DisplayMember = "NOM"
        Me.CBX_SITE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_SITE, "CBX_SITE")
        Me.CBX_SITE.Name = "CBX_SITE"
        Me.CBX_SITE.ValueMember = "IDTIERS"
        '
        'Bind_Site
        '
        Me.Bind_Site.DataMember = "TBL_Sites"
        '
        'LBL_SITE
        '
        resources.ApplyResources(Me.LBL_SITE, "LBL_SITE")
        Me.LBL_SITE.Name = "LBL_SITE"
        '
        'DTP_DATE
        '
        resources.ApplyResources(Me.DTP_DATE, "DTP_DATE")
        Me.DTP_DATE.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.Bind_cmd, "DATECMD", True))
        Me.DTP_DATE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_DATE.Name = "DTP_DATE"
        '
        'LBL_DATE
        '
        resources.ApplyResources(Me.LBL_DATE, "LBL_DATE")
        Me.LBL_DATE.Name = "LBL_DATE"
        '
        'LBL_PRIORITYLEVEL
        '
        resources.ApplyResources(Me.LBL_PRIORITYLEVEL, "LBL_PRIORITYLEVEL")
        Me.LBL_PRIORITYLEVEL.Name = "LBL_PRIORITYLEVEL"
        '
        'CBX_PRIORITYLEVEL
        '
        Me.CBX_PRIORITYLEVEL.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_cmd, "IDCRITICITE", True))
        Me.CBX_PRIORITYLEVEL.DataSource = Me.Bind_PriorityLevel
        Me.CBX_PRIORITYLEVEL.DisplayMember = "libelle"
        Me.CBX_PRIORITYLEVEL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_PRIORITYLEVEL, "CBX_PRIORITYLEVEL")
        Me.CBX_PRIORITYLEVEL.Name = "CBX_PRIORITYLEVEL"
        Me.CBX_PRIORITYLEVEL.ValueMember = "id"
        '
        'Bind_PriorityLevel
        '
        Me.Bind_PriorityLevel.DataMember = "PriorityLevels"
        '
        'TBX_CUSTOMER_REF
        '
        Me.TBX_CUSTOMER_REF.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TBX_CUSTOMER_REF.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_cmd, "REFREPAIRSHOP", True))
        resources.ApplyResources(Me.TBX_CUSTOMER_REF, "TBX_CUSTOMER_REF")
        Me.TBX_CUSTOMER_REF.Name = "TBX_CUSTOMER_REF"
        '
        'LBL_CUSTOMER_REF
        '
        resources.ApplyResources(Me.LBL_CUSTOMER_REF, "LBL_CUSTOMER_REF")
        Me.LBL_CUSTOMER_REF.Name = "LBL_CUSTOMER_REF"
        '
        'TBX_USER
        '
        Me.TBX_USER.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_cmd, "user_doc", True))
        resources.ApplyResources(Me.TBX_USER, "TBX_USER")
        Me.TBX_USER.Name = "TBX_USER"
        Me.TBX_USER.ReadOnly = True
        '
        'LBL_USER
        '
        resources.ApplyResources(Me.LBL_USER, "LBL_USER")
        Me.LBL_USER.Name = "LBL_USER"
        '
        'CBX_CURRENCY
        '
        Me.CBX_CURRENCY.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_cmd, "IDDEVISE", True))
        Me.CBX_CURRENCY.DataSource = Me.Bind_Currency
        Me.CBX_CURRENCY.DisplayMember = "libelle"
        Me.CBX_CURRENCY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_CURRENCY, "CBX_CURRENCY")
        Me.CBX_CURRENCY.Name = "CBX_CURRENCY"
        Me.CBX_CURRENCY.ValueMember = "id"
        '
        'Bind_Currency
        '
        Me.Bind_Currency.DataMember = "Devises"
        '
        'LBL_CURRENCY
        '
        resources.ApplyResources(Me.LBL_CURRENCY, "LBL_CURRENCY")
        Me.LBL_CURRENCY.Name = "LBL_CURRENCY"
        '
        'tab_InvoiceAddress
        '
        Me.tab_InvoiceAddress.Controls.Add(Me.UsR_InvoiceAddress1)
        resources.ApplyResources(Me.tab_InvoiceAddress, "tab_InvoiceAddress")
        Me.tab_InvoiceAddress.Name = "tab_InvoiceAddress"
        Me.tab_InvoiceAddress.UseVisualStyleBackColor = True
        '
        'UsR_InvoiceAddress1
        '
        resources.ApplyResources(Me.UsR_InvoiceAddress1, "UsR_InvoiceAddress1")
        Me.UsR_InvoiceAddress1.Name = "UsR_InvoiceAddress1"
        Me.UsR_InvoiceAddress1.Type = FRM_DocListe.ETypeNewList.RepairRequisition
        '
        'Tab_DeliveryAddress
        '
        Me.Tab_DeliveryAddress.Controls.Add(Me.UsR_DeliveryAddress1)
        resources.ApplyResources(Me.Tab_DeliveryAddress, "Tab_DeliveryAddress")
        Me.Tab_DeliveryAddress.Name = "Tab_DeliveryAddress"
        Me.Tab_DeliveryAddress.UseVisualStyleBackColor = True
        '
        'UsR_DeliveryAddress1
        '
        resources.ApplyResources(Me.UsR_DeliveryAddress1, "UsR_DeliveryAddress1")
        Me.UsR_DeliveryAddress1.Name = "UsR_DeliveryAddress1"
        Me.UsR_DeliveryAddress1.Type = FRM_DocListe.ETypeNewList.RepairRequisition
        '
        'Tab_RepairAddress
        '
        Me.Tab_RepairAddress.Controls.Add(Me.UsR_RepairAddress1)
        resources.ApplyResources(Me.Tab_RepairAddress, "Tab_RepairAddress")
        Me.Tab_RepairAddress.Name = "Tab_RepairAddress"
        Me.Tab_RepairAddress.UseVisualStyleBackColor = True
        '
        'UsR_RepairAddress1
        '
        resources.ApplyResources(Me.UsR_RepairAddress1, "UsR_RepairAddress1")
        Me.UsR_RepairAddress1.Name = "UsR_RepairAddress1"
        Me.UsR_RepairAddress1.Type = FRM_DocListe.ETypeNewList.RepairRequisition
        '
        'Tab_Contact
        '
        Me.Tab_Contact.Controls.Add(Me.UsR_Contact1)
        resources.ApplyResources(Me.Tab_Contact, "Tab_Contact")
        Me.Tab_Contact.Name = "Tab_Contact"
        Me.Tab_Contact.UseVisualStyleBackColor = True
        '
        'UsR_Contact1
        '
        resources.ApplyResources(Me.UsR_Contact1, "UsR_Contact1")
        Me.UsR_Contact1.Name = "UsR_Contact1"
        Me.UsR_Contact1.Type = FRM_DocListe.ETypeNewList.RepairRequisition
        '
        'Tab_Transitaire
        '
        Me.Tab_Transitaire.Controls.Add(Me.UsR_Transitaire1)
        resources.ApplyResources(Me.Tab_Transitaire, "Tab_Transitaire")
        Me.Tab_Transitaire.Name = "Tab_Transitaire"
        Me.Tab_Transitaire.UseVisualStyleBackColor = True
        '
        'UsR_Transitaire1
        '
        resources.ApplyResources(Me.UsR_Transitaire1, "UsR_Transitaire1")
        Me.UsR_Transitaire1.Name = "UsR_Transitaire1"
        Me.UsR_Transitaire1.Type = FRM_DocListe.ETypeNewList.RepairRequisition
        '
        'Tab_Comment
        '
        Me.Tab_Comment.Controls.Add(Me.RTB_Comment)
        resources.ApplyResources(Me.Tab_Comment, "Tab_Comment")
        Me.Tab_Comment.Name = "Tab_Comment"
        Me.Tab_Comment.UseVisualStyleBackColor = True
        '
        'RTB_Comment
        '
        Me.RTB_Comment.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_cmd, "COMMENTAIRE", True))
        resources.ApplyResources(Me.RTB_Comment, "RTB_Comment")
        Me.RTB_Comment.Name = "RTB_Comment"
        '
        'errorProvider
        '
        Me.errorProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errorProvider.ContainerControl = Me
        '
        'bindtest
        '
        Me.bindtest.DataMember = "UOMs"
        '
        '$this
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Tab_GeneralInfos)
        Me.Name = "FRM_RepairOrder"
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.Bind_Line, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_cmd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_RepairType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_Incoterms, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_testSit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_Condition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_Calcul, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_TVA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_DeviseV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.tab_cartoucheBas.ResumeLayout(False)
        Me.tab_history.ResumeLayout(False)
        CType(Me.grid_rfdn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctx_rfdn.ResumeLayout(False)
        Me.tab_invoice.ResumeLayout(False)
        CType(Me.grid_invoices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctx_invoice.ResumeLayout(False)
        Me.Tab_GeneralInfos.ResumeLayout(False)
        Me.Tab_Main.ResumeLayout(False)
        Me.GPB_STATUS.ResumeLayout(False)
        Me.GPB_STATUS.PerformLayout()
        Me.GPB_GENERAL.ResumeLayout(False)
        Me.GPB_GENERAL.PerformLayout()
        CType(Me.PCB_INTERSITE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_Site, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_PriorityLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_Currency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_InvoiceAddress.ResumeLayout(False)
        Me.Tab_DeliveryAddress.ResumeLayout(False)
        Me.Tab_RepairAddress.ResumeLayout(False)
        Me.Tab_Contact.ResumeLayout(False)
        Me.Tab_Transitaire.ResumeLayout(False)
        Me.Tab_Comment.ResumeLayout(False)
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bindtest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
