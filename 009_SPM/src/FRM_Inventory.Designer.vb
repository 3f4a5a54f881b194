<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_Inventory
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
    Friend WithEvents FPS_RESULT As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_RESULT_Sheet1 As FarPoint.Win.Spread.SheetView
    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer
    Friend WithEvents BTN_EXECUTEREQUEST As System.Windows.Forms.Button

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_Inventory))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Me.FPS_RESULT = New FarPoint.Win.Spread.FpSpread
        Me.FPS_RESULT_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Label2 = New System.Windows.Forms.Label
        Me.DTP_Date = New System.Windows.Forms.DateTimePicker
        Me.CHB_ONLYCOMPTABLE = New System.Windows.Forms.CheckBox
        Me.CBX_OUTLET = New System.Windows.Forms.ComboBox
        Me.RBT_OUTLET = New System.Windows.Forms.RadioButton
        Me.BTN_EXECUTEREQUEST = New System.Windows.Forms.Button
        Me.CBX_STORE = New System.Windows.Forms.ComboBox
        Me.BTN_EXPORTEXCEL = New System.Windows.Forms.Button
        Me.RBT_STORE = New System.Windows.Forms.RadioButton
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.nbline = New System.Windows.Forms.ToolStripStatusLabel
        CType(Me.FPS_RESULT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_RESULT_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FPS_RESULT
        '
        resources.ApplyResources(Me.FPS_RESULT, "FPS_RESULT")
        Me.FPS_RESULT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FPS_RESULT.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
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
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'DTP_Date
        '
        Me.DTP_Date.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        resources.ApplyResources(Me.DTP_Date, "DTP_Date")
        Me.DTP_Date.Name = "DTP_Date"
        Me.DTP_Date.ShowCheckBox = True
        '
        'CHB_ONLYCOMPTABLE
        '
        resources.ApplyResources(Me.CHB_ONLYCOMPTABLE, "CHB_ONLYCOMPTABLE")
        Me.CHB_ONLYCOMPTABLE.Name = "CHB_ONLYCOMPTABLE"
        '
        'CBX_OUTLET
        '
        Me.CBX_OUTLET.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_OUTLET, "CBX_OUTLET")
        Me.CBX_OUTLET.Name = "CBX_OUTLET"
        '
        'RBT_OUTLET
        '
        resources.ApplyResources(Me.RBT_OUTLET, "RBT_OUTLET")
        Me.RBT_OUTLET.Name = "RBT_OUTLET"
        '
        'BTN_EXECUTEREQUEST
        '
        Me.BTN_EXECUTEREQUEST.Image = My.Resources.Resources.Refresh_small
        resources.ApplyResources(Me.BTN_EXECUTEREQUEST, "BTN_EXECUTEREQUEST")
        Me.BTN_EXECUTEREQUEST.Name = "BTN_EXECUTEREQUEST"
        '
        'CBX_STORE
        '
        Me.CBX_STORE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_STORE, "CBX_STORE")
        Me.CBX_STORE.Name = "CBX_STORE"
        '
        'BTN_EXPORTEXCEL
        '
        resources.ApplyResources(Me.BTN_EXPORTEXCEL, "BTN_EXPORTEXCEL")
        Me.BTN_EXPORTEXCEL.Name = "BTN_EXPORTEXCEL"
        '
        'RBT_STORE
        '
        resources.ApplyResources(Me.RBT_STORE, "RBT_STORE")
        Me.RBT_STORE.Name = "RBT_STORE"
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.nbline})
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        resources.ApplyResources(Me.ToolStripStatusLabel1, "ToolStripStatusLabel1")
        '
        'nbline
        '
        Me.nbline.Name = "nbline"
        resources.ApplyResources(Me.nbline, "nbline")
        '
        'FRM_Inventory
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.BTN_EXECUTEREQUEST)
        Me.Controls.Add(Me.BTN_EXPORTEXCEL)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DTP_Date)
        Me.Controls.Add(Me.FPS_RESULT)
        Me.Controls.Add(Me.CHB_ONLYCOMPTABLE)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.CBX_OUTLET)
        Me.Controls.Add(Me.RBT_OUTLET)
        Me.Controls.Add(Me.RBT_STORE)
        Me.Controls.Add(Me.CBX_STORE)
        Me.Name = "FRM_Inventory"
        CType(Me.FPS_RESULT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_RESULT_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CBX_STORE As System.Windows.Forms.ComboBox
    Friend WithEvents BTN_EXPORTEXCEL As System.Windows.Forms.Button
    Friend WithEvents RBT_OUTLET As System.Windows.Forms.RadioButton
    Friend WithEvents CBX_OUTLET As System.Windows.Forms.ComboBox
    Friend WithEvents RBT_STORE As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CHB_ONLYCOMPTABLE As System.Windows.Forms.CheckBox
    Friend WithEvents DTP_Date As System.Windows.Forms.DateTimePicker
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents nbline As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
