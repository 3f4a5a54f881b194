<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_SelectFormat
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

    Private components As System.ComponentModel.IContainer
    Friend WithEvents TBX_NEXT As System.Windows.Forms.TextBox
    Friend WithEvents RDB_NEXT As System.Windows.Forms.RadioButton
    Friend WithEvents RDB_UNUSED As System.Windows.Forms.RadioButton
    Friend WithEvents FPS_UNUSED As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_UNUSED_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents LBL_FORMAT As System.Windows.Forms.Label
    Friend WithEvents CBX_FORMAT As System.Windows.Forms.ComboBox
    Friend WithEvents BTN_SELECT As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctx_Delete As System.Windows.Forms.ToolStripMenuItem

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_SelectFormat))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Me.TBX_NEXT = New System.Windows.Forms.TextBox
        Me.RDB_NEXT = New System.Windows.Forms.RadioButton
        Me.RDB_UNUSED = New System.Windows.Forms.RadioButton
        Me.FPS_UNUSED = New FarPoint.Win.Spread.FpSpread
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctx_Delete = New System.Windows.Forms.ToolStripMenuItem
        Me.FPS_UNUSED_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.LBL_FORMAT = New System.Windows.Forms.Label
        Me.CBX_FORMAT = New System.Windows.Forms.ComboBox
        Me.BTN_SELECT = New System.Windows.Forms.Button
        CType(Me.FPS_UNUSED, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.FPS_UNUSED_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TBX_NEXT
        '
        resources.ApplyResources(Me.TBX_NEXT, "TBX_NEXT")
        Me.TBX_NEXT.Name = "TBX_NEXT"
        Me.TBX_NEXT.ReadOnly = True
        '
        'RDB_NEXT
        '
        Me.RDB_NEXT.Checked = True
        resources.ApplyResources(Me.RDB_NEXT, "RDB_NEXT")
        Me.RDB_NEXT.Name = "RDB_NEXT"
        Me.RDB_NEXT.TabStop = True
        '
        'RDB_UNUSED
        '
        resources.ApplyResources(Me.RDB_UNUSED, "RDB_UNUSED")
        Me.RDB_UNUSED.Name = "RDB_UNUSED"
        '
        'FPS_UNUSED
        '
        resources.ApplyResources(Me.FPS_UNUSED, "FPS_UNUSED")
        Me.FPS_UNUSED.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_UNUSED.ContextMenuStrip = Me.ContextMenuStrip1
        Me.FPS_UNUSED.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_UNUSED.Name = "FPS_UNUSED"
        Me.FPS_UNUSED.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_UNUSED.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_UNUSED_Sheet1})
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_UNUSED.TextTipAppearance = TipAppearance1
        Me.FPS_UNUSED.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_Delete})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'ctx_Delete
        '
        Me.ctx_Delete.Image = My.Resources.Resources.delete
        Me.ctx_Delete.Name = "ctx_Delete"
        resources.ApplyResources(Me.ctx_Delete, "ctx_Delete")
        '
        'FPS_UNUSED_Sheet1
        '
        Me.FPS_UNUSED_Sheet1.Reset()
        Me.FPS_UNUSED_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_UNUSED_Sheet1.SheetName = "Sheet1"
        Me.FPS_UNUSED_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'LBL_FORMAT
        '
        resources.ApplyResources(Me.LBL_FORMAT, "LBL_FORMAT")
        Me.LBL_FORMAT.Name = "LBL_FORMAT"
        '
        'CBX_FORMAT
        '
        resources.ApplyResources(Me.CBX_FORMAT, "CBX_FORMAT")
        Me.CBX_FORMAT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_FORMAT.Name = "CBX_FORMAT"
        '
        'BTN_SELECT
        '
        resources.ApplyResources(Me.BTN_SELECT, "BTN_SELECT")
        Me.BTN_SELECT.Name = "BTN_SELECT"
        '
        'FRM_SelectFormat
        '
        Me.AcceptButton = Me.BTN_SELECT
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.BTN_SELECT)
        Me.Controls.Add(Me.CBX_FORMAT)
        Me.Controls.Add(Me.LBL_FORMAT)
        Me.Controls.Add(Me.FPS_UNUSED)
        Me.Controls.Add(Me.RDB_UNUSED)
        Me.Controls.Add(Me.RDB_NEXT)
        Me.Controls.Add(Me.TBX_NEXT)
        Me.Name = "FRM_SelectFormat"
        CType(Me.FPS_UNUSED, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.FPS_UNUSED_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
