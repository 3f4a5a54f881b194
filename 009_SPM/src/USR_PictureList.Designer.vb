<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class USR_PictureList
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(USR_PictureList))
        Me.lv = New System.Windows.Forms.ListView()
        Me.ctx = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctx_open = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_add = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_save = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctx_delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.il = New System.Windows.Forms.ImageList(Me.components)
        Me.ctx.SuspendLayout()
        Me.SuspendLayout()
        '
        'lv
        '
        Me.lv.ContextMenuStrip = Me.ctx
        Me.lv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv.LargeImageList = Me.il
        Me.lv.Location = New System.Drawing.Point(0, 0)
        Me.lv.Name = "lv"
        Me.lv.Size = New System.Drawing.Size(544, 245)
        Me.lv.SmallImageList = Me.il
        Me.lv.TabIndex = 0
        Me.lv.UseCompatibleStateImageBehavior = False
        Me.lv.View = System.Windows.Forms.View.Details
        '
        'ctx
        '
        Me.ctx.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctx_open, Me.ctx_add, Me.ctx_save, Me.ctx_delete})
        Me.ctx.Name = "ctx"
        Me.ctx.Size = New System.Drawing.Size(153, 114)
        '
        'ctx_open
        '
        Me.ctx_open.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ctx_open.Image = My.Resources.Resources.open
        Me.ctx_open.Name = "ctx_open"
        Me.ctx_open.Size = New System.Drawing.Size(152, 22)
        Me.ctx_open.Text = "View"
        '
        'ctx_add
        '
        Me.ctx_add.Image = My.Resources.Resources._new
        Me.ctx_add.Name = "ctx_add"
        Me.ctx_add.Size = New System.Drawing.Size(152, 22)
        Me.ctx_add.Text = "Add"
        '
        'ctx_save
        '
        Me.ctx_save.Image = My.Resources.Resources.disk
        Me.ctx_save.Name = "ctx_save"
        Me.ctx_save.Size = New System.Drawing.Size(152, 22)
        Me.ctx_save.Text = "Save as"
        '
        'ctx_delete
        '
        Me.ctx_delete.Image = My.Resources.Resources.delete
        Me.ctx_delete.Name = "ctx_delete"
        Me.ctx_delete.Size = New System.Drawing.Size(152, 22)
        Me.ctx_delete.Text = "Delete"
        '
        'il
        '
        Me.il.ImageStream = CType(resources.GetObject("il.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.il.TransparentColor = System.Drawing.Color.Transparent
        Me.il.Images.SetKeyName(0, "camera_48.ico")
        '
        'USR_PictureList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lv)
        Me.Name = "USR_PictureList"
        Me.Size = New System.Drawing.Size(544, 245)
        Me.ctx.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lv As System.Windows.Forms.ListView
    Friend WithEvents ctx As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctx_open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_add As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctx_delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents il As System.Windows.Forms.ImageList
    Friend WithEvents ctx_save As System.Windows.Forms.ToolStripMenuItem

End Class
