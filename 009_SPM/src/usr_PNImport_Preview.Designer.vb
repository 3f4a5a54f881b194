<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_PNImport_Preview
    Inherits DRADEREX_Wizard.USR_Wizard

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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grid = New System.Windows.Forms.DataGridView()
        Me.Bind = New System.Windows.Forms.BindingSource(Me.components)
        Me.Dts_PNImport = New TalvoVia.dts_PNImport()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn4 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn5 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PNDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DESCDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FAMILLE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FABRIQUANT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EFFECTIVITY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SERIALISABLE = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.REPARABLE = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ROTABLE = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.PNISFOUNDDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DESCISFOUNDDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.PNISVALIDDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.IDDESCDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDFAMILLEDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDFABRIQUANTDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDUOMDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDEFFECTIVITEDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dts_PNImport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(340, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Please cross check your work and Part Number data, before importing."
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(15, 316)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(446, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Click next to create the part number(s)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'grid
        '
        Me.grid.AllowUserToAddRows = False
        Me.grid.AllowUserToDeleteRows = False
        Me.grid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grid.AutoGenerateColumns = False
        Me.grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PNDataGridViewTextBoxColumn, Me.DESCDataGridViewTextBoxColumn, Me.FAMILLE, Me.FABRIQUANT, Me.UOM, Me.EFFECTIVITY, Me.SERIALISABLE, Me.REPARABLE, Me.ROTABLE, Me.PNISFOUNDDataGridViewCheckBoxColumn, Me.DESCISFOUNDDataGridViewCheckBoxColumn, Me.PNISVALIDDataGridViewCheckBoxColumn, Me.IDDESCDataGridViewTextBoxColumn, Me.IDFAMILLEDataGridViewTextBoxColumn, Me.IDFABRIQUANTDataGridViewTextBoxColumn, Me.IDUOMDataGridViewTextBoxColumn, Me.IDEFFECTIVITEDataGridViewTextBoxColumn})
        Me.grid.DataSource = Me.Bind
        Me.grid.Location = New System.Drawing.Point(15, 44)
        Me.grid.Name = "grid"
        Me.grid.ReadOnly = True
        Me.grid.Size = New System.Drawing.Size(446, 269)
        Me.grid.TabIndex = 1
        '
        'Bind
        '
        Me.Bind.DataMember = "TBL_PNImport"
        Me.Bind.DataSource = Me.Dts_PNImport
        '
        'Dts_PNImport
        '
        Me.Dts_PNImport.DataSetName = "dts_PNImport"
        Me.Dts_PNImport.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "DELAIS"
        Me.DataGridViewTextBoxColumn1.HeaderText = "LEAD-TIME"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "PNISFOUND"
        Me.DataGridViewTextBoxColumn2.HeaderText = "PNISFOUND"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "PNISVALID"
        Me.DataGridViewTextBoxColumn3.HeaderText = "PNISVALID"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "DESC"
        Me.DataGridViewTextBoxColumn4.HeaderText = "DESC"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "IDDESC"
        Me.DataGridViewTextBoxColumn5.HeaderText = "IDDESC"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Visible = False
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "DESCISFOUND"
        Me.DataGridViewTextBoxColumn6.HeaderText = "DESCISFOUND"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Visible = False
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.DataPropertyName = "PNISFOUND"
        Me.DataGridViewCheckBoxColumn1.HeaderText = "PNISFOUND"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.ReadOnly = True
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn1.Visible = False
        Me.DataGridViewCheckBoxColumn1.Width = 60
        '
        'DataGridViewCheckBoxColumn2
        '
        Me.DataGridViewCheckBoxColumn2.DataPropertyName = "DESCISFOUND"
        Me.DataGridViewCheckBoxColumn2.HeaderText = "DESCISFOUND"
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.ReadOnly = True
        Me.DataGridViewCheckBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn2.Visible = False
        Me.DataGridViewCheckBoxColumn2.Width = 60
        '
        'DataGridViewCheckBoxColumn3
        '
        Me.DataGridViewCheckBoxColumn3.DataPropertyName = "PNISVALID"
        Me.DataGridViewCheckBoxColumn3.HeaderText = "PNISVALID"
        Me.DataGridViewCheckBoxColumn3.Name = "DataGridViewCheckBoxColumn3"
        Me.DataGridViewCheckBoxColumn3.ReadOnly = True
        Me.DataGridViewCheckBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn3.Visible = False
        '
        'DataGridViewCheckBoxColumn4
        '
        Me.DataGridViewCheckBoxColumn4.DataPropertyName = "PNISVALID"
        Me.DataGridViewCheckBoxColumn4.HeaderText = "PNISVALID"
        Me.DataGridViewCheckBoxColumn4.Name = "DataGridViewCheckBoxColumn4"
        Me.DataGridViewCheckBoxColumn4.ReadOnly = True
        Me.DataGridViewCheckBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn4.Visible = False
        '
        'DataGridViewCheckBoxColumn5
        '
        Me.DataGridViewCheckBoxColumn5.DataPropertyName = "PNISVALID"
        Me.DataGridViewCheckBoxColumn5.HeaderText = "PNISVALID"
        Me.DataGridViewCheckBoxColumn5.Name = "DataGridViewCheckBoxColumn5"
        Me.DataGridViewCheckBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn5.Visible = False
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "IDFAMILLE"
        Me.DataGridViewTextBoxColumn7.HeaderText = "IDFAMILLE"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Visible = False
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "FAMILLE"
        Me.DataGridViewTextBoxColumn8.HeaderText = "FAMILLE"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Visible = False
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "IDFABRIQUANT"
        Me.DataGridViewTextBoxColumn9.HeaderText = "IDFABRIQUANT"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Visible = False
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "FABRIQUANT"
        Me.DataGridViewTextBoxColumn10.HeaderText = "FABRIQUANT"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Visible = False
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "IDUOM"
        Me.DataGridViewTextBoxColumn11.HeaderText = "IDUOM"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Visible = False
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "UOM"
        Me.DataGridViewTextBoxColumn12.HeaderText = "UOM"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Visible = False
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "IDEFFECTIVITE"
        Me.DataGridViewTextBoxColumn13.HeaderText = "IDEFFECTIVITE"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        '
        'PNDataGridViewTextBoxColumn
        '
        Me.PNDataGridViewTextBoxColumn.DataPropertyName = "PN"
        Me.PNDataGridViewTextBoxColumn.HeaderText = "PN"
        Me.PNDataGridViewTextBoxColumn.Name = "PNDataGridViewTextBoxColumn"
        Me.PNDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DESCDataGridViewTextBoxColumn
        '
        Me.DESCDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.DESCDataGridViewTextBoxColumn.DataPropertyName = "DESC"
        Me.DESCDataGridViewTextBoxColumn.HeaderText = "Description"
        Me.DESCDataGridViewTextBoxColumn.Name = "DESCDataGridViewTextBoxColumn"
        Me.DESCDataGridViewTextBoxColumn.ReadOnly = True
        Me.DESCDataGridViewTextBoxColumn.Width = 85
        '
        'FAMILLE
        '
        Me.FAMILLE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.FAMILLE.DataPropertyName = "FAMILLE"
        Me.FAMILLE.HeaderText = "Familly"
        Me.FAMILLE.Name = "FAMILLE"
        Me.FAMILLE.ReadOnly = True
        Me.FAMILLE.Width = 63
        '
        'FABRIQUANT
        '
        Me.FABRIQUANT.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.FABRIQUANT.DataPropertyName = "FABRIQUANT"
        Me.FABRIQUANT.HeaderText = "Manufacturer"
        Me.FABRIQUANT.Name = "FABRIQUANT"
        Me.FABRIQUANT.ReadOnly = True
        Me.FABRIQUANT.Width = 95
        '
        'UOM
        '
        Me.UOM.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.UOM.DataPropertyName = "UOM"
        Me.UOM.HeaderText = "Base UOM"
        Me.UOM.Name = "UOM"
        Me.UOM.ReadOnly = True
        Me.UOM.Width = 84
        '
        'EFFECTIVITY
        '
        Me.EFFECTIVITY.DataPropertyName = "EFFECTIVITE"
        Me.EFFECTIVITY.HeaderText = "Effectivity"
        Me.EFFECTIVITY.Name = "EFFECTIVITY"
        Me.EFFECTIVITY.ReadOnly = True
        '
        'SERIALISABLE
        '
        Me.SERIALISABLE.DataPropertyName = "SERIALISABLE"
        Me.SERIALISABLE.HeaderText = "Serialized"
        Me.SERIALISABLE.Name = "SERIALISABLE"
        Me.SERIALISABLE.ReadOnly = True
        Me.SERIALISABLE.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SERIALISABLE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.SERIALISABLE.Width = 60
        '
        'REPARABLE
        '
        Me.REPARABLE.DataPropertyName = "REPARABLE"
        Me.REPARABLE.HeaderText = "Repairable"
        Me.REPARABLE.Name = "REPARABLE"
        Me.REPARABLE.ReadOnly = True
        Me.REPARABLE.Width = 60
        '
        'ROTABLE
        '
        Me.ROTABLE.DataPropertyName = "ROTABLE"
        Me.ROTABLE.HeaderText = "Rotable"
        Me.ROTABLE.Name = "ROTABLE"
        Me.ROTABLE.ReadOnly = True
        Me.ROTABLE.Width = 60
        '
        'PNISFOUNDDataGridViewCheckBoxColumn
        '
        Me.PNISFOUNDDataGridViewCheckBoxColumn.DataPropertyName = "PNISFOUND"
        Me.PNISFOUNDDataGridViewCheckBoxColumn.HeaderText = "PNISFOUND"
        Me.PNISFOUNDDataGridViewCheckBoxColumn.Name = "PNISFOUNDDataGridViewCheckBoxColumn"
        Me.PNISFOUNDDataGridViewCheckBoxColumn.ReadOnly = True
        Me.PNISFOUNDDataGridViewCheckBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PNISFOUNDDataGridViewCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.PNISFOUNDDataGridViewCheckBoxColumn.Visible = False
        '
        'DESCISFOUNDDataGridViewCheckBoxColumn
        '
        Me.DESCISFOUNDDataGridViewCheckBoxColumn.DataPropertyName = "DESCISFOUND"
        Me.DESCISFOUNDDataGridViewCheckBoxColumn.HeaderText = "DESCISFOUND"
        Me.DESCISFOUNDDataGridViewCheckBoxColumn.Name = "DESCISFOUNDDataGridViewCheckBoxColumn"
        Me.DESCISFOUNDDataGridViewCheckBoxColumn.ReadOnly = True
        Me.DESCISFOUNDDataGridViewCheckBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DESCISFOUNDDataGridViewCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DESCISFOUNDDataGridViewCheckBoxColumn.Visible = False
        '
        'PNISVALIDDataGridViewCheckBoxColumn
        '
        Me.PNISVALIDDataGridViewCheckBoxColumn.DataPropertyName = "PNISVALID"
        Me.PNISVALIDDataGridViewCheckBoxColumn.HeaderText = "PNISVALID"
        Me.PNISVALIDDataGridViewCheckBoxColumn.Name = "PNISVALIDDataGridViewCheckBoxColumn"
        Me.PNISVALIDDataGridViewCheckBoxColumn.ReadOnly = True
        Me.PNISVALIDDataGridViewCheckBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PNISVALIDDataGridViewCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.PNISVALIDDataGridViewCheckBoxColumn.Visible = False
        '
        'IDDESCDataGridViewTextBoxColumn
        '
        Me.IDDESCDataGridViewTextBoxColumn.DataPropertyName = "IDDESC"
        Me.IDDESCDataGridViewTextBoxColumn.HeaderText = "IDDESC"
        Me.IDDESCDataGridViewTextBoxColumn.Name = "IDDESCDataGridViewTextBoxColumn"
        Me.IDDESCDataGridViewTextBoxColumn.ReadOnly = True
        Me.IDDESCDataGridViewTextBoxColumn.Visible = False
        '
        'IDFAMILLEDataGridViewTextBoxColumn
        '
        Me.IDFAMILLEDataGridViewTextBoxColumn.DataPropertyName = "IDFAMILLE"
        Me.IDFAMILLEDataGridViewTextBoxColumn.HeaderText = "IDFAMILLE"
        Me.IDFAMILLEDataGridViewTextBoxColumn.Name = "IDFAMILLEDataGridViewTextBoxColumn"
        Me.IDFAMILLEDataGridViewTextBoxColumn.ReadOnly = True
        Me.IDFAMILLEDataGridViewTextBoxColumn.Visible = False
        '
        'IDFABRIQUANTDataGridViewTextBoxColumn
        '
        Me.IDFABRIQUANTDataGridViewTextBoxColumn.DataPropertyName = "IDFABRIQUANT"
        Me.IDFABRIQUANTDataGridViewTextBoxColumn.HeaderText = "IDFABRIQUANT"
        Me.IDFABRIQUANTDataGridViewTextBoxColumn.Name = "IDFABRIQUANTDataGridViewTextBoxColumn"
        Me.IDFABRIQUANTDataGridViewTextBoxColumn.ReadOnly = True
        Me.IDFABRIQUANTDataGridViewTextBoxColumn.Visible = False
        '
        'IDUOMDataGridViewTextBoxColumn
        '
        Me.IDUOMDataGridViewTextBoxColumn.DataPropertyName = "IDUOM"
        Me.IDUOMDataGridViewTextBoxColumn.HeaderText = "IDUOM"
        Me.IDUOMDataGridViewTextBoxColumn.Name = "IDUOMDataGridViewTextBoxColumn"
        Me.IDUOMDataGridViewTextBoxColumn.ReadOnly = True
        Me.IDUOMDataGridViewTextBoxColumn.Visible = False
        '
        'IDEFFECTIVITEDataGridViewTextBoxColumn
        '
        Me.IDEFFECTIVITEDataGridViewTextBoxColumn.DataPropertyName = "IDEFFECTIVITE"
        Me.IDEFFECTIVITEDataGridViewTextBoxColumn.HeaderText = "IDEFFECTIVITE"
        Me.IDEFFECTIVITEDataGridViewTextBoxColumn.Name = "IDEFFECTIVITEDataGridViewTextBoxColumn"
        Me.IDEFFECTIVITEDataGridViewTextBoxColumn.ReadOnly = True
        Me.IDEFFECTIVITEDataGridViewTextBoxColumn.Visible = False
        '
        'usr_PNImport_Preview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grid)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "usr_PNImport_Preview"
        Me.Title = "Result preview"
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dts_PNImport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grid As System.Windows.Forms.DataGridView
    Friend WithEvents Dts_PNImport As TalvoVia.dts_PNImport
    Friend WithEvents Bind As System.Windows.Forms.BindingSource
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn3 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn4 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn5 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents PNDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DESCDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FAMILLE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FABRIQUANT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EFFECTIVITY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SERIALISABLE As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents REPARABLE As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ROTABLE As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents PNISFOUNDDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DESCISFOUNDDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents PNISVALIDDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents IDDESCDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDFAMILLEDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDFABRIQUANTDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDUOMDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDEFFECTIVITEDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
