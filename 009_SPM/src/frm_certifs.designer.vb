<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_certifs
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_certifs))
        Me.grid = New System.Windows.Forms.DataGridView()
        Me.Libelle = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Bind_certifLibelle = New System.Windows.Forms.BindingSource(Me.components)
        Me.IDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDCERTIFDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDTIERSFOURDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDTRACEDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TRACKINGNUMBERDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DATECERTIFDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FICHIERDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bind_certif = New System.Windows.Forms.BindingSource(Me.components)
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_add = New System.Windows.Forms.Button()
        Me.btn_remove = New System.Windows.Forms.Button()
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.btn_ok = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbx_trace = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtp = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.btn_file = New System.Windows.Forms.Button()
        Me.EP = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.DataGridViewComboBoxColumn1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.TBT_orga = New SPM_Core.CacheTools.Tiers.TextBoxTiers()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cbx_certif = New System.Windows.Forms.ComboBox()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_certifLibelle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bind_certif, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grid
        '
        Me.grid.AllowUserToAddRows = False
        Me.grid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grid.AutoGenerateColumns = False
        Me.grid.BackgroundColor = System.Drawing.Color.White
        Me.grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid.ColumnHeadersVisible = False
        Me.grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Libelle, Me.IDDataGridViewTextBoxColumn, Me.IDCERTIFDataGridViewTextBoxColumn, Me.IDTIERSFOURDataGridViewTextBoxColumn, Me.IDTRACEDataGridViewTextBoxColumn, Me.TRACKINGNUMBERDataGridViewTextBoxColumn, Me.DATECERTIFDataGridViewTextBoxColumn, Me.FICHIERDataGridViewTextBoxColumn})
        Me.grid.DataSource = Me.bind_certif
        Me.grid.Location = New System.Drawing.Point(12, 12)
        Me.grid.Name = "grid"
        Me.grid.RowHeadersVisible = False
        Me.grid.Size = New System.Drawing.Size(174, 193)
        Me.grid.TabIndex = 0
        '
        'Libelle
        '
        Me.Libelle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Libelle.DataPropertyName = "IDCERTIF"
        Me.Libelle.DataSource = Me.Bind_certifLibelle
        Me.Libelle.DisplayMember = "libelle"
        Me.Libelle.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.Libelle.HeaderText = "Certification"
        Me.Libelle.Name = "Libelle"
        Me.Libelle.ValueMember = "id"
        '
        'Bind_certifLibelle
        '
        Me.Bind_certifLibelle.DataMember = "Certifications"
        '
        'IDDataGridViewTextBoxColumn
        '
        Me.IDDataGridViewTextBoxColumn.DataPropertyName = "ID"
        Me.IDDataGridViewTextBoxColumn.HeaderText = "ID"
        Me.IDDataGridViewTextBoxColumn.Name = "IDDataGridViewTextBoxColumn"
        '
        'IDCERTIFDataGridViewTextBoxColumn
        '
        Me.IDCERTIFDataGridViewTextBoxColumn.DataPropertyName = "IDCERTIF"
        Me.IDCERTIFDataGridViewTextBoxColumn.HeaderText = "IDCERTIF"
        Me.IDCERTIFDataGridViewTextBoxColumn.Name = "IDCERTIFDataGridViewTextBoxColumn"
        '
        'IDTIERSFOURDataGridViewTextBoxColumn
        '
        Me.IDTIERSFOURDataGridViewTextBoxColumn.DataPropertyName = "IDTIERS_FOUR"
        Me.IDTIERSFOURDataGridViewTextBoxColumn.HeaderText = "IDTIERS_FOUR"
        Me.IDTIERSFOURDataGridViewTextBoxColumn.Name = "IDTIERSFOURDataGridViewTextBoxColumn"
        '
        'IDTRACEDataGridViewTextBoxColumn
        '
        Me.IDTRACEDataGridViewTextBoxColumn.DataPropertyName = "IDTRACE"
        Me.IDTRACEDataGridViewTextBoxColumn.HeaderText = "IDTRACE"
        Me.IDTRACEDataGridViewTextBoxColumn.Name = "IDTRACEDataGridViewTextBoxColumn"
        '
        'TRACKINGNUMBERDataGridViewTextBoxColumn
        '
        Me.TRACKINGNUMBERDataGridViewTextBoxColumn.DataPropertyName = "TRACKINGNUMBER"
        Me.TRACKINGNUMBERDataGridViewTextBoxColumn.HeaderText = "TRACKINGNUMBER"
        Me.TRACKINGNUMBERDataGridViewTextBoxColumn.Name = "TRACKINGNUMBERDataGridViewTextBoxColumn"
        '
        'DATECERTIFDataGridViewTextBoxColumn
        '
        Me.DATECERTIFDataGridViewTextBoxColumn.DataPropertyName = "DATECERTIF"
        Me.DATECERTIFDataGridViewTextBoxColumn.HeaderText = "DATECERTIF"
        Me.DATECERTIFDataGridViewTextBoxColumn.Name = "DATECERTIFDataGridViewTextBoxColumn"
        '
        'FICHIERDataGridViewTextBoxColumn
        '
        Me.FICHIERDataGridViewTextBoxColumn.DataPropertyName = "FICHIER"
        Me.FICHIERDataGridViewTextBoxColumn.HeaderText = "FICHIER"
        Me.FICHIERDataGridViewTextBoxColumn.Name = "FICHIERDataGridViewTextBoxColumn"
        '
        'bind_certif
        '
        Me.bind_certif.DataMember = "TBL_CERTIF_LGNE"
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_certif, "TRACKINGNUMBER", True))
        Me.TextBox1.Location = New System.Drawing.Point(303, 39)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(183, 20)
        Me.TextBox1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(192, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Approval number"
        '
        'btn_add
        '
        Me.btn_add.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_add.Image = My.Resources.Resources.add
        Me.btn_add.Location = New System.Drawing.Point(12, 211)
        Me.btn_add.Name = "btn_add"
        Me.btn_add.Size = New System.Drawing.Size(30, 23)
        Me.btn_add.TabIndex = 3
        Me.btn_add.UseVisualStyleBackColor = True
        '
        'btn_remove
        '
        Me.btn_remove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_remove.Image = My.Resources.Resources.delete
        Me.btn_remove.Location = New System.Drawing.Point(48, 211)
        Me.btn_remove.Name = "btn_remove"
        Me.btn_remove.Size = New System.Drawing.Size(30, 23)
        Me.btn_remove.TabIndex = 3
        Me.btn_remove.UseVisualStyleBackColor = True
        '
        'btn_cancel
        '
        Me.btn_cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_cancel.Location = New System.Drawing.Point(411, 211)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(75, 23)
        Me.btn_cancel.TabIndex = 4
        Me.btn_cancel.Text = "Cancel"
        Me.btn_cancel.UseVisualStyleBackColor = True
        '
        'btn_ok
        '
        Me.btn_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ok.Location = New System.Drawing.Point(330, 211)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(75, 23)
        Me.btn_ok.TabIndex = 4
        Me.btn_ok.Text = "OK"
        Me.btn_ok.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(192, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(103, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Approved org. name"
        '
        'cbx_trace
        '
        Me.cbx_trace.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbx_trace.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bind_certif, "IDTRACE", True))
        Me.cbx_trace.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_trace.FormattingEnabled = True
        Me.cbx_trace.Location = New System.Drawing.Point(303, 91)
        Me.cbx_trace.Name = "cbx_trace"
        Me.cbx_trace.Size = New System.Drawing.Size(183, 21)
        Me.cbx_trace.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(192, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Certification trace"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(192, 121)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Tag date"
        '
        'dtp
        '
        Me.dtp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtp.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.bind_certif, "DATECERTIF", True))
        Me.dtp.Location = New System.Drawing.Point(303, 118)
        Me.dtp.Name = "dtp"
        Me.dtp.ShowCheckBox = True
        Me.dtp.Size = New System.Drawing.Size(183, 20)
        Me.dtp.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(192, 147)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "File"
        '
        'TextBox3
        '
        Me.TextBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox3.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_certif, "FICHIER", True))
        Me.TextBox3.Location = New System.Drawing.Point(303, 144)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(152, 20)
        Me.TextBox3.TabIndex = 1
        '
        'btn_file
        '
        Me.btn_file.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_file.Location = New System.Drawing.Point(461, 144)
        Me.btn_file.Name = "btn_file"
        Me.btn_file.Size = New System.Drawing.Size(25, 20)
        Me.btn_file.TabIndex = 9
        Me.btn_file.Text = "..."
        Me.btn_file.UseVisualStyleBackColor = True
        '
        'EP
        '
        Me.EP.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.EP.ContainerControl = Me
        '
        'DataGridViewComboBoxColumn1
        '
        Me.DataGridViewComboBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewComboBoxColumn1.DataPropertyName = "IDCERTIF"
        Me.DataGridViewComboBoxColumn1.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.DataGridViewComboBoxColumn1.HeaderText = "Certification"
        Me.DataGridViewComboBoxColumn1.Name = "DataGridViewComboBoxColumn1"
        Me.DataGridViewComboBoxColumn1.ReadOnly = True
        '
        'TBT_orga
        '
        Me.TBT_orga.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TBT_orga.Location = New System.Drawing.Point(303, 65)
        Me.TBT_orga.Name = "TBT_orga"
        Me.TBT_orga.Size = New System.Drawing.Size(183, 20)
        Me.TBT_orga.TabIndex = 25
        Me.TBT_orga.TypeDeTiers = TalvoVia.RSCache.typeCacheTiers.ORGA
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "ID"
        Me.DataGridViewTextBoxColumn1.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "IDCERTIF"
        Me.DataGridViewTextBoxColumn2.HeaderText = "IDCERTIF"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "IDTIERS_FOUR"
        Me.DataGridViewTextBoxColumn3.HeaderText = "IDTIERS_FOUR"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "IDTRACE"
        Me.DataGridViewTextBoxColumn4.HeaderText = "IDTRACE"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "TRACKINGNUMBER"
        Me.DataGridViewTextBoxColumn5.HeaderText = "TRACKINGNUMBER"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "DATECERTIF"
        Me.DataGridViewTextBoxColumn6.HeaderText = "DATECERTIF"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "FICHIER"
        Me.DataGridViewTextBoxColumn7.HeaderText = "FICHIER"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(192, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Certification"
        '
        'cbx_certif
        '
        Me.cbx_certif.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbx_certif.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.bind_certif, "IDCERTIF", True))
        Me.cbx_certif.DataSource = Me.Bind_certifLibelle
        Me.cbx_certif.DisplayMember = "libelle"
        Me.cbx_certif.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_certif.FormattingEnabled = True
        Me.cbx_certif.Location = New System.Drawing.Point(303, 12)
        Me.cbx_certif.Name = "cbx_certif"
        Me.cbx_certif.Size = New System.Drawing.Size(183, 21)
        Me.cbx_certif.TabIndex = 26
        Me.cbx_certif.ValueMember = "id"
        '
        'frm_certifs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(498, 246)
        Me.Controls.Add(Me.cbx_certif)
        Me.Controls.Add(Me.TBT_orga)
        Me.Controls.Add(Me.btn_file)
        Me.Controls.Add(Me.dtp)
        Me.Controls.Add(Me.cbx_trace)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.btn_cancel)
        Me.Controls.Add(Me.btn_remove)
        Me.Controls.Add(Me.btn_add)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.grid)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(514, 282)
        Me.Name = "frm_certifs"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Certificate(s)"
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_certifLibelle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bind_certif, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Bind_certifLibelle As System.Windows.Forms.BindingSource
    Friend WithEvents bind_certif As System.Windows.Forms.BindingSource
    Friend WithEvents grid As System.Windows.Forms.DataGridView
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_add As System.Windows.Forms.Button
    Friend WithEvents btn_remove As System.Windows.Forms.Button
    Friend WithEvents btn_cancel As System.Windows.Forms.Button
    Friend WithEvents btn_ok As System.Windows.Forms.Button
    Friend WithEvents DataGridViewComboBoxColumn1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Libelle As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents IDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDCERTIFDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDTIERSFOURDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDTRACEDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TRACKINGNUMBERDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DATECERTIFDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FICHIERDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbx_trace As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtp As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents btn_file As System.Windows.Forms.Button
    Friend WithEvents EP As System.Windows.Forms.ErrorProvider
    Friend WithEvents TBT_orga As SPM_Core.CacheTools.Tiers.TextBoxTiers
    Friend WithEvents cbx_certif As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
