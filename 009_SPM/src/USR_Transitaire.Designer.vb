<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1726")> _
Partial Class USR_Transitaire
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(USR_Transitaire))
        Me.CBX_FORWARDING_AGENT_ACCOUNT = New System.Windows.Forms.ComboBox()
        Me.Bind_Transitaire = New System.Windows.Forms.BindingSource(Me.components)
        Me.CBX_FORWARDING_AGENT_NAME = New System.Windows.Forms.ComboBox()
        Me.TBX_FORWARDING_AGENT_STATE = New System.Windows.Forms.TextBox()
        Me.BTN_FORWARDING_AGENT_SITE = New System.Windows.Forms.Button()
        Me.TBX_FORWARDING_AGENT_ADDRESS_1 = New System.Windows.Forms.TextBox()
        Me.TBX_FORWARDING_AGENT_ZC = New System.Windows.Forms.TextBox()
        Me.TBX_FORWARDING_AGENT_CITY = New System.Windows.Forms.TextBox()
        Me.TBX_FORWARDING_AGENT_ADDRESS_2 = New System.Windows.Forms.TextBox()
        Me.TBX_FORWARDING_AGENT_ADDRESS_3 = New System.Windows.Forms.TextBox()
        Me.TBX_FORWARDING_AGENT_PHONE = New System.Windows.Forms.TextBox()
        Me.TBX_FORWARDING_AGENT_FAX = New System.Windows.Forms.TextBox()
        Me.TBX_FORWARDING_AGENT_MAIL = New System.Windows.Forms.TextBox()
        Me.TBX_FORWARDING_AGENT_SITE = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        CType(Me.Bind_Transitaire, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CBX_FORWARDING_AGENT_ACCOUNT
        '
        resources.ApplyResources(Me.CBX_FORWARDING_AGENT_ACCOUNT, "CBX_FORWARDING_AGENT_ACCOUNT")
        Me.CBX_FORWARDING_AGENT_ACCOUNT.Name = "CBX_FORWARDING_AGENT_ACCOUNT"
        '
        'Bind_Transitaire
        '
        Me.Bind_Transitaire.DataMember = "TBL_REP_INFOSTRANSITAIRECMDCLIENT"
        '
        'CBX_FORWARDING_AGENT_NAME
        '
        Me.CBX_FORWARDING_AGENT_NAME.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_FORWARDING_AGENT_NAME, "CBX_FORWARDING_AGENT_NAME")
        Me.CBX_FORWARDING_AGENT_NAME.Name = "CBX_FORWARDING_AGENT_NAME"
        '
        'TBX_FORWARDING_AGENT_STATE
        '
        Me.TBX_FORWARDING_AGENT_STATE.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Transitaire, "ETAT", True))
        resources.ApplyResources(Me.TBX_FORWARDING_AGENT_STATE, "TBX_FORWARDING_AGENT_STATE")
        Me.TBX_FORWARDING_AGENT_STATE.Name = "TBX_FORWARDING_AGENT_STATE"
        Me.TBX_FORWARDING_AGENT_STATE.ReadOnly = True
        '
        'BTN_FORWARDING_AGENT_SITE
        '
        resources.ApplyResources(Me.BTN_FORWARDING_AGENT_SITE, "BTN_FORWARDING_AGENT_SITE")
        Me.BTN_FORWARDING_AGENT_SITE.Name = "BTN_FORWARDING_AGENT_SITE"
        '
        'TBX_FORWARDING_AGENT_ADDRESS_1
        '
        Me.TBX_FORWARDING_AGENT_ADDRESS_1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Transitaire, "ADRESSE1", True))
        resources.ApplyResources(Me.TBX_FORWARDING_AGENT_ADDRESS_1, "TBX_FORWARDING_AGENT_ADDRESS_1")
        Me.TBX_FORWARDING_AGENT_ADDRESS_1.Name = "TBX_FORWARDING_AGENT_ADDRESS_1"
        Me.TBX_FORWARDING_AGENT_ADDRESS_1.ReadOnly = True
        '
        'TBX_FORWARDING_AGENT_ZC
        '
        Me.TBX_FORWARDING_AGENT_ZC.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Transitaire, "ZC", True))
        resources.ApplyResources(Me.TBX_FORWARDING_AGENT_ZC, "TBX_FORWARDING_AGENT_ZC")
        Me.TBX_FORWARDING_AGENT_ZC.Name = "TBX_FORWARDING_AGENT_ZC"
        Me.TBX_FORWARDING_AGENT_ZC.ReadOnly = True
        '
        'TBX_FORWARDING_AGENT_CITY
        '
        Me.TBX_FORWARDING_AGENT_CITY.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Transitaire, "VILLE", True))
        resources.ApplyResources(Me.TBX_FORWARDING_AGENT_CITY, "TBX_FORWARDING_AGENT_CITY")
        Me.TBX_FORWARDING_AGENT_CITY.Name = "TBX_FORWARDING_AGENT_CITY"
        Me.TBX_FORWARDING_AGENT_CITY.ReadOnly = True
        '
        'TBX_FORWARDING_AGENT_ADDRESS_2
        '
        Me.TBX_FORWARDING_AGENT_ADDRESS_2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Transitaire, "ADRESSE2", True))
        resources.ApplyResources(Me.TBX_FORWARDING_AGENT_ADDRESS_2, "TBX_FORWARDING_AGENT_ADDRESS_2")
        Me.TBX_FORWARDING_AGENT_ADDRESS_2.Name = "TBX_FORWARDING_AGENT_ADDRESS_2"
        Me.TBX_FORWARDING_AGENT_ADDRESS_2.ReadOnly = True
        '
        'TBX_FORWARDING_AGENT_ADDRESS_3
        '
        Me.TBX_FORWARDING_AGENT_ADDRESS_3.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Transitaire, "ADRESSE3", True))
        resources.ApplyResources(Me.TBX_FORWARDING_AGENT_ADDRESS_3, "TBX_FORWARDING_AGENT_ADDRESS_3")
        Me.TBX_FORWARDING_AGENT_ADDRESS_3.Name = "TBX_FORWARDING_AGENT_ADDRESS_3"
        Me.TBX_FORWARDING_AGENT_ADDRESS_3.ReadOnly = True
        '
        'TBX_FORWARDING_AGENT_PHONE
        '
        Me.TBX_FORWARDING_AGENT_PHONE.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Transitaire, "TEL", True))
        resources.ApplyResources(Me.TBX_FORWARDING_AGENT_PHONE, "TBX_FORWARDING_AGENT_PHONE")
        Me.TBX_FORWARDING_AGENT_PHONE.Name = "TBX_FORWARDING_AGENT_PHONE"
        Me.TBX_FORWARDING_AGENT_PHONE.ReadOnly = True
        '
        'TBX_FORWARDING_AGENT_FAX
        '
        Me.TBX_FORWARDING_AGENT_FAX.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Transitaire, "FAX", True))
        resources.ApplyResources(Me.TBX_FORWARDING_AGENT_FAX, "TBX_FORWARDING_AGENT_FAX")
        Me.TBX_FORWARDING_AGENT_FAX.Name = "TBX_FORWARDING_AGENT_FAX"
        Me.TBX_FORWARDING_AGENT_FAX.ReadOnly = True
        '
        'TBX_FORWARDING_AGENT_MAIL
        '
        Me.TBX_FORWARDING_AGENT_MAIL.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Transitaire, "MAIL", True))
        resources.ApplyResources(Me.TBX_FORWARDING_AGENT_MAIL, "TBX_FORWARDING_AGENT_MAIL")
        Me.TBX_FORWARDING_AGENT_MAIL.Name = "TBX_FORWARDING_AGENT_MAIL"
        Me.TBX_FORWARDING_AGENT_MAIL.ReadOnly = True
        '
        'TBX_FORWARDING_AGENT_SITE
        '
        Me.TBX_FORWARDING_AGENT_SITE.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Transitaire, "NOMSITE", True))
        resources.ApplyResources(Me.TBX_FORWARDING_AGENT_SITE, "TBX_FORWARDING_AGENT_SITE")
        Me.TBX_FORWARDING_AGENT_SITE.Name = "TBX_FORWARDING_AGENT_SITE"
        Me.TBX_FORWARDING_AGENT_SITE.ReadOnly = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'TextBox1
        '
        Me.TextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Transitaire, "PAYS", True))
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        '
        'USR_Transitaire
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CBX_FORWARDING_AGENT_ACCOUNT)
        Me.Controls.Add(Me.CBX_FORWARDING_AGENT_NAME)
        Me.Controls.Add(Me.TBX_FORWARDING_AGENT_STATE)
        Me.Controls.Add(Me.BTN_FORWARDING_AGENT_SITE)
        Me.Controls.Add(Me.TBX_FORWARDING_AGENT_ADDRESS_1)
        Me.Controls.Add(Me.TBX_FORWARDING_AGENT_ZC)
        Me.Controls.Add(Me.TBX_FORWARDING_AGENT_CITY)
        Me.Controls.Add(Me.TBX_FORWARDING_AGENT_ADDRESS_2)
        Me.Controls.Add(Me.TBX_FORWARDING_AGENT_ADDRESS_3)
        Me.Controls.Add(Me.TBX_FORWARDING_AGENT_PHONE)
        Me.Controls.Add(Me.TBX_FORWARDING_AGENT_FAX)
        Me.Controls.Add(Me.TBX_FORWARDING_AGENT_MAIL)
        Me.Controls.Add(Me.TBX_FORWARDING_AGENT_SITE)
        Me.Name = "USR_Transitaire"
        CType(Me.Bind_Transitaire, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CBX_FORWARDING_AGENT_ACCOUNT As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_FORWARDING_AGENT_NAME As System.Windows.Forms.ComboBox
    Friend WithEvents TBX_FORWARDING_AGENT_STATE As System.Windows.Forms.TextBox
    Friend WithEvents BTN_FORWARDING_AGENT_SITE As System.Windows.Forms.Button
    Friend WithEvents TBX_FORWARDING_AGENT_ADDRESS_1 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_FORWARDING_AGENT_ZC As System.Windows.Forms.TextBox
    Friend WithEvents TBX_FORWARDING_AGENT_CITY As System.Windows.Forms.TextBox
    Friend WithEvents TBX_FORWARDING_AGENT_ADDRESS_2 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_FORWARDING_AGENT_ADDRESS_3 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_FORWARDING_AGENT_PHONE As System.Windows.Forms.TextBox
    Friend WithEvents TBX_FORWARDING_AGENT_FAX As System.Windows.Forms.TextBox
    Friend WithEvents TBX_FORWARDING_AGENT_MAIL As System.Windows.Forms.TextBox
    Friend WithEvents TBX_FORWARDING_AGENT_SITE As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Bind_Transitaire As System.Windows.Forms.BindingSource
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

End Class
