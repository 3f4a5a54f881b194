<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_SelectOnlyReport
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

    Friend WithEvents CBX_REPORT As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_REPORT As System.Windows.Forms.Label
    Friend WithEvents LBL_PRINTER As System.Windows.Forms.Label
    Friend WithEvents CHB_PRINT_PREVIEW As System.Windows.Forms.CheckBox
    Friend WithEvents CBX_PRINTER As System.Windows.Forms.ComboBox
    Friend WithEvents BTN_CANCEL As System.Windows.Forms.Button
    Friend WithEvents BTN_OK As System.Windows.Forms.Button
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_SelectOnlyReport))
        Me.CBX_REPORT = New System.Windows.Forms.ComboBox
        Me.LBL_REPORT = New System.Windows.Forms.Label
        Me.LBL_PRINTER = New System.Windows.Forms.Label
        Me.CHB_PRINT_PREVIEW = New System.Windows.Forms.CheckBox
        Me.CBX_PRINTER = New System.Windows.Forms.ComboBox
        Me.BTN_CANCEL = New System.Windows.Forms.Button
        Me.BTN_OK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'CBX_REPORT
        '
        Me.CBX_REPORT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_REPORT, "CBX_REPORT")
        Me.CBX_REPORT.Name = "CBX_REPORT"
        '
        'LBL_REPORT
        '
        resources.ApplyResources(Me.LBL_REPORT, "LBL_REPORT")
        Me.LBL_REPORT.Name = "LBL_REPORT"
        '
        'LBL_PRINTER
        '
        resources.ApplyResources(Me.LBL_PRINTER, "LBL_PRINTER")
        Me.LBL_PRINTER.Name = "LBL_PRINTER"
        '
        'CHB_PRINT_PREVIEW
        '
        Me.CHB_PRINT_PREVIEW.Checked = True
        Me.CHB_PRINT_PREVIEW.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.CHB_PRINT_PREVIEW, "CHB_PRINT_PREVIEW")
        Me.CHB_PRINT_PREVIEW.Name = "CHB_PRINT_PREVIEW"
        '
        'CBX_PRINTER
        '
        Me.CBX_PRINTER.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_PRINTER, "CBX_PRINTER")
        Me.CBX_PRINTER.Name = "CBX_PRINTER"
        '
        'BTN_CANCEL
        '
        Me.BTN_CANCEL.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.BTN_CANCEL, "BTN_CANCEL")
        Me.BTN_CANCEL.Name = "BTN_CANCEL"
        '
        'BTN_OK
        '
        resources.ApplyResources(Me.BTN_OK, "BTN_OK")
        Me.BTN_OK.Name = "BTN_OK"
        '
        'Frm_SelectOnlyReport
        '
        Me.AcceptButton = Me.BTN_OK
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.BTN_CANCEL
        Me.Controls.Add(Me.BTN_CANCEL)
        Me.Controls.Add(Me.BTN_OK)
        Me.Controls.Add(Me.LBL_PRINTER)
        Me.Controls.Add(Me.CHB_PRINT_PREVIEW)
        Me.Controls.Add(Me.CBX_PRINTER)
        Me.Controls.Add(Me.CBX_REPORT)
        Me.Controls.Add(Me.LBL_REPORT)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_SelectOnlyReport"
        Me.ResumeLayout(False)

    End Sub
End Class
