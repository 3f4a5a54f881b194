Partial Class FRM_RepairReq
    Inherits SPM.CDocMDI

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim QTYTOREPAIRLabel As System.Windows.Forms.Label
        Dim CERTIFICATIONLabel As System.Windows.Forms.Label
        Dim Label13 As System.Windows.Forms.Label
        Dim Label12 As System.Windows.Forms.Label
        Dim Label11 As System.Windows.Forms.Label
        Dim Label10 As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Dim IDCONDLabel As System.Windows.Forms.Label
        Dim IDREPAIRSTATIONLabel As System.Windows.Forms.Label
        Dim DESCRIPTIONLabel As System.Windows.Forms.Label
        Dim PNLabel As System.Windows.Forms.Label
        Dim IDINCOTERMLabel As System.Windows.Forms.Label
        Dim QTYRECEIVEDLabel As System.Windows.Forms.Label
        Dim REPAIRLEADTIMELabel As System.Windows.Forms.Label
        Dim Label9 As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim Label8 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim EXCHANGERATEDATELabel As System.Windows.Forms.Label
        Dim PRIXUNITVLabel As System.Windows.Forms.Label
        Dim PRIXUNITALabel As System.Windows.Forms.Label
        Dim MISCCOSTSLabel As System.Windows.Forms.Label
        Dim COMMENTAIRELabel As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_RepairReq))
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.btn_certif = New System.Windows.Forms.Button
        Me.tbx_certif = New SPM.CCertifTextBox
        Me.tbx_reasonforremoval = New System.Windows.Forms.TextBox
        Me.Bind_Line = New System.Windows.Forms.BindingSource(Me.components)
        Me.chk_DSToCustomer = New System.Windows.Forms.CheckBox
        Me.Bind_Cmd = New System.Windows.Forms.BindingSource(Me.components)
        Me.chk_DSToRepairShop = New System.Windows.Forms.CheckBox
        Me.tbx_ExpectedSN = New System.Windows.Forms.TextBox
        Me.tbx_repairStation = New SPM_Core.CacheTools.Tiers.TextBoxTiers
        Me.cbx_repairType = New System.Windows.Forms.ComboBox
        Me.Bind_RepairType = New System.Windows.Forms.BindingSource(Me.components)
        Me.btn_choosepn = New System.Windows.Forms.Button
        Me.QTYTOREPAIRTextBox = New System.Windows.Forms.TextBox
        Me.IDCONDComboBox = New System.Windows.Forms.ComboBox
        Me.Bind_Conditions = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label4 = New System.Windows.Forms.Label
        Me.DESCRIPTIONTextBox = New System.Windows.Forms.TextBox
        Me.PNTextBox = New System.Windows.Forms.TextBox
        Me.IDINCOTERMComboBox = New System.Windows.Forms.ComboBox
        Me.Bind_Incoterms = New System.Windows.Forms.BindingSource(Me.components)
        Me.QTYTODELIVERTextBox = New System.Windows.Forms.TextBox
        Me.QTYRECEIVEDTextBox = New System.Windows.Forms.TextBox
        Me.REPAIRLEADTIMETextBox = New System.Windows.Forms.TextBox
        Me.d6 = New System.Windows.Forms.Label
        Me.d5 = New System.Windows.Forms.Label
        Me.cbx_tva = New System.Windows.Forms.ComboBox
        Me.Bind_TVA = New System.Windows.Forms.BindingSource(Me.components)
        Me.lbl_Devise3 = New System.Windows.Forms.Label
        Me.tbx_sparesPrice = New System.Windows.Forms.TextBox
        Me.tbx_Tva = New System.Windows.Forms.TextBox
        Me.Bind_Calcul = New System.Windows.Forms.BindingSource(Me.components)
        Me.tbx_laborPrice = New System.Windows.Forms.TextBox
        Me.lbl_Devise2 = New System.Windows.Forms.Label
        Me.lbl_percent = New System.Windows.Forms.Label
        Me.tbx_frais = New SPM.CFraisTextBox
        Me.lbl_Devise1 = New System.Windows.Forms.Label
        Me.tbx_Total = New System.Windows.Forms.TextBox
        Me.btn_miscCosts = New System.Windows.Forms.Button
        Me.tbx_TotalTva = New System.Windows.Forms.TextBox
        Me.lbl_devise4 = New System.Windows.Forms.Label
        Me.tbx_markup = New System.Windows.Forms.TextBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.EXCHANGERATEDATEDateTimePicker = New System.Windows.Forms.DateTimePicker
        Me.COMMENTAIRETextBox = New System.Windows.Forms.TextBox
        Me.PRIXUNITVTextBox = New System.Windows.Forms.TextBox
        Me.PRIXUNITATextBox = New System.Windows.Forms.TextBox
        Me.IDDEVISEVComboBox = New System.Windows.Forms.ComboBox
        Me.Bind_DeviseV = New System.Windows.Forms.BindingSource(Me.components)
        Me.IDDEVISEAComboBox = New System.Windows.Forms.ComboBox
        Me.Bind_DevisesA = New System.Windows.Forms.BindingSource(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.Panel1 = New System.Windows.Forms.Panel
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
        Me.Tab_GeneralInfos = New System.Windows.Forms.TabControl
        Me.Tab_Main = New System.Windows.Forms.TabPage
        Me.btn_viewRO = New System.Windows.Forms.Button
        Me.btn_createRO = New System.Windows.Forms.Button
        Me.btn_createDN = New System.Windows.Forms.Button
        Me.UsR_General1 = New SPM.USR_General
        Me.btn_createRF = New System.Windows.Forms.Button
        Me.GPB_ = New System.Windows.Forms.GroupBox
        Me.btn_quote = New System.Windows.Forms.Button
        Me.btn_cust_acknoledgment = New System.Windows.Forms.Button
        Me.cbx_CustomerChoice = New System.Windows.Forms.ComboBox
        Me.chb_quotationSended = New System.Windows.Forms.CheckBox
        Me.CHB_WAITINGVALIDATION = New System.Windows.Forms.CheckBox
        Me.TBX_STATUS = New System.Windows.Forms.TextBox
        Me.TBX_VALIDATEDBY = New System.Windows.Forms.TextBox
        Me.CHB_VALIDATED = New System.Windows.Forms.CheckBox
        Me.LBL_STATUS = New System.Windows.Forms.Label
        Me.chb_CustomerChoice = New System.Windows.Forms.CheckBox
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
        Me.DTS_rep_lgncmdclient = New TalvoVia.DTS_rep_lgncmdclient
        Me.errorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Bind_UOM = New System.Windows.Forms.BindingSource(Me.components)
        Me.CDonneeStandardBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.tlt_btnViewRO = New System.Windows.Forms.ToolTip(Me.components)
        Me.AlertProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        QTYTOREPAIRLabel = New System.Windows.Forms.Label
        CERTIFICATIONLabel = New System.Windows.Forms.Label
        Label13 = New System.Windows.Forms.Label
        Label12 = New System.Windows.Forms.Label
        Label11 = New System.Windows.Forms.Label
        Label10 = New System.Windows.Forms.Label
        Label1 = New System.Windows.Forms.Label
        IDCONDLabel = New System.Windows.Forms.Label
        IDREPAIRSTATIONLabel = New System.Windows.Forms.Label
        DESCRIPTIONLabel = New System.Windows.Forms.Label
        PNLabel = New System.Windows.Forms.Label
        IDINCOTERMLabel = New System.Windows.Forms.Label
        QTYRECEIVEDLabel = New System.Windows.Forms.Label
        REPAIRLEADTIMELabel = New System.Windows.Forms.Label
        Label9 = New System.Windows.Forms.Label
        Label6 = New System.Windows.Forms.Label
        Label8 = New System.Windows.Forms.Label
        Label2 = New System.Windows.Forms.Label
        Label5 = New System.Windows.Forms.Label
        Label3 = New System.Windows.Forms.Label
        EXCHANGERATEDATELabel = New System.Windows.Forms.Label
        PRIXUNITVLabel = New System.Windows.Forms.Label
        PRIXUNITALabel = New System.Windows.Forms.Label
        MISCCOSTSLabel = New System.Windows.Forms.Label
        COMMENTAIRELabel = New System.Windows.Forms.Label
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.Bind_Line, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_Cmd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_RepairType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_Conditions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_Incoterms, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_TVA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_Calcul, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_DeviseV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_DevisesA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tab_CartoucheBas.SuspendLayout()
        Me.tab_history.SuspendLayout()
        CType(Me.grid_rfdn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctx_rfdn.SuspendLayout()
        Me.tab_invoice.SuspendLayout()
        CType(Me.grid_Invoices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctx_invoices.SuspendLayout()
        Me.Tab_GeneralInfos.SuspendLayout()
        Me.Tab_Main.SuspendLayout()
        Me.GPB_.SuspendLayout()
        Me.tab_InvoiceAddress.SuspendLayout()
        Me.Tab_DeliveryAddress.SuspendLayout()
        Me.Tab_RepairAddress.SuspendLayout()
        Me.Tab_Contact.SuspendLayout()
        Me.Tab_Transitaire.SuspendLayout()
        Me.Tab_Comment.SuspendLayout()
        CType(Me.DTS_rep_lgncmdclient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_UOM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CDonneeStandardBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AlertProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'QTYTOREPAIRLabel
        '
        QTYTOREPAIRLabel.AccessibleDescription = Nothing
        QTYTOREPAIRLabel.AccessibleName = Nothing
        resources.ApplyResources(QTYTOREPAIRLabel, "QTYTOREPAIRLabel")
        Me.errorProvider.SetError(QTYTOREPAIRLabel, resources.GetString("QTYTOREPAIRLabel.Error"))
        Me.AlertProvider.SetError(QTYTOREPAIRLabel, resources.GetString("QTYTOREPAIRLabel.Error1"))
        QTYTOREPAIRLabel.Font = Nothing
        Me.errorProvider.SetIconAlignment(QTYTOREPAIRLabel, CType(resources.GetObject("QTYTOREPAIRLabel.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(QTYTOREPAIRLabel, CType(resources.GetObject("QTYTOREPAIRLabel.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(QTYTOREPAIRLabel, CType(resources.GetObject("QTYTOREPAIRLabel.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(QTYTOREPAIRLabel, CType(resources.GetObject("QTYTOREPAIRLabel.IconPadding1"), Integer))
        QTYTOREPAIRLabel.Name = "QTYTOREPAIRLabel"
        Me.tlt_btnViewRO.SetToolTip(QTYTOREPAIRLabel, resources.GetString("QTYTOREPAIRLabel.ToolTip"))
        '
        'SplitContainer2
        '
        Me.SplitContainer2.AccessibleDescription = Nothing
        Me.SplitContainer2.AccessibleName = Nothing
        resources.ApplyResources(Me.SplitContainer2, "SplitContainer2")
        Me.SplitContainer2.BackgroundImage = Nothing
        Me.AlertProvider.SetError(Me.SplitContainer2, resources.GetString("SplitContainer2.Error"))
        Me.errorProvider.SetError(Me.SplitContainer2, resources.GetString("SplitContainer2.Error1"))
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Font = Nothing
        Me.AlertProvider.SetIconAlignment(Me.SplitContainer2, CType(resources.GetObject("SplitContainer2.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconAlignment(Me.SplitContainer2, CType(resources.GetObject("SplitContainer2.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Me.SplitContainer2, CType(resources.GetObject("SplitContainer2.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Me.SplitContainer2, CType(resources.GetObject("SplitContainer2.IconPadding1"), Integer))
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.AccessibleDescription = Nothing
        Me.SplitContainer2.Panel1.AccessibleName = Nothing
        resources.ApplyResources(Me.SplitContainer2.Panel1, "SplitContainer2.Panel1")
        Me.SplitContainer2.Panel1.BackgroundImage = Nothing
        Me.SplitContainer2.Panel1.Controls.Add(Me.btn_certif)
        Me.SplitContainer2.Panel1.Controls.Add(Me.tbx_certif)
        Me.SplitContainer2.Panel1.Controls.Add(CERTIFICATIONLabel)
        Me.SplitContainer2.Panel1.Controls.Add(Label13)
        Me.SplitContainer2.Panel1.Controls.Add(Me.tbx_reasonforremoval)
        Me.SplitContainer2.Panel1.Controls.Add(Label12)
        Me.SplitContainer2.Panel1.Controls.Add(Me.chk_DSToCustomer)
        Me.SplitContainer2.Panel1.Controls.Add(Label11)
        Me.SplitContainer2.Panel1.Controls.Add(Me.chk_DSToRepairShop)
        Me.SplitContainer2.Panel1.Controls.Add(Label10)
        Me.SplitContainer2.Panel1.Controls.Add(Me.tbx_ExpectedSN)
        Me.SplitContainer2.Panel1.Controls.Add(Me.tbx_repairStation)
        Me.SplitContainer2.Panel1.Controls.Add(Label1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cbx_repairType)
        Me.SplitContainer2.Panel1.Controls.Add(Me.btn_choosepn)
        Me.SplitContainer2.Panel1.Controls.Add(QTYTOREPAIRLabel)
        Me.SplitContainer2.Panel1.Controls.Add(Me.QTYTOREPAIRTextBox)
        Me.SplitContainer2.Panel1.Controls.Add(IDCONDLabel)
        Me.SplitContainer2.Panel1.Controls.Add(Me.IDCONDComboBox)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainer2.Panel1.Controls.Add(IDREPAIRSTATIONLabel)
        Me.SplitContainer2.Panel1.Controls.Add(DESCRIPTIONLabel)
        Me.SplitContainer2.Panel1.Controls.Add(Me.DESCRIPTIONTextBox)
        Me.SplitContainer2.Panel1.Controls.Add(PNLabel)
        Me.SplitContainer2.Panel1.Controls.Add(Me.PNTextBox)
        Me.SplitContainer2.Panel1.Controls.Add(Me.IDINCOTERMComboBox)
        Me.SplitContainer2.Panel1.Controls.Add(Me.QTYTODELIVERTextBox)
        Me.SplitContainer2.Panel1.Controls.Add(IDINCOTERMLabel)
        Me.SplitContainer2.Panel1.Controls.Add(QTYRECEIVEDLabel)
        Me.SplitContainer2.Panel1.Controls.Add(REPAIRLEADTIMELabel)
        Me.SplitContainer2.Panel1.Controls.Add(Me.QTYRECEIVEDTextBox)
        Me.SplitContainer2.Panel1.Controls.Add(Me.REPAIRLEADTIMETextBox)
        Me.errorProvider.SetError(Me.SplitContainer2.Panel1, resources.GetString("SplitContainer2.Panel1.Error"))
        Me.AlertProvider.SetError(Me.SplitContainer2.Panel1, resources.GetString("SplitContainer2.Panel1.Error1"))
        Me.SplitContainer2.Panel1.Font = Nothing
        Me.AlertProvider.SetIconAlignment(Me.SplitContainer2.Panel1, CType(resources.GetObject("SplitContainer2.Panel1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconAlignment(Me.SplitContainer2.Panel1, CType(resources.GetObject("SplitContainer2.Panel1.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.SplitContainer2.Panel1, CType(resources.GetObject("SplitContainer2.Panel1.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.SplitContainer2.Panel1, CType(resources.GetObject("SplitContainer2.Panel1.IconPadding1"), Integer))
        Me.tlt_btnViewRO.SetToolTip(Me.SplitContainer2.Panel1, resources.GetString("SplitContainer2.Panel1.ToolTip"))
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.AccessibleDescription = Nothing
        Me.SplitContainer2.Panel2.AccessibleName = Nothing
        resources.ApplyResources(Me.SplitContainer2.Panel2, "SplitContainer2.Panel2")
        Me.SplitContainer2.Panel2.BackgroundImage = Nothing
        Me.SplitContainer2.Panel2.Controls.Add(Me.d6)
        Me.SplitContainer2.Panel2.Controls.Add(Me.d5)
        Me.SplitContainer2.Panel2.Controls.Add(Me.cbx_tva)
        Me.SplitContainer2.Panel2.Controls.Add(Label9)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lbl_Devise3)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbx_sparesPrice)
        Me.SplitContainer2.Panel2.Controls.Add(Label6)
        Me.SplitContainer2.Panel2.Controls.Add(Label8)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbx_Tva)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbx_laborPrice)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lbl_Devise2)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lbl_percent)
        Me.SplitContainer2.Panel2.Controls.Add(Label2)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbx_frais)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lbl_Devise1)
        Me.SplitContainer2.Panel2.Controls.Add(Label5)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbx_Total)
        Me.SplitContainer2.Panel2.Controls.Add(Label3)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btn_miscCosts)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbx_TotalTva)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lbl_devise4)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tbx_markup)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel2)
        Me.SplitContainer2.Panel2.Controls.Add(Me.EXCHANGERATEDATEDateTimePicker)
        Me.SplitContainer2.Panel2.Controls.Add(Me.COMMENTAIRETextBox)
        Me.SplitContainer2.Panel2.Controls.Add(EXCHANGERATEDATELabel)
        Me.SplitContainer2.Panel2.Controls.Add(PRIXUNITVLabel)
        Me.SplitContainer2.Panel2.Controls.Add(Me.PRIXUNITVTextBox)
        Me.SplitContainer2.Panel2.Controls.Add(PRIXUNITALabel)
        Me.SplitContainer2.Panel2.Controls.Add(Me.PRIXUNITATextBox)
        Me.SplitContainer2.Panel2.Controls.Add(Me.IDDEVISEVComboBox)
        Me.SplitContainer2.Panel2.Controls.Add(MISCCOSTSLabel)
        Me.SplitContainer2.Panel2.Controls.Add(Me.IDDEVISEAComboBox)
        Me.SplitContainer2.Panel2.Controls.Add(COMMENTAIRELabel)
        Me.AlertProvider.SetError(Me.SplitContainer2.Panel2, resources.GetString("SplitContainer2.Panel2.Error"))
        Me.errorProvider.SetError(Me.SplitContainer2.Panel2, resources.GetString("SplitContainer2.Panel2.Error1"))
        Me.SplitContainer2.Panel2.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.SplitContainer2.Panel2, CType(resources.GetObject("SplitContainer2.Panel2.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.SplitContainer2.Panel2, CType(resources.GetObject("SplitContainer2.Panel2.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.SplitContainer2.Panel2, CType(resources.GetObject("SplitContainer2.Panel2.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.SplitContainer2.Panel2, CType(resources.GetObject("SplitContainer2.Panel2.IconPadding1"), Integer))
        Me.tlt_btnViewRO.SetToolTip(Me.SplitContainer2.Panel2, resources.GetString("SplitContainer2.Panel2.ToolTip"))
        Me.tlt_btnViewRO.SetToolTip(Me.SplitContainer2, resources.GetString("SplitContainer2.ToolTip"))
        '
        'btn_certif
        '
        Me.btn_certif.AccessibleDescription = Nothing
        Me.btn_certif.AccessibleName = Nothing
        resources.ApplyResources(Me.btn_certif, "btn_certif")
        Me.btn_certif.BackgroundImage = Nothing
        Me.errorProvider.SetError(Me.btn_certif, resources.GetString("btn_certif.Error"))
        Me.AlertProvider.SetError(Me.btn_certif, resources.GetString("btn_certif.Error1"))
        Me.btn_certif.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.btn_certif, CType(resources.GetObject("btn_certif.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.btn_certif, CType(resources.GetObject("btn_certif.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.btn_certif, CType(resources.GetObject("btn_certif.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.btn_certif, CType(resources.GetObject("btn_certif.IconPadding1"), Integer))
        Me.btn_certif.Name = "btn_certif"
        Me.tlt_btnViewRO.SetToolTip(Me.btn_certif, resources.GetString("btn_certif.ToolTip"))
        Me.btn_certif.UseVisualStyleBackColor = True
        '
        'tbx_certif
        '
        Me.tbx_certif.AccessibleDescription = Nothing
        Me.tbx_certif.AccessibleName = Nothing
        resources.ApplyResources(Me.tbx_certif, "tbx_certif")
        Me.tbx_certif.BackgroundImage = Nothing
        Me.tbx_certif.Cursor = System.Windows.Forms.Cursors.Default
        Me.errorProvider.SetError(Me.tbx_certif, resources.GetString("tbx_certif.Error"))
        Me.AlertProvider.SetError(Me.tbx_certif, resources.GetString("tbx_certif.Error1"))
        Me.tbx_certif.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.tbx_certif, CType(resources.GetObject("tbx_certif.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.tbx_certif, CType(resources.GetObject("tbx_certif.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.tbx_certif, CType(resources.GetObject("tbx_certif.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.tbx_certif, CType(resources.GetObject("tbx_certif.IconPadding1"), Integer))
        Me.tbx_certif.Name = "tbx_certif"
        Me.tbx_certif.ReadOnly = True
        Me.tlt_btnViewRO.SetToolTip(Me.tbx_certif, resources.GetString("tbx_certif.ToolTip"))
        '
        'CERTIFICATIONLabel
        '
        CERTIFICATIONLabel.AccessibleDescription = Nothing
        CERTIFICATIONLabel.AccessibleName = Nothing
        resources.ApplyResources(CERTIFICATIONLabel, "CERTIFICATIONLabel")
        Me.errorProvider.SetError(CERTIFICATIONLabel, resources.GetString("CERTIFICATIONLabel.Error"))
        Me.AlertProvider.SetError(CERTIFICATIONLabel, resources.GetString("CERTIFICATIONLabel.Error1"))
        CERTIFICATIONLabel.Font = Nothing
        Me.errorProvider.SetIconAlignment(CERTIFICATIONLabel, CType(resources.GetObject("CERTIFICATIONLabel.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(CERTIFICATIONLabel, CType(resources.GetObject("CERTIFICATIONLabel.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(CERTIFICATIONLabel, CType(resources.GetObject("CERTIFICATIONLabel.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(CERTIFICATIONLabel, CType(resources.GetObject("CERTIFICATIONLabel.IconPadding1"), Integer))
        CERTIFICATIONLabel.Name = "CERTIFICATIONLabel"
        Me.tlt_btnViewRO.SetToolTip(CERTIFICATIONLabel, resources.GetString("CERTIFICATIONLabel.ToolTip"))
        '
        'Label13
        '
        Label13.AccessibleDescription = Nothing
        Label13.AccessibleName = Nothing
        resources.ApplyResources(Label13, "Label13")
        Me.errorProvider.SetError(Label13, resources.GetString("Label13.Error"))
        Me.AlertProvider.SetError(Label13, resources.GetString("Label13.Error1"))
        Label13.Font = Nothing
        Me.errorProvider.SetIconAlignment(Label13, CType(resources.GetObject("Label13.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Label13, CType(resources.GetObject("Label13.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Label13, CType(resources.GetObject("Label13.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Label13, CType(resources.GetObject("Label13.IconPadding1"), Integer))
        Label13.Name = "Label13"
        Me.tlt_btnViewRO.SetToolTip(Label13, resources.GetString("Label13.ToolTip"))
        '
        'tbx_reasonforremoval
        '
        Me.tbx_reasonforremoval.AccessibleDescription = Nothing
        Me.tbx_reasonforremoval.AccessibleName = Nothing
        resources.ApplyResources(Me.tbx_reasonforremoval, "tbx_reasonforremoval")
        Me.tbx_reasonforremoval.BackgroundImage = Nothing
        Me.tbx_reasonforremoval.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "REASONFORREMOVAL", True))
        Me.errorProvider.SetError(Me.tbx_reasonforremoval, resources.GetString("tbx_reasonforremoval.Error"))
        Me.AlertProvider.SetError(Me.tbx_reasonforremoval, resources.GetString("tbx_reasonforremoval.Error1"))
        Me.tbx_reasonforremoval.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.tbx_reasonforremoval, CType(resources.GetObject("tbx_reasonforremoval.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.tbx_reasonforremoval, CType(resources.GetObject("tbx_reasonforremoval.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.tbx_reasonforremoval, CType(resources.GetObject("tbx_reasonforremoval.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.tbx_reasonforremoval, CType(resources.GetObject("tbx_reasonforremoval.IconPadding1"), Integer))
        Me.tbx_reasonforremoval.Name = "tbx_reasonforremoval"
        Me.tlt_btnViewRO.SetToolTip(Me.tbx_reasonforremoval, resources.GetString("tbx_reasonforremoval.ToolTip"))
        '
        'Bind_Line
        '
        Me.Bind_Line.DataMember = "TBL_REP_LGNCMDCLIENT"
        '
        'Label12
        '
        Label12.AccessibleDescription = Nothing
        Label12.AccessibleName = Nothing
        resources.ApplyResources(Label12, "Label12")
        Me.errorProvider.SetError(Label12, resources.GetString("Label12.Error"))
        Me.AlertProvider.SetError(Label12, resources.GetString("Label12.Error1"))
        Label12.Font = Nothing
        Me.errorProvider.SetIconAlignment(Label12, CType(resources.GetObject("Label12.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Label12, CType(resources.GetObject("Label12.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Label12, CType(resources.GetObject("Label12.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Label12, CType(resources.GetObject("Label12.IconPadding1"), Integer))
        Label12.Name = "Label12"
        Me.tlt_btnViewRO.SetToolTip(Label12, resources.GetString("Label12.ToolTip"))
        '
        'chk_DSToCustomer
        '
        Me.chk_DSToCustomer.AccessibleDescription = Nothing
        Me.chk_DSToCustomer.AccessibleName = Nothing
        resources.ApplyResources(Me.chk_DSToCustomer, "chk_DSToCustomer")
        Me.chk_DSToCustomer.BackgroundImage = Nothing
        Me.chk_DSToCustomer.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.Bind_Cmd, "DSToCustomer", True))
        Me.AlertProvider.SetError(Me.chk_DSToCustomer, resources.GetString("chk_DSToCustomer.Error"))
        Me.errorProvider.SetError(Me.chk_DSToCustomer, resources.GetString("chk_DSToCustomer.Error1"))
        Me.chk_DSToCustomer.Font = Nothing
        Me.AlertProvider.SetIconAlignment(Me.chk_DSToCustomer, CType(resources.GetObject("chk_DSToCustomer.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconAlignment(Me.chk_DSToCustomer, CType(resources.GetObject("chk_DSToCustomer.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Me.chk_DSToCustomer, CType(resources.GetObject("chk_DSToCustomer.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Me.chk_DSToCustomer, CType(resources.GetObject("chk_DSToCustomer.IconPadding1"), Integer))
        Me.chk_DSToCustomer.Name = "chk_DSToCustomer"
        Me.tlt_btnViewRO.SetToolTip(Me.chk_DSToCustomer, resources.GetString("chk_DSToCustomer.ToolTip"))
        Me.chk_DSToCustomer.UseVisualStyleBackColor = True
        '
        'Bind_Cmd
        '
        Me.Bind_Cmd.DataMember = "TBL_REP_CMDCLIENT"
        '
        'Label11
        '
        Label11.AccessibleDescription = Nothing
        Label11.AccessibleName = Nothing
        resources.ApplyResources(Label11, "Label11")
        Me.errorProvider.SetError(Label11, resources.GetString("Label11.Error"))
        Me.AlertProvider.SetError(Label11, resources.GetString("Label11.Error1"))
        Label11.Font = Nothing
        Me.errorProvider.SetIconAlignment(Label11, CType(resources.GetObject("Label11.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Label11, CType(resources.GetObject("Label11.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Label11, CType(resources.GetObject("Label11.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Label11, CType(resources.GetObject("Label11.IconPadding1"), Integer))
        Label11.Name = "Label11"
        Me.tlt_btnViewRO.SetToolTip(Label11, resources.GetString("Label11.ToolTip"))
        '
        'chk_DSToRepairShop
        '
        Me.chk_DSToRepairShop.AccessibleDescription = Nothing
        Me.chk_DSToRepairShop.AccessibleName = Nothing
        resources.ApplyResources(Me.chk_DSToRepairShop, "chk_DSToRepairShop")
        Me.chk_DSToRepairShop.BackgroundImage = Nothing
        Me.chk_DSToRepairShop.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.Bind_Cmd, "DSToRepairShop", True))
        Me.AlertProvider.SetError(Me.chk_DSToRepairShop, resources.GetString("chk_DSToRepairShop.Error"))
        Me.errorProvider.SetError(Me.chk_DSToRepairShop, resources.GetString("chk_DSToRepairShop.Error1"))
        Me.chk_DSToRepairShop.Font = Nothing
        Me.AlertProvider.SetIconAlignment(Me.chk_DSToRepairShop, CType(resources.GetObject("chk_DSToRepairShop.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconAlignment(Me.chk_DSToRepairShop, CType(resources.GetObject("chk_DSToRepairShop.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Me.chk_DSToRepairShop, CType(resources.GetObject("chk_DSToRepairShop.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Me.chk_DSToRepairShop, CType(resources.GetObject("chk_DSToRepairShop.IconPadding1"), Integer))
        Me.chk_DSToRepairShop.Name = "chk_DSToRepairShop"
        Me.tlt_btnViewRO.SetToolTip(Me.chk_DSToRepairShop, resources.GetString("chk_DSToRepairShop.ToolTip"))
        Me.chk_DSToRepairShop.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Label10.AccessibleDescription = Nothing
        Label10.AccessibleName = Nothing
        resources.ApplyResources(Label10, "Label10")
        Me.errorProvider.SetError(Label10, resources.GetString("Label10.Error"))
        Me.AlertProvider.SetError(Label10, resources.GetString("Label10.Error1"))
        Label10.Font = Nothing
        Me.errorProvider.SetIconAlignment(Label10, CType(resources.GetObject("Label10.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Label10, CType(resources.GetObject("Label10.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Label10, CType(resources.GetObject("Label10.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Label10, CType(resources.GetObject("Label10.IconPadding1"), Integer))
        Label10.Name = "Label10"
        Me.tlt_btnViewRO.SetToolTip(Label10, resources.GetString("Label10.ToolTip"))
        '
        'tbx_ExpectedSN
        '
        Me.tbx_ExpectedSN.AccessibleDescription = Nothing
        Me.tbx_ExpectedSN.AccessibleName = Nothing
        resources.ApplyResources(Me.tbx_ExpectedSN, "tbx_ExpectedSN")
        Me.tbx_ExpectedSN.BackgroundImage = Nothing
        Me.tbx_ExpectedSN.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "SNAttendu", True))
        Me.errorProvider.SetError(Me.tbx_ExpectedSN, resources.GetString("tbx_ExpectedSN.Error"))
        Me.AlertProvider.SetError(Me.tbx_ExpectedSN, resources.GetString("tbx_ExpectedSN.Error1"))
        Me.tbx_ExpectedSN.Font = Nothing
        Me.AlertProvider.SetIconAlignment(Me.tbx_ExpectedSN, CType(resources.GetObject("tbx_ExpectedSN.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconAlignment(Me.tbx_ExpectedSN, CType(resources.GetObject("tbx_ExpectedSN.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.tbx_ExpectedSN, CType(resources.GetObject("tbx_ExpectedSN.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.tbx_ExpectedSN, CType(resources.GetObject("tbx_ExpectedSN.IconPadding1"), Integer))
        Me.tbx_ExpectedSN.Name = "tbx_ExpectedSN"
        Me.tlt_btnViewRO.SetToolTip(Me.tbx_ExpectedSN, resources.GetString("tbx_ExpectedSN.ToolTip"))
        '
        'tbx_repairStation
        '
        Me.tbx_repairStation.AccessibleDescription = Nothing
        Me.tbx_repairStation.AccessibleName = Nothing
        resources.ApplyResources(Me.tbx_repairStation, "tbx_repairStation")
        Me.tbx_repairStation.BackgroundImage = Nothing
        Me.AlertProvider.SetError(Me.tbx_repairStation, resources.GetString("tbx_repairStation.Error"))
        Me.errorProvider.SetError(Me.tbx_repairStation, resources.GetString("tbx_repairStation.Error1"))
        Me.tbx_repairStation.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.tbx_repairStation, CType(resources.GetObject("tbx_repairStation.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.tbx_repairStation, CType(resources.GetObject("tbx_repairStation.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Me.tbx_repairStation, CType(resources.GetObject("tbx_repairStation.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Me.tbx_repairStation, CType(resources.GetObject("tbx_repairStation.IconPadding1"), Integer))
        Me.tbx_repairStation.Name = "tbx_repairStation"
        Me.tlt_btnViewRO.SetToolTip(Me.tbx_repairStation, resources.GetString("tbx_repairStation.ToolTip"))
        Me.tbx_repairStation.TypeDeTiers = TalvoVia.RSCache.typeCacheTiers.Nothing
        '
        'Label1
        '
        Label1.AccessibleDescription = Nothing
        Label1.AccessibleName = Nothing
        resources.ApplyResources(Label1, "Label1")
        Me.errorProvider.SetError(Label1, resources.GetString("Label1.Error"))
        Me.AlertProvider.SetError(Label1, resources.GetString("Label1.Error1"))
        Label1.Font = Nothing
        Me.errorProvider.SetIconAlignment(Label1, CType(resources.GetObject("Label1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Label1, CType(resources.GetObject("Label1.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Label1, CType(resources.GetObject("Label1.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Label1, CType(resources.GetObject("Label1.IconPadding1"), Integer))
        Label1.Name = "Label1"
        Me.tlt_btnViewRO.SetToolTip(Label1, resources.GetString("Label1.ToolTip"))
        '
        'cbx_repairType
        '
        Me.cbx_repairType.AccessibleDescription = Nothing
        Me.cbx_repairType.AccessibleName = Nothing
        resources.ApplyResources(Me.cbx_repairType, "cbx_repairType")
        Me.cbx_repairType.BackgroundImage = Nothing
        Me.cbx_repairType.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Line, "IDREPAIRTYPE", True))
        Me.cbx_repairType.DataSource = Me.Bind_RepairType
        Me.cbx_repairType.DisplayMember = "VALEUR"
        Me.cbx_repairType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AlertProvider.SetError(Me.cbx_repairType, resources.GetString("cbx_repairType.Error"))
        Me.errorProvider.SetError(Me.cbx_repairType, resources.GetString("cbx_repairType.Error1"))
        Me.cbx_repairType.Font = Nothing
        Me.cbx_repairType.FormattingEnabled = True
        Me.errorProvider.SetIconAlignment(Me.cbx_repairType, CType(resources.GetObject("cbx_repairType.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.cbx_repairType, CType(resources.GetObject("cbx_repairType.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.cbx_repairType, CType(resources.GetObject("cbx_repairType.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.cbx_repairType, CType(resources.GetObject("cbx_repairType.IconPadding1"), Integer))
        Me.cbx_repairType.Name = "cbx_repairType"
        Me.tlt_btnViewRO.SetToolTip(Me.cbx_repairType, resources.GetString("cbx_repairType.ToolTip"))
        Me.cbx_repairType.ValueMember = "ID"
        '
        'Bind_RepairType
        '
        Me.Bind_RepairType.DataMember = "RepairTypes"
        Me.Bind_RepairType.Sort = ""
        '
        'btn_choosepn
        '
        Me.btn_choosepn.AccessibleDescription = Nothing
        Me.btn_choosepn.AccessibleName = Nothing
        resources.ApplyResources(Me.btn_choosepn, "btn_choosepn")
        Me.btn_choosepn.BackgroundImage = Nothing
        Me.errorProvider.SetError(Me.btn_choosepn, resources.GetString("btn_choosepn.Error"))
        Me.AlertProvider.SetError(Me.btn_choosepn, resources.GetString("btn_choosepn.Error1"))
        Me.btn_choosepn.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.btn_choosepn, CType(resources.GetObject("btn_choosepn.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.btn_choosepn, CType(resources.GetObject("btn_choosepn.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.btn_choosepn, CType(resources.GetObject("btn_choosepn.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.btn_choosepn, CType(resources.GetObject("btn_choosepn.IconPadding1"), Integer))
        Me.btn_choosepn.Name = "btn_choosepn"
        Me.tlt_btnViewRO.SetToolTip(Me.btn_choosepn, resources.GetString("btn_choosepn.ToolTip"))
        Me.btn_choosepn.UseVisualStyleBackColor = True
        '
        'QTYTOREPAIRTextBox
        '
        Me.QTYTOREPAIRTextBox.AccessibleDescription = Nothing
        Me.QTYTOREPAIRTextBox.AccessibleName = Nothing
        resources.ApplyResources(Me.QTYTOREPAIRTextBox, "QTYTOREPAIRTextBox")
        Me.QTYTOREPAIRTextBox.BackgroundImage = Nothing
        Me.QTYTOREPAIRTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "QTYTOREPAIR", True))
        Me.errorProvider.SetError(Me.QTYTOREPAIRTextBox, resources.GetString("QTYTOREPAIRTextBox.Error"))
        Me.AlertProvider.SetError(Me.QTYTOREPAIRTextBox, resources.GetString("QTYTOREPAIRTextBox.Error1"))
        Me.QTYTOREPAIRTextBox.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.QTYTOREPAIRTextBox, CType(resources.GetObject("QTYTOREPAIRTextBox.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.QTYTOREPAIRTextBox, CType(resources.GetObject("QTYTOREPAIRTextBox.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.QTYTOREPAIRTextBox, CType(resources.GetObject("QTYTOREPAIRTextBox.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.QTYTOREPAIRTextBox, CType(resources.GetObject("QTYTOREPAIRTextBox.IconPadding1"), Integer))
        Me.QTYTOREPAIRTextBox.Name = "QTYTOREPAIRTextBox"
        Me.tlt_btnViewRO.SetToolTip(Me.QTYTOREPAIRTextBox, resources.GetString("QTYTOREPAIRTextBox.ToolTip"))
        '
        'IDCONDLabel
        '
        IDCONDLabel.AccessibleDescription = Nothing
        IDCONDLabel.AccessibleName = Nothing
        resources.ApplyResources(IDCONDLabel, "IDCONDLabel")
        Me.errorProvider.SetError(IDCONDLabel, resources.GetString("IDCONDLabel.Error"))
        Me.AlertProvider.SetError(IDCONDLabel, resources.GetString("IDCONDLabel.Error1"))
        IDCONDLabel.Font = Nothing
        Me.errorProvider.SetIconAlignment(IDCONDLabel, CType(resources.GetObject("IDCONDLabel.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(IDCONDLabel, CType(resources.GetObject("IDCONDLabel.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(IDCONDLabel, CType(resources.GetObject("IDCONDLabel.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(IDCONDLabel, CType(resources.GetObject("IDCONDLabel.IconPadding1"), Integer))
        IDCONDLabel.Name = "IDCONDLabel"
        Me.tlt_btnViewRO.SetToolTip(IDCONDLabel, resources.GetString("IDCONDLabel.ToolTip"))
        '
        'IDCONDComboBox
        '
        Me.IDCONDComboBox.AccessibleDescription = Nothing
        Me.IDCONDComboBox.AccessibleName = Nothing
        resources.ApplyResources(Me.IDCONDComboBox, "IDCONDComboBox")
        Me.IDCONDComboBox.BackgroundImage = Nothing
        Me.IDCONDComboBox.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Line, "IDCOND", True))
        Me.IDCONDComboBox.DataSource = Me.Bind_Conditions
        Me.IDCONDComboBox.DisplayMember = "libelle"
        Me.IDCONDComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AlertProvider.SetError(Me.IDCONDComboBox, resources.GetString("IDCONDComboBox.Error"))
        Me.errorProvider.SetError(Me.IDCONDComboBox, resources.GetString("IDCONDComboBox.Error1"))
        Me.IDCONDComboBox.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.IDCONDComboBox, CType(resources.GetObject("IDCONDComboBox.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.IDCONDComboBox, CType(resources.GetObject("IDCONDComboBox.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.IDCONDComboBox, CType(resources.GetObject("IDCONDComboBox.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.IDCONDComboBox, CType(resources.GetObject("IDCONDComboBox.IconPadding1"), Integer))
        Me.IDCONDComboBox.Name = "IDCONDComboBox"
        Me.tlt_btnViewRO.SetToolTip(Me.IDCONDComboBox, resources.GetString("IDCONDComboBox.ToolTip"))
        Me.IDCONDComboBox.ValueMember = "id"
        '
        'Bind_Conditions
        '
        Me.Bind_Conditions.DataMember = "Conditions"
        '
        'Label4
        '
        Me.Label4.AccessibleDescription = Nothing
        Me.Label4.AccessibleName = Nothing
        resources.ApplyResources(Me.Label4, "Label4")
        Me.errorProvider.SetError(Me.Label4, resources.GetString("Label4.Error"))
        Me.AlertProvider.SetError(Me.Label4, resources.GetString("Label4.Error1"))
        Me.Label4.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.Label4, CType(resources.GetObject("Label4.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.Label4, CType(resources.GetObject("Label4.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Me.Label4, CType(resources.GetObject("Label4.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Me.Label4, CType(resources.GetObject("Label4.IconPadding1"), Integer))
        Me.Label4.Name = "Label4"
        Me.tlt_btnViewRO.SetToolTip(Me.Label4, resources.GetString("Label4.ToolTip"))
        '
        'IDREPAIRSTATIONLabel
        '
        IDREPAIRSTATIONLabel.AccessibleDescription = Nothing
        IDREPAIRSTATIONLabel.AccessibleName = Nothing
        resources.ApplyResources(IDREPAIRSTATIONLabel, "IDREPAIRSTATIONLabel")
        Me.errorProvider.SetError(IDREPAIRSTATIONLabel, resources.GetString("IDREPAIRSTATIONLabel.Error"))
        Me.AlertProvider.SetError(IDREPAIRSTATIONLabel, resources.GetString("IDREPAIRSTATIONLabel.Error1"))
        IDREPAIRSTATIONLabel.Font = Nothing
        Me.errorProvider.SetIconAlignment(IDREPAIRSTATIONLabel, CType(resources.GetObject("IDREPAIRSTATIONLabel.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(IDREPAIRSTATIONLabel, CType(resources.GetObject("IDREPAIRSTATIONLabel.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(IDREPAIRSTATIONLabel, CType(resources.GetObject("IDREPAIRSTATIONLabel.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(IDREPAIRSTATIONLabel, CType(resources.GetObject("IDREPAIRSTATIONLabel.IconPadding1"), Integer))
        IDREPAIRSTATIONLabel.Name = "IDREPAIRSTATIONLabel"
        Me.tlt_btnViewRO.SetToolTip(IDREPAIRSTATIONLabel, resources.GetString("IDREPAIRSTATIONLabel.ToolTip"))
        '
        'DESCRIPTIONLabel
        '
        DESCRIPTIONLabel.AccessibleDescription = Nothing
        DESCRIPTIONLabel.AccessibleName = Nothing
        resources.ApplyResources(DESCRIPTIONLabel, "DESCRIPTIONLabel")
        Me.errorProvider.SetError(DESCRIPTIONLabel, resources.GetString("DESCRIPTIONLabel.Error"))
        Me.AlertProvider.SetError(DESCRIPTIONLabel, resources.GetString("DESCRIPTIONLabel.Error1"))
        DESCRIPTIONLabel.Font = Nothing
        Me.errorProvider.SetIconAlignment(DESCRIPTIONLabel, CType(resources.GetObject("DESCRIPTIONLabel.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(DESCRIPTIONLabel, CType(resources.GetObject("DESCRIPTIONLabel.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(DESCRIPTIONLabel, CType(resources.GetObject("DESCRIPTIONLabel.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(DESCRIPTIONLabel, CType(resources.GetObject("DESCRIPTIONLabel.IconPadding1"), Integer))
        DESCRIPTIONLabel.Name = "DESCRIPTIONLabel"
        Me.tlt_btnViewRO.SetToolTip(DESCRIPTIONLabel, resources.GetString("DESCRIPTIONLabel.ToolTip"))
        '
        'DESCRIPTIONTextBox
        '
        Me.DESCRIPTIONTextBox.AccessibleDescription = Nothing
        Me.DESCRIPTIONTextBox.AccessibleName = Nothing
        resources.ApplyResources(Me.DESCRIPTIONTextBox, "DESCRIPTIONTextBox")
        Me.DESCRIPTIONTextBox.BackgroundImage = Nothing
        Me.DESCRIPTIONTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "DESCRIPTION", True))
        Me.errorProvider.SetError(Me.DESCRIPTIONTextBox, resources.GetString("DESCRIPTIONTextBox.Error"))
        Me.AlertProvider.SetError(Me.DESCRIPTIONTextBox, resources.GetString("DESCRIPTIONTextBox.Error1"))
        Me.DESCRIPTIONTextBox.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.DESCRIPTIONTextBox, CType(resources.GetObject("DESCRIPTIONTextBox.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.DESCRIPTIONTextBox, CType(resources.GetObject("DESCRIPTIONTextBox.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.DESCRIPTIONTextBox, CType(resources.GetObject("DESCRIPTIONTextBox.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.DESCRIPTIONTextBox, CType(resources.GetObject("DESCRIPTIONTextBox.IconPadding1"), Integer))
        Me.DESCRIPTIONTextBox.Name = "DESCRIPTIONTextBox"
        Me.DESCRIPTIONTextBox.ReadOnly = True
        Me.tlt_btnViewRO.SetToolTip(Me.DESCRIPTIONTextBox, resources.GetString("DESCRIPTIONTextBox.ToolTip"))
        '
        'PNLabel
        '
        PNLabel.AccessibleDescription = Nothing
        PNLabel.AccessibleName = Nothing
        resources.ApplyResources(PNLabel, "PNLabel")
        Me.errorProvider.SetError(PNLabel, resources.GetString("PNLabel.Error"))
        Me.AlertProvider.SetError(PNLabel, resources.GetString("PNLabel.Error1"))
        PNLabel.Font = Nothing
        Me.errorProvider.SetIconAlignment(PNLabel, CType(resources.GetObject("PNLabel.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(PNLabel, CType(resources.GetObject("PNLabel.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(PNLabel, CType(resources.GetObject("PNLabel.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(PNLabel, CType(resources.GetObject("PNLabel.IconPadding1"), Integer))
        PNLabel.Name = "PNLabel"
        Me.tlt_btnViewRO.SetToolTip(PNLabel, resources.GetString("PNLabel.ToolTip"))
        '
        'PNTextBox
        '
        Me.PNTextBox.AccessibleDescription = Nothing
        Me.PNTextBox.AccessibleName = Nothing
        resources.ApplyResources(Me.PNTextBox, "PNTextBox")
        Me.PNTextBox.BackgroundImage = Nothing
        Me.PNTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "PN", True))
        Me.errorProvider.SetError(Me.PNTextBox, resources.GetString("PNTextBox.Error"))
        Me.AlertProvider.SetError(Me.PNTextBox, resources.GetString("PNTextBox.Error1"))
        Me.PNTextBox.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.PNTextBox, CType(resources.GetObject("PNTextBox.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.PNTextBox, CType(resources.GetObject("PNTextBox.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.PNTextBox, CType(resources.GetObject("PNTextBox.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.PNTextBox, CType(resources.GetObject("PNTextBox.IconPadding1"), Integer))
        Me.PNTextBox.Name = "PNTextBox"
        Me.PNTextBox.ReadOnly = True
        Me.tlt_btnViewRO.SetToolTip(Me.PNTextBox, resources.GetString("PNTextBox.ToolTip"))
        '
        'IDINCOTERMComboBox
        '
        Me.IDINCOTERMComboBox.AccessibleDescription = Nothing
        Me.IDINCOTERMComboBox.AccessibleName = Nothing
        resources.ApplyResources(Me.IDINCOTERMComboBox, "IDINCOTERMComboBox")
        Me.IDINCOTERMComboBox.BackgroundImage = Nothing
        Me.IDINCOTERMComboBox.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Line, "IDINCOTERM", True))
        Me.IDINCOTERMComboBox.DataSource = Me.Bind_Incoterms
        Me.IDINCOTERMComboBox.DisplayMember = "libelle"
        Me.IDINCOTERMComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AlertProvider.SetError(Me.IDINCOTERMComboBox, resources.GetString("IDINCOTERMComboBox.Error"))
        Me.errorProvider.SetError(Me.IDINCOTERMComboBox, resources.GetString("IDINCOTERMComboBox.Error1"))
        Me.IDINCOTERMComboBox.Font = Nothing
        Me.IDINCOTERMComboBox.FormattingEnabled = True
        Me.errorProvider.SetIconAlignment(Me.IDINCOTERMComboBox, CType(resources.GetObject("IDINCOTERMComboBox.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.IDINCOTERMComboBox, CType(resources.GetObject("IDINCOTERMComboBox.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.IDINCOTERMComboBox, CType(resources.GetObject("IDINCOTERMComboBox.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.IDINCOTERMComboBox, CType(resources.GetObject("IDINCOTERMComboBox.IconPadding1"), Integer))
        Me.IDINCOTERMComboBox.Name = "IDINCOTERMComboBox"
        Me.tlt_btnViewRO.SetToolTip(Me.IDINCOTERMComboBox, resources.GetString("IDINCOTERMComboBox.ToolTip"))
        Me.IDINCOTERMComboBox.ValueMember = "id"
        '
        'Bind_Incoterms
        '
        Me.Bind_Incoterms.DataMember = "Incoterms"
        '
        'QTYTODELIVERTextBox
        '
        Me.QTYTODELIVERTextBox.AccessibleDescription = Nothing
        Me.QTYTODELIVERTextBox.AccessibleName = Nothing
        resources.ApplyResources(Me.QTYTODELIVERTextBox, "QTYTODELIVERTextBox")
        Me.QTYTODELIVERTextBox.BackgroundImage = Nothing
        Me.QTYTODELIVERTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "QTYDELIVERED", True))
        Me.errorProvider.SetError(Me.QTYTODELIVERTextBox, resources.GetString("QTYTODELIVERTextBox.Error"))
        Me.AlertProvider.SetError(Me.QTYTODELIVERTextBox, resources.GetString("QTYTODELIVERTextBox.Error1"))
        Me.QTYTODELIVERTextBox.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.QTYTODELIVERTextBox, CType(resources.GetObject("QTYTODELIVERTextBox.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.QTYTODELIVERTextBox, CType(resources.GetObject("QTYTODELIVERTextBox.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.QTYTODELIVERTextBox, CType(resources.GetObject("QTYTODELIVERTextBox.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.QTYTODELIVERTextBox, CType(resources.GetObject("QTYTODELIVERTextBox.IconPadding1"), Integer))
        Me.QTYTODELIVERTextBox.Name = "QTYTODELIVERTextBox"
        Me.QTYTODELIVERTextBox.ReadOnly = True
        Me.tlt_btnViewRO.SetToolTip(Me.QTYTODELIVERTextBox, resources.GetString("QTYTODELIVERTextBox.ToolTip"))
        '
        'IDINCOTERMLabel
        '
        IDINCOTERMLabel.AccessibleDescription = Nothing
        IDINCOTERMLabel.AccessibleName = Nothing
        resources.ApplyResources(IDINCOTERMLabel, "IDINCOTERMLabel")
        Me.errorProvider.SetError(IDINCOTERMLabel, resources.GetString("IDINCOTERMLabel.Error"))
        Me.AlertProvider.SetError(IDINCOTERMLabel, resources.GetString("IDINCOTERMLabel.Error1"))
        IDINCOTERMLabel.Font = Nothing
        Me.errorProvider.SetIconAlignment(IDINCOTERMLabel, CType(resources.GetObject("IDINCOTERMLabel.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(IDINCOTERMLabel, CType(resources.GetObject("IDINCOTERMLabel.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(IDINCOTERMLabel, CType(resources.GetObject("IDINCOTERMLabel.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(IDINCOTERMLabel, CType(resources.GetObject("IDINCOTERMLabel.IconPadding1"), Integer))
        IDINCOTERMLabel.Name = "IDINCOTERMLabel"
        Me.tlt_btnViewRO.SetToolTip(IDINCOTERMLabel, resources.GetString("IDINCOTERMLabel.ToolTip"))
        '
        'QTYRECEIVEDLabel
        '
        QTYRECEIVEDLabel.AccessibleDescription = Nothing
        QTYRECEIVEDLabel.AccessibleName = Nothing
        resources.ApplyResources(QTYRECEIVEDLabel, "QTYRECEIVEDLabel")
        Me.errorProvider.SetError(QTYRECEIVEDLabel, resources.GetString("QTYRECEIVEDLabel.Error"))
        Me.AlertProvider.SetError(QTYRECEIVEDLabel, resources.GetString("QTYRECEIVEDLabel.Error1"))
        QTYRECEIVEDLabel.Font = Nothing
        Me.errorProvider.SetIconAlignment(QTYRECEIVEDLabel, CType(resources.GetObject("QTYRECEIVEDLabel.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(QTYRECEIVEDLabel, CType(resources.GetObject("QTYRECEIVEDLabel.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(QTYRECEIVEDLabel, CType(resources.GetObject("QTYRECEIVEDLabel.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(QTYRECEIVEDLabel, CType(resources.GetObject("QTYRECEIVEDLabel.IconPadding1"), Integer))
        QTYRECEIVEDLabel.Name = "QTYRECEIVEDLabel"
        Me.tlt_btnViewRO.SetToolTip(QTYRECEIVEDLabel, resources.GetString("QTYRECEIVEDLabel.ToolTip"))
        '
        'REPAIRLEADTIMELabel
        '
        REPAIRLEADTIMELabel.AccessibleDescription = Nothing
        REPAIRLEADTIMELabel.AccessibleName = Nothing
        resources.ApplyResources(REPAIRLEADTIMELabel, "REPAIRLEADTIMELabel")
        Me.errorProvider.SetError(REPAIRLEADTIMELabel, resources.GetString("REPAIRLEADTIMELabel.Error"))
        Me.AlertProvider.SetError(REPAIRLEADTIMELabel, resources.GetString("REPAIRLEADTIMELabel.Error1"))
        REPAIRLEADTIMELabel.Font = Nothing
        Me.errorProvider.SetIconAlignment(REPAIRLEADTIMELabel, CType(resources.GetObject("REPAIRLEADTIMELabel.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(REPAIRLEADTIMELabel, CType(resources.GetObject("REPAIRLEADTIMELabel.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(REPAIRLEADTIMELabel, CType(resources.GetObject("REPAIRLEADTIMELabel.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(REPAIRLEADTIMELabel, CType(resources.GetObject("REPAIRLEADTIMELabel.IconPadding1"), Integer))
        REPAIRLEADTIMELabel.Name = "REPAIRLEADTIMELabel"
        Me.tlt_btnViewRO.SetToolTip(REPAIRLEADTIMELabel, resources.GetString("REPAIRLEADTIMELabel.ToolTip"))
        '
        'QTYRECEIVEDTextBox
        '
        Me.QTYRECEIVEDTextBox.AccessibleDescription = Nothing
        Me.QTYRECEIVEDTextBox.AccessibleName = Nothing
        resources.ApplyResources(Me.QTYRECEIVEDTextBox, "QTYRECEIVEDTextBox")
        Me.QTYRECEIVEDTextBox.BackgroundImage = Nothing
        Me.QTYRECEIVEDTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "QTYRECEIVED", True))
        Me.errorProvider.SetError(Me.QTYRECEIVEDTextBox, resources.GetString("QTYRECEIVEDTextBox.Error"))
        Me.AlertProvider.SetError(Me.QTYRECEIVEDTextBox, resources.GetString("QTYRECEIVEDTextBox.Error1"))
        Me.QTYRECEIVEDTextBox.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.QTYRECEIVEDTextBox, CType(resources.GetObject("QTYRECEIVEDTextBox.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.QTYRECEIVEDTextBox, CType(resources.GetObject("QTYRECEIVEDTextBox.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.QTYRECEIVEDTextBox, CType(resources.GetObject("QTYRECEIVEDTextBox.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.QTYRECEIVEDTextBox, CType(resources.GetObject("QTYRECEIVEDTextBox.IconPadding1"), Integer))
        Me.QTYRECEIVEDTextBox.Name = "QTYRECEIVEDTextBox"
        Me.QTYRECEIVEDTextBox.ReadOnly = True
        Me.tlt_btnViewRO.SetToolTip(Me.QTYRECEIVEDTextBox, resources.GetString("QTYRECEIVEDTextBox.ToolTip"))
        '
        'REPAIRLEADTIMETextBox
        '
        Me.REPAIRLEADTIMETextBox.AccessibleDescription = Nothing
        Me.REPAIRLEADTIMETextBox.AccessibleName = Nothing
        resources.ApplyResources(Me.REPAIRLEADTIMETextBox, "REPAIRLEADTIMETextBox")
        Me.REPAIRLEADTIMETextBox.BackgroundImage = Nothing
        Me.REPAIRLEADTIMETextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "REPAIRLEADTIME", True))
        Me.errorProvider.SetError(Me.REPAIRLEADTIMETextBox, resources.GetString("REPAIRLEADTIMETextBox.Error"))
        Me.AlertProvider.SetError(Me.REPAIRLEADTIMETextBox, resources.GetString("REPAIRLEADTIMETextBox.Error1"))
        Me.REPAIRLEADTIMETextBox.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.REPAIRLEADTIMETextBox, CType(resources.GetObject("REPAIRLEADTIMETextBox.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.REPAIRLEADTIMETextBox, CType(resources.GetObject("REPAIRLEADTIMETextBox.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.REPAIRLEADTIMETextBox, CType(resources.GetObject("REPAIRLEADTIMETextBox.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.REPAIRLEADTIMETextBox, CType(resources.GetObject("REPAIRLEADTIMETextBox.IconPadding1"), Integer))
        Me.REPAIRLEADTIMETextBox.Name = "REPAIRLEADTIMETextBox"
        Me.tlt_btnViewRO.SetToolTip(Me.REPAIRLEADTIMETextBox, resources.GetString("REPAIRLEADTIMETextBox.ToolTip"))
        '
        'd6
        '
        Me.d6.AccessibleDescription = Nothing
        Me.d6.AccessibleName = Nothing
        resources.ApplyResources(Me.d6, "d6")
        Me.errorProvider.SetError(Me.d6, resources.GetString("d6.Error"))
        Me.AlertProvider.SetError(Me.d6, resources.GetString("d6.Error1"))
        Me.d6.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.d6, CType(resources.GetObject("d6.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.d6, CType(resources.GetObject("d6.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Me.d6, CType(resources.GetObject("d6.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Me.d6, CType(resources.GetObject("d6.IconPadding1"), Integer))
        Me.d6.Name = "d6"
        Me.tlt_btnViewRO.SetToolTip(Me.d6, resources.GetString("d6.ToolTip"))
        '
        'd5
        '
        Me.d5.AccessibleDescription = Nothing
        Me.d5.AccessibleName = Nothing
        resources.ApplyResources(Me.d5, "d5")
        Me.errorProvider.SetError(Me.d5, resources.GetString("d5.Error"))
        Me.AlertProvider.SetError(Me.d5, resources.GetString("d5.Error1"))
        Me.d5.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.d5, CType(resources.GetObject("d5.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.d5, CType(resources.GetObject("d5.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Me.d5, CType(resources.GetObject("d5.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Me.d5, CType(resources.GetObject("d5.IconPadding1"), Integer))
        Me.d5.Name = "d5"
        Me.tlt_btnViewRO.SetToolTip(Me.d5, resources.GetString("d5.ToolTip"))
        '
        'cbx_tva
        '
        Me.cbx_tva.AccessibleDescription = Nothing
        Me.cbx_tva.AccessibleName = Nothing
        resources.ApplyResources(Me.cbx_tva, "cbx_tva")
        Me.cbx_tva.BackgroundImage = Nothing
        Me.cbx_tva.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Cmd, "IDTVA", True))
        Me.cbx_tva.DataSource = Me.Bind_TVA
        Me.cbx_tva.DisplayMember = "libelle"
        Me.cbx_tva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AlertProvider.SetError(Me.cbx_tva, resources.GetString("cbx_tva.Error"))
        Me.errorProvider.SetError(Me.cbx_tva, resources.GetString("cbx_tva.Error1"))
        Me.cbx_tva.Font = Nothing
        Me.cbx_tva.FormattingEnabled = True
        Me.errorProvider.SetIconAlignment(Me.cbx_tva, CType(resources.GetObject("cbx_tva.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.cbx_tva, CType(resources.GetObject("cbx_tva.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.cbx_tva, CType(resources.GetObject("cbx_tva.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.cbx_tva, CType(resources.GetObject("cbx_tva.IconPadding1"), Integer))
        Me.cbx_tva.Name = "cbx_tva"
        Me.tlt_btnViewRO.SetToolTip(Me.cbx_tva, resources.GetString("cbx_tva.ToolTip"))
        Me.cbx_tva.ValueMember = "id"
        '
        'Bind_TVA
        '
        Me.Bind_TVA.DataMember = "TVA"
        '
        'Label9
        '
        Label9.AccessibleDescription = Nothing
        Label9.AccessibleName = Nothing
        resources.ApplyResources(Label9, "Label9")
        Me.errorProvider.SetError(Label9, resources.GetString("Label9.Error"))
        Me.AlertProvider.SetError(Label9, resources.GetString("Label9.Error1"))
        Label9.Font = Nothing
        Me.errorProvider.SetIconAlignment(Label9, CType(resources.GetObject("Label9.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Label9, CType(resources.GetObject("Label9.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Label9, CType(resources.GetObject("Label9.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Label9, CType(resources.GetObject("Label9.IconPadding1"), Integer))
        Label9.Name = "Label9"
        Me.tlt_btnViewRO.SetToolTip(Label9, resources.GetString("Label9.ToolTip"))
        '
        'lbl_Devise3
        '
        Me.lbl_Devise3.AccessibleDescription = Nothing
        Me.lbl_Devise3.AccessibleName = Nothing
        resources.ApplyResources(Me.lbl_Devise3, "lbl_Devise3")
        Me.errorProvider.SetError(Me.lbl_Devise3, resources.GetString("lbl_Devise3.Error"))
        Me.AlertProvider.SetError(Me.lbl_Devise3, resources.GetString("lbl_Devise3.Error1"))
        Me.lbl_Devise3.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.lbl_Devise3, CType(resources.GetObject("lbl_Devise3.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.lbl_Devise3, CType(resources.GetObject("lbl_Devise3.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Me.lbl_Devise3, CType(resources.GetObject("lbl_Devise3.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Me.lbl_Devise3, CType(resources.GetObject("lbl_Devise3.IconPadding1"), Integer))
        Me.lbl_Devise3.Name = "lbl_Devise3"
        Me.tlt_btnViewRO.SetToolTip(Me.lbl_Devise3, resources.GetString("lbl_Devise3.ToolTip"))
        '
        'tbx_sparesPrice
        '
        Me.tbx_sparesPrice.AccessibleDescription = Nothing
        Me.tbx_sparesPrice.AccessibleName = Nothing
        resources.ApplyResources(Me.tbx_sparesPrice, "tbx_sparesPrice")
        Me.tbx_sparesPrice.BackgroundImage = Nothing
        Me.tbx_sparesPrice.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "PRIXSPARES", True))
        Me.errorProvider.SetError(Me.tbx_sparesPrice, resources.GetString("tbx_sparesPrice.Error"))
        Me.AlertProvider.SetError(Me.tbx_sparesPrice, resources.GetString("tbx_sparesPrice.Error1"))
        Me.tbx_sparesPrice.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.tbx_sparesPrice, CType(resources.GetObject("tbx_sparesPrice.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.tbx_sparesPrice, CType(resources.GetObject("tbx_sparesPrice.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.tbx_sparesPrice, CType(resources.GetObject("tbx_sparesPrice.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.tbx_sparesPrice, CType(resources.GetObject("tbx_sparesPrice.IconPadding1"), Integer))
        Me.tbx_sparesPrice.Name = "tbx_sparesPrice"
        Me.tbx_sparesPrice.ReadOnly = True
        Me.tlt_btnViewRO.SetToolTip(Me.tbx_sparesPrice, resources.GetString("tbx_sparesPrice.ToolTip"))
        '
        'Label6
        '
        Label6.AccessibleDescription = Nothing
        Label6.AccessibleName = Nothing
        resources.ApplyResources(Label6, "Label6")
        Me.errorProvider.SetError(Label6, resources.GetString("Label6.Error"))
        Me.AlertProvider.SetError(Label6, resources.GetString("Label6.Error1"))
        Label6.Font = Nothing
        Me.AlertProvider.SetIconAlignment(Label6, CType(resources.GetObject("Label6.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconAlignment(Label6, CType(resources.GetObject("Label6.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Label6, CType(resources.GetObject("Label6.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Label6, CType(resources.GetObject("Label6.IconPadding1"), Integer))
        Label6.Name = "Label6"
        Me.tlt_btnViewRO.SetToolTip(Label6, resources.GetString("Label6.ToolTip"))
        '
        'Label8
        '
        Label8.AccessibleDescription = Nothing
        Label8.AccessibleName = Nothing
        resources.ApplyResources(Label8, "Label8")
        Me.errorProvider.SetError(Label8, resources.GetString("Label8.Error"))
        Me.AlertProvider.SetError(Label8, resources.GetString("Label8.Error1"))
        Label8.Font = Nothing
        Me.errorProvider.SetIconAlignment(Label8, CType(resources.GetObject("Label8.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Label8, CType(resources.GetObject("Label8.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Label8, CType(resources.GetObject("Label8.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Label8, CType(resources.GetObject("Label8.IconPadding1"), Integer))
        Label8.Name = "Label8"
        Me.tlt_btnViewRO.SetToolTip(Label8, resources.GetString("Label8.ToolTip"))
        '
        'tbx_Tva
        '
        Me.tbx_Tva.AccessibleDescription = Nothing
        Me.tbx_Tva.AccessibleName = Nothing
        resources.ApplyResources(Me.tbx_Tva, "tbx_Tva")
        Me.tbx_Tva.BackgroundImage = Nothing
        Me.tbx_Tva.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Calcul, "TVA", True))
        Me.errorProvider.SetError(Me.tbx_Tva, resources.GetString("tbx_Tva.Error"))
        Me.AlertProvider.SetError(Me.tbx_Tva, resources.GetString("tbx_Tva.Error1"))
        Me.tbx_Tva.Font = Nothing
        Me.AlertProvider.SetIconAlignment(Me.tbx_Tva, CType(resources.GetObject("tbx_Tva.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconAlignment(Me.tbx_Tva, CType(resources.GetObject("tbx_Tva.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.tbx_Tva, CType(resources.GetObject("tbx_Tva.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.tbx_Tva, CType(resources.GetObject("tbx_Tva.IconPadding1"), Integer))
        Me.tbx_Tva.Name = "tbx_Tva"
        Me.tbx_Tva.ReadOnly = True
        Me.tlt_btnViewRO.SetToolTip(Me.tbx_Tva, resources.GetString("tbx_Tva.ToolTip"))
        '
        'Bind_Calcul
        '
        Me.Bind_Calcul.DataSource = GetType(CCalculPrix)
        '
        'tbx_laborPrice
        '
        Me.tbx_laborPrice.AccessibleDescription = Nothing
        Me.tbx_laborPrice.AccessibleName = Nothing
        resources.ApplyResources(Me.tbx_laborPrice, "tbx_laborPrice")
        Me.tbx_laborPrice.BackgroundImage = Nothing
        Me.tbx_laborPrice.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "PRIXLABOR", True))
        Me.errorProvider.SetError(Me.tbx_laborPrice, resources.GetString("tbx_laborPrice.Error"))
        Me.AlertProvider.SetError(Me.tbx_laborPrice, resources.GetString("tbx_laborPrice.Error1"))
        Me.tbx_laborPrice.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.tbx_laborPrice, CType(resources.GetObject("tbx_laborPrice.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.tbx_laborPrice, CType(resources.GetObject("tbx_laborPrice.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.tbx_laborPrice, CType(resources.GetObject("tbx_laborPrice.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.tbx_laborPrice, CType(resources.GetObject("tbx_laborPrice.IconPadding1"), Integer))
        Me.tbx_laborPrice.Name = "tbx_laborPrice"
        Me.tbx_laborPrice.ReadOnly = True
        Me.tlt_btnViewRO.SetToolTip(Me.tbx_laborPrice, resources.GetString("tbx_laborPrice.ToolTip"))
        '
        'lbl_Devise2
        '
        Me.lbl_Devise2.AccessibleDescription = Nothing
        Me.lbl_Devise2.AccessibleName = Nothing
        resources.ApplyResources(Me.lbl_Devise2, "lbl_Devise2")
        Me.errorProvider.SetError(Me.lbl_Devise2, resources.GetString("lbl_Devise2.Error"))
        Me.AlertProvider.SetError(Me.lbl_Devise2, resources.GetString("lbl_Devise2.Error1"))
        Me.lbl_Devise2.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.lbl_Devise2, CType(resources.GetObject("lbl_Devise2.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.lbl_Devise2, CType(resources.GetObject("lbl_Devise2.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Me.lbl_Devise2, CType(resources.GetObject("lbl_Devise2.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Me.lbl_Devise2, CType(resources.GetObject("lbl_Devise2.IconPadding1"), Integer))
        Me.lbl_Devise2.Name = "lbl_Devise2"
        Me.tlt_btnViewRO.SetToolTip(Me.lbl_Devise2, resources.GetString("lbl_Devise2.ToolTip"))
        '
        'lbl_percent
        '
        Me.lbl_percent.AccessibleDescription = Nothing
        Me.lbl_percent.AccessibleName = Nothing
        resources.ApplyResources(Me.lbl_percent, "lbl_percent")
        Me.errorProvider.SetError(Me.lbl_percent, resources.GetString("lbl_percent.Error"))
        Me.AlertProvider.SetError(Me.lbl_percent, resources.GetString("lbl_percent.Error1"))
        Me.lbl_percent.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.lbl_percent, CType(resources.GetObject("lbl_percent.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.lbl_percent, CType(resources.GetObject("lbl_percent.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Me.lbl_percent, CType(resources.GetObject("lbl_percent.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Me.lbl_percent, CType(resources.GetObject("lbl_percent.IconPadding1"), Integer))
        Me.lbl_percent.Name = "lbl_percent"
        Me.tlt_btnViewRO.SetToolTip(Me.lbl_percent, resources.GetString("lbl_percent.ToolTip"))
        '
        'Label2
        '
        Label2.AccessibleDescription = Nothing
        Label2.AccessibleName = Nothing
        resources.ApplyResources(Label2, "Label2")
        Me.errorProvider.SetError(Label2, resources.GetString("Label2.Error"))
        Me.AlertProvider.SetError(Label2, resources.GetString("Label2.Error1"))
        Label2.Font = Nothing
        Me.errorProvider.SetIconAlignment(Label2, CType(resources.GetObject("Label2.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Label2, CType(resources.GetObject("Label2.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Label2, CType(resources.GetObject("Label2.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Label2, CType(resources.GetObject("Label2.IconPadding1"), Integer))
        Label2.Name = "Label2"
        Me.tlt_btnViewRO.SetToolTip(Label2, resources.GetString("Label2.ToolTip"))
        '
        'tbx_frais
        '
        Me.tbx_frais.AccessibleDescription = Nothing
        Me.tbx_frais.AccessibleName = Nothing
        resources.ApplyResources(Me.tbx_frais, "tbx_frais")
        Me.tbx_frais.BackgroundImage = Nothing
        Me.tbx_frais.Cursor = System.Windows.Forms.Cursors.Default
        Me.errorProvider.SetError(Me.tbx_frais, resources.GetString("tbx_frais.Error"))
        Me.AlertProvider.SetError(Me.tbx_frais, resources.GetString("tbx_frais.Error1"))
        Me.tbx_frais.Font = Nothing
        Me.tbx_frais.FraisManager = Nothing
        Me.errorProvider.SetIconAlignment(Me.tbx_frais, CType(resources.GetObject("tbx_frais.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.tbx_frais, CType(resources.GetObject("tbx_frais.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Me.tbx_frais, CType(resources.GetObject("tbx_frais.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Me.tbx_frais, CType(resources.GetObject("tbx_frais.IconPadding1"), Integer))
        Me.tbx_frais.Name = "tbx_frais"
        Me.tbx_frais.ReadOnly = True
        Me.tlt_btnViewRO.SetToolTip(Me.tbx_frais, resources.GetString("tbx_frais.ToolTip"))
        '
        'lbl_Devise1
        '
        Me.lbl_Devise1.AccessibleDescription = Nothing
        Me.lbl_Devise1.AccessibleName = Nothing
        resources.ApplyResources(Me.lbl_Devise1, "lbl_Devise1")
        Me.errorProvider.SetError(Me.lbl_Devise1, resources.GetString("lbl_Devise1.Error"))
        Me.AlertProvider.SetError(Me.lbl_Devise1, resources.GetString("lbl_Devise1.Error1"))
        Me.lbl_Devise1.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.lbl_Devise1, CType(resources.GetObject("lbl_Devise1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.lbl_Devise1, CType(resources.GetObject("lbl_Devise1.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Me.lbl_Devise1, CType(resources.GetObject("lbl_Devise1.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Me.lbl_Devise1, CType(resources.GetObject("lbl_Devise1.IconPadding1"), Integer))
        Me.lbl_Devise1.Name = "lbl_Devise1"
        Me.tlt_btnViewRO.SetToolTip(Me.lbl_Devise1, resources.GetString("lbl_Devise1.ToolTip"))
        '
        'Label5
        '
        Label5.AccessibleDescription = Nothing
        Label5.AccessibleName = Nothing
        resources.ApplyResources(Label5, "Label5")
        Me.errorProvider.SetError(Label5, resources.GetString("Label5.Error"))
        Me.AlertProvider.SetError(Label5, resources.GetString("Label5.Error1"))
        Label5.Font = Nothing
        Me.errorProvider.SetIconAlignment(Label5, CType(resources.GetObject("Label5.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Label5, CType(resources.GetObject("Label5.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Label5, CType(resources.GetObject("Label5.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Label5, CType(resources.GetObject("Label5.IconPadding1"), Integer))
        Label5.Name = "Label5"
        Me.tlt_btnViewRO.SetToolTip(Label5, resources.GetString("Label5.ToolTip"))
        '
        'tbx_Total
        '
        Me.tbx_Total.AccessibleDescription = Nothing
        Me.tbx_Total.AccessibleName = Nothing
        resources.ApplyResources(Me.tbx_Total, "tbx_Total")
        Me.tbx_Total.BackgroundImage = Nothing
        Me.tbx_Total.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Calcul, "TotalHT", True))
        Me.errorProvider.SetError(Me.tbx_Total, resources.GetString("tbx_Total.Error"))
        Me.AlertProvider.SetError(Me.tbx_Total, resources.GetString("tbx_Total.Error1"))
        Me.tbx_Total.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.tbx_Total, CType(resources.GetObject("tbx_Total.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.tbx_Total, CType(resources.GetObject("tbx_Total.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.tbx_Total, CType(resources.GetObject("tbx_Total.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.tbx_Total, CType(resources.GetObject("tbx_Total.IconPadding1"), Integer))
        Me.tbx_Total.Name = "tbx_Total"
        Me.tbx_Total.ReadOnly = True
        Me.tlt_btnViewRO.SetToolTip(Me.tbx_Total, resources.GetString("tbx_Total.ToolTip"))
        '
        'Label3
        '
        Label3.AccessibleDescription = Nothing
        Label3.AccessibleName = Nothing
        resources.ApplyResources(Label3, "Label3")
        Me.errorProvider.SetError(Label3, resources.GetString("Label3.Error"))
        Me.AlertProvider.SetError(Label3, resources.GetString("Label3.Error1"))
        Label3.Font = Nothing
        Me.errorProvider.SetIconAlignment(Label3, CType(resources.GetObject("Label3.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Label3, CType(resources.GetObject("Label3.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Label3, CType(resources.GetObject("Label3.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Label3, CType(resources.GetObject("Label3.IconPadding1"), Integer))
        Label3.Name = "Label3"
        Me.tlt_btnViewRO.SetToolTip(Label3, resources.GetString("Label3.ToolTip"))
        '
        'btn_miscCosts
        '
        Me.btn_miscCosts.AccessibleDescription = Nothing
        Me.btn_miscCosts.AccessibleName = Nothing
        resources.ApplyResources(Me.btn_miscCosts, "btn_miscCosts")
        Me.btn_miscCosts.BackgroundImage = Nothing
        Me.errorProvider.SetError(Me.btn_miscCosts, resources.GetString("btn_miscCosts.Error"))
        Me.AlertProvider.SetError(Me.btn_miscCosts, resources.GetString("btn_miscCosts.Error1"))
        Me.btn_miscCosts.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.btn_miscCosts, CType(resources.GetObject("btn_miscCosts.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.btn_miscCosts, CType(resources.GetObject("btn_miscCosts.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.btn_miscCosts, CType(resources.GetObject("btn_miscCosts.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.btn_miscCosts, CType(resources.GetObject("btn_miscCosts.IconPadding1"), Integer))
        Me.btn_miscCosts.Name = "btn_miscCosts"
        Me.tlt_btnViewRO.SetToolTip(Me.btn_miscCosts, resources.GetString("btn_miscCosts.ToolTip"))
        Me.btn_miscCosts.UseVisualStyleBackColor = True
        '
        'tbx_TotalTva
        '
        Me.tbx_TotalTva.AccessibleDescription = Nothing
        Me.tbx_TotalTva.AccessibleName = Nothing
        resources.ApplyResources(Me.tbx_TotalTva, "tbx_TotalTva")
        Me.tbx_TotalTva.BackgroundImage = Nothing
        Me.tbx_TotalTva.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Calcul, "TotalTTC", True))
        Me.errorProvider.SetError(Me.tbx_TotalTva, resources.GetString("tbx_TotalTva.Error"))
        Me.AlertProvider.SetError(Me.tbx_TotalTva, resources.GetString("tbx_TotalTva.Error1"))
        Me.tbx_TotalTva.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.tbx_TotalTva, CType(resources.GetObject("tbx_TotalTva.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.tbx_TotalTva, CType(resources.GetObject("tbx_TotalTva.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.tbx_TotalTva, CType(resources.GetObject("tbx_TotalTva.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.tbx_TotalTva, CType(resources.GetObject("tbx_TotalTva.IconPadding1"), Integer))
        Me.tbx_TotalTva.Name = "tbx_TotalTva"
        Me.tbx_TotalTva.ReadOnly = True
        Me.tlt_btnViewRO.SetToolTip(Me.tbx_TotalTva, resources.GetString("tbx_TotalTva.ToolTip"))
        '
        'lbl_devise4
        '
        Me.lbl_devise4.AccessibleDescription = Nothing
        Me.lbl_devise4.AccessibleName = Nothing
        resources.ApplyResources(Me.lbl_devise4, "lbl_devise4")
        Me.errorProvider.SetError(Me.lbl_devise4, resources.GetString("lbl_devise4.Error"))
        Me.AlertProvider.SetError(Me.lbl_devise4, resources.GetString("lbl_devise4.Error1"))
        Me.lbl_devise4.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.lbl_devise4, CType(resources.GetObject("lbl_devise4.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.lbl_devise4, CType(resources.GetObject("lbl_devise4.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Me.lbl_devise4, CType(resources.GetObject("lbl_devise4.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Me.lbl_devise4, CType(resources.GetObject("lbl_devise4.IconPadding1"), Integer))
        Me.lbl_devise4.Name = "lbl_devise4"
        Me.tlt_btnViewRO.SetToolTip(Me.lbl_devise4, resources.GetString("lbl_devise4.ToolTip"))
        '
        'tbx_markup
        '
        Me.tbx_markup.AccessibleDescription = Nothing
        Me.tbx_markup.AccessibleName = Nothing
        resources.ApplyResources(Me.tbx_markup, "tbx_markup")
        Me.tbx_markup.BackgroundImage = Nothing
        Me.tbx_markup.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Calcul, "Marge", True))
        Me.errorProvider.SetError(Me.tbx_markup, resources.GetString("tbx_markup.Error"))
        Me.AlertProvider.SetError(Me.tbx_markup, resources.GetString("tbx_markup.Error1"))
        Me.tbx_markup.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.tbx_markup, CType(resources.GetObject("tbx_markup.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.tbx_markup, CType(resources.GetObject("tbx_markup.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Me.tbx_markup, CType(resources.GetObject("tbx_markup.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Me.tbx_markup, CType(resources.GetObject("tbx_markup.IconPadding1"), Integer))
        Me.tbx_markup.Name = "tbx_markup"
        Me.tlt_btnViewRO.SetToolTip(Me.tbx_markup, resources.GetString("tbx_markup.ToolTip"))
        '
        'Panel2
        '
        Me.Panel2.AccessibleDescription = Nothing
        Me.Panel2.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.BackColor = System.Drawing.Color.Gray
        Me.Panel2.BackgroundImage = Nothing
        Me.AlertProvider.SetError(Me.Panel2, resources.GetString("Panel2.Error"))
        Me.errorProvider.SetError(Me.Panel2, resources.GetString("Panel2.Error1"))
        Me.Panel2.Font = Nothing
        Me.Panel2.ForeColor = System.Drawing.Color.Transparent
        Me.errorProvider.SetIconAlignment(Me.Panel2, CType(resources.GetObject("Panel2.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.Panel2, CType(resources.GetObject("Panel2.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.Panel2, CType(resources.GetObject("Panel2.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.Panel2, CType(resources.GetObject("Panel2.IconPadding1"), Integer))
        Me.Panel2.Name = "Panel2"
        Me.tlt_btnViewRO.SetToolTip(Me.Panel2, resources.GetString("Panel2.ToolTip"))
        '
        'EXCHANGERATEDATEDateTimePicker
        '
        Me.EXCHANGERATEDATEDateTimePicker.AccessibleDescription = Nothing
        Me.EXCHANGERATEDATEDateTimePicker.AccessibleName = Nothing
        resources.ApplyResources(Me.EXCHANGERATEDATEDateTimePicker, "EXCHANGERATEDATEDateTimePicker")
        Me.EXCHANGERATEDATEDateTimePicker.BackgroundImage = Nothing
        Me.EXCHANGERATEDATEDateTimePicker.CalendarFont = Nothing
        Me.EXCHANGERATEDATEDateTimePicker.CustomFormat = Nothing
        Me.EXCHANGERATEDATEDateTimePicker.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.Bind_Line, "EXCHANGERATEDATE", True))
        Me.errorProvider.SetError(Me.EXCHANGERATEDATEDateTimePicker, resources.GetString("EXCHANGERATEDATEDateTimePicker.Error"))
        Me.AlertProvider.SetError(Me.EXCHANGERATEDATEDateTimePicker, resources.GetString("EXCHANGERATEDATEDateTimePicker.Error1"))
        Me.EXCHANGERATEDATEDateTimePicker.Font = Nothing
        Me.EXCHANGERATEDATEDateTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.errorProvider.SetIconAlignment(Me.EXCHANGERATEDATEDateTimePicker, CType(resources.GetObject("EXCHANGERATEDATEDateTimePicker.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.EXCHANGERATEDATEDateTimePicker, CType(resources.GetObject("EXCHANGERATEDATEDateTimePicker.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Me.EXCHANGERATEDATEDateTimePicker, CType(resources.GetObject("EXCHANGERATEDATEDateTimePicker.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Me.EXCHANGERATEDATEDateTimePicker, CType(resources.GetObject("EXCHANGERATEDATEDateTimePicker.IconPadding1"), Integer))
        Me.EXCHANGERATEDATEDateTimePicker.Name = "EXCHANGERATEDATEDateTimePicker"
        Me.tlt_btnViewRO.SetToolTip(Me.EXCHANGERATEDATEDateTimePicker, resources.GetString("EXCHANGERATEDATEDateTimePicker.ToolTip"))
        '
        'COMMENTAIRETextBox
        '
        Me.COMMENTAIRETextBox.AccessibleDescription = Nothing
        Me.COMMENTAIRETextBox.AccessibleName = Nothing
        resources.ApplyResources(Me.COMMENTAIRETextBox, "COMMENTAIRETextBox")
        Me.COMMENTAIRETextBox.BackgroundImage = Nothing
        Me.COMMENTAIRETextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "COMMENTAIRE", True))
        Me.errorProvider.SetError(Me.COMMENTAIRETextBox, resources.GetString("COMMENTAIRETextBox.Error"))
        Me.AlertProvider.SetError(Me.COMMENTAIRETextBox, resources.GetString("COMMENTAIRETextBox.Error1"))
        Me.COMMENTAIRETextBox.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.COMMENTAIRETextBox, CType(resources.GetObject("COMMENTAIRETextBox.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.COMMENTAIRETextBox, CType(resources.GetObject("COMMENTAIRETextBox.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.COMMENTAIRETextBox, CType(resources.GetObject("COMMENTAIRETextBox.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.COMMENTAIRETextBox, CType(resources.GetObject("COMMENTAIRETextBox.IconPadding1"), Integer))
        Me.COMMENTAIRETextBox.Name = "COMMENTAIRETextBox"
        Me.tlt_btnViewRO.SetToolTip(Me.COMMENTAIRETextBox, resources.GetString("COMMENTAIRETextBox.ToolTip"))
        '
        'EXCHANGERATEDATELabel
        '
        EXCHANGERATEDATELabel.AccessibleDescription = Nothing
        EXCHANGERATEDATELabel.AccessibleName = Nothing
        resources.ApplyResources(EXCHANGERATEDATELabel, "EXCHANGERATEDATELabel")
        Me.errorProvider.SetError(EXCHANGERATEDATELabel, resources.GetString("EXCHANGERATEDATELabel.Error"))
        Me.AlertProvider.SetError(EXCHANGERATEDATELabel, resources.GetString("EXCHANGERATEDATELabel.Error1"))
        EXCHANGERATEDATELabel.Font = Nothing
        Me.errorProvider.SetIconAlignment(EXCHANGERATEDATELabel, CType(resources.GetObject("EXCHANGERATEDATELabel.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(EXCHANGERATEDATELabel, CType(resources.GetObject("EXCHANGERATEDATELabel.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(EXCHANGERATEDATELabel, CType(resources.GetObject("EXCHANGERATEDATELabel.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(EXCHANGERATEDATELabel, CType(resources.GetObject("EXCHANGERATEDATELabel.IconPadding1"), Integer))
        EXCHANGERATEDATELabel.Name = "EXCHANGERATEDATELabel"
        Me.tlt_btnViewRO.SetToolTip(EXCHANGERATEDATELabel, resources.GetString("EXCHANGERATEDATELabel.ToolTip"))
        '
        'PRIXUNITVLabel
        '
        PRIXUNITVLabel.AccessibleDescription = Nothing
        PRIXUNITVLabel.AccessibleName = Nothing
        resources.ApplyResources(PRIXUNITVLabel, "PRIXUNITVLabel")
        Me.errorProvider.SetError(PRIXUNITVLabel, resources.GetString("PRIXUNITVLabel.Error"))
        Me.AlertProvider.SetError(PRIXUNITVLabel, resources.GetString("PRIXUNITVLabel.Error1"))
        PRIXUNITVLabel.Font = Nothing
        Me.errorProvider.SetIconAlignment(PRIXUNITVLabel, CType(resources.GetObject("PRIXUNITVLabel.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(PRIXUNITVLabel, CType(resources.GetObject("PRIXUNITVLabel.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(PRIXUNITVLabel, CType(resources.GetObject("PRIXUNITVLabel.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(PRIXUNITVLabel, CType(resources.GetObject("PRIXUNITVLabel.IconPadding1"), Integer))
        PRIXUNITVLabel.Name = "PRIXUNITVLabel"
        Me.tlt_btnViewRO.SetToolTip(PRIXUNITVLabel, resources.GetString("PRIXUNITVLabel.ToolTip"))
        '
        'PRIXUNITVTextBox
        '
        Me.PRIXUNITVTextBox.AccessibleDescription = Nothing
        Me.PRIXUNITVTextBox.AccessibleName = Nothing
        resources.ApplyResources(Me.PRIXUNITVTextBox, "PRIXUNITVTextBox")
        Me.PRIXUNITVTextBox.BackgroundImage = Nothing
        Me.PRIXUNITVTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "PRIXUNITV", True))
        Me.errorProvider.SetError(Me.PRIXUNITVTextBox, resources.GetString("PRIXUNITVTextBox.Error"))
        Me.AlertProvider.SetError(Me.PRIXUNITVTextBox, resources.GetString("PRIXUNITVTextBox.Error1"))
        Me.PRIXUNITVTextBox.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.PRIXUNITVTextBox, CType(resources.GetObject("PRIXUNITVTextBox.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.PRIXUNITVTextBox, CType(resources.GetObject("PRIXUNITVTextBox.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.PRIXUNITVTextBox, CType(resources.GetObject("PRIXUNITVTextBox.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.PRIXUNITVTextBox, CType(resources.GetObject("PRIXUNITVTextBox.IconPadding1"), Integer))
        Me.PRIXUNITVTextBox.Name = "PRIXUNITVTextBox"
        Me.tlt_btnViewRO.SetToolTip(Me.PRIXUNITVTextBox, resources.GetString("PRIXUNITVTextBox.ToolTip"))
        '
        'PRIXUNITALabel
        '
        PRIXUNITALabel.AccessibleDescription = Nothing
        PRIXUNITALabel.AccessibleName = Nothing
        resources.ApplyResources(PRIXUNITALabel, "PRIXUNITALabel")
        Me.errorProvider.SetError(PRIXUNITALabel, resources.GetString("PRIXUNITALabel.Error"))
        Me.AlertProvider.SetError(PRIXUNITALabel, resources.GetString("PRIXUNITALabel.Error1"))
        PRIXUNITALabel.Font = Nothing
        Me.AlertProvider.SetIconAlignment(PRIXUNITALabel, CType(resources.GetObject("PRIXUNITALabel.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconAlignment(PRIXUNITALabel, CType(resources.GetObject("PRIXUNITALabel.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(PRIXUNITALabel, CType(resources.GetObject("PRIXUNITALabel.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(PRIXUNITALabel, CType(resources.GetObject("PRIXUNITALabel.IconPadding1"), Integer))
        PRIXUNITALabel.Name = "PRIXUNITALabel"
        Me.tlt_btnViewRO.SetToolTip(PRIXUNITALabel, resources.GetString("PRIXUNITALabel.ToolTip"))
        '
        'PRIXUNITATextBox
        '
        Me.PRIXUNITATextBox.AccessibleDescription = Nothing
        Me.PRIXUNITATextBox.AccessibleName = Nothing
        resources.ApplyResources(Me.PRIXUNITATextBox, "PRIXUNITATextBox")
        Me.PRIXUNITATextBox.BackgroundImage = Nothing
        Me.PRIXUNITATextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Line, "PRIXUNITA", True))
        Me.errorProvider.SetError(Me.PRIXUNITATextBox, resources.GetString("PRIXUNITATextBox.Error"))
        Me.AlertProvider.SetError(Me.PRIXUNITATextBox, resources.GetString("PRIXUNITATextBox.Error1"))
        Me.PRIXUNITATextBox.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.PRIXUNITATextBox, CType(resources.GetObject("PRIXUNITATextBox.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.PRIXUNITATextBox, CType(resources.GetObject("PRIXUNITATextBox.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.PRIXUNITATextBox, CType(resources.GetObject("PRIXUNITATextBox.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.PRIXUNITATextBox, CType(resources.GetObject("PRIXUNITATextBox.IconPadding1"), Integer))
        Me.PRIXUNITATextBox.Name = "PRIXUNITATextBox"
        Me.PRIXUNITATextBox.ReadOnly = True
        Me.tlt_btnViewRO.SetToolTip(Me.PRIXUNITATextBox, resources.GetString("PRIXUNITATextBox.ToolTip"))
        '
        'IDDEVISEVComboBox
        '
        Me.IDDEVISEVComboBox.AccessibleDescription = Nothing
        Me.IDDEVISEVComboBox.AccessibleName = Nothing
        resources.ApplyResources(Me.IDDEVISEVComboBox, "IDDEVISEVComboBox")
        Me.IDDEVISEVComboBox.BackgroundImage = Nothing
        Me.IDDEVISEVComboBox.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Line, "IDDEVISEV", True))
        Me.IDDEVISEVComboBox.DataSource = Me.Bind_DeviseV
        Me.IDDEVISEVComboBox.DisplayMember = "libelle"
        Me.IDDEVISEVComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AlertProvider.SetError(Me.IDDEVISEVComboBox, resources.GetString("IDDEVISEVComboBox.Error"))
        Me.errorProvider.SetError(Me.IDDEVISEVComboBox, resources.GetString("IDDEVISEVComboBox.Error1"))
        Me.IDDEVISEVComboBox.Font = Nothing
        Me.IDDEVISEVComboBox.FormattingEnabled = True
        Me.errorProvider.SetIconAlignment(Me.IDDEVISEVComboBox, CType(resources.GetObject("IDDEVISEVComboBox.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.IDDEVISEVComboBox, CType(resources.GetObject("IDDEVISEVComboBox.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.IDDEVISEVComboBox, CType(resources.GetObject("IDDEVISEVComboBox.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.IDDEVISEVComboBox, CType(resources.GetObject("IDDEVISEVComboBox.IconPadding1"), Integer))
        Me.IDDEVISEVComboBox.Name = "IDDEVISEVComboBox"
        Me.tlt_btnViewRO.SetToolTip(Me.IDDEVISEVComboBox, resources.GetString("IDDEVISEVComboBox.ToolTip"))
        Me.IDDEVISEVComboBox.ValueMember = "id"
        '
        'Bind_DeviseV
        '
        Me.Bind_DeviseV.DataMember = "Devises"
        '
        'MISCCOSTSLabel
        '
        MISCCOSTSLabel.AccessibleDescription = Nothing
        MISCCOSTSLabel.AccessibleName = Nothing
        resources.ApplyResources(MISCCOSTSLabel, "MISCCOSTSLabel")
        Me.errorProvider.SetError(MISCCOSTSLabel, resources.GetString("MISCCOSTSLabel.Error"))
        Me.AlertProvider.SetError(MISCCOSTSLabel, resources.GetString("MISCCOSTSLabel.Error1"))
        MISCCOSTSLabel.Font = Nothing
        Me.errorProvider.SetIconAlignment(MISCCOSTSLabel, CType(resources.GetObject("MISCCOSTSLabel.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(MISCCOSTSLabel, CType(resources.GetObject("MISCCOSTSLabel.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(MISCCOSTSLabel, CType(resources.GetObject("MISCCOSTSLabel.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(MISCCOSTSLabel, CType(resources.GetObject("MISCCOSTSLabel.IconPadding1"), Integer))
        MISCCOSTSLabel.Name = "MISCCOSTSLabel"
        Me.tlt_btnViewRO.SetToolTip(MISCCOSTSLabel, resources.GetString("MISCCOSTSLabel.ToolTip"))
        '
        'IDDEVISEAComboBox
        '
        Me.IDDEVISEAComboBox.AccessibleDescription = Nothing
        Me.IDDEVISEAComboBox.AccessibleName = Nothing
        resources.ApplyResources(Me.IDDEVISEAComboBox, "IDDEVISEAComboBox")
        Me.IDDEVISEAComboBox.BackgroundImage = Nothing
        Me.IDDEVISEAComboBox.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Line, "IDDEVISEA", True))
        Me.IDDEVISEAComboBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_DevisesA, "libelle", True))
        Me.IDDEVISEAComboBox.DataSource = Me.Bind_DevisesA
        Me.IDDEVISEAComboBox.DisplayMember = "libelle"
        Me.IDDEVISEAComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AlertProvider.SetError(Me.IDDEVISEAComboBox, resources.GetString("IDDEVISEAComboBox.Error"))
        Me.errorProvider.SetError(Me.IDDEVISEAComboBox, resources.GetString("IDDEVISEAComboBox.Error1"))
        Me.IDDEVISEAComboBox.Font = Nothing
        Me.IDDEVISEAComboBox.FormattingEnabled = True
        Me.errorProvider.SetIconAlignment(Me.IDDEVISEAComboBox, CType(resources.GetObject("IDDEVISEAComboBox.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.IDDEVISEAComboBox, CType(resources.GetObject("IDDEVISEAComboBox.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.IDDEVISEAComboBox, CType(resources.GetObject("IDDEVISEAComboBox.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.IDDEVISEAComboBox, CType(resources.GetObject("IDDEVISEAComboBox.IconPadding1"), Integer))
        Me.IDDEVISEAComboBox.Name = "IDDEVISEAComboBox"
        Me.tlt_btnViewRO.SetToolTip(Me.IDDEVISEAComboBox, resources.GetString("IDDEVISEAComboBox.ToolTip"))
        Me.IDDEVISEAComboBox.ValueMember = "id"
        '
        'Bind_DevisesA
        '
        Me.Bind_DevisesA.DataMember = "Devises"
        '
        'COMMENTAIRELabel
        '
        COMMENTAIRELabel.AccessibleDescription = Nothing
        COMMENTAIRELabel.AccessibleName = Nothing
        resources.ApplyResources(COMMENTAIRELabel, "COMMENTAIRELabel")
        Me.errorProvider.SetError(COMMENTAIRELabel, resources.GetString("COMMENTAIRELabel.Error"))
        Me.AlertProvider.SetError(COMMENTAIRELabel, resources.GetString("COMMENTAIRELabel.Error1"))
        COMMENTAIRELabel.Font = Nothing
        Me.errorProvider.SetIconAlignment(COMMENTAIRELabel, CType(resources.GetObject("COMMENTAIRELabel.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(COMMENTAIRELabel, CType(resources.GetObject("COMMENTAIRELabel.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(COMMENTAIRELabel, CType(resources.GetObject("COMMENTAIRELabel.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(COMMENTAIRELabel, CType(resources.GetObject("COMMENTAIRELabel.IconPadding1"), Integer))
        COMMENTAIRELabel.Name = "COMMENTAIRELabel"
        Me.tlt_btnViewRO.SetToolTip(COMMENTAIRELabel, resources.GetString("COMMENTAIRELabel.ToolTip"))
        '
        'SplitContainer1
        '
        Me.SplitContainer1.AccessibleDescription = Nothing
        Me.SplitContainer1.AccessibleName = Nothing
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.BackgroundImage = Nothing
        Me.AlertProvider.SetError(Me.SplitContainer1, resources.GetString("SplitContainer1.Error"))
        Me.errorProvider.SetError(Me.SplitContainer1, resources.GetString("SplitContainer1.Error1"))
        Me.SplitContainer1.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.SplitContainer1, CType(resources.GetObject("SplitContainer1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.SplitContainer1, CType(resources.GetObject("SplitContainer1.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.SplitContainer1, CType(resources.GetObject("SplitContainer1.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.SplitContainer1, CType(resources.GetObject("SplitContainer1.IconPadding1"), Integer))
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.AccessibleDescription = Nothing
        Me.SplitContainer1.Panel1.AccessibleName = Nothing
        resources.ApplyResources(Me.SplitContainer1.Panel1, "SplitContainer1.Panel1")
        Me.SplitContainer1.Panel1.BackgroundImage = Nothing
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        Me.AlertProvider.SetError(Me.SplitContainer1.Panel1, resources.GetString("SplitContainer1.Panel1.Error"))
        Me.errorProvider.SetError(Me.SplitContainer1.Panel1, resources.GetString("SplitContainer1.Panel1.Error1"))
        Me.SplitContainer1.Panel1.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.SplitContainer1.Panel1, CType(resources.GetObject("SplitContainer1.Panel1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.SplitContainer1.Panel1, CType(resources.GetObject("SplitContainer1.Panel1.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.SplitContainer1.Panel1, CType(resources.GetObject("SplitContainer1.Panel1.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.SplitContainer1.Panel1, CType(resources.GetObject("SplitContainer1.Panel1.IconPadding1"), Integer))
        Me.tlt_btnViewRO.SetToolTip(Me.SplitContainer1.Panel1, resources.GetString("SplitContainer1.Panel1.ToolTip"))
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.AccessibleDescription = Nothing
        Me.SplitContainer1.Panel2.AccessibleName = Nothing
        resources.ApplyResources(Me.SplitContainer1.Panel2, "SplitContainer1.Panel2")
        Me.SplitContainer1.Panel2.BackgroundImage = Nothing
        Me.SplitContainer1.Panel2.Controls.Add(Me.tab_CartoucheBas)
        Me.AlertProvider.SetError(Me.SplitContainer1.Panel2, resources.GetString("SplitContainer1.Panel2.Error"))
        Me.errorProvider.SetError(Me.SplitContainer1.Panel2, resources.GetString("SplitContainer1.Panel2.Error1"))
        Me.SplitContainer1.Panel2.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.SplitContainer1.Panel2, CType(resources.GetObject("SplitContainer1.Panel2.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.SplitContainer1.Panel2, CType(resources.GetObject("SplitContainer1.Panel2.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.SplitContainer1.Panel2, CType(resources.GetObject("SplitContainer1.Panel2.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.SplitContainer1.Panel2, CType(resources.GetObject("SplitContainer1.Panel2.IconPadding1"), Integer))
        Me.tlt_btnViewRO.SetToolTip(Me.SplitContainer1.Panel2, resources.GetString("SplitContainer1.Panel2.ToolTip"))
        Me.tlt_btnViewRO.SetToolTip(Me.SplitContainer1, resources.GetString("SplitContainer1.ToolTip"))
        '
        'Panel1
        '
        Me.Panel1.AccessibleDescription = Nothing
        Me.Panel1.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.Panel1.BackgroundImage = Nothing
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.SplitContainer2)
        Me.AlertProvider.SetError(Me.Panel1, resources.GetString("Panel1.Error"))
        Me.errorProvider.SetError(Me.Panel1, resources.GetString("Panel1.Error1"))
        Me.Panel1.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.Panel1, CType(resources.GetObject("Panel1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.Panel1, CType(resources.GetObject("Panel1.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.Panel1, CType(resources.GetObject("Panel1.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.Panel1, CType(resources.GetObject("Panel1.IconPadding1"), Integer))
        Me.Panel1.Name = "Panel1"
        Me.tlt_btnViewRO.SetToolTip(Me.Panel1, resources.GetString("Panel1.ToolTip"))
        '
        'tab_CartoucheBas
        '
        Me.tab_CartoucheBas.AccessibleDescription = Nothing
        Me.tab_CartoucheBas.AccessibleName = Nothing
        resources.ApplyResources(Me.tab_CartoucheBas, "tab_CartoucheBas")
        Me.tab_CartoucheBas.BackgroundImage = Nothing
        Me.tab_CartoucheBas.Controls.Add(Me.tab_history)
        Me.tab_CartoucheBas.Controls.Add(Me.tab_invoice)
        Me.AlertProvider.SetError(Me.tab_CartoucheBas, resources.GetString("tab_CartoucheBas.Error"))
        Me.errorProvider.SetError(Me.tab_CartoucheBas, resources.GetString("tab_CartoucheBas.Error1"))
        Me.tab_CartoucheBas.Font = Nothing
        Me.AlertProvider.SetIconAlignment(Me.tab_CartoucheBas, CType(resources.GetObject("tab_CartoucheBas.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconAlignment(Me.tab_CartoucheBas, CType(resources.GetObject("tab_CartoucheBas.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.tab_CartoucheBas, CType(resources.GetObject("tab_CartoucheBas.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.tab_CartoucheBas, CType(resources.GetObject("tab_CartoucheBas.IconPadding1"), Integer))
        Me.tab_CartoucheBas.Name = "tab_CartoucheBas"
        Me.tab_CartoucheBas.SelectedIndex = 0
        Me.tlt_btnViewRO.SetToolTip(Me.tab_CartoucheBas, resources.GetString("tab_CartoucheBas.ToolTip"))
        '
        'tab_history
        '
        Me.tab_history.AccessibleDescription = Nothing
        Me.tab_history.AccessibleName = Nothing
        resources.ApplyResources(Me.tab_history, "tab_history")
        Me.tab_history.BackgroundImage = Nothing
        Me.tab_history.Controls.Add(Me.grid_rfdn)
        Me.tab_history.Font = Nothing
        Me.tab_history.Name = "tab_history"
        Me.tlt_btnViewRO.SetToolTip(Me.tab_history, resources.GetString("tab_history.ToolTip"))
        Me.tab_history.UseVisualStyleBackColor = True
        '
        'grid_rfdn
        '
        Me.grid_rfdn.AccessibleDescription = Nothing
        Me.grid_rfdn.AccessibleName = Nothing
        resources.ApplyResources(Me.grid_rfdn, "grid_rfdn")
        Me.grid_rfdn.BackgroundImage = Nothing
        Me.grid_rfdn.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_rfdn.ContextMenuStrip = Me.ctx_rfdn
        Me.errorProvider.SetError(Me.grid_rfdn, resources.GetString("grid_rfdn.Error"))
        Me.AlertProvider.SetError(Me.grid_rfdn, resources.GetString("grid_rfdn.Error1"))
        Me.grid_rfdn.Font = Nothing
        Me.AlertProvider.SetIconAlignment(Me.grid_rfdn, CType(resources.GetObject("grid_rfdn.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconAlignment(Me.grid_rfdn, CType(resources.GetObject("grid_rfdn.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.grid_rfdn, CType(resources.GetObject("grid_rfdn.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.grid_rfdn, CType(resources.GetObject("grid_rfdn.IconPadding1"), Integer))
        Me.grid_rfdn.Name = "grid_rfdn"
        Me.tlt_btnViewRO.SetToolTip(Me.grid_rfdn, resources.GetString("grid_rfdn.ToolTip"))
        '
        'ctx_rfdn
        '
        Me.ctx_rfdn.AccessibleDescription = Nothing
        Me.ctx_rfdn.AccessibleName = Nothing
        resources.ApplyResources(Me.ctx_rfdn, "ctx_rfdn")
        Me.ctx_rfdn.BackgroundImage = Nothing
        Me.errorProvider.SetError(Me.ctx_rfdn, resources.GetString("ctx_rfdn.Error"))
        Me.AlertProvider.SetError(Me.ctx_rfdn, resources.GetString("ctx_rfdn.Error1"))
        Me.ctx_rfdn.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.ctx_rfdn, CType(resources.GetObject("ctx_rfdn.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.ctx_rfdn, CType(resources.GetObject("ctx_rfdn.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Me.ctx_rfdn, CType(resources.GetObject("ctx_rfdn.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Me.ctx_rfdn, CType(resources.GetObject("ctx_rfdn.IconPadding1"), Integer))
        Me.ctx_rfdn.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_rfdn_open, Me.ctx_generateInvoice})
        Me.ctx_rfdn.Name = "ctx_rfdn"
        Me.tlt_btnViewRO.SetToolTip(Me.ctx_rfdn, resources.GetString("ctx_rfdn.ToolTip"))
        '
        'ctx_rfdn_open
        '
        Me.ctx_rfdn_open.AccessibleDescription = Nothing
        Me.ctx_rfdn_open.AccessibleName = Nothing
        resources.ApplyResources(Me.ctx_rfdn_open, "ctx_rfdn_open")
        Me.ctx_rfdn_open.BackgroundImage = Nothing
        Me.ctx_rfdn_open.Image = My.Resources.Resources.open
        Me.ctx_rfdn_open.Name = "ctx_rfdn_open"
        Me.ctx_rfdn_open.ShortcutKeyDisplayString = Nothing
        '
        'ctx_generateInvoice
        '
        Me.ctx_generateInvoice.AccessibleDescription = Nothing
        Me.ctx_generateInvoice.AccessibleName = Nothing
        resources.ApplyResources(Me.ctx_generateInvoice, "ctx_generateInvoice")
        Me.ctx_generateInvoice.BackgroundImage = Nothing
        Me.ctx_generateInvoice.Name = "ctx_generateInvoice"
        Me.ctx_generateInvoice.ShortcutKeyDisplayString = Nothing
        '
        'tab_invoice
        '
        Me.tab_invoice.AccessibleDescription = Nothing
        Me.tab_invoice.AccessibleName = Nothing
        resources.ApplyResources(Me.tab_invoice, "tab_invoice")
        Me.tab_invoice.BackgroundImage = Nothing
        Me.tab_invoice.Controls.Add(Me.grid_Invoices)
        Me.tab_invoice.Font = Nothing
        Me.tab_invoice.Name = "tab_invoice"
        Me.tlt_btnViewRO.SetToolTip(Me.tab_invoice, resources.GetString("tab_invoice.ToolTip"))
        Me.tab_invoice.UseVisualStyleBackColor = True
        '
        'grid_Invoices
        '
        Me.grid_Invoices.AccessibleDescription = Nothing
        Me.grid_Invoices.AccessibleName = Nothing
        resources.ApplyResources(Me.grid_Invoices, "grid_Invoices")
        Me.grid_Invoices.BackgroundImage = Nothing
        Me.grid_Invoices.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_Invoices.ContextMenuStrip = Me.ctx_invoices
        Me.errorProvider.SetError(Me.grid_Invoices, resources.GetString("grid_Invoices.Error"))
        Me.AlertProvider.SetError(Me.grid_Invoices, resources.GetString("grid_Invoices.Error1"))
        Me.grid_Invoices.Font = Nothing
        Me.AlertProvider.SetIconAlignment(Me.grid_Invoices, CType(resources.GetObject("grid_Invoices.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconAlignment(Me.grid_Invoices, CType(resources.GetObject("grid_Invoices.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.grid_Invoices, CType(resources.GetObject("grid_Invoices.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.grid_Invoices, CType(resources.GetObject("grid_Invoices.IconPadding1"), Integer))
        Me.grid_Invoices.Name = "grid_Invoices"
        Me.tlt_btnViewRO.SetToolTip(Me.grid_Invoices, resources.GetString("grid_Invoices.ToolTip"))
        '
        'ctx_invoices
        '
        Me.ctx_invoices.AccessibleDescription = Nothing
        Me.ctx_invoices.AccessibleName = Nothing
        resources.ApplyResources(Me.ctx_invoices, "ctx_invoices")
        Me.ctx_invoices.BackgroundImage = Nothing
        Me.errorProvider.SetError(Me.ctx_invoices, resources.GetString("ctx_invoices.Error"))
        Me.AlertProvider.SetError(Me.ctx_invoices, resources.GetString("ctx_invoices.Error1"))
        Me.ctx_invoices.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.ctx_invoices, CType(resources.GetObject("ctx_invoices.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.ctx_invoices, CType(resources.GetObject("ctx_invoices.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Me.ctx_invoices, CType(resources.GetObject("ctx_invoices.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Me.ctx_invoices, CType(resources.GetObject("ctx_invoices.IconPadding1"), Integer))
        Me.ctx_invoices.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_Invoices_View})
        Me.ctx_invoices.Name = "ctx_invoices"
        Me.tlt_btnViewRO.SetToolTip(Me.ctx_invoices, resources.GetString("ctx_invoices.ToolTip"))
        '
        'ctx_Invoices_View
        '
        Me.ctx_Invoices_View.AccessibleDescription = Nothing
        Me.ctx_Invoices_View.AccessibleName = Nothing
        resources.ApplyResources(Me.ctx_Invoices_View, "ctx_Invoices_View")
        Me.ctx_Invoices_View.BackgroundImage = Nothing
        Me.ctx_Invoices_View.Image = My.Resources.Resources.open
        Me.ctx_Invoices_View.Name = "ctx_Invoices_View"
        Me.ctx_Invoices_View.ShortcutKeyDisplayString = Nothing
        '
        'Tab_GeneralInfos
        '
        Me.Tab_GeneralInfos.AccessibleDescription = Nothing
        Me.Tab_GeneralInfos.AccessibleName = Nothing
        resources.ApplyResources(Me.Tab_GeneralInfos, "Tab_GeneralInfos")
        Me.Tab_GeneralInfos.BackgroundImage = Nothing
        Me.Tab_GeneralInfos.Controls.Add(Me.Tab_Main)
        Me.Tab_GeneralInfos.Controls.Add(Me.tab_InvoiceAddress)
        Me.Tab_GeneralInfos.Controls.Add(Me.Tab_DeliveryAddress)
        Me.Tab_GeneralInfos.Controls.Add(Me.Tab_RepairAddress)
        Me.Tab_GeneralInfos.Controls.Add(Me.Tab_Contact)
        Me.Tab_GeneralInfos.Controls.Add(Me.Tab_Transitaire)
        Me.Tab_GeneralInfos.Controls.Add(Me.Tab_Comment)
        Me.AlertProvider.SetError(Me.Tab_GeneralInfos, resources.GetString("Tab_GeneralInfos.Error"))
        Me.errorProvider.SetError(Me.Tab_GeneralInfos, resources.GetString("Tab_GeneralInfos.Error1"))
        Me.Tab_GeneralInfos.Font = Nothing
        Me.AlertProvider.SetIconAlignment(Me.Tab_GeneralInfos, CType(resources.GetObject("Tab_GeneralInfos.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconAlignment(Me.Tab_GeneralInfos, CType(resources.GetObject("Tab_GeneralInfos.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.Tab_GeneralInfos, CType(resources.GetObject("Tab_GeneralInfos.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.Tab_GeneralInfos, CType(resources.GetObject("Tab_GeneralInfos.IconPadding1"), Integer))
        Me.Tab_GeneralInfos.Name = "Tab_GeneralInfos"
        Me.Tab_GeneralInfos.SelectedIndex = 0
        Me.tlt_btnViewRO.SetToolTip(Me.Tab_GeneralInfos, resources.GetString("Tab_GeneralInfos.ToolTip"))
        '
        'Tab_Main
        '
        Me.Tab_Main.AccessibleDescription = Nothing
        Me.Tab_Main.AccessibleName = Nothing
        resources.ApplyResources(Me.Tab_Main, "Tab_Main")
        Me.Tab_Main.BackgroundImage = Nothing
        Me.Tab_Main.Controls.Add(Me.btn_viewRO)
        Me.Tab_Main.Controls.Add(Me.btn_createRO)
        Me.Tab_Main.Controls.Add(Me.btn_createDN)
        Me.Tab_Main.Controls.Add(Me.UsR_General1)
        Me.Tab_Main.Controls.Add(Me.btn_createRF)
        Me.Tab_Main.Controls.Add(Me.GPB_)
        Me.Tab_Main.Font = Nothing
        Me.Tab_Main.Name = "Tab_Main"
        Me.tlt_btnViewRO.SetToolTip(Me.Tab_Main, resources.GetString("Tab_Main.ToolTip"))
        Me.Tab_Main.UseVisualStyleBackColor = True
        '
        'btn_viewRO
        '
        Me.btn_viewRO.AccessibleDescription = Nothing
        Me.btn_viewRO.AccessibleName = Nothing
        resources.ApplyResources(Me.btn_viewRO, "btn_viewRO")
        Me.btn_viewRO.BackgroundImage = Nothing
        Me.errorProvider.SetError(Me.btn_viewRO, resources.GetString("btn_viewRO.Error"))
        Me.AlertProvider.SetError(Me.btn_viewRO, resources.GetString("btn_viewRO.Error1"))
        Me.btn_viewRO.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.btn_viewRO, CType(resources.GetObject("btn_viewRO.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.btn_viewRO, CType(resources.GetObject("btn_viewRO.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.btn_viewRO, CType(resources.GetObject("btn_viewRO.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.btn_viewRO, CType(resources.GetObject("btn_viewRO.IconPadding1"), Integer))
        Me.btn_viewRO.Name = "btn_viewRO"
        Me.tlt_btnViewRO.SetToolTip(Me.btn_viewRO, resources.GetString("btn_viewRO.ToolTip"))
        Me.btn_viewRO.UseVisualStyleBackColor = True
        '
        'btn_createRO
        '
        Me.btn_createRO.AccessibleDescription = Nothing
        Me.btn_createRO.AccessibleName = Nothing
        resources.ApplyResources(Me.btn_createRO, "btn_createRO")
        Me.btn_createRO.BackgroundImage = Nothing
        Me.errorProvider.SetError(Me.btn_createRO, resources.GetString("btn_createRO.Error"))
        Me.AlertProvider.SetError(Me.btn_createRO, resources.GetString("btn_createRO.Error1"))
        Me.btn_createRO.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.btn_createRO, CType(resources.GetObject("btn_createRO.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.btn_createRO, CType(resources.GetObject("btn_createRO.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.btn_createRO, CType(resources.GetObject("btn_createRO.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.btn_createRO, CType(resources.GetObject("btn_createRO.IconPadding1"), Integer))
        Me.btn_createRO.Name = "btn_createRO"
        Me.tlt_btnViewRO.SetToolTip(Me.btn_createRO, resources.GetString("btn_createRO.ToolTip"))
        Me.btn_createRO.UseVisualStyleBackColor = True
        '
        'btn_createDN
        '
        Me.btn_createDN.AccessibleDescription = Nothing
        Me.btn_createDN.AccessibleName = Nothing
        resources.ApplyResources(Me.btn_createDN, "btn_createDN")
        Me.btn_createDN.BackgroundImage = Nothing
        Me.errorProvider.SetError(Me.btn_createDN, resources.GetString("btn_createDN.Error"))
        Me.AlertProvider.SetError(Me.btn_createDN, resources.GetString("btn_createDN.Error1"))
        Me.btn_createDN.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.btn_createDN, CType(resources.GetObject("btn_createDN.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.btn_createDN, CType(resources.GetObject("btn_createDN.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.btn_createDN, CType(resources.GetObject("btn_createDN.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.btn_createDN, CType(resources.GetObject("btn_createDN.IconPadding1"), Integer))
        Me.btn_createDN.Name = "btn_createDN"
        Me.tlt_btnViewRO.SetToolTip(Me.btn_createDN, resources.GetString("btn_createDN.ToolTip"))
        Me.btn_createDN.UseVisualStyleBackColor = True
        '
        'UsR_General1
        '
        Me.UsR_General1.AccessibleDescription = Nothing
        Me.UsR_General1.AccessibleName = Nothing
        resources.ApplyResources(Me.UsR_General1, "UsR_General1")
        Me.UsR_General1.BackgroundImage = Nothing
        Me.errorProvider.SetError(Me.UsR_General1, resources.GetString("UsR_General1.Error"))
        Me.AlertProvider.SetError(Me.UsR_General1, resources.GetString("UsR_General1.Error1"))
        Me.UsR_General1.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.UsR_General1, CType(resources.GetObject("UsR_General1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.UsR_General1, CType(resources.GetObject("UsR_General1.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.UsR_General1, CType(resources.GetObject("UsR_General1.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.UsR_General1, CType(resources.GetObject("UsR_General1.IconPadding1"), Integer))
        Me.UsR_General1.Name = "UsR_General1"
        Me.tlt_btnViewRO.SetToolTip(Me.UsR_General1, resources.GetString("UsR_General1.ToolTip"))
        '
        'btn_createRF
        '
        Me.btn_createRF.AccessibleDescription = Nothing
        Me.btn_createRF.AccessibleName = Nothing
        resources.ApplyResources(Me.btn_createRF, "btn_createRF")
        Me.btn_createRF.BackgroundImage = Nothing
        Me.errorProvider.SetError(Me.btn_createRF, resources.GetString("btn_createRF.Error"))
        Me.AlertProvider.SetError(Me.btn_createRF, resources.GetString("btn_createRF.Error1"))
        Me.btn_createRF.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.btn_createRF, CType(resources.GetObject("btn_createRF.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.btn_createRF, CType(resources.GetObject("btn_createRF.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.btn_createRF, CType(resources.GetObject("btn_createRF.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.btn_createRF, CType(resources.GetObject("btn_createRF.IconPadding1"), Integer))
        Me.btn_createRF.Name = "btn_createRF"
        Me.tlt_btnViewRO.SetToolTip(Me.btn_createRF, resources.GetString("btn_createRF.ToolTip"))
        Me.btn_createRF.UseVisualStyleBackColor = True
        '
        'GPB_
        '
        Me.GPB_.AccessibleDescription = Nothing
        Me.GPB_.AccessibleName = Nothing
        resources.ApplyResources(Me.GPB_, "GPB_")
        Me.GPB_.BackgroundImage = Nothing
        Me.GPB_.Controls.Add(Me.btn_quote)
        Me.GPB_.Controls.Add(Me.btn_cust_acknoledgment)
        Me.GPB_.Controls.Add(Me.cbx_CustomerChoice)
        Me.GPB_.Controls.Add(Me.chb_quotationSended)
        Me.GPB_.Controls.Add(Me.CHB_WAITINGVALIDATION)
        Me.GPB_.Controls.Add(Me.TBX_STATUS)
        Me.GPB_.Controls.Add(Me.TBX_VALIDATEDBY)
        Me.GPB_.Controls.Add(Me.CHB_VALIDATED)
        Me.GPB_.Controls.Add(Me.LBL_STATUS)
        Me.GPB_.Controls.Add(Me.chb_CustomerChoice)
        Me.AlertProvider.SetError(Me.GPB_, resources.GetString("GPB_.Error"))
        Me.errorProvider.SetError(Me.GPB_, resources.GetString("GPB_.Error1"))
        Me.GPB_.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.GPB_, CType(resources.GetObject("GPB_.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.GPB_, CType(resources.GetObject("GPB_.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.GPB_, CType(resources.GetObject("GPB_.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.GPB_, CType(resources.GetObject("GPB_.IconPadding1"), Integer))
        Me.GPB_.Name = "GPB_"
        Me.GPB_.TabStop = False
        Me.tlt_btnViewRO.SetToolTip(Me.GPB_, resources.GetString("GPB_.ToolTip"))
        '
        'btn_quote
        '
        Me.btn_quote.AccessibleDescription = Nothing
        Me.btn_quote.AccessibleName = Nothing
        resources.ApplyResources(Me.btn_quote, "btn_quote")
        Me.btn_quote.BackgroundImage = Nothing
        Me.errorProvider.SetError(Me.btn_quote, resources.GetString("btn_quote.Error"))
        Me.AlertProvider.SetError(Me.btn_quote, resources.GetString("btn_quote.Error1"))
        Me.btn_quote.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.btn_quote, CType(resources.GetObject("btn_quote.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.btn_quote, CType(resources.GetObject("btn_quote.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.btn_quote, CType(resources.GetObject("btn_quote.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.btn_quote, CType(resources.GetObject("btn_quote.IconPadding1"), Integer))
        Me.btn_quote.Name = "btn_quote"
        Me.tlt_btnViewRO.SetToolTip(Me.btn_quote, resources.GetString("btn_quote.ToolTip"))
        Me.btn_quote.UseVisualStyleBackColor = True
        '
        'btn_cust_acknoledgment
        '
        Me.btn_cust_acknoledgment.AccessibleDescription = Nothing
        Me.btn_cust_acknoledgment.AccessibleName = Nothing
        resources.ApplyResources(Me.btn_cust_acknoledgment, "btn_cust_acknoledgment")
        Me.btn_cust_acknoledgment.BackgroundImage = Nothing
        Me.errorProvider.SetError(Me.btn_cust_acknoledgment, resources.GetString("btn_cust_acknoledgment.Error"))
        Me.AlertProvider.SetError(Me.btn_cust_acknoledgment, resources.GetString("btn_cust_acknoledgment.Error1"))
        Me.btn_cust_acknoledgment.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.btn_cust_acknoledgment, CType(resources.GetObject("btn_cust_acknoledgment.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.btn_cust_acknoledgment, CType(resources.GetObject("btn_cust_acknoledgment.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.btn_cust_acknoledgment, CType(resources.GetObject("btn_cust_acknoledgment.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.btn_cust_acknoledgment, CType(resources.GetObject("btn_cust_acknoledgment.IconPadding1"), Integer))
        Me.btn_cust_acknoledgment.Name = "btn_cust_acknoledgment"
        Me.tlt_btnViewRO.SetToolTip(Me.btn_cust_acknoledgment, resources.GetString("btn_cust_acknoledgment.ToolTip"))
        Me.btn_cust_acknoledgment.UseVisualStyleBackColor = True
        '
        'cbx_CustomerChoice
        '
        Me.cbx_CustomerChoice.AccessibleDescription = Nothing
        Me.cbx_CustomerChoice.AccessibleName = Nothing
        resources.ApplyResources(Me.cbx_CustomerChoice, "cbx_CustomerChoice")
        Me.cbx_CustomerChoice.BackgroundImage = Nothing
        Me.cbx_CustomerChoice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AlertProvider.SetError(Me.cbx_CustomerChoice, resources.GetString("cbx_CustomerChoice.Error"))
        Me.errorProvider.SetError(Me.cbx_CustomerChoice, resources.GetString("cbx_CustomerChoice.Error1"))
        Me.cbx_CustomerChoice.Font = Nothing
        Me.cbx_CustomerChoice.FormattingEnabled = True
        Me.errorProvider.SetIconAlignment(Me.cbx_CustomerChoice, CType(resources.GetObject("cbx_CustomerChoice.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.cbx_CustomerChoice, CType(resources.GetObject("cbx_CustomerChoice.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.cbx_CustomerChoice, CType(resources.GetObject("cbx_CustomerChoice.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.cbx_CustomerChoice, CType(resources.GetObject("cbx_CustomerChoice.IconPadding1"), Integer))
        Me.cbx_CustomerChoice.Items.AddRange(New Object() {resources.GetString("cbx_CustomerChoice.Items"), resources.GetString("cbx_CustomerChoice.Items1"), resources.GetString("cbx_CustomerChoice.Items2")})
        Me.cbx_CustomerChoice.Name = "cbx_CustomerChoice"
        Me.tlt_btnViewRO.SetToolTip(Me.cbx_CustomerChoice, resources.GetString("cbx_CustomerChoice.ToolTip"))
        '
        'chb_quotationSended
        '
        Me.chb_quotationSended.AccessibleDescription = Nothing
        Me.chb_quotationSended.AccessibleName = Nothing
        resources.ApplyResources(Me.chb_quotationSended, "chb_quotationSended")
        Me.chb_quotationSended.BackgroundImage = Nothing
        Me.AlertProvider.SetError(Me.chb_quotationSended, resources.GetString("chb_quotationSended.Error"))
        Me.errorProvider.SetError(Me.chb_quotationSended, resources.GetString("chb_quotationSended.Error1"))
        Me.chb_quotationSended.Font = Nothing
        Me.AlertProvider.SetIconAlignment(Me.chb_quotationSended, CType(resources.GetObject("chb_quotationSended.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconAlignment(Me.chb_quotationSended, CType(resources.GetObject("chb_quotationSended.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Me.chb_quotationSended, CType(resources.GetObject("chb_quotationSended.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Me.chb_quotationSended, CType(resources.GetObject("chb_quotationSended.IconPadding1"), Integer))
        Me.chb_quotationSended.Name = "chb_quotationSended"
        Me.tlt_btnViewRO.SetToolTip(Me.chb_quotationSended, resources.GetString("chb_quotationSended.ToolTip"))
        '
        'CHB_WAITINGVALIDATION
        '
        Me.CHB_WAITINGVALIDATION.AccessibleDescription = Nothing
        Me.CHB_WAITINGVALIDATION.AccessibleName = Nothing
        resources.ApplyResources(Me.CHB_WAITINGVALIDATION, "CHB_WAITINGVALIDATION")
        Me.CHB_WAITINGVALIDATION.BackgroundImage = Nothing
        Me.AlertProvider.SetError(Me.CHB_WAITINGVALIDATION, resources.GetString("CHB_WAITINGVALIDATION.Error"))
        Me.errorProvider.SetError(Me.CHB_WAITINGVALIDATION, resources.GetString("CHB_WAITINGVALIDATION.Error1"))
        Me.CHB_WAITINGVALIDATION.Font = Nothing
        Me.AlertProvider.SetIconAlignment(Me.CHB_WAITINGVALIDATION, CType(resources.GetObject("CHB_WAITINGVALIDATION.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconAlignment(Me.CHB_WAITINGVALIDATION, CType(resources.GetObject("CHB_WAITINGVALIDATION.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Me.CHB_WAITINGVALIDATION, CType(resources.GetObject("CHB_WAITINGVALIDATION.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Me.CHB_WAITINGVALIDATION, CType(resources.GetObject("CHB_WAITINGVALIDATION.IconPadding1"), Integer))
        Me.CHB_WAITINGVALIDATION.Name = "CHB_WAITINGVALIDATION"
        Me.tlt_btnViewRO.SetToolTip(Me.CHB_WAITINGVALIDATION, resources.GetString("CHB_WAITINGVALIDATION.ToolTip"))
        '
        'TBX_STATUS
        '
        Me.TBX_STATUS.AccessibleDescription = Nothing
        Me.TBX_STATUS.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_STATUS, "TBX_STATUS")
        Me.TBX_STATUS.BackgroundImage = Nothing
        Me.TBX_STATUS.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Cmd, "STATUT", True))
        Me.errorProvider.SetError(Me.TBX_STATUS, resources.GetString("TBX_STATUS.Error"))
        Me.AlertProvider.SetError(Me.TBX_STATUS, resources.GetString("TBX_STATUS.Error1"))
        Me.errorProvider.SetIconAlignment(Me.TBX_STATUS, CType(resources.GetObject("TBX_STATUS.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.TBX_STATUS, CType(resources.GetObject("TBX_STATUS.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.TBX_STATUS, CType(resources.GetObject("TBX_STATUS.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.TBX_STATUS, CType(resources.GetObject("TBX_STATUS.IconPadding1"), Integer))
        Me.TBX_STATUS.Name = "TBX_STATUS"
        Me.tlt_btnViewRO.SetToolTip(Me.TBX_STATUS, resources.GetString("TBX_STATUS.ToolTip"))
        '
        'TBX_VALIDATEDBY
        '
        Me.TBX_VALIDATEDBY.AccessibleDescription = Nothing
        Me.TBX_VALIDATEDBY.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_VALIDATEDBY, "TBX_VALIDATEDBY")
        Me.TBX_VALIDATEDBY.BackgroundImage = Nothing
        Me.TBX_VALIDATEDBY.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Cmd, "USER_STATUT", True))
        Me.errorProvider.SetError(Me.TBX_VALIDATEDBY, resources.GetString("TBX_VALIDATEDBY.Error"))
        Me.AlertProvider.SetError(Me.TBX_VALIDATEDBY, resources.GetString("TBX_VALIDATEDBY.Error1"))
        Me.TBX_VALIDATEDBY.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.TBX_VALIDATEDBY, CType(resources.GetObject("TBX_VALIDATEDBY.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.TBX_VALIDATEDBY, CType(resources.GetObject("TBX_VALIDATEDBY.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconPadding(Me.TBX_VALIDATEDBY, CType(resources.GetObject("TBX_VALIDATEDBY.IconPadding"), Integer))
        Me.AlertProvider.SetIconPadding(Me.TBX_VALIDATEDBY, CType(resources.GetObject("TBX_VALIDATEDBY.IconPadding1"), Integer))
        Me.TBX_VALIDATEDBY.Name = "TBX_VALIDATEDBY"
        Me.tlt_btnViewRO.SetToolTip(Me.TBX_VALIDATEDBY, resources.GetString("TBX_VALIDATEDBY.ToolTip"))
        '
        'CHB_VALIDATED
        '
        Me.CHB_VALIDATED.AccessibleDescription = Nothing
        Me.CHB_VALIDATED.AccessibleName = Nothing
        resources.ApplyResources(Me.CHB_VALIDATED, "CHB_VALIDATED")
        Me.CHB_VALIDATED.BackgroundImage = Nothing
        Me.errorProvider.SetError(Me.CHB_VALIDATED, resources.GetString("CHB_VALIDATED.Error"))
        Me.AlertProvider.SetError(Me.CHB_VALIDATED, resources.GetString("CHB_VALIDATED.Error1"))
        Me.CHB_VALIDATED.Font = Nothing
        Me.AlertProvider.SetIconAlignment(Me.CHB_VALIDATED, CType(resources.GetObject("CHB_VALIDATED.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconAlignment(Me.CHB_VALIDATED, CType(resources.GetObject("CHB_VALIDATED.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Me.CHB_VALIDATED, CType(resources.GetObject("CHB_VALIDATED.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Me.CHB_VALIDATED, CType(resources.GetObject("CHB_VALIDATED.IconPadding1"), Integer))
        Me.CHB_VALIDATED.Name = "CHB_VALIDATED"
        Me.tlt_btnViewRO.SetToolTip(Me.CHB_VALIDATED, resources.GetString("CHB_VALIDATED.ToolTip"))
        '
        'LBL_STATUS
        '
        Me.LBL_STATUS.AccessibleDescription = Nothing
        Me.LBL_STATUS.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_STATUS, "LBL_STATUS")
        Me.errorProvider.SetError(Me.LBL_STATUS, resources.GetString("LBL_STATUS.Error"))
        Me.AlertProvider.SetError(Me.LBL_STATUS, resources.GetString("LBL_STATUS.Error1"))
        Me.errorProvider.SetIconAlignment(Me.LBL_STATUS, CType(resources.GetObject("LBL_STATUS.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.LBL_STATUS, CType(resources.GetObject("LBL_STATUS.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Me.LBL_STATUS, CType(resources.GetObject("LBL_STATUS.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Me.LBL_STATUS, CType(resources.GetObject("LBL_STATUS.IconPadding1"), Integer))
        Me.LBL_STATUS.Name = "LBL_STATUS"
        Me.tlt_btnViewRO.SetToolTip(Me.LBL_STATUS, resources.GetString("LBL_STATUS.ToolTip"))
        '
        'chb_CustomerChoice
        '
        Me.chb_CustomerChoice.AccessibleDescription = Nothing
        Me.chb_CustomerChoice.AccessibleName = Nothing
        resources.ApplyResources(Me.chb_CustomerChoice, "chb_CustomerChoice")
        Me.chb_CustomerChoice.BackgroundImage = Nothing
        Me.AlertProvider.SetError(Me.chb_CustomerChoice, resources.GetString("chb_CustomerChoice.Error"))
        Me.errorProvider.SetError(Me.chb_CustomerChoice, resources.GetString("chb_CustomerChoice.Error1"))
        Me.chb_CustomerChoice.Font = Nothing
        Me.AlertProvider.SetIconAlignment(Me.chb_CustomerChoice, CType(resources.GetObject("chb_CustomerChoice.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconAlignment(Me.chb_CustomerChoice, CType(resources.GetObject("chb_CustomerChoice.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Me.chb_CustomerChoice, CType(resources.GetObject("chb_CustomerChoice.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Me.chb_CustomerChoice, CType(resources.GetObject("chb_CustomerChoice.IconPadding1"), Integer))
        Me.chb_CustomerChoice.Name = "chb_CustomerChoice"
        Me.tlt_btnViewRO.SetToolTip(Me.chb_CustomerChoice, resources.GetString("chb_CustomerChoice.ToolTip"))
        '
        'tab_InvoiceAddress
        '
        Me.tab_InvoiceAddress.AccessibleDescription = Nothing
        Me.tab_InvoiceAddress.AccessibleName = Nothing
        resources.ApplyResources(Me.tab_InvoiceAddress, "tab_InvoiceAddress")
        Me.tab_InvoiceAddress.BackgroundImage = Nothing
        Me.tab_InvoiceAddress.Controls.Add(Me.UsR_InvoiceAddress1)
        Me.tab_InvoiceAddress.Font = Nothing
        Me.tab_InvoiceAddress.Name = "tab_InvoiceAddress"
        Me.tlt_btnViewRO.SetToolTip(Me.tab_InvoiceAddress, resources.GetString("tab_InvoiceAddress.ToolTip"))
        Me.tab_InvoiceAddress.UseVisualStyleBackColor = True
        '
        'UsR_InvoiceAddress1
        '
        Me.UsR_InvoiceAddress1.AccessibleDescription = Nothing
        Me.UsR_InvoiceAddress1.AccessibleName = Nothing
        resources.ApplyResources(Me.UsR_InvoiceAddress1, "UsR_InvoiceAddress1")
        Me.UsR_InvoiceAddress1.BackgroundImage = Nothing
        Me.errorProvider.SetError(Me.UsR_InvoiceAddress1, resources.GetString("UsR_InvoiceAddress1.Error"))
        Me.AlertProvider.SetError(Me.UsR_InvoiceAddress1, resources.GetString("UsR_InvoiceAddress1.Error1"))
        Me.UsR_InvoiceAddress1.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.UsR_InvoiceAddress1, CType(resources.GetObject("UsR_InvoiceAddress1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.UsR_InvoiceAddress1, CType(resources.GetObject("UsR_InvoiceAddress1.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Me.UsR_InvoiceAddress1, CType(resources.GetObject("UsR_InvoiceAddress1.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Me.UsR_InvoiceAddress1, CType(resources.GetObject("UsR_InvoiceAddress1.IconPadding1"), Integer))
        Me.UsR_InvoiceAddress1.Name = "UsR_InvoiceAddress1"
        Me.tlt_btnViewRO.SetToolTip(Me.UsR_InvoiceAddress1, resources.GetString("UsR_InvoiceAddress1.ToolTip"))
        Me.UsR_InvoiceAddress1.Type = FRM_DocListe.ETypeNewList.RepairRequisition
        '
        'Tab_DeliveryAddress
        '
        Me.Tab_DeliveryAddress.AccessibleDescription = Nothing
        Me.Tab_DeliveryAddress.AccessibleName = Nothing
        resources.ApplyResources(Me.Tab_DeliveryAddress, "Tab_DeliveryAddress")
        Me.Tab_DeliveryAddress.BackgroundImage = Nothing
        Me.Tab_DeliveryAddress.Controls.Add(Me.UsR_DeliveryAddress1)
        Me.Tab_DeliveryAddress.Font = Nothing
        Me.Tab_DeliveryAddress.Name = "Tab_DeliveryAddress"
        Me.tlt_btnViewRO.SetToolTip(Me.Tab_DeliveryAddress, resources.GetString("Tab_DeliveryAddress.ToolTip"))
        Me.Tab_DeliveryAddress.UseVisualStyleBackColor = True
        '
        'UsR_DeliveryAddress1
        '
        Me.UsR_DeliveryAddress1.AccessibleDescription = Nothing
        Me.UsR_DeliveryAddress1.AccessibleName = Nothing
        resources.ApplyResources(Me.UsR_DeliveryAddress1, "UsR_DeliveryAddress1")
        Me.UsR_DeliveryAddress1.BackgroundImage = Nothing
        Me.errorProvider.SetError(Me.UsR_DeliveryAddress1, resources.GetString("UsR_DeliveryAddress1.Error"))
        Me.AlertProvider.SetError(Me.UsR_DeliveryAddress1, resources.GetString("UsR_DeliveryAddress1.Error1"))
        Me.UsR_DeliveryAddress1.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.UsR_DeliveryAddress1, CType(resources.GetObject("UsR_DeliveryAddress1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.UsR_DeliveryAddress1, CType(resources.GetObject("UsR_DeliveryAddress1.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Me.UsR_DeliveryAddress1, CType(resources.GetObject("UsR_DeliveryAddress1.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Me.UsR_DeliveryAddress1, CType(resources.GetObject("UsR_DeliveryAddress1.IconPadding1"), Integer))
        Me.UsR_DeliveryAddress1.Name = "UsR_DeliveryAddress1"
        Me.tlt_btnViewRO.SetToolTip(Me.UsR_DeliveryAddress1, resources.GetString("UsR_DeliveryAddress1.ToolTip"))
        Me.UsR_DeliveryAddress1.Type = FRM_DocListe.ETypeNewList.RepairRequisition
        '
        'Tab_RepairAddress
        '
        Me.Tab_RepairAddress.AccessibleDescription = Nothing
        Me.Tab_RepairAddress.AccessibleName = Nothing
        resources.ApplyResources(Me.Tab_RepairAddress, "Tab_RepairAddress")
        Me.Tab_RepairAddress.BackgroundImage = Nothing
        Me.Tab_RepairAddress.Controls.Add(Me.UsR_RepairAddress1)
        Me.Tab_RepairAddress.Font = Nothing
        Me.Tab_RepairAddress.Name = "Tab_RepairAddress"
        Me.tlt_btnViewRO.SetToolTip(Me.Tab_RepairAddress, resources.GetString("Tab_RepairAddress.ToolTip"))
        Me.Tab_RepairAddress.UseVisualStyleBackColor = True
        '
        'UsR_RepairAddress1
        '
        Me.UsR_RepairAddress1.AccessibleDescription = Nothing
        Me.UsR_RepairAddress1.AccessibleName = Nothing
        resources.ApplyResources(Me.UsR_RepairAddress1, "UsR_RepairAddress1")
        Me.UsR_RepairAddress1.BackgroundImage = Nothing
        Me.errorProvider.SetError(Me.UsR_RepairAddress1, resources.GetString("UsR_RepairAddress1.Error"))
        Me.AlertProvider.SetError(Me.UsR_RepairAddress1, resources.GetString("UsR_RepairAddress1.Error1"))
        Me.UsR_RepairAddress1.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.UsR_RepairAddress1, CType(resources.GetObject("UsR_RepairAddress1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.UsR_RepairAddress1, CType(resources.GetObject("UsR_RepairAddress1.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Me.UsR_RepairAddress1, CType(resources.GetObject("UsR_RepairAddress1.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Me.UsR_RepairAddress1, CType(resources.GetObject("UsR_RepairAddress1.IconPadding1"), Integer))
        Me.UsR_RepairAddress1.Name = "UsR_RepairAddress1"
        Me.tlt_btnViewRO.SetToolTip(Me.UsR_RepairAddress1, resources.GetString("UsR_RepairAddress1.ToolTip"))
        Me.UsR_RepairAddress1.Type = FRM_DocListe.ETypeNewList.RepairRequisition
        '
        'Tab_Contact
        '
        Me.Tab_Contact.AccessibleDescription = Nothing
        Me.Tab_Contact.AccessibleName = Nothing
        resources.ApplyResources(Me.Tab_Contact, "Tab_Contact")
        Me.Tab_Contact.BackgroundImage = Nothing
        Me.Tab_Contact.Controls.Add(Me.UsR_Contact1)
        Me.Tab_Contact.Font = Nothing
        Me.Tab_Contact.Name = "Tab_Contact"
        Me.tlt_btnViewRO.SetToolTip(Me.Tab_Contact, resources.GetString("Tab_Contact.ToolTip"))
        Me.Tab_Contact.UseVisualStyleBackColor = True
        '
        'UsR_Contact1
        '
        Me.UsR_Contact1.AccessibleDescription = Nothing
        Me.UsR_Contact1.AccessibleName = Nothing
        resources.ApplyResources(Me.UsR_Contact1, "UsR_Contact1")
        Me.UsR_Contact1.BackgroundImage = Nothing
        Me.errorProvider.SetError(Me.UsR_Contact1, resources.GetString("UsR_Contact1.Error"))
        Me.AlertProvider.SetError(Me.UsR_Contact1, resources.GetString("UsR_Contact1.Error1"))
        Me.UsR_Contact1.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.UsR_Contact1, CType(resources.GetObject("UsR_Contact1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.UsR_Contact1, CType(resources.GetObject("UsR_Contact1.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Me.UsR_Contact1, CType(resources.GetObject("UsR_Contact1.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Me.UsR_Contact1, CType(resources.GetObject("UsR_Contact1.IconPadding1"), Integer))
        Me.UsR_Contact1.Name = "UsR_Contact1"
        Me.tlt_btnViewRO.SetToolTip(Me.UsR_Contact1, resources.GetString("UsR_Contact1.ToolTip"))
        Me.UsR_Contact1.Type = FRM_DocListe.ETypeNewList.RepairRequisition
        '
        'Tab_Transitaire
        '
        Me.Tab_Transitaire.AccessibleDescription = Nothing
        Me.Tab_Transitaire.AccessibleName = Nothing
        resources.ApplyResources(Me.Tab_Transitaire, "Tab_Transitaire")
        Me.Tab_Transitaire.BackgroundImage = Nothing
        Me.Tab_Transitaire.Controls.Add(Me.UsR_Transitaire1)
        Me.Tab_Transitaire.Font = Nothing
        Me.Tab_Transitaire.Name = "Tab_Transitaire"
        Me.tlt_btnViewRO.SetToolTip(Me.Tab_Transitaire, resources.GetString("Tab_Transitaire.ToolTip"))
        Me.Tab_Transitaire.UseVisualStyleBackColor = True
        '
        'UsR_Transitaire1
        '
        Me.UsR_Transitaire1.AccessibleDescription = Nothing
        Me.UsR_Transitaire1.AccessibleName = Nothing
        resources.ApplyResources(Me.UsR_Transitaire1, "UsR_Transitaire1")
        Me.UsR_Transitaire1.BackgroundImage = Nothing
        Me.errorProvider.SetError(Me.UsR_Transitaire1, resources.GetString("UsR_Transitaire1.Error"))
        Me.AlertProvider.SetError(Me.UsR_Transitaire1, resources.GetString("UsR_Transitaire1.Error1"))
        Me.UsR_Transitaire1.Font = Nothing
        Me.errorProvider.SetIconAlignment(Me.UsR_Transitaire1, CType(resources.GetObject("UsR_Transitaire1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconAlignment(Me.UsR_Transitaire1, CType(resources.GetObject("UsR_Transitaire1.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Me.UsR_Transitaire1, CType(resources.GetObject("UsR_Transitaire1.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Me.UsR_Transitaire1, CType(resources.GetObject("UsR_Transitaire1.IconPadding1"), Integer))
        Me.UsR_Transitaire1.Name = "UsR_Transitaire1"
        Me.tlt_btnViewRO.SetToolTip(Me.UsR_Transitaire1, resources.GetString("UsR_Transitaire1.ToolTip"))
        Me.UsR_Transitaire1.Type = FRM_DocListe.ETypeNewList.RepairRequisition
        '
        'Tab_Comment
        '
        Me.Tab_Comment.AccessibleDescription = Nothing
        Me.Tab_Comment.AccessibleName = Nothing
        resources.ApplyResources(Me.Tab_Comment, "Tab_Comment")
        Me.Tab_Comment.BackgroundImage = Nothing
        Me.Tab_Comment.Controls.Add(Me.RTB_Comment)
        Me.Tab_Comment.Font = Nothing
        Me.Tab_Comment.Name = "Tab_Comment"
        Me.tlt_btnViewRO.SetToolTip(Me.Tab_Comment, resources.GetString("Tab_Comment.ToolTip"))
        Me.Tab_Comment.UseVisualStyleBackColor = True
        '
        'RTB_Comment
        '
        Me.RTB_Comment.AccessibleDescription = Nothing
        Me.RTB_Comment.AccessibleName = Nothing
        resources.ApplyResources(Me.RTB_Comment, "RTB_Comment")
        Me.RTB_Comment.BackgroundImage = Nothing
        Me.RTB_Comment.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Cmd, "COMMENTAIRE", True))
        Me.AlertProvider.SetError(Me.RTB_Comment, resources.GetString("RTB_Comment.Error"))
        Me.errorProvider.SetError(Me.RTB_Comment, resources.GetString("RTB_Comment.Error1"))
        Me.RTB_Comment.Font = Nothing
        Me.AlertProvider.SetIconAlignment(Me.RTB_Comment, CType(resources.GetObject("RTB_Comment.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.errorProvider.SetIconAlignment(Me.RTB_Comment, CType(resources.GetObject("RTB_Comment.IconAlignment1"), System.Windows.Forms.ErrorIconAlignment))
        Me.AlertProvider.SetIconPadding(Me.RTB_Comment, CType(resources.GetObject("RTB_Comment.IconPadding"), Integer))
        Me.errorProvider.SetIconPadding(Me.RTB_Comment, CType(resources.GetObject("RTB_Comment.IconPadding1"), Integer))
        Me.RTB_Comment.Name = "RTB_Comment"
        Me.tlt_btnViewRO.SetToolTip(Me.RTB_Comment, resources.GetString("RTB_Comment.ToolTip"))
        '
        'DTS_rep_lgncmdclient
        '
        Me.DTS_rep_lgncmdclient.DataSetName = "DTS_rep_lgncmdclient"
        Me.DTS_rep_lgncmdclient.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'errorProvider
        '
        Me.errorProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errorProvider.ContainerControl = Me
        resources.ApplyResources(Me.errorProvider, "errorProvider")
        '
        'Bind_UOM
        '
        Me.Bind_UOM.DataMember = "Uoms"
        '
        'CDonneeStandardBindingSource
        '
        Me.CDonneeStandardBindingSource.DataSource = GetType(CDonneeStandard)
        '
        'AlertProvider
        '
        Me.AlertProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.AlertProvider.ContainerControl = Me
        resources.ApplyResources(Me.AlertProvider, "AlertProvider")
        '
        'FRM_RepairReq
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Tab_GeneralInfos)
        Me.Font = Nothing
        Me.Name = "FRM_RepairReq"
        Me.tlt_btnViewRO.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.Bind_Line, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_Cmd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_RepairType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_Conditions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_Incoterms, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_TVA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_Calcul, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_DeviseV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_DevisesA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.tab_CartoucheBas.ResumeLayout(False)
        Me.tab_history.ResumeLayout(False)
        CType(Me.grid_rfdn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctx_rfdn.ResumeLayout(False)
        Me.tab_invoice.ResumeLayout(False)
        CType(Me.grid_Invoices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctx_invoices.ResumeLayout(False)
        Me.Tab_GeneralInfos.ResumeLayout(False)
        Me.Tab_Main.ResumeLayout(False)
        Me.GPB_.ResumeLayout(False)
        Me.GPB_.PerformLayout()
        Me.tab_InvoiceAddress.ResumeLayout(False)
        Me.Tab_DeliveryAddress.ResumeLayout(False)
        Me.Tab_RepairAddress.ResumeLayout(False)
        Me.Tab_Contact.ResumeLayout(False)
        Me.Tab_Transitaire.ResumeLayout(False)
        Me.Tab_Comment.ResumeLayout(False)
        CType(Me.DTS_rep_lgncmdclient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_UOM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CDonneeStandardBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AlertProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
