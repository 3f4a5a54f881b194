<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_serverUnreachable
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_serverUnreachable))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btn_start = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lbl_etatserver = New System.Windows.Forms.Label
        Me.pb = New System.Windows.Forms.PictureBox
        Me.Picture_OK = New System.Windows.Forms.PictureBox
        Me.btn_close = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lbl_unableping = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        CType(Me.pb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(72, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(233, 31)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Spare Parts Manager has detected a network problem and cannot access the server :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(207, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Please contact your network administrator."
        '
        'btn_start
        '
        Me.btn_start.Location = New System.Drawing.Point(6, 36)
        Me.btn_start.Name = "btn_start"
        Me.btn_start.Size = New System.Drawing.Size(75, 23)
        Me.btn_start.TabIndex = 3
        Me.btn_start.Text = "Start"
        Me.btn_start.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbl_etatserver)
        Me.GroupBox1.Controls.Add(Me.pb)
        Me.GroupBox1.Controls.Add(Me.btn_start)
        Me.GroupBox1.Controls.Add(Me.Picture_OK)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 166)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(290, 89)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Network test"
        '
        'lbl_etatserver
        '
        Me.lbl_etatserver.AutoSize = True
        Me.lbl_etatserver.Location = New System.Drawing.Point(87, 41)
        Me.lbl_etatserver.Name = "lbl_etatserver"
        Me.lbl_etatserver.Size = New System.Drawing.Size(77, 13)
        Me.lbl_etatserver.TabIndex = 9
        Me.lbl_etatserver.Text = "No connection"
        '
        'pb
        '
        Me.pb.Image = CType(resources.GetObject("pb.Image"), System.Drawing.Image)
        Me.pb.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pb.Location = New System.Drawing.Point(237, 31)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(32, 32)
        Me.pb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pb.TabIndex = 8
        Me.pb.TabStop = False
        '
        'Picture_OK
        '
        Me.Picture_OK.Image = Global.SPM.My.Resources.Resources.ok_48
        Me.Picture_OK.Location = New System.Drawing.Point(225, 23)
        Me.Picture_OK.Name = "Picture_OK"
        Me.Picture_OK.Size = New System.Drawing.Size(48, 48)
        Me.Picture_OK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Picture_OK.TabIndex = 10
        Me.Picture_OK.TabStop = False
        Me.Picture_OK.Visible = False
        '
        'btn_close
        '
        Me.btn_close.Location = New System.Drawing.Point(230, 267)
        Me.btn_close.Name = "btn_close"
        Me.btn_close.Size = New System.Drawing.Size(75, 23)
        Me.btn_close.TabIndex = 10
        Me.btn_close.Text = "Close"
        Me.btn_close.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.SPM.My.Resources.Resources.internet_close_48
        Me.PictureBox1.Location = New System.Drawing.Point(15, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'lbl_unableping
        '
        Me.lbl_unableping.AutoSize = True
        Me.lbl_unableping.Location = New System.Drawing.Point(72, 49)
        Me.lbl_unableping.Name = "lbl_unableping"
        Me.lbl_unableping.Size = New System.Drawing.Size(129, 13)
        Me.lbl_unableping.TabIndex = 12
        Me.lbl_unableping.Text = "Unable to ping [SERVER]"
        '
        'frm_serverUnreachable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(317, 299)
        Me.Controls.Add(Me.lbl_unableping)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btn_close)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_serverUnreachable"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Information"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.pb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture_OK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btn_start As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents pb As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_etatserver As System.Windows.Forms.Label
    Friend WithEvents btn_close As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_unableping As System.Windows.Forms.Label
    Friend WithEvents Picture_OK As System.Windows.Forms.PictureBox
End Class
