<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_webAccess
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_webAccess))
        Me.btn_Cancel = New System.Windows.Forms.Button
        Me.btn_ok = New System.Windows.Forms.Button
        Me.L = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.tbx_login = New System.Windows.Forms.TextBox
        Me.Bind = New System.Windows.Forms.BindingSource(Me.components)
        Me.tbx_password = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.chk_activated = New System.Windows.Forms.CheckBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.EP = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.Bind, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Cancel.Location = New System.Drawing.Point(293, 87)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.btn_Cancel.TabIndex = 0
        Me.btn_Cancel.Text = "Cancel"
        Me.btn_Cancel.UseVisualStyleBackColor = True
        '
        'btn_ok
        '
        Me.btn_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ok.Location = New System.Drawing.Point(212, 87)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(75, 23)
        Me.btn_ok.TabIndex = 1
        Me.btn_ok.Text = "Ok"
        Me.btn_ok.UseVisualStyleBackColor = True
        '
        'L
        '
        Me.L.AutoSize = True
        Me.L.Location = New System.Drawing.Point(68, 16)
        Me.L.Name = "L"
        Me.L.Size = New System.Drawing.Size(33, 13)
        Me.L.TabIndex = 2
        Me.L.Text = "Login"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(68, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Password"
        '
        'tbx_login
        '
        Me.tbx_login.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind, "Login", True))
        Me.tbx_login.Location = New System.Drawing.Point(146, 13)
        Me.tbx_login.Name = "tbx_login"
        Me.tbx_login.Size = New System.Drawing.Size(222, 20)
        Me.tbx_login.TabIndex = 4
        '
        'Bind
        '
        Me.Bind.DataSource = GetType(Global.TalvoVia.Third.CCustomer.CWebAccess)
        '
        'tbx_password
        '
        Me.tbx_password.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind, "Password", True))
        Me.tbx_password.Location = New System.Drawing.Point(146, 39)
        Me.tbx_password.Name = "tbx_password"
        Me.tbx_password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbx_password.Size = New System.Drawing.Size(222, 20)
        Me.tbx_password.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(68, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Activated"
        '
        'chk_activated
        '
        Me.chk_activated.AutoSize = True
        Me.chk_activated.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.Bind, "Activated", True))
        Me.chk_activated.Location = New System.Drawing.Point(146, 65)
        Me.chk_activated.Name = "chk_activated"
        Me.chk_activated.Size = New System.Drawing.Size(15, 14)
        Me.chk_activated.TabIndex = 7
        Me.chk_activated.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.wap_48
        Me.PictureBox1.Location = New System.Drawing.Point(13, 13)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'EP
        '
        Me.EP.ContainerControl = Me
        '
        'frm_webAccess
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(380, 122)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.chk_activated)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbx_password)
        Me.Controls.Add(Me.tbx_login)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.L)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.btn_Cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_webAccess"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Web access"
        CType(Me.Bind, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents btn_ok As System.Windows.Forms.Button
    Friend WithEvents L As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbx_login As System.Windows.Forms.TextBox
    Friend WithEvents tbx_password As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chk_activated As System.Windows.Forms.CheckBox
    Friend WithEvents Bind As System.Windows.Forms.BindingSource
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents EP As System.Windows.Forms.ErrorProvider
End Class
