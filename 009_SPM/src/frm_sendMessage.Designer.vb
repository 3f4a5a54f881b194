<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_sendMessage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_sendMessage))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbx_message = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rb_User = New System.Windows.Forms.RadioButton()
        Me.rb_group = New System.Windows.Forms.RadioButton()
        Me.btn_send = New System.Windows.Forms.Button()
        Me.btn_close = New System.Windows.Forms.Button()
        Me.rb_all = New System.Windows.Forms.RadioButton()
        Me.grid_Users = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grid_groups = New System.Windows.Forms.DataGridView()
        Me.chk_activeonly = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.grid_Users, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_groups, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe Script", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.Label1.Location = New System.Drawing.Point(69, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(353, 40)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Send message to SPM user"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbx_message
        '
        Me.tbx_message.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tbx_message.Location = New System.Drawing.Point(12, 262)
        Me.tbx_message.Multiline = True
        Me.tbx_message.Name = "tbx_message"
        Me.tbx_message.Size = New System.Drawing.Size(499, 156)
        Me.tbx_message.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 246)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Message"
        '
        'rb_User
        '
        Me.rb_User.AutoSize = True
        Me.rb_User.Checked = True
        Me.rb_User.Location = New System.Drawing.Point(12, 66)
        Me.rb_User.Name = "rb_User"
        Me.rb_User.Size = New System.Drawing.Size(85, 17)
        Me.rb_User.TabIndex = 4
        Me.rb_User.TabStop = True
        Me.rb_User.Text = "Send to user"
        Me.rb_User.UseVisualStyleBackColor = True
        '
        'rb_group
        '
        Me.rb_group.AutoSize = True
        Me.rb_group.Location = New System.Drawing.Point(123, 66)
        Me.rb_group.Name = "rb_group"
        Me.rb_group.Size = New System.Drawing.Size(92, 17)
        Me.rb_group.TabIndex = 6
        Me.rb_group.Text = "Send to group"
        Me.rb_group.UseVisualStyleBackColor = True
        '
        'btn_send
        '
        Me.btn_send.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_send.Location = New System.Drawing.Point(355, 424)
        Me.btn_send.Name = "btn_send"
        Me.btn_send.Size = New System.Drawing.Size(75, 23)
        Me.btn_send.TabIndex = 7
        Me.btn_send.Text = "Send"
        Me.btn_send.UseVisualStyleBackColor = True
        '
        'btn_close
        '
        Me.btn_close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_close.Location = New System.Drawing.Point(436, 424)
        Me.btn_close.Name = "btn_close"
        Me.btn_close.Size = New System.Drawing.Size(75, 23)
        Me.btn_close.TabIndex = 8
        Me.btn_close.Text = "Close"
        Me.btn_close.UseVisualStyleBackColor = True
        '
        'rb_all
        '
        Me.rb_all.AutoSize = True
        Me.rb_all.Location = New System.Drawing.Point(238, 66)
        Me.rb_all.Name = "rb_all"
        Me.rb_all.Size = New System.Drawing.Size(75, 17)
        Me.rb_all.TabIndex = 9
        Me.rb_all.TabStop = True
        Me.rb_all.Text = "Send to all"
        Me.rb_all.UseVisualStyleBackColor = True
        '
        'grid_Users
        '
        Me.grid_Users.AllowUserToAddRows = False
        Me.grid_Users.AllowUserToDeleteRows = False
        Me.grid_Users.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_Users.Location = New System.Drawing.Point(12, 89)
        Me.grid_Users.Name = "grid_Users"
        Me.grid_Users.Size = New System.Drawing.Size(499, 145)
        Me.grid_Users.TabIndex = 10
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.HeaderText = "checked"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Width = 70
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "id"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 70
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.HeaderText = "nom"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'grid_groups
        '
        Me.grid_groups.AllowUserToAddRows = False
        Me.grid_groups.AllowUserToDeleteRows = False
        Me.grid_groups.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_groups.Location = New System.Drawing.Point(12, 89)
        Me.grid_groups.Name = "grid_groups"
        Me.grid_groups.Size = New System.Drawing.Size(499, 145)
        Me.grid_groups.TabIndex = 11
        Me.grid_groups.Visible = False
        '
        'chk_activeonly
        '
        Me.chk_activeonly.AutoSize = True
        Me.chk_activeonly.Checked = True
        Me.chk_activeonly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_activeonly.Location = New System.Drawing.Point(342, 67)
        Me.chk_activeonly.Name = "chk_activeonly"
        Me.chk_activeonly.Size = New System.Drawing.Size(105, 17)
        Me.chk_activeonly.TabIndex = 12
        Me.chk_activeonly.Text = "only active users"
        Me.chk_activeonly.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.accounting_mail_48
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        '
        'frm_sendMessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(526, 450)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.chk_activeonly)
        Me.Controls.Add(Me.grid_groups)
        Me.Controls.Add(Me.grid_Users)
        Me.Controls.Add(Me.rb_all)
        Me.Controls.Add(Me.btn_close)
        Me.Controls.Add(Me.btn_send)
        Me.Controls.Add(Me.rb_group)
        Me.Controls.Add(Me.rb_User)
        Me.Controls.Add(Me.tbx_message)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_sendMessage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Send message"
        CType(Me.grid_Users, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_groups, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbx_message As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rb_User As System.Windows.Forms.RadioButton
    Friend WithEvents rb_group As System.Windows.Forms.RadioButton
    Friend WithEvents btn_send As System.Windows.Forms.Button
    Friend WithEvents btn_close As System.Windows.Forms.Button
    Friend WithEvents rb_all As System.Windows.Forms.RadioButton
    Friend WithEvents grid_Users As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grid_groups As System.Windows.Forms.DataGridView
    Friend WithEvents chk_activeonly As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
