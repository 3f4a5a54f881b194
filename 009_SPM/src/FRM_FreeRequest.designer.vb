<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_FreeRequest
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_FreeRequest))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Me.FPS_RESULT = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_REQUEST = New System.Windows.Forms.ContextMenu
        Me.FPS_RESULT_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TAB_REQUEST = New System.Windows.Forms.TabControl
        Me.TAB_SALES = New System.Windows.Forms.TabPage
        Me.BTN_MANUFACTURER = New System.Windows.Forms.Button
        Me.TBX_MANUFACTURER = New System.Windows.Forms.TextBox
        Me.LBL_MANUFACTURER = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.CBX_CURRENCY = New System.Windows.Forms.ComboBox
        Me.BTN_EFFECTIVITY = New System.Windows.Forms.Button
        Me.TBX_EFFECTIVITY = New System.Windows.Forms.TextBox
        Me.BTN_CUSTOMER = New System.Windows.Forms.Button
        Me.TBX_CUSTOMER = New System.Windows.Forms.TextBox
        Me.DTP_TO = New System.Windows.Forms.DateTimePicker
        Me.DTP_FROM = New System.Windows.Forms.DateTimePicker
        Me.LBL_TO = New System.Windows.Forms.Label
        Me.LBL_FROM = New System.Windows.Forms.Label
        Me.LBL_SOLDTO = New System.Windows.Forms.Label
        Me.RDB_PNSOLD = New System.Windows.Forms.RadioButton
        Me.RDB_REQUISITION = New System.Windows.Forms.RadioButton
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.TAB_PURCHASING = New System.Windows.Forms.TabPage
        Me.RDB_RESTOCKING = New System.Windows.Forms.RadioButton
        Me.RDB_PONOTRECEIVED = New System.Windows.Forms.RadioButton
        Me.RDB_PONOTACK = New System.Windows.Forms.RadioButton
        Me.RDB_POTOCLOSE = New System.Windows.Forms.RadioButton
        Me.TAB_STORE = New System.Windows.Forms.TabPage
        Me.RDB_DELIVERY = New System.Windows.Forms.RadioButton
        Me.RDB_FREELOCATION = New System.Windows.Forms.RadioButton
        Me.RDB_PNWITHEXPDATE = New System.Windows.Forms.RadioButton
        Me.TAB_ACCOUNTING = New System.Windows.Forms.TabPage
        Me.BTN_EXECUTE = New System.Windows.Forms.Button
        Me.MenuExtender1 = New VelveVik.MenuExtender
        Me.CBX_OUTLET = New System.Windows.Forms.ComboBox
        CType(Me.FPS_RESULT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_RESULT_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_REQUEST.SuspendLayout()
        Me.TAB_SALES.SuspendLayout()
        Me.TAB_PURCHASING.SuspendLayout()
        Me.TAB_STORE.SuspendLayout()
        Me.SuspendLayout()
        '
        'FPS_RESULT
        '
        resources.ApplyResources(Me.FPS_RESULT, "FPS_RESULT")
        Me.FPS_RESULT.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_RESULT.ContextMenu = Me.CTXMNU_REQUEST
        Me.FPS_RESULT.Name = "FPS_RESULT"
        Me.FPS_RESULT.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_RESULT.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_RESULT_Sheet1})
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_RESULT.TextTipAppearance = TipAppearance1
        '
        'FPS_RESULT_Sheet1
        '
        Me.FPS_RESULT_Sheet1.Reset()
        Me.FPS_RESULT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_RESULT_Sheet1.SheetName = "Sheet1"
        Me.FPS_RESULT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TAB_REQUEST
        '
        Me.TAB_REQUEST.Controls.Add(Me.TAB_SALES)
        Me.TAB_REQUEST.Controls.Add(Me.TAB_PURCHASING)
        Me.TAB_REQUEST.Controls.Add(Me.TAB_STORE)
        Me.TAB_REQUEST.Controls.Add(Me.TAB_ACCOUNTING)
        resources.ApplyResources(Me.TAB_REQUEST, "TAB_REQUEST")
        Me.TAB_REQUEST.Name = "TAB_REQUEST"
        Me.TAB_REQUEST.SelectedIndex = 0
        Me.TAB_REQUEST.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'TAB_SALES
        '
        Me.TAB_SALES.Controls.Add(Me.BTN_MANUFACTURER)
        Me.TAB_SALES.Controls.Add(Me.TBX_MANUFACTURER)
        Me.TAB_SALES.Controls.Add(Me.LBL_MANUFACTURER)
        Me.TAB_SALES.Controls.Add(Me.Button1)
        Me.TAB_SALES.Controls.Add(Me.Label1)
        Me.TAB_SALES.Controls.Add(Me.CBX_CURRENCY)
        Me.TAB_SALES.Controls.Add(Me.BTN_EFFECTIVITY)
        Me.TAB_SALES.Controls.Add(Me.TBX_EFFECTIVITY)
        Me.TAB_SALES.Controls.Add(Me.BTN_CUSTOMER)
        Me.TAB_SALES.Controls.Add(Me.TBX_CUSTOMER)
        Me.TAB_SALES.Controls.Add(Me.DTP_TO)
        Me.TAB_SALES.Controls.Add(Me.DTP_FROM)
        Me.TAB_SALES.Controls.Add(Me.LBL_TO)
        Me.TAB_SALES.Controls.Add(Me.LBL_FROM)
        Me.TAB_SALES.Controls.Add(Me.LBL_SOLDTO)
        Me.TAB_SALES.Controls.Add(Me.RDB_PNSOLD)
        Me.TAB_SALES.Controls.Add(Me.RDB_REQUISITION)
        Me.TAB_SALES.Controls.Add(Me.DateTimePicker1)
        Me.TAB_SALES.Controls.Add(Me.Label2)
        Me.TAB_SALES.Controls.Add(Me.Label3)
        Me.TAB_SALES.Controls.Add(Me.Label4)
        Me.TAB_SALES.Controls.Add(Me.TextBox4)
        resources.ApplyResources(Me.TAB_SALES, "TAB_SALES")
        Me.TAB_SALES.Name = "TAB_SALES"
        '
        'BTN_MANUFACTURER
        '
        resources.ApplyResources(Me.BTN_MANUFACTURER, "BTN_MANUFACTURER")
        Me.BTN_MANUFACTURER.Name = "BTN_MANUFACTURER"
        '
        'TBX_MANUFACTURER
        '
        resources.ApplyResources(Me.TBX_MANUFACTURER, "TBX_MANUFACTURER")
        Me.TBX_MANUFACTURER.Name = "TBX_MANUFACTURER"
        Me.TBX_MANUFACTURER.ReadOnly = True
        '
        'LBL_MANUFACTURER
        '
        resources.ApplyResources(Me.LBL_MANUFACTURER, "LBL_MANUFACTURER")
        Me.LBL_MANUFACTURER.Name = "LBL_MANUFACTURER"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'CBX_CURRENCY
        '
        Me.CBX_CURRENCY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_CURRENCY, "CBX_CURRENCY")
        Me.CBX_CURRENCY.Name = "CBX_CURRENCY"
        '
        'BTN_EFFECTIVITY
        '
        resources.ApplyResources(Me.BTN_EFFECTIVITY, "BTN_EFFECTIVITY")
        Me.BTN_EFFECTIVITY.Name = "BTN_EFFECTIVITY"
        '
        'TBX_EFFECTIVITY
        '
        resources.ApplyResources(Me.TBX_EFFECTIVITY, "TBX_EFFECTIVITY")
        Me.TBX_EFFECTIVITY.Name = "TBX_EFFECTIVITY"
        Me.TBX_EFFECTIVITY.ReadOnly = True
        '
        'BTN_CUSTOMER
        '
        resources.ApplyResources(Me.BTN_CUSTOMER, "BTN_CUSTOMER")
        Me.BTN_CUSTOMER.Name = "BTN_CUSTOMER"
        '
        'TBX_CUSTOMER
        '
        resources.ApplyResources(Me.TBX_CUSTOMER, "TBX_CUSTOMER")
        Me.TBX_CUSTOMER.Name = "TBX_CUSTOMER"
        Me.TBX_CUSTOMER.ReadOnly = True
        '
        'DTP_TO
        '
        resources.ApplyResources(Me.DTP_TO, "DTP_TO")
        Me.DTP_TO.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_TO.Name = "DTP_TO"
        '
        'DTP_FROM
        '
        resources.ApplyResources(Me.DTP_FROM, "DTP_FROM")
        Me.DTP_FROM.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_FROM.Name = "DTP_FROM"
        '
        'LBL_TO
        '
        resources.ApplyResources(Me.LBL_TO, "LBL_TO")
        Me.LBL_TO.Name = "LBL_TO"
        '
        'LBL_FROM
        '
        resources.ApplyResources(Me.LBL_FROM, "LBL_FROM")
        Me.LBL_FROM.Name = "LBL_FROM"
        '
        'LBL_SOLDTO
        '
        resources.ApplyResources(Me.LBL_SOLDTO, "LBL_SOLDTO")
        Me.LBL_SOLDTO.Name = "LBL_SOLDTO"
        '
        'RDB_PNSOLD
        '
        resources.ApplyResources(Me.RDB_PNSOLD, "RDB_PNSOLD")
        Me.RDB_PNSOLD.Name = "RDB_PNSOLD"
        '
        'RDB_REQUISITION
        '
        resources.ApplyResources(Me.RDB_REQUISITION, "RDB_REQUISITION")
        Me.RDB_REQUISITION.Name = "RDB_REQUISITION"
        '
        'DateTimePicker1
        '
        resources.ApplyResources(Me.DateTimePicker1, "DateTimePicker1")
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Name = "DateTimePicker1"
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
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'TextBox4
        '
        resources.ApplyResources(Me.TextBox4, "TextBox4")
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        '
        'TAB_PURCHASING
        '
        Me.TAB_PURCHASING.Controls.Add(Me.RDB_RESTOCKING)
        Me.TAB_PURCHASING.Controls.Add(Me.RDB_PONOTRECEIVED)
        Me.TAB_PURCHASING.Controls.Add(Me.RDB_PONOTACK)
        Me.TAB_PURCHASING.Controls.Add(Me.RDB_POTOCLOSE)
        resources.ApplyResources(Me.TAB_PURCHASING, "TAB_PURCHASING")
        Me.TAB_PURCHASING.Name = "TAB_PURCHASING"
        '
        'RDB_RESTOCKING
        '
        resources.ApplyResources(Me.RDB_RESTOCKING, "RDB_RESTOCKING")
        Me.RDB_RESTOCKING.Name = "RDB_RESTOCKING"
        '
        'RDB_PONOTRECEIVED
        '
        resources.ApplyResources(Me.RDB_PONOTRECEIVED, "RDB_PONOTRECEIVED")
        Me.RDB_PONOTRECEIVED.Name = "RDB_PONOTRECEIVED"
        '
        'RDB_PONOTACK
        '
        resources.ApplyResources(Me.RDB_PONOTACK, "RDB_PONOTACK")
        Me.RDB_PONOTACK.Name = "RDB_PONOTACK"
        '
        'RDB_POTOCLOSE
        '
        resources.ApplyResources(Me.RDB_POTOCLOSE, "RDB_POTOCLOSE")
        Me.RDB_POTOCLOSE.Name = "RDB_POTOCLOSE"
        '
        'TAB_STORE
        '
        Me.TAB_STORE.Controls.Add(Me.RDB_DELIVERY)
        Me.TAB_STORE.Controls.Add(Me.RDB_FREELOCATION)
        Me.TAB_STORE.Controls.Add(Me.RDB_PNWITHEXPDATE)
        resources.ApplyResources(Me.TAB_STORE, "TAB_STORE")
        Me.TAB_STORE.Name = "TAB_STORE"
        '
        'RDB_DELIVERY
        '
        resources.ApplyResources(Me.RDB_DELIVERY, "RDB_DELIVERY")
        Me.RDB_DELIVERY.Name = "RDB_DELIVERY"
        '
        'RDB_FREELOCATION
        '
        resources.ApplyResources(Me.RDB_FREELOCATION, "RDB_FREELOCATION")
        Me.RDB_FREELOCATION.Name = "RDB_FREELOCATION"
        '
        'RDB_PNWITHEXPDATE
        '
        resources.ApplyResources(Me.RDB_PNWITHEXPDATE, "RDB_PNWITHEXPDATE")
        Me.RDB_PNWITHEXPDATE.Name = "RDB_PNWITHEXPDATE"
        '
        'TAB_ACCOUNTING
        '
        resources.ApplyResources(Me.TAB_ACCOUNTING, "TAB_ACCOUNTING")
        Me.TAB_ACCOUNTING.Name = "TAB_ACCOUNTING"
        '
        'BTN_EXECUTE
        '
        resources.ApplyResources(Me.BTN_EXECUTE, "BTN_EXECUTE")
        Me.BTN_EXECUTE.Name = "BTN_EXECUTE"
        '
        'CBX_OUTLET
        '
        resources.ApplyResources(Me.CBX_OUTLET, "CBX_OUTLET")
        Me.CBX_OUTLET.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_OUTLET.Name = "CBX_OUTLET"
        '
        'FRM_FreeRequest
        '
        Me.AcceptButton = Me.BTN_EXECUTE
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.CBX_OUTLET)
        Me.Controls.Add(Me.BTN_EXECUTE)
        Me.Controls.Add(Me.FPS_RESULT)
        Me.Controls.Add(Me.TAB_REQUEST)
        Me.Name = "FRM_FreeRequest"
        CType(Me.FPS_RESULT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_RESULT_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_REQUEST.ResumeLayout(False)
        Me.TAB_SALES.ResumeLayout(False)
        Me.TAB_SALES.PerformLayout()
        Me.TAB_PURCHASING.ResumeLayout(False)
        Me.TAB_STORE.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FPS_RESULT As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_RESULT_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents TAB_REQUEST As System.Windows.Forms.TabControl
    Friend WithEvents TAB_PURCHASING As System.Windows.Forms.TabPage
    Friend WithEvents TAB_STORE As System.Windows.Forms.TabPage
    Friend WithEvents TAB_SALES As System.Windows.Forms.TabPage
    Friend WithEvents BTN_EXECUTE As System.Windows.Forms.Button
    Friend WithEvents CTXMNU_REQUEST As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents LBL_SOLDTO As System.Windows.Forms.Label
    Friend WithEvents LBL_FROM As System.Windows.Forms.Label
    Friend WithEvents LBL_TO As System.Windows.Forms.Label
    Friend WithEvents DTP_FROM As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_TO As System.Windows.Forms.DateTimePicker
    Friend WithEvents TBX_CUSTOMER As System.Windows.Forms.TextBox
    Friend WithEvents BTN_CUSTOMER As System.Windows.Forms.Button
    Friend WithEvents BTN_EFFECTIVITY As System.Windows.Forms.Button
    Friend WithEvents TBX_EFFECTIVITY As System.Windows.Forms.TextBox
    Friend WithEvents TAB_ACCOUNTING As System.Windows.Forms.TabPage
    Friend WithEvents CBX_CURRENCY As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_OUTLET As System.Windows.Forms.ComboBox
    Friend WithEvents RDB_REQUISITION As System.Windows.Forms.RadioButton
    Friend WithEvents RDB_PONOTRECEIVED As System.Windows.Forms.RadioButton
    Friend WithEvents RDB_PONOTACK As System.Windows.Forms.RadioButton
    Friend WithEvents RDB_POTOCLOSE As System.Windows.Forms.RadioButton
    Friend WithEvents RDB_DELIVERY As System.Windows.Forms.RadioButton
    Friend WithEvents RDB_FREELOCATION As System.Windows.Forms.RadioButton
    Friend WithEvents RDB_PNWITHEXPDATE As System.Windows.Forms.RadioButton
    Friend WithEvents RDB_RESTOCKING As System.Windows.Forms.RadioButton
    Friend WithEvents RDB_PNSOLD As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents LBL_MANUFACTURER As System.Windows.Forms.Label
    Friend WithEvents BTN_MANUFACTURER As System.Windows.Forms.Button
    Friend WithEvents TBX_MANUFACTURER As System.Windows.Forms.TextBox
End Class
