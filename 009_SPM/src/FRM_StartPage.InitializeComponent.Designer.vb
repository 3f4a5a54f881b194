Partial Class FRM_StartPage
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_StartPage))
        Me.TAB_MENU = New System.Windows.Forms.TabControl
        Me.TAB_PURCHASE = New System.Windows.Forms.TabPage
        Me.PNL_PO = New System.Windows.Forms.Panel
        Me.PCT_PO = New System.Windows.Forms.PictureBox
        Me.LBL_PO = New System.Windows.Forms.Label
        Me.LNK_PO_NEW = New System.Windows.Forms.LinkLabel
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.LNK_PO_CONSULT = New System.Windows.Forms.LinkLabel
        Me.LNK_PO_LIST = New System.Windows.Forms.LinkLabel
        Me.PCT_PO_CONSULT = New System.Windows.Forms.PictureBox
        Me.PCT_PO_NEW = New System.Windows.Forms.PictureBox
        Me.PCT_PO_LIST = New System.Windows.Forms.PictureBox
        Me.PNL_REQUISITION = New System.Windows.Forms.Panel
        Me.PCT_REQUISITION = New System.Windows.Forms.PictureBox
        Me.LBL_REQUISITION = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.LNK_REQUISITION_NEW = New System.Windows.Forms.LinkLabel
        Me.LNK_REQUISITION_CONSULT = New System.Windows.Forms.LinkLabel
        Me.LNK_REQUISITION_LIST = New System.Windows.Forms.LinkLabel
        Me.PCT_REQUISITION_NEW = New System.Windows.Forms.PictureBox
        Me.PCT_REQUISITION_CONSULT = New System.Windows.Forms.PictureBox
        Me.PCT_REQUISITION_LIST = New System.Windows.Forms.PictureBox
        Me.PNL_RFQ = New System.Windows.Forms.Panel
        Me.PCT_RFQ = New System.Windows.Forms.PictureBox
        Me.LBL_RFQ = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.LNK_RFQ_LIST = New System.Windows.Forms.LinkLabel
        Me.LNK_RFQ_NEW = New System.Windows.Forms.LinkLabel
        Me.LNK_RFQ_CONSULT = New System.Windows.Forms.LinkLabel
        Me.PCT_RFQ_CONSULT = New System.Windows.Forms.PictureBox
        Me.PCT_RFQ_NEW = New System.Windows.Forms.PictureBox
        Me.PCT_RFQ_LIST = New System.Windows.Forms.PictureBox
        Me.PNL_QUOTATION = New System.Windows.Forms.Panel
        Me.LBL_QUOTATION = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.PCT_QUOTATION = New System.Windows.Forms.PictureBox
        Me.LNK_QTN_LIST = New System.Windows.Forms.LinkLabel
        Me.LNK_QTN_NEW = New System.Windows.Forms.LinkLabel
        Me.LNK_QTN_CONSULT = New System.Windows.Forms.LinkLabel
        Me.PCT_QTN_CONSULT = New System.Windows.Forms.PictureBox
        Me.PCT_QTN_LIST = New System.Windows.Forms.PictureBox
        Me.PCT_QTN_NEW = New System.Windows.Forms.PictureBox
        Me.PNL_DELIVERY = New System.Windows.Forms.Panel
        Me.PCT_DELIVERY = New System.Windows.Forms.PictureBox
        Me.LBL_DELIVERY = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.LNK_DELIVERY_NEW = New System.Windows.Forms.LinkLabel
        Me.LNK_DELIVERY_CONSULT = New System.Windows.Forms.LinkLabel
        Me.LNK_DELIVERY_LIST = New System.Windows.Forms.LinkLabel
        Me.PCT_DELIVERY_NEW = New System.Windows.Forms.PictureBox
        Me.PCT_DELIVERY_CONSULT = New System.Windows.Forms.PictureBox
        Me.PCT_DELIVERY_LIST = New System.Windows.Forms.PictureBox
        Me.PNL_RECEIPT = New System.Windows.Forms.Panel
        Me.PCT_RECEIPT = New System.Windows.Forms.PictureBox
        Me.LBL_RECEIPT = New System.Windows.Forms.Label
        Me.LNK_RECEIPT_NEW = New System.Windows.Forms.LinkLabel
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.LNK_RECEIPT_LIST = New System.Windows.Forms.LinkLabel
        Me.LNK_RECEIPT_CONSULT = New System.Windows.Forms.LinkLabel
        Me.PCT_RECEIPT_CONSULT = New System.Windows.Forms.PictureBox
        Me.PCT_RECEIPT_NEW = New System.Windows.Forms.PictureBox
        Me.PCT_RECEIPT_LIST = New System.Windows.Forms.PictureBox
        Me.TAB_REPAIR = New System.Windows.Forms.TabPage
        Me.PNL_NEW_RECEIPT_RETURNFOROMREPAIR = New System.Windows.Forms.Panel
        Me.PictureBox16 = New System.Windows.Forms.PictureBox
        Me.PictureBox18 = New System.Windows.Forms.PictureBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.LNK_NEW_RECEIPT_RETURNFOROMREPAIR = New System.Windows.Forms.LinkLabel
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.PNL_NEW_RECEIPT_FORREPAIR = New System.Windows.Forms.Panel
        Me.LNK_NEW_RECEIPT_FORREPAIR = New System.Windows.Forms.LinkLabel
        Me.PCT_NEW_RECEIPT_FORREPAIR2 = New System.Windows.Forms.PictureBox
        Me.PCT_NEW_RECEIPT_FORREPAIR = New System.Windows.Forms.PictureBox
        Me.LBL_PCT_NEW_RECEIPT_FORREPAIR = New System.Windows.Forms.Label
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.PNL_NEW_DELIVERY_FORREPAIR = New System.Windows.Forms.Panel
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.LNK_NEW_DELIVERY_FORREPAIR = New System.Windows.Forms.LinkLabel
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.PNL_NEW_DELIVERY_RETURNFROMREPAIR = New System.Windows.Forms.Panel
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.LNK_NEW_DELIVERY_RETURNFROMREPAIR = New System.Windows.Forms.LinkLabel
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PanelRepair = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.TAB_ACCOUNTING = New System.Windows.Forms.TabPage
        Me.PNL_CUSTOMERCN = New System.Windows.Forms.Panel
        Me.PCT_CUSTOMERCN = New System.Windows.Forms.PictureBox
        Me.LBL_CUSTOMERCN = New System.Windows.Forms.Label
        Me.LNK_CUSTOMERCN = New System.Windows.Forms.LinkLabel
        Me.PNL_VENDORCN = New System.Windows.Forms.Panel
        Me.PCT_VENDORCN = New System.Windows.Forms.PictureBox
        Me.LBL_VENDORCN = New System.Windows.Forms.Label
        Me.LNK_VENDORCN = New System.Windows.Forms.LinkLabel
        Me.PNL_CUSTOMERINVOICE = New System.Windows.Forms.Panel
        Me.PCT_CUSTOMERINVOICE = New System.Windows.Forms.PictureBox
        Me.LBL_CUSTOMERINVOICE = New System.Windows.Forms.Label
        Me.LNK_CUSTOMERINVOICE = New System.Windows.Forms.LinkLabel
        Me.PNL_VENDORINVOICE = New System.Windows.Forms.Panel
        Me.PCT_VENDORINVOICE = New System.Windows.Forms.PictureBox
        Me.LBL_VENDORINVOICE = New System.Windows.Forms.Label
        Me.LNK_VENDORINVOICE = New System.Windows.Forms.LinkLabel
        Me.TAB_THIRD = New System.Windows.Forms.TabPage
        Me.PNL_STORE = New System.Windows.Forms.Panel
        Me.PCT_STORE = New System.Windows.Forms.PictureBox
        Me.LBL_STORE = New System.Windows.Forms.Label
        Me.LNK_STORE = New System.Windows.Forms.LinkLabel
        Me.PNL_COMPANYSITE = New System.Windows.Forms.Panel
        Me.PCT_OUTLET = New System.Windows.Forms.PictureBox
        Me.LBL_COMPANYSITE = New System.Windows.Forms.Label
        Me.LNK_COMPANYSITE = New System.Windows.Forms.LinkLabel
        Me.PNL_CONTACT = New System.Windows.Forms.Panel
        Me.Label16 = New System.Windows.Forms.Label
        Me.PCT_CONTACT = New System.Windows.Forms.PictureBox
        Me.LBL_CONTACT = New System.Windows.Forms.Label
        Me.LNK_CONTACT = New System.Windows.Forms.LinkLabel
        Me.LNK_NEW_CONTACT = New System.Windows.Forms.LinkLabel
        Me.PNL_FORWARDINGAGENT = New System.Windows.Forms.Panel
        Me.Label15 = New System.Windows.Forms.Label
        Me.PCT_FORWARDINGAGENT = New System.Windows.Forms.PictureBox
        Me.LBL_FORWARDINGAGENT = New System.Windows.Forms.Label
        Me.LNK_NEW_FORWARDING_AGENT = New System.Windows.Forms.LinkLabel
        Me.LNK_FORWARDINGAGENT = New System.Windows.Forms.LinkLabel
        Me.PNL_VENDOR = New System.Windows.Forms.Panel
        Me.Label21 = New System.Windows.Forms.Label
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.LNK_OPEN_VENDOR = New System.Windows.Forms.LinkLabel
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.LNK_NEW_VENDOR = New System.Windows.Forms.LinkLabel
        Me.PCT_VENDOR = New System.Windows.Forms.PictureBox
        Me.LNK_VENDOR = New System.Windows.Forms.LinkLabel
        Me.LBL_VENDOR = New System.Windows.Forms.Label
        Me.PNL_CUSTOMER = New System.Windows.Forms.Panel
        Me.Label20 = New System.Windows.Forms.Label
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.LNK_CUSTOMER = New System.Windows.Forms.LinkLabel
        Me.LBL_CUSTOMER = New System.Windows.Forms.Label
        Me.LNK_OPEN_CUSTOMER = New System.Windows.Forms.LinkLabel
        Me.Label13 = New System.Windows.Forms.Label
        Me.LNK_NEW_CUSTOMER = New System.Windows.Forms.LinkLabel
        Me.PCT_CUSTOMER = New System.Windows.Forms.PictureBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TAB_STOCK = New System.Windows.Forms.TabPage
        Me.PNL_STOCKANALYSIS = New System.Windows.Forms.Panel
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.PCT_StockAnalysis = New System.Windows.Forms.PictureBox
        Me.PNL_ILS = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.PCT_Sotck_ILS_PartsBase = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.PCT_ORDER_PREPARATION = New System.Windows.Forms.PictureBox
        Me.PNL_STOCKINVENTORY = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.PCT_StockInventory = New System.Windows.Forms.PictureBox
        Me.PNL_BINMANAGER = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.PCT_BINMANAGER = New System.Windows.Forms.PictureBox
        Me.PNL_PN = New System.Windows.Forms.Panel
        Me.LBL_PN = New System.Windows.Forms.Label
        Me.PCT_PN_CONSULT = New System.Windows.Forms.PictureBox
        Me.PCT_PN_NEW = New System.Windows.Forms.PictureBox
        Me.PCT_PN_LIST = New System.Windows.Forms.PictureBox
        Me.LNK_PN_LIST = New System.Windows.Forms.LinkLabel
        Me.LNK_PN_NEW = New System.Windows.Forms.LinkLabel
        Me.LNK_PN_CONSULT = New System.Windows.Forms.LinkLabel
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.PCT_PN = New System.Windows.Forms.PictureBox
        Me.TAB_PARAMETERS = New System.Windows.Forms.TabPage
        Me.PNL_PERSONNALDATA = New System.Windows.Forms.Panel
        Me.PCT_PERSONNALDATA = New System.Windows.Forms.PictureBox
        Me.LBL_PERSONNALDATA = New System.Windows.Forms.Label
        Me.LNK_PERSONNALDATA = New System.Windows.Forms.LinkLabel
        Me.PNL_USERS = New System.Windows.Forms.Panel
        Me.PCT_USERSRIGHTS = New System.Windows.Forms.PictureBox
        Me.LNK_USERS = New System.Windows.Forms.LinkLabel
        Me.LBL_USERS = New System.Windows.Forms.Label
        Me.PNL_GENERALDATA = New System.Windows.Forms.Panel
        Me.PCT_GENERALDATA = New System.Windows.Forms.PictureBox
        Me.LBL_GENERALDATA = New System.Windows.Forms.Label
        Me.LNK_GENERALDATA = New System.Windows.Forms.LinkLabel
        Me.CHB_STARTUP = New System.Windows.Forms.CheckBox
        Me.TAB_MENU.SuspendLayout()
        Me.TAB_PURCHASE.SuspendLayout()
        Me.PNL_PO.SuspendLayout()
        CType(Me.PCT_PO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCT_PO_CONSULT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCT_PO_NEW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCT_PO_LIST, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_REQUISITION.SuspendLayout()
        CType(Me.PCT_REQUISITION, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCT_REQUISITION_NEW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCT_REQUISITION_CONSULT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCT_REQUISITION_LIST, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_RFQ.SuspendLayout()
        CType(Me.PCT_RFQ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCT_RFQ_CONSULT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCT_RFQ_NEW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCT_RFQ_LIST, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_QUOTATION.SuspendLayout()
        CType(Me.PCT_QUOTATION, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCT_QTN_CONSULT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCT_QTN_LIST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCT_QTN_NEW, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_DELIVERY.SuspendLayout()
        CType(Me.PCT_DELIVERY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCT_DELIVERY_NEW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCT_DELIVERY_CONSULT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCT_DELIVERY_LIST, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_RECEIPT.SuspendLayout()
        CType(Me.PCT_RECEIPT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCT_RECEIPT_CONSULT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCT_RECEIPT_NEW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCT_RECEIPT_LIST, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_REPAIR.SuspendLayout()
        Me.PNL_NEW_RECEIPT_RETURNFOROMREPAIR.SuspendLayout()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_NEW_RECEIPT_FORREPAIR.SuspendLayout()
        CType(Me.PCT_NEW_RECEIPT_FORREPAIR2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCT_NEW_RECEIPT_FORREPAIR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_NEW_DELIVERY_FORREPAIR.SuspendLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_NEW_DELIVERY_RETURNFROMREPAIR.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelRepair.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_ACCOUNTING.SuspendLayout()
        Me.PNL_CUSTOMERCN.SuspendLayout()
        CType(Me.PCT_CUSTOMERCN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_VENDORCN.SuspendLayout()
        CType(Me.PCT_VENDORCN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_CUSTOMERINVOICE.SuspendLayout()
        CType(Me.PCT_CUSTOMERINVOICE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_VENDORINVOICE.SuspendLayout()
        CType(Me.PCT_VENDORINVOICE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_THIRD.SuspendLayout()
        Me.PNL_STORE.SuspendLayout()
        CType(Me.PCT_STORE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_COMPANYSITE.SuspendLayout()
        CType(Me.PCT_OUTLET, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_CONTACT.SuspendLayout()
        CType(Me.PCT_CONTACT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_FORWARDINGAGENT.SuspendLayout()
        CType(Me.PCT_FORWARDINGAGENT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_VENDOR.SuspendLayout()
        CType(Me.PCT_VENDOR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_CUSTOMER.SuspendLayout()
        CType(Me.PCT_CUSTOMER, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_STOCK.SuspendLayout()
        Me.PNL_STOCKANALYSIS.SuspendLayout()
        CType(Me.PCT_StockAnalysis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_ILS.SuspendLayout()
        CType(Me.PCT_Sotck_ILS_PartsBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PCT_ORDER_PREPARATION, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_STOCKINVENTORY.SuspendLayout()
        CType(Me.PCT_StockInventory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_BINMANAGER.SuspendLayout()
        CType(Me.PCT_BINMANAGER, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_PN.SuspendLayout()
        CType(Me.PCT_PN_CONSULT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCT_PN_NEW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCT_PN_LIST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCT_PN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_PARAMETERS.SuspendLayout()
        Me.PNL_PERSONNALDATA.SuspendLayout()
        CType(Me.PCT_PERSONNALDATA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_USERS.SuspendLayout()
        CType(Me.PCT_USERSRIGHTS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_GENERALDATA.SuspendLayout()
        CType(Me.PCT_GENERALDATA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TAB_MENU
        '
        Me.TAB_MENU.Controls.Add(Me.TAB_PURCHASE)
        Me.TAB_MENU.Controls.Add(Me.TAB_REPAIR)
        Me.TAB_MENU.Controls.Add(Me.TAB_ACCOUNTING)
        Me.TAB_MENU.Controls.Add(Me.TAB_THIRD)
        Me.TAB_MENU.Controls.Add(Me.TAB_STOCK)
        Me.TAB_MENU.Controls.Add(Me.TAB_PARAMETERS)
        resources.ApplyResources(Me.TAB_MENU, "TAB_MENU")
        Me.TAB_MENU.Multiline = True
        Me.TAB_MENU.Name = "TAB_MENU"
        Me.TAB_MENU.SelectedIndex = 0
        Me.TAB_MENU.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'TAB_PURCHASE
        '
        Me.TAB_PURCHASE.Controls.Add(Me.PNL_PO)
        Me.TAB_PURCHASE.Controls.Add(Me.PNL_REQUISITION)
        Me.TAB_PURCHASE.Controls.Add(Me.PNL_RFQ)
        Me.TAB_PURCHASE.Controls.Add(Me.PNL_QUOTATION)
        Me.TAB_PURCHASE.Controls.Add(Me.PNL_DELIVERY)
        Me.TAB_PURCHASE.Controls.Add(Me.PNL_RECEIPT)
        Me.TAB_PURCHASE.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.TAB_PURCHASE, "TAB_PURCHASE")
        Me.TAB_PURCHASE.Name = "TAB_PURCHASE"
        Me.TAB_PURCHASE.UseVisualStyleBackColor = True
        '
        'PNL_PO
        '
        Me.PNL_PO.Controls.Add(Me.PCT_PO)
        Me.PNL_PO.Controls.Add(Me.LBL_PO)
        Me.PNL_PO.Controls.Add(Me.LNK_PO_NEW)
        Me.PNL_PO.Controls.Add(Me.GroupBox5)
        Me.PNL_PO.Controls.Add(Me.LNK_PO_CONSULT)
        Me.PNL_PO.Controls.Add(Me.LNK_PO_LIST)
        Me.PNL_PO.Controls.Add(Me.PCT_PO_CONSULT)
        Me.PNL_PO.Controls.Add(Me.PCT_PO_NEW)
        Me.PNL_PO.Controls.Add(Me.PCT_PO_LIST)
        resources.ApplyResources(Me.PNL_PO, "PNL_PO")
        Me.PNL_PO.Name = "PNL_PO"
        '
        'PCT_PO
        '
        Me.PCT_PO.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_PO, "PCT_PO")
        Me.PCT_PO.Name = "PCT_PO"
        Me.PCT_PO.TabStop = False
        Me.PCT_PO.Tag = "PO64"
        '
        'LBL_PO
        '
        resources.ApplyResources(Me.LBL_PO, "LBL_PO")
        Me.LBL_PO.ForeColor = System.Drawing.Color.SteelBlue
        Me.LBL_PO.Name = "LBL_PO"
        '
        'LNK_PO_NEW
        '
        resources.ApplyResources(Me.LNK_PO_NEW, "LNK_PO_NEW")
        Me.LNK_PO_NEW.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_PO_NEW.LinkColor = System.Drawing.Color.Black
        Me.LNK_PO_NEW.Name = "LNK_PO_NEW"
        Me.LNK_PO_NEW.TabStop = True
        Me.LNK_PO_NEW.Tag = "Users"
        Me.LNK_PO_NEW.UseCompatibleTextRendering = True
        '
        'GroupBox5
        '
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'LNK_PO_CONSULT
        '
        resources.ApplyResources(Me.LNK_PO_CONSULT, "LNK_PO_CONSULT")
        Me.LNK_PO_CONSULT.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_PO_CONSULT.LinkColor = System.Drawing.Color.Black
        Me.LNK_PO_CONSULT.Name = "LNK_PO_CONSULT"
        Me.LNK_PO_CONSULT.TabStop = True
        Me.LNK_PO_CONSULT.Tag = "Users"
        Me.LNK_PO_CONSULT.UseCompatibleTextRendering = True
        '
        'LNK_PO_LIST
        '
        resources.ApplyResources(Me.LNK_PO_LIST, "LNK_PO_LIST")
        Me.LNK_PO_LIST.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_PO_LIST.LinkColor = System.Drawing.Color.Black
        Me.LNK_PO_LIST.Name = "LNK_PO_LIST"
        Me.LNK_PO_LIST.TabStop = True
        Me.LNK_PO_LIST.Tag = "Users"
        Me.LNK_PO_LIST.UseCompatibleTextRendering = True
        '
        'PCT_PO_CONSULT
        '
        Me.PCT_PO_CONSULT.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_PO_CONSULT, "PCT_PO_CONSULT")
        Me.PCT_PO_CONSULT.Name = "PCT_PO_CONSULT"
        Me.PCT_PO_CONSULT.TabStop = False
        '
        'PCT_PO_NEW
        '
        Me.PCT_PO_NEW.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_PO_NEW, "PCT_PO_NEW")
        Me.PCT_PO_NEW.Name = "PCT_PO_NEW"
        Me.PCT_PO_NEW.TabStop = False
        '
        'PCT_PO_LIST
        '
        Me.PCT_PO_LIST.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_PO_LIST, "PCT_PO_LIST")
        Me.PCT_PO_LIST.Name = "PCT_PO_LIST"
        Me.PCT_PO_LIST.TabStop = False
        '
        'PNL_REQUISITION
        '
        Me.PNL_REQUISITION.Controls.Add(Me.PCT_REQUISITION)
        Me.PNL_REQUISITION.Controls.Add(Me.LBL_REQUISITION)
        Me.PNL_REQUISITION.Controls.Add(Me.GroupBox2)
        Me.PNL_REQUISITION.Controls.Add(Me.LNK_REQUISITION_NEW)
        Me.PNL_REQUISITION.Controls.Add(Me.LNK_REQUISITION_CONSULT)
        Me.PNL_REQUISITION.Controls.Add(Me.LNK_REQUISITION_LIST)
        Me.PNL_REQUISITION.Controls.Add(Me.PCT_REQUISITION_NEW)
        Me.PNL_REQUISITION.Controls.Add(Me.PCT_REQUISITION_CONSULT)
        Me.PNL_REQUISITION.Controls.Add(Me.PCT_REQUISITION_LIST)
        resources.ApplyResources(Me.PNL_REQUISITION, "PNL_REQUISITION")
        Me.PNL_REQUISITION.Name = "PNL_REQUISITION"
        '
        'PCT_REQUISITION
        '
        Me.PCT_REQUISITION.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_REQUISITION, "PCT_REQUISITION")
        Me.PCT_REQUISITION.Name = "PCT_REQUISITION"
        Me.PCT_REQUISITION.TabStop = False
        Me.PCT_REQUISITION.Tag = "Requisition64"
        '
        'LBL_REQUISITION
        '
        resources.ApplyResources(Me.LBL_REQUISITION, "LBL_REQUISITION")
        Me.LBL_REQUISITION.ForeColor = System.Drawing.Color.SteelBlue
        Me.LBL_REQUISITION.Name = "LBL_REQUISITION"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'LNK_REQUISITION_NEW
        '
        resources.ApplyResources(Me.LNK_REQUISITION_NEW, "LNK_REQUISITION_NEW")
        Me.LNK_REQUISITION_NEW.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_REQUISITION_NEW.LinkColor = System.Drawing.Color.Black
        Me.LNK_REQUISITION_NEW.Name = "LNK_REQUISITION_NEW"
        Me.LNK_REQUISITION_NEW.TabStop = True
        Me.LNK_REQUISITION_NEW.Tag = "Users"
        Me.LNK_REQUISITION_NEW.UseCompatibleTextRendering = True
        '
        'LNK_REQUISITION_CONSULT
        '
        resources.ApplyResources(Me.LNK_REQUISITION_CONSULT, "LNK_REQUISITION_CONSULT")
        Me.LNK_REQUISITION_CONSULT.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_REQUISITION_CONSULT.LinkColor = System.Drawing.Color.Black
        Me.LNK_REQUISITION_CONSULT.Name = "LNK_REQUISITION_CONSULT"
        Me.LNK_REQUISITION_CONSULT.TabStop = True
        Me.LNK_REQUISITION_CONSULT.Tag = "Users"
        Me.LNK_REQUISITION_CONSULT.UseCompatibleTextRendering = True
        '
        'LNK_REQUISITION_LIST
        '
        resources.ApplyResources(Me.LNK_REQUISITION_LIST, "LNK_REQUISITION_LIST")
        Me.LNK_REQUISITION_LIST.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_REQUISITION_LIST.LinkColor = System.Drawing.Color.Black
        Me.LNK_REQUISITION_LIST.Name = "LNK_REQUISITION_LIST"
        Me.LNK_REQUISITION_LIST.TabStop = True
        Me.LNK_REQUISITION_LIST.Tag = "Users"
        Me.LNK_REQUISITION_LIST.UseCompatibleTextRendering = True
        '
        'PCT_REQUISITION_NEW
        '
        Me.PCT_REQUISITION_NEW.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_REQUISITION_NEW, "PCT_REQUISITION_NEW")
        Me.PCT_REQUISITION_NEW.Name = "PCT_REQUISITION_NEW"
        Me.PCT_REQUISITION_NEW.TabStop = False
        '
        'PCT_REQUISITION_CONSULT
        '
        Me.PCT_REQUISITION_CONSULT.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_REQUISITION_CONSULT, "PCT_REQUISITION_CONSULT")
        Me.PCT_REQUISITION_CONSULT.Name = "PCT_REQUISITION_CONSULT"
        Me.PCT_REQUISITION_CONSULT.TabStop = False
        '
        'PCT_REQUISITION_LIST
        '
        Me.PCT_REQUISITION_LIST.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_REQUISITION_LIST, "PCT_REQUISITION_LIST")
        Me.PCT_REQUISITION_LIST.Name = "PCT_REQUISITION_LIST"
        Me.PCT_REQUISITION_LIST.TabStop = False
        '
        'PNL_RFQ
        '
        Me.PNL_RFQ.Controls.Add(Me.PCT_RFQ)
        Me.PNL_RFQ.Controls.Add(Me.LBL_RFQ)
        Me.PNL_RFQ.Controls.Add(Me.GroupBox4)
        Me.PNL_RFQ.Controls.Add(Me.LNK_RFQ_LIST)
        Me.PNL_RFQ.Controls.Add(Me.LNK_RFQ_NEW)
        Me.PNL_RFQ.Controls.Add(Me.LNK_RFQ_CONSULT)
        Me.PNL_RFQ.Controls.Add(Me.PCT_RFQ_CONSULT)
        Me.PNL_RFQ.Controls.Add(Me.PCT_RFQ_NEW)
        Me.PNL_RFQ.Controls.Add(Me.PCT_RFQ_LIST)
        resources.ApplyResources(Me.PNL_RFQ, "PNL_RFQ")
        Me.PNL_RFQ.Name = "PNL_RFQ"
        '
        'PCT_RFQ
        '
        Me.PCT_RFQ.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_RFQ, "PCT_RFQ")
        Me.PCT_RFQ.Name = "PCT_RFQ"
        Me.PCT_RFQ.TabStop = False
        Me.PCT_RFQ.Tag = "RFQ64"
        '
        'LBL_RFQ
        '
        resources.ApplyResources(Me.LBL_RFQ, "LBL_RFQ")
        Me.LBL_RFQ.ForeColor = System.Drawing.Color.SteelBlue
        Me.LBL_RFQ.Name = "LBL_RFQ"
        '
        'GroupBox4
        '
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'LNK_RFQ_LIST
        '
        resources.ApplyResources(Me.LNK_RFQ_LIST, "LNK_RFQ_LIST")
        Me.LNK_RFQ_LIST.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_RFQ_LIST.LinkColor = System.Drawing.Color.Black
        Me.LNK_RFQ_LIST.Name = "LNK_RFQ_LIST"
        Me.LNK_RFQ_LIST.TabStop = True
        Me.LNK_RFQ_LIST.Tag = "Users"
        Me.LNK_RFQ_LIST.UseCompatibleTextRendering = True
        '
        'LNK_RFQ_NEW
        '
        resources.ApplyResources(Me.LNK_RFQ_NEW, "LNK_RFQ_NEW")
        Me.LNK_RFQ_NEW.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_RFQ_NEW.LinkColor = System.Drawing.Color.Black
        Me.LNK_RFQ_NEW.Name = "LNK_RFQ_NEW"
        Me.LNK_RFQ_NEW.TabStop = True
        Me.LNK_RFQ_NEW.Tag = "Users"
        Me.LNK_RFQ_NEW.UseCompatibleTextRendering = True
        '
        'LNK_RFQ_CONSULT
        '
        resources.ApplyResources(Me.LNK_RFQ_CONSULT, "LNK_RFQ_CONSULT")
        Me.LNK_RFQ_CONSULT.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_RFQ_CONSULT.LinkColor = System.Drawing.Color.Black
        Me.LNK_RFQ_CONSULT.Name = "LNK_RFQ_CONSULT"
        Me.LNK_RFQ_CONSULT.TabStop = True
        Me.LNK_RFQ_CONSULT.Tag = "Users"
        Me.LNK_RFQ_CONSULT.UseCompatibleTextRendering = True
        '
        'PCT_RFQ_CONSULT
        '
        Me.PCT_RFQ_CONSULT.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_RFQ_CONSULT, "PCT_RFQ_CONSULT")
        Me.PCT_RFQ_CONSULT.Name = "PCT_RFQ_CONSULT"
        Me.PCT_RFQ_CONSULT.TabStop = False
        '
        'PCT_RFQ_NEW
        '
        Me.PCT_RFQ_NEW.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_RFQ_NEW, "PCT_RFQ_NEW")
        Me.PCT_RFQ_NEW.Name = "PCT_RFQ_NEW"
        Me.PCT_RFQ_NEW.TabStop = False
        '
        'PCT_RFQ_LIST
        '
        Me.PCT_RFQ_LIST.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_RFQ_LIST, "PCT_RFQ_LIST")
        Me.PCT_RFQ_LIST.Name = "PCT_RFQ_LIST"
        Me.PCT_RFQ_LIST.TabStop = False
        '
        'PNL_QUOTATION
        '
        Me.PNL_QUOTATION.Controls.Add(Me.LBL_QUOTATION)
        Me.PNL_QUOTATION.Controls.Add(Me.GroupBox1)
        Me.PNL_QUOTATION.Controls.Add(Me.PCT_QUOTATION)
        Me.PNL_QUOTATION.Controls.Add(Me.LNK_QTN_LIST)
        Me.PNL_QUOTATION.Controls.Add(Me.LNK_QTN_NEW)
        Me.PNL_QUOTATION.Controls.Add(Me.LNK_QTN_CONSULT)
        Me.PNL_QUOTATION.Controls.Add(Me.PCT_QTN_CONSULT)
        Me.PNL_QUOTATION.Controls.Add(Me.PCT_QTN_LIST)
        Me.PNL_QUOTATION.Controls.Add(Me.PCT_QTN_NEW)
        Me.PNL_QUOTATION.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.PNL_QUOTATION, "PNL_QUOTATION")
        Me.PNL_QUOTATION.Name = "PNL_QUOTATION"
        '
        'LBL_QUOTATION
        '
        resources.ApplyResources(Me.LBL_QUOTATION, "LBL_QUOTATION")
        Me.LBL_QUOTATION.ForeColor = System.Drawing.Color.SteelBlue
        Me.LBL_QUOTATION.Name = "LBL_QUOTATION"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'PCT_QUOTATION
        '
        Me.PCT_QUOTATION.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_QUOTATION, "PCT_QUOTATION")
        Me.PCT_QUOTATION.Name = "PCT_QUOTATION"
        Me.PCT_QUOTATION.TabStop = False
        Me.PCT_QUOTATION.Tag = "Quotation64"
        '
        'LNK_QTN_LIST
        '
        resources.ApplyResources(Me.LNK_QTN_LIST, "LNK_QTN_LIST")
        Me.LNK_QTN_LIST.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_QTN_LIST.LinkColor = System.Drawing.Color.Black
        Me.LNK_QTN_LIST.Name = "LNK_QTN_LIST"
        Me.LNK_QTN_LIST.TabStop = True
        Me.LNK_QTN_LIST.Tag = "Users"
        Me.LNK_QTN_LIST.UseCompatibleTextRendering = True
        '
        'LNK_QTN_NEW
        '
        resources.ApplyResources(Me.LNK_QTN_NEW, "LNK_QTN_NEW")
        Me.LNK_QTN_NEW.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_QTN_NEW.LinkColor = System.Drawing.Color.Black
        Me.LNK_QTN_NEW.Name = "LNK_QTN_NEW"
        Me.LNK_QTN_NEW.TabStop = True
        Me.LNK_QTN_NEW.Tag = "Users"
        Me.LNK_QTN_NEW.UseCompatibleTextRendering = True
        '
        'LNK_QTN_CONSULT
        '
        resources.ApplyResources(Me.LNK_QTN_CONSULT, "LNK_QTN_CONSULT")
        Me.LNK_QTN_CONSULT.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_QTN_CONSULT.LinkColor = System.Drawing.Color.Black
        Me.LNK_QTN_CONSULT.Name = "LNK_QTN_CONSULT"
        Me.LNK_QTN_CONSULT.TabStop = True
        Me.LNK_QTN_CONSULT.Tag = "Users"
        Me.LNK_QTN_CONSULT.UseCompatibleTextRendering = True
        '
        'PCT_QTN_CONSULT
        '
        Me.PCT_QTN_CONSULT.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_QTN_CONSULT, "PCT_QTN_CONSULT")
        Me.PCT_QTN_CONSULT.Name = "PCT_QTN_CONSULT"
        Me.PCT_QTN_CONSULT.TabStop = False
        '
        'PCT_QTN_LIST
        '
        Me.PCT_QTN_LIST.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_QTN_LIST, "PCT_QTN_LIST")
        Me.PCT_QTN_LIST.Name = "PCT_QTN_LIST"
        Me.PCT_QTN_LIST.TabStop = False
        '
        'PCT_QTN_NEW
        '
        Me.PCT_QTN_NEW.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_QTN_NEW, "PCT_QTN_NEW")
        Me.PCT_QTN_NEW.Name = "PCT_QTN_NEW"
        Me.PCT_QTN_NEW.TabStop = False
        '
        'PNL_DELIVERY
        '
        Me.PNL_DELIVERY.Controls.Add(Me.PCT_DELIVERY)
        Me.PNL_DELIVERY.Controls.Add(Me.LBL_DELIVERY)
        Me.PNL_DELIVERY.Controls.Add(Me.GroupBox3)
        Me.PNL_DELIVERY.Controls.Add(Me.LNK_DELIVERY_NEW)
        Me.PNL_DELIVERY.Controls.Add(Me.LNK_DELIVERY_CONSULT)
        Me.PNL_DELIVERY.Controls.Add(Me.LNK_DELIVERY_LIST)
        Me.PNL_DELIVERY.Controls.Add(Me.PCT_DELIVERY_NEW)
        Me.PNL_DELIVERY.Controls.Add(Me.PCT_DELIVERY_CONSULT)
        Me.PNL_DELIVERY.Controls.Add(Me.PCT_DELIVERY_LIST)
        resources.ApplyResources(Me.PNL_DELIVERY, "PNL_DELIVERY")
        Me.PNL_DELIVERY.Name = "PNL_DELIVERY"
        '
        'PCT_DELIVERY
        '
        resources.ApplyResources(Me.PCT_DELIVERY, "PCT_DELIVERY")
        Me.PCT_DELIVERY.Name = "PCT_DELIVERY"
        Me.PCT_DELIVERY.TabStop = False
        Me.PCT_DELIVERY.Tag = "Delivery64"
        '
        'LBL_DELIVERY
        '
        resources.ApplyResources(Me.LBL_DELIVERY, "LBL_DELIVERY")
        Me.LBL_DELIVERY.ForeColor = System.Drawing.Color.SteelBlue
        Me.LBL_DELIVERY.Name = "LBL_DELIVERY"
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'LNK_DELIVERY_NEW
        '
        resources.ApplyResources(Me.LNK_DELIVERY_NEW, "LNK_DELIVERY_NEW")
        Me.LNK_DELIVERY_NEW.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_DELIVERY_NEW.LinkColor = System.Drawing.Color.Black
        Me.LNK_DELIVERY_NEW.Name = "LNK_DELIVERY_NEW"
        Me.LNK_DELIVERY_NEW.TabStop = True
        Me.LNK_DELIVERY_NEW.Tag = "Users"
        Me.LNK_DELIVERY_NEW.UseCompatibleTextRendering = True
        '
        'LNK_DELIVERY_CONSULT
        '
        resources.ApplyResources(Me.LNK_DELIVERY_CONSULT, "LNK_DELIVERY_CONSULT")
        Me.LNK_DELIVERY_CONSULT.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_DELIVERY_CONSULT.LinkColor = System.Drawing.Color.Black
        Me.LNK_DELIVERY_CONSULT.Name = "LNK_DELIVERY_CONSULT"
        Me.LNK_DELIVERY_CONSULT.TabStop = True
        Me.LNK_DELIVERY_CONSULT.Tag = "Users"
        Me.LNK_DELIVERY_CONSULT.UseCompatibleTextRendering = True
        '
        'LNK_DELIVERY_LIST
        '
        resources.ApplyResources(Me.LNK_DELIVERY_LIST, "LNK_DELIVERY_LIST")
        Me.LNK_DELIVERY_LIST.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_DELIVERY_LIST.LinkColor = System.Drawing.Color.Black
        Me.LNK_DELIVERY_LIST.Name = "LNK_DELIVERY_LIST"
        Me.LNK_DELIVERY_LIST.TabStop = True
        Me.LNK_DELIVERY_LIST.Tag = "Users"
        Me.LNK_DELIVERY_LIST.UseCompatibleTextRendering = True
        '
        'PCT_DELIVERY_NEW
        '
        Me.PCT_DELIVERY_NEW.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_DELIVERY_NEW, "PCT_DELIVERY_NEW")
        Me.PCT_DELIVERY_NEW.Name = "PCT_DELIVERY_NEW"
        Me.PCT_DELIVERY_NEW.TabStop = False
        '
        'PCT_DELIVERY_CONSULT
        '
        Me.PCT_DELIVERY_CONSULT.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_DELIVERY_CONSULT, "PCT_DELIVERY_CONSULT")
        Me.PCT_DELIVERY_CONSULT.Name = "PCT_DELIVERY_CONSULT"
        Me.PCT_DELIVERY_CONSULT.TabStop = False
        '
        'PCT_DELIVERY_LIST
        '
        Me.PCT_DELIVERY_LIST.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_DELIVERY_LIST, "PCT_DELIVERY_LIST")
        Me.PCT_DELIVERY_LIST.Name = "PCT_DELIVERY_LIST"
        Me.PCT_DELIVERY_LIST.TabStop = False
        '
        'PNL_RECEIPT
        '
        Me.PNL_RECEIPT.Controls.Add(Me.PCT_RECEIPT)
        Me.PNL_RECEIPT.Controls.Add(Me.LBL_RECEIPT)
        Me.PNL_RECEIPT.Controls.Add(Me.LNK_RECEIPT_NEW)
        Me.PNL_RECEIPT.Controls.Add(Me.GroupBox6)
        Me.PNL_RECEIPT.Controls.Add(Me.LNK_RECEIPT_LIST)
        Me.PNL_RECEIPT.Controls.Add(Me.LNK_RECEIPT_CONSULT)
        Me.PNL_RECEIPT.Controls.Add(Me.PCT_RECEIPT_CONSULT)
        Me.PNL_RECEIPT.Controls.Add(Me.PCT_RECEIPT_NEW)
        Me.PNL_RECEIPT.Controls.Add(Me.PCT_RECEIPT_LIST)
        resources.ApplyResources(Me.PNL_RECEIPT, "PNL_RECEIPT")
        Me.PNL_RECEIPT.Name = "PNL_RECEIPT"
        '
        'PCT_RECEIPT
        '
        resources.ApplyResources(Me.PCT_RECEIPT, "PCT_RECEIPT")
        Me.PCT_RECEIPT.Name = "PCT_RECEIPT"
        Me.PCT_RECEIPT.TabStop = False
        Me.PCT_RECEIPT.Tag = "Receipt64"
        '
        'LBL_RECEIPT
        '
        resources.ApplyResources(Me.LBL_RECEIPT, "LBL_RECEIPT")
        Me.LBL_RECEIPT.ForeColor = System.Drawing.Color.SteelBlue
        Me.LBL_RECEIPT.Name = "LBL_RECEIPT"
        '
        'LNK_RECEIPT_NEW
        '
        resources.ApplyResources(Me.LNK_RECEIPT_NEW, "LNK_RECEIPT_NEW")
        Me.LNK_RECEIPT_NEW.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_RECEIPT_NEW.LinkColor = System.Drawing.Color.Black
        Me.LNK_RECEIPT_NEW.Name = "LNK_RECEIPT_NEW"
        Me.LNK_RECEIPT_NEW.TabStop = True
        Me.LNK_RECEIPT_NEW.Tag = "Users"
        Me.LNK_RECEIPT_NEW.UseCompatibleTextRendering = True
        '
        'GroupBox6
        '
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'LNK_RECEIPT_LIST
        '
        resources.ApplyResources(Me.LNK_RECEIPT_LIST, "LNK_RECEIPT_LIST")
        Me.LNK_RECEIPT_LIST.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_RECEIPT_LIST.LinkColor = System.Drawing.Color.Black
        Me.LNK_RECEIPT_LIST.Name = "LNK_RECEIPT_LIST"
        Me.LNK_RECEIPT_LIST.TabStop = True
        Me.LNK_RECEIPT_LIST.Tag = "Users"
        Me.LNK_RECEIPT_LIST.UseCompatibleTextRendering = True
        '
        'LNK_RECEIPT_CONSULT
        '
        resources.ApplyResources(Me.LNK_RECEIPT_CONSULT, "LNK_RECEIPT_CONSULT")
        Me.LNK_RECEIPT_CONSULT.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_RECEIPT_CONSULT.LinkColor = System.Drawing.Color.Black
        Me.LNK_RECEIPT_CONSULT.Name = "LNK_RECEIPT_CONSULT"
        Me.LNK_RECEIPT_CONSULT.TabStop = True
        Me.LNK_RECEIPT_CONSULT.Tag = "Users"
        Me.LNK_RECEIPT_CONSULT.UseCompatibleTextRendering = True
        '
        'PCT_RECEIPT_CONSULT
        '
        Me.PCT_RECEIPT_CONSULT.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_RECEIPT_CONSULT, "PCT_RECEIPT_CONSULT")
        Me.PCT_RECEIPT_CONSULT.Name = "PCT_RECEIPT_CONSULT"
        Me.PCT_RECEIPT_CONSULT.TabStop = False
        '
        'PCT_RECEIPT_NEW
        '
        Me.PCT_RECEIPT_NEW.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_RECEIPT_NEW, "PCT_RECEIPT_NEW")
        Me.PCT_RECEIPT_NEW.Name = "PCT_RECEIPT_NEW"
        Me.PCT_RECEIPT_NEW.TabStop = False
        '
        'PCT_RECEIPT_LIST
        '
        Me.PCT_RECEIPT_LIST.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_RECEIPT_LIST, "PCT_RECEIPT_LIST")
        Me.PCT_RECEIPT_LIST.Name = "PCT_RECEIPT_LIST"
        Me.PCT_RECEIPT_LIST.TabStop = False
        '
        'TAB_REPAIR
        '
        Me.TAB_REPAIR.Controls.Add(Me.PNL_NEW_RECEIPT_RETURNFOROMREPAIR)
        Me.TAB_REPAIR.Controls.Add(Me.PNL_NEW_RECEIPT_FORREPAIR)
        Me.TAB_REPAIR.Controls.Add(Me.PNL_NEW_DELIVERY_FORREPAIR)
        Me.TAB_REPAIR.Controls.Add(Me.PNL_NEW_DELIVERY_RETURNFROMREPAIR)
        Me.TAB_REPAIR.Controls.Add(Me.Panel4)
        Me.TAB_REPAIR.Controls.Add(Me.PanelRepair)
        resources.ApplyResources(Me.TAB_REPAIR, "TAB_REPAIR")
        Me.TAB_REPAIR.Name = "TAB_REPAIR"
        Me.TAB_REPAIR.UseVisualStyleBackColor = True
        '
        'PNL_NEW_RECEIPT_RETURNFOROMREPAIR
        '
        Me.PNL_NEW_RECEIPT_RETURNFOROMREPAIR.Controls.Add(Me.PictureBox16)
        Me.PNL_NEW_RECEIPT_RETURNFOROMREPAIR.Controls.Add(Me.PictureBox18)
        Me.PNL_NEW_RECEIPT_RETURNFOROMREPAIR.Controls.Add(Me.Label12)
        Me.PNL_NEW_RECEIPT_RETURNFOROMREPAIR.Controls.Add(Me.LNK_NEW_RECEIPT_RETURNFOROMREPAIR)
        Me.PNL_NEW_RECEIPT_RETURNFOROMREPAIR.Controls.Add(Me.GroupBox16)
        resources.ApplyResources(Me.PNL_NEW_RECEIPT_RETURNFOROMREPAIR, "PNL_NEW_RECEIPT_RETURNFOROMREPAIR")
        Me.PNL_NEW_RECEIPT_RETURNFOROMREPAIR.Name = "PNL_NEW_RECEIPT_RETURNFOROMREPAIR"
        '
        'PictureBox16
        '
        Me.PictureBox16.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PictureBox16, "PictureBox16")
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.TabStop = False
        '
        'PictureBox18
        '
        resources.ApplyResources(Me.PictureBox18, "PictureBox18")
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.TabStop = False
        Me.PictureBox18.Tag = "Receipt64"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label12.Name = "Label12"
        '
        'LNK_NEW_RECEIPT_RETURNFOROMREPAIR
        '
        resources.ApplyResources(Me.LNK_NEW_RECEIPT_RETURNFOROMREPAIR, "LNK_NEW_RECEIPT_RETURNFOROMREPAIR")
        Me.LNK_NEW_RECEIPT_RETURNFOROMREPAIR.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_NEW_RECEIPT_RETURNFOROMREPAIR.LinkColor = System.Drawing.Color.Black
        Me.LNK_NEW_RECEIPT_RETURNFOROMREPAIR.Name = "LNK_NEW_RECEIPT_RETURNFOROMREPAIR"
        Me.LNK_NEW_RECEIPT_RETURNFOROMREPAIR.TabStop = True
        Me.LNK_NEW_RECEIPT_RETURNFOROMREPAIR.Tag = "Users"
        Me.LNK_NEW_RECEIPT_RETURNFOROMREPAIR.UseCompatibleTextRendering = True
        '
        'GroupBox16
        '
        resources.ApplyResources(Me.GroupBox16, "GroupBox16")
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.TabStop = False
        '
        'PNL_NEW_RECEIPT_FORREPAIR
        '
        Me.PNL_NEW_RECEIPT_FORREPAIR.Controls.Add(Me.LNK_NEW_RECEIPT_FORREPAIR)
        Me.PNL_NEW_RECEIPT_FORREPAIR.Controls.Add(Me.PCT_NEW_RECEIPT_FORREPAIR2)
        Me.PNL_NEW_RECEIPT_FORREPAIR.Controls.Add(Me.PCT_NEW_RECEIPT_FORREPAIR)
        Me.PNL_NEW_RECEIPT_FORREPAIR.Controls.Add(Me.LBL_PCT_NEW_RECEIPT_FORREPAIR)
        Me.PNL_NEW_RECEIPT_FORREPAIR.Controls.Add(Me.GroupBox15)
        resources.ApplyResources(Me.PNL_NEW_RECEIPT_FORREPAIR, "PNL_NEW_RECEIPT_FORREPAIR")
        Me.PNL_NEW_RECEIPT_FORREPAIR.Name = "PNL_NEW_RECEIPT_FORREPAIR"
        '
        'LNK_NEW_RECEIPT_FORREPAIR
        '
        resources.ApplyResources(Me.LNK_NEW_RECEIPT_FORREPAIR, "LNK_NEW_RECEIPT_FORREPAIR")
        Me.LNK_NEW_RECEIPT_FORREPAIR.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_NEW_RECEIPT_FORREPAIR.LinkColor = System.Drawing.Color.Black
        Me.LNK_NEW_RECEIPT_FORREPAIR.Name = "LNK_NEW_RECEIPT_FORREPAIR"
        Me.LNK_NEW_RECEIPT_FORREPAIR.TabStop = True
        Me.LNK_NEW_RECEIPT_FORREPAIR.Tag = "Users"
        Me.LNK_NEW_RECEIPT_FORREPAIR.UseCompatibleTextRendering = True
        '
        'PCT_NEW_RECEIPT_FORREPAIR2
        '
        Me.PCT_NEW_RECEIPT_FORREPAIR2.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_NEW_RECEIPT_FORREPAIR2, "PCT_NEW_RECEIPT_FORREPAIR2")
        Me.PCT_NEW_RECEIPT_FORREPAIR2.Name = "PCT_NEW_RECEIPT_FORREPAIR2"
        Me.PCT_NEW_RECEIPT_FORREPAIR2.TabStop = False
        '
        'PCT_NEW_RECEIPT_FORREPAIR
        '
        resources.ApplyResources(Me.PCT_NEW_RECEIPT_FORREPAIR, "PCT_NEW_RECEIPT_FORREPAIR")
        Me.PCT_NEW_RECEIPT_FORREPAIR.Name = "PCT_NEW_RECEIPT_FORREPAIR"
        Me.PCT_NEW_RECEIPT_FORREPAIR.TabStop = False
        Me.PCT_NEW_RECEIPT_FORREPAIR.Tag = "Receipt64"
        '
        'LBL_PCT_NEW_RECEIPT_FORREPAIR
        '
        resources.ApplyResources(Me.LBL_PCT_NEW_RECEIPT_FORREPAIR, "LBL_PCT_NEW_RECEIPT_FORREPAIR")
        Me.LBL_PCT_NEW_RECEIPT_FORREPAIR.ForeColor = System.Drawing.Color.SteelBlue
        Me.LBL_PCT_NEW_RECEIPT_FORREPAIR.Name = "LBL_PCT_NEW_RECEIPT_FORREPAIR"
        '
        'GroupBox15
        '
        resources.ApplyResources(Me.GroupBox15, "GroupBox15")
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.TabStop = False
        '
        'PNL_NEW_DELIVERY_FORREPAIR
        '
        Me.PNL_NEW_DELIVERY_FORREPAIR.Controls.Add(Me.PictureBox13)
        Me.PNL_NEW_DELIVERY_FORREPAIR.Controls.Add(Me.Label10)
        Me.PNL_NEW_DELIVERY_FORREPAIR.Controls.Add(Me.GroupBox14)
        Me.PNL_NEW_DELIVERY_FORREPAIR.Controls.Add(Me.LNK_NEW_DELIVERY_FORREPAIR)
        Me.PNL_NEW_DELIVERY_FORREPAIR.Controls.Add(Me.PictureBox14)
        resources.ApplyResources(Me.PNL_NEW_DELIVERY_FORREPAIR, "PNL_NEW_DELIVERY_FORREPAIR")
        Me.PNL_NEW_DELIVERY_FORREPAIR.Name = "PNL_NEW_DELIVERY_FORREPAIR"
        '
        'PictureBox13
        '
        resources.ApplyResources(Me.PictureBox13, "PictureBox13")
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.TabStop = False
        Me.PictureBox13.Tag = "Delivery64"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label10.Name = "Label10"
        '
        'GroupBox14
        '
        resources.ApplyResources(Me.GroupBox14, "GroupBox14")
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.TabStop = False
        '
        'LNK_NEW_DELIVERY_FORREPAIR
        '
        resources.ApplyResources(Me.LNK_NEW_DELIVERY_FORREPAIR, "LNK_NEW_DELIVERY_FORREPAIR")
        Me.LNK_NEW_DELIVERY_FORREPAIR.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_NEW_DELIVERY_FORREPAIR.LinkColor = System.Drawing.Color.Black
        Me.LNK_NEW_DELIVERY_FORREPAIR.Name = "LNK_NEW_DELIVERY_FORREPAIR"
        Me.LNK_NEW_DELIVERY_FORREPAIR.TabStop = True
        Me.LNK_NEW_DELIVERY_FORREPAIR.Tag = "Users"
        Me.LNK_NEW_DELIVERY_FORREPAIR.UseCompatibleTextRendering = True
        '
        'PictureBox14
        '
        Me.PictureBox14.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PictureBox14, "PictureBox14")
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.TabStop = False
        '
        'PNL_NEW_DELIVERY_RETURNFROMREPAIR
        '
        Me.PNL_NEW_DELIVERY_RETURNFROMREPAIR.Controls.Add(Me.PictureBox9)
        Me.PNL_NEW_DELIVERY_RETURNFROMREPAIR.Controls.Add(Me.Label9)
        Me.PNL_NEW_DELIVERY_RETURNFROMREPAIR.Controls.Add(Me.GroupBox13)
        Me.PNL_NEW_DELIVERY_RETURNFROMREPAIR.Controls.Add(Me.LNK_NEW_DELIVERY_RETURNFROMREPAIR)
        Me.PNL_NEW_DELIVERY_RETURNFROMREPAIR.Controls.Add(Me.PictureBox10)
        resources.ApplyResources(Me.PNL_NEW_DELIVERY_RETURNFROMREPAIR, "PNL_NEW_DELIVERY_RETURNFROMREPAIR")
        Me.PNL_NEW_DELIVERY_RETURNFROMREPAIR.Name = "PNL_NEW_DELIVERY_RETURNFROMREPAIR"
        '
        'PictureBox9
        '
        resources.ApplyResources(Me.PictureBox9, "PictureBox9")
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.TabStop = False
        Me.PictureBox9.Tag = "Delivery64"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label9.Name = "Label9"
        '
        'GroupBox13
        '
        resources.ApplyResources(Me.GroupBox13, "GroupBox13")
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.TabStop = False
        '
        'LNK_NEW_DELIVERY_RETURNFROMREPAIR
        '
        resources.ApplyResources(Me.LNK_NEW_DELIVERY_RETURNFROMREPAIR, "LNK_NEW_DELIVERY_RETURNFROMREPAIR")
        Me.LNK_NEW_DELIVERY_RETURNFROMREPAIR.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_NEW_DELIVERY_RETURNFROMREPAIR.LinkColor = System.Drawing.Color.Black
        Me.LNK_NEW_DELIVERY_RETURNFROMREPAIR.Name = "LNK_NEW_DELIVERY_RETURNFROMREPAIR"
        Me.LNK_NEW_DELIVERY_RETURNFROMREPAIR.TabStop = True
        Me.LNK_NEW_DELIVERY_RETURNFROMREPAIR.Tag = "Users"
        Me.LNK_NEW_DELIVERY_RETURNFROMREPAIR.UseCompatibleTextRendering = True
        '
        'PictureBox10
        '
        Me.PictureBox10.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PictureBox10, "PictureBox10")
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Controls.Add(Me.GroupBox12)
        Me.Panel4.Controls.Add(Me.PictureBox5)
        Me.Panel4.Controls.Add(Me.LinkLabel4)
        Me.Panel4.Controls.Add(Me.LinkLabel5)
        Me.Panel4.Controls.Add(Me.LinkLabel6)
        Me.Panel4.Controls.Add(Me.PictureBox6)
        Me.Panel4.Controls.Add(Me.PictureBox7)
        Me.Panel4.Controls.Add(Me.PictureBox8)
        Me.Panel4.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label8.Name = "Label8"
        '
        'GroupBox12
        '
        resources.ApplyResources(Me.GroupBox12, "GroupBox12")
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PictureBox5, "PictureBox5")
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.TabStop = False
        Me.PictureBox5.Tag = ""
        '
        'LinkLabel4
        '
        resources.ApplyResources(Me.LinkLabel4, "LinkLabel4")
        Me.LinkLabel4.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel4.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Tag = "Users"
        Me.LinkLabel4.UseCompatibleTextRendering = True
        '
        'LinkLabel5
        '
        resources.ApplyResources(Me.LinkLabel5, "LinkLabel5")
        Me.LinkLabel5.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel5.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Tag = "Users"
        Me.LinkLabel5.UseCompatibleTextRendering = True
        '
        'LinkLabel6
        '
        resources.ApplyResources(Me.LinkLabel6, "LinkLabel6")
        Me.LinkLabel6.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel6.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Tag = "Users"
        Me.LinkLabel6.UseCompatibleTextRendering = True
        '
        'PictureBox6
        '
        Me.PictureBox6.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PictureBox6, "PictureBox6")
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PictureBox7, "PictureBox7")
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PictureBox8, "PictureBox8")
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.TabStop = False
        '
        'PanelRepair
        '
        Me.PanelRepair.Controls.Add(Me.Label7)
        Me.PanelRepair.Controls.Add(Me.GroupBox11)
        Me.PanelRepair.Controls.Add(Me.PictureBox1)
        Me.PanelRepair.Controls.Add(Me.LinkLabel1)
        Me.PanelRepair.Controls.Add(Me.LinkLabel2)
        Me.PanelRepair.Controls.Add(Me.LinkLabel3)
        Me.PanelRepair.Controls.Add(Me.PictureBox2)
        Me.PanelRepair.Controls.Add(Me.PictureBox3)
        Me.PanelRepair.Controls.Add(Me.PictureBox4)
        Me.PanelRepair.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.PanelRepair, "PanelRepair")
        Me.PanelRepair.Name = "PanelRepair"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label7.Name = "Label7"
        '
        'GroupBox11
        '
        resources.ApplyResources(Me.GroupBox11, "GroupBox11")
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Tag = ""
        '
        'LinkLabel1
        '
        resources.ApplyResources(Me.LinkLabel1, "LinkLabel1")
        Me.LinkLabel1.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Tag = "Users"
        Me.LinkLabel1.UseCompatibleTextRendering = True
        '
        'LinkLabel2
        '
        resources.ApplyResources(Me.LinkLabel2, "LinkLabel2")
        Me.LinkLabel2.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel2.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Tag = "Users"
        Me.LinkLabel2.UseCompatibleTextRendering = True
        '
        'LinkLabel3
        '
        resources.ApplyResources(Me.LinkLabel3, "LinkLabel3")
        Me.LinkLabel3.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabel3.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Tag = "Users"
        Me.LinkLabel3.UseCompatibleTextRendering = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PictureBox4, "PictureBox4")
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.TabStop = False
        '
        'TAB_ACCOUNTING
        '
        Me.TAB_ACCOUNTING.Controls.Add(Me.PNL_CUSTOMERCN)
        Me.TAB_ACCOUNTING.Controls.Add(Me.PNL_VENDORCN)
        Me.TAB_ACCOUNTING.Controls.Add(Me.PNL_CUSTOMERINVOICE)
        Me.TAB_ACCOUNTING.Controls.Add(Me.PNL_VENDORINVOICE)
        resources.ApplyResources(Me.TAB_ACCOUNTING, "TAB_ACCOUNTING")
        Me.TAB_ACCOUNTING.Name = "TAB_ACCOUNTING"
        Me.TAB_ACCOUNTING.UseVisualStyleBackColor = True
        '
        'PNL_CUSTOMERCN
        '
        Me.PNL_CUSTOMERCN.Controls.Add(Me.PCT_CUSTOMERCN)
        Me.PNL_CUSTOMERCN.Controls.Add(Me.LBL_CUSTOMERCN)
        Me.PNL_CUSTOMERCN.Controls.Add(Me.LNK_CUSTOMERCN)
        resources.ApplyResources(Me.PNL_CUSTOMERCN, "PNL_CUSTOMERCN")
        Me.PNL_CUSTOMERCN.Name = "PNL_CUSTOMERCN"
        '
        'PCT_CUSTOMERCN
        '
        resources.ApplyResources(Me.PCT_CUSTOMERCN, "PCT_CUSTOMERCN")
        Me.PCT_CUSTOMERCN.Name = "PCT_CUSTOMERCN"
        Me.PCT_CUSTOMERCN.TabStop = False
        Me.PCT_CUSTOMERCN.Tag = "Quotation64"
        '
        'LBL_CUSTOMERCN
        '
        resources.ApplyResources(Me.LBL_CUSTOMERCN, "LBL_CUSTOMERCN")
        Me.LBL_CUSTOMERCN.Name = "LBL_CUSTOMERCN"
        '
        'LNK_CUSTOMERCN
        '
        resources.ApplyResources(Me.LNK_CUSTOMERCN, "LNK_CUSTOMERCN")
        Me.LNK_CUSTOMERCN.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_CUSTOMERCN.Name = "LNK_CUSTOMERCN"
        Me.LNK_CUSTOMERCN.TabStop = True
        Me.LNK_CUSTOMERCN.Tag = "Users"
        Me.LNK_CUSTOMERCN.UseCompatibleTextRendering = True
        '
        'PNL_VENDORCN
        '
        Me.PNL_VENDORCN.Controls.Add(Me.PCT_VENDORCN)
        Me.PNL_VENDORCN.Controls.Add(Me.LBL_VENDORCN)
        Me.PNL_VENDORCN.Controls.Add(Me.LNK_VENDORCN)
        resources.ApplyResources(Me.PNL_VENDORCN, "PNL_VENDORCN")
        Me.PNL_VENDORCN.Name = "PNL_VENDORCN"
        '
        'PCT_VENDORCN
        '
        resources.ApplyResources(Me.PCT_VENDORCN, "PCT_VENDORCN")
        Me.PCT_VENDORCN.Name = "PCT_VENDORCN"
        Me.PCT_VENDORCN.TabStop = False
        Me.PCT_VENDORCN.Tag = "Quotation64"
        '
        'LBL_VENDORCN
        '
        resources.ApplyResources(Me.LBL_VENDORCN, "LBL_VENDORCN")
        Me.LBL_VENDORCN.Name = "LBL_VENDORCN"
        '
        'LNK_VENDORCN
        '
        resources.ApplyResources(Me.LNK_VENDORCN, "LNK_VENDORCN")
        Me.LNK_VENDORCN.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_VENDORCN.Name = "LNK_VENDORCN"
        Me.LNK_VENDORCN.TabStop = True
        Me.LNK_VENDORCN.Tag = "Users"
        Me.LNK_VENDORCN.UseCompatibleTextRendering = True
        '
        'PNL_CUSTOMERINVOICE
        '
        Me.PNL_CUSTOMERINVOICE.Controls.Add(Me.PCT_CUSTOMERINVOICE)
        Me.PNL_CUSTOMERINVOICE.Controls.Add(Me.LBL_CUSTOMERINVOICE)
        Me.PNL_CUSTOMERINVOICE.Controls.Add(Me.LNK_CUSTOMERINVOICE)
        resources.ApplyResources(Me.PNL_CUSTOMERINVOICE, "PNL_CUSTOMERINVOICE")
        Me.PNL_CUSTOMERINVOICE.Name = "PNL_CUSTOMERINVOICE"
        '
        'PCT_CUSTOMERINVOICE
        '
        resources.ApplyResources(Me.PCT_CUSTOMERINVOICE, "PCT_CUSTOMERINVOICE")
        Me.PCT_CUSTOMERINVOICE.Name = "PCT_CUSTOMERINVOICE"
        Me.PCT_CUSTOMERINVOICE.TabStop = False
        Me.PCT_CUSTOMERINVOICE.Tag = "Quotation64"
        '
        'LBL_CUSTOMERINVOICE
        '
        resources.ApplyResources(Me.LBL_CUSTOMERINVOICE, "LBL_CUSTOMERINVOICE")
        Me.LBL_CUSTOMERINVOICE.Name = "LBL_CUSTOMERINVOICE"
        '
        'LNK_CUSTOMERINVOICE
        '
        resources.ApplyResources(Me.LNK_CUSTOMERINVOICE, "LNK_CUSTOMERINVOICE")
        Me.LNK_CUSTOMERINVOICE.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_CUSTOMERINVOICE.Name = "LNK_CUSTOMERINVOICE"
        Me.LNK_CUSTOMERINVOICE.TabStop = True
        Me.LNK_CUSTOMERINVOICE.Tag = "Users"
        Me.LNK_CUSTOMERINVOICE.UseCompatibleTextRendering = True
        '
        'PNL_VENDORINVOICE
        '
        Me.PNL_VENDORINVOICE.Controls.Add(Me.PCT_VENDORINVOICE)
        Me.PNL_VENDORINVOICE.Controls.Add(Me.LBL_VENDORINVOICE)
        Me.PNL_VENDORINVOICE.Controls.Add(Me.LNK_VENDORINVOICE)
        resources.ApplyResources(Me.PNL_VENDORINVOICE, "PNL_VENDORINVOICE")
        Me.PNL_VENDORINVOICE.Name = "PNL_VENDORINVOICE"
        '
        'PCT_VENDORINVOICE
        '
        resources.ApplyResources(Me.PCT_VENDORINVOICE, "PCT_VENDORINVOICE")
        Me.PCT_VENDORINVOICE.Name = "PCT_VENDORINVOICE"
        Me.PCT_VENDORINVOICE.TabStop = False
        Me.PCT_VENDORINVOICE.Tag = "Quotation64"
        '
        'LBL_VENDORINVOICE
        '
        resources.ApplyResources(Me.LBL_VENDORINVOICE, "LBL_VENDORINVOICE")
        Me.LBL_VENDORINVOICE.Name = "LBL_VENDORINVOICE"
        '
        'LNK_VENDORINVOICE
        '
        resources.ApplyResources(Me.LNK_VENDORINVOICE, "LNK_VENDORINVOICE")
        Me.LNK_VENDORINVOICE.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_VENDORINVOICE.Name = "LNK_VENDORINVOICE"
        Me.LNK_VENDORINVOICE.TabStop = True
        Me.LNK_VENDORINVOICE.Tag = "Users"
        Me.LNK_VENDORINVOICE.UseCompatibleTextRendering = True
        '
        'TAB_THIRD
        '
        Me.TAB_THIRD.Controls.Add(Me.PNL_STORE)
        Me.TAB_THIRD.Controls.Add(Me.PNL_COMPANYSITE)
        Me.TAB_THIRD.Controls.Add(Me.PNL_CONTACT)
        Me.TAB_THIRD.Controls.Add(Me.PNL_FORWARDINGAGENT)
        Me.TAB_THIRD.Controls.Add(Me.PNL_VENDOR)
        Me.TAB_THIRD.Controls.Add(Me.PNL_CUSTOMER)
        resources.ApplyResources(Me.TAB_THIRD, "TAB_THIRD")
        Me.TAB_THIRD.Name = "TAB_THIRD"
        Me.TAB_THIRD.UseVisualStyleBackColor = True
        '
        'PNL_STORE
        '
        Me.PNL_STORE.Controls.Add(Me.PCT_STORE)
        Me.PNL_STORE.Controls.Add(Me.LBL_STORE)
        Me.PNL_STORE.Controls.Add(Me.LNK_STORE)
        resources.ApplyResources(Me.PNL_STORE, "PNL_STORE")
        Me.PNL_STORE.Name = "PNL_STORE"
        '
        'PCT_STORE
        '
        resources.ApplyResources(Me.PCT_STORE, "PCT_STORE")
        Me.PCT_STORE.Name = "PCT_STORE"
        Me.PCT_STORE.TabStop = False
        Me.PCT_STORE.Tag = "Store64"
        '
        'LBL_STORE
        '
        resources.ApplyResources(Me.LBL_STORE, "LBL_STORE")
        Me.LBL_STORE.Name = "LBL_STORE"
        '
        'LNK_STORE
        '
        resources.ApplyResources(Me.LNK_STORE, "LNK_STORE")
        Me.LNK_STORE.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_STORE.Name = "LNK_STORE"
        Me.LNK_STORE.TabStop = True
        Me.LNK_STORE.Tag = "Users"
        Me.LNK_STORE.UseCompatibleTextRendering = True
        '
        'PNL_COMPANYSITE
        '
        Me.PNL_COMPANYSITE.Controls.Add(Me.PCT_OUTLET)
        Me.PNL_COMPANYSITE.Controls.Add(Me.LBL_COMPANYSITE)
        Me.PNL_COMPANYSITE.Controls.Add(Me.LNK_COMPANYSITE)
        resources.ApplyResources(Me.PNL_COMPANYSITE, "PNL_COMPANYSITE")
        Me.PNL_COMPANYSITE.Name = "PNL_COMPANYSITE"
        '
        'PCT_OUTLET
        '
        resources.ApplyResources(Me.PCT_OUTLET, "PCT_OUTLET")
        Me.PCT_OUTLET.Name = "PCT_OUTLET"
        Me.PCT_OUTLET.TabStop = False
        Me.PCT_OUTLET.Tag = "Outlet64"
        '
        'LBL_COMPANYSITE
        '
        resources.ApplyResources(Me.LBL_COMPANYSITE, "LBL_COMPANYSITE")
        Me.LBL_COMPANYSITE.Name = "LBL_COMPANYSITE"
        '
        'LNK_COMPANYSITE
        '
        resources.ApplyResources(Me.LNK_COMPANYSITE, "LNK_COMPANYSITE")
        Me.LNK_COMPANYSITE.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_COMPANYSITE.Name = "LNK_COMPANYSITE"
        Me.LNK_COMPANYSITE.TabStop = True
        Me.LNK_COMPANYSITE.Tag = "Users"
        Me.LNK_COMPANYSITE.UseCompatibleTextRendering = True
        '
        'PNL_CONTACT
        '
        Me.PNL_CONTACT.Controls.Add(Me.Label16)
        Me.PNL_CONTACT.Controls.Add(Me.PCT_CONTACT)
        Me.PNL_CONTACT.Controls.Add(Me.LBL_CONTACT)
        Me.PNL_CONTACT.Controls.Add(Me.LNK_CONTACT)
        Me.PNL_CONTACT.Controls.Add(Me.LNK_NEW_CONTACT)
        resources.ApplyResources(Me.PNL_CONTACT, "PNL_CONTACT")
        Me.PNL_CONTACT.Name = "PNL_CONTACT"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'PCT_CONTACT
        '
        resources.ApplyResources(Me.PCT_CONTACT, "PCT_CONTACT")
        Me.PCT_CONTACT.Name = "PCT_CONTACT"
        Me.PCT_CONTACT.TabStop = False
        Me.PCT_CONTACT.Tag = "Contact64"
        '
        'LBL_CONTACT
        '
        resources.ApplyResources(Me.LBL_CONTACT, "LBL_CONTACT")
        Me.LBL_CONTACT.Name = "LBL_CONTACT"
        '
        'LNK_CONTACT
        '
        resources.ApplyResources(Me.LNK_CONTACT, "LNK_CONTACT")
        Me.LNK_CONTACT.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_CONTACT.Name = "LNK_CONTACT"
        Me.LNK_CONTACT.TabStop = True
        Me.LNK_CONTACT.Tag = "Users"
        Me.LNK_CONTACT.UseCompatibleTextRendering = True
        '
        'LNK_NEW_CONTACT
        '
        resources.ApplyResources(Me.LNK_NEW_CONTACT, "LNK_NEW_CONTACT")
        Me.LNK_NEW_CONTACT.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_NEW_CONTACT.Name = "LNK_NEW_CONTACT"
        Me.LNK_NEW_CONTACT.TabStop = True
        Me.LNK_NEW_CONTACT.Tag = "Users"
        Me.LNK_NEW_CONTACT.UseCompatibleTextRendering = True
        '
        'PNL_FORWARDINGAGENT
        '
        Me.PNL_FORWARDINGAGENT.Controls.Add(Me.Label15)
        Me.PNL_FORWARDINGAGENT.Controls.Add(Me.PCT_FORWARDINGAGENT)
        Me.PNL_FORWARDINGAGENT.Controls.Add(Me.LBL_FORWARDINGAGENT)
        Me.PNL_FORWARDINGAGENT.Controls.Add(Me.LNK_NEW_FORWARDING_AGENT)
        Me.PNL_FORWARDINGAGENT.Controls.Add(Me.LNK_FORWARDINGAGENT)
        resources.ApplyResources(Me.PNL_FORWARDINGAGENT, "PNL_FORWARDINGAGENT")
        Me.PNL_FORWARDINGAGENT.Name = "PNL_FORWARDINGAGENT"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'PCT_FORWARDINGAGENT
        '
        resources.ApplyResources(Me.PCT_FORWARDINGAGENT, "PCT_FORWARDINGAGENT")
        Me.PCT_FORWARDINGAGENT.Name = "PCT_FORWARDINGAGENT"
        Me.PCT_FORWARDINGAGENT.TabStop = False
        Me.PCT_FORWARDINGAGENT.Tag = ""
        '
        'LBL_FORWARDINGAGENT
        '
        resources.ApplyResources(Me.LBL_FORWARDINGAGENT, "LBL_FORWARDINGAGENT")
        Me.LBL_FORWARDINGAGENT.Name = "LBL_FORWARDINGAGENT"
        '
        'LNK_NEW_FORWARDING_AGENT
        '
        resources.ApplyResources(Me.LNK_NEW_FORWARDING_AGENT, "LNK_NEW_FORWARDING_AGENT")
        Me.LNK_NEW_FORWARDING_AGENT.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_NEW_FORWARDING_AGENT.Name = "LNK_NEW_FORWARDING_AGENT"
        Me.LNK_NEW_FORWARDING_AGENT.TabStop = True
        Me.LNK_NEW_FORWARDING_AGENT.Tag = "Users"
        Me.LNK_NEW_FORWARDING_AGENT.UseCompatibleTextRendering = True
        '
        'LNK_FORWARDINGAGENT
        '
        resources.ApplyResources(Me.LNK_FORWARDINGAGENT, "LNK_FORWARDINGAGENT")
        Me.LNK_FORWARDINGAGENT.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_FORWARDINGAGENT.Name = "LNK_FORWARDINGAGENT"
        Me.LNK_FORWARDINGAGENT.TabStop = True
        Me.LNK_FORWARDINGAGENT.Tag = "Users"
        Me.LNK_FORWARDINGAGENT.UseCompatibleTextRendering = True
        '
        'PNL_VENDOR
        '
        Me.PNL_VENDOR.Controls.Add(Me.Label21)
        Me.PNL_VENDOR.Controls.Add(Me.GroupBox19)
        Me.PNL_VENDOR.Controls.Add(Me.LNK_OPEN_VENDOR)
        Me.PNL_VENDOR.Controls.Add(Me.Label19)
        Me.PNL_VENDOR.Controls.Add(Me.Label14)
        Me.PNL_VENDOR.Controls.Add(Me.LNK_NEW_VENDOR)
        Me.PNL_VENDOR.Controls.Add(Me.PCT_VENDOR)
        Me.PNL_VENDOR.Controls.Add(Me.LNK_VENDOR)
        Me.PNL_VENDOR.Controls.Add(Me.LBL_VENDOR)
        resources.ApplyResources(Me.PNL_VENDOR, "PNL_VENDOR")
        Me.PNL_VENDOR.Name = "PNL_VENDOR"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label21.Name = "Label21"
        '
        'GroupBox19
        '
        resources.ApplyResources(Me.GroupBox19, "GroupBox19")
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.TabStop = False
        '
        'LNK_OPEN_VENDOR
        '
        resources.ApplyResources(Me.LNK_OPEN_VENDOR, "LNK_OPEN_VENDOR")
        Me.LNK_OPEN_VENDOR.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_OPEN_VENDOR.Name = "LNK_OPEN_VENDOR"
        Me.LNK_OPEN_VENDOR.TabStop = True
        Me.LNK_OPEN_VENDOR.Tag = "Users"
        Me.LNK_OPEN_VENDOR.UseCompatibleTextRendering = True
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'LNK_NEW_VENDOR
        '
        resources.ApplyResources(Me.LNK_NEW_VENDOR, "LNK_NEW_VENDOR")
        Me.LNK_NEW_VENDOR.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_NEW_VENDOR.Name = "LNK_NEW_VENDOR"
        Me.LNK_NEW_VENDOR.TabStop = True
        Me.LNK_NEW_VENDOR.Tag = "Users"
        Me.LNK_NEW_VENDOR.UseCompatibleTextRendering = True
        '
        'PCT_VENDOR
        '
        resources.ApplyResources(Me.PCT_VENDOR, "PCT_VENDOR")
        Me.PCT_VENDOR.Name = "PCT_VENDOR"
        Me.PCT_VENDOR.TabStop = False
        Me.PCT_VENDOR.Tag = "Vendor64"
        '
        'LNK_VENDOR
        '
        resources.ApplyResources(Me.LNK_VENDOR, "LNK_VENDOR")
        Me.LNK_VENDOR.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_VENDOR.Name = "LNK_VENDOR"
        Me.LNK_VENDOR.TabStop = True
        Me.LNK_VENDOR.Tag = "Users"
        Me.LNK_VENDOR.UseCompatibleTextRendering = True
        '
        'LBL_VENDOR
        '
        resources.ApplyResources(Me.LBL_VENDOR, "LBL_VENDOR")
        Me.LBL_VENDOR.Name = "LBL_VENDOR"
        '
        'PNL_CUSTOMER
        '
        Me.PNL_CUSTOMER.Controls.Add(Me.Label20)
        Me.PNL_CUSTOMER.Controls.Add(Me.GroupBox18)
        Me.PNL_CUSTOMER.Controls.Add(Me.LNK_CUSTOMER)
        Me.PNL_CUSTOMER.Controls.Add(Me.LBL_CUSTOMER)
        Me.PNL_CUSTOMER.Controls.Add(Me.LNK_OPEN_CUSTOMER)
        Me.PNL_CUSTOMER.Controls.Add(Me.Label13)
        Me.PNL_CUSTOMER.Controls.Add(Me.LNK_NEW_CUSTOMER)
        Me.PNL_CUSTOMER.Controls.Add(Me.PCT_CUSTOMER)
        Me.PNL_CUSTOMER.Controls.Add(Me.Label11)
        resources.ApplyResources(Me.PNL_CUSTOMER, "PNL_CUSTOMER")
        Me.PNL_CUSTOMER.Name = "PNL_CUSTOMER"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label20.Name = "Label20"
        '
        'GroupBox18
        '
        resources.ApplyResources(Me.GroupBox18, "GroupBox18")
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.TabStop = False
        '
        'LNK_CUSTOMER
        '
        resources.ApplyResources(Me.LNK_CUSTOMER, "LNK_CUSTOMER")
        Me.LNK_CUSTOMER.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_CUSTOMER.Name = "LNK_CUSTOMER"
        Me.LNK_CUSTOMER.TabStop = True
        Me.LNK_CUSTOMER.Tag = "Users"
        Me.LNK_CUSTOMER.UseCompatibleTextRendering = True
        '
        'LBL_CUSTOMER
        '
        resources.ApplyResources(Me.LBL_CUSTOMER, "LBL_CUSTOMER")
        Me.LBL_CUSTOMER.Name = "LBL_CUSTOMER"
        '
        'LNK_OPEN_CUSTOMER
        '
        resources.ApplyResources(Me.LNK_OPEN_CUSTOMER, "LNK_OPEN_CUSTOMER")
        Me.LNK_OPEN_CUSTOMER.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_OPEN_CUSTOMER.Name = "LNK_OPEN_CUSTOMER"
        Me.LNK_OPEN_CUSTOMER.TabStop = True
        Me.LNK_OPEN_CUSTOMER.Tag = "Users"
        Me.LNK_OPEN_CUSTOMER.UseCompatibleTextRendering = True
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'LNK_NEW_CUSTOMER
        '
        resources.ApplyResources(Me.LNK_NEW_CUSTOMER, "LNK_NEW_CUSTOMER")
        Me.LNK_NEW_CUSTOMER.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_NEW_CUSTOMER.Name = "LNK_NEW_CUSTOMER"
        Me.LNK_NEW_CUSTOMER.TabStop = True
        Me.LNK_NEW_CUSTOMER.Tag = "Users"
        Me.LNK_NEW_CUSTOMER.UseCompatibleTextRendering = True
        '
        'PCT_CUSTOMER
        '
        Me.PCT_CUSTOMER.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_CUSTOMER, "PCT_CUSTOMER")
        Me.PCT_CUSTOMER.Name = "PCT_CUSTOMER"
        Me.PCT_CUSTOMER.TabStop = False
        Me.PCT_CUSTOMER.Tag = "Customer64"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'TAB_STOCK
        '
        Me.TAB_STOCK.Controls.Add(Me.PNL_STOCKANALYSIS)
        Me.TAB_STOCK.Controls.Add(Me.PNL_ILS)
        Me.TAB_STOCK.Controls.Add(Me.Panel1)
        Me.TAB_STOCK.Controls.Add(Me.PNL_STOCKINVENTORY)
        Me.TAB_STOCK.Controls.Add(Me.PNL_BINMANAGER)
        Me.TAB_STOCK.Controls.Add(Me.PNL_PN)
        resources.ApplyResources(Me.TAB_STOCK, "TAB_STOCK")
        Me.TAB_STOCK.Name = "TAB_STOCK"
        Me.TAB_STOCK.UseVisualStyleBackColor = True
        '
        'PNL_STOCKANALYSIS
        '
        Me.PNL_STOCKANALYSIS.Controls.Add(Me.Label17)
        Me.PNL_STOCKANALYSIS.Controls.Add(Me.Label18)
        Me.PNL_STOCKANALYSIS.Controls.Add(Me.GroupBox17)
        Me.PNL_STOCKANALYSIS.Controls.Add(Me.PCT_StockAnalysis)
        resources.ApplyResources(Me.PNL_STOCKANALYSIS, "PNL_STOCKANALYSIS")
        Me.PNL_STOCKANALYSIS.Name = "PNL_STOCKANALYSIS"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label17.Name = "Label17"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'GroupBox17
        '
        resources.ApplyResources(Me.GroupBox17, "GroupBox17")
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.TabStop = False
        '
        'PCT_StockAnalysis
        '
        Me.PCT_StockAnalysis.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_StockAnalysis, "PCT_StockAnalysis")
        Me.PCT_StockAnalysis.Name = "PCT_StockAnalysis"
        Me.PCT_StockAnalysis.TabStop = False
        Me.PCT_StockAnalysis.Tag = "PN64"
        '
        'PNL_ILS
        '
        Me.PNL_ILS.Controls.Add(Me.Label6)
        Me.PNL_ILS.Controls.Add(Me.Label5)
        Me.PNL_ILS.Controls.Add(Me.GroupBox10)
        Me.PNL_ILS.Controls.Add(Me.PCT_Sotck_ILS_PartsBase)
        resources.ApplyResources(Me.PNL_ILS, "PNL_ILS")
        Me.PNL_ILS.Name = "PNL_ILS"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'GroupBox10
        '
        resources.ApplyResources(Me.GroupBox10, "GroupBox10")
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.TabStop = False
        '
        'PCT_Sotck_ILS_PartsBase
        '
        Me.PCT_Sotck_ILS_PartsBase.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_Sotck_ILS_PartsBase, "PCT_Sotck_ILS_PartsBase")
        Me.PCT_Sotck_ILS_PartsBase.Name = "PCT_Sotck_ILS_PartsBase"
        Me.PCT_Sotck_ILS_PartsBase.TabStop = False
        Me.PCT_Sotck_ILS_PartsBase.Tag = "PN64"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.GroupBox20)
        Me.Panel1.Controls.Add(Me.PCT_ORDER_PREPARATION)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label22.Name = "Label22"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'GroupBox20
        '
        resources.ApplyResources(Me.GroupBox20, "GroupBox20")
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.TabStop = False
        '
        'PCT_ORDER_PREPARATION
        '
        Me.PCT_ORDER_PREPARATION.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_ORDER_PREPARATION, "PCT_ORDER_PREPARATION")
        Me.PCT_ORDER_PREPARATION.Name = "PCT_ORDER_PREPARATION"
        Me.PCT_ORDER_PREPARATION.TabStop = False
        Me.PCT_ORDER_PREPARATION.Tag = "PN64"
        '
        'PNL_STOCKINVENTORY
        '
        Me.PNL_STOCKINVENTORY.Controls.Add(Me.Label4)
        Me.PNL_STOCKINVENTORY.Controls.Add(Me.Label3)
        Me.PNL_STOCKINVENTORY.Controls.Add(Me.GroupBox9)
        Me.PNL_STOCKINVENTORY.Controls.Add(Me.PCT_StockInventory)
        resources.ApplyResources(Me.PNL_STOCKINVENTORY, "PNL_STOCKINVENTORY")
        Me.PNL_STOCKINVENTORY.Name = "PNL_STOCKINVENTORY"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'GroupBox9
        '
        resources.ApplyResources(Me.GroupBox9, "GroupBox9")
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.TabStop = False
        '
        'PCT_StockInventory
        '
        Me.PCT_StockInventory.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_StockInventory, "PCT_StockInventory")
        Me.PCT_StockInventory.Name = "PCT_StockInventory"
        Me.PCT_StockInventory.TabStop = False
        Me.PCT_StockInventory.Tag = "PN64"
        '
        'PNL_BINMANAGER
        '
        Me.PNL_BINMANAGER.Controls.Add(Me.Label1)
        Me.PNL_BINMANAGER.Controls.Add(Me.Label2)
        Me.PNL_BINMANAGER.Controls.Add(Me.GroupBox8)
        Me.PNL_BINMANAGER.Controls.Add(Me.PCT_BINMANAGER)
        resources.ApplyResources(Me.PNL_BINMANAGER, "PNL_BINMANAGER")
        Me.PNL_BINMANAGER.Name = "PNL_BINMANAGER"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'GroupBox8
        '
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        '
        'PCT_BINMANAGER
        '
        Me.PCT_BINMANAGER.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_BINMANAGER, "PCT_BINMANAGER")
        Me.PCT_BINMANAGER.Name = "PCT_BINMANAGER"
        Me.PCT_BINMANAGER.TabStop = False
        Me.PCT_BINMANAGER.Tag = "PN64"
        '
        'PNL_PN
        '
        Me.PNL_PN.Controls.Add(Me.LBL_PN)
        Me.PNL_PN.Controls.Add(Me.PCT_PN_CONSULT)
        Me.PNL_PN.Controls.Add(Me.PCT_PN_NEW)
        Me.PNL_PN.Controls.Add(Me.PCT_PN_LIST)
        Me.PNL_PN.Controls.Add(Me.LNK_PN_LIST)
        Me.PNL_PN.Controls.Add(Me.LNK_PN_NEW)
        Me.PNL_PN.Controls.Add(Me.LNK_PN_CONSULT)
        Me.PNL_PN.Controls.Add(Me.GroupBox7)
        Me.PNL_PN.Controls.Add(Me.PCT_PN)
        resources.ApplyResources(Me.PNL_PN, "PNL_PN")
        Me.PNL_PN.Name = "PNL_PN"
        '
        'LBL_PN
        '
        resources.ApplyResources(Me.LBL_PN, "LBL_PN")
        Me.LBL_PN.ForeColor = System.Drawing.Color.SteelBlue
        Me.LBL_PN.Name = "LBL_PN"
        '
        'PCT_PN_CONSULT
        '
        Me.PCT_PN_CONSULT.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_PN_CONSULT, "PCT_PN_CONSULT")
        Me.PCT_PN_CONSULT.Name = "PCT_PN_CONSULT"
        Me.PCT_PN_CONSULT.TabStop = False
        '
        'PCT_PN_NEW
        '
        Me.PCT_PN_NEW.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_PN_NEW, "PCT_PN_NEW")
        Me.PCT_PN_NEW.Name = "PCT_PN_NEW"
        Me.PCT_PN_NEW.TabStop = False
        '
        'PCT_PN_LIST
        '
        Me.PCT_PN_LIST.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_PN_LIST, "PCT_PN_LIST")
        Me.PCT_PN_LIST.Name = "PCT_PN_LIST"
        Me.PCT_PN_LIST.TabStop = False
        '
        'LNK_PN_LIST
        '
        resources.ApplyResources(Me.LNK_PN_LIST, "LNK_PN_LIST")
        Me.LNK_PN_LIST.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_PN_LIST.LinkColor = System.Drawing.Color.Black
        Me.LNK_PN_LIST.Name = "LNK_PN_LIST"
        Me.LNK_PN_LIST.TabStop = True
        Me.LNK_PN_LIST.Tag = "Users"
        Me.LNK_PN_LIST.UseCompatibleTextRendering = True
        '
        'LNK_PN_NEW
        '
        resources.ApplyResources(Me.LNK_PN_NEW, "LNK_PN_NEW")
        Me.LNK_PN_NEW.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_PN_NEW.LinkColor = System.Drawing.Color.Black
        Me.LNK_PN_NEW.Name = "LNK_PN_NEW"
        Me.LNK_PN_NEW.TabStop = True
        Me.LNK_PN_NEW.Tag = "Users"
        Me.LNK_PN_NEW.UseCompatibleTextRendering = True
        '
        'LNK_PN_CONSULT
        '
        resources.ApplyResources(Me.LNK_PN_CONSULT, "LNK_PN_CONSULT")
        Me.LNK_PN_CONSULT.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_PN_CONSULT.LinkColor = System.Drawing.Color.Black
        Me.LNK_PN_CONSULT.Name = "LNK_PN_CONSULT"
        Me.LNK_PN_CONSULT.TabStop = True
        Me.LNK_PN_CONSULT.Tag = "Users"
        Me.LNK_PN_CONSULT.UseCompatibleTextRendering = True
        '
        'GroupBox7
        '
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'PCT_PN
        '
        resources.ApplyResources(Me.PCT_PN, "PCT_PN")
        Me.PCT_PN.Name = "PCT_PN"
        Me.PCT_PN.TabStop = False
        Me.PCT_PN.Tag = "PN64"
        '
        'TAB_PARAMETERS
        '
        Me.TAB_PARAMETERS.Controls.Add(Me.PNL_PERSONNALDATA)
        Me.TAB_PARAMETERS.Controls.Add(Me.PNL_USERS)
        Me.TAB_PARAMETERS.Controls.Add(Me.PNL_GENERALDATA)
        resources.ApplyResources(Me.TAB_PARAMETERS, "TAB_PARAMETERS")
        Me.TAB_PARAMETERS.Name = "TAB_PARAMETERS"
        Me.TAB_PARAMETERS.UseVisualStyleBackColor = True
        '
        'PNL_PERSONNALDATA
        '
        Me.PNL_PERSONNALDATA.Controls.Add(Me.PCT_PERSONNALDATA)
        Me.PNL_PERSONNALDATA.Controls.Add(Me.LBL_PERSONNALDATA)
        Me.PNL_PERSONNALDATA.Controls.Add(Me.LNK_PERSONNALDATA)
        resources.ApplyResources(Me.PNL_PERSONNALDATA, "PNL_PERSONNALDATA")
        Me.PNL_PERSONNALDATA.Name = "PNL_PERSONNALDATA"
        '
        'PCT_PERSONNALDATA
        '
        resources.ApplyResources(Me.PCT_PERSONNALDATA, "PCT_PERSONNALDATA")
        Me.PCT_PERSONNALDATA.Name = "PCT_PERSONNALDATA"
        Me.PCT_PERSONNALDATA.TabStop = False
        Me.PCT_PERSONNALDATA.Tag = ""
        '
        'LBL_PERSONNALDATA
        '
        resources.ApplyResources(Me.LBL_PERSONNALDATA, "LBL_PERSONNALDATA")
        Me.LBL_PERSONNALDATA.Name = "LBL_PERSONNALDATA"
        '
        'LNK_PERSONNALDATA
        '
        resources.ApplyResources(Me.LNK_PERSONNALDATA, "LNK_PERSONNALDATA")
        Me.LNK_PERSONNALDATA.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_PERSONNALDATA.Name = "LNK_PERSONNALDATA"
        Me.LNK_PERSONNALDATA.TabStop = True
        Me.LNK_PERSONNALDATA.Tag = "Users"
        Me.LNK_PERSONNALDATA.UseCompatibleTextRendering = True
        '
        'PNL_USERS
        '
        Me.PNL_USERS.Controls.Add(Me.PCT_USERSRIGHTS)
        Me.PNL_USERS.Controls.Add(Me.LNK_USERS)
        Me.PNL_USERS.Controls.Add(Me.LBL_USERS)
        resources.ApplyResources(Me.PNL_USERS, "PNL_USERS")
        Me.PNL_USERS.Name = "PNL_USERS"
        '
        'PCT_USERSRIGHTS
        '
        resources.ApplyResources(Me.PCT_USERSRIGHTS, "PCT_USERSRIGHTS")
        Me.PCT_USERSRIGHTS.Name = "PCT_USERSRIGHTS"
        Me.PCT_USERSRIGHTS.TabStop = False
        Me.PCT_USERSRIGHTS.Tag = "Store64"
        '
        'LNK_USERS
        '
        resources.ApplyResources(Me.LNK_USERS, "LNK_USERS")
        Me.LNK_USERS.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_USERS.Name = "LNK_USERS"
        Me.LNK_USERS.TabStop = True
        Me.LNK_USERS.Tag = "Users"
        Me.LNK_USERS.UseCompatibleTextRendering = True
        '
        'LBL_USERS
        '
        resources.ApplyResources(Me.LBL_USERS, "LBL_USERS")
        Me.LBL_USERS.Name = "LBL_USERS"
        '
        'PNL_GENERALDATA
        '
        Me.PNL_GENERALDATA.Controls.Add(Me.PCT_GENERALDATA)
        Me.PNL_GENERALDATA.Controls.Add(Me.LBL_GENERALDATA)
        Me.PNL_GENERALDATA.Controls.Add(Me.LNK_GENERALDATA)
        resources.ApplyResources(Me.PNL_GENERALDATA, "PNL_GENERALDATA")
        Me.PNL_GENERALDATA.Name = "PNL_GENERALDATA"
        '
        'PCT_GENERALDATA
        '
        resources.ApplyResources(Me.PCT_GENERALDATA, "PCT_GENERALDATA")
        Me.PCT_GENERALDATA.Name = "PCT_GENERALDATA"
        Me.PCT_GENERALDATA.TabStop = False
        Me.PCT_GENERALDATA.Tag = "GeneralData64"
        '
        'LBL_GENERALDATA
        '
        resources.ApplyResources(Me.LBL_GENERALDATA, "LBL_GENERALDATA")
        Me.LBL_GENERALDATA.Name = "LBL_GENERALDATA"
        '
        'LNK_GENERALDATA
        '
        resources.ApplyResources(Me.LNK_GENERALDATA, "LNK_GENERALDATA")
        Me.LNK_GENERALDATA.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LNK_GENERALDATA.Name = "LNK_GENERALDATA"
        Me.LNK_GENERALDATA.TabStop = True
        Me.LNK_GENERALDATA.Tag = "Users"
        Me.LNK_GENERALDATA.UseCompatibleTextRendering = True
        '
        'CHB_STARTUP
        '
        resources.ApplyResources(Me.CHB_STARTUP, "CHB_STARTUP")
        Me.CHB_STARTUP.Name = "CHB_STARTUP"
        '
        'FRM_StartPage
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.CHB_STARTUP)
        Me.Controls.Add(Me.TAB_MENU)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FRM_StartPage"
        Me.TAB_MENU.ResumeLayout(False)
        Me.TAB_PURCHASE.ResumeLayout(False)
        Me.PNL_PO.ResumeLayout(False)
        CType(Me.PCT_PO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCT_PO_CONSULT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCT_PO_NEW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCT_PO_LIST, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_REQUISITION.ResumeLayout(False)
        Me.PNL_REQUISITION.PerformLayout()
        CType(Me.PCT_REQUISITION, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCT_REQUISITION_NEW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCT_REQUISITION_CONSULT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCT_REQUISITION_LIST, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_RFQ.ResumeLayout(False)
        CType(Me.PCT_RFQ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCT_RFQ_CONSULT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCT_RFQ_NEW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCT_RFQ_LIST, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_QUOTATION.ResumeLayout(False)
        CType(Me.PCT_QUOTATION, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCT_QTN_CONSULT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCT_QTN_LIST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCT_QTN_NEW, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_DELIVERY.ResumeLayout(False)
        Me.PNL_DELIVERY.PerformLayout()
        CType(Me.PCT_DELIVERY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCT_DELIVERY_NEW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCT_DELIVERY_CONSULT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCT_DELIVERY_LIST, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_RECEIPT.ResumeLayout(False)
        Me.PNL_RECEIPT.PerformLayout()
        CType(Me.PCT_RECEIPT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCT_RECEIPT_CONSULT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCT_RECEIPT_NEW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCT_RECEIPT_LIST, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_REPAIR.ResumeLayout(False)
        Me.PNL_NEW_RECEIPT_RETURNFOROMREPAIR.ResumeLayout(False)
        Me.PNL_NEW_RECEIPT_RETURNFOROMREPAIR.PerformLayout()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_NEW_RECEIPT_FORREPAIR.ResumeLayout(False)
        Me.PNL_NEW_RECEIPT_FORREPAIR.PerformLayout()
        CType(Me.PCT_NEW_RECEIPT_FORREPAIR2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCT_NEW_RECEIPT_FORREPAIR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_NEW_DELIVERY_FORREPAIR.ResumeLayout(False)
        Me.PNL_NEW_DELIVERY_FORREPAIR.PerformLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_NEW_DELIVERY_RETURNFROMREPAIR.ResumeLayout(False)
        Me.PNL_NEW_DELIVERY_RETURNFROMREPAIR.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelRepair.ResumeLayout(False)
        Me.PanelRepair.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_ACCOUNTING.ResumeLayout(False)
        Me.PNL_CUSTOMERCN.ResumeLayout(False)
        CType(Me.PCT_CUSTOMERCN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_VENDORCN.ResumeLayout(False)
        CType(Me.PCT_VENDORCN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_CUSTOMERINVOICE.ResumeLayout(False)
        CType(Me.PCT_CUSTOMERINVOICE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_VENDORINVOICE.ResumeLayout(False)
        CType(Me.PCT_VENDORINVOICE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_THIRD.ResumeLayout(False)
        Me.PNL_STORE.ResumeLayout(False)
        CType(Me.PCT_STORE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_COMPANYSITE.ResumeLayout(False)
        CType(Me.PCT_OUTLET, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_CONTACT.ResumeLayout(False)
        CType(Me.PCT_CONTACT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_FORWARDINGAGENT.ResumeLayout(False)
        CType(Me.PCT_FORWARDINGAGENT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_VENDOR.ResumeLayout(False)
        CType(Me.PCT_VENDOR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_CUSTOMER.ResumeLayout(False)
        CType(Me.PCT_CUSTOMER, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_STOCK.ResumeLayout(False)
        Me.PNL_STOCKANALYSIS.ResumeLayout(False)
        Me.PNL_STOCKANALYSIS.PerformLayout()
        CType(Me.PCT_StockAnalysis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_ILS.ResumeLayout(False)
        Me.PNL_ILS.PerformLayout()
        CType(Me.PCT_Sotck_ILS_PartsBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PCT_ORDER_PREPARATION, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_STOCKINVENTORY.ResumeLayout(False)
        Me.PNL_STOCKINVENTORY.PerformLayout()
        CType(Me.PCT_StockInventory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_BINMANAGER.ResumeLayout(False)
        Me.PNL_BINMANAGER.PerformLayout()
        CType(Me.PCT_BINMANAGER, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_PN.ResumeLayout(False)
        CType(Me.PCT_PN_CONSULT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCT_PN_NEW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCT_PN_LIST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCT_PN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_PARAMETERS.ResumeLayout(False)
        Me.PNL_PERSONNALDATA.ResumeLayout(False)
        CType(Me.PCT_PERSONNALDATA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_USERS.ResumeLayout(False)
        CType(Me.PCT_USERSRIGHTS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_GENERALDATA.ResumeLayout(False)
        CType(Me.PCT_GENERALDATA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
