Partial Class FRM_VENDOR
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas dans l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_VENDOR))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance9 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance13 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance10 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance18 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance11 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance17 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance19 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance4 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance12 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance5 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance14 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance20 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance6 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance7 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance8 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance15 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance21 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance22 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Me.LBL_CURRENCY = New System.Windows.Forms.Label()
        Me.LBL_RELIABILITY = New System.Windows.Forms.Label()
        Me.LBL_DISCOUNT = New System.Windows.Forms.Label()
        Me.TBX_DISCOUNT = New System.Windows.Forms.TextBox()
        Me.LBL_DELAYPAYMENT = New System.Windows.Forms.Label()
        Me.LBL_VAT = New System.Windows.Forms.Label()
        Me.TBX_CODE = New System.Windows.Forms.TextBox()
        Me.TAB_ADDRESS = New System.Windows.Forms.TabControl()
        Me.TAB_MAIN_ADDRESS = New System.Windows.Forms.TabPage()
        Me.LBL_MAIN_STATE = New System.Windows.Forms.Label()
        Me.TBX_MAIN_STATE = New System.Windows.Forms.TextBox()
        Me.PCT_MAIL = New System.Windows.Forms.PictureBox()
        Me.PCT_WEB = New System.Windows.Forms.PictureBox()
        Me.CBX_MAIN_ADDRESS_COUNTRY = New System.Windows.Forms.ComboBox()
        Me.LBL_MAIN_ADDRESS = New System.Windows.Forms.Label()
        Me.LBL_MAIN_ZC = New System.Windows.Forms.Label()
        Me.LBL_MAIN_CITY = New System.Windows.Forms.Label()
        Me.LBL_MAIN_COUNTRY = New System.Windows.Forms.Label()
        Me.TBX_MAIN_ADDRESS_1 = New System.Windows.Forms.TextBox()
        Me.TBX_MAIN_ZC = New System.Windows.Forms.TextBox()
        Me.TBX_MAIN_CITY = New System.Windows.Forms.TextBox()
        Me.TBX_MAIN_ADDRESS_2 = New System.Windows.Forms.TextBox()
        Me.TBX_MAIN_ADDRESS_3 = New System.Windows.Forms.TextBox()
        Me.TBX_MAIN_PHONE = New System.Windows.Forms.TextBox()
        Me.TBX_MAIN_FAX = New System.Windows.Forms.TextBox()
        Me.TBX_MAIN_MAIL = New System.Windows.Forms.TextBox()
        Me.LBL_MAIN_PHONE = New System.Windows.Forms.Label()
        Me.LBL_MAIN_FAX = New System.Windows.Forms.Label()
        Me.LBL_MAIN_MAIL = New System.Windows.Forms.Label()
        Me.LBL_MAIN_WEBSITE = New System.Windows.Forms.Label()
        Me.TBX_MAIN_WEBSITE = New System.Windows.Forms.TextBox()
        Me.TAB_SITE_ADDRESS = New System.Windows.Forms.TabPage()
        Me.FPS_SITE_ADDRESS = New FarPoint.Win.Spread.FpSpread()
        Me.CTXMNU_SITE = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_SITE_VIEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_SITE_NEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_SITE_DEL = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_SITE_DISPLAYALL = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_SITE_CREATEFROM = New System.Windows.Forms.MenuItem()
        Me.FPS_SITE_ADDRESS_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FPS_SITE_ADDRESS_FILTRE = New FarPoint.Win.Spread.FpSpread()
        Me.FPS_SITE_ADDRESS_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TAB_CONTACT = New System.Windows.Forms.TabPage()
        Me.FPS_CONTACT = New FarPoint.Win.Spread.FpSpread()
        Me.CTXMNU_CONTACT = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_CONTACT_VIEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_CONTACT_NEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_CONTACT_DEL = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_CONTACT_DISPLAYALL = New System.Windows.Forms.MenuItem()
        Me.FPS_CONTACT_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FPS_CONTACT_FILTRE = New FarPoint.Win.Spread.FpSpread()
        Me.FPS_CONTACT_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TAB_FORWARDAGENT = New System.Windows.Forms.TabPage()
        Me.FPS_FORWARDAGENT = New FarPoint.Win.Spread.FpSpread()
        Me.CTXMNU_FORWARDAGENT = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_FORWARDAGENT_VIEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_FORWARDAGENT_NEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_FORWARDAGENT_ADD = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_FORWARDAGENT_REMOVE = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_FORWARDAGENT_DISPLAYALL = New System.Windows.Forms.MenuItem()
        Me.FPS_FORWARDAGENT_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FPS_FORWARDAGENT_FILTRE = New FarPoint.Win.Spread.FpSpread()
        Me.FPS_FORWARDAGENT_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TAB_DISTRIBUTOR_FOR = New System.Windows.Forms.TabPage()
        Me.FPS_DISTRIBUTOR_FOR = New FarPoint.Win.Spread.FpSpread()
        Me.CTXMNU_DISTIRBUTORFOR = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_DISTRIBUTORFOR_VIEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_DISTRIBUTORFOR_NEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_DISTRIBUTORFOR_ADD = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_DISTRIBUTORFOR_REMOVE = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_DISTRIBUTORFOR_DISPLAYALL = New System.Windows.Forms.MenuItem()
        Me.FPS_DISTRIBUTOR_FOR_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FPS_DISTRIBUTOR_FOR_FILTRE = New FarPoint.Win.Spread.FpSpread()
        Me.FPS_DISTRIBUTOR_FOR_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TAB_REPRESENTED_BY = New System.Windows.Forms.TabPage()
        Me.FPS_REPRESENTED_BY = New FarPoint.Win.Spread.FpSpread()
        Me.CTXMNU_REPRESENTEDBY = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_REPRESENTEDBY_VIEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_REPRESENTEDBY_NEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_REPRESENTEDBY_ADD = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_REPRESENTEDBY_REMOVE = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_REPRESENTEDBY_DISPLAYALL = New System.Windows.Forms.MenuItem()
        Me.FPS_REPRESENTED_BY_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FPS_REPRESENTED_BY_FILTRE = New FarPoint.Win.Spread.FpSpread()
        Me.FPS_REPRESENTED_BY_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TAB_CERTIFICATIONS = New System.Windows.Forms.TabPage()
        Me.FPS_CERTIFICATION = New FarPoint.Win.Spread.FpSpread()
        Me.CTXMNU_CERTIFICATION = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_CERTIFICATION_ADD = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_CERTIFICATION_DEL = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_CERTIFICATION_DISPLAYALL = New System.Windows.Forms.MenuItem()
        Me.FPS_CERTIFICATION_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FPS_CERTIFICATION_FILTRE = New FarPoint.Win.Spread.FpSpread()
        Me.FPS_CERTIFICATION_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TAB_CATEGORY = New System.Windows.Forms.TabPage()
        Me.FPS_CATEGORY = New FarPoint.Win.Spread.FpSpread()
        Me.FPS_CATEGORY_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TAB_NOTE = New System.Windows.Forms.TabPage()
        Me.TBX_NOTE = New System.Windows.Forms.TextBox()
        Me.LBL_CODE = New System.Windows.Forms.Label()
        Me.LBL_NAME = New System.Windows.Forms.Label()
        Me.TBX_NAME = New System.Windows.Forms.TextBox()
        Me.TAB_QUOTATIONS_ORDERS = New System.Windows.Forms.TabControl()
        Me.TAB_RFQ = New System.Windows.Forms.TabPage()
        Me.FPS_RFQ = New FarPoint.Win.Spread.FpSpread()
        Me.CTXMNU_RFQ = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_RFQ_VIEWRFQ = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_RFQ_DISPLAYALL = New System.Windows.Forms.MenuItem()
        Me.FPS_RFQ_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FPS_RFQ_FILTRE = New FarPoint.Win.Spread.FpSpread()
        Me.FPS_RFQ_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TAB_PO = New System.Windows.Forms.TabPage()
        Me.FPS_PO = New FarPoint.Win.Spread.FpSpread()
        Me.CTXMNU_PO = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_PO_VIEWPO = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_PO_DISPLAYALL = New System.Windows.Forms.MenuItem()
        Me.FPS_PO_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FPS_PO_FILTRE = New FarPoint.Win.Spread.FpSpread()
        Me.FPS_PO_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TAB_RO = New System.Windows.Forms.TabPage()
        Me.grid_ro = New System.Windows.Forms.DataGridView()
        Me.TAB_EO = New System.Windows.Forms.TabPage()
        Me.grid_eo = New System.Windows.Forms.DataGridView()
        Me.TAB_PRICE_LIST = New System.Windows.Forms.TabPage()
        Me.FPS_PRICELIST = New FarPoint.Win.Spread.FpSpread()
        Me.CTXMNU_PRICELIST = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_PRICELIST_VIEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_PRICELIST_ADD = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_PRICELIST_NEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_PRICELIST_SELECTALL = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_PRICELIST_REMOVE_SELECTION = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_PRICELIST_REMOVE_PN = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_PRICELIST_EXPORT = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_PRICELIST_IMPORT = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_PRICELIST_IMPORT_REPLACE = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_PRICELIST_IMPORT_ADD = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_PRICELIST_DISPLAYALL = New System.Windows.Forms.MenuItem()
        Me.FPS_PRICELIST_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FPS_PRICELIST_FILTRE = New FarPoint.Win.Spread.FpSpread()
        Me.FPS_PRICELIST_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TAB_INVOICE = New System.Windows.Forms.TabPage()
        Me.FPS_INVOICE = New FarPoint.Win.Spread.FpSpread()
        Me.CTXMNU_INVOICE = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_INVOICE_VIEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_INVOICE_DISPLAYALL = New System.Windows.Forms.MenuItem()
        Me.FPS_INVOICE_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FPS_INVOICE_FILTRE = New FarPoint.Win.Spread.FpSpread()
        Me.FPS_INVOICE_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.LBL_MLV = New System.Windows.Forms.Label()
        Me.TBX_MLV = New System.Windows.Forms.TextBox()
        Me.LBL_MOV = New System.Windows.Forms.Label()
        Me.TBX_MOV = New System.Windows.Forms.TextBox()
        Me.CBX_CURRENCY = New System.Windows.Forms.ComboBox()
        Me.CBX_RELIABILITY = New System.Windows.Forms.ComboBox()
        Me.CBX_VAT = New System.Windows.Forms.ComboBox()
        Me.CBX_DELAY_PAYMENT = New System.Windows.Forms.ComboBox()
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.LBL_PERCENT = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.chk_excludeFromStat = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chk_approved = New System.Windows.Forms.CheckBox()
        Me.tbx_approvedBy = New System.Windows.Forms.TextBox()
        Me.dtp_approved = New System.Windows.Forms.DateTimePicker()
        Me.MenuExtender1 = New VelveVik.MenuExtender()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Timer_Site = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Contact = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_ForwardAgent = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_DistributorFor = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_RepresentedBy = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Certification = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_RFQ = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_PriceList = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Orders = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Invoice = New System.Windows.Forms.Timer(Me.components)
        Me.TAB_ADDRESS.SuspendLayout()
        Me.TAB_MAIN_ADDRESS.SuspendLayout()
        CType(Me.PCT_MAIL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCT_WEB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_SITE_ADDRESS.SuspendLayout()
        CType(Me.FPS_SITE_ADDRESS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_SITE_ADDRESS_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_SITE_ADDRESS_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_SITE_ADDRESS_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_CONTACT.SuspendLayout()
        CType(Me.FPS_CONTACT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_CONTACT_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_CONTACT_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_CONTACT_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_FORWARDAGENT.SuspendLayout()
        CType(Me.FPS_FORWARDAGENT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_FORWARDAGENT_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_FORWARDAGENT_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_FORWARDAGENT_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_DISTRIBUTOR_FOR.SuspendLayout()
        CType(Me.FPS_DISTRIBUTOR_FOR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_DISTRIBUTOR_FOR_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_DISTRIBUTOR_FOR_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_DISTRIBUTOR_FOR_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_REPRESENTED_BY.SuspendLayout()
        CType(Me.FPS_REPRESENTED_BY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_REPRESENTED_BY_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_REPRESENTED_BY_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_REPRESENTED_BY_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_CERTIFICATIONS.SuspendLayout()
        CType(Me.FPS_CERTIFICATION, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_CERTIFICATION_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_CERTIFICATION_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_CERTIFICATION_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_CATEGORY.SuspendLayout()
        CType(Me.FPS_CATEGORY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_CATEGORY_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_NOTE.SuspendLayout()
        Me.TAB_QUOTATIONS_ORDERS.SuspendLayout()
        Me.TAB_RFQ.SuspendLayout()
        CType(Me.FPS_RFQ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_RFQ_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_RFQ_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_RFQ_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_PO.SuspendLayout()
        CType(Me.FPS_PO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PO_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PO_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PO_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_RO.SuspendLayout()
        CType(Me.grid_ro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_EO.SuspendLayout()
        CType(Me.grid_eo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_PRICE_LIST.SuspendLayout()
        CType(Me.FPS_PRICELIST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PRICELIST_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PRICELIST_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PRICELIST_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_INVOICE.SuspendLayout()
        CType(Me.FPS_INVOICE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_INVOICE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_INVOICE_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_INVOICE_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LBL_CURRENCY
        '
        resources.ApplyResources(Me.LBL_CURRENCY, "LBL_CURRENCY")
        Me.LBL_CURRENCY.Name = "LBL_CURRENCY"
        '
        'LBL_RELIABILITY
        '
        resources.ApplyResources(Me.LBL_RELIABILITY, "LBL_RELIABILITY")
        Me.LBL_RELIABILITY.Name = "LBL_RELIABILITY"
        '
        'LBL_DISCOUNT
        '
        resources.ApplyResources(Me.LBL_DISCOUNT, "LBL_DISCOUNT")
        Me.LBL_DISCOUNT.Name = "LBL_DISCOUNT"
        '
        'TBX_DISCOUNT
        '
        resources.ApplyResources(Me.TBX_DISCOUNT, "TBX_DISCOUNT")
        Me.TBX_DISCOUNT.Name = "TBX_DISCOUNT"
        '
        'LBL_DELAYPAYMENT
        '
        resources.ApplyResources(Me.LBL_DELAYPAYMENT, "LBL_DELAYPAYMENT")
        Me.LBL_DELAYPAYMENT.Name = "LBL_DELAYPAYMENT"
        '
        'LBL_VAT
        '
        resources.ApplyResources(Me.LBL_VAT, "LBL_VAT")
        Me.LBL_VAT.Name = "LBL_VAT"
        '
        'TBX_CODE
        '
        Me.TBX_CODE.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.TBX_CODE, "TBX_CODE")
        Me.TBX_CODE.Name = "TBX_CODE"
        '
        'TAB_ADDRESS
        '
        resources.ApplyResources(Me.TAB_ADDRESS, "TAB_ADDRESS")
        Me.TAB_ADDRESS.Controls.Add(Me.TAB_MAIN_ADDRESS)
        Me.TAB_ADDRESS.Controls.Add(Me.TAB_SITE_ADDRESS)
        Me.TAB_ADDRESS.Controls.Add(Me.TAB_CONTACT)
        Me.TAB_ADDRESS.Controls.Add(Me.TAB_FORWARDAGENT)
        Me.TAB_ADDRESS.Controls.Add(Me.TAB_DISTRIBUTOR_FOR)
        Me.TAB_ADDRESS.Controls.Add(Me.TAB_REPRESENTED_BY)
        Me.TAB_ADDRESS.Controls.Add(Me.TAB_CERTIFICATIONS)
        Me.TAB_ADDRESS.Controls.Add(Me.TAB_CATEGORY)
        Me.TAB_ADDRESS.Controls.Add(Me.TAB_NOTE)
        Me.TAB_ADDRESS.Multiline = True
        Me.TAB_ADDRESS.Name = "TAB_ADDRESS"
        Me.TAB_ADDRESS.SelectedIndex = 0
        '
        'TAB_MAIN_ADDRESS
        '
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.LBL_MAIN_STATE)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.TBX_MAIN_STATE)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.PCT_MAIL)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.PCT_WEB)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.CBX_MAIN_ADDRESS_COUNTRY)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.LBL_MAIN_ADDRESS)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.LBL_MAIN_ZC)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.LBL_MAIN_CITY)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.LBL_MAIN_COUNTRY)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.TBX_MAIN_ADDRESS_1)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.TBX_MAIN_ZC)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.TBX_MAIN_CITY)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.TBX_MAIN_ADDRESS_2)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.TBX_MAIN_ADDRESS_3)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.TBX_MAIN_PHONE)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.TBX_MAIN_FAX)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.TBX_MAIN_MAIL)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.LBL_MAIN_PHONE)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.LBL_MAIN_FAX)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.LBL_MAIN_MAIL)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.LBL_MAIN_WEBSITE)
        Me.TAB_MAIN_ADDRESS.Controls.Add(Me.TBX_MAIN_WEBSITE)
        resources.ApplyResources(Me.TAB_MAIN_ADDRESS, "TAB_MAIN_ADDRESS")
        Me.TAB_MAIN_ADDRESS.Name = "TAB_MAIN_ADDRESS"
        '
        'LBL_MAIN_STATE
        '
        resources.ApplyResources(Me.LBL_MAIN_STATE, "LBL_MAIN_STATE")
        Me.LBL_MAIN_STATE.Name = "LBL_MAIN_STATE"
        '
        'TBX_MAIN_STATE
        '
        resources.ApplyResources(Me.TBX_MAIN_STATE, "TBX_MAIN_STATE")
        Me.TBX_MAIN_STATE.Name = "TBX_MAIN_STATE"
        '
        'PCT_MAIL
        '
        Me.PCT_MAIL.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_MAIL, "PCT_MAIL")
        Me.PCT_MAIL.Name = "PCT_MAIL"
        Me.PCT_MAIL.TabStop = False
        Me.PCT_MAIL.Tag = "Mail"
        '
        'PCT_WEB
        '
        Me.PCT_WEB.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_WEB, "PCT_WEB")
        Me.PCT_WEB.Name = "PCT_WEB"
        Me.PCT_WEB.TabStop = False
        Me.PCT_WEB.Tag = "Web"
        '
        'CBX_MAIN_ADDRESS_COUNTRY
        '
        Me.CBX_MAIN_ADDRESS_COUNTRY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_MAIN_ADDRESS_COUNTRY, "CBX_MAIN_ADDRESS_COUNTRY")
        Me.CBX_MAIN_ADDRESS_COUNTRY.Name = "CBX_MAIN_ADDRESS_COUNTRY"
        '
        'LBL_MAIN_ADDRESS
        '
        resources.ApplyResources(Me.LBL_MAIN_ADDRESS, "LBL_MAIN_ADDRESS")
        Me.LBL_MAIN_ADDRESS.Name = "LBL_MAIN_ADDRESS"
        '
        'LBL_MAIN_ZC
        '
        resources.ApplyResources(Me.LBL_MAIN_ZC, "LBL_MAIN_ZC")
        Me.LBL_MAIN_ZC.Name = "LBL_MAIN_ZC"
        '
        'LBL_MAIN_CITY
        '
        resources.ApplyResources(Me.LBL_MAIN_CITY, "LBL_MAIN_CITY")
        Me.LBL_MAIN_CITY.Name = "LBL_MAIN_CITY"
        '
        'LBL_MAIN_COUNTRY
        '
        resources.ApplyResources(Me.LBL_MAIN_COUNTRY, "LBL_MAIN_COUNTRY")
        Me.LBL_MAIN_COUNTRY.Name = "LBL_MAIN_COUNTRY"
        '
        'TBX_MAIN_ADDRESS_1
        '
        resources.ApplyResources(Me.TBX_MAIN_ADDRESS_1, "TBX_MAIN_ADDRESS_1")
        Me.TBX_MAIN_ADDRESS_1.Name = "TBX_MAIN_ADDRESS_1"
        '
        'TBX_MAIN_ZC
        '
        resources.ApplyResources(Me.TBX_MAIN_ZC, "TBX_MAIN_ZC")
        Me.TBX_MAIN_ZC.Name = "TBX_MAIN_ZC"
        '
        'TBX_MAIN_CITY
        '
        resources.ApplyResources(Me.TBX_MAIN_CITY, "TBX_MAIN_CITY")
        Me.TBX_MAIN_CITY.Name = "TBX_MAIN_CITY"
        '
        'TBX_MAIN_ADDRESS_2
        '
        resources.ApplyResources(Me.TBX_MAIN_ADDRESS_2, "TBX_MAIN_ADDRESS_2")
        Me.TBX_MAIN_ADDRESS_2.Name = "TBX_MAIN_ADDRESS_2"
        '
        'TBX_MAIN_ADDRESS_3
        '
        resources.ApplyResources(Me.TBX_MAIN_ADDRESS_3, "TBX_MAIN_ADDRESS_3")
        Me.TBX_MAIN_ADDRESS_3.Name = "TBX_MAIN_ADDRESS_3"
        '
        'TBX_MAIN_PHONE
        '
        resources.ApplyResources(Me.TBX_MAIN_PHONE, "TBX_MAIN_PHONE")
        Me.TBX_MAIN_PHONE.Name = "TBX_MAIN_PHONE"
        '
        'TBX_MAIN_FAX
        '
        resources.ApplyResources(Me.TBX_MAIN_FAX, "TBX_MAIN_FAX")
        Me.TBX_MAIN_FAX.Name = "TBX_MAIN_FAX"
        '
        'TBX_MAIN_MAIL
        '
        resources.ApplyResources(Me.TBX_MAIN_MAIL, "TBX_MAIN_MAIL")
        Me.TBX_MAIN_MAIL.Name = "TBX_MAIN_MAIL"
        '
        'LBL_MAIN_PHONE
        '
        resources.ApplyResources(Me.LBL_MAIN_PHONE, "LBL_MAIN_PHONE")
        Me.LBL_MAIN_PHONE.Name = "LBL_MAIN_PHONE"
        '
        'LBL_MAIN_FAX
        '
        resources.ApplyResources(Me.LBL_MAIN_FAX, "LBL_MAIN_FAX")
        Me.LBL_MAIN_FAX.Name = "LBL_MAIN_FAX"
        '
        'LBL_MAIN_MAIL
        '
        resources.ApplyResources(Me.LBL_MAIN_MAIL, "LBL_MAIN_MAIL")
        Me.LBL_MAIN_MAIL.Name = "LBL_MAIN_MAIL"
        '
        'LBL_MAIN_WEBSITE
        '
        resources.ApplyResources(Me.LBL_MAIN_WEBSITE, "LBL_MAIN_WEBSITE")
        Me.LBL_MAIN_WEBSITE.Name = "LBL_MAIN_WEBSITE"
        '
        'TBX_MAIN_WEBSITE
        '
        resources.ApplyResources(Me.TBX_MAIN_WEBSITE, "TBX_MAIN_WEBSITE")
        Me.TBX_MAIN_WEBSITE.Name = "TBX_MAIN_WEBSITE"
        '
        'TAB_SITE_ADDRESS
        '
        Me.TAB_SITE_ADDRESS.Controls.Add(Me.FPS_SITE_ADDRESS)
        Me.TAB_SITE_ADDRESS.Controls.Add(Me.FPS_SITE_ADDRESS_FILTRE)
        resources.ApplyResources(Me.TAB_SITE_ADDRESS, "TAB_SITE_ADDRESS")
        Me.TAB_SITE_ADDRESS.Name = "TAB_SITE_ADDRESS"
        '
        'FPS_SITE_ADDRESS
        '
        Me.FPS_SITE_ADDRESS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_SITE_ADDRESS.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_SITE_ADDRESS.ContextMenu = Me.CTXMNU_SITE
        resources.ApplyResources(Me.FPS_SITE_ADDRESS, "FPS_SITE_ADDRESS")
        Me.FPS_SITE_ADDRESS.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_SITE_ADDRESS.Name = "FPS_SITE_ADDRESS"
        Me.FPS_SITE_ADDRESS.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_SITE_ADDRESS.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_SITE_ADDRESS_Sheet1})
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_SITE_ADDRESS.TextTipAppearance = TipAppearance1
        Me.FPS_SITE_ADDRESS.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'CTXMNU_SITE
        '
        Me.CTXMNU_SITE.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_SITE_VIEW, Me.CTXMNU_SITE_NEW, Me.CTXMNU_SITE_DEL, Me.CTXMNU_SITE_DISPLAYALL, Me.CTXMNU_SITE_CREATEFROM})
        '
        'CTXMNU_SITE_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_SITE_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_SITE_VIEW, "CTXMNU_SITE_VIEW")
        Me.CTXMNU_SITE_VIEW.Index = 0
        Me.CTXMNU_SITE_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_SITE_VIEW, "View")
        '
        'CTXMNU_SITE_NEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_SITE_NEW, True)
        resources.ApplyResources(Me.CTXMNU_SITE_NEW, "CTXMNU_SITE_NEW")
        Me.CTXMNU_SITE_NEW.Index = 1
        Me.CTXMNU_SITE_NEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_SITE_NEW, "New")
        '
        'CTXMNU_SITE_DEL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_SITE_DEL, True)
        resources.ApplyResources(Me.CTXMNU_SITE_DEL, "CTXMNU_SITE_DEL")
        Me.CTXMNU_SITE_DEL.Index = 2
        Me.CTXMNU_SITE_DEL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_SITE_DEL, "Delete")
        '
        'CTXMNU_SITE_DISPLAYALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_SITE_DISPLAYALL, True)
        Me.CTXMNU_SITE_DISPLAYALL.Index = 3
        Me.CTXMNU_SITE_DISPLAYALL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_SITE_DISPLAYALL, Nothing)
        resources.ApplyResources(Me.CTXMNU_SITE_DISPLAYALL, "CTXMNU_SITE_DISPLAYALL")
        '
        'CTXMNU_SITE_CREATEFROM
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_SITE_CREATEFROM, True)
        resources.ApplyResources(Me.CTXMNU_SITE_CREATEFROM, "CTXMNU_SITE_CREATEFROM")
        Me.CTXMNU_SITE_CREATEFROM.Index = 4
        Me.CTXMNU_SITE_CREATEFROM.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_SITE_CREATEFROM, Nothing)
        '
        'FPS_SITE_ADDRESS_Sheet1
        '
        Me.FPS_SITE_ADDRESS_Sheet1.Reset()
        Me.FPS_SITE_ADDRESS_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_SITE_ADDRESS_Sheet1.SheetName = "Sheet1"
        Me.FPS_SITE_ADDRESS_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_SITE_ADDRESS_FILTRE
        '
        Me.FPS_SITE_ADDRESS_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_SITE_ADDRESS_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        resources.ApplyResources(Me.FPS_SITE_ADDRESS_FILTRE, "FPS_SITE_ADDRESS_FILTRE")
        Me.FPS_SITE_ADDRESS_FILTRE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_SITE_ADDRESS_FILTRE.Name = "FPS_SITE_ADDRESS_FILTRE"
        Me.FPS_SITE_ADDRESS_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_SITE_ADDRESS_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_SITE_ADDRESS_FILTRE_Sheet1})
        TipAppearance9.BackColor = System.Drawing.SystemColors.Info
        TipAppearance9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance9.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_SITE_ADDRESS_FILTRE.TextTipAppearance = TipAppearance9
        Me.FPS_SITE_ADDRESS_FILTRE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'FPS_SITE_ADDRESS_FILTRE_Sheet1
        '
        Me.FPS_SITE_ADDRESS_FILTRE_Sheet1.Reset()
        Me.FPS_SITE_ADDRESS_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_SITE_ADDRESS_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_SITE_ADDRESS_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_CONTACT
        '
        Me.TAB_CONTACT.Controls.Add(Me.FPS_CONTACT)
        Me.TAB_CONTACT.Controls.Add(Me.FPS_CONTACT_FILTRE)
        resources.ApplyResources(Me.TAB_CONTACT, "TAB_CONTACT")
        Me.TAB_CONTACT.Name = "TAB_CONTACT"
        '
        'FPS_CONTACT
        '
        Me.FPS_CONTACT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_CONTACT.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_CONTACT.ContextMenu = Me.CTXMNU_CONTACT
        resources.ApplyResources(Me.FPS_CONTACT, "FPS_CONTACT")
        Me.FPS_CONTACT.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_CONTACT.Name = "FPS_CONTACT"
        Me.FPS_CONTACT.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_CONTACT.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_CONTACT_Sheet1})
        TipAppearance13.BackColor = System.Drawing.SystemColors.Info
        TipAppearance13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance13.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_CONTACT.TextTipAppearance = TipAppearance13
        Me.FPS_CONTACT.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'CTXMNU_CONTACT
        '
        Me.CTXMNU_CONTACT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_CONTACT_VIEW, Me.CTXMNU_CONTACT_NEW, Me.CTXMNU_CONTACT_DEL, Me.CTXMNU_CONTACT_DISPLAYALL})
        '
        'CTXMNU_CONTACT_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_CONTACT_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_CONTACT_VIEW, "CTXMNU_CONTACT_VIEW")
        Me.CTXMNU_CONTACT_VIEW.Index = 0
        Me.CTXMNU_CONTACT_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_CONTACT_VIEW, "View")
        '
        'CTXMNU_CONTACT_NEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_CONTACT_NEW, True)
        resources.ApplyResources(Me.CTXMNU_CONTACT_NEW, "CTXMNU_CONTACT_NEW")
        Me.CTXMNU_CONTACT_NEW.Index = 1
        Me.CTXMNU_CONTACT_NEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_CONTACT_NEW, "New")
        '
        'CTXMNU_CONTACT_DEL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_CONTACT_DEL, True)
        resources.ApplyResources(Me.CTXMNU_CONTACT_DEL, "CTXMNU_CONTACT_DEL")
        Me.CTXMNU_CONTACT_DEL.Index = 2
        Me.CTXMNU_CONTACT_DEL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_CONTACT_DEL, "Delete")
        '
        'CTXMNU_CONTACT_DISPLAYALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_CONTACT_DISPLAYALL, True)
        Me.CTXMNU_CONTACT_DISPLAYALL.Index = 3
        Me.CTXMNU_CONTACT_DISPLAYALL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_CONTACT_DISPLAYALL, Nothing)
        resources.ApplyResources(Me.CTXMNU_CONTACT_DISPLAYALL, "CTXMNU_CONTACT_DISPLAYALL")
        '
        'FPS_CONTACT_Sheet1
        '
        Me.FPS_CONTACT_Sheet1.Reset()
        Me.FPS_CONTACT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_CONTACT_Sheet1.SheetName = "Sheet1"
        Me.FPS_CONTACT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_CONTACT_FILTRE
        '
        Me.FPS_CONTACT_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_CONTACT_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        resources.ApplyResources(Me.FPS_CONTACT_FILTRE, "FPS_CONTACT_FILTRE")
        Me.FPS_CONTACT_FILTRE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_CONTACT_FILTRE.Name = "FPS_CONTACT_FILTRE"
        Me.FPS_CONTACT_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_CONTACT_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_CONTACT_FILTRE_Sheet1})
        TipAppearance10.BackColor = System.Drawing.SystemColors.Info
        TipAppearance10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance10.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_CONTACT_FILTRE.TextTipAppearance = TipAppearance10
        Me.FPS_CONTACT_FILTRE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'FPS_CONTACT_FILTRE_Sheet1
        '
        Me.FPS_CONTACT_FILTRE_Sheet1.Reset()
        Me.FPS_CONTACT_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_CONTACT_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_CONTACT_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_FORWARDAGENT
        '
        Me.TAB_FORWARDAGENT.Controls.Add(Me.FPS_FORWARDAGENT)
        Me.TAB_FORWARDAGENT.Controls.Add(Me.FPS_FORWARDAGENT_FILTRE)
        resources.ApplyResources(Me.TAB_FORWARDAGENT, "TAB_FORWARDAGENT")
        Me.TAB_FORWARDAGENT.Name = "TAB_FORWARDAGENT"
        '
        'FPS_FORWARDAGENT
        '
        Me.FPS_FORWARDAGENT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_FORWARDAGENT.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_FORWARDAGENT.ContextMenu = Me.CTXMNU_FORWARDAGENT
        resources.ApplyResources(Me.FPS_FORWARDAGENT, "FPS_FORWARDAGENT")
        Me.FPS_FORWARDAGENT.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_FORWARDAGENT.Name = "FPS_FORWARDAGENT"
        Me.FPS_FORWARDAGENT.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_FORWARDAGENT.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_FORWARDAGENT_Sheet1})
        TipAppearance18.BackColor = System.Drawing.SystemColors.Info
        TipAppearance18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance18.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_FORWARDAGENT.TextTipAppearance = TipAppearance18
        Me.FPS_FORWARDAGENT.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'CTXMNU_FORWARDAGENT
        '
        Me.CTXMNU_FORWARDAGENT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_FORWARDAGENT_VIEW, Me.CTXMNU_FORWARDAGENT_NEW, Me.CTXMNU_FORWARDAGENT_ADD, Me.CTXMNU_FORWARDAGENT_REMOVE, Me.CTXMNU_FORWARDAGENT_DISPLAYALL})
        '
        'CTXMNU_FORWARDAGENT_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_FORWARDAGENT_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_FORWARDAGENT_VIEW, "CTXMNU_FORWARDAGENT_VIEW")
        Me.CTXMNU_FORWARDAGENT_VIEW.Index = 0
        Me.CTXMNU_FORWARDAGENT_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_FORWARDAGENT_VIEW, "View")
        '
        'CTXMNU_FORWARDAGENT_NEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_FORWARDAGENT_NEW, True)
        resources.ApplyResources(Me.CTXMNU_FORWARDAGENT_NEW, "CTXMNU_FORWARDAGENT_NEW")
        Me.CTXMNU_FORWARDAGENT_NEW.Index = 1
        Me.CTXMNU_FORWARDAGENT_NEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_FORWARDAGENT_NEW, "New")
        '
        'CTXMNU_FORWARDAGENT_ADD
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_FORWARDAGENT_ADD, True)
        resources.ApplyResources(Me.CTXMNU_FORWARDAGENT_ADD, "CTXMNU_FORWARDAGENT_ADD")
        Me.CTXMNU_FORWARDAGENT_ADD.Index = 2
        Me.CTXMNU_FORWARDAGENT_ADD.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_FORWARDAGENT_ADD, "Add")
        '
        'CTXMNU_FORWARDAGENT_REMOVE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_FORWARDAGENT_REMOVE, True)
        resources.ApplyResources(Me.CTXMNU_FORWARDAGENT_REMOVE, "CTXMNU_FORWARDAGENT_REMOVE")
        Me.CTXMNU_FORWARDAGENT_REMOVE.Index = 3
        Me.CTXMNU_FORWARDAGENT_REMOVE.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_FORWARDAGENT_REMOVE, "Delete")
        '
        'CTXMNU_FORWARDAGENT_DISPLAYALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_FORWARDAGENT_DISPLAYALL, True)
        Me.CTXMNU_FORWARDAGENT_DISPLAYALL.Index = 4
        Me.CTXMNU_FORWARDAGENT_DISPLAYALL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_FORWARDAGENT_DISPLAYALL, Nothing)
        resources.ApplyResources(Me.CTXMNU_FORWARDAGENT_DISPLAYALL, "CTXMNU_FORWARDAGENT_DISPLAYALL")
        '
        'FPS_FORWARDAGENT_Sheet1
        '
        Me.FPS_FORWARDAGENT_Sheet1.Reset()
        Me.FPS_FORWARDAGENT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_FORWARDAGENT_Sheet1.SheetName = "Sheet1"
        Me.FPS_FORWARDAGENT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_FORWARDAGENT_FILTRE
        '
        Me.FPS_FORWARDAGENT_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_FORWARDAGENT_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        resources.ApplyResources(Me.FPS_FORWARDAGENT_FILTRE, "FPS_FORWARDAGENT_FILTRE")
        Me.FPS_FORWARDAGENT_FILTRE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_FORWARDAGENT_FILTRE.Name = "FPS_FORWARDAGENT_FILTRE"
        Me.FPS_FORWARDAGENT_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_FORWARDAGENT_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_FORWARDAGENT_FILTRE_Sheet1})
        TipAppearance11.BackColor = System.Drawing.SystemColors.Info
        TipAppearance11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance11.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_FORWARDAGENT_FILTRE.TextTipAppearance = TipAppearance11
        Me.FPS_FORWARDAGENT_FILTRE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'FPS_FORWARDAGENT_FILTRE_Sheet1
        '
        Me.FPS_FORWARDAGENT_FILTRE_Sheet1.Reset()
        Me.FPS_FORWARDAGENT_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_FORWARDAGENT_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_FORWARDAGENT_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_DISTRIBUTOR_FOR
        '
        Me.TAB_DISTRIBUTOR_FOR.Controls.Add(Me.FPS_DISTRIBUTOR_FOR)
        Me.TAB_DISTRIBUTOR_FOR.Controls.Add(Me.FPS_DISTRIBUTOR_FOR_FILTRE)
        resources.ApplyResources(Me.TAB_DISTRIBUTOR_FOR, "TAB_DISTRIBUTOR_FOR")
        Me.TAB_DISTRIBUTOR_FOR.Name = "TAB_DISTRIBUTOR_FOR"
        '
        'FPS_DISTRIBUTOR_FOR
        '
        Me.FPS_DISTRIBUTOR_FOR.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_DISTRIBUTOR_FOR.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_DISTRIBUTOR_FOR.ContextMenu = Me.CTXMNU_DISTIRBUTORFOR
        resources.ApplyResources(Me.FPS_DISTRIBUTOR_FOR, "FPS_DISTRIBUTOR_FOR")
        Me.FPS_DISTRIBUTOR_FOR.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_DISTRIBUTOR_FOR.Name = "FPS_DISTRIBUTOR_FOR"
        Me.FPS_DISTRIBUTOR_FOR.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_DISTRIBUTOR_FOR.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_DISTRIBUTOR_FOR_Sheet1})
        TipAppearance17.BackColor = System.Drawing.SystemColors.Info
        TipAppearance17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance17.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_DISTRIBUTOR_FOR.TextTipAppearance = TipAppearance17
        Me.FPS_DISTRIBUTOR_FOR.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'CTXMNU_DISTIRBUTORFOR
        '
        Me.CTXMNU_DISTIRBUTORFOR.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_DISTRIBUTORFOR_VIEW, Me.CTXMNU_DISTRIBUTORFOR_NEW, Me.CTXMNU_DISTRIBUTORFOR_ADD, Me.CTXMNU_DISTRIBUTORFOR_REMOVE, Me.CTXMNU_DISTRIBUTORFOR_DISPLAYALL})
        '
        'CTXMNU_DISTRIBUTORFOR_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DISTRIBUTORFOR_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_DISTRIBUTORFOR_VIEW, "CTXMNU_DISTRIBUTORFOR_VIEW")
        Me.CTXMNU_DISTRIBUTORFOR_VIEW.Index = 0
        Me.CTXMNU_DISTRIBUTORFOR_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_DISTRIBUTORFOR_VIEW, "View")
        '
        'CTXMNU_DISTRIBUTORFOR_NEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DISTRIBUTORFOR_NEW, True)
        resources.ApplyResources(Me.CTXMNU_DISTRIBUTORFOR_NEW, "CTXMNU_DISTRIBUTORFOR_NEW")
        Me.CTXMNU_DISTRIBUTORFOR_NEW.Index = 1
        Me.CTXMNU_DISTRIBUTORFOR_NEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_DISTRIBUTORFOR_NEW, "New")
        '
        'CTXMNU_DISTRIBUTORFOR_ADD
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DISTRIBUTORFOR_ADD, True)
        resources.ApplyResources(Me.CTXMNU_DISTRIBUTORFOR_ADD, "CTXMNU_DISTRIBUTORFOR_ADD")
        Me.CTXMNU_DISTRIBUTORFOR_ADD.Index = 2
        Me.CTXMNU_DISTRIBUTORFOR_ADD.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_DISTRIBUTORFOR_ADD, "Add")
        '
        'CTXMNU_DISTRIBUTORFOR_REMOVE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DISTRIBUTORFOR_REMOVE, True)
        resources.ApplyResources(Me.CTXMNU_DISTRIBUTORFOR_REMOVE, "CTXMNU_DISTRIBUTORFOR_REMOVE")
        Me.CTXMNU_DISTRIBUTORFOR_REMOVE.Index = 3
        Me.CTXMNU_DISTRIBUTORFOR_REMOVE.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_DISTRIBUTORFOR_REMOVE, "Delete")
        '
        'CTXMNU_DISTRIBUTORFOR_DISPLAYALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DISTRIBUTORFOR_DISPLAYALL, True)
        Me.CTXMNU_DISTRIBUTORFOR_DISPLAYALL.Index = 4
        Me.CTXMNU_DISTRIBUTORFOR_DISPLAYALL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_DISTRIBUTORFOR_DISPLAYALL, Nothing)
        resources.ApplyResources(Me.CTXMNU_DISTRIBUTORFOR_DISPLAYALL, "CTXMNU_DISTRIBUTORFOR_DISPLAYALL")
        '
        'FPS_DISTRIBUTOR_FOR_Sheet1
        '
        Me.FPS_DISTRIBUTOR_FOR_Sheet1.Reset()
        Me.FPS_DISTRIBUTOR_FOR_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_DISTRIBUTOR_FOR_Sheet1.SheetName = "Sheet1"
        Me.FPS_DISTRIBUTOR_FOR_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_DISTRIBUTOR_FOR_FILTRE
        '
        Me.FPS_DISTRIBUTOR_FOR_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_DISTRIBUTOR_FOR_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        resources.ApplyResources(Me.FPS_DISTRIBUTOR_FOR_FILTRE, "FPS_DISTRIBUTOR_FOR_FILTRE")
        Me.FPS_DISTRIBUTOR_FOR_FILTRE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_DISTRIBUTOR_FOR_FILTRE.Name = "FPS_DISTRIBUTOR_FOR_FILTRE"
        Me.FPS_DISTRIBUTOR_FOR_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_DISTRIBUTOR_FOR_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_DISTRIBUTOR_FOR_FILTRE_Sheet1})
        TipAppearance19.BackColor = System.Drawing.SystemColors.Info
        TipAppearance19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance19.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_DISTRIBUTOR_FOR_FILTRE.TextTipAppearance = TipAppearance19
        Me.FPS_DISTRIBUTOR_FOR_FILTRE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'FPS_DISTRIBUTOR_FOR_FILTRE_Sheet1
        '
        Me.FPS_DISTRIBUTOR_FOR_FILTRE_Sheet1.Reset()
        Me.FPS_DISTRIBUTOR_FOR_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_DISTRIBUTOR_FOR_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_DISTRIBUTOR_FOR_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_REPRESENTED_BY
        '
        Me.TAB_REPRESENTED_BY.Controls.Add(Me.FPS_REPRESENTED_BY)
        Me.TAB_REPRESENTED_BY.Controls.Add(Me.FPS_REPRESENTED_BY_FILTRE)
        resources.ApplyResources(Me.TAB_REPRESENTED_BY, "TAB_REPRESENTED_BY")
        Me.TAB_REPRESENTED_BY.Name = "TAB_REPRESENTED_BY"
        '
        'FPS_REPRESENTED_BY
        '
        Me.FPS_REPRESENTED_BY.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_REPRESENTED_BY.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_REPRESENTED_BY.ContextMenu = Me.CTXMNU_REPRESENTEDBY
        resources.ApplyResources(Me.FPS_REPRESENTED_BY, "FPS_REPRESENTED_BY")
        Me.FPS_REPRESENTED_BY.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_REPRESENTED_BY.Name = "FPS_REPRESENTED_BY"
        Me.FPS_REPRESENTED_BY.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_REPRESENTED_BY.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_REPRESENTED_BY_Sheet1})
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_REPRESENTED_BY.TextTipAppearance = TipAppearance2
        Me.FPS_REPRESENTED_BY.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'CTXMNU_REPRESENTEDBY
        '
        Me.CTXMNU_REPRESENTEDBY.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_REPRESENTEDBY_VIEW, Me.CTXMNU_REPRESENTEDBY_NEW, Me.CTXMNU_REPRESENTEDBY_ADD, Me.CTXMNU_REPRESENTEDBY_REMOVE, Me.CTXMNU_REPRESENTEDBY_DISPLAYALL})
        '
        'CTXMNU_REPRESENTEDBY_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REPRESENTEDBY_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_REPRESENTEDBY_VIEW, "CTXMNU_REPRESENTEDBY_VIEW")
        Me.CTXMNU_REPRESENTEDBY_VIEW.Index = 0
        Me.CTXMNU_REPRESENTEDBY_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_REPRESENTEDBY_VIEW, "View")
        '
        'CTXMNU_REPRESENTEDBY_NEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REPRESENTEDBY_NEW, True)
        resources.ApplyResources(Me.CTXMNU_REPRESENTEDBY_NEW, "CTXMNU_REPRESENTEDBY_NEW")
        Me.CTXMNU_REPRESENTEDBY_NEW.Index = 1
        Me.CTXMNU_REPRESENTEDBY_NEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_REPRESENTEDBY_NEW, "New")
        '
        'CTXMNU_REPRESENTEDBY_ADD
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REPRESENTEDBY_ADD, True)
        resources.ApplyResources(Me.CTXMNU_REPRESENTEDBY_ADD, "CTXMNU_REPRESENTEDBY_ADD")
        Me.CTXMNU_REPRESENTEDBY_ADD.Index = 2
        Me.CTXMNU_REPRESENTEDBY_ADD.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_REPRESENTEDBY_ADD, "Add")
        '
        'CTXMNU_REPRESENTEDBY_REMOVE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REPRESENTEDBY_REMOVE, True)
        resources.ApplyResources(Me.CTXMNU_REPRESENTEDBY_REMOVE, "CTXMNU_REPRESENTEDBY_REMOVE")
        Me.CTXMNU_REPRESENTEDBY_REMOVE.Index = 3
        Me.CTXMNU_REPRESENTEDBY_REMOVE.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_REPRESENTEDBY_REMOVE, "Delete")
        '
        'CTXMNU_REPRESENTEDBY_DISPLAYALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REPRESENTEDBY_DISPLAYALL, True)
        Me.CTXMNU_REPRESENTEDBY_DISPLAYALL.Index = 4
        Me.CTXMNU_REPRESENTEDBY_DISPLAYALL.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_REPRESENTEDBY_DISPLAYALL, "CTXMNU_REPRESENTEDBY_DISPLAYALL")
        '
        'FPS_REPRESENTED_BY_Sheet1
        '
        Me.FPS_REPRESENTED_BY_Sheet1.Reset()
        Me.FPS_REPRESENTED_BY_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_REPRESENTED_BY_Sheet1.SheetName = "Sheet1"
        Me.FPS_REPRESENTED_BY_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_REPRESENTED_BY_FILTRE
        '
        Me.FPS_REPRESENTED_BY_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_REPRESENTED_BY_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        resources.ApplyResources(Me.FPS_REPRESENTED_BY_FILTRE, "FPS_REPRESENTED_BY_FILTRE")
        Me.FPS_REPRESENTED_BY_FILTRE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_REPRESENTED_BY_FILTRE.Name = "FPS_REPRESENTED_BY_FILTRE"
        Me.FPS_REPRESENTED_BY_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_REPRESENTED_BY_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_REPRESENTED_BY_FILTRE_Sheet1})
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_REPRESENTED_BY_FILTRE.TextTipAppearance = TipAppearance3
        Me.FPS_REPRESENTED_BY_FILTRE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'FPS_REPRESENTED_BY_FILTRE_Sheet1
        '
        Me.FPS_REPRESENTED_BY_FILTRE_Sheet1.Reset()
        Me.FPS_REPRESENTED_BY_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_REPRESENTED_BY_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_REPRESENTED_BY_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_CERTIFICATIONS
        '
        Me.TAB_CERTIFICATIONS.Controls.Add(Me.FPS_CERTIFICATION)
        Me.TAB_CERTIFICATIONS.Controls.Add(Me.FPS_CERTIFICATION_FILTRE)
        resources.ApplyResources(Me.TAB_CERTIFICATIONS, "TAB_CERTIFICATIONS")
        Me.TAB_CERTIFICATIONS.Name = "TAB_CERTIFICATIONS"
        '
        'FPS_CERTIFICATION
        '
        Me.FPS_CERTIFICATION.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_CERTIFICATION.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_CERTIFICATION.ContextMenu = Me.CTXMNU_CERTIFICATION
        resources.ApplyResources(Me.FPS_CERTIFICATION, "FPS_CERTIFICATION")
        Me.FPS_CERTIFICATION.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_CERTIFICATION.Name = "FPS_CERTIFICATION"
        Me.FPS_CERTIFICATION.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_CERTIFICATION.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_CERTIFICATION_Sheet1})
        TipAppearance4.BackColor = System.Drawing.SystemColors.Info
        TipAppearance4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_CERTIFICATION.TextTipAppearance = TipAppearance4
        Me.FPS_CERTIFICATION.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'CTXMNU_CERTIFICATION
        '
        Me.CTXMNU_CERTIFICATION.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_CERTIFICATION_ADD, Me.CTXMNU_CERTIFICATION_DEL, Me.CTXMNU_CERTIFICATION_DISPLAYALL})
        '
        'CTXMNU_CERTIFICATION_ADD
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_CERTIFICATION_ADD, True)
        resources.ApplyResources(Me.CTXMNU_CERTIFICATION_ADD, "CTXMNU_CERTIFICATION_ADD")
        Me.CTXMNU_CERTIFICATION_ADD.Index = 0
        Me.CTXMNU_CERTIFICATION_ADD.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_CERTIFICATION_ADD, "Add")
        '
        'CTXMNU_CERTIFICATION_DEL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_CERTIFICATION_DEL, True)
        resources.ApplyResources(Me.CTXMNU_CERTIFICATION_DEL, "CTXMNU_CERTIFICATION_DEL")
        Me.CTXMNU_CERTIFICATION_DEL.Index = 1
        Me.CTXMNU_CERTIFICATION_DEL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_CERTIFICATION_DEL, "Delete")
        '
        'CTXMNU_CERTIFICATION_DISPLAYALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_CERTIFICATION_DISPLAYALL, True)
        Me.CTXMNU_CERTIFICATION_DISPLAYALL.Index = 2
        Me.CTXMNU_CERTIFICATION_DISPLAYALL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_CERTIFICATION_DISPLAYALL, Nothing)
        resources.ApplyResources(Me.CTXMNU_CERTIFICATION_DISPLAYALL, "CTXMNU_CERTIFICATION_DISPLAYALL")
        '
        'FPS_CERTIFICATION_Sheet1
        '
        Me.FPS_CERTIFICATION_Sheet1.Reset()
        Me.FPS_CERTIFICATION_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_CERTIFICATION_Sheet1.SheetName = "Sheet1"
        Me.FPS_CERTIFICATION_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_CERTIFICATION_FILTRE
        '
        Me.FPS_CERTIFICATION_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_CERTIFICATION_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        resources.ApplyResources(Me.FPS_CERTIFICATION_FILTRE, "FPS_CERTIFICATION_FILTRE")
        Me.FPS_CERTIFICATION_FILTRE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_CERTIFICATION_FILTRE.Name = "FPS_CERTIFICATION_FILTRE"
        Me.FPS_CERTIFICATION_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_CERTIFICATION_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_CERTIFICATION_FILTRE_Sheet1})
        TipAppearance12.BackColor = System.Drawing.SystemColors.Info
        TipAppearance12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance12.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_CERTIFICATION_FILTRE.TextTipAppearance = TipAppearance12
        Me.FPS_CERTIFICATION_FILTRE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'FPS_CERTIFICATION_FILTRE_Sheet1
        '
        Me.FPS_CERTIFICATION_FILTRE_Sheet1.Reset()
        Me.FPS_CERTIFICATION_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_CERTIFICATION_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_CERTIFICATION_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_CATEGORY
        '
        Me.TAB_CATEGORY.Controls.Add(Me.FPS_CATEGORY)
        resources.ApplyResources(Me.TAB_CATEGORY, "TAB_CATEGORY")
        Me.TAB_CATEGORY.Name = "TAB_CATEGORY"
        '
        'FPS_CATEGORY
        '
        Me.FPS_CATEGORY.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_CATEGORY.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        resources.ApplyResources(Me.FPS_CATEGORY, "FPS_CATEGORY")
        Me.FPS_CATEGORY.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_CATEGORY.Name = "FPS_CATEGORY"
        Me.FPS_CATEGORY.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_CATEGORY.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_CATEGORY_Sheet1})
        TipAppearance5.BackColor = System.Drawing.SystemColors.Info
        TipAppearance5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance5.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_CATEGORY.TextTipAppearance = TipAppearance5
        Me.FPS_CATEGORY.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'FPS_CATEGORY_Sheet1
        '
        Me.FPS_CATEGORY_Sheet1.Reset()
        Me.FPS_CATEGORY_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_CATEGORY_Sheet1.SheetName = "Sheet1"
        Me.FPS_CATEGORY_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_NOTE
        '
        Me.TAB_NOTE.Controls.Add(Me.TBX_NOTE)
        resources.ApplyResources(Me.TAB_NOTE, "TAB_NOTE")
        Me.TAB_NOTE.Name = "TAB_NOTE"
        '
        'TBX_NOTE
        '
        resources.ApplyResources(Me.TBX_NOTE, "TBX_NOTE")
        Me.TBX_NOTE.Name = "TBX_NOTE"
        '
        'LBL_CODE
        '
        resources.ApplyResources(Me.LBL_CODE, "LBL_CODE")
        Me.LBL_CODE.Name = "LBL_CODE"
        '
        'LBL_NAME
        '
        resources.ApplyResources(Me.LBL_NAME, "LBL_NAME")
        Me.LBL_NAME.Name = "LBL_NAME"
        '
        'TBX_NAME
        '
        Me.TBX_NAME.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.TBX_NAME, "TBX_NAME")
        Me.TBX_NAME.Name = "TBX_NAME"
        '
        'TAB_QUOTATIONS_ORDERS
        '
        resources.ApplyResources(Me.TAB_QUOTATIONS_ORDERS, "TAB_QUOTATIONS_ORDERS")
        Me.TAB_QUOTATIONS_ORDERS.Controls.Add(Me.TAB_RFQ)
        Me.TAB_QUOTATIONS_ORDERS.Controls.Add(Me.TAB_PO)
        Me.TAB_QUOTATIONS_ORDERS.Controls.Add(Me.TAB_RO)
        Me.TAB_QUOTATIONS_ORDERS.Controls.Add(Me.TAB_EO)
        Me.TAB_QUOTATIONS_ORDERS.Controls.Add(Me.TAB_PRICE_LIST)
        Me.TAB_QUOTATIONS_ORDERS.Controls.Add(Me.TAB_INVOICE)
        Me.TAB_QUOTATIONS_ORDERS.Multiline = True
        Me.TAB_QUOTATIONS_ORDERS.Name = "TAB_QUOTATIONS_ORDERS"
        Me.TAB_QUOTATIONS_ORDERS.SelectedIndex = 0
        Me.TAB_QUOTATIONS_ORDERS.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'TAB_RFQ
        '
        Me.TAB_RFQ.Controls.Add(Me.FPS_RFQ)
        Me.TAB_RFQ.Controls.Add(Me.FPS_RFQ_FILTRE)
        resources.ApplyResources(Me.TAB_RFQ, "TAB_RFQ")
        Me.TAB_RFQ.Name = "TAB_RFQ"
        Me.TAB_RFQ.UseVisualStyleBackColor = True
        '
        'FPS_RFQ
        '
        Me.FPS_RFQ.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_RFQ.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_RFQ.ContextMenu = Me.CTXMNU_RFQ
        resources.ApplyResources(Me.FPS_RFQ, "FPS_RFQ")
        Me.FPS_RFQ.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_RFQ.Name = "FPS_RFQ"
        Me.FPS_RFQ.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_RFQ.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_RFQ_Sheet1})
        TipAppearance14.BackColor = System.Drawing.SystemColors.Info
        TipAppearance14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance14.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_RFQ.TextTipAppearance = TipAppearance14
        Me.FPS_RFQ.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'CTXMNU_RFQ
        '
        Me.CTXMNU_RFQ.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_RFQ_VIEWRFQ, Me.CTXMNU_RFQ_DISPLAYALL})
        '
        'CTXMNU_RFQ_VIEWRFQ
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RFQ_VIEWRFQ, True)
        resources.ApplyResources(Me.CTXMNU_RFQ_VIEWRFQ, "CTXMNU_RFQ_VIEWRFQ")
        Me.CTXMNU_RFQ_VIEWRFQ.Index = 0
        Me.CTXMNU_RFQ_VIEWRFQ.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_RFQ_VIEWRFQ, "View")
        '
        'CTXMNU_RFQ_DISPLAYALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RFQ_DISPLAYALL, True)
        Me.CTXMNU_RFQ_DISPLAYALL.Index = 1
        Me.CTXMNU_RFQ_DISPLAYALL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_RFQ_DISPLAYALL, Nothing)
        resources.ApplyResources(Me.CTXMNU_RFQ_DISPLAYALL, "CTXMNU_RFQ_DISPLAYALL")
        '
        'FPS_RFQ_Sheet1
        '
        Me.FPS_RFQ_Sheet1.Reset()
        Me.FPS_RFQ_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_RFQ_Sheet1.SheetName = "Sheet1"
        Me.FPS_RFQ_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_RFQ_FILTRE
        '
        Me.FPS_RFQ_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_RFQ_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        resources.ApplyResources(Me.FPS_RFQ_FILTRE, "FPS_RFQ_FILTRE")
        Me.FPS_RFQ_FILTRE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_RFQ_FILTRE.Name = "FPS_RFQ_FILTRE"
        Me.FPS_RFQ_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_RFQ_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_RFQ_FILTRE_Sheet1})
        TipAppearance20.BackColor = System.Drawing.SystemColors.Info
        TipAppearance20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance20.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_RFQ_FILTRE.TextTipAppearance = TipAppearance20
        Me.FPS_RFQ_FILTRE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'FPS_RFQ_FILTRE_Sheet1
        '
        Me.FPS_RFQ_FILTRE_Sheet1.Reset()
        Me.FPS_RFQ_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_RFQ_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_RFQ_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_PO
        '
        Me.TAB_PO.Controls.Add(Me.FPS_PO)
        Me.TAB_PO.Controls.Add(Me.FPS_PO_FILTRE)
        resources.ApplyResources(Me.TAB_PO, "TAB_PO")
        Me.TAB_PO.Name = "TAB_PO"
        Me.TAB_PO.UseVisualStyleBackColor = True
        '
        'FPS_PO
        '
        Me.FPS_PO.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_PO.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_PO.ContextMenu = Me.CTXMNU_PO
        resources.ApplyResources(Me.FPS_PO, "FPS_PO")
        Me.FPS_PO.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_PO.Name = "FPS_PO"
        Me.FPS_PO.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_PO.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_PO_Sheet1})
        TipAppearance6.BackColor = System.Drawing.SystemColors.Info
        TipAppearance6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance6.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_PO.TextTipAppearance = TipAppearance6
        Me.FPS_PO.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'CTXMNU_PO
        '
        Me.CTXMNU_PO.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_PO_VIEWPO, Me.CTXMNU_PO_DISPLAYALL})
        '
        'CTXMNU_PO_VIEWPO
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PO_VIEWPO, True)
        resources.ApplyResources(Me.CTXMNU_PO_VIEWPO, "CTXMNU_PO_VIEWPO")
        Me.CTXMNU_PO_VIEWPO.Index = 0
        Me.CTXMNU_PO_VIEWPO.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_PO_VIEWPO, "View")
        '
        'CTXMNU_PO_DISPLAYALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PO_DISPLAYALL, True)
        Me.CTXMNU_PO_DISPLAYALL.Index = 1
        Me.CTXMNU_PO_DISPLAYALL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_PO_DISPLAYALL, Nothing)
        resources.ApplyResources(Me.CTXMNU_PO_DISPLAYALL, "CTXMNU_PO_DISPLAYALL")
        '
        'FPS_PO_Sheet1
        '
        Me.FPS_PO_Sheet1.Reset()
        Me.FPS_PO_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_PO_Sheet1.SheetName = "Sheet1"
        Me.FPS_PO_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_PO_FILTRE
        '
        Me.FPS_PO_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_PO_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        resources.ApplyResources(Me.FPS_PO_FILTRE, "FPS_PO_FILTRE")
        Me.FPS_PO_FILTRE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_PO_FILTRE.Name = "FPS_PO_FILTRE"
        Me.FPS_PO_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_PO_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_PO_FILTRE_Sheet1})
        TipAppearance7.BackColor = System.Drawing.SystemColors.Info
        TipAppearance7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance7.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_PO_FILTRE.TextTipAppearance = TipAppearance7
        Me.FPS_PO_FILTRE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'FPS_PO_FILTRE_Sheet1
        '
        Me.FPS_PO_FILTRE_Sheet1.Reset()
        Me.FPS_PO_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_PO_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_PO_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_RO
        '
        Me.TAB_RO.Controls.Add(Me.grid_ro)
        resources.ApplyResources(Me.TAB_RO, "TAB_RO")
        Me.TAB_RO.Name = "TAB_RO"
        Me.TAB_RO.UseVisualStyleBackColor = True
        '
        'grid_ro
        '
        Me.grid_ro.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.grid_ro, "grid_ro")
        Me.grid_ro.Name = "grid_ro"
        '
        'TAB_EO
        '
        Me.TAB_EO.Controls.Add(Me.grid_eo)
        resources.ApplyResources(Me.TAB_EO, "TAB_EO")
        Me.TAB_EO.Name = "TAB_EO"
        Me.TAB_EO.UseVisualStyleBackColor = True
        '
        'grid_eo
        '
        Me.grid_eo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.grid_eo, "grid_eo")
        Me.grid_eo.Name = "grid_eo"
        '
        'TAB_PRICE_LIST
        '
        Me.TAB_PRICE_LIST.Controls.Add(Me.FPS_PRICELIST)
        Me.TAB_PRICE_LIST.Controls.Add(Me.FPS_PRICELIST_FILTRE)
        resources.ApplyResources(Me.TAB_PRICE_LIST, "TAB_PRICE_LIST")
        Me.TAB_PRICE_LIST.Name = "TAB_PRICE_LIST"
        Me.TAB_PRICE_LIST.UseVisualStyleBackColor = True
        '
        'FPS_PRICELIST
        '
        Me.FPS_PRICELIST.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_PRICELIST.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_PRICELIST.ContextMenu = Me.CTXMNU_PRICELIST
        resources.ApplyResources(Me.FPS_PRICELIST, "FPS_PRICELIST")
        Me.FPS_PRICELIST.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_PRICELIST.Name = "FPS_PRICELIST"
        Me.FPS_PRICELIST.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_PRICELIST.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_PRICELIST_Sheet1})
        TipAppearance8.BackColor = System.Drawing.SystemColors.Info
        TipAppearance8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance8.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_PRICELIST.TextTipAppearance = TipAppearance8
        Me.FPS_PRICELIST.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'CTXMNU_PRICELIST
        '
        Me.CTXMNU_PRICELIST.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_PRICELIST_VIEW, Me.CTXMNU_PRICELIST_ADD, Me.CTXMNU_PRICELIST_NEW, Me.CTXMNU_PRICELIST_SELECTALL, Me.CTXMNU_PRICELIST_REMOVE_SELECTION, Me.CTXMNU_PRICELIST_REMOVE_PN, Me.CTXMNU_PRICELIST_EXPORT, Me.CTXMNU_PRICELIST_IMPORT, Me.CTXMNU_PRICELIST_DISPLAYALL})
        '
        'CTXMNU_PRICELIST_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PRICELIST_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_PRICELIST_VIEW, "CTXMNU_PRICELIST_VIEW")
        Me.CTXMNU_PRICELIST_VIEW.Index = 0
        Me.CTXMNU_PRICELIST_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_PRICELIST_VIEW, "View")
        '
        'CTXMNU_PRICELIST_ADD
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PRICELIST_ADD, True)
        resources.ApplyResources(Me.CTXMNU_PRICELIST_ADD, "CTXMNU_PRICELIST_ADD")
        Me.CTXMNU_PRICELIST_ADD.Index = 1
        Me.CTXMNU_PRICELIST_ADD.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_PRICELIST_ADD, "Add")
        '
        'CTXMNU_PRICELIST_NEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PRICELIST_NEW, True)
        resources.ApplyResources(Me.CTXMNU_PRICELIST_NEW, "CTXMNU_PRICELIST_NEW")
        Me.CTXMNU_PRICELIST_NEW.Index = 2
        Me.CTXMNU_PRICELIST_NEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_PRICELIST_NEW, "New")
        '
        'CTXMNU_PRICELIST_SELECTALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PRICELIST_SELECTALL, True)
        resources.ApplyResources(Me.CTXMNU_PRICELIST_SELECTALL, "CTXMNU_PRICELIST_SELECTALL")
        Me.CTXMNU_PRICELIST_SELECTALL.Index = 3
        Me.CTXMNU_PRICELIST_SELECTALL.OwnerDraw = True
        '
        'CTXMNU_PRICELIST_REMOVE_SELECTION
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PRICELIST_REMOVE_SELECTION, True)
        resources.ApplyResources(Me.CTXMNU_PRICELIST_REMOVE_SELECTION, "CTXMNU_PRICELIST_REMOVE_SELECTION")
        Me.CTXMNU_PRICELIST_REMOVE_SELECTION.Index = 4
        Me.CTXMNU_PRICELIST_REMOVE_SELECTION.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_PRICELIST_REMOVE_SELECTION, "Delete")
        '
        'CTXMNU_PRICELIST_REMOVE_PN
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PRICELIST_REMOVE_PN, True)
        resources.ApplyResources(Me.CTXMNU_PRICELIST_REMOVE_PN, "CTXMNU_PRICELIST_REMOVE_PN")
        Me.CTXMNU_PRICELIST_REMOVE_PN.Index = 5
        Me.CTXMNU_PRICELIST_REMOVE_PN.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_PRICELIST_REMOVE_PN, "Delete")
        '
        'CTXMNU_PRICELIST_EXPORT
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PRICELIST_EXPORT, True)
        resources.ApplyResources(Me.CTXMNU_PRICELIST_EXPORT, "CTXMNU_PRICELIST_EXPORT")
        Me.CTXMNU_PRICELIST_EXPORT.Index = 6
        Me.CTXMNU_PRICELIST_EXPORT.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_PRICELIST_EXPORT, Nothing)
        '
        'CTXMNU_PRICELIST_IMPORT
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PRICELIST_IMPORT, True)
        resources.ApplyResources(Me.CTXMNU_PRICELIST_IMPORT, "CTXMNU_PRICELIST_IMPORT")
        Me.CTXMNU_PRICELIST_IMPORT.Index = 7
        Me.CTXMNU_PRICELIST_IMPORT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_PRICELIST_IMPORT_REPLACE, Me.CTXMNU_PRICELIST_IMPORT_ADD})
        Me.CTXMNU_PRICELIST_IMPORT.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_PRICELIST_IMPORT, Nothing)
        '
        'CTXMNU_PRICELIST_IMPORT_REPLACE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PRICELIST_IMPORT_REPLACE, True)
        Me.CTXMNU_PRICELIST_IMPORT_REPLACE.Index = 0
        Me.CTXMNU_PRICELIST_IMPORT_REPLACE.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_PRICELIST_IMPORT_REPLACE, "CTXMNU_PRICELIST_IMPORT_REPLACE")
        '
        'CTXMNU_PRICELIST_IMPORT_ADD
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PRICELIST_IMPORT_ADD, True)
        Me.CTXMNU_PRICELIST_IMPORT_ADD.Index = 1
        Me.CTXMNU_PRICELIST_IMPORT_ADD.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_PRICELIST_IMPORT_ADD, "CTXMNU_PRICELIST_IMPORT_ADD")
        '
        'CTXMNU_PRICELIST_DISPLAYALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PRICELIST_DISPLAYALL, True)
        Me.CTXMNU_PRICELIST_DISPLAYALL.Index = 8
        Me.CTXMNU_PRICELIST_DISPLAYALL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_PRICELIST_DISPLAYALL, Nothing)
        resources.ApplyResources(Me.CTXMNU_PRICELIST_DISPLAYALL, "CTXMNU_PRICELIST_DISPLAYALL")
        '
        'FPS_PRICELIST_Sheet1
        '
        Me.FPS_PRICELIST_Sheet1.Reset()
        Me.FPS_PRICELIST_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_PRICELIST_Sheet1.SheetName = "Sheet1"
        Me.FPS_PRICELIST_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_PRICELIST_FILTRE
        '
        Me.FPS_PRICELIST_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_PRICELIST_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        resources.ApplyResources(Me.FPS_PRICELIST_FILTRE, "FPS_PRICELIST_FILTRE")
        Me.FPS_PRICELIST_FILTRE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_PRICELIST_FILTRE.Name = "FPS_PRICELIST_FILTRE"
        Me.FPS_PRICELIST_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_PRICELIST_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_PRICELIST_FILTRE_Sheet1})
        TipAppearance15.BackColor = System.Drawing.SystemColors.Info
        TipAppearance15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance15.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_PRICELIST_FILTRE.TextTipAppearance = TipAppearance15
        Me.FPS_PRICELIST_FILTRE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'FPS_PRICELIST_FILTRE_Sheet1
        '
        Me.FPS_PRICELIST_FILTRE_Sheet1.Reset()
        Me.FPS_PRICELIST_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_PRICELIST_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_PRICELIST_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_INVOICE
        '
        Me.TAB_INVOICE.Controls.Add(Me.FPS_INVOICE)
        Me.TAB_INVOICE.Controls.Add(Me.FPS_INVOICE_FILTRE)
        resources.ApplyResources(Me.TAB_INVOICE, "TAB_INVOICE")
        Me.TAB_INVOICE.Name = "TAB_INVOICE"
        Me.TAB_INVOICE.UseVisualStyleBackColor = True
        '
        'FPS_INVOICE
        '
        Me.FPS_INVOICE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_INVOICE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_INVOICE.ContextMenu = Me.CTXMNU_INVOICE
        resources.ApplyResources(Me.FPS_INVOICE, "FPS_INVOICE")
        Me.FPS_INVOICE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_INVOICE.Name = "FPS_INVOICE"
        Me.FPS_INVOICE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_INVOICE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_INVOICE_Sheet1})
        TipAppearance21.BackColor = System.Drawing.SystemColors.Info
        TipAppearance21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance21.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_INVOICE.TextTipAppearance = TipAppearance21
        Me.FPS_INVOICE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'CTXMNU_INVOICE
        '
        Me.CTXMNU_INVOICE.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_INVOICE_VIEW, Me.CTXMNU_INVOICE_DISPLAYALL})
        '
        'CTXMNU_INVOICE_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_INVOICE_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_INVOICE_VIEW, "CTXMNU_INVOICE_VIEW")
        Me.CTXMNU_INVOICE_VIEW.Index = 0
        Me.CTXMNU_INVOICE_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_INVOICE_VIEW, "View")
        '
        'CTXMNU_INVOICE_DISPLAYALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_INVOICE_DISPLAYALL, True)
        Me.CTXMNU_INVOICE_DISPLAYALL.Index = 1
        Me.CTXMNU_INVOICE_DISPLAYALL.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_INVOICE_DISPLAYALL, "CTXMNU_INVOICE_DISPLAYALL")
        '
        'FPS_INVOICE_Sheet1
        '
        Me.FPS_INVOICE_Sheet1.Reset()
        Me.FPS_INVOICE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_INVOICE_Sheet1.SheetName = "Sheet1"
        Me.FPS_INVOICE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_INVOICE_FILTRE
        '
        Me.FPS_INVOICE_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_INVOICE_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        resources.ApplyResources(Me.FPS_INVOICE_FILTRE, "FPS_INVOICE_FILTRE")
        Me.FPS_INVOICE_FILTRE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_INVOICE_FILTRE.Name = "FPS_INVOICE_FILTRE"
        Me.FPS_INVOICE_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Static]
        Me.FPS_INVOICE_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_INVOICE_FILTRE_Sheet1})
        TipAppearance22.BackColor = System.Drawing.SystemColors.Info
        TipAppearance22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance22.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_INVOICE_FILTRE.TextTipAppearance = TipAppearance22
        Me.FPS_INVOICE_FILTRE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'FPS_INVOICE_FILTRE_Sheet1
        '
        Me.FPS_INVOICE_FILTRE_Sheet1.Reset()
        Me.FPS_INVOICE_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_INVOICE_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_INVOICE_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'LBL_MLV
        '
        resources.ApplyResources(Me.LBL_MLV, "LBL_MLV")
        Me.LBL_MLV.Name = "LBL_MLV"
        '
        'TBX_MLV
        '
        resources.ApplyResources(Me.TBX_MLV, "TBX_MLV")
        Me.TBX_MLV.Name = "TBX_MLV"
        '
        'LBL_MOV
        '
        resources.ApplyResources(Me.LBL_MOV, "LBL_MOV")
        Me.LBL_MOV.Name = "LBL_MOV"
        '
        'TBX_MOV
        '
        resources.ApplyResources(Me.TBX_MOV, "TBX_MOV")
        Me.TBX_MOV.Name = "TBX_MOV"
        '
        'CBX_CURRENCY
        '
        resources.ApplyResources(Me.CBX_CURRENCY, "CBX_CURRENCY")
        Me.CBX_CURRENCY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_CURRENCY.Name = "CBX_CURRENCY"
        '
        'CBX_RELIABILITY
        '
        resources.ApplyResources(Me.CBX_RELIABILITY, "CBX_RELIABILITY")
        Me.CBX_RELIABILITY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_RELIABILITY.Name = "CBX_RELIABILITY"
        '
        'CBX_VAT
        '
        resources.ApplyResources(Me.CBX_VAT, "CBX_VAT")
        Me.CBX_VAT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_VAT.Name = "CBX_VAT"
        '
        'CBX_DELAY_PAYMENT
        '
        resources.ApplyResources(Me.CBX_DELAY_PAYMENT, "CBX_DELAY_PAYMENT")
        Me.CBX_DELAY_PAYMENT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_DELAY_PAYMENT.Name = "CBX_DELAY_PAYMENT"
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        resources.ApplyResources(Me.ErrorProvider, "ErrorProvider")
        '
        'LBL_PERCENT
        '
        resources.ApplyResources(Me.LBL_PERCENT, "LBL_PERCENT")
        Me.LBL_PERCENT.Name = "LBL_PERCENT"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.SPM.My.Resources.Resources.execute_config_48
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'chk_excludeFromStat
        '
        resources.ApplyResources(Me.chk_excludeFromStat, "chk_excludeFromStat")
        Me.chk_excludeFromStat.Name = "chk_excludeFromStat"
        Me.chk_excludeFromStat.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'chk_approved
        '
        resources.ApplyResources(Me.chk_approved, "chk_approved")
        Me.chk_approved.Name = "chk_approved"
        '
        'tbx_approvedBy
        '
        resources.ApplyResources(Me.tbx_approvedBy, "tbx_approvedBy")
        Me.tbx_approvedBy.Name = "tbx_approvedBy"
        '
        'dtp_approved
        '
        resources.ApplyResources(Me.dtp_approved, "dtp_approved")
        Me.dtp_approved.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_approved.Name = "dtp_approved"
        '
        'MenuExtender1
        '
        Me.MenuExtender1.FocusColor2 = System.Drawing.Color.LightSteelBlue
        Me.MenuExtender1.FocusType = CType(1, VelveVik.MenuExtender.MenuDrawStyle)
        Me.MenuExtender1.MenuBarTextColor = System.Drawing.Color.Black
        Me.MenuExtender1.SideBarColor2 = System.Drawing.Color.Gainsboro
        '
        'FRM_VENDOR
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.chk_approved)
        Me.Controls.Add(Me.dtp_approved)
        Me.Controls.Add(Me.tbx_approvedBy)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chk_excludeFromStat)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LBL_PERCENT)
        Me.Controls.Add(Me.TBX_DISCOUNT)
        Me.Controls.Add(Me.TBX_CODE)
        Me.Controls.Add(Me.TBX_NAME)
        Me.Controls.Add(Me.TBX_MLV)
        Me.Controls.Add(Me.TBX_MOV)
        Me.Controls.Add(Me.CBX_CURRENCY)
        Me.Controls.Add(Me.LBL_CURRENCY)
        Me.Controls.Add(Me.LBL_RELIABILITY)
        Me.Controls.Add(Me.LBL_DISCOUNT)
        Me.Controls.Add(Me.LBL_DELAYPAYMENT)
        Me.Controls.Add(Me.LBL_VAT)
        Me.Controls.Add(Me.TAB_ADDRESS)
        Me.Controls.Add(Me.LBL_CODE)
        Me.Controls.Add(Me.LBL_NAME)
        Me.Controls.Add(Me.TAB_QUOTATIONS_ORDERS)
        Me.Controls.Add(Me.LBL_MLV)
        Me.Controls.Add(Me.LBL_MOV)
        Me.Controls.Add(Me.CBX_RELIABILITY)
        Me.Controls.Add(Me.CBX_VAT)
        Me.Controls.Add(Me.CBX_DELAY_PAYMENT)
        Me.Name = "FRM_VENDOR"
        Me.TAB_ADDRESS.ResumeLayout(False)
        Me.TAB_MAIN_ADDRESS.ResumeLayout(False)
        Me.TAB_MAIN_ADDRESS.PerformLayout()
        CType(Me.PCT_MAIL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCT_WEB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_SITE_ADDRESS.ResumeLayout(False)
        CType(Me.FPS_SITE_ADDRESS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_SITE_ADDRESS_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_SITE_ADDRESS_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_SITE_ADDRESS_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_CONTACT.ResumeLayout(False)
        CType(Me.FPS_CONTACT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_CONTACT_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_CONTACT_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_CONTACT_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_FORWARDAGENT.ResumeLayout(False)
        CType(Me.FPS_FORWARDAGENT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_FORWARDAGENT_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_FORWARDAGENT_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_FORWARDAGENT_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_DISTRIBUTOR_FOR.ResumeLayout(False)
        CType(Me.FPS_DISTRIBUTOR_FOR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_DISTRIBUTOR_FOR_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_DISTRIBUTOR_FOR_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_DISTRIBUTOR_FOR_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_REPRESENTED_BY.ResumeLayout(False)
        CType(Me.FPS_REPRESENTED_BY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_REPRESENTED_BY_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_REPRESENTED_BY_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_REPRESENTED_BY_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_CERTIFICATIONS.ResumeLayout(False)
        CType(Me.FPS_CERTIFICATION, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_CERTIFICATION_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_CERTIFICATION_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_CERTIFICATION_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_CATEGORY.ResumeLayout(False)
        CType(Me.FPS_CATEGORY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_CATEGORY_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_NOTE.ResumeLayout(False)
        Me.TAB_NOTE.PerformLayout()
        Me.TAB_QUOTATIONS_ORDERS.ResumeLayout(False)
        Me.TAB_RFQ.ResumeLayout(False)
        CType(Me.FPS_RFQ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_RFQ_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_RFQ_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_RFQ_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_PO.ResumeLayout(False)
        CType(Me.FPS_PO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PO_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PO_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PO_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_RO.ResumeLayout(False)
        CType(Me.grid_ro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_EO.ResumeLayout(False)
        CType(Me.grid_eo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_PRICE_LIST.ResumeLayout(False)
        CType(Me.FPS_PRICELIST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PRICELIST_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PRICELIST_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PRICELIST_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_INVOICE.ResumeLayout(False)
        CType(Me.FPS_INVOICE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_INVOICE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_INVOICE_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_INVOICE_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
