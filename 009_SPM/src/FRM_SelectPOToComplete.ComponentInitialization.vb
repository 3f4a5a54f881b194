Imports System.Data.SqlClient
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports System.Resources

Partial Public Class FRM_SelectPOToComplete
    Inherits System.Windows.Forms.Form

    '*******************************************************************************************'
    '                                    SUB InitializeComponent
    '
    '   Day, Date   : Wednesday, April 13, 2011
    '   Time        : 09:44 AM
    '
    '*******************************************************************************************'
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_SelectPOToComplete))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance4 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance5 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TipAppearance6 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Me.BTN_CANCEL = New System.Windows.Forms.Button
        Me.BTN_OK = New System.Windows.Forms.Button
        Me.CTXMNU_CONSOLIDATE = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_CONSOLIDATE_VIEWPO = New System.Windows.Forms.MenuItem
        Me.CTXMNU_CONSOLIDATE_ADD = New System.Windows.Forms.MenuItem
        Me.CTXMNU_CONSOLIDATE_RESTOCK = New System.Windows.Forms.MenuItem
        Me.CTXMNU_CONSOLIDATE_BOOKQTY = New System.Windows.Forms.MenuItem
        Me.CTXMNU_CONSOLIDATE_REMOVE = New System.Windows.Forms.MenuItem
        Me.FPS_LGNREQ = New FarPoint.Win.Spread.FpSpread
        Me.FPS_LGNREQ_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.FPS_HEADERPO = New FarPoint.Win.Spread.FpSpread
        Me.FPS_HEADERPO_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.FPS_HEADERLGNPO = New FarPoint.Win.Spread.FpSpread
        Me.FPS_HEADERLGNPO_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.FPS_HEADERLGNRESE = New FarPoint.Win.Spread.FpSpread
        Me.FPS_HEADERLGNRESE_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.MenuExtender1 = New VelveVik.MenuExtender
        Me.FPS_POLIST = New FarPoint.Win.Spread.FpSpread
        Me.FPS_POLIST_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.FPS_HEADERPN = New FarPoint.Win.Spread.FpSpread
        Me.FPS_HEADERPN_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.cmbSite = New System.Windows.Forms.ComboBox
        Me.lblSite = New System.Windows.Forms.Label
        Me.chkInteroutletOrder = New System.Windows.Forms.CheckBox
        Me.lblStoreSite2 = New System.Windows.Forms.Label
        Me.cmbStoreSite2 = New System.Windows.Forms.ComboBox
        Me.cmbDS = New System.Windows.Forms.ComboBox
        Me.lblDS = New System.Windows.Forms.Label
        Me.pnlInterOutlet = New System.Windows.Forms.Panel
        Me.cmbStoreSite1 = New System.Windows.Forms.ComboBox
        Me.lblStoreSite1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtSiteReq = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        CType(Me.FPS_LGNREQ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_LGNREQ_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_HEADERPO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_HEADERPO_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_HEADERLGNPO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_HEADERLGNPO_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_HEADERLGNRESE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_HEADERLGNRESE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_POLIST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_POLIST_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_HEADERPN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_HEADERPN_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlInterOutlet.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BTN_CANCEL
        '
        Me.BTN_CANCEL.AccessibleDescription = Nothing
        Me.BTN_CANCEL.AccessibleName = Nothing
        resources.ApplyResources(Me.BTN_CANCEL, "BTN_CANCEL")
        Me.BTN_CANCEL.BackgroundImage = Nothing
        Me.BTN_CANCEL.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTN_CANCEL.Font = Nothing
        Me.BTN_CANCEL.Name = "BTN_CANCEL"
        '
        'BTN_OK
        '
        Me.BTN_OK.AccessibleDescription = Nothing
        Me.BTN_OK.AccessibleName = Nothing
        resources.ApplyResources(Me.BTN_OK, "BTN_OK")
        Me.BTN_OK.BackgroundImage = Nothing
        Me.BTN_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BTN_OK.Font = Nothing
        Me.BTN_OK.Name = "BTN_OK"
        '
        'CTXMNU_CONSOLIDATE
        '
        Me.CTXMNU_CONSOLIDATE.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_CONSOLIDATE_VIEWPO, Me.CTXMNU_CONSOLIDATE_ADD, Me.CTXMNU_CONSOLIDATE_RESTOCK, Me.CTXMNU_CONSOLIDATE_BOOKQTY, Me.CTXMNU_CONSOLIDATE_REMOVE})
        resources.ApplyResources(Me.CTXMNU_CONSOLIDATE, "CTXMNU_CONSOLIDATE")
        '
        'CTXMNU_CONSOLIDATE_VIEWPO
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_CONSOLIDATE_VIEWPO, True)
        resources.ApplyResources(Me.CTXMNU_CONSOLIDATE_VIEWPO, "CTXMNU_CONSOLIDATE_VIEWPO")
        Me.CTXMNU_CONSOLIDATE_VIEWPO.Index = 0
        Me.CTXMNU_CONSOLIDATE_VIEWPO.OwnerDraw = True
        '
        'CTXMNU_CONSOLIDATE_ADD
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_CONSOLIDATE_ADD, True)
        resources.ApplyResources(Me.CTXMNU_CONSOLIDATE_ADD, "CTXMNU_CONSOLIDATE_ADD")
        Me.CTXMNU_CONSOLIDATE_ADD.Index = 1
        Me.CTXMNU_CONSOLIDATE_ADD.OwnerDraw = True
        '
        'CTXMNU_CONSOLIDATE_RESTOCK
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_CONSOLIDATE_RESTOCK, True)
        resources.ApplyResources(Me.CTXMNU_CONSOLIDATE_RESTOCK, "CTXMNU_CONSOLIDATE_RESTOCK")
        Me.CTXMNU_CONSOLIDATE_RESTOCK.Index = 2
        Me.CTXMNU_CONSOLIDATE_RESTOCK.OwnerDraw = True
        '
        'CTXMNU_CONSOLIDATE_BOOKQTY
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_CONSOLIDATE_BOOKQTY, True)
        resources.ApplyResources(Me.CTXMNU_CONSOLIDATE_BOOKQTY, "CTXMNU_CONSOLIDATE_BOOKQTY")
        Me.CTXMNU_CONSOLIDATE_BOOKQTY.Index = 3
        Me.CTXMNU_CONSOLIDATE_BOOKQTY.OwnerDraw = True
        '
        'CTXMNU_CONSOLIDATE_REMOVE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_CONSOLIDATE_REMOVE, True)
        resources.ApplyResources(Me.CTXMNU_CONSOLIDATE_REMOVE, "CTXMNU_CONSOLIDATE_REMOVE")
        Me.CTXMNU_CONSOLIDATE_REMOVE.Index = 4
        Me.CTXMNU_CONSOLIDATE_REMOVE.OwnerDraw = True
        '
        'FPS_LGNREQ
        '
        Me.FPS_LGNREQ.AccessibleDescription = Nothing
        Me.FPS_LGNREQ.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_LGNREQ, "FPS_LGNREQ")
        Me.FPS_LGNREQ.BackgroundImage = Nothing
        Me.FPS_LGNREQ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FPS_LGNREQ.Font = Nothing
        Me.FPS_LGNREQ.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_LGNREQ.Name = "FPS_LGNREQ"
        Me.FPS_LGNREQ.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_LGNREQ_Sheet1})
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_LGNREQ.TextTipAppearance = TipAppearance1
        Me.FPS_LGNREQ.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'FPS_LGNREQ_Sheet1
        '
        Me.FPS_LGNREQ_Sheet1.Reset()
        Me.FPS_LGNREQ_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_LGNREQ_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.FPS_LGNREQ_Sheet1.SheetName = "Sheet1"
        Me.FPS_LGNREQ_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_HEADERPO
        '
        Me.FPS_HEADERPO.AccessibleDescription = Nothing
        Me.FPS_HEADERPO.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_HEADERPO, "FPS_HEADERPO")
        Me.FPS_HEADERPO.BackgroundImage = Nothing
        Me.FPS_HEADERPO.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FPS_HEADERPO.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_HEADERPO.Font = Nothing
        Me.FPS_HEADERPO.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_HEADERPO.Name = "FPS_HEADERPO"
        Me.FPS_HEADERPO.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_HEADERPO_Sheet1})
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_HEADERPO.TextTipAppearance = TipAppearance2
        Me.FPS_HEADERPO.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'FPS_HEADERPO_Sheet1
        '
        Me.FPS_HEADERPO_Sheet1.Reset()
        Me.FPS_HEADERPO_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_HEADERPO_Sheet1.RowCount = 0
        Me.FPS_HEADERPO_Sheet1.SheetName = "Sheet1"
        Me.FPS_HEADERPO_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_HEADERLGNPO
        '
        Me.FPS_HEADERLGNPO.AccessibleDescription = Nothing
        Me.FPS_HEADERLGNPO.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_HEADERLGNPO, "FPS_HEADERLGNPO")
        Me.FPS_HEADERLGNPO.BackgroundImage = Nothing
        Me.FPS_HEADERLGNPO.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FPS_HEADERLGNPO.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_HEADERLGNPO.Font = Nothing
        Me.FPS_HEADERLGNPO.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_HEADERLGNPO.Name = "FPS_HEADERLGNPO"
        Me.FPS_HEADERLGNPO.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_HEADERLGNPO_Sheet1})
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_HEADERLGNPO.TextTipAppearance = TipAppearance3
        Me.FPS_HEADERLGNPO.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'FPS_HEADERLGNPO_Sheet1
        '
        Me.FPS_HEADERLGNPO_Sheet1.Reset()
        Me.FPS_HEADERLGNPO_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_HEADERLGNPO_Sheet1.RowCount = 0
        Me.FPS_HEADERLGNPO_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.FPS_HEADERLGNPO_Sheet1.SheetName = "Sheet1"
        Me.FPS_HEADERLGNPO_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_HEADERLGNRESE
        '
        Me.FPS_HEADERLGNRESE.AccessibleDescription = Nothing
        Me.FPS_HEADERLGNRESE.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_HEADERLGNRESE, "FPS_HEADERLGNRESE")
        Me.FPS_HEADERLGNRESE.BackgroundImage = Nothing
        Me.FPS_HEADERLGNRESE.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FPS_HEADERLGNRESE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_HEADERLGNRESE.Font = Nothing
        Me.FPS_HEADERLGNRESE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_HEADERLGNRESE.Name = "FPS_HEADERLGNRESE"
        Me.FPS_HEADERLGNRESE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_HEADERLGNRESE_Sheet1})
        TipAppearance4.BackColor = System.Drawing.SystemColors.Info
        TipAppearance4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_HEADERLGNRESE.TextTipAppearance = TipAppearance4
        Me.FPS_HEADERLGNRESE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'FPS_HEADERLGNRESE_Sheet1
        '
        Me.FPS_HEADERLGNRESE_Sheet1.Reset()
        Me.FPS_HEADERLGNRESE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_HEADERLGNRESE_Sheet1.RowCount = 0
        Me.FPS_HEADERLGNRESE_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.FPS_HEADERLGNRESE_Sheet1.SheetName = "Sheet1"
        Me.FPS_HEADERLGNRESE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'MenuExtender1
        '
        Me.MenuExtender1.FocusColor2 = System.Drawing.Color.LightSteelBlue
        Me.MenuExtender1.FocusType = CType(1, VelveVik.MenuExtender.MenuDrawStyle)
        Me.MenuExtender1.MenuBarTextColor = System.Drawing.Color.Black
        Me.MenuExtender1.SideBarColor2 = System.Drawing.Color.Gainsboro
        '
        'FPS_POLIST
        '
        Me.FPS_POLIST.AccessibleDescription = Nothing
        Me.FPS_POLIST.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_POLIST, "FPS_POLIST")
        Me.FPS_POLIST.BackgroundImage = Nothing
        Me.FPS_POLIST.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_POLIST.ContextMenu = Me.CTXMNU_CONSOLIDATE
        Me.FPS_POLIST.Font = Nothing
        Me.FPS_POLIST.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_POLIST.Name = "FPS_POLIST"
        Me.FPS_POLIST.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_POLIST_Sheet1})
        TipAppearance5.BackColor = System.Drawing.SystemColors.Info
        TipAppearance5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance5.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_POLIST.TextTipAppearance = TipAppearance5
        Me.FPS_POLIST.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'FPS_POLIST_Sheet1
        '
        Me.FPS_POLIST_Sheet1.Reset()
        Me.FPS_POLIST_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_POLIST_Sheet1.SheetName = "Sheet1"
        Me.FPS_POLIST_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FPS_HEADERPN
        '
        Me.FPS_HEADERPN.AccessibleDescription = Nothing
        Me.FPS_HEADERPN.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_HEADERPN, "FPS_HEADERPN")
        Me.FPS_HEADERPN.BackgroundImage = Nothing
        Me.FPS_HEADERPN.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FPS_HEADERPN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_HEADERPN.Font = Nothing
        Me.FPS_HEADERPN.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FPS_HEADERPN.Name = "FPS_HEADERPN"
        Me.FPS_HEADERPN.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_HEADERPN_Sheet1})
        TipAppearance6.BackColor = System.Drawing.SystemColors.Info
        TipAppearance6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance6.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_HEADERPN.TextTipAppearance = TipAppearance6
        Me.FPS_HEADERPN.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'FPS_HEADERPN_Sheet1
        '
        Me.FPS_HEADERPN_Sheet1.Reset()
        Me.FPS_HEADERPN_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_HEADERPN_Sheet1.RowCount = 0
        Me.FPS_HEADERPN_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.FPS_HEADERPN_Sheet1.SheetName = "Sheet1"
        Me.FPS_HEADERPN_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'cmbSite
        '
        Me.cmbSite.AccessibleDescription = Nothing
        Me.cmbSite.AccessibleName = Nothing
        resources.ApplyResources(Me.cmbSite, "cmbSite")
        Me.cmbSite.BackgroundImage = Nothing
        Me.cmbSite.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSite.Font = Nothing
        Me.cmbSite.Name = "cmbSite"
        '
        'lblSite
        '
        Me.lblSite.AccessibleDescription = Nothing
        Me.lblSite.AccessibleName = Nothing
        resources.ApplyResources(Me.lblSite, "lblSite")
        Me.lblSite.Font = Nothing
        Me.lblSite.Name = "lblSite"
        '
        'chkInteroutletOrder
        '
        Me.chkInteroutletOrder.AccessibleDescription = Nothing
        Me.chkInteroutletOrder.AccessibleName = Nothing
        resources.ApplyResources(Me.chkInteroutletOrder, "chkInteroutletOrder")
        Me.chkInteroutletOrder.BackgroundImage = Nothing
        Me.chkInteroutletOrder.Font = Nothing
        Me.chkInteroutletOrder.Name = "chkInteroutletOrder"
        '
        'lblStoreSite2
        '
        Me.lblStoreSite2.AccessibleDescription = Nothing
        Me.lblStoreSite2.AccessibleName = Nothing
        resources.ApplyResources(Me.lblStoreSite2, "lblStoreSite2")
        Me.lblStoreSite2.Font = Nothing
        Me.lblStoreSite2.Name = "lblStoreSite2"
        '
        'cmbStoreSite2
        '
        Me.cmbStoreSite2.AccessibleDescription = Nothing
        Me.cmbStoreSite2.AccessibleName = Nothing
        resources.ApplyResources(Me.cmbStoreSite2, "cmbStoreSite2")
        Me.cmbStoreSite2.BackgroundImage = Nothing
        Me.cmbStoreSite2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStoreSite2.Font = Nothing
        Me.cmbStoreSite2.Name = "cmbStoreSite2"
        '
        'cmbDS
        '
        Me.cmbDS.AccessibleDescription = Nothing
        Me.cmbDS.AccessibleName = Nothing
        resources.ApplyResources(Me.cmbDS, "cmbDS")
        Me.cmbDS.BackgroundImage = Nothing
        Me.cmbDS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDS.Font = Nothing
        Me.cmbDS.Name = "cmbDS"
        '
        'lblDS
        '
        Me.lblDS.AccessibleDescription = Nothing
        Me.lblDS.AccessibleName = Nothing
        resources.ApplyResources(Me.lblDS, "lblDS")
        Me.lblDS.Font = Nothing
        Me.lblDS.Name = "lblDS"
        '
        'pnlInterOutlet
        '
        Me.pnlInterOutlet.AccessibleDescription = Nothing
        Me.pnlInterOutlet.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlInterOutlet, "pnlInterOutlet")
        Me.pnlInterOutlet.BackColor = System.Drawing.Color.LightGray
        Me.pnlInterOutlet.BackgroundImage = Nothing
        Me.pnlInterOutlet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlInterOutlet.Controls.Add(Me.lblSite)
        Me.pnlInterOutlet.Controls.Add(Me.cmbSite)
        Me.pnlInterOutlet.Controls.Add(Me.cmbStoreSite2)
        Me.pnlInterOutlet.Controls.Add(Me.lblStoreSite2)
        Me.pnlInterOutlet.Controls.Add(Me.lblDS)
        Me.pnlInterOutlet.Controls.Add(Me.cmbDS)
        Me.pnlInterOutlet.Font = Nothing
        Me.pnlInterOutlet.Name = "pnlInterOutlet"
        '
        'cmbStoreSite1
        '
        Me.cmbStoreSite1.AccessibleDescription = Nothing
        Me.cmbStoreSite1.AccessibleName = Nothing
        resources.ApplyResources(Me.cmbStoreSite1, "cmbStoreSite1")
        Me.cmbStoreSite1.BackgroundImage = Nothing
        Me.cmbStoreSite1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStoreSite1.Font = Nothing
        Me.cmbStoreSite1.Name = "cmbStoreSite1"
        '
        'lblStoreSite1
        '
        Me.lblStoreSite1.AccessibleDescription = Nothing
        Me.lblStoreSite1.AccessibleName = Nothing
        resources.ApplyResources(Me.lblStoreSite1, "lblStoreSite1")
        Me.lblStoreSite1.Font = Nothing
        Me.lblStoreSite1.Name = "lblStoreSite1"
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Font = Nothing
        Me.Label2.Name = "Label2"
        '
        'Panel1
        '
        Me.Panel1.AccessibleDescription = Nothing
        Me.Panel1.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.Panel1.BackgroundImage = Nothing
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtSiteReq)
        Me.Panel1.Controls.Add(Me.lblStoreSite1)
        Me.Panel1.Controls.Add(Me.cmbStoreSite1)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Font = Nothing
        Me.Panel1.Name = "Panel1"
        '
        'txtSiteReq
        '
        Me.txtSiteReq.AccessibleDescription = Nothing
        Me.txtSiteReq.AccessibleName = Nothing
        resources.ApplyResources(Me.txtSiteReq, "txtSiteReq")
        Me.txtSiteReq.BackgroundImage = Nothing
        Me.txtSiteReq.Font = Nothing
        Me.txtSiteReq.Name = "txtSiteReq"
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = Nothing
        Me.Label3.AccessibleName = Nothing
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Font = Nothing
        Me.Label3.Name = "Label3"
        '
        'FRM_SelectPOToComplete
        '
        Me.AcceptButton = Me.BTN_OK
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = Nothing
        Me.CancelButton = Me.BTN_CANCEL
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlInterOutlet)
        Me.Controls.Add(Me.chkInteroutletOrder)
        Me.Controls.Add(Me.FPS_POLIST)
        Me.Controls.Add(Me.FPS_LGNREQ)
        Me.Controls.Add(Me.BTN_OK)
        Me.Controls.Add(Me.BTN_CANCEL)
        Me.Controls.Add(Me.FPS_HEADERPO)
        Me.Controls.Add(Me.FPS_HEADERLGNPO)
        Me.Controls.Add(Me.FPS_HEADERLGNRESE)
        Me.Controls.Add(Me.FPS_HEADERPN)
        Me.Controls.Add(Me.Label2)
        Me.Font = Nothing
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_SelectPOToComplete"
        CType(Me.FPS_LGNREQ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_LGNREQ_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_HEADERPO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_HEADERPO_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_HEADERLGNPO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_HEADERLGNPO_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_HEADERLGNRESE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_HEADERLGNRESE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_POLIST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_POLIST_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_HEADERPN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_HEADERPN_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlInterOutlet.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Runs each time this form becomes the active window, not just the first time it opens, so
    ''' anything added here repeats whenever the user returns to the form; the body currently does
    ''' nothing.
    ''' </summary>
    Private Sub FRM_SelectPOToComplete_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

End Class
