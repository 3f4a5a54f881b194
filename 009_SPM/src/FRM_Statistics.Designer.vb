<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_Statistics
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

    Friend WithEvents FPS_RESULT As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_RESULT_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BTN_EXECUTEREQUEST As System.Windows.Forms.Button
    Friend WithEvents BTN_EXPORTEXCEL As System.Windows.Forms.Button
    Friend WithEvents CBX_OUTLET As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_YEAR As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RBT_ALLOUTLETS As System.Windows.Forms.RadioButton
    Friend WithEvents RBT_BYOUTLET As System.Windows.Forms.RadioButton
    Friend WithEvents RBT_ALLPROCESSANALYSIS As System.Windows.Forms.RadioButton
    Friend WithEvents RBT_SALESANALYSIS As System.Windows.Forms.RadioButton
    Friend WithEvents GRP_OUTLET As System.Windows.Forms.GroupBox
    Friend WithEvents CHB_INTER_OUTLET As System.Windows.Forms.CheckBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents nbline As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CHB_FREE_DN_RF As System.Windows.Forms.CheckBox
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_Statistics))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Me.FPS_RESULT = New FarPoint.Win.Spread.FpSpread
        Me.FPS_RESULT_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.CHB_FREE_DN_RF = New System.Windows.Forms.CheckBox
        Me.CHB_INTER_OUTLET = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.CBX_YEAR = New System.Windows.Forms.ComboBox
        Me.RBT_ALLPROCESSANALYSIS = New System.Windows.Forms.RadioButton
        Me.BTN_EXECUTEREQUEST = New System.Windows.Forms.Button
        Me.BTN_EXPORTEXCEL = New System.Windows.Forms.Button
        Me.RBT_SALESANALYSIS = New System.Windows.Forms.RadioButton
        Me.GRP_OUTLET = New System.Windows.Forms.GroupBox
        Me.CBX_OUTLET = New System.Windows.Forms.ComboBox
        Me.RBT_ALLOUTLETS = New System.Windows.Forms.RadioButton
        Me.RBT_BYOUTLET = New System.Windows.Forms.RadioButton
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.nbline = New System.Windows.Forms.ToolStripStatusLabel
        CType(Me.FPS_RESULT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_RESULT_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GRP_OUTLET.SuspendLayout()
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
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.CHB_FREE_DN_RF)
        Me.Panel1.Controls.Add(Me.CHB_INTER_OUTLET)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.CBX_YEAR)
        Me.Panel1.Controls.Add(Me.RBT_ALLPROCESSANALYSIS)
        Me.Panel1.Controls.Add(Me.BTN_EXECUTEREQUEST)
        Me.Panel1.Controls.Add(Me.BTN_EXPORTEXCEL)
        Me.Panel1.Controls.Add(Me.RBT_SALESANALYSIS)
        Me.Panel1.Controls.Add(Me.GRP_OUTLET)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'CHB_FREE_DN_RF
        '
        resources.ApplyResources(Me.CHB_FREE_DN_RF, "CHB_FREE_DN_RF")
        Me.CHB_FREE_DN_RF.Name = "CHB_FREE_DN_RF"
        '
        'CHB_INTER_OUTLET
        '
        resources.ApplyResources(Me.CHB_INTER_OUTLET, "CHB_INTER_OUTLET")
        Me.CHB_INTER_OUTLET.Name = "CHB_INTER_OUTLET"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'CBX_YEAR
        '
        Me.CBX_YEAR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_YEAR, "CBX_YEAR")
        Me.CBX_YEAR.Name = "CBX_YEAR"
        '
        'RBT_ALLPROCESSANALYSIS
        '
        resources.ApplyResources(Me.RBT_ALLPROCESSANALYSIS, "RBT_ALLPROCESSANALYSIS")
        Me.RBT_ALLPROCESSANALYSIS.Name = "RBT_ALLPROCESSANALYSIS"
        '
        'BTN_EXECUTEREQUEST
        '
        resources.ApplyResources(Me.BTN_EXECUTEREQUEST, "BTN_EXECUTEREQUEST")
        Me.BTN_EXECUTEREQUEST.Name = "BTN_EXECUTEREQUEST"
        '
        'BTN_EXPORTEXCEL
        '
        resources.ApplyResources(Me.BTN_EXPORTEXCEL, "BTN_EXPORTEXCEL")
        Me.BTN_EXPORTEXCEL.Name = "BTN_EXPORTEXCEL"
        '
        'RBT_SALESANALYSIS
        '
        resources.ApplyResources(Me.RBT_SALESANALYSIS, "RBT_SALESANALYSIS")
        Me.RBT_SALESANALYSIS.Name = "RBT_SALESANALYSIS"
        '
        'GRP_OUTLET
        '
        Me.GRP_OUTLET.Controls.Add(Me.CBX_OUTLET)
        Me.GRP_OUTLET.Controls.Add(Me.RBT_ALLOUTLETS)
        Me.GRP_OUTLET.Controls.Add(Me.RBT_BYOUTLET)
        resources.ApplyResources(Me.GRP_OUTLET, "GRP_OUTLET")
        Me.GRP_OUTLET.Name = "GRP_OUTLET"
        Me.GRP_OUTLET.TabStop = False
        '
        'CBX_OUTLET
        '
        Me.CBX_OUTLET.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_OUTLET, "CBX_OUTLET")
        Me.CBX_OUTLET.Name = "CBX_OUTLET"
        '
        'RBT_ALLOUTLETS
        '
        resources.ApplyResources(Me.RBT_ALLOUTLETS, "RBT_ALLOUTLETS")
        Me.RBT_ALLOUTLETS.Name = "RBT_ALLOUTLETS"
        '
        'RBT_BYOUTLET
        '
        resources.ApplyResources(Me.RBT_BYOUTLET, "RBT_BYOUTLET")
        Me.RBT_BYOUTLET.Name = "RBT_BYOUTLET"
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
        'FRM_Statistics
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.FPS_RESULT)
        Me.Name = "FRM_Statistics"
        CType(Me.FPS_RESULT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_RESULT_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.GRP_OUTLET.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
