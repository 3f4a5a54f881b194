<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_EXCHRATEDATE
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
    Friend WithEvents BTN_OK As System.Windows.Forms.Button
    Friend WithEvents BTN_CANCEL As System.Windows.Forms.Button
    Friend WithEvents DTP_RATEDATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents CHB_APPLYTOALLLINES As System.Windows.Forms.CheckBox
    Friend WithEvents LBL_RATEDATE As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_EXCHRATEDATE))
        Me.BTN_OK = New System.Windows.Forms.Button
        Me.BTN_CANCEL = New System.Windows.Forms.Button
        Me.DTP_RATEDATE = New System.Windows.Forms.DateTimePicker
        Me.CHB_APPLYTOALLLINES = New System.Windows.Forms.CheckBox
        Me.LBL_RATEDATE = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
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
        'DTP_RATEDATE
        '
        Me.DTP_RATEDATE.AccessibleDescription = Nothing
        Me.DTP_RATEDATE.AccessibleName = Nothing
        resources.ApplyResources(Me.DTP_RATEDATE, "DTP_RATEDATE")
        Me.DTP_RATEDATE.BackgroundImage = Nothing
        Me.DTP_RATEDATE.CalendarFont = Nothing
        Me.DTP_RATEDATE.Font = Nothing
        Me.DTP_RATEDATE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_RATEDATE.Name = "DTP_RATEDATE"
        '
        'CHB_APPLYTOALLLINES
        '
        Me.CHB_APPLYTOALLLINES.AccessibleDescription = Nothing
        Me.CHB_APPLYTOALLLINES.AccessibleName = Nothing
        resources.ApplyResources(Me.CHB_APPLYTOALLLINES, "CHB_APPLYTOALLLINES")
        Me.CHB_APPLYTOALLLINES.BackgroundImage = Nothing
        Me.CHB_APPLYTOALLLINES.Font = Nothing
        Me.CHB_APPLYTOALLLINES.Name = "CHB_APPLYTOALLLINES"
        Me.CHB_APPLYTOALLLINES.UseVisualStyleBackColor = False
        '
        'LBL_RATEDATE
        '
        Me.LBL_RATEDATE.AccessibleDescription = Nothing
        Me.LBL_RATEDATE.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_RATEDATE, "LBL_RATEDATE")
        Me.LBL_RATEDATE.Font = Nothing
        Me.LBL_RATEDATE.Name = "LBL_RATEDATE"
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleDescription = Nothing
        Me.PictureBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.BackgroundImage = Nothing
        Me.PictureBox1.Font = Nothing
        Me.PictureBox1.Image = My.Resources.Resources.coinstack_48
        Me.PictureBox1.ImageLocation = Nothing
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.AccessibleDescription = Nothing
        Me.Panel1.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackgroundImage = Nothing
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.LBL_RATEDATE)
        Me.Panel1.Controls.Add(Me.DTP_RATEDATE)
        Me.Panel1.Controls.Add(Me.CHB_APPLYTOALLLINES)
        Me.Panel1.Font = Nothing
        Me.Panel1.Name = "Panel1"
        '
        'FRM_EXCHRATEDATE
        '
        Me.AcceptButton = Me.BTN_OK
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackgroundImage = Nothing
        Me.CancelButton = Me.BTN_CANCEL
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.BTN_OK)
        Me.Controls.Add(Me.BTN_CANCEL)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_EXCHRATEDATE"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
