Partial Class FRM_Liste
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FRM_Liste))
        Me.BTN_SELECT = New System.Windows.Forms.Button
        Me.FPS_LISTE = New FarPoint.Win.Spread.FpSpread
        Me.CTXMENU = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_VIEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_NEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_DEL = New System.Windows.Forms.MenuItem
        Me.CTXMNU_DISPLAYALL = New System.Windows.Forms.MenuItem
        Me.CTXMNU_DUPLICATETO_CUSTOMER = New System.Windows.Forms.MenuItem
        Me.CTXMNU_DUPLICATETO_VENDOR = New System.Windows.Forms.MenuItem
        Me.CTXMNU_TRANSFORMTOREQUISITION = New System.Windows.Forms.MenuItem
        Me.CTXMNU_TRANSFORMTOPO = New System.Windows.Forms.MenuItem
        Me.CTXMNU_TRANSFORMTOREPAIRREQUISITION = New System.Windows.Forms.MenuItem
        Me.CTXMNU_GENERATEINVOICE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_PRINT = New System.Windows.Forms.MenuItem
        Me.CTXMNU_FOLDER = New System.Windows.Forms.MenuItem
        Me.CTXMNU_SHIPPINGDETAILS = New System.Windows.Forms.MenuItem
        Me.CTXMNU_RECEIPTDETAILS = New System.Windows.Forms.MenuItem
        Me.CTXMNU_CREATENEWRF = New System.Windows.Forms.MenuItem
        Me.CTX_New_CreditNote = New System.Windows.Forms.MenuItem
        Me.CTX_Create_CreditNote = New System.Windows.Forms.MenuItem
        Me.CTXMNU_APPROVE = New System.Windows.Forms.MenuItem
        Me.CtxMnu_POStatus = New System.Windows.Forms.MenuItem
        Me.ctxmnu_AddToPOStatus = New System.Windows.Forms.MenuItem
        Me.FPS_LISTE_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.FPS_FILTRE = New FarPoint.Win.Spread.FpSpread
        Me.FPS_FILTRE_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.MenuExtender1 = New VelveVik.MenuExtender
        CType(Me.FPS_LISTE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_LISTE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_FILTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BTN_SELECT
        '
        Me.BTN_SELECT.AccessibleDescription = resources.GetString("BTN_SELECT.AccessibleDescription")
        Me.BTN_SELECT.AccessibleName = resources.GetString("BTN_SELECT.AccessibleName")
        Me.BTN_SELECT.Anchor = CType(resources.GetObject("BTN_SELECT.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.BTN_SELECT.BackgroundImage = CType(resources.GetObject("BTN_SELECT.BackgroundImage"), System.Drawing.Image)
        Me.BTN_SELECT.Dock = CType(resources.GetObject("BTN_SELECT.Dock"), System.Windows.Forms.DockStyle)
        Me.BTN_SELECT.Enabled = CType(resources.GetObject("BTN_SELECT.Enabled"), Boolean)
        Me.BTN_SELECT.FlatStyle = CType(resources.GetObject("BTN_SELECT.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.BTN_SELECT.Font = CType(resources.GetObject("BTN_SELECT.Font"), System.Drawing.Font)
        Me.BTN_SELECT.Image = CType(resources.GetObject("BTN_SELECT.Image"), System.Drawing.Image)
        Me.BTN_SELECT.ImageAlign = CType(resources.GetObject("BTN_SELECT.ImageAlign"), System.Drawing.ContentAlignment)
        Me.BTN_SELECT.ImageIndex = CType(resources.GetObject("BTN_SELECT.ImageIndex"), Integer)
        Me.BTN_SELECT.ImeMode = CType(resources.GetObject("BTN_SELECT.ImeMode"), System.Windows.Forms.ImeMode)
        Me.BTN_SELECT.Location = CType(resources.GetObject("BTN_SELECT.Location"), System.Drawing.Point)
        Me.BTN_SELECT.Name = "BTN_SELECT"
        Me.BTN_SELECT.RightToLeft = CType(resources.GetObject("BTN_SELECT.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.BTN_SELECT.Size = CType(resources.GetObject("BTN_SELECT.Size"), System.Drawing.Size)
        Me.BTN_SELECT.TabIndex = CType(resources.GetObject("BTN_SELECT.TabIndex"), Integer)
        Me.BTN_SELECT.Text = resources.GetString("BTN_SELECT.Text")
        Me.BTN_SELECT.TextAlign = CType(resources.GetObject("BTN_SELECT.TextAlign"), System.Drawing.ContentAlignment)
        Me.BTN_SELECT.Visible = CType(resources.GetObject("BTN_SELECT.Visible"), Boolean)
        '
        'FPS_LISTE
        '
        Me.FPS_LISTE.AccessibleDescription = resources.GetString("FPS_LISTE.AccessibleDescription")
        Me.FPS_LISTE.AccessibleName = resources.GetString("FPS_LISTE.AccessibleName")
        Me.FPS_LISTE.Anchor = CType(resources.GetObject("FPS_LISTE.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.FPS_LISTE.BackgroundImage = CType(resources.GetObject("FPS_LISTE.BackgroundImage"), System.Drawing.Image)
        Me.FPS_LISTE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_LISTE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FPS_LISTE.ContextMenu = Me.CTXMENU
        Me.FPS_LISTE.Dock = CType(resources.GetObject("FPS_LISTE.Dock"), System.Windows.Forms.DockStyle)
        Me.FPS_LISTE.Enabled = CType(resources.GetObject("FPS_LISTE.Enabled"), Boolean)
        Me.FPS_LISTE.Font = CType(resources.GetObject("FPS_LISTE.Font"), System.Drawing.Font)
        Me.FPS_LISTE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_LISTE.ImeMode = CType(resources.GetObject("FPS_LISTE.ImeMode"), System.Windows.Forms.ImeMode)
        Me.FPS_LISTE.Location = CType(resources.GetObject("FPS_LISTE.Location"), System.Drawing.Point)
        Me.FPS_LISTE.Name = "FPS_LISTE"
        Me.FPS_LISTE.RightToLeft = CType(resources.GetObject("FPS_LISTE.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.FPS_LISTE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FPS_LISTE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_LISTE_Sheet1})
        Me.FPS_LISTE.Size = CType(resources.GetObject("FPS_LISTE.Size"), System.Drawing.Size)
        Me.FPS_LISTE.TabIndex = CType(resources.GetObject("FPS_LISTE.TabIndex"), Integer)
        Me.FPS_LISTE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_LISTE.Visible = CType(resources.GetObject("FPS_LISTE.Visible"), Boolean)
        '
        'CTXMENU
        '
        Me.CTXMENU.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_VIEW, Me.CTXMNU_NEW, Me.CTXMNU_DEL, Me.CTXMNU_DISPLAYALL, Me.CTXMNU_DUPLICATETO_CUSTOMER, Me.CTXMNU_DUPLICATETO_VENDOR, Me.CTXMNU_TRANSFORMTOREQUISITION, Me.CTXMNU_TRANSFORMTOPO, Me.CTXMNU_TRANSFORMTOREPAIRREQUISITION, Me.CTXMNU_GENERATEINVOICE, Me.CTXMNU_PRINT, Me.CTXMNU_FOLDER, Me.CTXMNU_SHIPPINGDETAILS, Me.CTXMNU_RECEIPTDETAILS, Me.CTXMNU_CREATENEWRF, Me.CTX_New_CreditNote, Me.CTX_Create_CreditNote, Me.CTXMNU_APPROVE, Me.CtxMnu_POStatus, Me.ctxmnu_AddToPOStatus})
        Me.CTXMENU.RightToLeft = CType(resources.GetObject("CTXMENU.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        'CTXMNU_VIEW
        '
        Me.CTXMNU_VIEW.DefaultItem = True
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_VIEW, True)
        Me.CTXMNU_VIEW.Enabled = CType(resources.GetObject("CTXMNU_VIEW.Enabled"), Boolean)
        Me.CTXMNU_VIEW.Index = 0
        Me.CTXMNU_VIEW.OwnerDraw = True
        Me.CTXMNU_VIEW.Shortcut = CType(resources.GetObject("CTXMNU_VIEW.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_VIEW.ShowShortcut = CType(resources.GetObject("CTXMNU_VIEW.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_VIEW, "View")
        Me.CTXMNU_VIEW.Text = resources.GetString("CTXMNU_VIEW.Text")
        Me.CTXMNU_VIEW.Visible = CType(resources.GetObject("CTXMNU_VIEW.Visible"), Boolean)
        '
        'CTXMNU_NEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_NEW, True)
        Me.CTXMNU_NEW.Enabled = CType(resources.GetObject("CTXMNU_NEW.Enabled"), Boolean)
        Me.CTXMNU_NEW.Index = 1
        Me.CTXMNU_NEW.OwnerDraw = True
        Me.CTXMNU_NEW.Shortcut = CType(resources.GetObject("CTXMNU_NEW.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_NEW.ShowShortcut = CType(resources.GetObject("CTXMNU_NEW.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_NEW, "New")
        Me.CTXMNU_NEW.Text = resources.GetString("CTXMNU_NEW.Text")
        Me.CTXMNU_NEW.Visible = CType(resources.GetObject("CTXMNU_NEW.Visible"), Boolean)
        '
        'CTXMNU_DEL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DEL, True)
        Me.CTXMNU_DEL.Enabled = CType(resources.GetObject("CTXMNU_DEL.Enabled"), Boolean)
        Me.CTXMNU_DEL.Index = 2
        Me.CTXMNU_DEL.OwnerDraw = True
        Me.CTXMNU_DEL.Shortcut = CType(resources.GetObject("CTXMNU_DEL.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_DEL.ShowShortcut = CType(resources.GetObject("CTXMNU_DEL.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_DEL, "Delete")
        Me.CTXMNU_DEL.Text = resources.GetString("CTXMNU_DEL.Text")
        Me.CTXMNU_DEL.Visible = CType(resources.GetObject("CTXMNU_DEL.Visible"), Boolean)
        '
        'CTXMNU_DISPLAYALL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DISPLAYALL, True)
        Me.CTXMNU_DISPLAYALL.Enabled = CType(resources.GetObject("CTXMNU_DISPLAYALL.Enabled"), Boolean)
        Me.CTXMNU_DISPLAYALL.Index = 3
        Me.CTXMNU_DISPLAYALL.OwnerDraw = True
        Me.CTXMNU_DISPLAYALL.Shortcut = CType(resources.GetObject("CTXMNU_DISPLAYALL.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_DISPLAYALL.ShowShortcut = CType(resources.GetObject("CTXMNU_DISPLAYALL.ShowShortcut"), Boolean)
        Me.CTXMNU_DISPLAYALL.Text = resources.GetString("CTXMNU_DISPLAYALL.Text")
        Me.CTXMNU_DISPLAYALL.Visible = CType(resources.GetObject("CTXMNU_DISPLAYALL.Visible"), Boolean)
        '
        'CTXMNU_DUPLICATETO_CUSTOMER
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DUPLICATETO_CUSTOMER, True)
        Me.CTXMNU_DUPLICATETO_CUSTOMER.Enabled = CType(resources.GetObject("CTXMNU_DUPLICATETO_CUSTOMER.Enabled"), Boolean)
        Me.CTXMNU_DUPLICATETO_CUSTOMER.Index = 4
        Me.CTXMNU_DUPLICATETO_CUSTOMER.OwnerDraw = True
        Me.CTXMNU_DUPLICATETO_CUSTOMER.Shortcut = CType(resources.GetObject("CTXMNU_DUPLICATETO_CUSTOMER.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_DUPLICATETO_CUSTOMER.ShowShortcut = CType(resources.GetObject("CTXMNU_DUPLICATETO_CUSTOMER.ShowShortcut"), Boolean)
        Me.CTXMNU_DUPLICATETO_CUSTOMER.Text = resources.GetString("CTXMNU_DUPLICATETO_CUSTOMER.Text")
        Me.CTXMNU_DUPLICATETO_CUSTOMER.Visible = CType(resources.GetObject("CTXMNU_DUPLICATETO_CUSTOMER.Visible"), Boolean)
        '
        'CTXMNU_DUPLICATETO_VENDOR
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DUPLICATETO_VENDOR, True)
        Me.CTXMNU_DUPLICATETO_VENDOR.Enabled = CType(resources.GetObject("CTXMNU_DUPLICATETO_VENDOR.Enabled"), Boolean)
        Me.CTXMNU_DUPLICATETO_VENDOR.Index = 5
        Me.CTXMNU_DUPLICATETO_VENDOR.OwnerDraw = True
        Me.CTXMNU_DUPLICATETO_VENDOR.Shortcut = CType(resources.GetObject("CTXMNU_DUPLICATETO_VENDOR.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_DUPLICATETO_VENDOR.ShowShortcut = CType(resources.GetObject("CTXMNU_DUPLICATETO_VENDOR.ShowShortcut"), Boolean)
        Me.CTXMNU_DUPLICATETO_VENDOR.Text = resources.GetString("CTXMNU_DUPLICATETO_VENDOR.Text")
        Me.CTXMNU_DUPLICATETO_VENDOR.Visible = CType(resources.GetObject("CTXMNU_DUPLICATETO_VENDOR.Visible"), Boolean)
        '
        'CTXMNU_TRANSFORMTOREQUISITION
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_TRANSFORMTOREQUISITION, True)
        Me.CTXMNU_TRANSFORMTOREQUISITION.Enabled = CType(resources.GetObject("CTXMNU_TRANSFORMTOREQUISITION.Enabled"), Boolean)
        Me.CTXMNU_TRANSFORMTOREQUISITION.Index = 6
        Me.CTXMNU_TRANSFORMTOREQUISITION.OwnerDraw = True
        Me.CTXMNU_TRANSFORMTOREQUISITION.Shortcut = CType(resources.GetObject("CTXMNU_TRANSFORMTOREQUISITION.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_TRANSFORMTOREQUISITION.ShowShortcut = CType(resources.GetObject("CTXMNU_TRANSFORMTOREQUISITION.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_TRANSFORMTOREQUISITION, Nothing)
        Me.CTXMNU_TRANSFORMTOREQUISITION.Text = resources.GetString("CTXMNU_TRANSFORMTOREQUISITION.Text")
        Me.CTXMNU_TRANSFORMTOREQUISITION.Visible = CType(resources.GetObject("CTXMNU_TRANSFORMTOREQUISITION.Visible"), Boolean)
        '
        'CTXMNU_TRANSFORMTOPO
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_TRANSFORMTOPO, True)
        Me.CTXMNU_TRANSFORMTOPO.Enabled = CType(resources.GetObject("CTXMNU_TRANSFORMTOPO.Enabled"), Boolean)
        Me.CTXMNU_TRANSFORMTOPO.Index = 7
        Me.CTXMNU_TRANSFORMTOPO.OwnerDraw = True
        Me.CTXMNU_TRANSFORMTOPO.Shortcut = CType(resources.GetObject("CTXMNU_TRANSFORMTOPO.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_TRANSFORMTOPO.ShowShortcut = CType(resources.GetObject("CTXMNU_TRANSFORMTOPO.ShowShortcut"), Boolean)
        Me.CTXMNU_TRANSFORMTOPO.Text = resources.GetString("CTXMNU_TRANSFORMTOPO.Text")
        Me.CTXMNU_TRANSFORMTOPO.Visible = CType(resources.GetObject("CTXMNU_TRANSFORMTOPO.Visible"), Boolean)
        '
        'CTXMNU_TRANSFORMTOREPAIRREQUISITION
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_TRANSFORMTOREPAIRREQUISITION, True)
        Me.CTXMNU_TRANSFORMTOREPAIRREQUISITION.Enabled = CType(resources.GetObject("CTXMNU_TRANSFORMTOREPAIRREQUISITION.Enabled"), Boolean)
        Me.CTXMNU_TRANSFORMTOREPAIRREQUISITION.Index = 8
        Me.CTXMNU_TRANSFORMTOREPAIRREQUISITION.OwnerDraw = True
        Me.CTXMNU_TRANSFORMTOREPAIRREQUISITION.Shortcut = CType(resources.GetObject("CTXMNU_TRANSFORMTOREPAIRREQUISITION.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_TRANSFORMTOREPAIRREQUISITION.ShowShortcut = CType(resources.GetObject("CTXMNU_TRANSFORMTOREPAIRREQUISITION.ShowShortcut"), Boolean)
        Me.CTXMNU_TRANSFORMTOREPAIRREQUISITION.Text = resources.GetString("CTXMNU_TRANSFORMTOREPAIRREQUISITION.Text")
        Me.CTXMNU_TRANSFORMTOREPAIRREQUISITION.Visible = CType(resources.GetObject("CTXMNU_TRANSFORMTOREPAIRREQUISITION.Visible"), Boolean)
        '
        'CTXMNU_GENERATEINVOICE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_GENERATEINVOICE, True)
        Me.CTXMNU_GENERATEINVOICE.Enabled = CType(resources.GetObject("CTXMNU_GENERATEINVOICE.Enabled"), Boolean)
        Me.CTXMNU_GENERATEINVOICE.Index = 9
        Me.CTXMNU_GENERATEINVOICE.OwnerDraw = True
        Me.CTXMNU_GENERATEINVOICE.Shortcut = CType(resources.GetObject("CTXMNU_GENERATEINVOICE.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_GENERATEINVOICE.ShowShortcut = CType(resources.GetObject("CTXMNU_GENERATEINVOICE.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_GENERATEINVOICE, Nothing)
        Me.CTXMNU_GENERATEINVOICE.Text = resources.GetString("CTXMNU_GENERATEINVOICE.Text")
        Me.CTXMNU_GENERATEINVOICE.Visible = CType(resources.GetObject("CTXMNU_GENERATEINVOICE.Visible"), Boolean)
        '
        'CTXMNU_PRINT
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PRINT, True)
        Me.CTXMNU_PRINT.Enabled = CType(resources.GetObject("CTXMNU_PRINT.Enabled"), Boolean)
        Me.CTXMNU_PRINT.Index = 10
        Me.CTXMNU_PRINT.OwnerDraw = True
        Me.CTXMNU_PRINT.Shortcut = CType(resources.GetObject("CTXMNU_PRINT.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_PRINT.ShowShortcut = CType(resources.GetObject("CTXMNU_PRINT.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_PRINT, "Print")
        Me.CTXMNU_PRINT.Text = resources.GetString("CTXMNU_PRINT.Text")
        Me.CTXMNU_PRINT.Visible = CType(resources.GetObject("CTXMNU_PRINT.Visible"), Boolean)
        '
        'CTXMNU_FOLDER
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_FOLDER, True)
        Me.CTXMNU_FOLDER.Enabled = CType(resources.GetObject("CTXMNU_FOLDER.Enabled"), Boolean)
        Me.CTXMNU_FOLDER.Index = 11
        Me.CTXMNU_FOLDER.OwnerDraw = True
        Me.CTXMNU_FOLDER.Shortcut = CType(resources.GetObject("CTXMNU_FOLDER.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_FOLDER.ShowShortcut = CType(resources.GetObject("CTXMNU_FOLDER.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_FOLDER, Nothing)
        Me.CTXMNU_FOLDER.Text = resources.GetString("CTXMNU_FOLDER.Text")
        Me.CTXMNU_FOLDER.Visible = CType(resources.GetObject("CTXMNU_FOLDER.Visible"), Boolean)
        '
        'CTXMNU_SHIPPINGDETAILS
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_SHIPPINGDETAILS, True)
        Me.CTXMNU_SHIPPINGDETAILS.Enabled = CType(resources.GetObject("CTXMNU_SHIPPINGDETAILS.Enabled"), Boolean)
        Me.CTXMNU_SHIPPINGDETAILS.Index = 12
        Me.CTXMNU_SHIPPINGDETAILS.OwnerDraw = True
        Me.CTXMNU_SHIPPINGDETAILS.Shortcut = CType(resources.GetObject("CTXMNU_SHIPPINGDETAILS.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_SHIPPINGDETAILS.ShowShortcut = CType(resources.GetObject("CTXMNU_SHIPPINGDETAILS.ShowShortcut"), Boolean)
        Me.CTXMNU_SHIPPINGDETAILS.Text = resources.GetString("CTXMNU_SHIPPINGDETAILS.Text")
        Me.CTXMNU_SHIPPINGDETAILS.Visible = CType(resources.GetObject("CTXMNU_SHIPPINGDETAILS.Visible"), Boolean)
        '
        'CTXMNU_RECEIPTDETAILS
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RECEIPTDETAILS, True)
        Me.CTXMNU_RECEIPTDETAILS.Enabled = CType(resources.GetObject("CTXMNU_RECEIPTDETAILS.Enabled"), Boolean)
        Me.CTXMNU_RECEIPTDETAILS.Index = 13
        Me.CTXMNU_RECEIPTDETAILS.OwnerDraw = True
        Me.CTXMNU_RECEIPTDETAILS.Shortcut = CType(resources.GetObject("CTXMNU_RECEIPTDETAILS.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_RECEIPTDETAILS.ShowShortcut = CType(resources.GetObject("CTXMNU_RECEIPTDETAILS.ShowShortcut"), Boolean)
        Me.CTXMNU_RECEIPTDETAILS.Text = resources.GetString("CTXMNU_RECEIPTDETAILS.Text")
        Me.CTXMNU_RECEIPTDETAILS.Visible = CType(resources.GetObject("CTXMNU_RECEIPTDETAILS.Visible"), Boolean)
        '
        'CTXMNU_CREATENEWRF
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_CREATENEWRF, True)
        Me.CTXMNU_CREATENEWRF.Enabled = CType(resources.GetObject("CTXMNU_CREATENEWRF.Enabled"), Boolean)
        Me.CTXMNU_CREATENEWRF.Index = 14
        Me.CTXMNU_CREATENEWRF.OwnerDraw = True
        Me.CTXMNU_CREATENEWRF.Shortcut = CType(resources.GetObject("CTXMNU_CREATENEWRF.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_CREATENEWRF.ShowShortcut = CType(resources.GetObject("CTXMNU_CREATENEWRF.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_CREATENEWRF, Nothing)
        Me.CTXMNU_CREATENEWRF.Text = resources.GetString("CTXMNU_CREATENEWRF.Text")
        Me.CTXMNU_CREATENEWRF.Visible = CType(resources.GetObject("CTXMNU_CREATENEWRF.Visible"), Boolean)
        '
        'CTX_New_CreditNote
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTX_New_CreditNote, True)
        Me.CTX_New_CreditNote.Enabled = CType(resources.GetObject("CTX_New_CreditNote.Enabled"), Boolean)
        Me.CTX_New_CreditNote.Index = 15
        Me.CTX_New_CreditNote.OwnerDraw = True
        Me.CTX_New_CreditNote.Shortcut = CType(resources.GetObject("CTX_New_CreditNote.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTX_New_CreditNote.ShowShortcut = CType(resources.GetObject("CTX_New_CreditNote.ShowShortcut"), Boolean)
        Me.CTX_New_CreditNote.Text = resources.GetString("CTX_New_CreditNote.Text")
        Me.CTX_New_CreditNote.Visible = CType(resources.GetObject("CTX_New_CreditNote.Visible"), Boolean)
        '
        'CTX_Create_CreditNote
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTX_Create_CreditNote, True)
        Me.CTX_Create_CreditNote.Enabled = CType(resources.GetObject("CTX_Create_CreditNote.Enabled"), Boolean)
        Me.CTX_Create_CreditNote.Index = 16
        Me.CTX_Create_CreditNote.OwnerDraw = True
        Me.CTX_Create_CreditNote.Shortcut = CType(resources.GetObject("CTX_Create_CreditNote.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTX_Create_CreditNote.ShowShortcut = CType(resources.GetObject("CTX_Create_CreditNote.ShowShortcut"), Boolean)
        Me.CTX_Create_CreditNote.Text = resources.GetString("CTX_Create_CreditNote.Text")
        Me.CTX_Create_CreditNote.Visible = CType(resources.GetObject("CTX_Create_CreditNote.Visible"), Boolean)
        '
        'CTXMNU_APPROVE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_APPROVE, True)
        Me.CTXMNU_APPROVE.Enabled = CType(resources.GetObject("CTXMNU_APPROVE.Enabled"), Boolean)
        Me.CTXMNU_APPROVE.Index = 17
        Me.CTXMNU_APPROVE.OwnerDraw = True
        Me.CTXMNU_APPROVE.Shortcut = CType(resources.GetObject("CTXMNU_APPROVE.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_APPROVE.ShowShortcut = CType(resources.GetObject("CTXMNU_APPROVE.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_APPROVE, Nothing)
        Me.CTXMNU_APPROVE.Text = resources.GetString("CTXMNU_APPROVE.Text")
        Me.CTXMNU_APPROVE.Visible = CType(resources.GetObject("CTXMNU_APPROVE.Visible"), Boolean)
        '
        'CtxMnu_POStatus
        '
        Me.MenuExtender1.SetDrawMenu(Me.CtxMnu_POStatus, True)
        Me.CtxMnu_POStatus.Enabled = CType(resources.GetObject("CtxMnu_POStatus.Enabled"), Boolean)
        Me.CtxMnu_POStatus.Index = 18
        Me.CtxMnu_POStatus.OwnerDraw = True
        Me.CtxMnu_POStatus.Shortcut = CType(resources.GetObject("CtxMnu_POStatus.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CtxMnu_POStatus.ShowShortcut = CType(resources.GetObject("CtxMnu_POStatus.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CtxMnu_POStatus, "POStatus")
        Me.CtxMnu_POStatus.Text = resources.GetString("CtxMnu_POStatus.Text")
        Me.CtxMnu_POStatus.Visible = CType(resources.GetObject("CtxMnu_POStatus.Visible"), Boolean)
        '
        'ctxmnu_AddToPOStatus
        '
        Me.MenuExtender1.SetDrawMenu(Me.ctxmnu_AddToPOStatus, True)
        Me.ctxmnu_AddToPOStatus.Enabled = CType(resources.GetObject("ctxmnu_AddToPOStatus.Enabled"), Boolean)
        Me.ctxmnu_AddToPOStatus.Index = 19
        Me.ctxmnu_AddToPOStatus.OwnerDraw = True
        Me.ctxmnu_AddToPOStatus.Shortcut = CType(resources.GetObject("ctxmnu_AddToPOStatus.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ctxmnu_AddToPOStatus.ShowShortcut = CType(resources.GetObject("ctxmnu_AddToPOStatus.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.ctxmnu_AddToPOStatus, "POStatus")
        Me.ctxmnu_AddToPOStatus.Text = resources.GetString("ctxmnu_AddToPOStatus.Text")
        Me.ctxmnu_AddToPOStatus.Visible = CType(resources.GetObject("ctxmnu_AddToPOStatus.Visible"), Boolean)
        '
        'FPS_LISTE_Sheet1
        '
        Me.FPS_LISTE_Sheet1.Reset()
        Me.FPS_LISTE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_LISTE_Sheet1.SheetName = "Sheet1"
        Me.FPS_LISTE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_FILTRE
        '
        Me.FPS_FILTRE.AccessibleDescription = resources.GetString("FPS_FILTRE.AccessibleDescription")
        Me.FPS_FILTRE.AccessibleName = resources.GetString("FPS_FILTRE.AccessibleName")
        Me.FPS_FILTRE.Anchor = CType(resources.GetObject("FPS_FILTRE.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.FPS_FILTRE.BackgroundImage = CType(resources.GetObject("FPS_FILTRE.BackgroundImage"), System.Drawing.Image)
        Me.FPS_FILTRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_FILTRE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FPS_FILTRE.Dock = CType(resources.GetObject("FPS_FILTRE.Dock"), System.Windows.Forms.DockStyle)
        Me.FPS_FILTRE.Enabled = CType(resources.GetObject("FPS_FILTRE.Enabled"), Boolean)
        Me.FPS_FILTRE.Font = CType(resources.GetObject("FPS_FILTRE.Font"), System.Drawing.Font)
        Me.FPS_FILTRE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_FILTRE.ImeMode = CType(resources.GetObject("FPS_FILTRE.ImeMode"), System.Windows.Forms.ImeMode)
        Me.FPS_FILTRE.Location = CType(resources.GetObject("FPS_FILTRE.Location"), System.Drawing.Point)
        Me.FPS_FILTRE.Name = "FPS_FILTRE"
        Me.FPS_FILTRE.RightToLeft = CType(resources.GetObject("FPS_FILTRE.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.FPS_FILTRE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FPS_FILTRE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_FILTRE_Sheet1})
        Me.FPS_FILTRE.Size = CType(resources.GetObject("FPS_FILTRE.Size"), System.Drawing.Size)
        Me.FPS_FILTRE.TabIndex = CType(resources.GetObject("FPS_FILTRE.TabIndex"), Integer)
        Me.FPS_FILTRE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_FILTRE.Visible = CType(resources.GetObject("FPS_FILTRE.Visible"), Boolean)
        '
        'FPS_FILTRE_Sheet1
        '
        Me.FPS_FILTRE_Sheet1.Reset()
        Me.FPS_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_FILTRE_Sheet1.SheetName = "Sheet1"
        Me.FPS_FILTRE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Timer
        '
        Me.Timer.Interval = 1000
        '
        'MenuExtender1
        '
        Me.MenuExtender1.FocusColor2 = System.Drawing.Color.LightSteelBlue
        Me.MenuExtender1.FocusType = CType(1, VelveVik.MenuExtender.MenuDrawStyle)
        Me.MenuExtender1.MenuBarTextColor = System.Drawing.Color.Black
        Me.MenuExtender1.SideBarColor2 = System.Drawing.Color.Gainsboro
        '
        'FRM_Liste
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.FPS_LISTE)
        Me.Controls.Add(Me.FPS_FILTRE)
        Me.Controls.Add(Me.BTN_SELECT)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "FRM_Liste"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        CType(Me.FPS_LISTE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_LISTE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_FILTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_FILTRE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
