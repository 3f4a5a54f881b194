<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_SelectReportNew
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_SelectReportNew))
        Me.btn_OK = New System.Windows.Forms.Button
        Me.btn_Cancel = New System.Windows.Forms.Button
        Me.btn_Details = New System.Windows.Forms.Button
        Me.LBL_PRINTER = New System.Windows.Forms.Label
        Me.CHB_PRINT_PREVIEW = New System.Windows.Forms.CheckBox
        Me.CBX_PRINTER = New System.Windows.Forms.ComboBox
        Me.CBX_REPORT = New System.Windows.Forms.ComboBox
        Me.LBL_REPORT = New System.Windows.Forms.Label
        Me.TBX_DETAILS = New System.Windows.Forms.TextBox
        Me.rb_notSent = New System.Windows.Forms.RadioButton
        Me.rb_sent = New System.Windows.Forms.RadioButton
        Me.nup_update = New System.Windows.Forms.NumericUpDown
        Me.LBL_VERSION = New System.Windows.Forms.Label
        Me.pnl_sent = New System.Windows.Forms.Panel
        Me.LBL_NOTE = New System.Windows.Forms.Label
        Me.TBX_NOTE = New System.Windows.Forms.TextBox
        Me.TBX_OTHER = New System.Windows.Forms.TextBox
        Me.RDB_SITA = New System.Windows.Forms.RadioButton
        Me.RDB_OTHER = New System.Windows.Forms.RadioButton
        Me.RDB_FAX = New System.Windows.Forms.RadioButton
        Me.RDB_MAIL = New System.Windows.Forms.RadioButton
        CType(Me.nup_update, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_sent.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_OK
        '
        resources.ApplyResources(Me.btn_OK, "btn_OK")
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'btn_Cancel
        '
        resources.ApplyResources(Me.btn_Cancel, "btn_Cancel")
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.UseVisualStyleBackColor = True
        '
        'btn_Details
        '
        resources.ApplyResources(Me.btn_Details, "btn_Details")
        Me.btn_Details.Name = "btn_Details"
        Me.btn_Details.UseVisualStyleBackColor = True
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
        'TBX_DETAILS
        '
        resources.ApplyResources(Me.TBX_DETAILS, "TBX_DETAILS")
        Me.TBX_DETAILS.Name = "TBX_DETAILS"
        Me.TBX_DETAILS.ReadOnly = True
        '
        'rb_notSent
        '
        resources.ApplyResources(Me.rb_notSent, "rb_notSent")
        Me.rb_notSent.Name = "rb_notSent"
        Me.rb_notSent.UseVisualStyleBackColor = True
        '
        'rb_sent
        '
        resources.ApplyResources(Me.rb_sent, "rb_sent")
        Me.rb_sent.Checked = True
        Me.rb_sent.Name = "rb_sent"
        Me.rb_sent.TabStop = True
        Me.rb_sent.UseVisualStyleBackColor = True
        '
        'nup_update
        '
        resources.ApplyResources(Me.nup_update, "nup_update")
        Me.nup_update.Name = "nup_update"
        '
        'LBL_VERSION
        '
        resources.ApplyResources(Me.LBL_VERSION, "LBL_VERSION")
        Me.LBL_VERSION.Name = "LBL_VERSION"
        '
        'pnl_sent
        '
        Me.pnl_sent.Controls.Add(Me.LBL_NOTE)
        Me.pnl_sent.Controls.Add(Me.TBX_NOTE)
        Me.pnl_sent.Controls.Add(Me.TBX_OTHER)
        Me.pnl_sent.Controls.Add(Me.RDB_SITA)
        Me.pnl_sent.Controls.Add(Me.RDB_OTHER)
        Me.pnl_sent.Controls.Add(Me.RDB_FAX)
        Me.pnl_sent.Controls.Add(Me.RDB_MAIL)
        resources.ApplyResources(Me.pnl_sent, "pnl_sent")
        Me.pnl_sent.Name = "pnl_sent"
        '
        'LBL_NOTE
        '
        resources.ApplyResources(Me.LBL_NOTE, "LBL_NOTE")
        Me.LBL_NOTE.Name = "LBL_NOTE"
        '
        'TBX_NOTE
        '
        resources.ApplyResources(Me.TBX_NOTE, "TBX_NOTE")
        Me.TBX_NOTE.Name = "TBX_NOTE"
        '
        'TBX_OTHER
        '
        resources.ApplyResources(Me.TBX_OTHER, "TBX_OTHER")
        Me.TBX_OTHER.Name = "TBX_OTHER"
        '
        'RDB_SITA
        '
        resources.ApplyResources(Me.RDB_SITA, "RDB_SITA")
        Me.RDB_SITA.Name = "RDB_SITA"
        '
        'RDB_OTHER
        '
        resources.ApplyResources(Me.RDB_OTHER, "RDB_OTHER")
        Me.RDB_OTHER.Name = "RDB_OTHER"
        '
        'RDB_FAX
        '
        resources.ApplyResources(Me.RDB_FAX, "RDB_FAX")
        Me.RDB_FAX.Name = "RDB_FAX"
        '
        'RDB_MAIL
        '
        Me.RDB_MAIL.Checked = True
        resources.ApplyResources(Me.RDB_MAIL, "RDB_MAIL")
        Me.RDB_MAIL.Name = "RDB_MAIL"
        Me.RDB_MAIL.TabStop = True
        '
        'FRM_SelectReportNew
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnl_sent)
        Me.Controls.Add(Me.LBL_VERSION)
        Me.Controls.Add(Me.nup_update)
        Me.Controls.Add(Me.rb_sent)
        Me.Controls.Add(Me.rb_notSent)
        Me.Controls.Add(Me.TBX_DETAILS)
        Me.Controls.Add(Me.LBL_PRINTER)
        Me.Controls.Add(Me.CHB_PRINT_PREVIEW)
        Me.Controls.Add(Me.CBX_PRINTER)
        Me.Controls.Add(Me.CBX_REPORT)
        Me.Controls.Add(Me.LBL_REPORT)
        Me.Controls.Add(Me.btn_Details)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_SelectReportNew"
        CType(Me.nup_update, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_sent.ResumeLayout(False)
        Me.pnl_sent.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents btn_Details As System.Windows.Forms.Button
    Friend WithEvents LBL_PRINTER As System.Windows.Forms.Label
    Friend WithEvents CHB_PRINT_PREVIEW As System.Windows.Forms.CheckBox
    Friend WithEvents CBX_PRINTER As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_REPORT As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_REPORT As System.Windows.Forms.Label
    Friend WithEvents TBX_DETAILS As System.Windows.Forms.TextBox
    Friend WithEvents rb_notSent As System.Windows.Forms.RadioButton
    Friend WithEvents rb_sent As System.Windows.Forms.RadioButton
    Friend WithEvents nup_update As System.Windows.Forms.NumericUpDown
    Friend WithEvents LBL_VERSION As System.Windows.Forms.Label
    Friend WithEvents pnl_sent As System.Windows.Forms.Panel
    Friend WithEvents LBL_NOTE As System.Windows.Forms.Label
    Friend WithEvents TBX_NOTE As System.Windows.Forms.TextBox
    Friend WithEvents TBX_OTHER As System.Windows.Forms.TextBox
    Friend WithEvents RDB_SITA As System.Windows.Forms.RadioButton
    Friend WithEvents RDB_OTHER As System.Windows.Forms.RadioButton
    Friend WithEvents RDB_FAX As System.Windows.Forms.RadioButton
    Friend WithEvents RDB_MAIL As System.Windows.Forms.RadioButton

End Class
