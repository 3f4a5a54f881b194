<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_packingList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_packingList))
        Me.Tab = New System.Windows.Forms.TabControl
        Me.Tab_General = New System.Windows.Forms.TabPage
        Me.tbx_numdoc = New System.Windows.Forms.TextBox
        Me.Bind_Packing = New System.Windows.Forms.BindingSource(Me.components)
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.cbx_print = New System.Windows.Forms.ComboBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.tbt_customer = New SPM_Core.CacheTools.Tiers.TextBoxTiers
        Me.cbx_site = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.tbx_nbBoite = New System.Windows.Forms.TextBox
        Me.tbx_description = New System.Windows.Forms.TextBox
        Me.tbx_incoterm = New System.Windows.Forms.TextBox
        Me.tbx_contrat = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtp_packing = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbx_user = New System.Windows.Forms.TextBox
        Me.Tab_Address = New System.Windows.Forms.TabPage
        Me.UsR_DeliveryAddress1 = New SPM.USR_DeliveryAddress
        Me.Tab_Comment = New System.Windows.Forms.TabPage
        Me.tbx_comment = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cbx_unitePoids = New System.Windows.Forms.ComboBox
        Me.Bind_poids = New System.Windows.Forms.BindingSource(Me.components)
        Me.tbx_totalGrossWeight = New System.Windows.Forms.TextBox
        Me.grid = New System.Windows.Forms.DataGridView
        Me.ctx = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctx_open = New System.Windows.Forms.ToolStripMenuItem
        Me.ctx_add = New System.Windows.Forms.ToolStripMenuItem
        Me.ctx_remove = New System.Windows.Forms.ToolStripMenuItem
        Me.tbx_totalNetWeight = New System.Windows.Forms.TextBox
        Me.Bind_lgn = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Tab.SuspendLayout()
        Me.Tab_General.SuspendLayout()
        CType(Me.Bind_Packing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Address.SuspendLayout()
        Me.Tab_Comment.SuspendLayout()
        CType(Me.Bind_poids, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctx.SuspendLayout()
        CType(Me.Bind_lgn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Tab
        '
        Me.Tab.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tab.Controls.Add(Me.Tab_General)
        Me.Tab.Controls.Add(Me.Tab_Address)
        Me.Tab.Controls.Add(Me.Tab_Comment)
        Me.Tab.Location = New System.Drawing.Point(12, 12)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(803, 186)
        Me.Tab.TabIndex = 0
        '
        'Tab_General
        '
        Me.Tab_General.Controls.Add(Me.tbx_numdoc)
        Me.Tab_General.Controls.Add(Me.TextBox4)
        Me.Tab_General.Controls.Add(Me.Label16)
        Me.Tab_General.Controls.Add(Me.TextBox3)
        Me.Tab_General.Controls.Add(Me.cbx_print)
        Me.Tab_General.Controls.Add(Me.TextBox2)
        Me.Tab_General.Controls.Add(Me.TextBox1)
        Me.Tab_General.Controls.Add(Me.tbt_customer)
        Me.Tab_General.Controls.Add(Me.Label17)
        Me.Tab_General.Controls.Add(Me.cbx_site)
        Me.Tab_General.Controls.Add(Me.Label8)
        Me.Tab_General.Controls.Add(Me.Label15)
        Me.Tab_General.Controls.Add(Me.Label14)
        Me.Tab_General.Controls.Add(Me.Label13)
        Me.Tab_General.Controls.Add(Me.Label12)
        Me.Tab_General.Controls.Add(Me.Label6)
        Me.Tab_General.Controls.Add(Me.tbx_nbBoite)
        Me.Tab_General.Controls.Add(Me.tbx_description)
        Me.Tab_General.Controls.Add(Me.tbx_incoterm)
        Me.Tab_General.Controls.Add(Me.tbx_contrat)
        Me.Tab_General.Controls.Add(Me.Label9)
        Me.Tab_General.Controls.Add(Me.Label7)
        Me.Tab_General.Controls.Add(Me.Label4)
        Me.Tab_General.Controls.Add(Me.Label1)
        Me.Tab_General.Controls.Add(Me.Label3)
        Me.Tab_General.Controls.Add(Me.dtp_packing)
        Me.Tab_General.Controls.Add(Me.Label2)
        Me.Tab_General.Controls.Add(Me.tbx_user)
        Me.Tab_General.Location = New System.Drawing.Point(4, 22)
        Me.Tab_General.Name = "Tab_General"
        Me.Tab_General.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_General.Size = New System.Drawing.Size(795, 160)
        Me.Tab_General.TabIndex = 0
        Me.Tab_General.Text = "General"
        Me.Tab_General.UseVisualStyleBackColor = True
        '
        'tbx_numdoc
        '
        Me.tbx_numdoc.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Packing, "NUMDOC", True))
        Me.tbx_numdoc.Location = New System.Drawing.Point(96, 18)
        Me.tbx_numdoc.Name = "tbx_numdoc"
        Me.tbx_numdoc.ReadOnly = True
        Me.tbx_numdoc.Size = New System.Drawing.Size(177, 20)
        Me.tbx_numdoc.TabIndex = 13
        '
        'Bind_Packing
        '
        Me.Bind_Packing.DataMember = "TBL_PACKINGLIST"
        '
        'TextBox4
        '
        Me.TextBox4.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Packing, "PALLET", True))
        Me.TextBox4.Location = New System.Drawing.Point(672, 96)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(70, 20)
        Me.TextBox4.TabIndex = 11
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(308, 125)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(51, 31)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "Print template"
        '
        'TextBox3
        '
        Me.TextBox3.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Packing, "PLASTIC", True))
        Me.TextBox3.Location = New System.Drawing.Point(672, 70)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(70, 20)
        Me.TextBox3.TabIndex = 11
        '
        'cbx_print
        '
        Me.cbx_print.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Packing, "NOMPRINT", True))
        Me.cbx_print.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_print.FormattingEnabled = True
        Me.cbx_print.Location = New System.Drawing.Point(402, 122)
        Me.cbx_print.Name = "cbx_print"
        Me.cbx_print.Size = New System.Drawing.Size(177, 21)
        Me.cbx_print.TabIndex = 12
        '
        'TextBox2
        '
        Me.TextBox2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Packing, "WOODEN", True))
        Me.TextBox2.Location = New System.Drawing.Point(672, 44)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(70, 20)
        Me.TextBox2.TabIndex = 11
        '
        'TextBox1
        '
        Me.TextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Packing, "CARDBOARD", True))
        Me.TextBox1.Location = New System.Drawing.Point(672, 18)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(70, 20)
        Me.TextBox1.TabIndex = 11
        '
        'tbt_customer
        '
        Me.tbt_customer.Enabled = False
        Me.tbt_customer.Location = New System.Drawing.Point(96, 46)
        Me.tbt_customer.Name = "tbt_customer"
        Me.tbt_customer.Size = New System.Drawing.Size(177, 20)
        Me.tbt_customer.TabIndex = 10
        Me.tbt_customer.TypeDeTiers = TalvoVia.RSCache.typeCacheTiers.Client
        '
        'cbx_site
        '
        Me.cbx_site.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Packing, "IDSITE", True))
        Me.cbx_site.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_site.Enabled = False
        Me.cbx_site.FormattingEnabled = True
        Me.cbx_site.Location = New System.Drawing.Point(96, 72)
        Me.cbx_site.Name = "cbx_site"
        Me.cbx_site.Size = New System.Drawing.Size(177, 21)
        Me.cbx_site.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(308, 47)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Description"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(610, 99)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(33, 13)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "Pallet"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(610, 73)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(38, 13)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "Plastic"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(610, 47)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 13)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "Wooden"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(610, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 13)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "Cardboard"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(308, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Nb of boxes"
        '
        'tbx_nbBoite
        '
        Me.tbx_nbBoite.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Packing, "NBBOITE", True))
        Me.tbx_nbBoite.Location = New System.Drawing.Point(402, 18)
        Me.tbx_nbBoite.Name = "tbx_nbBoite"
        Me.tbx_nbBoite.Size = New System.Drawing.Size(36, 20)
        Me.tbx_nbBoite.TabIndex = 1
        '
        'tbx_description
        '
        Me.tbx_description.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Packing, "DESCRIPTION", True))
        Me.tbx_description.Location = New System.Drawing.Point(402, 44)
        Me.tbx_description.Name = "tbx_description"
        Me.tbx_description.Size = New System.Drawing.Size(177, 20)
        Me.tbx_description.TabIndex = 1
        '
        'tbx_incoterm
        '
        Me.tbx_incoterm.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Packing, "INCOTERMS", True))
        Me.tbx_incoterm.Location = New System.Drawing.Point(402, 70)
        Me.tbx_incoterm.Name = "tbx_incoterm"
        Me.tbx_incoterm.Size = New System.Drawing.Size(177, 20)
        Me.tbx_incoterm.TabIndex = 1
        '
        'tbx_contrat
        '
        Me.tbx_contrat.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Packing, "NUMCONTRAT", True))
        Me.tbx_contrat.Location = New System.Drawing.Point(402, 96)
        Me.tbx_contrat.Name = "tbx_contrat"
        Me.tbx_contrat.Size = New System.Drawing.Size(177, 20)
        Me.tbx_contrat.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(308, 73)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 13)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Incoterm"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(0, 75)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(25, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Site"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(0, 21)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(71, 13)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "Packing list #"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(308, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Contract #"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(0, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Customer"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(0, 130)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Date"
        '
        'dtp_packing
        '
        Me.dtp_packing.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.Bind_Packing, "DATEPACKING", True))
        Me.dtp_packing.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_packing.Location = New System.Drawing.Point(96, 124)
        Me.dtp_packing.Name = "dtp_packing"
        Me.dtp_packing.Size = New System.Drawing.Size(177, 20)
        Me.dtp_packing.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(0, 101)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "User"
        '
        'tbx_user
        '
        Me.tbx_user.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Packing, "USER_CREATEUR", True))
        Me.tbx_user.Enabled = False
        Me.tbx_user.Location = New System.Drawing.Point(96, 98)
        Me.tbx_user.Name = "tbx_user"
        Me.tbx_user.Size = New System.Drawing.Size(177, 20)
        Me.tbx_user.TabIndex = 1
        '
        'Tab_Address
        '
        Me.Tab_Address.AutoScroll = True
        Me.Tab_Address.AutoScrollMargin = New System.Drawing.Size(0, 150)
        Me.Tab_Address.AutoScrollMinSize = New System.Drawing.Size(0, 10)
        Me.Tab_Address.Controls.Add(Me.UsR_DeliveryAddress1)
        Me.Tab_Address.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Address.Name = "Tab_Address"
        Me.Tab_Address.Size = New System.Drawing.Size(795, 160)
        Me.Tab_Address.TabIndex = 2
        Me.Tab_Address.Text = "Address"
        Me.Tab_Address.UseVisualStyleBackColor = True
        '
        'UsR_DeliveryAddress1
        '
        Me.UsR_DeliveryAddress1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsR_DeliveryAddress1.Location = New System.Drawing.Point(0, 0)
        Me.UsR_DeliveryAddress1.Name = "UsR_DeliveryAddress1"
        Me.UsR_DeliveryAddress1.Size = New System.Drawing.Size(795, 160)
        Me.UsR_DeliveryAddress1.TabIndex = 0
        Me.UsR_DeliveryAddress1.Type = SPM.FRM_DocListe.ETypeNewList.RepairRequisition
        '
        'Tab_Comment
        '
        Me.Tab_Comment.Controls.Add(Me.tbx_comment)
        Me.Tab_Comment.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Comment.Name = "Tab_Comment"
        Me.Tab_Comment.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Comment.Size = New System.Drawing.Size(795, 160)
        Me.Tab_Comment.TabIndex = 1
        Me.Tab_Comment.Text = "Comment"
        Me.Tab_Comment.UseVisualStyleBackColor = True
        '
        'tbx_comment
        '
        Me.tbx_comment.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Packing, "COMMENT", True))
        Me.tbx_comment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbx_comment.Location = New System.Drawing.Point(3, 3)
        Me.tbx_comment.Multiline = True
        Me.tbx_comment.Name = "tbx_comment"
        Me.tbx_comment.Size = New System.Drawing.Size(789, 154)
        Me.tbx_comment.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(632, 411)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Total gross weight"
        '
        'cbx_unitePoids
        '
        Me.cbx_unitePoids.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbx_unitePoids.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Packing, "IDUNITEPOIDS", True))
        Me.cbx_unitePoids.DataSource = Me.Bind_poids
        Me.cbx_unitePoids.DisplayMember = "libelle"
        Me.cbx_unitePoids.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_unitePoids.FormattingEnabled = True
        Me.cbx_unitePoids.Location = New System.Drawing.Point(726, 434)
        Me.cbx_unitePoids.Name = "cbx_unitePoids"
        Me.cbx_unitePoids.Size = New System.Drawing.Size(89, 21)
        Me.cbx_unitePoids.TabIndex = 4
        Me.cbx_unitePoids.ValueMember = "id"
        '
        'Bind_poids
        '
        Me.Bind_poids.DataMember = "Poids"
        '
        'tbx_totalGrossWeight
        '
        Me.tbx_totalGrossWeight.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbx_totalGrossWeight.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Packing, "TOTALGROSSWEIGHT", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, Nothing, "N2"))
        Me.tbx_totalGrossWeight.Location = New System.Drawing.Point(726, 408)
        Me.tbx_totalGrossWeight.Name = "tbx_totalGrossWeight"
        Me.tbx_totalGrossWeight.Size = New System.Drawing.Size(89, 20)
        Me.tbx_totalGrossWeight.TabIndex = 2
        Me.tbx_totalGrossWeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grid
        '
        Me.grid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid.ContextMenuStrip = Me.ctx
        Me.grid.Location = New System.Drawing.Point(12, 200)
        Me.grid.Name = "grid"
        Me.grid.Size = New System.Drawing.Size(803, 176)
        Me.grid.TabIndex = 1
        '
        'ctx
        '
        Me.ctx.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_open, Me.ctx_add, Me.ctx_remove})
        Me.ctx.Name = "ctx"
        Me.ctx.Size = New System.Drawing.Size(199, 70)
        '
        'ctx_open
        '
        Me.ctx_open.Image = My.Resources.Resources.open
        Me.ctx_open.Name = "ctx_open"
        Me.ctx_open.Size = New System.Drawing.Size(198, 22)
        Me.ctx_open.Text = "Open DN"
        '
        'ctx_add
        '
        Me.ctx_add.Name = "ctx_add"
        Me.ctx_add.Size = New System.Drawing.Size(198, 22)
        Me.ctx_add.Text = "Add items from DN"
        '
        'ctx_remove
        '
        Me.ctx_remove.Name = "ctx_remove"
        Me.ctx_remove.Size = New System.Drawing.Size(198, 22)
        Me.ctx_remove.Text = "Remove items from DN"
        '
        'tbx_totalNetWeight
        '
        Me.tbx_totalNetWeight.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbx_totalNetWeight.Enabled = False
        Me.tbx_totalNetWeight.Location = New System.Drawing.Point(726, 382)
        Me.tbx_totalNetWeight.Name = "tbx_totalNetWeight"
        Me.tbx_totalNetWeight.Size = New System.Drawing.Size(89, 20)
        Me.tbx_totalNetWeight.TabIndex = 2
        Me.tbx_totalNetWeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Bind_lgn
        '
        Me.Bind_lgn.DataMember = "TBL_VLGNEXPCLIENT_PKG"
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(632, 385)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(83, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Total net weight"
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(632, 437)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(61, 13)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Weight unit"
        '
        'frm_packingList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(827, 464)
        Me.Controls.Add(Me.tbx_totalGrossWeight)
        Me.Controls.Add(Me.Tab)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cbx_unitePoids)
        Me.Controls.Add(Me.tbx_totalNetWeight)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.grid)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_packingList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Packing list"
        Me.Tab.ResumeLayout(False)
        Me.Tab_General.ResumeLayout(False)
        Me.Tab_General.PerformLayout()
        CType(Me.Bind_Packing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Address.ResumeLayout(False)
        Me.Tab_Comment.ResumeLayout(False)
        Me.Tab_Comment.PerformLayout()
        CType(Me.Bind_poids, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctx.ResumeLayout(False)
        CType(Me.Bind_lgn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Tab As System.Windows.Forms.TabControl
    Friend WithEvents Tab_General As System.Windows.Forms.TabPage
    Friend WithEvents dtp_packing As System.Windows.Forms.DateTimePicker
    Friend WithEvents Tab_Comment As System.Windows.Forms.TabPage
    Friend WithEvents tbx_comment As System.Windows.Forms.TextBox
    Friend WithEvents tbx_totalGrossWeight As System.Windows.Forms.TextBox
    Friend WithEvents tbx_user As System.Windows.Forms.TextBox
    Friend WithEvents tbx_contrat As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbx_unitePoids As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents grid As System.Windows.Forms.DataGridView
    Friend WithEvents tbx_description As System.Windows.Forms.TextBox
    Friend WithEvents Bind_poids As System.Windows.Forms.BindingSource
    Friend WithEvents Bind_Packing As System.Windows.Forms.BindingSource
    Friend WithEvents tbx_nbBoite As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbx_incoterm As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tbx_totalNetWeight As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Bind_lgn As System.Windows.Forms.BindingSource
    Friend WithEvents cbx_site As System.Windows.Forms.ComboBox
    Friend WithEvents tbt_customer As SPM_Core.CacheTools.Tiers.TextBoxTiers
    Friend WithEvents ctx As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctx_remove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_add As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tab_Address As System.Windows.Forms.TabPage
    Friend WithEvents UsR_DeliveryAddress1 As SPM.USR_DeliveryAddress
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cbx_print As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents tbx_numdoc As System.Windows.Forms.TextBox

End Class
