<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_POInfos
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents TAB_INFOS_PN As System.Windows.Forms.TabControl
    Friend WithEvents TAB_RFQ As System.Windows.Forms.TabPage
    Friend WithEvents FPS_RFQ As FarPoint.Win.Spread.FpSpread
    Friend WithEvents TAB_PO As System.Windows.Forms.TabPage
    Friend WithEvents FPS_PO As FarPoint.Win.Spread.FpSpread

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_POInfos))
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Me.TAB_INFOS_PN = New System.Windows.Forms.TabControl()
        Me.TAB_PRICELIST = New System.Windows.Forms.TabPage()
        Me.FPS_PRICELIST = New FarPoint.Win.Spread.FpSpread()
        Me.CTXMNU_PRICELIST = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_PRICELIST_VIEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_PRICELIST_ADD = New System.Windows.Forms.MenuItem()
        Me.FPS_PRICELIST_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TAB_RFQ = New System.Windows.Forms.TabPage()
        Me.FPS_RFQ = New FarPoint.Win.Spread.FpSpread()
        Me.CTXMNU_RFQ = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_RFQ_VIEW = New System.Windows.Forms.MenuItem()
        Me.FPS_RFQ_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TAB_PO = New System.Windows.Forms.TabPage()
        Me.FPS_PO = New FarPoint.Win.Spread.FpSpread()
        Me.CTXMNU_PO = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_PO_VIEW = New System.Windows.Forms.MenuItem()
        Me.FPS_PO_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.MenuExtender1 = New VelveVik.MenuExtender()
        Me.TAB_INFOS_PN.SuspendLayout()
        Me.TAB_PRICELIST.SuspendLayout()
        CType(Me.FPS_PRICELIST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PRICELIST_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_RFQ.SuspendLayout()
        CType(Me.FPS_RFQ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_RFQ_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_PO.SuspendLayout()
        CType(Me.FPS_PO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PO_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TAB_INFOS_PN
        '
        Me.TAB_INFOS_PN.Controls.Add(Me.TAB_PRICELIST)
        Me.TAB_INFOS_PN.Controls.Add(Me.TAB_RFQ)
        Me.TAB_INFOS_PN.Controls.Add(Me.TAB_PO)
        resources.ApplyResources(Me.TAB_INFOS_PN, "TAB_INFOS_PN")
        Me.TAB_INFOS_PN.Multiline = True
        Me.TAB_INFOS_PN.Name = "TAB_INFOS_PN"
        Me.TAB_INFOS_PN.SelectedIndex = 0
        Me.TAB_INFOS_PN.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'TAB_PRICELIST
        '
        Me.TAB_PRICELIST.Controls.Add(Me.FPS_PRICELIST)
        resources.ApplyResources(Me.TAB_PRICELIST, "TAB_PRICELIST")
        Me.TAB_PRICELIST.Name = "TAB_PRICELIST"
        '
        'FPS_PRICELIST
        '
        Me.FPS_PRICELIST.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_PRICELIST.ColumnSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.FPS_PRICELIST.ContextMenu = Me.CTXMNU_PRICELIST
        resources.ApplyResources(Me.FPS_PRICELIST, "FPS_PRICELIST")
        Me.FPS_PRICELIST.HorizontalScrollBarPolicy = CType(0, FarPoint.Win.Spread.ScrollBarPolicy)
        Me.FPS_PRICELIST.Name = "FPS_PRICELIST"
        Me.FPS_PRICELIST.RowSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.FPS_PRICELIST.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_PRICELIST_Sheet1})
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_PRICELIST.TextTipAppearance = TipAppearance1
        Me.FPS_PRICELIST.VerticalScrollBarPolicy = CType(0, FarPoint.Win.Spread.ScrollBarPolicy)
        '
        'CTXMNU_PRICELIST
        '
        Me.CTXMNU_PRICELIST.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_PRICELIST_VIEW, Me.CTXMNU_PRICELIST_ADD})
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
        Me.MenuExtender1.SetTag(Me.CTXMNU_PRICELIST_ADD, "Cart")
        '
        'FPS_PRICELIST_Sheet1
        '
        Me.FPS_PRICELIST_Sheet1.Reset()
        Me.FPS_PRICELIST_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_PRICELIST_Sheet1.SheetName = "Sheet1"
        Me.FPS_PRICELIST_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_RFQ
        '
        Me.TAB_RFQ.Controls.Add(Me.FPS_RFQ)
        resources.ApplyResources(Me.TAB_RFQ, "TAB_RFQ")
        Me.TAB_RFQ.Name = "TAB_RFQ"
        '
        'FPS_RFQ
        '
        Me.FPS_RFQ.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_RFQ.ColumnSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.FPS_RFQ.ContextMenu = Me.CTXMNU_RFQ
        resources.ApplyResources(Me.FPS_RFQ, "FPS_RFQ")
        Me.FPS_RFQ.HorizontalScrollBarPolicy = CType(0, FarPoint.Win.Spread.ScrollBarPolicy)
        Me.FPS_RFQ.Name = "FPS_RFQ"
        Me.FPS_RFQ.RowSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.FPS_RFQ.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_RFQ_Sheet1})
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_RFQ.TextTipAppearance = TipAppearance2
        Me.FPS_RFQ.VerticalScrollBarPolicy = CType(0, FarPoint.Win.Spread.ScrollBarPolicy)
        '
        'CTXMNU_RFQ
        '
        Me.CTXMNU_RFQ.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_RFQ_VIEW})
        '
        'CTXMNU_RFQ_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RFQ_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_RFQ_VIEW, "CTXMNU_RFQ_VIEW")
        Me.CTXMNU_RFQ_VIEW.Index = 0
        Me.CTXMNU_RFQ_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_RFQ_VIEW, "View")
        '
        'FPS_RFQ_Sheet1
        '
        Me.FPS_RFQ_Sheet1.Reset()
        Me.FPS_RFQ_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_RFQ_Sheet1.SheetName = "Sheet1"
        Me.FPS_RFQ_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_PO
        '
        Me.TAB_PO.Controls.Add(Me.FPS_PO)
        resources.ApplyResources(Me.TAB_PO, "TAB_PO")
        Me.TAB_PO.Name = "TAB_PO"
        '
        'FPS_PO
        '
        Me.FPS_PO.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FPS_PO.ColumnSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.FPS_PO.ContextMenu = Me.CTXMNU_PO
        resources.ApplyResources(Me.FPS_PO, "FPS_PO")
        Me.FPS_PO.HorizontalScrollBarPolicy = CType(0, FarPoint.Win.Spread.ScrollBarPolicy)
        Me.FPS_PO.Name = "FPS_PO"
        Me.FPS_PO.RowSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.FPS_PO.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_PO_Sheet1})
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_PO.TextTipAppearance = TipAppearance3
        Me.FPS_PO.VerticalScrollBarPolicy = CType(0, FarPoint.Win.Spread.ScrollBarPolicy)
        '
        'CTXMNU_PO
        '
        Me.CTXMNU_PO.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_PO_VIEW})
        '
        'CTXMNU_PO_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_PO_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_PO_VIEW, "CTXMNU_PO_VIEW")
        Me.CTXMNU_PO_VIEW.Index = 0
        Me.CTXMNU_PO_VIEW.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_PO_VIEW, "View")
        '
        'FPS_PO_Sheet1
        '
        Me.FPS_PO_Sheet1.Reset()
        Me.FPS_PO_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_PO_Sheet1.SheetName = "Sheet1"
        Me.FPS_PO_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'MenuExtender1
        '
        Me.MenuExtender1.FocusColor2 = System.Drawing.Color.LightSteelBlue
        Me.MenuExtender1.FocusType = CType(1, VelveVik.MenuExtender.MenuDrawStyle)
        Me.MenuExtender1.MenuBarTextColor = System.Drawing.Color.Black
        Me.MenuExtender1.SideBarColor2 = System.Drawing.Color.Gainsboro
        '
        'FRM_POInfos
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TAB_INFOS_PN)
        Me.MinimizeBox = False
        Me.Name = "FRM_POInfos"
        Me.ShowInTaskbar = False
        Me.TAB_INFOS_PN.ResumeLayout(False)
        Me.TAB_PRICELIST.ResumeLayout(False)
        CType(Me.FPS_PRICELIST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PRICELIST_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_RFQ.ResumeLayout(False)
        CType(Me.FPS_RFQ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_RFQ_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_PO.ResumeLayout(False)
        CType(Me.FPS_PO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PO_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FPS_RFQ_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_PO_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents TAB_PRICELIST As System.Windows.Forms.TabPage
    Friend WithEvents CTXMNU_PRICELIST As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_PRICELIST_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PRICELIST_ADD As System.Windows.Forms.MenuItem
    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender

    Friend WithEvents FPS_PRICELIST As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_PRICELIST_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents CTXMNU_RFQ As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_RFQ_VIEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_PO As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_PO_VIEW As System.Windows.Forms.MenuItem
End Class
