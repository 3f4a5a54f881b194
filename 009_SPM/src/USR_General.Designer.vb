<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class USR_General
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(USR_General))
        Me.GPB_GENERAL = New System.Windows.Forms.GroupBox()
        Me.TextBoxTiers1 = New SPM_Core.CacheTools.Tiers.TextBoxTiers()
        Me.PCB_INTERSITE = New System.Windows.Forms.PictureBox()
        Me.TBX_TRAY = New System.Windows.Forms.TextBox()
        Me.BTN_TRAY = New System.Windows.Forms.Button()
        Me.LBL_TRAY = New System.Windows.Forms.Label()
        Me.DTP_RECEIPT = New System.Windows.Forms.DateTimePicker()
        Me.LBL_RECEIPT = New System.Windows.Forms.Label()
        Me.TBX_NUMBER = New System.Windows.Forms.TextBox()
        Me.BTN_NUMBER = New System.Windows.Forms.Button()
        Me.LBL_NUMBER = New System.Windows.Forms.Label()
        Me.LBL_CUSTOMER = New System.Windows.Forms.Label()
        Me.CBX_SITE = New System.Windows.Forms.ComboBox()
        Me.Bind_Site = New System.Windows.Forms.BindingSource(Me.components)
        Me.LBL_SITE = New System.Windows.Forms.Label()
        Me.DTP_DATE = New System.Windows.Forms.DateTimePicker()
        Me.LBL_DATE = New System.Windows.Forms.Label()
        Me.LBL_PRIORITYLEVEL = New System.Windows.Forms.Label()
        Me.CBX_PRIORITYLEVEL = New System.Windows.Forms.ComboBox()
        Me.Bind_PriorityLevel = New System.Windows.Forms.BindingSource(Me.components)
        Me.TBX_CUSTOMER_REF = New System.Windows.Forms.TextBox()
        Me.TBX_USER = New System.Windows.Forms.TextBox()
        Me.LBL_USER = New System.Windows.Forms.Label()
        Me.CBX_CURRENCY = New System.Windows.Forms.ComboBox()
        Me.Bind_Devises = New System.Windows.Forms.BindingSource(Me.components)
        Me.LBL_CURRENCY = New System.Windows.Forms.Label()
        Me.LBL_CUSTOMER_REF = New System.Windows.Forms.Label()
        Me.GPB_GENERAL.SuspendLayout()
        CType(Me.PCB_INTERSITE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_Site, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_PriorityLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_Devises, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GPB_GENERAL
        '
        Me.GPB_GENERAL.Controls.Add(Me.TextBoxTiers1)
        Me.GPB_GENERAL.Controls.Add(Me.PCB_INTERSITE)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_TRAY)
        Me.GPB_GENERAL.Controls.Add(Me.BTN_TRAY)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_TRAY)
        Me.GPB_GENERAL.Controls.Add(Me.DTP_RECEIPT)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_RECEIPT)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_NUMBER)
        Me.GPB_GENERAL.Controls.Add(Me.BTN_NUMBER)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_NUMBER)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_CUSTOMER)
        Me.GPB_GENERAL.Controls.Add(Me.CBX_SITE)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_SITE)
        Me.GPB_GENERAL.Controls.Add(Me.DTP_DATE)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_DATE)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_PRIORITYLEVEL)
        Me.GPB_GENERAL.Controls.Add(Me.CBX_PRIORITYLEVEL)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_CUSTOMER_REF)
        Me.GPB_GENERAL.Controls.Add(Me.TBX_USER)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_USER)
        Me.GPB_GENERAL.Controls.Add(Me.CBX_CURRENCY)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_CURRENCY)
        Me.GPB_GENERAL.Controls.Add(Me.LBL_CUSTOMER_REF)
        resources.ApplyResources(Me.GPB_GENERAL, "GPB_GENERAL")
        Me.GPB_GENERAL.Name = "GPB_GENERAL"
        Me.GPB_GENERAL.TabStop = False
        '
        'TextBoxTiers1
        '
        resources.ApplyResources(Me.TextBoxTiers1, "TextBoxTiers1")
        Me.TextBoxTiers1.Name = "TextBoxTiers1"
        Me.TextBoxTiers1.TypeDeTiers = TalvoVia.RSCache.typeCacheTiers.Clients
        '
        'PCB_INTERSITE
        '
        resources.ApplyResources(Me.PCB_INTERSITE, "PCB_INTERSITE")
        Me.PCB_INTERSITE.Name = "PCB_INTERSITE"
        Me.PCB_INTERSITE.TabStop = False
        '
        'TBX_TRAY
        '
        resources.ApplyResources(Me.TBX_TRAY, "TBX_TRAY")
        Me.TBX_TRAY.Name = "TBX_TRAY"
        Me.TBX_TRAY.ReadOnly = True
        '
        'BTN_TRAY
        '
        resources.ApplyResources(Me.BTN_TRAY, "BTN_TRAY")
        Me.BTN_TRAY.Name = "BTN_TRAY"
        '
        'LBL_TRAY
        '
        resources.ApplyResources(Me.LBL_TRAY, "LBL_TRAY")
        Me.LBL_TRAY.Name = "LBL_TRAY"
        '
        'DTP_RECEIPT
        '
        resources.ApplyResources(Me.DTP_RECEIPT, "DTP_RECEIPT")
        Me.DTP_RECEIPT.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_RECEIPT.Name = "DTP_RECEIPT"
        '
        'LBL_RECEIPT
        '
        resources.ApplyResources(Me.LBL_RECEIPT, "LBL_RECEIPT")
        Me.LBL_RECEIPT.Name = "LBL_RECEIPT"
        '
        'TBX_NUMBER
        '
        Me.TBX_NUMBER.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.TBX_NUMBER, "TBX_NUMBER")
        Me.TBX_NUMBER.Name = "TBX_NUMBER"
        Me.TBX_NUMBER.ReadOnly = True
        '
        'BTN_NUMBER
        '
        resources.ApplyResources(Me.BTN_NUMBER, "BTN_NUMBER")
        Me.BTN_NUMBER.Name = "BTN_NUMBER"
        '
        'LBL_NUMBER
        '
        resources.ApplyResources(Me.LBL_NUMBER, "LBL_NUMBER")
        Me.LBL_NUMBER.Name = "LBL_NUMBER"
        '
        'LBL_CUSTOMER
        '
        resources.ApplyResources(Me.LBL_CUSTOMER, "LBL_CUSTOMER")
        Me.LBL_CUSTOMER.Name = "LBL_CUSTOMER"
        '
        'CBX_SITE
        '
        Me.CBX_SITE.DataSource = Me.Bind_Site
        Me.CBX_SITE.DisplayMember = "NOM"
        Me.CBX_SITE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_SITE, "CBX_SITE")
        Me.CBX_SITE.Name = "CBX_SITE"
        Me.CBX_SITE.ValueMember = "IDTIERS"
        '
        'Bind_Site
        '
        Me.Bind_Site.DataMember = "TBL_Sites"
        '
        'LBL_SITE
        '
        resources.ApplyResources(Me.LBL_SITE, "LBL_SITE")
        Me.LBL_SITE.Name = "LBL_SITE"
        '
        'DTP_DATE
        '
        resources.ApplyResources(Me.DTP_DATE, "DTP_DATE")
        Me.DTP_DATE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_DATE.Name = "DTP_DATE"
        '
        'LBL_DATE
        '
        resources.ApplyResources(Me.LBL_DATE, "LBL_DATE")
        Me.LBL_DATE.Name = "LBL_DATE"
        '
        'LBL_PRIORITYLEVEL
        '
        resources.ApplyResources(Me.LBL_PRIORITYLEVEL, "LBL_PRIORITYLEVEL")
        Me.LBL_PRIORITYLEVEL.Name = "LBL_PRIORITYLEVEL"
        '
        'CBX_PRIORITYLEVEL
        '
        Me.CBX_PRIORITYLEVEL.DataSource = Me.Bind_PriorityLevel
        Me.CBX_PRIORITYLEVEL.DisplayMember = "libelle"
        Me.CBX_PRIORITYLEVEL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_PRIORITYLEVEL, "CBX_PRIORITYLEVEL")
        Me.CBX_PRIORITYLEVEL.Name = "CBX_PRIORITYLEVEL"
        Me.CBX_PRIORITYLEVEL.ValueMember = "id"
        '
        'Bind_PriorityLevel
        '
        Me.Bind_PriorityLevel.DataMember = "PriorityLevels"
        '
        'TBX_CUSTOMER_REF
        '
        Me.TBX_CUSTOMER_REF.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.TBX_CUSTOMER_REF, "TBX_CUSTOMER_REF")
        Me.TBX_CUSTOMER_REF.Name = "TBX_CUSTOMER_REF"
        '
        'TBX_USER
        '
        resources.ApplyResources(Me.TBX_USER, "TBX_USER")
        Me.TBX_USER.Name = "TBX_USER"
        Me.TBX_USER.ReadOnly = True
        '
        'LBL_USER
        '
        resources.ApplyResources(Me.LBL_USER, "LBL_USER")
        Me.LBL_USER.Name = "LBL_USER"
        '
        'CBX_CURRENCY
        '
        Me.CBX_CURRENCY.DataSource = Me.Bind_Devises
        Me.CBX_CURRENCY.DisplayMember = "libelle"
        Me.CBX_CURRENCY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_CURRENCY, "CBX_CURRENCY")
        Me.CBX_CURRENCY.Name = "CBX_CURRENCY"
        Me.CBX_CURRENCY.ValueMember = "id"
        '
        'Bind_Devises
        '
        Me.Bind_Devises.DataMember = "Devises"
        '
        'LBL_CURRENCY
        '
        resources.ApplyResources(Me.LBL_CURRENCY, "LBL_CURRENCY")
        Me.LBL_CURRENCY.Name = "LBL_CURRENCY"
        '
        'LBL_CUSTOMER_REF
        '
        resources.ApplyResources(Me.LBL_CUSTOMER_REF, "LBL_CUSTOMER_REF")
        Me.LBL_CUSTOMER_REF.Name = "LBL_CUSTOMER_REF"
        '
        'USR_General
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GPB_GENERAL)
        Me.Name = "USR_General"
        Me.GPB_GENERAL.ResumeLayout(False)
        Me.GPB_GENERAL.PerformLayout()
        CType(Me.PCB_INTERSITE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_Site, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_PriorityLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_Devises, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GPB_GENERAL As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxTiers1 As SPM_Core.CacheTools.Tiers.TextBoxTiers
    Friend WithEvents PCB_INTERSITE As System.Windows.Forms.PictureBox
    Friend WithEvents TBX_TRAY As System.Windows.Forms.TextBox
    Friend WithEvents BTN_TRAY As System.Windows.Forms.Button
    Friend WithEvents LBL_TRAY As System.Windows.Forms.Label
    Friend WithEvents DTP_RECEIPT As System.Windows.Forms.DateTimePicker
    Friend WithEvents LBL_RECEIPT As System.Windows.Forms.Label
    Friend WithEvents TBX_NUMBER As System.Windows.Forms.TextBox
    Friend WithEvents BTN_NUMBER As System.Windows.Forms.Button
    Friend WithEvents LBL_NUMBER As System.Windows.Forms.Label
    Friend WithEvents LBL_CUSTOMER As System.Windows.Forms.Label
    Friend WithEvents CBX_SITE As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_SITE As System.Windows.Forms.Label
    Friend WithEvents DTP_DATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents LBL_DATE As System.Windows.Forms.Label
    Friend WithEvents LBL_PRIORITYLEVEL As System.Windows.Forms.Label
    Friend WithEvents CBX_PRIORITYLEVEL As System.Windows.Forms.ComboBox
    Friend WithEvents TBX_CUSTOMER_REF As System.Windows.Forms.TextBox
    Friend WithEvents LBL_CUSTOMER_REF As System.Windows.Forms.Label
    Friend WithEvents TBX_USER As System.Windows.Forms.TextBox
    Friend WithEvents LBL_USER As System.Windows.Forms.Label
    Friend WithEvents CBX_CURRENCY As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_CURRENCY As System.Windows.Forms.Label
    Friend WithEvents Bind_Site As BindingSource
    Friend WithEvents Bind_Devises As BindingSource
    Friend WithEvents Bind_PriorityLevel As BindingSource
End Class
