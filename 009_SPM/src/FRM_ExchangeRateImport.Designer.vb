<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_ExchangeRateImport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_ExchangeRateImport))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CheckBoxUpdateOnOff = New System.Windows.Forms.CheckBox()
        Me.RadioButtonImport1day = New System.Windows.Forms.RadioButton()
        Me.RadioButtonImport90days = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbx_LastUpdateDate = New System.Windows.Forms.TextBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonRefresh = New System.Windows.Forms.Button()
        Me.ButtonDelete = New System.Windows.Forms.Button()
        Me.dttime = New System.Windows.Forms.DateTimePicker()
        Me.rb_week = New System.Windows.Forms.RadioButton()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Image = My.Resources.Resources.ecblogo_new_EN_4c
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(266, 134)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 152)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(266, 56)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Manual import"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(185, 19)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 0
        Me.Button3.Text = "Since 1999"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(95, 19)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "Last 90 days"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(6, 19)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Daily "
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CheckBoxUpdateOnOff
        '
        Me.CheckBoxUpdateOnOff.AutoSize = True
        Me.CheckBoxUpdateOnOff.Location = New System.Drawing.Point(12, 214)
        Me.CheckBoxUpdateOnOff.Name = "CheckBoxUpdateOnOff"
        Me.CheckBoxUpdateOnOff.Size = New System.Drawing.Size(210, 17)
        Me.CheckBoxUpdateOnOff.TabIndex = 2
        Me.CheckBoxUpdateOnOff.Text = "Activate the automatic daily update at :"
        Me.CheckBoxUpdateOnOff.UseVisualStyleBackColor = True
        '
        'RadioButtonImport1day
        '
        Me.RadioButtonImport1day.AutoSize = True
        Me.RadioButtonImport1day.Location = New System.Drawing.Point(18, 238)
        Me.RadioButtonImport1day.Name = "RadioButtonImport1day"
        Me.RadioButtonImport1day.Size = New System.Drawing.Size(201, 17)
        Me.RadioButtonImport1day.TabIndex = 4
        Me.RadioButtonImport1day.TabStop = True
        Me.RadioButtonImport1day.Text = "Import the daily exchange rate values"
        Me.RadioButtonImport1day.UseVisualStyleBackColor = True
        '
        'RadioButtonImport90days
        '
        Me.RadioButtonImport90days.AutoSize = True
        Me.RadioButtonImport90days.Location = New System.Drawing.Point(18, 284)
        Me.RadioButtonImport90days.Name = "RadioButtonImport90days"
        Me.RadioButtonImport90days.Size = New System.Drawing.Size(236, 17)
        Me.RadioButtonImport90days.TabIndex = 4
        Me.RadioButtonImport90days.TabStop = True
        Me.RadioButtonImport90days.Text = "Import the last 90 days exchange rate values"
        Me.RadioButtonImport90days.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 320)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Last update date :"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LinkLabel1)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 354)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(266, 131)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "IMPORTANT NOTE"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(142, 106)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(97, 13)
        Me.LinkLabel1.TabIndex = 8
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "http://www.ecb.int"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 106)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(126, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "For more information visit "
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(250, 86)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'tbx_LastUpdateDate
        '
        Me.tbx_LastUpdateDate.Enabled = False
        Me.tbx_LastUpdateDate.Location = New System.Drawing.Point(122, 317)
        Me.tbx_LastUpdateDate.Name = "tbx_LastUpdateDate"
        Me.tbx_LastUpdateDate.Size = New System.Drawing.Size(104, 20)
        Me.tbx_LastUpdateDate.TabIndex = 7
        '
        'ButtonOK
        '
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.Location = New System.Drawing.Point(122, 495)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 8
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(203, 495)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 9
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonRefresh
        '
        Me.ButtonRefresh.Image = My.Resources.Resources.Refresh_small
        Me.ButtonRefresh.Location = New System.Drawing.Point(232, 315)
        Me.ButtonRefresh.Name = "ButtonRefresh"
        Me.ButtonRefresh.Size = New System.Drawing.Size(22, 22)
        Me.ButtonRefresh.TabIndex = 10
        Me.ButtonRefresh.UseVisualStyleBackColor = True
        '
        'ButtonDelete
        '
        Me.ButtonDelete.Image = My.Resources.Resources.arrow_redo
        Me.ButtonDelete.Location = New System.Drawing.Point(256, 315)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(22, 22)
        Me.ButtonDelete.TabIndex = 13
        Me.ButtonDelete.UseVisualStyleBackColor = True
        '
        'dttime
        '
        Me.dttime.CustomFormat = "HH:mm"
        Me.dttime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dttime.Location = New System.Drawing.Point(218, 212)
        Me.dttime.Name = "dttime"
        Me.dttime.ShowUpDown = True
        Me.dttime.Size = New System.Drawing.Size(60, 20)
        Me.dttime.TabIndex = 14
        '
        'rb_week
        '
        Me.rb_week.AutoSize = True
        Me.rb_week.Location = New System.Drawing.Point(18, 261)
        Me.rb_week.Name = "rb_week"
        Me.rb_week.Size = New System.Drawing.Size(230, 17)
        Me.rb_week.TabIndex = 15
        Me.rb_week.TabStop = True
        Me.rb_week.Text = "Import the last 7 days exchange rate values"
        Me.rb_week.UseVisualStyleBackColor = True
        '
        'FRM_ExchangeRateImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(290, 530)
        Me.Controls.Add(Me.rb_week)
        Me.Controls.Add(Me.dttime)
        Me.Controls.Add(Me.ButtonDelete)
        Me.Controls.Add(Me.ButtonRefresh)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.tbx_LastUpdateDate)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RadioButtonImport90days)
        Me.Controls.Add(Me.RadioButtonImport1day)
        Me.Controls.Add(Me.CheckBoxUpdateOnOff)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_ExchangeRateImport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ECB exchange rates import"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents CheckBoxUpdateOnOff As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButtonImport1day As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonImport90days As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbx_LastUpdateDate As System.Windows.Forms.TextBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonRefresh As System.Windows.Forms.Button
    Friend WithEvents ButtonDelete As System.Windows.Forms.Button
    Friend WithEvents dttime As System.Windows.Forms.DateTimePicker
    Friend WithEvents rb_week As System.Windows.Forms.RadioButton
End Class
