<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Item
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Item))
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbx_qty = New System.Windows.Forms.TextBox
        Me.bind_lgne = New System.Windows.Forms.BindingSource(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tab_main = New System.Windows.Forms.TabPage
        Me.Label44 = New System.Windows.Forms.Label
        Me.tbx_frais = New SPM.CFraisTextBox
        Me.cbx_cond = New System.Windows.Forms.ComboBox
        Me.bind_condition = New System.Windows.Forms.BindingSource(Me.components)
        Me.tbx_certif = New SPM.CCertifTextBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.btn_book = New System.Windows.Forms.Button
        Me.CHK_AVAILABLE_FOR_SALE = New System.Windows.Forms.CheckBox
        Me.dtp_exp = New System.Windows.Forms.DateTimePicker
        Me.dtp_cure = New System.Windows.Forms.DateTimePicker
        Me.dtp_manuf = New System.Windows.Forms.DateTimePicker
        Me.cbx_depot = New System.Windows.Forms.ComboBox
        Me.cbx_devise = New System.Windows.Forms.ComboBox
        Me.bind_devise = New System.Windows.Forms.BindingSource(Me.components)
        Me.cbx_uom = New System.Windows.Forms.ComboBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.tbx_sn = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextBox17 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBox14 = New System.Windows.Forms.TextBox
        Me.tbx_shippedQty = New System.Windows.Forms.TextBox
        Me.tbx_stockQty = New System.Windows.Forms.TextBox
        Me.tbx_baseQty = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox13 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.TextBox20 = New System.Windows.Forms.TextBox
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.TextBox19 = New System.Windows.Forms.TextBox
        Me.TextBox11 = New System.Windows.Forms.TextBox
        Me.TextBox18 = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.tbx_bin = New System.Windows.Forms.TextBox
        Me.tbx_availableQty = New System.Windows.Forms.TextBox
        Me.tbx_bookedQty = New System.Windows.Forms.TextBox
        Me.tab_information = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.dtp_importDoc = New System.Windows.Forms.DateTimePicker
        Me.dtp_physically = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker4 = New System.Windows.Forms.DateTimePicker
        Me.TextBox22 = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.btn_rf = New System.Windows.Forms.Button
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.TextBox28 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.TextBox38 = New System.Windows.Forms.TextBox
        Me.TextBox37 = New System.Windows.Forms.TextBox
        Me.TextBox36 = New System.Windows.Forms.TextBox
        Me.TextBox25 = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.TextBox24 = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.TextBox33 = New System.Windows.Forms.TextBox
        Me.Button7 = New System.Windows.Forms.Button
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.TextBox35 = New System.Windows.Forms.TextBox
        Me.TextBox34 = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TextBox30 = New System.Windows.Forms.TextBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.TextBox31 = New System.Windows.Forms.TextBox
        Me.tab_picture = New System.Windows.Forms.TabPage
        Me.UsR_PictureList1 = New SPM.USR_PictureList
        Me.tab_tracea = New System.Windows.Forms.TabPage
        Me.TBX_ATA = New System.Windows.Forms.TextBox
        Me.TBX_NHA = New System.Windows.Forms.TextBox
        Me.TBX_DESCRIPTION = New System.Windows.Forms.TextBox
        Me.TBX_PN = New System.Windows.Forms.TextBox
        Me.LBL_ATA = New System.Windows.Forms.Label
        Me.LBL_MANUFACTURER = New System.Windows.Forms.Label
        Me.LBL_NHA = New System.Windows.Forms.Label
        Me.LBL_DESCRIPTION = New System.Windows.Forms.Label
        Me.LBL_PN = New System.Windows.Forms.Label
        Me.LBL_FAMILY = New System.Windows.Forms.Label
        Me.TextBox21 = New System.Windows.Forms.TextBox
        Me.btn_pn = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.TBX_Manufacturer = New SPM_Core.CacheTools.Tiers.TextBoxTiers
        Me.EP_DIS = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.EP = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.EP_BookOrder = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.bind_lgne, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.tab_main.SuspendLayout()
        CType(Me.bind_condition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bind_devise, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_information.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tab_picture.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EP_DIS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EP_BookOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(334, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Manufactured date"
        '
        'tbx_qty
        '
        Me.tbx_qty.Location = New System.Drawing.Point(109, 9)
        Me.tbx_qty.Name = "tbx_qty"
        Me.tbx_qty.Size = New System.Drawing.Size(67, 20)
        Me.tbx_qty.TabIndex = 1
        Me.tbx_qty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'bind_lgne
        '
        Me.bind_lgne.AllowNew = False
        Me.bind_lgne.DataMember = "TBL_LGNE"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tab_main)
        Me.TabControl1.Controls.Add(Me.tab_information)
        Me.TabControl1.Controls.Add(Me.tab_picture)
        Me.TabControl1.Controls.Add(Me.tab_tracea)
        Me.TabControl1.Location = New System.Drawing.Point(12, 93)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(576, 444)
        Me.TabControl1.TabIndex = 3
        '
        'tab_main
        '
        Me.tab_main.Controls.Add(Me.Label44)
        Me.tab_main.Controls.Add(Me.tbx_frais)
        Me.tab_main.Controls.Add(Me.cbx_cond)
        Me.tab_main.Controls.Add(Me.tbx_certif)
        Me.tab_main.Controls.Add(Me.Button3)
        Me.tab_main.Controls.Add(Me.Button2)
        Me.tab_main.Controls.Add(Me.Button1)
        Me.tab_main.Controls.Add(Me.btn_book)
        Me.tab_main.Controls.Add(Me.CHK_AVAILABLE_FOR_SALE)
        Me.tab_main.Controls.Add(Me.dtp_exp)
        Me.tab_main.Controls.Add(Me.dtp_cure)
        Me.tab_main.Controls.Add(Me.dtp_manuf)
        Me.tab_main.Controls.Add(Me.cbx_depot)
        Me.tab_main.Controls.Add(Me.cbx_devise)
        Me.tab_main.Controls.Add(Me.cbx_uom)
        Me.tab_main.Controls.Add(Me.Label31)
        Me.tab_main.Controls.Add(Me.Label23)
        Me.tab_main.Controls.Add(Me.Label17)
        Me.tab_main.Controls.Add(Me.Label22)
        Me.tab_main.Controls.Add(Me.Label16)
        Me.tab_main.Controls.Add(Me.Label45)
        Me.tab_main.Controls.Add(Me.Label21)
        Me.tab_main.Controls.Add(Me.Label15)
        Me.tab_main.Controls.Add(Me.Label29)
        Me.tab_main.Controls.Add(Me.Label3)
        Me.tab_main.Controls.Add(Me.TextBox10)
        Me.tab_main.Controls.Add(Me.Label30)
        Me.tab_main.Controls.Add(Me.Label10)
        Me.tab_main.Controls.Add(Me.TextBox9)
        Me.tab_main.Controls.Add(Me.Label9)
        Me.tab_main.Controls.Add(Me.tbx_sn)
        Me.tab_main.Controls.Add(Me.Label8)
        Me.tab_main.Controls.Add(Me.TextBox17)
        Me.tab_main.Controls.Add(Me.Label20)
        Me.tab_main.Controls.Add(Me.Label19)
        Me.tab_main.Controls.Add(Me.TextBox6)
        Me.tab_main.Controls.Add(Me.Label18)
        Me.tab_main.Controls.Add(Me.Label7)
        Me.tab_main.Controls.Add(Me.TextBox14)
        Me.tab_main.Controls.Add(Me.tbx_shippedQty)
        Me.tab_main.Controls.Add(Me.tbx_stockQty)
        Me.tab_main.Controls.Add(Me.tbx_baseQty)
        Me.tab_main.Controls.Add(Me.Label28)
        Me.tab_main.Controls.Add(Me.Label11)
        Me.tab_main.Controls.Add(Me.Label4)
        Me.tab_main.Controls.Add(Me.Label14)
        Me.tab_main.Controls.Add(Me.Label5)
        Me.tab_main.Controls.Add(Me.Label6)
        Me.tab_main.Controls.Add(Me.Label1)
        Me.tab_main.Controls.Add(Me.TextBox13)
        Me.tab_main.Controls.Add(Me.tbx_qty)
        Me.tab_main.Controls.Add(Me.Label13)
        Me.tab_main.Controls.Add(Me.Label12)
        Me.tab_main.Controls.Add(Me.Label2)
        Me.tab_main.Controls.Add(Me.TextBox20)
        Me.tab_main.Controls.Add(Me.TextBox12)
        Me.tab_main.Controls.Add(Me.TextBox19)
        Me.tab_main.Controls.Add(Me.TextBox11)
        Me.tab_main.Controls.Add(Me.TextBox18)
        Me.tab_main.Controls.Add(Me.TextBox1)
        Me.tab_main.Controls.Add(Me.tbx_bin)
        Me.tab_main.Controls.Add(Me.tbx_availableQty)
        Me.tab_main.Controls.Add(Me.tbx_bookedQty)
        Me.tab_main.Location = New System.Drawing.Point(4, 22)
        Me.tab_main.Name = "tab_main"
        Me.tab_main.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_main.Size = New System.Drawing.Size(568, 418)
        Me.tab_main.TabIndex = 0
        Me.tab_main.Text = "Main"
        Me.tab_main.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(16, 66)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(32, 13)
        Me.Label44.TabIndex = 60
        Me.Label44.Text = "Store"
        '
        'tbx_frais
        '
        Me.tbx_frais.Cursor = System.Windows.Forms.Cursors.Default
        Me.tbx_frais.FraisManager = Nothing
        Me.tbx_frais.Location = New System.Drawing.Point(109, 246)
        Me.tbx_frais.Name = "tbx_frais"
        Me.tbx_frais.ReadOnly = True
        Me.tbx_frais.Size = New System.Drawing.Size(67, 20)
        Me.tbx_frais.TabIndex = 59
        Me.tbx_frais.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbx_cond
        '
        Me.cbx_cond.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bind_lgne, "IDCOND", True))
        Me.cbx_cond.DataSource = Me.bind_condition
        Me.cbx_cond.DisplayMember = "libelle"
        Me.cbx_cond.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_cond.FormattingEnabled = True
        Me.cbx_cond.Location = New System.Drawing.Point(109, 36)
        Me.cbx_cond.Name = "cbx_cond"
        Me.cbx_cond.Size = New System.Drawing.Size(67, 21)
        Me.cbx_cond.TabIndex = 55
        Me.cbx_cond.ValueMember = "id"
        '
        'bind_condition
        '
        Me.bind_condition.DataMember = "Conditions"
        '
        'tbx_certif
        '
        Me.tbx_certif.Cursor = System.Windows.Forms.Cursors.Default
        Me.tbx_certif.Location = New System.Drawing.Point(109, 272)
        Me.tbx_certif.Name = "tbx_certif"
        Me.tbx_certif.ReadOnly = True
        Me.tbx_certif.Size = New System.Drawing.Size(67, 20)
        Me.tbx_certif.TabIndex = 54
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(224, 298)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(25, 20)
        Me.Button3.TabIndex = 11
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(182, 272)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(25, 20)
        Me.Button2.TabIndex = 10
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(182, 246)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(25, 20)
        Me.Button1.TabIndex = 9
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btn_book
        '
        Me.btn_book.Location = New System.Drawing.Point(182, 169)
        Me.btn_book.Name = "btn_book"
        Me.btn_book.Size = New System.Drawing.Size(25, 20)
        Me.btn_book.TabIndex = 8
        Me.btn_book.UseVisualStyleBackColor = True
        '
        'CHK_AVAILABLE_FOR_SALE
        '
        Me.CHK_AVAILABLE_FOR_SALE.AutoSize = True
        Me.CHK_AVAILABLE_FOR_SALE.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.bind_lgne, "AVAILABLEFORSALE", True))
        Me.CHK_AVAILABLE_FOR_SALE.Location = New System.Drawing.Point(431, 390)
        Me.CHK_AVAILABLE_FOR_SALE.Name = "CHK_AVAILABLE_FOR_SALE"
        Me.CHK_AVAILABLE_FOR_SALE.Size = New System.Drawing.Size(15, 14)
        Me.CHK_AVAILABLE_FOR_SALE.TabIndex = 7
        Me.CHK_AVAILABLE_FOR_SALE.UseVisualStyleBackColor = True
        '
        'dtp_exp
        '
        Me.dtp_exp.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.bind_lgne, "DATEPEREMPTION", True))
        Me.dtp_exp.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp_exp.Location = New System.Drawing.Point(431, 63)
        Me.dtp_exp.Name = "dtp_exp"
        Me.dtp_exp.ShowCheckBox = True
        Me.dtp_exp.Size = New System.Drawing.Size(127, 20)
        Me.dtp_exp.TabIndex = 4
        '
        'dtp_cure
        '
        Me.dtp_cure.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.bind_lgne, "DATESORTIE", True))
        Me.dtp_cure.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp_cure.Location = New System.Drawing.Point(431, 37)
        Me.dtp_cure.Name = "dtp_cure"
        Me.dtp_cure.ShowCheckBox = True
        Me.dtp_cure.Size = New System.Drawing.Size(127, 20)
        Me.dtp_cure.TabIndex = 4
        '
        'dtp_manuf
        '
        Me.dtp_manuf.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.bind_lgne, "DATEFAB", True))
        Me.dtp_manuf.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp_manuf.Location = New System.Drawing.Point(431, 11)
        Me.dtp_manuf.Name = "dtp_manuf"
        Me.dtp_manuf.ShowCheckBox = True
        Me.dtp_manuf.Size = New System.Drawing.Size(127, 20)
        Me.dtp_manuf.TabIndex = 4
        '
        'cbx_depot
        '
        Me.cbx_depot.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bind_lgne, "IDDEPOT", True))
        Me.cbx_depot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_depot.FormattingEnabled = True
        Me.cbx_depot.Location = New System.Drawing.Point(109, 63)
        Me.cbx_depot.Name = "cbx_depot"
        Me.cbx_depot.Size = New System.Drawing.Size(140, 21)
        Me.cbx_depot.TabIndex = 3
        '
        'cbx_devise
        '
        Me.cbx_devise.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bind_lgne, "IDDEVISE", True))
        Me.cbx_devise.DataSource = Me.bind_devise
        Me.cbx_devise.DisplayMember = "libelle"
        Me.cbx_devise.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_devise.FormattingEnabled = True
        Me.cbx_devise.Location = New System.Drawing.Point(182, 220)
        Me.cbx_devise.Name = "cbx_devise"
        Me.cbx_devise.Size = New System.Drawing.Size(67, 21)
        Me.cbx_devise.TabIndex = 3
        Me.cbx_devise.ValueMember = "id"
        '
        'bind_devise
        '
        Me.bind_devise.DataMember = "Devises"
        '
        'cbx_uom
        '
        Me.cbx_uom.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bind_lgne, "IDUOM", True))
        Me.cbx_uom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_uom.FormattingEnabled = True
        Me.cbx_uom.Location = New System.Drawing.Point(182, 9)
        Me.cbx_uom.Name = "cbx_uom"
        Me.cbx_uom.Size = New System.Drawing.Size(67, 21)
        Me.cbx_uom.TabIndex = 3
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(334, 390)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(87, 13)
        Me.Label31.TabIndex = 2
        Me.Label31.Text = "Available for sale"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(504, 327)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(37, 13)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "cycles"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(336, 223)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 13)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "TSO"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(504, 302)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(33, 13)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "hours"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(336, 197)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(29, 13)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "CSO"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(504, 276)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(47, 13)
        Me.Label45.TabIndex = 2
        Me.Label45.Text = "month(s)"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(336, 275)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(82, 13)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "Warranty period"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(336, 171)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "TSN"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(16, 197)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(67, 13)
        Me.Label29.TabIndex = 2
        Me.Label29.Text = "Available qty"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 171)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Booked qty"
        '
        'TextBox10
        '
        Me.TextBox10.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "INTERNALNUMBER", True))
        Me.TextBox10.Location = New System.Drawing.Point(109, 387)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(140, 20)
        Me.TextBox10.TabIndex = 1
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(16, 39)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(51, 13)
        Me.Label30.TabIndex = 2
        Me.Label30.Text = "Condition"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(16, 390)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(82, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Internal Number"
        '
        'TextBox9
        '
        Me.TextBox9.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "BN", True))
        Me.TextBox9.Location = New System.Drawing.Point(109, 361)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(140, 20)
        Me.TextBox9.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(16, 364)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(75, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Batch Number"
        '
        'tbx_sn
        '
        Me.tbx_sn.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "SN", True))
        Me.tbx_sn.Location = New System.Drawing.Point(109, 335)
        Me.tbx_sn.Name = "tbx_sn"
        Me.tbx_sn.Size = New System.Drawing.Size(140, 20)
        Me.tbx_sn.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 338)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(73, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Serial Number"
        '
        'TextBox17
        '
        Me.TextBox17.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "DISCREPANCY", True))
        Me.TextBox17.Location = New System.Drawing.Point(109, 298)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.ReadOnly = True
        Me.TextBox17.Size = New System.Drawing.Size(109, 20)
        Me.TextBox17.TabIndex = 1
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(16, 301)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(71, 13)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Inspection list"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(16, 275)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(73, 13)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Certification(s)"
        '
        'TextBox6
        '
        Me.TextBox6.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "PRIX", True))
        Me.TextBox6.Location = New System.Drawing.Point(109, 220)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(67, 20)
        Me.TextBox6.TabIndex = 1
        Me.TextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(16, 249)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(60, 13)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "Misc. costs"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 223)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Purchase price"
        '
        'TextBox14
        '
        Me.TextBox14.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "CSN", True))
        Me.TextBox14.Location = New System.Drawing.Point(431, 142)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(67, 20)
        Me.TextBox14.TabIndex = 1
        '
        'tbx_shippedQty
        '
        Me.tbx_shippedQty.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "QTESHIPPED", True))
        Me.tbx_shippedQty.Location = New System.Drawing.Point(109, 116)
        Me.tbx_shippedQty.Name = "tbx_shippedQty"
        Me.tbx_shippedQty.ReadOnly = True
        Me.tbx_shippedQty.Size = New System.Drawing.Size(67, 20)
        Me.tbx_shippedQty.TabIndex = 1
        Me.tbx_shippedQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbx_stockQty
        '
        Me.tbx_stockQty.Location = New System.Drawing.Point(109, 142)
        Me.tbx_stockQty.Name = "tbx_stockQty"
        Me.tbx_stockQty.ReadOnly = True
        Me.tbx_stockQty.Size = New System.Drawing.Size(67, 20)
        Me.tbx_stockQty.TabIndex = 1
        Me.tbx_stockQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbx_baseQty
        '
        Me.tbx_baseQty.Location = New System.Drawing.Point(109, 90)
        Me.tbx_baseQty.Name = "tbx_baseQty"
        Me.tbx_baseQty.ReadOnly = True
        Me.tbx_baseQty.Size = New System.Drawing.Size(67, 20)
        Me.tbx_baseQty.TabIndex = 1
        Me.tbx_baseQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(16, 119)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(63, 13)
        Me.Label28.TabIndex = 2
        Me.Label28.Text = "Shipped qty"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(334, 67)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Expiry date"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 145)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Stock qty"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(336, 145)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 13)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "CSN"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "UOMBASE", True))
        Me.Label5.Location = New System.Drawing.Point(182, 93)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "UOM base"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 93)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Base UOM qty"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(334, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Cure date"
        '
        'TextBox13
        '
        Me.TextBox13.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "AMDT", True))
        Me.TextBox13.Location = New System.Drawing.Point(431, 116)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(67, 20)
        Me.TextBox13.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(336, 118)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(38, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "AMDT"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(14, 11)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Received qty"
        '
        'TextBox20
        '
        Me.TextBox20.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "WARRANTY_CYCLES", True))
        Me.TextBox20.Location = New System.Drawing.Point(431, 324)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(67, 20)
        Me.TextBox20.TabIndex = 1
        Me.TextBox20.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox12
        '
        Me.TextBox12.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "TSO", True))
        Me.TextBox12.Location = New System.Drawing.Point(431, 220)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(67, 20)
        Me.TextBox12.TabIndex = 1
        '
        'TextBox19
        '
        Me.TextBox19.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "WARRANTY_HOURS", True))
        Me.TextBox19.Location = New System.Drawing.Point(431, 298)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(67, 20)
        Me.TextBox19.TabIndex = 1
        Me.TextBox19.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox11
        '
        Me.TextBox11.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "CSO", True))
        Me.TextBox11.Location = New System.Drawing.Point(431, 194)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(67, 20)
        Me.TextBox11.TabIndex = 1
        '
        'TextBox18
        '
        Me.TextBox18.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "WARRANTY_MONTH", True))
        Me.TextBox18.Location = New System.Drawing.Point(431, 272)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(67, 20)
        Me.TextBox18.TabIndex = 1
        Me.TextBox18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox1
        '
        Me.TextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "TSN", True))
        Me.TextBox1.Location = New System.Drawing.Point(431, 168)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(67, 20)
        Me.TextBox1.TabIndex = 1
        '
        'tbx_bin
        '
        Me.tbx_bin.Location = New System.Drawing.Point(255, 63)
        Me.tbx_bin.Name = "tbx_bin"
        Me.tbx_bin.ReadOnly = True
        Me.tbx_bin.Size = New System.Drawing.Size(67, 20)
        Me.tbx_bin.TabIndex = 1
        '
        'tbx_availableQty
        '
        Me.tbx_availableQty.Location = New System.Drawing.Point(109, 194)
        Me.tbx_availableQty.Name = "tbx_availableQty"
        Me.tbx_availableQty.ReadOnly = True
        Me.tbx_availableQty.Size = New System.Drawing.Size(67, 20)
        Me.tbx_availableQty.TabIndex = 1
        Me.tbx_availableQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbx_bookedQty
        '
        Me.tbx_bookedQty.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "QTEBOOKED", True))
        Me.tbx_bookedQty.Location = New System.Drawing.Point(109, 168)
        Me.tbx_bookedQty.Name = "tbx_bookedQty"
        Me.tbx_bookedQty.ReadOnly = True
        Me.tbx_bookedQty.Size = New System.Drawing.Size(67, 20)
        Me.tbx_bookedQty.TabIndex = 1
        Me.tbx_bookedQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tab_information
        '
        Me.tab_information.Controls.Add(Me.GroupBox2)
        Me.tab_information.Controls.Add(Me.GroupBox3)
        Me.tab_information.Controls.Add(Me.GroupBox1)
        Me.tab_information.Location = New System.Drawing.Point(4, 22)
        Me.tab_information.Name = "tab_information"
        Me.tab_information.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_information.Size = New System.Drawing.Size(568, 418)
        Me.tab_information.TabIndex = 1
        Me.tab_information.Text = "Information"
        Me.tab_information.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dtp_importDoc)
        Me.GroupBox2.Controls.Add(Me.dtp_physically)
        Me.GroupBox2.Controls.Add(Me.DateTimePicker4)
        Me.GroupBox2.Controls.Add(Me.TextBox22)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.btn_rf)
        Me.GroupBox2.Controls.Add(Me.Label36)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.TextBox28)
        Me.GroupBox2.Controls.Add(Me.Label33)
        Me.GroupBox2.Controls.Add(Me.TextBox38)
        Me.GroupBox2.Controls.Add(Me.TextBox37)
        Me.GroupBox2.Controls.Add(Me.TextBox36)
        Me.GroupBox2.Controls.Add(Me.TextBox25)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.Label42)
        Me.GroupBox2.Controls.Add(Me.Label41)
        Me.GroupBox2.Controls.Add(Me.TextBox24)
        Me.GroupBox2.Controls.Add(Me.Label40)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(270, 328)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Receip Form"
        '
        'dtp_importDoc
        '
        Me.dtp_importDoc.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.bind_lgne, "DATEDOCDOUANE", True))
        Me.dtp_importDoc.Enabled = False
        Me.dtp_importDoc.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp_importDoc.Location = New System.Drawing.Point(120, 294)
        Me.dtp_importDoc.Name = "dtp_importDoc"
        Me.dtp_importDoc.Size = New System.Drawing.Size(100, 20)
        Me.dtp_importDoc.TabIndex = 9
        '
        'dtp_physically
        '
        Me.dtp_physically.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.bind_lgne, "DATEPHYSICALLYRECEIVED", True))
        Me.dtp_physically.Enabled = False
        Me.dtp_physically.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp_physically.Location = New System.Drawing.Point(120, 123)
        Me.dtp_physically.Name = "dtp_physically"
        Me.dtp_physically.Size = New System.Drawing.Size(100, 20)
        Me.dtp_physically.TabIndex = 8
        '
        'DateTimePicker4
        '
        Me.DateTimePicker4.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.bind_lgne, "DATERECE", True))
        Me.DateTimePicker4.Enabled = False
        Me.DateTimePicker4.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker4.Location = New System.Drawing.Point(120, 45)
        Me.DateTimePicker4.Name = "DateTimePicker4"
        Me.DateTimePicker4.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePicker4.TabIndex = 7
        '
        'TextBox22
        '
        Me.TextBox22.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "NUMDOC", True))
        Me.TextBox22.Location = New System.Drawing.Point(120, 19)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.ReadOnly = True
        Me.TextBox22.Size = New System.Drawing.Size(100, 20)
        Me.TextBox22.TabIndex = 1
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(16, 22)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(31, 13)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "RF #"
        '
        'btn_rf
        '
        Me.btn_rf.Location = New System.Drawing.Point(226, 19)
        Me.btn_rf.Name = "btn_rf"
        Me.btn_rf.Size = New System.Drawing.Size(25, 20)
        Me.btn_rf.TabIndex = 6
        Me.btn_rf.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(15, 123)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(67, 28)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "Physical receipt date"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(15, 48)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(30, 13)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Date"
        '
        'TextBox28
        '
        Me.TextBox28.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "IMPORTDOCUMENT", True))
        Me.TextBox28.Location = New System.Drawing.Point(120, 268)
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.ReadOnly = True
        Me.TextBox28.Size = New System.Drawing.Size(100, 20)
        Me.TextBox28.TabIndex = 1
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(15, 297)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(30, 13)
        Me.Label33.TabIndex = 0
        Me.Label33.Text = "Date"
        '
        'TextBox38
        '
        Me.TextBox38.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "AWB", True))
        Me.TextBox38.Location = New System.Drawing.Point(120, 227)
        Me.TextBox38.Name = "TextBox38"
        Me.TextBox38.ReadOnly = True
        Me.TextBox38.Size = New System.Drawing.Size(100, 20)
        Me.TextBox38.TabIndex = 1
        '
        'TextBox37
        '
        Me.TextBox37.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "SUPPLIERCOC", True))
        Me.TextBox37.Location = New System.Drawing.Point(120, 201)
        Me.TextBox37.Name = "TextBox37"
        Me.TextBox37.ReadOnly = True
        Me.TextBox37.Size = New System.Drawing.Size(100, 20)
        Me.TextBox37.TabIndex = 1
        '
        'TextBox36
        '
        Me.TextBox36.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "BILLOFENTRY", True))
        Me.TextBox36.Location = New System.Drawing.Point(120, 175)
        Me.TextBox36.Name = "TextBox36"
        Me.TextBox36.ReadOnly = True
        Me.TextBox36.Size = New System.Drawing.Size(100, 20)
        Me.TextBox36.TabIndex = 1
        '
        'TextBox25
        '
        Me.TextBox25.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "RFSITE", True))
        Me.TextBox25.Location = New System.Drawing.Point(120, 97)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.ReadOnly = True
        Me.TextBox25.Size = New System.Drawing.Size(100, 20)
        Me.TextBox25.TabIndex = 1
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(15, 74)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(67, 13)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "Receipt type"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(15, 271)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(86, 13)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "Import document"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(15, 230)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(32, 13)
        Me.Label42.TabIndex = 0
        Me.Label42.Text = "AWB"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(15, 204)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(77, 13)
        Me.Label41.TabIndex = 0
        Me.Label41.Text = "Supplier COC#"
        '
        'TextBox24
        '
        Me.TextBox24.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "TYPEE", True))
        Me.TextBox24.Location = New System.Drawing.Point(120, 71)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.ReadOnly = True
        Me.TextBox24.Size = New System.Drawing.Size(100, 20)
        Me.TextBox24.TabIndex = 1
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(15, 178)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(58, 13)
        Me.Label40.TabIndex = 0
        Me.Label40.Text = "Bill of entry"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(15, 100)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(25, 13)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Site"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TextBox33)
        Me.GroupBox3.Controls.Add(Me.Button7)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.Label39)
        Me.GroupBox3.Controls.Add(Me.Label38)
        Me.GroupBox3.Controls.Add(Me.TextBox35)
        Me.GroupBox3.Controls.Add(Me.TextBox34)
        Me.GroupBox3.Location = New System.Drawing.Point(336, 114)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(226, 100)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Destination"
        '
        'TextBox33
        '
        Me.TextBox33.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "DEST_ORDER", True))
        Me.TextBox33.Location = New System.Drawing.Point(81, 19)
        Me.TextBox33.Name = "TextBox33"
        Me.TextBox33.ReadOnly = True
        Me.TextBox33.Size = New System.Drawing.Size(100, 20)
        Me.TextBox33.TabIndex = 1
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(187, 19)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(25, 20)
        Me.Button7.TabIndex = 6
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(8, 22)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(43, 13)
        Me.Label37.TabIndex = 0
        Me.Label37.Text = "Order #"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(8, 74)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(54, 13)
        Me.Label39.TabIndex = 0
        Me.Label39.Text = "Distributor"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(8, 48)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(64, 13)
        Me.Label38.TabIndex = 0
        Me.Label38.Text = "Vend./Cust."
        '
        'TextBox35
        '
        Me.TextBox35.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "DEST_DISTRIBUTOR", True))
        Me.TextBox35.Location = New System.Drawing.Point(81, 71)
        Me.TextBox35.Name = "TextBox35"
        Me.TextBox35.ReadOnly = True
        Me.TextBox35.Size = New System.Drawing.Size(100, 20)
        Me.TextBox35.TabIndex = 1
        '
        'TextBox34
        '
        Me.TextBox34.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "DEST_TIERS", True))
        Me.TextBox34.Location = New System.Drawing.Point(81, 45)
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.ReadOnly = True
        Me.TextBox34.Size = New System.Drawing.Size(100, 20)
        Me.TextBox34.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBox30)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.Label35)
        Me.GroupBox1.Controls.Add(Me.TextBox31)
        Me.GroupBox1.Location = New System.Drawing.Point(336, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(226, 87)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Origin"
        '
        'TextBox30
        '
        Me.TextBox30.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "ORIGIN_ORDER", True))
        Me.TextBox30.Location = New System.Drawing.Point(81, 19)
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.ReadOnly = True
        Me.TextBox30.Size = New System.Drawing.Size(100, 20)
        Me.TextBox30.TabIndex = 1
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(187, 19)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(25, 20)
        Me.Button5.TabIndex = 6
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(8, 22)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(43, 13)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "Order #"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(8, 48)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(64, 13)
        Me.Label35.TabIndex = 0
        Me.Label35.Text = "Vend./Cust."
        '
        'TextBox31
        '
        Me.TextBox31.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "ORIGIN_TIERS", True))
        Me.TextBox31.Location = New System.Drawing.Point(81, 45)
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.ReadOnly = True
        Me.TextBox31.Size = New System.Drawing.Size(100, 20)
        Me.TextBox31.TabIndex = 1
        '
        'tab_picture
        '
        Me.tab_picture.Controls.Add(Me.UsR_PictureList1)
        Me.tab_picture.Location = New System.Drawing.Point(4, 22)
        Me.tab_picture.Name = "tab_picture"
        Me.tab_picture.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_picture.Size = New System.Drawing.Size(568, 418)
        Me.tab_picture.TabIndex = 2
        Me.tab_picture.Text = "Pictures"
        Me.tab_picture.UseVisualStyleBackColor = True
        '
        'UsR_PictureList1
        '
        Me.UsR_PictureList1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsR_PictureList1.Location = New System.Drawing.Point(3, 3)
        Me.UsR_PictureList1.Name = "UsR_PictureList1"
        Me.UsR_PictureList1.Size = New System.Drawing.Size(562, 412)
        Me.UsR_PictureList1.TabIndex = 0
        '
        'tab_tracea
        '
        Me.tab_tracea.Location = New System.Drawing.Point(4, 22)
        Me.tab_tracea.Name = "tab_tracea"
        Me.tab_tracea.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_tracea.Size = New System.Drawing.Size(568, 418)
        Me.tab_tracea.TabIndex = 3
        Me.tab_tracea.Text = "Traceability"
        Me.tab_tracea.UseVisualStyleBackColor = True
        '
        'TBX_ATA
        '
        Me.TBX_ATA.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "ATA", True))
        Me.TBX_ATA.Location = New System.Drawing.Point(433, 64)
        Me.TBX_ATA.Name = "TBX_ATA"
        Me.TBX_ATA.ReadOnly = True
        Me.TBX_ATA.Size = New System.Drawing.Size(155, 20)
        Me.TBX_ATA.TabIndex = 41
        '
        'TBX_NHA
        '
        Me.TBX_NHA.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "NHA", True))
        Me.TBX_NHA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TBX_NHA.Location = New System.Drawing.Point(433, 12)
        Me.TBX_NHA.Name = "TBX_NHA"
        Me.TBX_NHA.ReadOnly = True
        Me.TBX_NHA.Size = New System.Drawing.Size(155, 20)
        Me.TBX_NHA.TabIndex = 38
        '
        'TBX_DESCRIPTION
        '
        Me.TBX_DESCRIPTION.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TBX_DESCRIPTION.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "DESCRIPTION", True))
        Me.TBX_DESCRIPTION.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TBX_DESCRIPTION.Location = New System.Drawing.Point(180, 38)
        Me.TBX_DESCRIPTION.Name = "TBX_DESCRIPTION"
        Me.TBX_DESCRIPTION.ReadOnly = True
        Me.TBX_DESCRIPTION.Size = New System.Drawing.Size(155, 20)
        Me.TBX_DESCRIPTION.TabIndex = 35
        '
        'TBX_PN
        '
        Me.TBX_PN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TBX_PN.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "PN", True))
        Me.TBX_PN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TBX_PN.Location = New System.Drawing.Point(180, 12)
        Me.TBX_PN.Name = "TBX_PN"
        Me.TBX_PN.ReadOnly = True
        Me.TBX_PN.Size = New System.Drawing.Size(124, 20)
        Me.TBX_PN.TabIndex = 33
        '
        'LBL_ATA
        '
        Me.LBL_ATA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_ATA.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_ATA.Location = New System.Drawing.Point(355, 65)
        Me.LBL_ATA.Name = "LBL_ATA"
        Me.LBL_ATA.Size = New System.Drawing.Size(72, 16)
        Me.LBL_ATA.TabIndex = 40
        Me.LBL_ATA.Text = "ATA"
        Me.LBL_ATA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBL_MANUFACTURER
        '
        Me.LBL_MANUFACTURER.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_MANUFACTURER.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_MANUFACTURER.Location = New System.Drawing.Point(355, 39)
        Me.LBL_MANUFACTURER.Name = "LBL_MANUFACTURER"
        Me.LBL_MANUFACTURER.Size = New System.Drawing.Size(72, 16)
        Me.LBL_MANUFACTURER.TabIndex = 39
        Me.LBL_MANUFACTURER.Text = "Manufacturer"
        Me.LBL_MANUFACTURER.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBL_NHA
        '
        Me.LBL_NHA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_NHA.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_NHA.Location = New System.Drawing.Point(355, 13)
        Me.LBL_NHA.Name = "LBL_NHA"
        Me.LBL_NHA.Size = New System.Drawing.Size(72, 16)
        Me.LBL_NHA.TabIndex = 37
        Me.LBL_NHA.Text = "Kit/NHA"
        Me.LBL_NHA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBL_DESCRIPTION
        '
        Me.LBL_DESCRIPTION.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_DESCRIPTION.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_DESCRIPTION.Location = New System.Drawing.Point(110, 39)
        Me.LBL_DESCRIPTION.Name = "LBL_DESCRIPTION"
        Me.LBL_DESCRIPTION.Size = New System.Drawing.Size(64, 16)
        Me.LBL_DESCRIPTION.TabIndex = 34
        Me.LBL_DESCRIPTION.Text = "Description"
        Me.LBL_DESCRIPTION.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBL_PN
        '
        Me.LBL_PN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_PN.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_PN.Location = New System.Drawing.Point(110, 13)
        Me.LBL_PN.Name = "LBL_PN"
        Me.LBL_PN.Size = New System.Drawing.Size(64, 16)
        Me.LBL_PN.TabIndex = 32
        Me.LBL_PN.Text = "PN"
        Me.LBL_PN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBL_FAMILY
        '
        Me.LBL_FAMILY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_FAMILY.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_FAMILY.Location = New System.Drawing.Point(110, 65)
        Me.LBL_FAMILY.Name = "LBL_FAMILY"
        Me.LBL_FAMILY.Size = New System.Drawing.Size(64, 16)
        Me.LBL_FAMILY.TabIndex = 36
        Me.LBL_FAMILY.Text = "Family"
        Me.LBL_FAMILY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox21
        '
        Me.TextBox21.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "FAMILLE", True))
        Me.TextBox21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBox21.Location = New System.Drawing.Point(180, 64)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.ReadOnly = True
        Me.TextBox21.Size = New System.Drawing.Size(155, 20)
        Me.TextBox21.TabIndex = 38
        '
        'btn_pn
        '
        Me.btn_pn.Location = New System.Drawing.Point(310, 12)
        Me.btn_pn.Name = "btn_pn"
        Me.btn_pn.Size = New System.Drawing.Size(25, 20)
        Me.btn_pn.TabIndex = 6
        Me.btn_pn.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.SPM.My.Resources.Resources.lego_piece_48
        Me.PictureBox2.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 43
        Me.PictureBox2.TabStop = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "LGNESTATUS", True))
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(9, 67)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(56, 13)
        Me.Label43.TabIndex = 44
        Me.Label43.Text = "STATUS"
        '
        'TBX_Manufacturer
        '
        Me.TBX_Manufacturer.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_lgne, "FABRICANT", True))
        Me.TBX_Manufacturer.Enabled = False
        Me.TBX_Manufacturer.Location = New System.Drawing.Point(433, 38)
        Me.TBX_Manufacturer.Name = "TBX_Manufacturer"
        Me.TBX_Manufacturer.ReadOnly = True
        Me.TBX_Manufacturer.Size = New System.Drawing.Size(155, 20)
        Me.TBX_Manufacturer.TabIndex = 42
        Me.TBX_Manufacturer.TypeDeTiers = TalvoVia.RSCache.typeCacheTiers.FABRICANT
        '
        'EP_DIS
        '
        Me.EP_DIS.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.EP_DIS.ContainerControl = Me
        Me.EP_DIS.Icon = CType(resources.GetObject("EP_DIS.Icon"), System.Drawing.Icon)
        '
        'EP
        '
        Me.EP.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.EP.ContainerControl = Me
        '
        'EP_BookOrder
        '
        Me.EP_BookOrder.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.EP_BookOrder.ContainerControl = Me
        Me.EP_BookOrder.Icon = CType(resources.GetObject("EP_BookOrder.Icon"), System.Drawing.Icon)
        '
        'frm_Item
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 549)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.TBX_Manufacturer)
        Me.Controls.Add(Me.TBX_ATA)
        Me.Controls.Add(Me.btn_pn)
        Me.Controls.Add(Me.TextBox21)
        Me.Controls.Add(Me.TBX_NHA)
        Me.Controls.Add(Me.TBX_DESCRIPTION)
        Me.Controls.Add(Me.TBX_PN)
        Me.Controls.Add(Me.LBL_ATA)
        Me.Controls.Add(Me.LBL_MANUFACTURER)
        Me.Controls.Add(Me.LBL_NHA)
        Me.Controls.Add(Me.LBL_DESCRIPTION)
        Me.Controls.Add(Me.LBL_PN)
        Me.Controls.Add(Me.LBL_FAMILY)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_Item"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Receipt entry"
        CType(Me.bind_lgne, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.tab_main.ResumeLayout(False)
        Me.tab_main.PerformLayout()
        CType(Me.bind_condition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bind_devise, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_information.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tab_picture.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EP_DIS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EP_BookOrder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbx_qty As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tab_main As System.Windows.Forms.TabPage
    Friend WithEvents tab_information As System.Windows.Forms.TabPage
    Friend WithEvents tbx_bookedQty As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbx_uom As System.Windows.Forms.ComboBox
    Friend WithEvents cbx_devise As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tbx_baseQty As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tbx_sn As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dtp_exp As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtp_cure As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtp_manuf As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents TBX_Manufacturer As SPM_Core.CacheTools.Tiers.TextBoxTiers
    Friend WithEvents TBX_ATA As System.Windows.Forms.TextBox
    Friend WithEvents TBX_NHA As System.Windows.Forms.TextBox
    Friend WithEvents TBX_DESCRIPTION As System.Windows.Forms.TextBox
    Friend WithEvents TBX_PN As System.Windows.Forms.TextBox
    Friend WithEvents LBL_ATA As System.Windows.Forms.Label
    Friend WithEvents LBL_MANUFACTURER As System.Windows.Forms.Label
    Friend WithEvents LBL_NHA As System.Windows.Forms.Label
    Friend WithEvents LBL_DESCRIPTION As System.Windows.Forms.Label
    Friend WithEvents LBL_PN As System.Windows.Forms.Label
    Friend WithEvents LBL_FAMILY As System.Windows.Forms.Label
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents tab_picture As System.Windows.Forms.TabPage
    Friend WithEvents tab_tracea As System.Windows.Forms.TabPage
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents btn_rf As System.Windows.Forms.Button
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents tbx_stockQty As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents tbx_shippedQty As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbx_availableQty As System.Windows.Forms.TextBox
    Friend WithEvents cbx_depot As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents tbx_bin As System.Windows.Forms.TextBox
    Friend WithEvents CHK_AVAILABLE_FOR_SALE As System.Windows.Forms.CheckBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TextBox28 As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents TextBox30 As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents TextBox31 As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox33 As System.Windows.Forms.TextBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents TextBox34 As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents TextBox35 As System.Windows.Forms.TextBox
    Friend WithEvents btn_pn As System.Windows.Forms.Button
    Friend WithEvents TextBox38 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox37 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox36 As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents bind_lgne As System.Windows.Forms.BindingSource
    Friend WithEvents dtp_importDoc As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtp_physically As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents bind_devise As System.Windows.Forms.BindingSource
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btn_book As System.Windows.Forms.Button
    Friend WithEvents UsR_PictureList1 As SPM.USR_PictureList
    Friend WithEvents tbx_certif As SPM.CCertifTextBox
    Friend WithEvents bind_condition As System.Windows.Forms.BindingSource
    Friend WithEvents cbx_cond As System.Windows.Forms.ComboBox
    Friend WithEvents tbx_frais As SPM.CFraisTextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents EP_DIS As System.Windows.Forms.ErrorProvider
    Friend WithEvents EP As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents EP_BookOrder As System.Windows.Forms.ErrorProvider
End Class
