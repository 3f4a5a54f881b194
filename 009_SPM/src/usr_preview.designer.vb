<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_preview
    Inherits AMS_Wizard.USR_Wizard

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.grid = New System.Windows.Forms.DataGridView
        Me.PNDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MINVALUEDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TARIFDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DEVISEDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CONDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.UOMDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DELAIS = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IDDeviseDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IDBREAKDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IDCONDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IDUOMDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DATEPRICEDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ISFOUNDDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.IDREFDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Bind = New System.Windows.Forms.BindingSource(Me.components)
        Me.Dts_priceList = New TalvoVia.dts_priceList
        Me.Label2 = New System.Windows.Forms.Label
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dts_priceList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(12, 313)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(446, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Click next to import the price list"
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
        Me.grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PNDataGridViewTextBoxColumn, Me.MINVALUEDataGridViewTextBoxColumn, Me.TARIFDataGridViewTextBoxColumn, Me.DEVISEDataGridViewTextBoxColumn, Me.CONDDataGridViewTextBoxColumn, Me.UOMDataGridViewTextBoxColumn, Me.DELAIS, Me.IDDeviseDataGridViewTextBoxColumn, Me.IDBREAKDataGridViewTextBoxColumn, Me.IDCONDDataGridViewTextBoxColumn, Me.IDUOMDataGridViewTextBoxColumn, Me.DATEPRICEDataGridViewTextBoxColumn, Me.ISFOUNDDataGridViewCheckBoxColumn, Me.IDREFDataGridViewTextBoxColumn})
        Me.grid.DataSource = Me.Bind
        Me.grid.Location = New System.Drawing.Point(12, 41)
        Me.grid.Name = "grid"
        Me.grid.ReadOnly = True
        Me.grid.Size = New System.Drawing.Size(446, 241)
        Me.grid.TabIndex = 1
        '
        'PNDataGridViewTextBoxColumn
        '
        Me.PNDataGridViewTextBoxColumn.DataPropertyName = "PN"
        Me.PNDataGridViewTextBoxColumn.HeaderText = "PN"
        Me.PNDataGridViewTextBoxColumn.Name = "PNDataGridViewTextBoxColumn"
        Me.PNDataGridViewTextBoxColumn.ReadOnly = True
        '
        'MINVALUEDataGridViewTextBoxColumn
        '
        Me.MINVALUEDataGridViewTextBoxColumn.DataPropertyName = "MINVALUE"
        Me.MINVALUEDataGridViewTextBoxColumn.HeaderText = "MINVALUE"
        Me.MINVALUEDataGridViewTextBoxColumn.Name = "MINVALUEDataGridViewTextBoxColumn"
        Me.MINVALUEDataGridViewTextBoxColumn.ReadOnly = True
        '
        'TARIFDataGridViewTextBoxColumn
        '
        Me.TARIFDataGridViewTextBoxColumn.DataPropertyName = "TARIF"
        Me.TARIFDataGridViewTextBoxColumn.HeaderText = "PRICE"
        Me.TARIFDataGridViewTextBoxColumn.Name = "TARIFDataGridViewTextBoxColumn"
        Me.TARIFDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DEVISEDataGridViewTextBoxColumn
        '
        Me.DEVISEDataGridViewTextBoxColumn.DataPropertyName = "DEVISE"
        Me.DEVISEDataGridViewTextBoxColumn.HeaderText = "CURRENCY"
        Me.DEVISEDataGridViewTextBoxColumn.Name = "DEVISEDataGridViewTextBoxColumn"
        Me.DEVISEDataGridViewTextBoxColumn.ReadOnly = True
        '
        'CONDDataGridViewTextBoxColumn
        '
        Me.CONDDataGridViewTextBoxColumn.DataPropertyName = "COND"
        Me.CONDDataGridViewTextBoxColumn.HeaderText = "COND"
        Me.CONDDataGridViewTextBoxColumn.Name = "CONDDataGridViewTextBoxColumn"
        Me.CONDDataGridViewTextBoxColumn.ReadOnly = True
        '
        'UOMDataGridViewTextBoxColumn
        '
        Me.UOMDataGridViewTextBoxColumn.DataPropertyName = "UOM"
        Me.UOMDataGridViewTextBoxColumn.HeaderText = "UOM"
        Me.UOMDataGridViewTextBoxColumn.Name = "UOMDataGridViewTextBoxColumn"
        Me.UOMDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DELAIS
        '
        Me.DELAIS.DataPropertyName = "DELAIS"
        Me.DELAIS.HeaderText = "LEAD-TIME"
        Me.DELAIS.Name = "DELAIS"
        Me.DELAIS.ReadOnly = True
        '
        'IDDeviseDataGridViewTextBoxColumn
        '
        Me.IDDeviseDataGridViewTextBoxColumn.DataPropertyName = "IDDevise"
        Me.IDDeviseDataGridViewTextBoxColumn.HeaderText = "IDDevise"
        Me.IDDeviseDataGridViewTextBoxColumn.Name = "IDDeviseDataGridViewTextBoxColumn"
        Me.IDDeviseDataGridViewTextBoxColumn.ReadOnly = True
        Me.IDDeviseDataGridViewTextBoxColumn.Visible = False
        '
        'IDBREAKDataGridViewTextBoxColumn
        '
        Me.IDBREAKDataGridViewTextBoxColumn.DataPropertyName = "IDBREAK"
        Me.IDBREAKDataGridViewTextBoxColumn.HeaderText = "IDBREAK"
        Me.IDBREAKDataGridViewTextBoxColumn.Name = "IDBREAKDataGridViewTextBoxColumn"
        Me.IDBREAKDataGridViewTextBoxColumn.ReadOnly = True
        Me.IDBREAKDataGridViewTextBoxColumn.Visible = False
        '
        'IDCONDDataGridViewTextBoxColumn
        '
        Me.IDCONDDataGridViewTextBoxColumn.DataPropertyName = "IDCOND"
        Me.IDCONDDataGridViewTextBoxColumn.HeaderText = "IDCOND"
        Me.IDCONDDataGridViewTextBoxColumn.Name = "IDCONDDataGridViewTextBoxColumn"
        Me.IDCONDDataGridViewTextBoxColumn.ReadOnly = True
        Me.IDCONDDataGridViewTextBoxColumn.Visible = False
        '
        'IDUOMDataGridViewTextBoxColumn
        '
        Me.IDUOMDataGridViewTextBoxColumn.DataPropertyName = "IDUOM"
        Me.IDUOMDataGridViewTextBoxColumn.HeaderText = "IDUOM"
        Me.IDUOMDataGridViewTextBoxColumn.Name = "IDUOMDataGridViewTextBoxColumn"
        Me.IDUOMDataGridViewTextBoxColumn.ReadOnly = True
        Me.IDUOMDataGridViewTextBoxColumn.Visible = False
        '
        'DATEPRICEDataGridViewTextBoxColumn
        '
        Me.DATEPRICEDataGridViewTextBoxColumn.DataPropertyName = "DATEPRICE"
        Me.DATEPRICEDataGridViewTextBoxColumn.HeaderText = "EFFECTIVE DATE"
        Me.DATEPRICEDataGridViewTextBoxColumn.Name = "DATEPRICEDataGridViewTextBoxColumn"
        Me.DATEPRICEDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ISFOUNDDataGridViewCheckBoxColumn
        '
        Me.ISFOUNDDataGridViewCheckBoxColumn.DataPropertyName = "ISFOUND"
        Me.ISFOUNDDataGridViewCheckBoxColumn.HeaderText = "ISFOUND"
        Me.ISFOUNDDataGridViewCheckBoxColumn.Name = "ISFOUNDDataGridViewCheckBoxColumn"
        Me.ISFOUNDDataGridViewCheckBoxColumn.ReadOnly = True
        Me.ISFOUNDDataGridViewCheckBoxColumn.Visible = False
        '
        'IDREFDataGridViewTextBoxColumn
        '
        Me.IDREFDataGridViewTextBoxColumn.DataPropertyName = "IDREF"
        Me.IDREFDataGridViewTextBoxColumn.HeaderText = "IDREF"
        Me.IDREFDataGridViewTextBoxColumn.Name = "IDREFDataGridViewTextBoxColumn"
        Me.IDREFDataGridViewTextBoxColumn.ReadOnly = True
        Me.IDREFDataGridViewTextBoxColumn.Visible = False
        '
        'Bind
        '
        Me.Bind.DataMember = "TBL_Price"
        Me.Bind.DataSource = Me.Dts_priceList
        Me.Bind.Filter = "isfound = 1"
        Me.Bind.Sort = ""
        '
        'Dts_priceList
        '
        Me.Dts_priceList.DataSetName = "dts_priceList"
        Me.Dts_priceList.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(319, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Please cross check your work, the price list data, before importing."
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(-15, -15)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(90, 17)
        Me.RadioButton1.TabIndex = 3
        Me.RadioButton1.Text = "RadioButton1"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'usr_preview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.grid)
        Me.Controls.Add(Me.Label1)
        Me.Name = "usr_preview"
        Me.Title = "Result preview"
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dts_priceList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grid As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Bind As System.Windows.Forms.BindingSource
    Friend WithEvents Dts_priceList As TalvoVia.dts_priceList
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents PNDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MINVALUEDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TARIFDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DEVISEDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CONDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UOMDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DELAIS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDDeviseDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDBREAKDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDCONDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDUOMDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DATEPRICEDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ISFOUNDDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents IDREFDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
