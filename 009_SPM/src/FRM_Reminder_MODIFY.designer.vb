<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_REMINDER_MODIFY
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_REMINDER_MODIFY))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.CHB_OK = New System.Windows.Forms.CheckBox()
        Me.CHB_MODIFIY_RECALL_DATE = New System.Windows.Forms.CheckBox()
        Me.CHB_PARTIALLY_RECEIVED = New System.Windows.Forms.CheckBox()
        Me.CHB_PHISICALLY_RECEIVED = New System.Windows.Forms.CheckBox()
        Me.CHB_MODIFIY_AWB = New System.Windows.Forms.CheckBox()
        Me.CHB_MODIFIY_SENT_DATE = New System.Windows.Forms.CheckBox()
        Me.CHB_MODIFIY_COMMENT = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.DTP_RECALL_DATE = New System.Windows.Forms.DateTimePicker()
        Me.DTP_SEND_DATE = New System.Windows.Forms.DateTimePicker()
        Me.TBX_COMMENT = New System.Windows.Forms.TextBox()
        Me.TBX_AWB = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtp_physically = New System.Windows.Forms.DateTimePicker()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.SPM.My.Resources.Resources.bomb_48
        Me.PictureBox1.Location = New System.Drawing.Point(13, 13)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'CHB_OK
        '
        Me.CHB_OK.AutoSize = True
        Me.CHB_OK.Checked = True
        Me.CHB_OK.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.CHB_OK.Location = New System.Drawing.Point(20, 67)
        Me.CHB_OK.Name = "CHB_OK"
        Me.CHB_OK.Size = New System.Drawing.Size(41, 17)
        Me.CHB_OK.TabIndex = 1
        Me.CHB_OK.Text = "OK"
        Me.CHB_OK.UseVisualStyleBackColor = True
        '
        'CHB_MODIFIY_RECALL_DATE
        '
        Me.CHB_MODIFIY_RECALL_DATE.AutoSize = True
        Me.CHB_MODIFIY_RECALL_DATE.Location = New System.Drawing.Point(20, 90)
        Me.CHB_MODIFIY_RECALL_DATE.Name = "CHB_MODIFIY_RECALL_DATE"
        Me.CHB_MODIFIY_RECALL_DATE.Size = New System.Drawing.Size(80, 17)
        Me.CHB_MODIFIY_RECALL_DATE.TabIndex = 1
        Me.CHB_MODIFIY_RECALL_DATE.Text = "Recall date"
        Me.CHB_MODIFIY_RECALL_DATE.UseVisualStyleBackColor = True
        '
        'CHB_PARTIALLY_RECEIVED
        '
        Me.CHB_PARTIALLY_RECEIVED.AutoSize = True
        Me.CHB_PARTIALLY_RECEIVED.Checked = True
        Me.CHB_PARTIALLY_RECEIVED.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.CHB_PARTIALLY_RECEIVED.Location = New System.Drawing.Point(20, 113)
        Me.CHB_PARTIALLY_RECEIVED.Name = "CHB_PARTIALLY_RECEIVED"
        Me.CHB_PARTIALLY_RECEIVED.Size = New System.Drawing.Size(106, 17)
        Me.CHB_PARTIALLY_RECEIVED.TabIndex = 1
        Me.CHB_PARTIALLY_RECEIVED.Text = "Partially received"
        Me.CHB_PARTIALLY_RECEIVED.UseVisualStyleBackColor = True
        '
        'CHB_PHISICALLY_RECEIVED
        '
        Me.CHB_PHISICALLY_RECEIVED.AutoSize = True
        Me.CHB_PHISICALLY_RECEIVED.Checked = True
        Me.CHB_PHISICALLY_RECEIVED.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.CHB_PHISICALLY_RECEIVED.Location = New System.Drawing.Point(20, 136)
        Me.CHB_PHISICALLY_RECEIVED.Name = "CHB_PHISICALLY_RECEIVED"
        Me.CHB_PHISICALLY_RECEIVED.Size = New System.Drawing.Size(116, 17)
        Me.CHB_PHISICALLY_RECEIVED.TabIndex = 1
        Me.CHB_PHISICALLY_RECEIVED.Text = "Physically received"
        Me.CHB_PHISICALLY_RECEIVED.UseVisualStyleBackColor = True
        '
        'CHB_MODIFIY_AWB
        '
        Me.CHB_MODIFIY_AWB.AutoSize = True
        Me.CHB_MODIFIY_AWB.Location = New System.Drawing.Point(20, 159)
        Me.CHB_MODIFIY_AWB.Name = "CHB_MODIFIY_AWB"
        Me.CHB_MODIFIY_AWB.Size = New System.Drawing.Size(51, 17)
        Me.CHB_MODIFIY_AWB.TabIndex = 1
        Me.CHB_MODIFIY_AWB.Text = "AWB"
        Me.CHB_MODIFIY_AWB.UseVisualStyleBackColor = True
        '
        'CHB_MODIFIY_SENT_DATE
        '
        Me.CHB_MODIFIY_SENT_DATE.AutoSize = True
        Me.CHB_MODIFIY_SENT_DATE.Location = New System.Drawing.Point(20, 182)
        Me.CHB_MODIFIY_SENT_DATE.Name = "CHB_MODIFIY_SENT_DATE"
        Me.CHB_MODIFIY_SENT_DATE.Size = New System.Drawing.Size(123, 17)
        Me.CHB_MODIFIY_SENT_DATE.TabIndex = 1
        Me.CHB_MODIFIY_SENT_DATE.Text = "Scheduled ship date"
        Me.CHB_MODIFIY_SENT_DATE.UseVisualStyleBackColor = True
        '
        'CHB_MODIFIY_COMMENT
        '
        Me.CHB_MODIFIY_COMMENT.AutoSize = True
        Me.CHB_MODIFIY_COMMENT.Location = New System.Drawing.Point(20, 205)
        Me.CHB_MODIFIY_COMMENT.Name = "CHB_MODIFIY_COMMENT"
        Me.CHB_MODIFIY_COMMENT.Size = New System.Drawing.Size(70, 17)
        Me.CHB_MODIFIY_COMMENT.TabIndex = 1
        Me.CHB_MODIFIY_COMMENT.Text = "Comment"
        Me.CHB_MODIFIY_COMMENT.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(68, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(205, 48)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "To modify field tick the concerned check box and type data in the concerned field." & _
            ""
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.Location = New System.Drawing.Point(117, 347)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 3
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(198, 347)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 4
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'DTP_RECALL_DATE
        '
        Me.DTP_RECALL_DATE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_RECALL_DATE.Location = New System.Drawing.Point(148, 87)
        Me.DTP_RECALL_DATE.Name = "DTP_RECALL_DATE"
        Me.DTP_RECALL_DATE.Size = New System.Drawing.Size(124, 20)
        Me.DTP_RECALL_DATE.TabIndex = 5
        '
        'DTP_SEND_DATE
        '
        Me.DTP_SEND_DATE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_SEND_DATE.Location = New System.Drawing.Point(148, 179)
        Me.DTP_SEND_DATE.Name = "DTP_SEND_DATE"
        Me.DTP_SEND_DATE.Size = New System.Drawing.Size(124, 20)
        Me.DTP_SEND_DATE.TabIndex = 5
        '
        'TBX_COMMENT
        '
        Me.TBX_COMMENT.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TBX_COMMENT.Location = New System.Drawing.Point(20, 229)
        Me.TBX_COMMENT.Multiline = True
        Me.TBX_COMMENT.Name = "TBX_COMMENT"
        Me.TBX_COMMENT.Size = New System.Drawing.Size(253, 72)
        Me.TBX_COMMENT.TabIndex = 6
        '
        'TBX_AWB
        '
        Me.TBX_AWB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TBX_AWB.Location = New System.Drawing.Point(148, 153)
        Me.TBX_AWB.Name = "TBX_AWB"
        Me.TBX_AWB.Size = New System.Drawing.Size(125, 20)
        Me.TBX_AWB.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 304)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(229, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "*use [Shift]+[Enter] in place of [Enter] in the grid"
        '
        'dtp_physically
        '
        Me.dtp_physically.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_physically.Location = New System.Drawing.Point(148, 131)
        Me.dtp_physically.Name = "dtp_physically"
        Me.dtp_physically.Size = New System.Drawing.Size(124, 20)
        Me.dtp_physically.TabIndex = 8
        '
        'FRM_REMINDER_MODIFY
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(285, 382)
        Me.Controls.Add(Me.dtp_physically)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TBX_AWB)
        Me.Controls.Add(Me.TBX_COMMENT)
        Me.Controls.Add(Me.DTP_SEND_DATE)
        Me.Controls.Add(Me.DTP_RECALL_DATE)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CHB_MODIFIY_COMMENT)
        Me.Controls.Add(Me.CHB_MODIFIY_SENT_DATE)
        Me.Controls.Add(Me.CHB_MODIFIY_AWB)
        Me.Controls.Add(Me.CHB_PHISICALLY_RECEIVED)
        Me.Controls.Add(Me.CHB_PARTIALLY_RECEIVED)
        Me.Controls.Add(Me.CHB_MODIFIY_RECALL_DATE)
        Me.Controls.Add(Me.CHB_OK)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_REMINDER_MODIFY"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modify reminder"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CHB_OK As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_MODIFIY_RECALL_DATE As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_PARTIALLY_RECEIVED As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_PHISICALLY_RECEIVED As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_MODIFIY_AWB As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_MODIFIY_SENT_DATE As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_MODIFIY_COMMENT As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents DTP_RECALL_DATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_SEND_DATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents TBX_COMMENT As System.Windows.Forms.TextBox
    Friend WithEvents TBX_AWB As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtp_physically As System.Windows.Forms.DateTimePicker
End Class
