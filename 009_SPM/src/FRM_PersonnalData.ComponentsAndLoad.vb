Partial Class FRM_PersonnalData
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_PersonnalData))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Me.TAB_PERSONNAL_DATA = New System.Windows.Forms.TabControl()
        Me.TAB_SPREAD = New System.Windows.Forms.TabPage()
        Me.FPS_PERSONNAL_DATA = New FarPoint.Win.Spread.FpSpread()
        Me.CTX_PERSONNAL_DATA = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_UP = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_DOWN = New System.Windows.Forms.MenuItem()
        Me.FPS_PERSONNAL_DATA_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.PNL_TOP = New System.Windows.Forms.Panel()
        Me.CBX_ORDER = New System.Windows.Forms.ComboBox()
        Me.LBL_TOP2 = New System.Windows.Forms.Label()
        Me.CBX_FIRSTLAST = New System.Windows.Forms.ComboBox()
        Me.TBX_NBELEMENT = New System.Windows.Forms.TextBox()
        Me.LBL_TOP1 = New System.Windows.Forms.Label()
        Me.LBL_SPREAD_MESSAGE = New System.Windows.Forms.Label()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.TRV_SPREAD = New System.Windows.Forms.TreeView()
        Me.TAB_COLORS = New System.Windows.Forms.TabPage()
        Me.FPS_COLOR = New FarPoint.Win.Spread.FpSpread()
        Me.FPS_COLOR_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.LBL_COLOR_MESSAGE = New System.Windows.Forms.Label()
        Me.TRV_COLOR = New System.Windows.Forms.TreeView()
        Me.TAB_MISC = New System.Windows.Forms.TabPage()
        Me.FPS_PREFVARIOUS = New FarPoint.Win.Spread.FpSpread()
        Me.FPS_PREFVARIOUS_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ColorDialog = New System.Windows.Forms.ColorDialog()
        Me.MenuExtender1 = New VelveVik.MenuExtender()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TAB_PERSONNAL_DATA.SuspendLayout()
        Me.TAB_SPREAD.SuspendLayout()
        CType(Me.FPS_PERSONNAL_DATA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PERSONNAL_DATA_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_TOP.SuspendLayout()
        Me.TAB_COLORS.SuspendLayout()
        CType(Me.FPS_COLOR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_COLOR_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_MISC.SuspendLayout()
        CType(Me.FPS_PREFVARIOUS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_PREFVARIOUS_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TAB_PERSONNAL_DATA
        '
        Me.TAB_PERSONNAL_DATA.Controls.Add(Me.TAB_SPREAD)
        Me.TAB_PERSONNAL_DATA.Controls.Add(Me.TAB_COLORS)
        Me.TAB_PERSONNAL_DATA.Controls.Add(Me.TAB_MISC)
        resources.ApplyResources(Me.TAB_PERSONNAL_DATA, "TAB_PERSONNAL_DATA")
        Me.TAB_PERSONNAL_DATA.Name = "TAB_PERSONNAL_DATA"
        Me.TAB_PERSONNAL_DATA.SelectedIndex = 0
        Me.TAB_PERSONNAL_DATA.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'TAB_SPREAD
        '
        Me.TAB_SPREAD.Controls.Add(Me.FPS_PERSONNAL_DATA)
        Me.TAB_SPREAD.Controls.Add(Me.PNL_TOP)
        Me.TAB_SPREAD.Controls.Add(Me.LBL_SPREAD_MESSAGE)
        Me.TAB_SPREAD.Controls.Add(Me.Splitter1)
        Me.TAB_SPREAD.Controls.Add(Me.TRV_SPREAD)
        resources.ApplyResources(Me.TAB_SPREAD, "TAB_SPREAD")
        Me.TAB_SPREAD.Name = "TAB_SPREAD"
        '
        'FPS_PERSONNAL_DATA
        '
        Me.FPS_PERSONNAL_DATA.AllowDragDrop = True
        Me.FPS_PERSONNAL_DATA.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_PERSONNAL_DATA.ContextMenu = Me.CTX_PERSONNAL_DATA
        resources.ApplyResources(Me.FPS_PERSONNAL_DATA, "FPS_PERSONNAL_DATA")
        Me.FPS_PERSONNAL_DATA.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_PERSONNAL_DATA.Name = "FPS_PERSONNAL_DATA"
        Me.FPS_PERSONNAL_DATA.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_PERSONNAL_DATA.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_PERSONNAL_DATA_Sheet1})
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_PERSONNAL_DATA.TextTipAppearance = TipAppearance1
        Me.FPS_PERSONNAL_DATA.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTX_PERSONNAL_DATA
        '
        Me.CTX_PERSONNAL_DATA.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_UP, Me.CTXMNU_DOWN})
        '
        'CTXMNU_UP
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_UP, True)
        resources.ApplyResources(Me.CTXMNU_UP, "CTXMNU_UP")
        Me.MenuExtender1.SetImage(Me.CTXMNU_UP, CType(resources.GetObject("CTXMNU_UP.Image"), System.Drawing.Image))
        Me.CTXMNU_UP.Index = 0
        Me.CTXMNU_UP.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_UP, "Up")
        '
        'CTXMNU_DOWN
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DOWN, True)
        resources.ApplyResources(Me.CTXMNU_DOWN, "CTXMNU_DOWN")
        Me.MenuExtender1.SetImage(Me.CTXMNU_DOWN, CType(resources.GetObject("CTXMNU_DOWN.Image"), System.Drawing.Image))
        Me.CTXMNU_DOWN.Index = 1
        Me.CTXMNU_DOWN.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_DOWN, "Down")
        '
        'FPS_PERSONNAL_DATA_Sheet1
        '
        Me.FPS_PERSONNAL_DATA_Sheet1.Reset()
        Me.FPS_PERSONNAL_DATA_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_PERSONNAL_DATA_Sheet1.SheetName = "Sheet1"
        Me.FPS_PERSONNAL_DATA_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'PNL_TOP
        '
        Me.PNL_TOP.Controls.Add(Me.CBX_ORDER)
        Me.PNL_TOP.Controls.Add(Me.LBL_TOP2)
        Me.PNL_TOP.Controls.Add(Me.CBX_FIRSTLAST)
        Me.PNL_TOP.Controls.Add(Me.TBX_NBELEMENT)
        Me.PNL_TOP.Controls.Add(Me.LBL_TOP1)
        resources.ApplyResources(Me.PNL_TOP, "PNL_TOP")
        Me.PNL_TOP.Name = "PNL_TOP"
        '
        'CBX_ORDER
        '
        resources.ApplyResources(Me.CBX_ORDER, "CBX_ORDER")
        Me.CBX_ORDER.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_ORDER.Name = "CBX_ORDER"
        '
        'LBL_TOP2
        '
        resources.ApplyResources(Me.LBL_TOP2, "LBL_TOP2")
        Me.LBL_TOP2.Name = "LBL_TOP2"
        '
        'CBX_FIRSTLAST
        '
        resources.ApplyResources(Me.CBX_FIRSTLAST, "CBX_FIRSTLAST")
        Me.CBX_FIRSTLAST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_FIRSTLAST.Items.AddRange(New Object() {resources.GetString("CBX_FIRSTLAST.Items"), resources.GetString("CBX_FIRSTLAST.Items1")})
        Me.CBX_FIRSTLAST.Name = "CBX_FIRSTLAST"
        '
        'TBX_NBELEMENT
        '
        resources.ApplyResources(Me.TBX_NBELEMENT, "TBX_NBELEMENT")
        Me.TBX_NBELEMENT.Name = "TBX_NBELEMENT"
        Me.ToolTip1.SetToolTip(Me.TBX_NBELEMENT, resources.GetString("TBX_NBELEMENT.ToolTip"))
        '
        'LBL_TOP1
        '
        resources.ApplyResources(Me.LBL_TOP1, "LBL_TOP1")
        Me.LBL_TOP1.Name = "LBL_TOP1"
        '
        'LBL_SPREAD_MESSAGE
        '
        resources.ApplyResources(Me.LBL_SPREAD_MESSAGE, "LBL_SPREAD_MESSAGE")
        Me.LBL_SPREAD_MESSAGE.Name = "LBL_SPREAD_MESSAGE"
        '
        'Splitter1
        '
        resources.ApplyResources(Me.Splitter1, "Splitter1")
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.TabStop = False
        '
        'TRV_SPREAD
        '
        resources.ApplyResources(Me.TRV_SPREAD, "TRV_SPREAD")
        Me.TRV_SPREAD.FullRowSelect = True
        Me.TRV_SPREAD.HideSelection = False
        Me.TRV_SPREAD.ItemHeight = 16
        Me.TRV_SPREAD.Name = "TRV_SPREAD"
        Me.TRV_SPREAD.ShowLines = False
        Me.TRV_SPREAD.Sorted = True
        '
        'TAB_COLORS
        '
        Me.TAB_COLORS.Controls.Add(Me.FPS_COLOR)
        Me.TAB_COLORS.Controls.Add(Me.Splitter2)
        Me.TAB_COLORS.Controls.Add(Me.LBL_COLOR_MESSAGE)
        Me.TAB_COLORS.Controls.Add(Me.TRV_COLOR)
        resources.ApplyResources(Me.TAB_COLORS, "TAB_COLORS")
        Me.TAB_COLORS.Name = "TAB_COLORS"
        '
        'FPS_COLOR
        '
        Me.FPS_COLOR.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        resources.ApplyResources(Me.FPS_COLOR, "FPS_COLOR")
        Me.FPS_COLOR.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_COLOR.Name = "FPS_COLOR"
        Me.FPS_COLOR.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_COLOR.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_COLOR_Sheet1})
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_COLOR.TextTipAppearance = TipAppearance2
        Me.FPS_COLOR.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'FPS_COLOR_Sheet1
        '
        Me.FPS_COLOR_Sheet1.Reset()
        Me.FPS_COLOR_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_COLOR_Sheet1.SheetName = "Sheet1"
        Me.FPS_COLOR_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Splitter2
        '
        resources.ApplyResources(Me.Splitter2, "Splitter2")
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.TabStop = False
        '
        'LBL_COLOR_MESSAGE
        '
        resources.ApplyResources(Me.LBL_COLOR_MESSAGE, "LBL_COLOR_MESSAGE")
        Me.LBL_COLOR_MESSAGE.Name = "LBL_COLOR_MESSAGE"
        '
        'TRV_COLOR
        '
        resources.ApplyResources(Me.TRV_COLOR, "TRV_COLOR")
        Me.TRV_COLOR.FullRowSelect = True
        Me.TRV_COLOR.HideSelection = False
        Me.TRV_COLOR.ItemHeight = 16
        Me.TRV_COLOR.Name = "TRV_COLOR"
        Me.TRV_COLOR.Scrollable = False
        Me.TRV_COLOR.ShowLines = False
        '
        'TAB_MISC
        '
        Me.TAB_MISC.Controls.Add(Me.FPS_PREFVARIOUS)
        resources.ApplyResources(Me.TAB_MISC, "TAB_MISC")
        Me.TAB_MISC.Name = "TAB_MISC"
        '
        'FPS_PREFVARIOUS
        '
        Me.FPS_PREFVARIOUS.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        resources.ApplyResources(Me.FPS_PREFVARIOUS, "FPS_PREFVARIOUS")
        Me.FPS_PREFVARIOUS.Name = "FPS_PREFVARIOUS"
        Me.FPS_PREFVARIOUS.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.FPS_PREFVARIOUS.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_PREFVARIOUS_Sheet1})
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_PREFVARIOUS.TextTipAppearance = TipAppearance3
        '
        'FPS_PREFVARIOUS_Sheet1
        '
        Me.FPS_PREFVARIOUS_Sheet1.Reset()
        Me.FPS_PREFVARIOUS_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_PREFVARIOUS_Sheet1.SheetName = "Sheet1"
        Me.FPS_PREFVARIOUS_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FRM_PersonnalData
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TAB_PERSONNAL_DATA)
        Me.Name = "FRM_PersonnalData"
        Me.TAB_PERSONNAL_DATA.ResumeLayout(False)
        Me.TAB_SPREAD.ResumeLayout(False)
        CType(Me.FPS_PERSONNAL_DATA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PERSONNAL_DATA_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_TOP.ResumeLayout(False)
        Me.PNL_TOP.PerformLayout()
        Me.TAB_COLORS.ResumeLayout(False)
        CType(Me.FPS_COLOR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_COLOR_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_MISC.ResumeLayout(False)
        CType(Me.FPS_PREFVARIOUS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_PREFVARIOUS_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Private Sub FRM_GeneralData_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    ''' <summary>
    ''' Keeps the window to one copy. If another FRM_PersonnalData is already an MDI child, this new
    ''' instance is disposed and the existing one is brought forward. MdiParent must be set before
    ''' this is called.
    ''' </summary>
    Public Sub open()
        ' Each MDI child is checked, and this instance is excluded by the Is Me test, so a form
        ' already in the MdiChildren list doesn't count itself as a duplicate.
        For Each frm As Form In MdiParent.MdiChildren()
            If TypeOf frm Is FRM_PersonnalData And Not frm Is Me Then
                ' Exit Sub follows right after, so Show is never reached on the disposed instance.
                Me.Dispose()
                frm.Activate()
                Exit Sub
            End If
        Next
        ' Reached only when no other FRM_PersonnalData is among the MDI children.
        Show()
    End Sub

    Private Sub FRM_PersonnalData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Stays True while the trees and sheets are being filled, and is cleared only after
        ' formatting ends.
        ChargementEnCours = True

        InitStyle(Me)
        InitMenuExtender(MenuExtender1)
        AfficheIcones()

        ' Both trees are built before MiseEnFormeSpread runs, so the formatting step works on
        ' filled trees.
        InitArbreSpread()
        InitArbreCouleur()

        MiseEnFormeSpread()
        ' Code that tests ChargementEnCours sees loading as finished only once every step above
        ' has returned.
        ChargementEnCours = False
    End Sub

    Private Sub FRM_PersonnalData_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Ends any cell edit still open on the three sheets, so typed values reach the sheets
        ' before they are saved.
        FPS_PERSONNAL_DATA.EditMode = False
        FPS_COLOR.EditMode = False
        FPS_PREFVARIOUS.EditMode = False

        ' The saves run between DebutAttente and FinAttente, after edit mode has ended on all
        ' three sheets.
        DebutAttente()
        ' Each tab is written back only if its change flag is set. A tab left untouched costs no
        ' save.
        If ChangementSpread Then EnregistreChangementSpread()
        ' The three flags are tested independently, so any mix of tabs is saved, always in the
        ' order spread, colors, then miscellaneous.
        If ChangementCouleur Then EnregistreChangementCouleurs()
        If ChangementDivers Then EnregistreChangementDivers()
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Copies each parent column width onto every child view that has rows. The header column is
    ''' the exception: the child's row-header width is taken off so its columns stay aligned with
    ''' the parent's. For example, a parent width of 120 and a child row header of 20 give a child
    ''' column of 100. Only the first column of each changed range is applied.
    ''' </summary>
    Private Sub FPS_PERSONNAL_DATA_ColumnWidthChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles FPS_PERSONNAL_DATA.ColumnWidthChanged
        ' With no child relations there are no child views to align, so the handler does nothing.
        If FPS_PERSONNAL_DATA_Sheet1.ChildRelationCount > 0 Then
            For row As Integer = 0 To FPS_PERSONNAL_DATA_Sheet1.RowCount - 1
                ' GetChildView uses relation index 0 each time, so only the first relation's child
                ' view is resized.
                If FPS_PERSONNAL_DATA_Sheet1.GetChildView(row, 0).RowCount <> 0 Then
                    For Each extens As FarPoint.Win.Spread.ColumnWidthChangeExtents In e.ColumnList
                        ' The comparison with the header column constant decides, per extent,
                        ' whether to subtract the row-header width or to copy the width as is.
                        If extens.FirstColumn = FPS_COL_PERSONNALDATA_SPREAD_HEADER Then
                            FPS_PERSONNAL_DATA_Sheet1.GetChildView(row, 0).Columns(extens.FirstColumn).Width = FPS_PERSONNAL_DATA_Sheet1.Columns(extens.FirstColumn).Width - FPS_PERSONNAL_DATA_Sheet1.GetChildView(row, 0).RowHeader.Columns(0).Width
                        Else
                            FPS_PERSONNAL_DATA_Sheet1.GetChildView(row, 0).Columns(extens.FirstColumn).Width = FPS_PERSONNAL_DATA_Sheet1.Columns(extens.FirstColumn).Width
                        End If
                    Next
                End If
            Next
        End If
    End Sub

End Class
