<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_ABOUT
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

    Friend WithEvents LBL_VERSION As System.Windows.Forms.Label
    Friend WithEvents LBL_APPVERSION As System.Windows.Forms.Label
    Friend WithEvents LBL_CONTACT As System.Windows.Forms.Label
    Friend WithEvents LNK_APPCONTACT1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LBL_REGISTRATION As System.Windows.Forms.Label
    Friend WithEvents LBL_APPREGISTRATION As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_ABOUT))
        Me.LBL_VERSION = New System.Windows.Forms.Label
        Me.LBL_APPVERSION = New System.Windows.Forms.Label
        Me.LBL_CONTACT = New System.Windows.Forms.Label
        Me.LNK_APPCONTACT1 = New System.Windows.Forms.LinkLabel
        Me.LBL_REGISTRATION = New System.Windows.Forms.Label
        Me.LBL_APPREGISTRATION = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LBL_VERSION
        '
        Me.LBL_VERSION.BackColor = System.Drawing.Color.Transparent
        Me.LBL_VERSION.Location = New System.Drawing.Point(205, 142)
        Me.LBL_VERSION.Name = "LBL_VERSION"
        Me.LBL_VERSION.Size = New System.Drawing.Size(72, 16)
        Me.LBL_VERSION.TabIndex = 0
        Me.LBL_VERSION.Text = "Version :"
        Me.LBL_VERSION.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LBL_APPVERSION
        '
        Me.LBL_APPVERSION.BackColor = System.Drawing.Color.Transparent
        Me.LBL_APPVERSION.Location = New System.Drawing.Point(283, 142)
        Me.LBL_APPVERSION.Name = "LBL_APPVERSION"
        Me.LBL_APPVERSION.Size = New System.Drawing.Size(128, 16)
        Me.LBL_APPVERSION.TabIndex = 1
        Me.LBL_APPVERSION.Text = "Label1"
        Me.LBL_APPVERSION.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBL_CONTACT
        '
        Me.LBL_CONTACT.BackColor = System.Drawing.Color.Transparent
        Me.LBL_CONTACT.Location = New System.Drawing.Point(205, 166)
        Me.LBL_CONTACT.Name = "LBL_CONTACT"
        Me.LBL_CONTACT.Size = New System.Drawing.Size(72, 16)
        Me.LBL_CONTACT.TabIndex = 2
        Me.LBL_CONTACT.Text = "Contact :"
        Me.LBL_CONTACT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LNK_APPCONTACT1
        '
        Me.LNK_APPCONTACT1.BackColor = System.Drawing.Color.Transparent
        Me.LNK_APPCONTACT1.Location = New System.Drawing.Point(283, 166)
        Me.LNK_APPCONTACT1.Name = "LNK_APPCONTACT1"
        Me.LNK_APPCONTACT1.Size = New System.Drawing.Size(216, 16)
        Me.LNK_APPCONTACT1.TabIndex = 3
        Me.LNK_APPCONTACT1.TabStop = True
        Me.LNK_APPCONTACT1.Text = "support@vendor.example"
        Me.LNK_APPCONTACT1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBL_REGISTRATION
        '
        Me.LBL_REGISTRATION.BackColor = System.Drawing.Color.Transparent
        Me.LBL_REGISTRATION.Location = New System.Drawing.Point(205, 193)
        Me.LBL_REGISTRATION.Name = "LBL_REGISTRATION"
        Me.LBL_REGISTRATION.Size = New System.Drawing.Size(72, 16)
        Me.LBL_REGISTRATION.TabIndex = 5
        Me.LBL_REGISTRATION.Text = "Registration :"
        '
        'LBL_APPREGISTRATION
        '
        Me.LBL_APPREGISTRATION.BackColor = System.Drawing.Color.Transparent
        Me.LBL_APPREGISTRATION.Location = New System.Drawing.Point(283, 191)
        Me.LBL_APPREGISTRATION.Name = "LBL_APPREGISTRATION"
        Me.LBL_APPREGISTRATION.Size = New System.Drawing.Size(128, 16)
        Me.LBL_APPREGISTRATION.TabIndex = 6
        Me.LBL_APPREGISTRATION.Text = "Label1"
        Me.LBL_APPREGISTRATION.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(243, 102)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Copyright © DRADEREX 2010"
        '
        'FRM_ABOUT
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(504, 320)
        Me.ControlBox = False
        Me.Controls.Add(Me.LBL_APPREGISTRATION)
        Me.Controls.Add(Me.LBL_REGISTRATION)
        Me.Controls.Add(Me.LNK_APPCONTACT1)
        Me.Controls.Add(Me.LBL_CONTACT)
        Me.Controls.Add(Me.LBL_APPVERSION)
        Me.Controls.Add(Me.LBL_VERSION)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_ABOUT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Spar Parts Manager"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.ResumeLayout(False)

    End Sub

End Class
