Partial Class FRM_SelectReport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LBL_REPORT As System.Windows.Forms.Label
    Friend WithEvents CBX_REPORT As System.Windows.Forms.ComboBox
    Friend WithEvents BTN_OK As System.Windows.Forms.Button
    Friend WithEvents BTN_CANCEL As System.Windows.Forms.Button
    Friend WithEvents RDB_SENT As System.Windows.Forms.RadioButton
    Friend WithEvents RDB_NOTSENT As System.Windows.Forms.RadioButton
    Friend WithEvents PNL_SENTNOTSENT As System.Windows.Forms.Panel
    Friend WithEvents PNL_SENT As System.Windows.Forms.Panel
    Friend WithEvents TBX_NOTE As System.Windows.Forms.TextBox
    Friend WithEvents LBL_NOTE As System.Windows.Forms.Label
    Friend WithEvents NUD_VERSION As System.Windows.Forms.NumericUpDown
    Friend WithEvents LBL_VERSION As System.Windows.Forms.Label
    Friend WithEvents RDB_MAIL As System.Windows.Forms.RadioButton
    Friend WithEvents RDB_FAX As System.Windows.Forms.RadioButton
    Friend WithEvents RDB_SITA As System.Windows.Forms.RadioButton
    Friend WithEvents TBX_DETAILS As System.Windows.Forms.TextBox
    Friend WithEvents BTN_DETAILS As System.Windows.Forms.Button
    Friend WithEvents TBX_OTHER As System.Windows.Forms.TextBox
    Friend WithEvents RDB_OTHER As System.Windows.Forms.RadioButton
    Friend WithEvents CBX_PRINTER As System.Windows.Forms.ComboBox
    Friend WithEvents CHB_PRINT_PREVIEW As System.Windows.Forms.CheckBox
    Friend WithEvents LBL_PRINTER As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_SelectReport))
        Me.LBL_REPORT = New System.Windows.Forms.Label
        Me.CBX_REPORT = New System.Windows.Forms.ComboBox
        Me.BTN_OK = New System.Windows.Forms.Button
        Me.BTN_CANCEL = New System.Windows.Forms.Button
        Me.PNL_SENTNOTSENT = New System.Windows.Forms.Panel
        Me.RDB_SENT = New System.Windows.Forms.RadioButton
        Me.RDB_NOTSENT = New System.Windows.Forms.RadioButton
        Me.PNL_SENT = New System.Windows.Forms.Panel
        Me.TBX_OTHER = New System.Windows.Forms.TextBox
        Me.RDB_SITA = New System.Windows.Forms.RadioButton
        Me.RDB_OTHER = New System.Windows.Forms.RadioButton
        Me.RDB_FAX = New System.Windows.Forms.RadioButton
        Me.RDB_MAIL = New System.Windows.Forms.RadioButton
        Me.LBL_VERSION = New System.Windows.Forms.Label
        Me.NUD_VERSION = New System.Windows.Forms.NumericUpDown
        Me.LBL_NOTE = New System.Windows.Forms.Label
        Me.TBX_NOTE = New System.Windows.Forms.TextBox
        Me.TBX_DETAILS = New System.Windows.Forms.TextBox
        Me.BTN_DETAILS = New System.Windows.Forms.Button
        Me.CBX_PRINTER = New System.Windows.Forms.ComboBox
        Me.CHB_PRINT_PREVIEW = New System.Windows.Forms.CheckBox
        Me.LBL_PRINTER = New System.Windows.Forms.Label
        Me.PNL_SENTNOTSENT.SuspendLayout()
        Me.PNL_SENT.SuspendLayout()
        CType(Me.NUD_VERSION, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LBL_REPORT
        '
        resources.ApplyResources(Me.LBL_REPORT, "LBL_REPORT")
        Me.LBL_REPORT.Name = "LBL_REPORT"
        '
        'CBX_REPORT
        '
        Me.CBX_REPORT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_REPORT, "CBX_REPORT")
        Me.CBX_REPORT.Name = "CBX_REPORT"
        '
        'BTN_OK
        '
        resources.ApplyResources(Me.BTN_OK, "BTN_OK")
        Me.BTN_OK.Name = "BTN_OK"
        '
        'BTN_CANCEL
        '
        Me.BTN_CANCEL.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.BTN_CANCEL, "BTN_CANCEL")
        Me.BTN_CANCEL.Name = "BTN_CANCEL"
        '
        'PNL_SENTNOTSENT
        '
        Me.PNL_SENTNOTSENT.Controls.Add(Me.RDB_SENT)
        Me.PNL_SENTNOTSENT.Controls.Add(Me.RDB_NOTSENT)
        Me.PNL_SENTNOTSENT.Controls.Add(Me.PNL_SENT)
        resources.ApplyResources(Me.PNL_SENTNOTSENT, "PNL_SENTNOTSENT")
        Me.PNL_SENTNOTSENT.Name = "PNL_SENTNOTSENT"
        '
        'RDB_SENT
        '
        Me.RDB_SENT.Checked = True
        resources.ApplyResources(Me.RDB_SENT, "RDB_SENT")
        Me.RDB_SENT.Name = "RDB_SENT"
        Me.RDB_SENT.TabStop = True
        '
        'RDB_NOTSENT
        '
        resources.ApplyResources(Me.RDB_NOTSENT, "RDB_NOTSENT")
        Me.RDB_NOTSENT.Name = "RDB_NOTSENT"
        '
        'PNL_SENT
        '
        resources.ApplyResources(Me.PNL_SENT, "PNL_SENT")
        Me.PNL_SENT.Controls.Add(Me.TBX_OTHER)
        Me.PNL_SENT.Controls.Add(Me.RDB_SITA)
        Me.PNL_SENT.Controls.Add(Me.RDB_OTHER)
        Me.PNL_SENT.Controls.Add(Me.RDB_FAX)
        Me.PNL_SENT.Controls.Add(Me.RDB_MAIL)
        Me.PNL_SENT.Controls.Add(Me.LBL_VERSION)
        Me.PNL_SENT.Controls.Add(Me.NUD_VERSION)
        Me.PNL_SENT.Controls.Add(Me.LBL_NOTE)
        Me.PNL_SENT.Controls.Add(Me.TBX_NOTE)
        Me.PNL_SENT.Name = "PNL_SENT"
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
        'LBL_VERSION
        '
        resources.ApplyResources(Me.LBL_VERSION, "LBL_VERSION")
        Me.LBL_VERSION.Name = "LBL_VERSION"
        '
        'NUD_VERSION
        '
        resources.ApplyResources(Me.NUD_VERSION, "NUD_VERSION")
        Me.NUD_VERSION.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_VERSION.Name = "NUD_VERSION"
        Me.NUD_VERSION.ReadOnly = True
        Me.NUD_VERSION.Value = New Decimal(New Integer() {1, 0, 0, 0})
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
        'TBX_DETAILS
        '
        resources.ApplyResources(Me.TBX_DETAILS, "TBX_DETAILS")
        Me.TBX_DETAILS.Name = "TBX_DETAILS"
        Me.TBX_DETAILS.ReadOnly = True
        '
        'BTN_DETAILS
        '
        resources.ApplyResources(Me.BTN_DETAILS, "BTN_DETAILS")
        Me.BTN_DETAILS.Name = "BTN_DETAILS"
        '
        'CBX_PRINTER
        '
        Me.CBX_PRINTER.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_PRINTER, "CBX_PRINTER")
        Me.CBX_PRINTER.Name = "CBX_PRINTER"
        '
        'CHB_PRINT_PREVIEW
        '
        Me.CHB_PRINT_PREVIEW.Checked = True
        Me.CHB_PRINT_PREVIEW.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.CHB_PRINT_PREVIEW, "CHB_PRINT_PREVIEW")
        Me.CHB_PRINT_PREVIEW.Name = "CHB_PRINT_PREVIEW"
        '
        'LBL_PRINTER
        '
        resources.ApplyResources(Me.LBL_PRINTER, "LBL_PRINTER")
        Me.LBL_PRINTER.Name = "LBL_PRINTER"
        '
        'FRM_SelectReport
        '
        Me.AcceptButton = Me.BTN_OK
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.BTN_CANCEL
        Me.Controls.Add(Me.LBL_PRINTER)
        Me.Controls.Add(Me.CHB_PRINT_PREVIEW)
        Me.Controls.Add(Me.CBX_PRINTER)
        Me.Controls.Add(Me.BTN_DETAILS)
        Me.Controls.Add(Me.TBX_DETAILS)
        Me.Controls.Add(Me.PNL_SENTNOTSENT)
        Me.Controls.Add(Me.BTN_CANCEL)
        Me.Controls.Add(Me.BTN_OK)
        Me.Controls.Add(Me.CBX_REPORT)
        Me.Controls.Add(Me.LBL_REPORT)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_SelectReport"
        Me.PNL_SENTNOTSENT.ResumeLayout(False)
        Me.PNL_SENT.ResumeLayout(False)
        Me.PNL_SENT.PerformLayout()
        CType(Me.NUD_VERSION, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
