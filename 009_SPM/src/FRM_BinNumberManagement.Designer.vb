<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_BinNumberManagement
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_BinNumberManagement))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tbx_bin = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_create = New System.Windows.Forms.Button()
        Me.btn_view = New System.Windows.Forms.Button()
        Me.dtg = New System.Windows.Forms.DataGridView()
        Me.ctx = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctx_viewPN = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_del_association = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_del_bin = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bind = New System.Windows.Forms.BindingSource(Me.components)
        Me.btn_obso = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Err = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CBX_OUTLET = New System.Windows.Forms.ComboBox()
        Me.CBX_STORE = New System.Windows.Forms.ComboBox()
        Me.chk_enableStoreFilter = New System.Windows.Forms.CheckBox()
        Me.chk_unused = New System.Windows.Forms.CheckBox()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LIBELLEDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_used = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.col_stockQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_orderQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_store = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_idbin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_idstore = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_idref = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        CType(Me.dtg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctx.SuspendLayout()
        CType(Me.Bind, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbx_bin
        '
        resources.ApplyResources(Me.tbx_bin, "tbx_bin")
        Me.tbx_bin.Name = "tbx_bin"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'btn_create
        '
        resources.ApplyResources(Me.btn_create, "btn_create")
        Me.btn_create.Name = "btn_create"
        Me.btn_create.UseVisualStyleBackColor = True
        '
        'btn_view
        '
        resources.ApplyResources(Me.btn_view, "btn_view")
        Me.btn_view.Name = "btn_view"
        Me.btn_view.UseVisualStyleBackColor = True
        '
        'dtg
        '
        Me.dtg.AllowUserToAddRows = False
        Me.dtg.AllowUserToDeleteRows = False
        Me.dtg.AllowUserToResizeRows = False
        resources.ApplyResources(Me.dtg, "dtg")
        Me.dtg.AutoGenerateColumns = False
        Me.dtg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LIBELLEDataGridViewTextBoxColumn, Me.DataGridViewTextBoxColumn11, Me.col_used, Me.col_stockQty, Me.col_orderQty, Me.col_store, Me.col_idbin, Me.col_idstore, Me.col_idref})
        Me.dtg.ContextMenuStrip = Me.ctx
        Me.dtg.DataSource = Me.Bind
        Me.dtg.Name = "dtg"
        Me.dtg.ReadOnly = True
        Me.dtg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ctx
        '
        Me.ctx.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_viewPN, Me.ctx_Delete})
        Me.ctx.Name = "ctx"
        resources.ApplyResources(Me.ctx, "ctx")
        '
        'ctx_viewPN
        '
        resources.ApplyResources(Me.ctx_viewPN, "ctx_viewPN")
        Me.ctx_viewPN.Name = "ctx_viewPN"
        '
        'ctx_Delete
        '
        Me.ctx_Delete.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_del_association, Me.ctx_del_bin})
        resources.ApplyResources(Me.ctx_Delete, "ctx_Delete")
        Me.ctx_Delete.Name = "ctx_Delete"
        '
        'ctx_del_association
        '
        Me.ctx_del_association.Name = "ctx_del_association"
        resources.ApplyResources(Me.ctx_del_association, "ctx_del_association")
        '
        'ctx_del_bin
        '
        Me.ctx_del_bin.Name = "ctx_del_bin"
        resources.ApplyResources(Me.ctx_del_bin, "ctx_del_bin")
        '
        'Bind
        '
        Me.Bind.DataMember = "VDETAILBINNUMBER"
        '
        'btn_obso
        '
        resources.ApplyResources(Me.btn_obso, "btn_obso")
        Me.btn_obso.BackColor = System.Drawing.Color.MistyRose
        Me.btn_obso.Name = "btn_obso"
        Me.btn_obso.TabStop = False
        Me.btn_obso.UseVisualStyleBackColor = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Err
        '
        Me.Err.ContainerControl = Me
        resources.ApplyResources(Me.Err, "Err")
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.CBX_OUTLET)
        Me.GroupBox1.Controls.Add(Me.CBX_STORE)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'CBX_OUTLET
        '
        Me.CBX_OUTLET.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_OUTLET, "CBX_OUTLET")
        Me.CBX_OUTLET.Name = "CBX_OUTLET"
        '
        'CBX_STORE
        '
        Me.CBX_STORE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_STORE, "CBX_STORE")
        Me.CBX_STORE.Name = "CBX_STORE"
        '
        'chk_enableStoreFilter
        '
        resources.ApplyResources(Me.chk_enableStoreFilter, "chk_enableStoreFilter")
        Me.chk_enableStoreFilter.Name = "chk_enableStoreFilter"
        Me.chk_enableStoreFilter.UseVisualStyleBackColor = True
        '
        'chk_unused
        '
        resources.ApplyResources(Me.chk_unused, "chk_unused")
        Me.chk_unused.Name = "chk_unused"
        Me.chk_unused.UseVisualStyleBackColor = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "idlocalisation"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "N2"
        DataGridViewCellStyle1.NullValue = "0.00"
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn1.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "bin"
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn2.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.DataPropertyName = "used"
        Me.DataGridViewCheckBoxColumn1.Frozen = True
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn1, "DataGridViewCheckBoxColumn1")
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.ReadOnly = True
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "idref"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn3.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "pn"
        Me.DataGridViewTextBoxColumn4.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "iddepot"
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = "0"
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn5.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "depot"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "depot"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "QTEUOMBASE_TORECEIVE"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'LIBELLEDataGridViewTextBoxColumn
        '
        Me.LIBELLEDataGridViewTextBoxColumn.DataPropertyName = "LIBELLE"
        resources.ApplyResources(Me.LIBELLEDataGridViewTextBoxColumn, "LIBELLEDataGridViewTextBoxColumn")
        Me.LIBELLEDataGridViewTextBoxColumn.Name = "LIBELLEDataGridViewTextBoxColumn"
        Me.LIBELLEDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "PN"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn11, "DataGridViewTextBoxColumn11")
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        '
        'col_used
        '
        Me.col_used.DataPropertyName = "USED"
        resources.ApplyResources(Me.col_used, "col_used")
        Me.col_used.Name = "col_used"
        Me.col_used.ReadOnly = True
        Me.col_used.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.col_used.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'col_stockQty
        '
        Me.col_stockQty.DataPropertyName = "QTEUOMBASE_STOCK"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.col_stockQty.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.col_stockQty, "col_stockQty")
        Me.col_stockQty.Name = "col_stockQty"
        Me.col_stockQty.ReadOnly = True
        '
        'col_orderQty
        '
        Me.col_orderQty.DataPropertyName = "QTEUOMBASE_TORECEIVE"
        resources.ApplyResources(Me.col_orderQty, "col_orderQty")
        Me.col_orderQty.Name = "col_orderQty"
        Me.col_orderQty.ReadOnly = True
        '
        'col_store
        '
        Me.col_store.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.col_store.DataPropertyName = "LIBELLE_DEPOT"
        resources.ApplyResources(Me.col_store, "col_store")
        Me.col_store.Name = "col_store"
        Me.col_store.ReadOnly = True
        '
        'col_idbin
        '
        Me.col_idbin.DataPropertyName = "IDLOCALISATION"
        resources.ApplyResources(Me.col_idbin, "col_idbin")
        Me.col_idbin.Name = "col_idbin"
        Me.col_idbin.ReadOnly = True
        '
        'col_idstore
        '
        Me.col_idstore.DataPropertyName = "IDDEPOT"
        resources.ApplyResources(Me.col_idstore, "col_idstore")
        Me.col_idstore.Name = "col_idstore"
        Me.col_idstore.ReadOnly = True
        '
        'col_idref
        '
        Me.col_idref.DataPropertyName = "IDREF"
        resources.ApplyResources(Me.col_idref, "col_idref")
        Me.col_idref.Name = "col_idref"
        Me.col_idref.ReadOnly = True
        '
        'DataGridViewCheckBoxColumn2
        '
        Me.DataGridViewCheckBoxColumn2.DataPropertyName = "usedByAtLeastOneStore"
        Me.DataGridViewCheckBoxColumn2.Frozen = True
        resources.ApplyResources(Me.DataGridViewCheckBoxColumn2, "DataGridViewCheckBoxColumn2")
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.ReadOnly = True
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.DataPropertyName = "used"
        resources.ApplyResources(Me.DataGridViewImageColumn1, "DataGridViewImageColumn1")
        Me.DataGridViewImageColumn1.Image = CType(resources.GetObject("DataGridViewImageColumn1.Image"), System.Drawing.Image)
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'FRM_BinNumberManagement
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btn_obso)
        Me.Controls.Add(Me.chk_unused)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.chk_enableStoreFilter)
        Me.Controls.Add(Me.tbx_bin)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.dtg)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btn_view)
        Me.Controls.Add(Me.btn_create)
        Me.Name = "FRM_BinNumberManagement"
        CType(Me.dtg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctx.ResumeLayout(False)
        CType(Me.Bind, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbx_bin As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_create As System.Windows.Forms.Button
    Friend WithEvents btn_view As System.Windows.Forms.Button
    Friend WithEvents dtg As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btn_obso As System.Windows.Forms.Button
    Friend WithEvents IdlocalisationDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BinDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IdrefDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PnDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UsedDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents IddepotDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DepotDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Bind As System.Windows.Forms.BindingSource
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ctx As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctx_viewPN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Err As System.Windows.Forms.ErrorProvider
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chk_enableStoreFilter As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CBX_OUTLET As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_STORE As System.Windows.Forms.ComboBox
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ctx_del_association As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_del_bin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents chk_unused As System.Windows.Forms.CheckBox
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LIBELLEDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_used As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents col_stockQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_orderQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_store As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_idbin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_idstore As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_idref As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
