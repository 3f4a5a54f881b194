<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_NewList
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_NewList))
        Me.ctx = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btn_obso = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.CB_FilterList = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.btn_forceLoad = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.AddNewFilter = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveCurrentFilterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DelCurrentFilter = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetCurrentFilterAsDefault = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_nodefaultFilter = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btn_tooManyLines = New System.Windows.Forms.Button()
        Me.grid = New CDataGridViewListe()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctx
        '
        Me.ctx.Name = "ctx"
        resources.ApplyResources(Me.ctx, "ctx")
        '
        'btn_obso
        '
        resources.ApplyResources(Me.btn_obso, "btn_obso")
        Me.btn_obso.BackColor = System.Drawing.Color.MistyRose
        Me.btn_obso.Name = "btn_obso"
        Me.btn_obso.TabStop = False
        Me.btn_obso.UseVisualStyleBackColor = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.CB_FilterList, Me.ToolStripButton2, Me.btn_forceLoad, Me.ToolStripSplitButton1})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        '
        'CB_FilterList
        '
        Me.CB_FilterList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_FilterList.Name = "CB_FilterList"
        resources.ApplyResources(Me.CB_FilterList, "CB_FilterList")
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = My.Resources.Resources.Refresh_small
        resources.ApplyResources(Me.ToolStripButton2, "ToolStripButton2")
        Me.ToolStripButton2.Name = "ToolStripButton2"
        '
        'btn_forceLoad
        '
        Me.btn_forceLoad.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.btn_forceLoad, "btn_forceLoad")
        Me.btn_forceLoad.Name = "btn_forceLoad"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddNewFilter, Me.SaveCurrentFilterToolStripMenuItem, Me.DelCurrentFilter, Me.SetCurrentFilterAsDefault, Me.btn_nodefaultFilter})
        Me.ToolStripSplitButton1.Image = My.Resources.Resources.filter_data_48
        resources.ApplyResources(Me.ToolStripSplitButton1, "ToolStripSplitButton1")
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        '
        'AddNewFilter
        '
        Me.AddNewFilter.Name = "AddNewFilter"
        resources.ApplyResources(Me.AddNewFilter, "AddNewFilter")
        '
        'SaveCurrentFilterToolStripMenuItem
        '
        Me.SaveCurrentFilterToolStripMenuItem.Name = "SaveCurrentFilterToolStripMenuItem"
        resources.ApplyResources(Me.SaveCurrentFilterToolStripMenuItem, "SaveCurrentFilterToolStripMenuItem")
        '
        'DelCurrentFilter
        '
        Me.DelCurrentFilter.Name = "DelCurrentFilter"
        resources.ApplyResources(Me.DelCurrentFilter, "DelCurrentFilter")
        '
        'SetCurrentFilterAsDefault
        '
        Me.SetCurrentFilterAsDefault.Name = "SetCurrentFilterAsDefault"
        resources.ApplyResources(Me.SetCurrentFilterAsDefault, "SetCurrentFilterAsDefault")
        '
        'btn_nodefaultFilter
        '
        Me.btn_nodefaultFilter.Name = "btn_nodefaultFilter"
        resources.ApplyResources(Me.btn_nodefaultFilter, "btn_nodefaultFilter")
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        resources.ApplyResources(Me.ToolStripStatusLabel1, "ToolStripStatusLabel1")
        '
        'btn_tooManyLines
        '
        resources.ApplyResources(Me.btn_tooManyLines, "btn_tooManyLines")
        Me.btn_tooManyLines.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btn_tooManyLines.Name = "btn_tooManyLines"
        Me.btn_tooManyLines.TabStop = False
        Me.btn_tooManyLines.UseVisualStyleBackColor = False
        '
        'grid
        '
        resources.ApplyResources(Me.grid, "grid")
        Me.grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid.ContextMenuStrip = Me.ctx
        Me.grid.Listener = Nothing
        Me.grid.MultiSelection = False
        Me.grid.Name = "grid"
        '
        'FRM_NewList
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btn_tooManyLines)
        Me.Controls.Add(Me.btn_obso)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.grid)
        Me.Name = "FRM_NewList"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grid As CDataGridViewListe
    Friend WithEvents btn_obso As System.Windows.Forms.Button
    Friend WithEvents ctx As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CB_FilterList As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents AddNewFilter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DelCurrentFilter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetCurrentFilterAsDefault As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SaveCurrentFilterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_nodefaultFilter As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents btn_tooManyLines As System.Windows.Forms.Button
    Friend WithEvents btn_forceLoad As System.Windows.Forms.ToolStripButton
End Class
