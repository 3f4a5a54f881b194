<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_DocListe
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_DocListe))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btn_obso = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ctx_repReq = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctx_RRQ_Select = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_RRQ_Sep = New System.Windows.Forms.ToolStripSeparator()
        Me.ctx_repReq_open = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_repReq_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_repReq_delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_repReq_cloture = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_repReq_displayAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_repOrder = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctx_RO_Select = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_RO_Sep = New System.Windows.Forms.ToolStripSeparator()
        Me.ctx_repOrder_Open = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_repOrder_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_repOrder_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_repOrder_Cloture = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_repOrder_DisplayAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_excClient = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctx_excClient_Select = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_excClient_Sep = New System.Windows.Forms.ToolStripSeparator()
        Me.ctx_excClient_Open = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_excClient_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_excClient_New_FLAT = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_excClient_New_COST = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_excClient_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_excClient_Cloturer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_excClient_DisplayAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.grid_liste2 = New SPM.CDataGridViewListe()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ctx_excFour = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctx_excFour_Select = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_excFour_sep = New System.Windows.Forms.ToolStripSeparator()
        Me.ctx_excFour_open = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_excFour_delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_excFour_cloture = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_excFour_displayAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_workOrder = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctx_workOrder_select = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ctx_workOrder_open = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_workOrder_delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_workOrder_close = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_workOrder_DisplayAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_repReq.SuspendLayout()
        Me.ctx_repOrder.SuspendLayout()
        Me.ctx_excClient.SuspendLayout()
        CType(Me.grid_liste2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctx_excFour.SuspendLayout()
        Me.ctx_workOrder.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'btn_obso
        '
        resources.ApplyResources(Me.btn_obso, "btn_obso")
        Me.btn_obso.BackColor = System.Drawing.Color.MistyRose
        Me.btn_obso.Name = "btn_obso"
        Me.btn_obso.TabStop = False
        Me.btn_obso.UseVisualStyleBackColor = False
        '
        'Button3
        '
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ctx_repReq
        '
        Me.ctx_repReq.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_RRQ_Select, Me.ctx_RRQ_Sep, Me.ctx_repReq_open, Me.ctx_repReq_New, Me.ctx_repReq_delete, Me.ctx_repReq_cloture, Me.ctx_repReq_displayAll})
        Me.ctx_repReq.Name = "ctx_repReq"
        resources.ApplyResources(Me.ctx_repReq, "ctx_repReq")
        '
        'ctx_RRQ_Select
        '
        resources.ApplyResources(Me.ctx_RRQ_Select, "ctx_RRQ_Select")
        Me.ctx_RRQ_Select.Name = "ctx_RRQ_Select"
        '
        'ctx_RRQ_Sep
        '
        Me.ctx_RRQ_Sep.Name = "ctx_RRQ_Sep"
        resources.ApplyResources(Me.ctx_RRQ_Sep, "ctx_RRQ_Sep")
        '
        'ctx_repReq_open
        '
        resources.ApplyResources(Me.ctx_repReq_open, "ctx_repReq_open")
        Me.ctx_repReq_open.Image = My.Resources.Resources.open
        Me.ctx_repReq_open.Name = "ctx_repReq_open"
        '
        'ctx_repReq_New
        '
        Me.ctx_repReq_New.Image = My.Resources.Resources._new
        Me.ctx_repReq_New.Name = "ctx_repReq_New"
        resources.ApplyResources(Me.ctx_repReq_New, "ctx_repReq_New")
        '
        'ctx_repReq_delete
        '
        Me.ctx_repReq_delete.Image = My.Resources.Resources.delete
        Me.ctx_repReq_delete.Name = "ctx_repReq_delete"
        resources.ApplyResources(Me.ctx_repReq_delete, "ctx_repReq_delete")
        '
        'ctx_repReq_cloture
        '
        Me.ctx_repReq_cloture.Image = My.Resources.Resources.flag_red
        Me.ctx_repReq_cloture.Name = "ctx_repReq_cloture"
        resources.ApplyResources(Me.ctx_repReq_cloture, "ctx_repReq_cloture")
        '
        'ctx_repReq_displayAll
        '
        Me.ctx_repReq_displayAll.Name = "ctx_repReq_displayAll"
        resources.ApplyResources(Me.ctx_repReq_displayAll, "ctx_repReq_displayAll")
        '
        'ctx_repOrder
        '
        Me.ctx_repOrder.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_RO_Select, Me.ctx_RO_Sep, Me.ctx_repOrder_Open, Me.ctx_repOrder_New, Me.ctx_repOrder_Delete, Me.ctx_repOrder_Cloture, Me.ctx_repOrder_DisplayAll})
        Me.ctx_repOrder.Name = "ctx_repRo"
        resources.ApplyResources(Me.ctx_repOrder, "ctx_repOrder")
        '
        'ctx_RO_Select
        '
        resources.ApplyResources(Me.ctx_RO_Select, "ctx_RO_Select")
        Me.ctx_RO_Select.Name = "ctx_RO_Select"
        '
        'ctx_RO_Sep
        '
        Me.ctx_RO_Sep.Name = "ctx_RO_Sep"
        resources.ApplyResources(Me.ctx_RO_Sep, "ctx_RO_Sep")
        '
        'ctx_repOrder_Open
        '
        resources.ApplyResources(Me.ctx_repOrder_Open, "ctx_repOrder_Open")
        Me.ctx_repOrder_Open.Image = My.Resources.Resources.open
        Me.ctx_repOrder_Open.Name = "ctx_repOrder_Open"
        '
        'ctx_repOrder_New
        '
        Me.ctx_repOrder_New.Image = My.Resources.Resources._new
        Me.ctx_repOrder_New.Name = "ctx_repOrder_New"
        resources.ApplyResources(Me.ctx_repOrder_New, "ctx_repOrder_New")
        '
        'ctx_repOrder_Delete
        '
        Me.ctx_repOrder_Delete.Image = My.Resources.Resources.delete
        Me.ctx_repOrder_Delete.Name = "ctx_repOrder_Delete"
        resources.ApplyResources(Me.ctx_repOrder_Delete, "ctx_repOrder_Delete")
        '
        'ctx_repOrder_Cloture
        '
        Me.ctx_repOrder_Cloture.Image = My.Resources.Resources.flag_red
        Me.ctx_repOrder_Cloture.Name = "ctx_repOrder_Cloture"
        resources.ApplyResources(Me.ctx_repOrder_Cloture, "ctx_repOrder_Cloture")
        '
        'ctx_repOrder_DisplayAll
        '
        Me.ctx_repOrder_DisplayAll.Name = "ctx_repOrder_DisplayAll"
        resources.ApplyResources(Me.ctx_repOrder_DisplayAll, "ctx_repOrder_DisplayAll")
        '
        'ctx_excClient
        '
        Me.ctx_excClient.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_excClient_Select, Me.ctx_excClient_Sep, Me.ctx_excClient_Open, Me.ctx_excClient_New, Me.ctx_excClient_Delete, Me.ctx_excClient_Cloturer, Me.ctx_excClient_DisplayAll})
        Me.ctx_excClient.Name = "ctx_excClient"
        resources.ApplyResources(Me.ctx_excClient, "ctx_excClient")
        '
        'ctx_excClient_Select
        '
        resources.ApplyResources(Me.ctx_excClient_Select, "ctx_excClient_Select")
        Me.ctx_excClient_Select.Name = "ctx_excClient_Select"
        '
        'ctx_excClient_Sep
        '
        Me.ctx_excClient_Sep.Name = "ctx_excClient_Sep"
        resources.ApplyResources(Me.ctx_excClient_Sep, "ctx_excClient_Sep")
        '
        'ctx_excClient_Open
        '
        resources.ApplyResources(Me.ctx_excClient_Open, "ctx_excClient_Open")
        Me.ctx_excClient_Open.Image = My.Resources.Resources.open
        Me.ctx_excClient_Open.Name = "ctx_excClient_Open"
        '
        'ctx_excClient_New
        '
        Me.ctx_excClient_New.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_excClient_New_FLAT, Me.ctx_excClient_New_COST})
        Me.ctx_excClient_New.Image = My.Resources.Resources._new
        Me.ctx_excClient_New.Name = "ctx_excClient_New"
        resources.ApplyResources(Me.ctx_excClient_New, "ctx_excClient_New")
        '
        'ctx_excClient_New_FLAT
        '
        Me.ctx_excClient_New_FLAT.Name = "ctx_excClient_New_FLAT"
        resources.ApplyResources(Me.ctx_excClient_New_FLAT, "ctx_excClient_New_FLAT")
        '
        'ctx_excClient_New_COST
        '
        Me.ctx_excClient_New_COST.Name = "ctx_excClient_New_COST"
        resources.ApplyResources(Me.ctx_excClient_New_COST, "ctx_excClient_New_COST")
        '
        'ctx_excClient_Delete
        '
        Me.ctx_excClient_Delete.Image = My.Resources.Resources.delete
        Me.ctx_excClient_Delete.Name = "ctx_excClient_Delete"
        resources.ApplyResources(Me.ctx_excClient_Delete, "ctx_excClient_Delete")
        '
        'ctx_excClient_Cloturer
        '
        Me.ctx_excClient_Cloturer.Image = My.Resources.Resources.flag_red
        Me.ctx_excClient_Cloturer.Name = "ctx_excClient_Cloturer"
        resources.ApplyResources(Me.ctx_excClient_Cloturer, "ctx_excClient_Cloturer")
        '
        'ctx_excClient_DisplayAll
        '
        Me.ctx_excClient_DisplayAll.Name = "ctx_excClient_DisplayAll"
        resources.ApplyResources(Me.ctx_excClient_DisplayAll, "ctx_excClient_DisplayAll")
        '
        'grid_liste2
        '
        resources.ApplyResources(Me.grid_liste2, "grid_liste2")
        Me.grid_liste2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_liste2.Listener = Nothing
        Me.grid_liste2.MultiSelection = False
        Me.grid_liste2.Name = "grid_liste2"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "IDCMDCLIENT"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "NUMDOC"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "CODECLIENT"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "NOMCLIENT"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "REFCLIENT"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "OPERATEUR"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "IDSTATUT"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "IDCRITICITE"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "IDBANETTE"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        '
        'ctx_excFour
        '
        Me.ctx_excFour.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_excFour_Select, Me.ctx_excFour_sep, Me.ctx_excFour_open, Me.ctx_excFour_delete, Me.ctx_excFour_cloture, Me.ctx_excFour_displayAll})
        Me.ctx_excFour.Name = "ctx_excFour"
        resources.ApplyResources(Me.ctx_excFour, "ctx_excFour")
        '
        'ctx_excFour_Select
        '
        resources.ApplyResources(Me.ctx_excFour_Select, "ctx_excFour_Select")
        Me.ctx_excFour_Select.Name = "ctx_excFour_Select"
        '
        'ctx_excFour_sep
        '
        Me.ctx_excFour_sep.Name = "ctx_excFour_sep"
        resources.ApplyResources(Me.ctx_excFour_sep, "ctx_excFour_sep")
        '
        'ctx_excFour_open
        '
        resources.ApplyResources(Me.ctx_excFour_open, "ctx_excFour_open")
        Me.ctx_excFour_open.Image = My.Resources.Resources.open
        Me.ctx_excFour_open.Name = "ctx_excFour_open"
        '
        'ctx_excFour_delete
        '
        Me.ctx_excFour_delete.Image = My.Resources.Resources.delete
        Me.ctx_excFour_delete.Name = "ctx_excFour_delete"
        resources.ApplyResources(Me.ctx_excFour_delete, "ctx_excFour_delete")
        '
        'ctx_excFour_cloture
        '
        Me.ctx_excFour_cloture.Image = My.Resources.Resources.flag_red
        Me.ctx_excFour_cloture.Name = "ctx_excFour_cloture"
        resources.ApplyResources(Me.ctx_excFour_cloture, "ctx_excFour_cloture")
        '
        'ctx_excFour_displayAll
        '
        Me.ctx_excFour_displayAll.Name = "ctx_excFour_displayAll"
        resources.ApplyResources(Me.ctx_excFour_displayAll, "ctx_excFour_displayAll")
        '
        'ctx_workOrder
        '
        Me.ctx_workOrder.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_workOrder_select, Me.ToolStripSeparator1, Me.ctx_workOrder_open, Me.ctx_workOrder_delete, Me.ctx_workOrder_close, Me.ctx_workOrder_DisplayAll})
        Me.ctx_workOrder.Name = "ctx_workOrder"
        resources.ApplyResources(Me.ctx_workOrder, "ctx_workOrder")
        '
        'ctx_workOrder_select
        '
        resources.ApplyResources(Me.ctx_workOrder_select, "ctx_workOrder_select")
        Me.ctx_workOrder_select.Name = "ctx_workOrder_select"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'ctx_workOrder_open
        '
        resources.ApplyResources(Me.ctx_workOrder_open, "ctx_workOrder_open")
        Me.ctx_workOrder_open.Image = My.Resources.Resources.open
        Me.ctx_workOrder_open.Name = "ctx_workOrder_open"
        '
        'ctx_workOrder_delete
        '
        Me.ctx_workOrder_delete.Image = My.Resources.Resources.delete
        Me.ctx_workOrder_delete.Name = "ctx_workOrder_delete"
        resources.ApplyResources(Me.ctx_workOrder_delete, "ctx_workOrder_delete")
        '
        'ctx_workOrder_close
        '
        Me.ctx_workOrder_close.Image = My.Resources.Resources.flag_red
        Me.ctx_workOrder_close.Name = "ctx_workOrder_close"
        resources.ApplyResources(Me.ctx_workOrder_close, "ctx_workOrder_close")
        '
        'ctx_workOrder_DisplayAll
        '
        Me.ctx_workOrder_DisplayAll.Name = "ctx_workOrder_DisplayAll"
        resources.ApplyResources(Me.ctx_workOrder_DisplayAll, "ctx_workOrder_DisplayAll")
        '
        'FRM_DocListe
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.btn_obso)
        Me.Controls.Add(Me.grid_liste2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Name = "FRM_DocListe"
        Me.ctx_repReq.ResumeLayout(False)
        Me.ctx_repOrder.ResumeLayout(False)
        Me.ctx_excClient.ResumeLayout(False)
        CType(Me.grid_liste2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctx_excFour.ResumeLayout(False)
        Me.ctx_workOrder.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grid_liste2 As CDataGridViewListe
    Friend WithEvents btn_obso As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ctx_repReq As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctx_repReq_open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_repReq_New As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_repReq_delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_repReq_displayAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_repOrder As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctx_repOrder_Open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_repOrder_New As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_repOrder_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_repOrder_DisplayAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_RRQ_Select As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_RRQ_Sep As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctx_RO_Select As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_RO_Sep As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctx_excClient As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctx_excClient_Open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_excClient_Select As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_excClient_Sep As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctx_excClient_New As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_excClient_DisplayAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_excFour As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctx_excFour_Select As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_excFour_sep As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctx_excFour_open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_excFour_displayAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_excFour_delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_excClient_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_excClient_New_FLAT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_excClient_New_COST As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_repReq_cloture As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_repOrder_Cloture As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_excClient_Cloturer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_excFour_cloture As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_workOrder As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctx_workOrder_select As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctx_workOrder_open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_workOrder_delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_workOrder_close As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_workOrder_DisplayAll As System.Windows.Forms.ToolStripMenuItem

End Class
