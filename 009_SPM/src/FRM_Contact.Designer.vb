Partial Class FRM_Contact
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_Contact))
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
    Me.TBX_LASTNAME = New System.Windows.Forms.TextBox
    Me.LBL_PHONE = New System.Windows.Forms.Label
    Me.LBL_FAX = New System.Windows.Forms.Label
    Me.LBL_MAIL = New System.Windows.Forms.Label
    Me.LBL_LASTNAME = New System.Windows.Forms.Label
    Me.LBL_TIERS = New System.Windows.Forms.Label
    Me.TBX_FIRSTNAME = New System.Windows.Forms.TextBox
    Me.LBL_FIRSTNAME = New System.Windows.Forms.Label
    Me.TBX_FUNCTION = New System.Windows.Forms.TextBox
    Me.LBL_FUNCTION = New System.Windows.Forms.Label
    Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
    Me.TBX_MOBILE = New System.Windows.Forms.TextBox
    Me.LBL_MOBILE = New System.Windows.Forms.Label
    Me.PCT_MAIL = New System.Windows.Forms.PictureBox
    Me.LBL_SITE = New System.Windows.Forms.Label
    Me.CBX_SITE = New System.Windows.Forms.ComboBox
    Me.LBL_DEPARTEMENT = New System.Windows.Forms.Label
    Me.TBX_SITA = New System.Windows.Forms.TextBox
    Me.LBL_SITA = New System.Windows.Forms.Label
    Me.CBX_DEPARTEMENT = New System.Windows.Forms.ComboBox
    Me.LBL_Note = New System.Windows.Forms.Label
    Me.TBX_NOTE = New System.Windows.Forms.TextBox
    Me.TBX_HOME = New System.Windows.Forms.TextBox
    Me.LBL_HOME = New System.Windows.Forms.Label
    Me.LBL_STATE = New System.Windows.Forms.Label
    Me.TBX_STATE = New System.Windows.Forms.TextBox
    Me.PictureBox1 = New System.Windows.Forms.PictureBox
    CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PCT_MAIL, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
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
    'TBX_LASTNAME
    '
    Me.TBX_LASTNAME.BackColor = System.Drawing.Color.AliceBlue
    resources.ApplyResources(Me.TBX_LASTNAME, "TBX_LASTNAME")
    Me.TBX_LASTNAME.Name = "TBX_LASTNAME"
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
    'LBL_LASTNAME
    '
    resources.ApplyResources(Me.LBL_LASTNAME, "LBL_LASTNAME")
    Me.LBL_LASTNAME.Name = "LBL_LASTNAME"
    '
    'LBL_TIERS
    '
    resources.ApplyResources(Me.LBL_TIERS, "LBL_TIERS")
    Me.LBL_TIERS.Name = "LBL_TIERS"
    '
    'TBX_FIRSTNAME
    '
    Me.TBX_FIRSTNAME.BackColor = System.Drawing.Color.AliceBlue
    resources.ApplyResources(Me.TBX_FIRSTNAME, "TBX_FIRSTNAME")
    Me.TBX_FIRSTNAME.Name = "TBX_FIRSTNAME"
    '
    'LBL_FIRSTNAME
    '
    resources.ApplyResources(Me.LBL_FIRSTNAME, "LBL_FIRSTNAME")
    Me.LBL_FIRSTNAME.Name = "LBL_FIRSTNAME"
    '
    'TBX_FUNCTION
    '
    resources.ApplyResources(Me.TBX_FUNCTION, "TBX_FUNCTION")
    Me.TBX_FUNCTION.Name = "TBX_FUNCTION"
    '
    'LBL_FUNCTION
    '
    resources.ApplyResources(Me.LBL_FUNCTION, "LBL_FUNCTION")
    Me.LBL_FUNCTION.Name = "LBL_FUNCTION"
    '
    'ErrorProvider
    '
    Me.ErrorProvider.ContainerControl = Me
    resources.ApplyResources(Me.ErrorProvider, "ErrorProvider")
    '
    'TBX_MOBILE
    '
    resources.ApplyResources(Me.TBX_MOBILE, "TBX_MOBILE")
    Me.TBX_MOBILE.Name = "TBX_MOBILE"
    '
    'LBL_MOBILE
    '
    resources.ApplyResources(Me.LBL_MOBILE, "LBL_MOBILE")
    Me.LBL_MOBILE.Name = "LBL_MOBILE"
    '
    'PCT_MAIL
    '
    Me.PCT_MAIL.Cursor = System.Windows.Forms.Cursors.Hand
    resources.ApplyResources(Me.PCT_MAIL, "PCT_MAIL")
    Me.PCT_MAIL.Name = "PCT_MAIL"
    Me.PCT_MAIL.TabStop = False
    Me.PCT_MAIL.Tag = "Mail"
    '
    'LBL_SITE
    '
    resources.ApplyResources(Me.LBL_SITE, "LBL_SITE")
    Me.LBL_SITE.Name = "LBL_SITE"
    '
    'CBX_SITE
    '
    Me.CBX_SITE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    resources.ApplyResources(Me.CBX_SITE, "CBX_SITE")
    Me.CBX_SITE.Name = "CBX_SITE"
    '
    'LBL_DEPARTEMENT
    '
    resources.ApplyResources(Me.LBL_DEPARTEMENT, "LBL_DEPARTEMENT")
    Me.LBL_DEPARTEMENT.Name = "LBL_DEPARTEMENT"
    '
    'TBX_SITA
    '
    resources.ApplyResources(Me.TBX_SITA, "TBX_SITA")
    Me.TBX_SITA.Name = "TBX_SITA"
    '
    'LBL_SITA
    '
    resources.ApplyResources(Me.LBL_SITA, "LBL_SITA")
    Me.LBL_SITA.Name = "LBL_SITA"
    '
    'CBX_DEPARTEMENT
    '
    Me.CBX_DEPARTEMENT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    resources.ApplyResources(Me.CBX_DEPARTEMENT, "CBX_DEPARTEMENT")
    Me.CBX_DEPARTEMENT.Name = "CBX_DEPARTEMENT"
    '
    'LBL_Note
    '
    resources.ApplyResources(Me.LBL_Note, "LBL_Note")
    Me.LBL_Note.Name = "LBL_Note"
    '
    'TBX_NOTE
    '
    resources.ApplyResources(Me.TBX_NOTE, "TBX_NOTE")
    Me.TBX_NOTE.Name = "TBX_NOTE"
    '
    'TBX_HOME
    '
    resources.ApplyResources(Me.TBX_HOME, "TBX_HOME")
    Me.TBX_HOME.Name = "TBX_HOME"
    '
    'LBL_HOME
    '
    resources.ApplyResources(Me.LBL_HOME, "LBL_HOME")
    Me.LBL_HOME.Name = "LBL_HOME"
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
    'PictureBox1
    '
    Me.PictureBox1.Image = My.Resources.Resources.recepcionist_48
    resources.ApplyResources(Me.PictureBox1, "PictureBox1")
    Me.PictureBox1.Name = "PictureBox1"
    Me.PictureBox1.TabStop = False
    '
    'FRM_Contact
    '
    resources.ApplyResources(Me, "$this")
    Me.Controls.Add(Me.PictureBox1)
    Me.Controls.Add(Me.LBL_STATE)
    Me.Controls.Add(Me.TBX_STATE)
    Me.Controls.Add(Me.TBX_HOME)
    Me.Controls.Add(Me.LBL_HOME)
    Me.Controls.Add(Me.TBX_NOTE)
    Me.Controls.Add(Me.LBL_Note)
    Me.Controls.Add(Me.CBX_DEPARTEMENT)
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
    Me.Controls.Add(Me.TBX_LASTNAME)
    Me.Controls.Add(Me.TBX_FIRSTNAME)
    Me.Controls.Add(Me.TBX_FUNCTION)
    Me.Controls.Add(Me.TBX_MOBILE)
    Me.Controls.Add(Me.LBL_PHONE)
    Me.Controls.Add(Me.LBL_FAX)
    Me.Controls.Add(Me.LBL_MAIL)
    Me.Controls.Add(Me.LBL_LASTNAME)
    Me.Controls.Add(Me.LBL_TIERS)
    Me.Controls.Add(Me.LBL_FIRSTNAME)
    Me.Controls.Add(Me.LBL_FUNCTION)
    Me.Controls.Add(Me.LBL_MOBILE)
    Me.Controls.Add(Me.LBL_SITE)
    Me.Controls.Add(Me.CBX_SITE)
    Me.Controls.Add(Me.LBL_DEPARTEMENT)
    Me.Controls.Add(Me.TBX_SITA)
    Me.Controls.Add(Me.LBL_SITA)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "FRM_Contact"
    Me.ShowInTaskbar = False
    CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PCT_MAIL, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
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
  Friend WithEvents LBL_TIERS As System.Windows.Forms.Label
  Friend WithEvents TBX_LASTNAME As System.Windows.Forms.TextBox
  Friend WithEvents LBL_LASTNAME As System.Windows.Forms.Label
  Friend WithEvents TBX_FIRSTNAME As System.Windows.Forms.TextBox
  Friend WithEvents LBL_FIRSTNAME As System.Windows.Forms.Label
  Friend WithEvents TBX_FUNCTION As System.Windows.Forms.TextBox
  Friend WithEvents LBL_FUNCTION As System.Windows.Forms.Label
  Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
  Friend WithEvents TBX_MOBILE As System.Windows.Forms.TextBox
  Friend WithEvents LBL_MOBILE As System.Windows.Forms.Label
  Friend WithEvents PCT_MAIL As System.Windows.Forms.PictureBox
  Friend WithEvents LBL_SITE As System.Windows.Forms.Label
  Friend WithEvents CBX_SITE As System.Windows.Forms.ComboBox
  Friend WithEvents LBL_SITA As System.Windows.Forms.Label
  Friend WithEvents LBL_DEPARTEMENT As System.Windows.Forms.Label
  Friend WithEvents TBX_SITA As System.Windows.Forms.TextBox
  Friend WithEvents CBX_DEPARTEMENT As System.Windows.Forms.ComboBox
  Friend WithEvents LBL_Note As System.Windows.Forms.Label
  Friend WithEvents TBX_NOTE As System.Windows.Forms.TextBox
  Friend WithEvents TBX_HOME As System.Windows.Forms.TextBox
  Friend WithEvents LBL_HOME As System.Windows.Forms.Label
  Friend WithEvents LBL_STATE As System.Windows.Forms.Label
  Friend WithEvents TBX_STATE As System.Windows.Forms.TextBox
  Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
