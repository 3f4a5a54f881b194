<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_SerialNumberFinder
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_SerialNumberFinder))
        Me.GRID = New System.Windows.Forms.DataGridView()
        Me.ctx = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctx_openReceipt = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_viewpn = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TBX_SN = New System.Windows.Forms.TextBox()
        Me.TBX_PN = New System.Windows.Forms.TextBox()
        Me.BTN_EXTRACT = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.chk_strick = New System.Windows.Forms.CheckBox()
        Me.RB_SN = New System.Windows.Forms.RadioButton()
        Me.RB_BN = New System.Windows.Forms.RadioButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.nblines = New System.Windows.Forms.ToolStripStatusLabel()
        Me.rb_in = New System.Windows.Forms.RadioButton()
        Me.ctx_item = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.GRID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctx.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GRID
        '
        resources.ApplyResources(Me.GRID, "GRID")
        Me.GRID.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRID.ContextMenuStrip = Me.ctx
        Me.GRID.Name = "GRID"
        '
        'ctx
        '
        Me.ctx.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_item, Me.ctx_openReceipt, Me.ctx_viewpn})
        Me.ctx.Name = "ctx"
        resources.ApplyResources(Me.ctx, "ctx")
        '
        'ctx_openReceipt
        '
        Me.ctx_openReceipt.Image = Global.SPM.My.Resources.Resources.open
        Me.ctx_openReceipt.Name = "ctx_openReceipt"
        resources.ApplyResources(Me.ctx_openReceipt, "ctx_openReceipt")
        '
        'ctx_viewpn
        '
        Me.ctx_viewpn.Image = Global.SPM.My.Resources.Resources.PN_VIEW
        Me.ctx_viewpn.Name = "ctx_viewpn"
        resources.ApplyResources(Me.ctx_viewpn, "ctx_viewpn")
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'TBX_SN
        '
        resources.ApplyResources(Me.TBX_SN, "TBX_SN")
        Me.TBX_SN.Name = "TBX_SN"
        '
        'TBX_PN
        '
        resources.ApplyResources(Me.TBX_PN, "TBX_PN")
        Me.TBX_PN.Name = "TBX_PN"
        '
        'BTN_EXTRACT
        '
        resources.ApplyResources(Me.BTN_EXTRACT, "BTN_EXTRACT")
        Me.BTN_EXTRACT.Name = "BTN_EXTRACT"
        Me.BTN_EXTRACT.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'chk_strick
        '
        resources.ApplyResources(Me.chk_strick, "chk_strick")
        Me.chk_strick.Name = "chk_strick"
        Me.chk_strick.UseVisualStyleBackColor = True
        '
        'RB_SN
        '
        resources.ApplyResources(Me.RB_SN, "RB_SN")
        Me.RB_SN.Checked = True
        Me.RB_SN.Name = "RB_SN"
        Me.RB_SN.TabStop = True
        Me.RB_SN.UseVisualStyleBackColor = True
        '
        'RB_BN
        '
        resources.ApplyResources(Me.RB_BN, "RB_BN")
        Me.RB_BN.Name = "RB_BN"
        Me.RB_BN.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.nblines})
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        resources.ApplyResources(Me.ToolStripStatusLabel1, "ToolStripStatusLabel1")
        '
        'nblines
        '
        Me.nblines.Name = "nblines"
        resources.ApplyResources(Me.nblines, "nblines")
        '
        'rb_in
        '
        resources.ApplyResources(Me.rb_in, "rb_in")
        Me.rb_in.Name = "rb_in"
        Me.rb_in.UseVisualStyleBackColor = True
        '
        'ctx_item
        '
        Me.ctx_item.Image = Global.SPM.My.Resources.Resources.lego_piece_48
        Me.ctx_item.Name = "ctx_item"
        resources.ApplyResources(Me.ctx_item, "ctx_item")
        '
        'FRM_SerialNumberFinder
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.rb_in)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.RB_BN)
        Me.Controls.Add(Me.RB_SN)
        Me.Controls.Add(Me.BTN_EXTRACT)
        Me.Controls.Add(Me.TBX_PN)
        Me.Controls.Add(Me.TBX_SN)
        Me.Controls.Add(Me.chk_strick)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GRID)
        Me.Name = "FRM_SerialNumberFinder"
        CType(Me.GRID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctx.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GRID As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TBX_SN As System.Windows.Forms.TextBox
    Friend WithEvents TBX_PN As System.Windows.Forms.TextBox
    Friend WithEvents BTN_EXTRACT As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ctx As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctx_openReceipt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chk_strick As System.Windows.Forms.CheckBox
    Friend WithEvents RB_SN As System.Windows.Forms.RadioButton
    Friend WithEvents RB_BN As System.Windows.Forms.RadioButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents nblines As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents rb_in As System.Windows.Forms.RadioButton
    Friend WithEvents ctx_viewpn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_item As System.Windows.Forms.ToolStripMenuItem
End Class
