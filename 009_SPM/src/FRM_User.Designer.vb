<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_User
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
  Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
  'Requise par le Concepteur Windows Form
  Private components As System.ComponentModel.IContainer

  'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
  'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
  'Ne la modifiez pas à l'aide de l'éditeur de code.
  Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
  Friend WithEvents TAB_User As System.Windows.Forms.TabPage
  Friend WithEvents TAB_OPTIONS As System.Windows.Forms.TabPage
  Friend WithEvents TAB_SITE As System.Windows.Forms.TabPage
  Friend WithEvents FPS_SITES As FarPoint.Win.Spread.FpSpread
  Friend WithEvents FPS_SITES_Sheet1 As FarPoint.Win.Spread.SheetView
  Friend WithEvents TBX_LASTNAME As System.Windows.Forms.TextBox
  Friend WithEvents TBX_FIRSTNAME As System.Windows.Forms.TextBox
  Friend WithEvents LBL_LASTNAME As System.Windows.Forms.Label
  Friend WithEvents LBL_FIRSTNAME As System.Windows.Forms.Label
  Friend WithEvents CHB_PERSONNALDATA As System.Windows.Forms.CheckBox
  Friend WithEvents CHB_EXCHANGERATE As System.Windows.Forms.CheckBox
  Friend WithEvents TAB_ACCOUNT As System.Windows.Forms.TabPage
  Friend WithEvents CBX_GROUP As System.Windows.Forms.ComboBox
  Friend WithEvents TBX_LOGIN As System.Windows.Forms.TextBox
  Friend WithEvents TBX_PASSWORD As System.Windows.Forms.TextBox
  Friend WithEvents TBX_CONFIRM As System.Windows.Forms.TextBox
  Friend WithEvents LBL_LOGIN As System.Windows.Forms.Label
  Friend WithEvents LBL_PASSWORD As System.Windows.Forms.Label
  Friend WithEvents LBL_CONFIRM As System.Windows.Forms.Label
  Friend WithEvents LBL_GROUP As System.Windows.Forms.Label
  Friend WithEvents CHB_DISABLE As System.Windows.Forms.CheckBox
  Friend WithEvents TBX_EMAIL As System.Windows.Forms.TextBox
  Friend WithEvents LBL_EMAIL As System.Windows.Forms.Label
  Friend WithEvents CHB_SALESPERSON As System.Windows.Forms.CheckBox
  Friend WithEvents TBX_COMMISSION As System.Windows.Forms.TextBox
  Friend WithEvents LBL_COMMISSION As System.Windows.Forms.Label
  Friend WithEvents LBL_PERCENT As System.Windows.Forms.Label

  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_User))
    Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
    Me.TabControl1 = New System.Windows.Forms.TabControl()
    Me.TAB_User = New System.Windows.Forms.TabPage()
    Me.TBX_EMAIL = New System.Windows.Forms.TextBox()
    Me.LBL_EMAIL = New System.Windows.Forms.Label()
    Me.TBX_LASTNAME = New System.Windows.Forms.TextBox()
    Me.TBX_FIRSTNAME = New System.Windows.Forms.TextBox()
    Me.LBL_LASTNAME = New System.Windows.Forms.Label()
    Me.LBL_FIRSTNAME = New System.Windows.Forms.Label()
    Me.TAB_ACCOUNT = New System.Windows.Forms.TabPage()
    Me.CHB_DISABLE = New System.Windows.Forms.CheckBox()
    Me.CBX_GROUP = New System.Windows.Forms.ComboBox()
    Me.TBX_LOGIN = New System.Windows.Forms.TextBox()
    Me.TBX_PASSWORD = New System.Windows.Forms.TextBox()
    Me.TBX_CONFIRM = New System.Windows.Forms.TextBox()
    Me.LBL_LOGIN = New System.Windows.Forms.Label()
    Me.LBL_PASSWORD = New System.Windows.Forms.Label()
    Me.LBL_CONFIRM = New System.Windows.Forms.Label()
    Me.LBL_GROUP = New System.Windows.Forms.Label()
    Me.TAB_SITE = New System.Windows.Forms.TabPage()
    Me.FPS_SITES = New FarPoint.Win.Spread.FpSpread()
    Me.FPS_SITES_Sheet1 = New FarPoint.Win.Spread.SheetView()
    Me.TAB_OPTIONS = New System.Windows.Forms.TabPage()
    Me.LBL_PERCENT = New System.Windows.Forms.Label()
    Me.LBL_COMMISSION = New System.Windows.Forms.Label()
    Me.TBX_COMMISSION = New System.Windows.Forms.TextBox()
    Me.CHB_SALESPERSON = New System.Windows.Forms.CheckBox()
    Me.CHB_EXCHANGERATE = New System.Windows.Forms.CheckBox()
    Me.CHB_PERSONNALDATA = New System.Windows.Forms.CheckBox()
    CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.TabControl1.SuspendLayout()
    Me.TAB_User.SuspendLayout()
    Me.TAB_ACCOUNT.SuspendLayout()
    Me.TAB_SITE.SuspendLayout()
    CType(Me.FPS_SITES, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.FPS_SITES_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.TAB_OPTIONS.SuspendLayout()
    Me.SuspendLayout()
    '
    'ErrorProvider
    '
    Me.ErrorProvider.ContainerControl = Me
    resources.ApplyResources(Me.ErrorProvider, "ErrorProvider")
    '
    'TabControl1
    '
    Me.TabControl1.Controls.Add(Me.TAB_User)
    Me.TabControl1.Controls.Add(Me.TAB_ACCOUNT)
    Me.TabControl1.Controls.Add(Me.TAB_SITE)
    Me.TabControl1.Controls.Add(Me.TAB_OPTIONS)
    resources.ApplyResources(Me.TabControl1, "TabControl1")
    Me.TabControl1.Name = "TabControl1"
    Me.TabControl1.SelectedIndex = 0
    Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
    '
    'TAB_User
    '
    Me.TAB_User.Controls.Add(Me.TBX_EMAIL)
    Me.TAB_User.Controls.Add(Me.LBL_EMAIL)
    Me.TAB_User.Controls.Add(Me.TBX_LASTNAME)
    Me.TAB_User.Controls.Add(Me.TBX_FIRSTNAME)
    Me.TAB_User.Controls.Add(Me.LBL_LASTNAME)
    Me.TAB_User.Controls.Add(Me.LBL_FIRSTNAME)
    resources.ApplyResources(Me.TAB_User, "TAB_User")
    Me.TAB_User.Name = "TAB_User"
    '
    'TBX_EMAIL
    '
    resources.ApplyResources(Me.TBX_EMAIL, "TBX_EMAIL")
    Me.TBX_EMAIL.Name = "TBX_EMAIL"
    '
    'LBL_EMAIL
    '
    resources.ApplyResources(Me.LBL_EMAIL, "LBL_EMAIL")
    Me.LBL_EMAIL.Name = "LBL_EMAIL"
    '
    'TBX_LASTNAME
    '
    resources.ApplyResources(Me.TBX_LASTNAME, "TBX_LASTNAME")
    Me.TBX_LASTNAME.BackColor = System.Drawing.Color.AliceBlue
    Me.TBX_LASTNAME.Name = "TBX_LASTNAME"
    '
    'TBX_FIRSTNAME
    '
    resources.ApplyResources(Me.TBX_FIRSTNAME, "TBX_FIRSTNAME")
    Me.TBX_FIRSTNAME.BackColor = System.Drawing.Color.AliceBlue
    Me.TBX_FIRSTNAME.Name = "TBX_FIRSTNAME"
    '
    'LBL_LASTNAME
    '
    resources.ApplyResources(Me.LBL_LASTNAME, "LBL_LASTNAME")
    Me.LBL_LASTNAME.Name = "LBL_LASTNAME"
    '
    'LBL_FIRSTNAME
    '
    resources.ApplyResources(Me.LBL_FIRSTNAME, "LBL_FIRSTNAME")
    Me.LBL_FIRSTNAME.Name = "LBL_FIRSTNAME"
    '
    'TAB_ACCOUNT
    '
    Me.TAB_ACCOUNT.Controls.Add(Me.CHB_DISABLE)
    Me.TAB_ACCOUNT.Controls.Add(Me.CBX_GROUP)
    Me.TAB_ACCOUNT.Controls.Add(Me.TBX_LOGIN)
    Me.TAB_ACCOUNT.Controls.Add(Me.TBX_PASSWORD)
    Me.TAB_ACCOUNT.Controls.Add(Me.TBX_CONFIRM)
    Me.TAB_ACCOUNT.Controls.Add(Me.LBL_LOGIN)
    Me.TAB_ACCOUNT.Controls.Add(Me.LBL_PASSWORD)
    Me.TAB_ACCOUNT.Controls.Add(Me.LBL_CONFIRM)
    Me.TAB_ACCOUNT.Controls.Add(Me.LBL_GROUP)
    resources.ApplyResources(Me.TAB_ACCOUNT, "TAB_ACCOUNT")
    Me.TAB_ACCOUNT.Name = "TAB_ACCOUNT"
    '
    'CHB_DISABLE
    '
    resources.ApplyResources(Me.CHB_DISABLE, "CHB_DISABLE")
    Me.CHB_DISABLE.Name = "CHB_DISABLE"
    '
    'CBX_GROUP
    '
    resources.ApplyResources(Me.CBX_GROUP, "CBX_GROUP")
    Me.CBX_GROUP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CBX_GROUP.Name = "CBX_GROUP"
    '
    'TBX_LOGIN
    '
    resources.ApplyResources(Me.TBX_LOGIN, "TBX_LOGIN")
    Me.TBX_LOGIN.BackColor = System.Drawing.Color.AliceBlue
    Me.TBX_LOGIN.Name = "TBX_LOGIN"
    '
    'TBX_PASSWORD
    '
    resources.ApplyResources(Me.TBX_PASSWORD, "TBX_PASSWORD")
    Me.TBX_PASSWORD.BackColor = System.Drawing.Color.AliceBlue
    Me.TBX_PASSWORD.Name = "TBX_PASSWORD"
    '
    'TBX_CONFIRM
    '
    resources.ApplyResources(Me.TBX_CONFIRM, "TBX_CONFIRM")
    Me.TBX_CONFIRM.BackColor = System.Drawing.Color.AliceBlue
    Me.TBX_CONFIRM.Name = "TBX_CONFIRM"
    '
    'LBL_LOGIN
    '
    resources.ApplyResources(Me.LBL_LOGIN, "LBL_LOGIN")
    Me.LBL_LOGIN.Name = "LBL_LOGIN"
    '
    'LBL_PASSWORD
    '
    resources.ApplyResources(Me.LBL_PASSWORD, "LBL_PASSWORD")
    Me.LBL_PASSWORD.Name = "LBL_PASSWORD"
    '
    'LBL_CONFIRM
    '
    resources.ApplyResources(Me.LBL_CONFIRM, "LBL_CONFIRM")
    Me.LBL_CONFIRM.Name = "LBL_CONFIRM"
    '
    'LBL_GROUP
    '
    resources.ApplyResources(Me.LBL_GROUP, "LBL_GROUP")
    Me.LBL_GROUP.Name = "LBL_GROUP"
    '
    'TAB_SITE
    '
    Me.TAB_SITE.Controls.Add(Me.FPS_SITES)
    resources.ApplyResources(Me.TAB_SITE, "TAB_SITE")
    Me.TAB_SITE.Name = "TAB_SITE"
    '
    'FPS_SITES
    '
    Me.FPS_SITES.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.FPS_SITES.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
    resources.ApplyResources(Me.FPS_SITES, "FPS_SITES")
    Me.FPS_SITES.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
    Me.FPS_SITES.Name = "FPS_SITES"
    Me.FPS_SITES.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
    Me.FPS_SITES.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_SITES_Sheet1})
    TipAppearance1.BackColor = System.Drawing.SystemColors.Info
    TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
    Me.FPS_SITES.TextTipAppearance = TipAppearance1
    Me.FPS_SITES.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
    '
    'FPS_SITES_Sheet1
    '
    Me.FPS_SITES_Sheet1.Reset()
    Me.FPS_SITES_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
    Me.FPS_SITES_Sheet1.SheetName = "Sheet1"
    Me.FPS_SITES_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
    '
    'TAB_OPTIONS
    '
    Me.TAB_OPTIONS.Controls.Add(Me.LBL_PERCENT)
    Me.TAB_OPTIONS.Controls.Add(Me.LBL_COMMISSION)
    Me.TAB_OPTIONS.Controls.Add(Me.TBX_COMMISSION)
    Me.TAB_OPTIONS.Controls.Add(Me.CHB_SALESPERSON)
    Me.TAB_OPTIONS.Controls.Add(Me.CHB_EXCHANGERATE)
    Me.TAB_OPTIONS.Controls.Add(Me.CHB_PERSONNALDATA)
    resources.ApplyResources(Me.TAB_OPTIONS, "TAB_OPTIONS")
    Me.TAB_OPTIONS.Name = "TAB_OPTIONS"
    '
    'LBL_PERCENT
    '
    resources.ApplyResources(Me.LBL_PERCENT, "LBL_PERCENT")
    Me.LBL_PERCENT.Name = "LBL_PERCENT"
    '
    'LBL_COMMISSION
    '
    resources.ApplyResources(Me.LBL_COMMISSION, "LBL_COMMISSION")
    Me.LBL_COMMISSION.Name = "LBL_COMMISSION"
    '
    'TBX_COMMISSION
    '
    resources.ApplyResources(Me.TBX_COMMISSION, "TBX_COMMISSION")
    Me.TBX_COMMISSION.Name = "TBX_COMMISSION"
    '
    'CHB_SALESPERSON
    '
    resources.ApplyResources(Me.CHB_SALESPERSON, "CHB_SALESPERSON")
    Me.CHB_SALESPERSON.Name = "CHB_SALESPERSON"
    '
    'CHB_EXCHANGERATE
    '
    resources.ApplyResources(Me.CHB_EXCHANGERATE, "CHB_EXCHANGERATE")
    Me.CHB_EXCHANGERATE.Name = "CHB_EXCHANGERATE"
    '
    'CHB_PERSONNALDATA
    '
    resources.ApplyResources(Me.CHB_PERSONNALDATA, "CHB_PERSONNALDATA")
    Me.CHB_PERSONNALDATA.Name = "CHB_PERSONNALDATA"
    '
    'FRM_User
    '
    resources.ApplyResources(Me, "$this")
    Me.Controls.Add(Me.TabControl1)
    Me.Name = "FRM_User"
    CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TabControl1.ResumeLayout(False)
    Me.TAB_User.ResumeLayout(False)
    Me.TAB_User.PerformLayout()
    Me.TAB_ACCOUNT.ResumeLayout(False)
    Me.TAB_ACCOUNT.PerformLayout()
    Me.TAB_SITE.ResumeLayout(False)
    CType(Me.FPS_SITES, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.FPS_SITES_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TAB_OPTIONS.ResumeLayout(False)
    Me.TAB_OPTIONS.PerformLayout()
    Me.ResumeLayout(False)

  End Sub

End Class
