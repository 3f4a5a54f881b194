<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_KitBuilderBak
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TBX_PN As System.Windows.Forms.TextBox
    Friend WithEvents LBL_PN As System.Windows.Forms.Label
    Friend WithEvents TabDescription As System.Windows.Forms.TabPage
    Friend WithEvents TabWorkOrder As System.Windows.Forms.TabPage
    Friend WithEvents TabTool As System.Windows.Forms.TabPage
    Friend WithEvents FPS_Kit As FarPoint.Win.Spread.FpSpread
    Friend WithEvents TBX_NBR As System.Windows.Forms.TextBox
    Friend WithEvents FPS_Kit_Kit As FarPoint.Win.Spread.SheetView
    Friend WithEvents LBL_DEADLINE As System.Windows.Forms.Label
    Friend WithEvents DTP_DEADLINE As System.Windows.Forms.DateTimePicker
    Friend WithEvents LBL_SITE As System.Windows.Forms.Label
    Public WithEvents CBX_SITE As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_DATE As System.Windows.Forms.Label
    Friend WithEvents DTP_DATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents LBL_UomBase As System.Windows.Forms.Label
    Friend WithEvents LBL_Nbr As System.Windows.Forms.Label
    Friend WithEvents TBX_QtyLivree As System.Windows.Forms.TextBox
    Friend WithEvents LBL_QtyLivree As System.Windows.Forms.Label
    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents CTXMNU_REQUISITION_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_REQUISITION_VIEW_INFOS As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_REQUISITION_VIEW_PN As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_REQUISITION_VIEW_QUOT As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_REQUISITION_VIEW_ORIGIN As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_REQUISITION_REMOVE As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_REQUISITION_INSERTKITDATA As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_REQUISITION_RFQ As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_REQUISITION_PNCOPY As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_REQUISITION_EXCHRATEDATE As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_REQUISITION_SYNCHRONIZE_PO As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_REQUISITION_DELETE_PO As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_REQUISITION As System.Windows.Forms.ContextMenu
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DTP_ExpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DTP_ManufDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CBX_Stores As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CBX_Cond As System.Windows.Forms.ComboBox
    Friend WithEvents TBX_SerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TBX_UnitPrice As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CBX_UnitPriceDevise As System.Windows.Forms.ComboBox
    Friend WithEvents TBX_Processus As System.Windows.Forms.TextBox
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents tab_piecesEnAtelier As System.Windows.Forms.TabPage
    Friend WithEvents tab_kitsSortisAtelier As System.Windows.Forms.TabPage
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lbl_qteDisponible As System.Windows.Forms.Label
    Friend WithEvents nup_qteDisponible As System.Windows.Forms.NumericUpDown
    Friend WithEvents nup_qteKitsASortir As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lbl_Processus As System.Windows.Forms.Label
    Friend WithEvents TabWO As System.Windows.Forms.TabControl
    Friend WithEvents BTN_Choose_Kit As System.Windows.Forms.Button
    Friend WithEvents TBX_NumDoc As System.Windows.Forms.TextBox
    Friend WithEvents lbl_numDoc As System.Windows.Forms.Label
    Friend WithEvents btn_DN As System.Windows.Forms.Button
    Friend WithEvents tbx_qtyDispo As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btn_RF As System.Windows.Forms.Button
    Friend WithEvents FPS_DN As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_DN_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents SheetView2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_RF As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_RF_Sheet1 As FarPoint.Win.Spread.SheetView

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FRM_KitBuilderBak))
        Me.TBX_PN = New System.Windows.Forms.TextBox
        Me.LBL_PN = New System.Windows.Forms.Label
        Me.TabWO = New System.Windows.Forms.TabControl
        Me.TabDescription = New System.Windows.Forms.TabPage
        Me.FPS_Kit = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_REQUISITION = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_REQUISITION_VIEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_REQUISITION_VIEW_INFOS = New System.Windows.Forms.MenuItem
        Me.CTXMNU_REQUISITION_VIEW_PN = New System.Windows.Forms.MenuItem
        Me.CTXMNU_REQUISITION_VIEW_QUOT = New System.Windows.Forms.MenuItem
        Me.CTXMNU_REQUISITION_VIEW_ORIGIN = New System.Windows.Forms.MenuItem
        Me.CTXMNU_REQUISITION_REMOVE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_REQUISITION_INSERTKITDATA = New System.Windows.Forms.MenuItem
        Me.CTXMNU_REQUISITION_RFQ = New System.Windows.Forms.MenuItem
        Me.CTXMNU_REQUISITION_PNCOPY = New System.Windows.Forms.MenuItem
        Me.CTXMNU_REQUISITION_EXCHRATEDATE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_REQUISITION_SYNCHRONIZE_PO = New System.Windows.Forms.MenuItem
        Me.CTXMNU_REQUISITION_DELETE_PO = New System.Windows.Forms.MenuItem
        Me.FPS_Kit_Kit = New FarPoint.Win.Spread.SheetView
        Me.TabWorkOrder = New System.Windows.Forms.TabPage
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.tbx_qtyDispo = New System.Windows.Forms.TextBox
        Me.lbl_Processus = New System.Windows.Forms.Label
        Me.nup_qteKitsASortir = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.btn_DN = New System.Windows.Forms.Button
        Me.nup_qteDisponible = New System.Windows.Forms.NumericUpDown
        Me.lbl_qteDisponible = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.tab_piecesEnAtelier = New System.Windows.Forms.TabPage
        Me.FPS_DN = New FarPoint.Win.Spread.FpSpread
        Me.FPS_DN_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.tab_kitsSortisAtelier = New System.Windows.Forms.TabPage
        Me.FPS_RF = New FarPoint.Win.Spread.FpSpread
        Me.FPS_RF_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TBX_Processus = New System.Windows.Forms.TextBox
        Me.btn_RF = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.TabTool = New System.Windows.Forms.TabPage
        Me.LBL_Nbr = New System.Windows.Forms.Label
        Me.TBX_NBR = New System.Windows.Forms.TextBox
        Me.LBL_DEADLINE = New System.Windows.Forms.Label
        Me.DTP_DEADLINE = New System.Windows.Forms.DateTimePicker
        Me.LBL_SITE = New System.Windows.Forms.Label
        Me.CBX_SITE = New System.Windows.Forms.ComboBox
        Me.LBL_DATE = New System.Windows.Forms.Label
        Me.DTP_DATE = New System.Windows.Forms.DateTimePicker
        Me.LBL_UomBase = New System.Windows.Forms.Label
        Me.TBX_QtyLivree = New System.Windows.Forms.TextBox
        Me.LBL_QtyLivree = New System.Windows.Forms.Label
        Me.MenuExtender1 = New VelveVik.MenuExtender
        Me.Label1 = New System.Windows.Forms.Label
        Me.DTP_ExpDate = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.DTP_ManufDate = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.CBX_Stores = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.CBX_Cond = New System.Windows.Forms.ComboBox
        Me.TBX_SerialNumber = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TBX_UnitPrice = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.CBX_UnitPriceDevise = New System.Windows.Forms.ComboBox
        Me.BTN_Choose_Kit = New System.Windows.Forms.Button
        Me.TBX_NumDoc = New System.Windows.Forms.TextBox
        Me.lbl_numDoc = New System.Windows.Forms.Label
        Me.SheetView2 = New FarPoint.Win.Spread.SheetView
        Me.TabWO.SuspendLayout()
        Me.TabDescription.SuspendLayout()
        CType(Me.FPS_Kit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_Kit_Kit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabWorkOrder.SuspendLayout()
        CType(Me.nup_qteKitsASortir, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nup_qteDisponible, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl2.SuspendLayout()
        Me.tab_piecesEnAtelier.SuspendLayout()
        CType(Me.FPS_DN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_DN_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_kitsSortisAtelier.SuspendLayout()
        CType(Me.FPS_RF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_RF_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TBX_PN
        '
        Me.TBX_PN.BackColor = System.Drawing.Color.AliceBlue
        Me.TBX_PN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TBX_PN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TBX_PN.Location = New System.Drawing.Point(80, 31)
        Me.TBX_PN.Name = "TBX_PN"
        Me.TBX_PN.Size = New System.Drawing.Size(104, 20)
        Me.TBX_PN.TabIndex = 3
        Me.TBX_PN.Text = ""
        '
        'LBL_PN
        '
        Me.LBL_PN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_PN.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_PN.Location = New System.Drawing.Point(8, 31)
        Me.LBL_PN.Name = "LBL_PN"
        Me.LBL_PN.Size = New System.Drawing.Size(64, 16)
        Me.LBL_PN.TabIndex = 2
        Me.LBL_PN.Text = "Kit :"
        Me.LBL_PN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabWO
        '
        Me.TabWO.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabWO.Controls.Add(Me.TabDescription)
        Me.TabWO.Controls.Add(Me.TabWorkOrder)
        Me.TabWO.Controls.Add(Me.TabTool)
        Me.TabWO.Location = New System.Drawing.Point(8, 136)
        Me.TabWO.Name = "TabWO"
        Me.TabWO.SelectedIndex = 0
        Me.TabWO.Size = New System.Drawing.Size(816, 360)
        Me.TabWO.TabIndex = 4
        '
        'TabDescription
        '
        Me.TabDescription.Controls.Add(Me.FPS_Kit)
        Me.TabDescription.Location = New System.Drawing.Point(4, 22)
        Me.TabDescription.Name = "TabDescription"
        Me.TabDescription.Size = New System.Drawing.Size(808, 334)
        Me.TabDescription.TabIndex = 0
        Me.TabDescription.Text = "PN Description"
        '
        'FPS_Kit
        '
        Me.FPS_Kit.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FPS_Kit.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_Kit.ContextMenu = Me.CTXMNU_REQUISITION
        Me.FPS_Kit.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_Kit.Location = New System.Drawing.Point(-8, 0)
        Me.FPS_Kit.Name = "FPS_Kit"
        Me.FPS_Kit.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_Kit_Kit})
        Me.FPS_Kit.Size = New System.Drawing.Size(808, 336)
        Me.FPS_Kit.TabIndex = 1
        Me.FPS_Kit.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_REQUISITION
        '
        Me.CTXMNU_REQUISITION.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_REQUISITION_VIEW, Me.CTXMNU_REQUISITION_REMOVE, Me.CTXMNU_REQUISITION_INSERTKITDATA, Me.CTXMNU_REQUISITION_RFQ, Me.CTXMNU_REQUISITION_PNCOPY, Me.CTXMNU_REQUISITION_EXCHRATEDATE, Me.CTXMNU_REQUISITION_SYNCHRONIZE_PO, Me.CTXMNU_REQUISITION_DELETE_PO})
        Me.CTXMNU_REQUISITION.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'CTXMNU_REQUISITION_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQUISITION_VIEW, True)
        Me.CTXMNU_REQUISITION_VIEW.Index = 0
        Me.CTXMNU_REQUISITION_VIEW.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_REQUISITION_VIEW_INFOS, Me.CTXMNU_REQUISITION_VIEW_PN, Me.CTXMNU_REQUISITION_VIEW_QUOT, Me.CTXMNU_REQUISITION_VIEW_ORIGIN})
        Me.CTXMNU_REQUISITION_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_REQUISITION_VIEW, Nothing)
        Me.CTXMNU_REQUISITION_VIEW.Text = "View"
        '
        'CTXMNU_REQUISITION_VIEW_INFOS
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQUISITION_VIEW_INFOS, True)
        Me.CTXMNU_REQUISITION_VIEW_INFOS.Index = 0
        Me.CTXMNU_REQUISITION_VIEW_INFOS.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_REQUISITION_VIEW_INFOS, "Infos")
        Me.CTXMNU_REQUISITION_VIEW_INFOS.Text = "PN Infos"
        '
        'CTXMNU_REQUISITION_VIEW_PN
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQUISITION_VIEW_PN, True)
        Me.MenuExtender1.SetImage(Me.CTXMNU_REQUISITION_VIEW_PN, CType(resources.GetObject("CTXMNU_REQUISITION_VIEW_PN.Image"), System.Drawing.Image))
        Me.CTXMNU_REQUISITION_VIEW_PN.Index = 1
        Me.CTXMNU_REQUISITION_VIEW_PN.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_REQUISITION_VIEW_PN, Nothing)
        Me.CTXMNU_REQUISITION_VIEW_PN.Text = "PN"
        '
        'CTXMNU_REQUISITION_VIEW_QUOT
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQUISITION_VIEW_QUOT, True)
        Me.CTXMNU_REQUISITION_VIEW_QUOT.Index = 2
        Me.CTXMNU_REQUISITION_VIEW_QUOT.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_REQUISITION_VIEW_QUOT, Nothing)
        Me.CTXMNU_REQUISITION_VIEW_QUOT.Text = "Quotation"
        '
        'CTXMNU_REQUISITION_VIEW_ORIGIN
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQUISITION_VIEW_ORIGIN, True)
        Me.CTXMNU_REQUISITION_VIEW_ORIGIN.Index = 3
        Me.CTXMNU_REQUISITION_VIEW_ORIGIN.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_REQUISITION_VIEW_ORIGIN, Nothing)
        Me.CTXMNU_REQUISITION_VIEW_ORIGIN.Text = "Origin"
        '
        'CTXMNU_REQUISITION_REMOVE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQUISITION_REMOVE, True)
        Me.CTXMNU_REQUISITION_REMOVE.Index = 1
        Me.CTXMNU_REQUISITION_REMOVE.OwnerDraw = True
        Me.CTXMNU_REQUISITION_REMOVE.Shortcut = System.Windows.Forms.Shortcut.Del
        Me.MenuExtender1.SetTag(Me.CTXMNU_REQUISITION_REMOVE, "Delete")
        Me.CTXMNU_REQUISITION_REMOVE.Text = "Remove"
        '
        'CTXMNU_REQUISITION_INSERTKITDATA
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQUISITION_INSERTKITDATA, True)
        Me.CTXMNU_REQUISITION_INSERTKITDATA.Index = 2
        Me.CTXMNU_REQUISITION_INSERTKITDATA.OwnerDraw = True
        Me.CTXMNU_REQUISITION_INSERTKITDATA.ShowShortcut = False
        Me.MenuExtender1.SetTag(Me.CTXMNU_REQUISITION_INSERTKITDATA, Nothing)
        Me.CTXMNU_REQUISITION_INSERTKITDATA.Text = "Insert Kit Data"
        '
        'CTXMNU_REQUISITION_RFQ
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQUISITION_RFQ, True)
        Me.CTXMNU_REQUISITION_RFQ.Index = 3
        Me.CTXMNU_REQUISITION_RFQ.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_REQUISITION_RFQ, Nothing)
        Me.CTXMNU_REQUISITION_RFQ.Text = "Create a RFQ"
        '
        'CTXMNU_REQUISITION_PNCOPY
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQUISITION_PNCOPY, True)
        Me.MenuExtender1.SetImage(Me.CTXMNU_REQUISITION_PNCOPY, CType(resources.GetObject("CTXMNU_REQUISITION_PNCOPY.Image"), System.Drawing.Image))
        Me.CTXMNU_REQUISITION_PNCOPY.Index = 4
        Me.CTXMNU_REQUISITION_PNCOPY.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_REQUISITION_PNCOPY, Nothing)
        Me.CTXMNU_REQUISITION_PNCOPY.Text = "Copy PN"
        '
        'CTXMNU_REQUISITION_EXCHRATEDATE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQUISITION_EXCHRATEDATE, True)
        Me.MenuExtender1.SetImage(Me.CTXMNU_REQUISITION_EXCHRATEDATE, CType(resources.GetObject("CTXMNU_REQUISITION_EXCHRATEDATE.Image"), System.Drawing.Image))
        Me.CTXMNU_REQUISITION_EXCHRATEDATE.Index = 5
        Me.CTXMNU_REQUISITION_EXCHRATEDATE.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_REQUISITION_EXCHRATEDATE, Nothing)
        Me.CTXMNU_REQUISITION_EXCHRATEDATE.Text = "Exchange rate"
        '
        'CTXMNU_REQUISITION_SYNCHRONIZE_PO
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQUISITION_SYNCHRONIZE_PO, True)
        Me.MenuExtender1.SetImage(Me.CTXMNU_REQUISITION_SYNCHRONIZE_PO, CType(resources.GetObject("CTXMNU_REQUISITION_SYNCHRONIZE_PO.Image"), System.Drawing.Image))
        Me.CTXMNU_REQUISITION_SYNCHRONIZE_PO.Index = 6
        Me.CTXMNU_REQUISITION_SYNCHRONIZE_PO.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_REQUISITION_SYNCHRONIZE_PO, Nothing)
        Me.CTXMNU_REQUISITION_SYNCHRONIZE_PO.Text = "Synchronize PO"
        '
        'CTXMNU_REQUISITION_DELETE_PO
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REQUISITION_DELETE_PO, True)
        Me.MenuExtender1.SetImage(Me.CTXMNU_REQUISITION_DELETE_PO, CType(resources.GetObject("CTXMNU_REQUISITION_DELETE_PO.Image"), System.Drawing.Image))
        Me.CTXMNU_REQUISITION_DELETE_PO.Index = 7
        Me.CTXMNU_REQUISITION_DELETE_PO.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_REQUISITION_DELETE_PO, Nothing)
        Me.CTXMNU_REQUISITION_DELETE_PO.Text = "Delete PO"
        '
        'FPS_Kit_Kit
        '
        Me.FPS_Kit_Kit.Reset()
        Me.FPS_Kit_Kit.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_Kit_Kit.RowHeader.Columns.Default.Resizable = False
        Me.FPS_Kit_Kit.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.FPS_Kit_Kit.SheetName = "Sheet1"
        Me.FPS_Kit_Kit.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TabWorkOrder
        '
        Me.TabWorkOrder.Controls.Add(Me.TextBox1)
        Me.TabWorkOrder.Controls.Add(Me.Label9)
        Me.TabWorkOrder.Controls.Add(Me.tbx_qtyDispo)
        Me.TabWorkOrder.Controls.Add(Me.lbl_Processus)
        Me.TabWorkOrder.Controls.Add(Me.nup_qteKitsASortir)
        Me.TabWorkOrder.Controls.Add(Me.Label7)
        Me.TabWorkOrder.Controls.Add(Me.btn_DN)
        Me.TabWorkOrder.Controls.Add(Me.nup_qteDisponible)
        Me.TabWorkOrder.Controls.Add(Me.lbl_qteDisponible)
        Me.TabWorkOrder.Controls.Add(Me.ProgressBar1)
        Me.TabWorkOrder.Controls.Add(Me.TabControl2)
        Me.TabWorkOrder.Controls.Add(Me.TBX_Processus)
        Me.TabWorkOrder.Controls.Add(Me.btn_RF)
        Me.TabWorkOrder.Controls.Add(Me.Label8)
        Me.TabWorkOrder.Location = New System.Drawing.Point(4, 22)
        Me.TabWorkOrder.Name = "TabWorkOrder"
        Me.TabWorkOrder.Size = New System.Drawing.Size(808, 334)
        Me.TabWorkOrder.TabIndex = 1
        Me.TabWorkOrder.Text = "Work Order"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(589, 96)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(48, 20)
        Me.TextBox1.TabIndex = 60
        Me.TextBox1.Text = ""
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(416, 98)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(112, 16)
        Me.Label9.TabIndex = 59
        Me.Label9.Text = "Quantité en cours :"
        '
        'tbx_qtyDispo
        '
        Me.tbx_qtyDispo.Location = New System.Drawing.Point(589, 24)
        Me.tbx_qtyDispo.Name = "tbx_qtyDispo"
        Me.tbx_qtyDispo.ReadOnly = True
        Me.tbx_qtyDispo.Size = New System.Drawing.Size(48, 20)
        Me.tbx_qtyDispo.TabIndex = 57
        Me.tbx_qtyDispo.Text = ""
        Me.tbx_qtyDispo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl_Processus
        '
        Me.lbl_Processus.Location = New System.Drawing.Point(8, 8)
        Me.lbl_Processus.Name = "lbl_Processus"
        Me.lbl_Processus.Size = New System.Drawing.Size(264, 16)
        Me.lbl_Processus.TabIndex = 56
        Me.lbl_Processus.Text = "Description du processus de travail :"
        '
        'nup_qteKitsASortir
        '
        Me.nup_qteKitsASortir.Location = New System.Drawing.Point(589, 71)
        Me.nup_qteKitsASortir.Name = "nup_qteKitsASortir"
        Me.nup_qteKitsASortir.Size = New System.Drawing.Size(48, 20)
        Me.nup_qteKitsASortir.TabIndex = 54
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(416, 73)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(168, 16)
        Me.Label7.TabIndex = 53
        Me.Label7.Text = "Quantité de kit à préparer :"
        '
        'btn_DN
        '
        Me.btn_DN.Location = New System.Drawing.Point(653, 69)
        Me.btn_DN.Name = "btn_DN"
        Me.btn_DN.Size = New System.Drawing.Size(104, 24)
        Me.btn_DN.TabIndex = 55
        Me.btn_DN.Text = "Créer une DN"
        '
        'nup_qteDisponible
        '
        Me.nup_qteDisponible.Location = New System.Drawing.Point(589, 121)
        Me.nup_qteDisponible.Name = "nup_qteDisponible"
        Me.nup_qteDisponible.Size = New System.Drawing.Size(48, 20)
        Me.nup_qteDisponible.TabIndex = 4
        '
        'lbl_qteDisponible
        '
        Me.lbl_qteDisponible.Location = New System.Drawing.Point(416, 27)
        Me.lbl_qteDisponible.Name = "lbl_qteDisponible"
        Me.lbl_qteDisponible.Size = New System.Drawing.Size(112, 16)
        Me.lbl_qteDisponible.TabIndex = 3
        Me.lbl_qteDisponible.Text = "Quantité disponible :"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(408, 176)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(384, 24)
        Me.ProgressBar1.TabIndex = 2
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.tab_piecesEnAtelier)
        Me.TabControl2.Controls.Add(Me.tab_kitsSortisAtelier)
        Me.TabControl2.Location = New System.Drawing.Point(8, 208)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(792, 144)
        Me.TabControl2.TabIndex = 1
        '
        'tab_piecesEnAtelier
        '
        Me.tab_piecesEnAtelier.Controls.Add(Me.FPS_DN)
        Me.tab_piecesEnAtelier.Location = New System.Drawing.Point(4, 22)
        Me.tab_piecesEnAtelier.Name = "tab_piecesEnAtelier"
        Me.tab_piecesEnAtelier.Size = New System.Drawing.Size(784, 118)
        Me.tab_piecesEnAtelier.TabIndex = 0
        Me.tab_piecesEnAtelier.Text = "Pièces en atelier"
        '
        'FPS_DN
        '
        Me.FPS_DN.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FPS_DN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_DN.ContextMenu = Me.CTXMNU_REQUISITION
        Me.FPS_DN.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_DN.Location = New System.Drawing.Point(0, 0)
        Me.FPS_DN.Name = "FPS_DN"
        Me.FPS_DN.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_DN_Sheet1})
        Me.FPS_DN.Size = New System.Drawing.Size(784, 96)
        Me.FPS_DN.TabIndex = 2
        Me.FPS_DN.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'FPS_DN_Sheet1
        '
        Me.FPS_DN_Sheet1.Reset()
        Me.FPS_DN_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_DN_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FPS_DN_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.FPS_DN_Sheet1.SheetName = "Sheet1"
        Me.FPS_DN_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'tab_kitsSortisAtelier
        '
        Me.tab_kitsSortisAtelier.Controls.Add(Me.FPS_RF)
        Me.tab_kitsSortisAtelier.Location = New System.Drawing.Point(4, 22)
        Me.tab_kitsSortisAtelier.Name = "tab_kitsSortisAtelier"
        Me.tab_kitsSortisAtelier.Size = New System.Drawing.Size(784, 118)
        Me.tab_kitsSortisAtelier.TabIndex = 1
        Me.tab_kitsSortisAtelier.Text = "Kits sortis d'atelier"
        '
        'FPS_RF
        '
        Me.FPS_RF.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FPS_RF.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_RF.ContextMenu = Me.CTXMNU_REQUISITION
        Me.FPS_RF.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_RF.Location = New System.Drawing.Point(0, 0)
        Me.FPS_RF.Name = "FPS_RF"
        Me.FPS_RF.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_RF_Sheet1})
        Me.FPS_RF.Size = New System.Drawing.Size(784, 104)
        Me.FPS_RF.TabIndex = 3
        Me.FPS_RF.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'FPS_RF_Sheet1
        '
        Me.FPS_RF_Sheet1.Reset()
        Me.FPS_RF_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_RF_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FPS_RF_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.FPS_RF_Sheet1.SheetName = "Sheet1"
        Me.FPS_RF_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TBX_Processus
        '
        Me.TBX_Processus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TBX_Processus.Location = New System.Drawing.Point(8, 24)
        Me.TBX_Processus.Multiline = True
        Me.TBX_Processus.Name = "TBX_Processus"
        Me.TBX_Processus.Size = New System.Drawing.Size(384, 176)
        Me.TBX_Processus.TabIndex = 0
        Me.TBX_Processus.Text = ""
        '
        'btn_RF
        '
        Me.btn_RF.Location = New System.Drawing.Point(653, 118)
        Me.btn_RF.Name = "btn_RF"
        Me.btn_RF.Size = New System.Drawing.Size(104, 24)
        Me.btn_RF.TabIndex = 52
        Me.btn_RF.Text = "Créer une RF"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(416, 124)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(176, 16)
        Me.Label8.TabIndex = 58
        Me.Label8.Text = "Quantité de kit à sortir de l'atelier :"
        '
        'TabTool
        '
        Me.TabTool.Location = New System.Drawing.Point(4, 22)
        Me.TabTool.Name = "TabTool"
        Me.TabTool.Size = New System.Drawing.Size(808, 334)
        Me.TabTool.TabIndex = 2
        Me.TabTool.Text = "Tools"
        '
        'LBL_Nbr
        '
        Me.LBL_Nbr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_Nbr.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_Nbr.Location = New System.Drawing.Point(560, 8)
        Me.LBL_Nbr.Name = "LBL_Nbr"
        Me.LBL_Nbr.Size = New System.Drawing.Size(64, 16)
        Me.LBL_Nbr.TabIndex = 5
        Me.LBL_Nbr.Text = "Qty :"
        Me.LBL_Nbr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TBX_NBR
        '
        Me.TBX_NBR.Location = New System.Drawing.Point(656, 8)
        Me.TBX_NBR.Name = "TBX_NBR"
        Me.TBX_NBR.Size = New System.Drawing.Size(96, 20)
        Me.TBX_NBR.TabIndex = 6
        Me.TBX_NBR.Text = ""
        Me.TBX_NBR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBL_DEADLINE
        '
        Me.LBL_DEADLINE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_DEADLINE.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_DEADLINE.Location = New System.Drawing.Point(8, 103)
        Me.LBL_DEADLINE.Name = "LBL_DEADLINE"
        Me.LBL_DEADLINE.Size = New System.Drawing.Size(64, 16)
        Me.LBL_DEADLINE.TabIndex = 34
        Me.LBL_DEADLINE.Text = "Deadline"
        Me.LBL_DEADLINE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DTP_DEADLINE
        '
        Me.DTP_DEADLINE.CustomFormat = ""
        Me.DTP_DEADLINE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_DEADLINE.Location = New System.Drawing.Point(80, 103)
        Me.DTP_DEADLINE.Name = "DTP_DEADLINE"
        Me.DTP_DEADLINE.ShowUpDown = True
        Me.DTP_DEADLINE.Size = New System.Drawing.Size(168, 20)
        Me.DTP_DEADLINE.TabIndex = 33
        '
        'LBL_SITE
        '
        Me.LBL_SITE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_SITE.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_SITE.Location = New System.Drawing.Point(8, 55)
        Me.LBL_SITE.Name = "LBL_SITE"
        Me.LBL_SITE.Size = New System.Drawing.Size(64, 16)
        Me.LBL_SITE.TabIndex = 31
        Me.LBL_SITE.Text = "Outlet"
        Me.LBL_SITE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CBX_SITE
        '
        Me.CBX_SITE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_SITE.ItemHeight = 13
        Me.CBX_SITE.Location = New System.Drawing.Point(80, 55)
        Me.CBX_SITE.Name = "CBX_SITE"
        Me.CBX_SITE.Size = New System.Drawing.Size(168, 21)
        Me.CBX_SITE.TabIndex = 30
        '
        'LBL_DATE
        '
        Me.LBL_DATE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_DATE.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_DATE.Location = New System.Drawing.Point(8, 79)
        Me.LBL_DATE.Name = "LBL_DATE"
        Me.LBL_DATE.Size = New System.Drawing.Size(64, 16)
        Me.LBL_DATE.TabIndex = 32
        Me.LBL_DATE.Text = "Date"
        Me.LBL_DATE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DTP_DATE
        '
        Me.DTP_DATE.CustomFormat = ""
        Me.DTP_DATE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_DATE.Location = New System.Drawing.Point(80, 79)
        Me.DTP_DATE.Name = "DTP_DATE"
        Me.DTP_DATE.ShowUpDown = True
        Me.DTP_DATE.Size = New System.Drawing.Size(168, 20)
        Me.DTP_DATE.TabIndex = 29
        '
        'LBL_UomBase
        '
        Me.LBL_UomBase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_UomBase.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_UomBase.Location = New System.Drawing.Point(760, 8)
        Me.LBL_UomBase.Name = "LBL_UomBase"
        Me.LBL_UomBase.Size = New System.Drawing.Size(64, 16)
        Me.LBL_UomBase.TabIndex = 35
        Me.LBL_UomBase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TBX_QtyLivree
        '
        Me.TBX_QtyLivree.Location = New System.Drawing.Point(656, 32)
        Me.TBX_QtyLivree.Name = "TBX_QtyLivree"
        Me.TBX_QtyLivree.ReadOnly = True
        Me.TBX_QtyLivree.Size = New System.Drawing.Size(96, 20)
        Me.TBX_QtyLivree.TabIndex = 37
        Me.TBX_QtyLivree.Text = "0"
        Me.TBX_QtyLivree.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LBL_QtyLivree
        '
        Me.LBL_QtyLivree.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_QtyLivree.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_QtyLivree.Location = New System.Drawing.Point(560, 32)
        Me.LBL_QtyLivree.Name = "LBL_QtyLivree"
        Me.LBL_QtyLivree.Size = New System.Drawing.Size(96, 16)
        Me.LBL_QtyLivree.TabIndex = 36
        Me.LBL_QtyLivree.Text = "Delivered Qty :"
        Me.LBL_QtyLivree.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuExtender1
        '
        Me.MenuExtender1.FocusColor2 = System.Drawing.Color.LightSteelBlue
        Me.MenuExtender1.FocusType = CType(1, VelveVik.MenuExtender.MenuDrawStyle)
        Me.MenuExtender1.MenuBarTextColor = System.Drawing.Color.Black
        Me.MenuExtender1.SideBarColor2 = System.Drawing.Color.Gainsboro
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(288, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "Exp. date"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DTP_ExpDate
        '
        Me.DTP_ExpDate.CustomFormat = ""
        Me.DTP_ExpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_ExpDate.Location = New System.Drawing.Point(360, 80)
        Me.DTP_ExpDate.Name = "DTP_ExpDate"
        Me.DTP_ExpDate.ShowUpDown = True
        Me.DTP_ExpDate.Size = New System.Drawing.Size(168, 20)
        Me.DTP_ExpDate.TabIndex = 40
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(288, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "Manuf. date"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DTP_ManufDate
        '
        Me.DTP_ManufDate.CustomFormat = ""
        Me.DTP_ManufDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_ManufDate.Location = New System.Drawing.Point(360, 56)
        Me.DTP_ManufDate.Name = "DTP_ManufDate"
        Me.DTP_ManufDate.ShowUpDown = True
        Me.DTP_ManufDate.Size = New System.Drawing.Size(168, 20)
        Me.DTP_ManufDate.TabIndex = 38
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(288, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 43
        Me.Label3.Text = "Store"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CBX_Stores
        '
        Me.CBX_Stores.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_Stores.ItemHeight = 13
        Me.CBX_Stores.Location = New System.Drawing.Point(360, 8)
        Me.CBX_Stores.Name = "CBX_Stores"
        Me.CBX_Stores.Size = New System.Drawing.Size(168, 21)
        Me.CBX_Stores.TabIndex = 42
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(560, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 45
        Me.Label4.Text = "Condition"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CBX_Cond
        '
        Me.CBX_Cond.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_Cond.ItemHeight = 13
        Me.CBX_Cond.Location = New System.Drawing.Point(656, 56)
        Me.CBX_Cond.Name = "CBX_Cond"
        Me.CBX_Cond.Size = New System.Drawing.Size(96, 21)
        Me.CBX_Cond.TabIndex = 44
        '
        'TBX_SerialNumber
        '
        Me.TBX_SerialNumber.Location = New System.Drawing.Point(656, 80)
        Me.TBX_SerialNumber.Name = "TBX_SerialNumber"
        Me.TBX_SerialNumber.Size = New System.Drawing.Size(96, 20)
        Me.TBX_SerialNumber.TabIndex = 47
        Me.TBX_SerialNumber.Text = ""
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(560, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 16)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "Serial Number"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TBX_UnitPrice
        '
        Me.TBX_UnitPrice.Location = New System.Drawing.Point(360, 32)
        Me.TBX_UnitPrice.Name = "TBX_UnitPrice"
        Me.TBX_UnitPrice.Size = New System.Drawing.Size(80, 20)
        Me.TBX_UnitPrice.TabIndex = 49
        Me.TBX_UnitPrice.Text = ""
        Me.TBX_UnitPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(288, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 16)
        Me.Label6.TabIndex = 48
        Me.Label6.Text = "Unit Price"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CBX_UnitPriceDevise
        '
        Me.CBX_UnitPriceDevise.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_UnitPriceDevise.ItemHeight = 13
        Me.CBX_UnitPriceDevise.Location = New System.Drawing.Point(448, 32)
        Me.CBX_UnitPriceDevise.Name = "CBX_UnitPriceDevise"
        Me.CBX_UnitPriceDevise.Size = New System.Drawing.Size(80, 21)
        Me.CBX_UnitPriceDevise.TabIndex = 50
        '
        'BTN_Choose_Kit
        '
        Me.BTN_Choose_Kit.Location = New System.Drawing.Point(192, 29)
        Me.BTN_Choose_Kit.Name = "BTN_Choose_Kit"
        Me.BTN_Choose_Kit.Size = New System.Drawing.Size(56, 24)
        Me.BTN_Choose_Kit.TabIndex = 52
        Me.BTN_Choose_Kit.Text = "Choose"
        '
        'TBX_NumDoc
        '
        Me.TBX_NumDoc.BackColor = System.Drawing.Color.AliceBlue
        Me.TBX_NumDoc.Location = New System.Drawing.Point(80, 7)
        Me.TBX_NumDoc.Name = "TBX_NumDoc"
        Me.TBX_NumDoc.ReadOnly = True
        Me.TBX_NumDoc.Size = New System.Drawing.Size(168, 20)
        Me.TBX_NumDoc.TabIndex = 54
        Me.TBX_NumDoc.Text = ""
        '
        'lbl_numDoc
        '
        Me.lbl_numDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lbl_numDoc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_numDoc.Location = New System.Drawing.Point(8, 8)
        Me.lbl_numDoc.Name = "lbl_numDoc"
        Me.lbl_numDoc.Size = New System.Drawing.Size(80, 16)
        Me.lbl_numDoc.TabIndex = 53
        Me.lbl_numDoc.Text = "NumDoc"
        Me.lbl_numDoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SheetView2
        '
        Me.SheetView2.Reset()
        Me.SheetView2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SheetView2.RowHeader.Columns.Default.Resizable = False
        Me.SheetView2.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.SheetView2.SheetName = "Sheet1"
        Me.SheetView2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FRM_KitBuilderBak
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(832, 502)
        Me.Controls.Add(Me.TBX_NumDoc)
        Me.Controls.Add(Me.TBX_UnitPrice)
        Me.Controls.Add(Me.TBX_SerialNumber)
        Me.Controls.Add(Me.TBX_QtyLivree)
        Me.Controls.Add(Me.TBX_NBR)
        Me.Controls.Add(Me.TBX_PN)
        Me.Controls.Add(Me.lbl_numDoc)
        Me.Controls.Add(Me.BTN_Choose_Kit)
        Me.Controls.Add(Me.CBX_UnitPriceDevise)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CBX_Cond)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CBX_Stores)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DTP_ExpDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DTP_ManufDate)
        Me.Controls.Add(Me.LBL_QtyLivree)
        Me.Controls.Add(Me.LBL_UomBase)
        Me.Controls.Add(Me.LBL_DEADLINE)
        Me.Controls.Add(Me.DTP_DEADLINE)
        Me.Controls.Add(Me.LBL_SITE)
        Me.Controls.Add(Me.CBX_SITE)
        Me.Controls.Add(Me.LBL_DATE)
        Me.Controls.Add(Me.DTP_DATE)
        Me.Controls.Add(Me.LBL_Nbr)
        Me.Controls.Add(Me.TabWO)
        Me.Controls.Add(Me.LBL_PN)
        Me.Name = "FRM_KitBuilder"
        Me.Text = "Kit Builder"
        Me.TabWO.ResumeLayout(False)
        Me.TabDescription.ResumeLayout(False)
        CType(Me.FPS_Kit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_Kit_Kit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabWorkOrder.ResumeLayout(False)
        CType(Me.nup_qteKitsASortir, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nup_qteDisponible, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl2.ResumeLayout(False)
        Me.tab_piecesEnAtelier.ResumeLayout(False)
        CType(Me.FPS_DN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_DN_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_kitsSortisAtelier.ResumeLayout(False)
        CType(Me.FPS_RF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_RF_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
