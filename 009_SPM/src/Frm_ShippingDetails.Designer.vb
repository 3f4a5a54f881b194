<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ShippingDetails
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
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_ShippingDetails))
        Me.DTP_SHIPPED = New System.Windows.Forms.DateTimePicker
        Me.LBL_SHIPPEDDATE = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TBX_AWB = New System.Windows.Forms.TextBox
        Me.GB_AWB = New System.Windows.Forms.GroupBox
        Me.RBT_HANDDELIVERED = New System.Windows.Forms.RadioButton
        Me.RBT_COLLECTED = New System.Windows.Forms.RadioButton
        Me.RBT_SHIPPED = New System.Windows.Forms.RadioButton
        Me.CHB_AWB = New System.Windows.Forms.CheckBox
        Me.GB_EXPORTDOC = New System.Windows.Forms.GroupBox
        Me.DTP_CUSTOMSDATE = New System.Windows.Forms.DateTimePicker
        Me.LBL_CUSTOMSDATE = New System.Windows.Forms.Label
        Me.LBL_EXPORT = New System.Windows.Forms.Label
        Me.TBX_EXPORTDOC = New System.Windows.Forms.TextBox
        Me.CHB_EXPORTDOC = New System.Windows.Forms.CheckBox
        Me.BTN_OK = New System.Windows.Forms.Button
        Me.BTN_CANCEL = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.chk_GBreadyToShip = New System.Windows.Forms.CheckBox
        Me.gb_readyToShip = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtp_readyToShip = New System.Windows.Forms.DateTimePicker
        Me.GB_AWB.SuspendLayout()
        Me.GB_EXPORTDOC.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gb_readyToShip.SuspendLayout()
        Me.SuspendLayout()
        '
        'DTP_SHIPPED
        '
        Me.DTP_SHIPPED.AccessibleDescription = Nothing
        Me.DTP_SHIPPED.AccessibleName = Nothing
        resources.ApplyResources(Me.DTP_SHIPPED, "DTP_SHIPPED")
        Me.DTP_SHIPPED.BackgroundImage = Nothing
        Me.DTP_SHIPPED.CalendarFont = Nothing
        Me.DTP_SHIPPED.Font = Nothing
        Me.DTP_SHIPPED.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_SHIPPED.Name = "DTP_SHIPPED"
        Me.DTP_SHIPPED.ShowUpDown = True
        '
        'LBL_SHIPPEDDATE
        '
        Me.LBL_SHIPPEDDATE.AccessibleDescription = Nothing
        Me.LBL_SHIPPEDDATE.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_SHIPPEDDATE, "LBL_SHIPPEDDATE")
        Me.LBL_SHIPPEDDATE.Font = Nothing
        Me.LBL_SHIPPEDDATE.Name = "LBL_SHIPPEDDATE"
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Font = Nothing
        Me.Label1.Name = "Label1"
        '
        'TBX_AWB
        '
        Me.TBX_AWB.AccessibleDescription = Nothing
        Me.TBX_AWB.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_AWB, "TBX_AWB")
        Me.TBX_AWB.BackgroundImage = Nothing
        Me.TBX_AWB.Name = "TBX_AWB"
        '
        'GB_AWB
        '
        Me.GB_AWB.AccessibleDescription = Nothing
        Me.GB_AWB.AccessibleName = Nothing
        resources.ApplyResources(Me.GB_AWB, "GB_AWB")
        Me.GB_AWB.BackgroundImage = Nothing
        Me.GB_AWB.Controls.Add(Me.RBT_HANDDELIVERED)
        Me.GB_AWB.Controls.Add(Me.DTP_SHIPPED)
        Me.GB_AWB.Controls.Add(Me.LBL_SHIPPEDDATE)
        Me.GB_AWB.Controls.Add(Me.Label1)
        Me.GB_AWB.Controls.Add(Me.TBX_AWB)
        Me.GB_AWB.Controls.Add(Me.RBT_COLLECTED)
        Me.GB_AWB.Controls.Add(Me.RBT_SHIPPED)
        Me.GB_AWB.Font = Nothing
        Me.GB_AWB.Name = "GB_AWB"
        Me.GB_AWB.TabStop = False
        '
        'RBT_HANDDELIVERED
        '
        Me.RBT_HANDDELIVERED.AccessibleDescription = Nothing
        Me.RBT_HANDDELIVERED.AccessibleName = Nothing
        resources.ApplyResources(Me.RBT_HANDDELIVERED, "RBT_HANDDELIVERED")
        Me.RBT_HANDDELIVERED.BackgroundImage = Nothing
        Me.RBT_HANDDELIVERED.Font = Nothing
        Me.RBT_HANDDELIVERED.Name = "RBT_HANDDELIVERED"
        '
        'RBT_COLLECTED
        '
        Me.RBT_COLLECTED.AccessibleDescription = Nothing
        Me.RBT_COLLECTED.AccessibleName = Nothing
        resources.ApplyResources(Me.RBT_COLLECTED, "RBT_COLLECTED")
        Me.RBT_COLLECTED.BackgroundImage = Nothing
        Me.RBT_COLLECTED.Font = Nothing
        Me.RBT_COLLECTED.Name = "RBT_COLLECTED"
        '
        'RBT_SHIPPED
        '
        Me.RBT_SHIPPED.AccessibleDescription = Nothing
        Me.RBT_SHIPPED.AccessibleName = Nothing
        resources.ApplyResources(Me.RBT_SHIPPED, "RBT_SHIPPED")
        Me.RBT_SHIPPED.BackgroundImage = Nothing
        Me.RBT_SHIPPED.Font = Nothing
        Me.RBT_SHIPPED.Name = "RBT_SHIPPED"
        '
        'CHB_AWB
        '
        Me.CHB_AWB.AccessibleDescription = Nothing
        Me.CHB_AWB.AccessibleName = Nothing
        resources.ApplyResources(Me.CHB_AWB, "CHB_AWB")
        Me.CHB_AWB.BackgroundImage = Nothing
        Me.CHB_AWB.Font = Nothing
        Me.CHB_AWB.Name = "CHB_AWB"
        '
        'GB_EXPORTDOC
        '
        Me.GB_EXPORTDOC.AccessibleDescription = Nothing
        Me.GB_EXPORTDOC.AccessibleName = Nothing
        resources.ApplyResources(Me.GB_EXPORTDOC, "GB_EXPORTDOC")
        Me.GB_EXPORTDOC.BackgroundImage = Nothing
        Me.GB_EXPORTDOC.Controls.Add(Me.DTP_CUSTOMSDATE)
        Me.GB_EXPORTDOC.Controls.Add(Me.LBL_CUSTOMSDATE)
        Me.GB_EXPORTDOC.Controls.Add(Me.LBL_EXPORT)
        Me.GB_EXPORTDOC.Controls.Add(Me.TBX_EXPORTDOC)
        Me.GB_EXPORTDOC.Font = Nothing
        Me.GB_EXPORTDOC.Name = "GB_EXPORTDOC"
        Me.GB_EXPORTDOC.TabStop = False
        '
        'DTP_CUSTOMSDATE
        '
        Me.DTP_CUSTOMSDATE.AccessibleDescription = Nothing
        Me.DTP_CUSTOMSDATE.AccessibleName = Nothing
        resources.ApplyResources(Me.DTP_CUSTOMSDATE, "DTP_CUSTOMSDATE")
        Me.DTP_CUSTOMSDATE.BackgroundImage = Nothing
        Me.DTP_CUSTOMSDATE.CalendarFont = Nothing
        Me.DTP_CUSTOMSDATE.Font = Nothing
        Me.DTP_CUSTOMSDATE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_CUSTOMSDATE.Name = "DTP_CUSTOMSDATE"
        Me.DTP_CUSTOMSDATE.ShowUpDown = True
        '
        'LBL_CUSTOMSDATE
        '
        Me.LBL_CUSTOMSDATE.AccessibleDescription = Nothing
        Me.LBL_CUSTOMSDATE.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_CUSTOMSDATE, "LBL_CUSTOMSDATE")
        Me.LBL_CUSTOMSDATE.Font = Nothing
        Me.LBL_CUSTOMSDATE.Name = "LBL_CUSTOMSDATE"
        '
        'LBL_EXPORT
        '
        Me.LBL_EXPORT.AccessibleDescription = Nothing
        Me.LBL_EXPORT.AccessibleName = Nothing
        resources.ApplyResources(Me.LBL_EXPORT, "LBL_EXPORT")
        Me.LBL_EXPORT.Font = Nothing
        Me.LBL_EXPORT.Name = "LBL_EXPORT"
        '
        'TBX_EXPORTDOC
        '
        Me.TBX_EXPORTDOC.AccessibleDescription = Nothing
        Me.TBX_EXPORTDOC.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_EXPORTDOC, "TBX_EXPORTDOC")
        Me.TBX_EXPORTDOC.BackgroundImage = Nothing
        Me.TBX_EXPORTDOC.Name = "TBX_EXPORTDOC"
        '
        'CHB_EXPORTDOC
        '
        Me.CHB_EXPORTDOC.AccessibleDescription = Nothing
        Me.CHB_EXPORTDOC.AccessibleName = Nothing
        resources.ApplyResources(Me.CHB_EXPORTDOC, "CHB_EXPORTDOC")
        Me.CHB_EXPORTDOC.BackgroundImage = Nothing
        Me.CHB_EXPORTDOC.Font = Nothing
        Me.CHB_EXPORTDOC.Name = "CHB_EXPORTDOC"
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
        'PictureBox1
        '
        Me.PictureBox1.AccessibleDescription = Nothing
        Me.PictureBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.BackgroundImage = Nothing
        Me.PictureBox1.Font = Nothing
        Me.PictureBox1.ImageLocation = Nothing
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'chk_GBreadyToShip
        '
        Me.chk_GBreadyToShip.AccessibleDescription = Nothing
        Me.chk_GBreadyToShip.AccessibleName = Nothing
        resources.ApplyResources(Me.chk_GBreadyToShip, "chk_GBreadyToShip")
        Me.chk_GBreadyToShip.BackgroundImage = Nothing
        Me.chk_GBreadyToShip.Font = Nothing
        Me.chk_GBreadyToShip.Name = "chk_GBreadyToShip"
        Me.chk_GBreadyToShip.UseVisualStyleBackColor = True
        '
        'gb_readyToShip
        '
        Me.gb_readyToShip.AccessibleDescription = Nothing
        Me.gb_readyToShip.AccessibleName = Nothing
        resources.ApplyResources(Me.gb_readyToShip, "gb_readyToShip")
        Me.gb_readyToShip.BackgroundImage = Nothing
        Me.gb_readyToShip.Controls.Add(Me.Label2)
        Me.gb_readyToShip.Controls.Add(Me.dtp_readyToShip)
        Me.gb_readyToShip.Font = Nothing
        Me.gb_readyToShip.Name = "gb_readyToShip"
        Me.gb_readyToShip.TabStop = False
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Font = Nothing
        Me.Label2.Name = "Label2"
        '
        'dtp_readyToShip
        '
        Me.dtp_readyToShip.AccessibleDescription = Nothing
        Me.dtp_readyToShip.AccessibleName = Nothing
        resources.ApplyResources(Me.dtp_readyToShip, "dtp_readyToShip")
        Me.dtp_readyToShip.BackgroundImage = Nothing
        Me.dtp_readyToShip.CalendarFont = Nothing
        Me.dtp_readyToShip.Font = Nothing
        Me.dtp_readyToShip.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_readyToShip.Name = "dtp_readyToShip"
        Me.dtp_readyToShip.ShowUpDown = True
        '
        'Frm_ShippingDetails
        '
        Me.AcceptButton = Me.BTN_OK
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackgroundImage = Nothing
        Me.CancelButton = Me.BTN_CANCEL
        Me.Controls.Add(Me.gb_readyToShip)
        Me.Controls.Add(Me.chk_GBreadyToShip)
        Me.Controls.Add(Me.GB_AWB)
        Me.Controls.Add(Me.CHB_AWB)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.CHB_EXPORTDOC)
        Me.Controls.Add(Me.GB_EXPORTDOC)
        Me.Controls.Add(Me.BTN_OK)
        Me.Controls.Add(Me.BTN_CANCEL)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_ShippingDetails"
        Me.GB_AWB.ResumeLayout(False)
        Me.GB_AWB.PerformLayout()
        Me.GB_EXPORTDOC.ResumeLayout(False)
        Me.GB_EXPORTDOC.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gb_readyToShip.ResumeLayout(False)
        Me.gb_readyToShip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DTP_SHIPPED As System.Windows.Forms.DateTimePicker
    Friend WithEvents LBL_SHIPPEDDATE As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TBX_AWB As System.Windows.Forms.TextBox
    Friend WithEvents CHB_AWB As System.Windows.Forms.CheckBox
    Friend WithEvents GB_AWB As System.Windows.Forms.GroupBox
    Friend WithEvents GB_EXPORTDOC As System.Windows.Forms.GroupBox
    Friend WithEvents DTP_CUSTOMSDATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents LBL_CUSTOMSDATE As System.Windows.Forms.Label
    Friend WithEvents LBL_EXPORT As System.Windows.Forms.Label
    Friend WithEvents TBX_EXPORTDOC As System.Windows.Forms.TextBox
    Friend WithEvents CHB_EXPORTDOC As System.Windows.Forms.CheckBox
    Friend WithEvents BTN_OK As System.Windows.Forms.Button
    Friend WithEvents BTN_CANCEL As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents RBT_HANDDELIVERED As System.Windows.Forms.RadioButton
    Friend WithEvents RBT_COLLECTED As System.Windows.Forms.RadioButton
    Friend WithEvents chk_GBreadyToShip As System.Windows.Forms.CheckBox
    Friend WithEvents gb_readyToShip As System.Windows.Forms.GroupBox
    Friend WithEvents dtp_readyToShip As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RBT_SHIPPED As System.Windows.Forms.RadioButton
End Class
