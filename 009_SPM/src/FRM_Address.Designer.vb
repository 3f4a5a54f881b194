<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_Address
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_Address))
        Me.CBX_COUNTRY = New System.Windows.Forms.ComboBox
        Me.LBL_ADDRESS = New System.Windows.Forms.Label
        Me.LBL_ZC = New System.Windows.Forms.Label
        Me.LBL_CITY = New System.Windows.Forms.Label
        Me.LBL_COUNTRY = New System.Windows.Forms.Label
        Me.TBX_ADDRESS_1 = New System.Windows.Forms.TextBox
        Me.TBX_ZC = New System.Windows.Forms.TextBox
        Me.TBX_CITY = New System.Windows.Forms.TextBox
        Me.TBX_ADDRESS_2 = New System.Windows.Forms.TextBox
        Me.TBX_ADDRESS_3 = New System.Windows.Forms.TextBox
        Me.TBX_PHONE = New System.Windows.Forms.TextBox
        Me.TBX_FAX = New System.Windows.Forms.TextBox
        Me.TBX_MAIL = New System.Windows.Forms.TextBox
        Me.LBL_PHONE = New System.Windows.Forms.Label
        Me.LBL_FAX = New System.Windows.Forms.Label
        Me.LBL_MAIL = New System.Windows.Forms.Label
        Me.LBL_NAME = New System.Windows.Forms.Label
        Me.TBX_NAME = New System.Windows.Forms.TextBox
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.LBL_TIERS = New System.Windows.Forms.Label
        Me.PCT_MAIL = New System.Windows.Forms.PictureBox
        Me.LBL_STATE = New System.Windows.Forms.Label
        Me.TBX_STATE = New System.Windows.Forms.TextBox
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCT_MAIL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CBX_COUNTRY
        '
        Me.CBX_COUNTRY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_COUNTRY, "CBX_COUNTRY")
        Me.CBX_COUNTRY.Name = "CBX_COUNTRY"
        '
        'LBL_ADDRESS
        '
        resources.ApplyResources(Me.LBL_ADDRESS, "LBL_ADDRESS")
        Me.LBL_ADDRESS.Name = "LBL_ADDRESS"
        '
        'LBL_ZC
        '
        resources.ApplyResources(Me.LBL_ZC, "LBL_ZC")
        Me.LBL_ZC.Name = "LBL_ZC"
        '
        'LBL_CITY
        '
        resources.ApplyResources(Me.LBL_CITY, "LBL_CITY")
        Me.LBL_CITY.Name = "LBL_CITY"
        '
        'LBL_COUNTRY
        '
        resources.ApplyResources(Me.LBL_COUNTRY, "LBL_COUNTRY")
        Me.LBL_COUNTRY.Name = "LBL_COUNTRY"
        '
        'TBX_ADDRESS_1
        '
        resources.ApplyResources(Me.TBX_ADDRESS_1, "TBX_ADDRESS_1")
        Me.TBX_ADDRESS_1.Name = "TBX_ADDRESS_1"
        '
        'TBX_ZC
        '
        resources.ApplyResources(Me.TBX_ZC, "TBX_ZC")
        Me.TBX_ZC.Name = "TBX_ZC"
        '
        'TBX_CITY
        '
        resources.ApplyResources(Me.TBX_CITY, "TBX_CITY")
        Me.TBX_CITY.Name = "TBX_CITY"
        '
        'TBX_ADDRESS_2
        '
        resources.ApplyResources(Me.TBX_ADDRESS_2, "TBX_ADDRESS_2")
        Me.TBX_ADDRESS_2.Name = "TBX_ADDRESS_2"
        '
        'TBX_ADDRESS_3
        '
        resources.ApplyResources(Me.TBX_ADDRESS_3, "TBX_ADDRESS_3")
        Me.TBX_ADDRESS_3.Name = "TBX_ADDRESS_3"
        '
        'TBX_PHONE
        '
        resources.ApplyResources(Me.TBX_PHONE, "TBX_PHONE")
        Me.TBX_PHONE.Name = "TBX_PHONE"
        '
        'TBX_FAX
        '
        resources.ApplyResources(Me.TBX_FAX, "TBX_FAX")
        Me.TBX_FAX.Name = "TBX_FAX"
        '
        'TBX_MAIL
        '
        resources.ApplyResources(Me.TBX_MAIL, "TBX_MAIL")
        Me.TBX_MAIL.Name = "TBX_MAIL"
        '
        'LBL_PHONE
        '
        resources.ApplyResources(Me.LBL_PHONE, "LBL_PHONE")
        Me.LBL_PHONE.Name = "LBL_PHONE"
        '
        'LBL_FAX
        '
        resources.ApplyResources(Me.LBL_FAX, "LBL_FAX")
        Me.LBL_FAX.Name = "LBL_FAX"
        '
        'LBL_MAIL
        '
        resources.ApplyResources(Me.LBL_MAIL, "LBL_MAIL")
        Me.LBL_MAIL.Name = "LBL_MAIL"
        '
        'LBL_NAME
        '
        resources.ApplyResources(Me.LBL_NAME, "LBL_NAME")
        Me.LBL_NAME.Name = "LBL_NAME"
        '
        'TBX_NAME
        '
        Me.TBX_NAME.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.TBX_NAME, "TBX_NAME")
        Me.TBX_NAME.Name = "TBX_NAME"
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        resources.ApplyResources(Me.ErrorProvider, "ErrorProvider")
        '
        'LBL_TIERS
        '
        resources.ApplyResources(Me.LBL_TIERS, "LBL_TIERS")
        Me.LBL_TIERS.Name = "LBL_TIERS"
        '
        'PCT_MAIL
        '
        Me.PCT_MAIL.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PCT_MAIL, "PCT_MAIL")
        Me.PCT_MAIL.Name = "PCT_MAIL"
        Me.PCT_MAIL.TabStop = False
        Me.PCT_MAIL.Tag = "Mail"
        '
        'LBL_STATE
        '
        resources.ApplyResources(Me.LBL_STATE, "LBL_STATE")
        Me.LBL_STATE.Name = "LBL_STATE"
        '
        'TBX_STATE
        '
        resources.ApplyResources(Me.TBX_STATE, "TBX_STATE")
        Me.TBX_STATE.Name = "TBX_STATE"
        '
        'FRM_Address
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.LBL_STATE)
        Me.Controls.Add(Me.TBX_STATE)
        Me.Controls.Add(Me.PCT_MAIL)
        Me.Controls.Add(Me.CBX_COUNTRY)
        Me.Controls.Add(Me.LBL_ADDRESS)
        Me.Controls.Add(Me.LBL_ZC)
        Me.Controls.Add(Me.LBL_CITY)
        Me.Controls.Add(Me.LBL_COUNTRY)
        Me.Controls.Add(Me.TBX_ADDRESS_1)
        Me.Controls.Add(Me.TBX_ZC)
        Me.Controls.Add(Me.TBX_CITY)
        Me.Controls.Add(Me.TBX_ADDRESS_2)
        Me.Controls.Add(Me.TBX_ADDRESS_3)
        Me.Controls.Add(Me.TBX_PHONE)
        Me.Controls.Add(Me.TBX_FAX)
        Me.Controls.Add(Me.TBX_MAIL)
        Me.Controls.Add(Me.TBX_NAME)
        Me.Controls.Add(Me.LBL_PHONE)
        Me.Controls.Add(Me.LBL_FAX)
        Me.Controls.Add(Me.LBL_MAIL)
        Me.Controls.Add(Me.LBL_NAME)
        Me.Controls.Add(Me.LBL_TIERS)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_Address"
        Me.ShowInTaskbar = False
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCT_MAIL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CBX_COUNTRY As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_ADDRESS As System.Windows.Forms.Label
    Friend WithEvents LBL_ZC As System.Windows.Forms.Label
    Friend WithEvents LBL_CITY As System.Windows.Forms.Label
    Friend WithEvents LBL_COUNTRY As System.Windows.Forms.Label
    Friend WithEvents TBX_ADDRESS_1 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_ZC As System.Windows.Forms.TextBox
    Friend WithEvents TBX_CITY As System.Windows.Forms.TextBox
    Friend WithEvents TBX_ADDRESS_2 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_ADDRESS_3 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_PHONE As System.Windows.Forms.TextBox
    Friend WithEvents TBX_FAX As System.Windows.Forms.TextBox
    Friend WithEvents TBX_MAIL As System.Windows.Forms.TextBox
    Friend WithEvents LBL_PHONE As System.Windows.Forms.Label
    Friend WithEvents LBL_FAX As System.Windows.Forms.Label
    Friend WithEvents LBL_MAIL As System.Windows.Forms.Label
    Friend WithEvents LBL_NAME As System.Windows.Forms.Label
    Friend WithEvents TBX_NAME As System.Windows.Forms.TextBox
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents LBL_TIERS As System.Windows.Forms.Label
    Friend WithEvents PCT_MAIL As System.Windows.Forms.PictureBox
    Friend WithEvents LBL_STATE As System.Windows.Forms.Label
    Friend WithEvents TBX_STATE As System.Windows.Forms.TextBox
End Class
