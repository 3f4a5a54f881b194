<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_BookingParts
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents fps As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fps_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ctx As System.Windows.Forms.ContextMenu
    Friend WithEvents ctx_view As System.Windows.Forms.MenuItem
    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FRM_BookingParts))
        Me.fps = New FarPoint.Win.Spread.FpSpread()
        Me.ctx = New System.Windows.Forms.ContextMenu()
        Me.ctx_view = New System.Windows.Forms.MenuItem()
        Me.fps_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.MenuExtender1 = New VelveVik.MenuExtender()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.fps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fps_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fps
        '
        Me.fps.AccessibleDescription = resources.GetString("fps.AccessibleDescription")
        Me.fps.AccessibleName = resources.GetString("fps.AccessibleName")
        Me.fps.Anchor = CType(resources.GetObject("fps.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.fps.BackgroundImage = CType(resources.GetObject("fps.BackgroundImage"), System.Drawing.Image)
        Me.fps.ContextMenu = Me.ctx
        Me.fps.Dock = CType(resources.GetObject("fps.Dock"), System.Windows.Forms.DockStyle)
        Me.fps.Enabled = CType(resources.GetObject("fps.Enabled"), Boolean)
        Me.fps.Font = CType(resources.GetObject("fps.Font"), System.Drawing.Font)
        Me.fps.ImeMode = CType(resources.GetObject("fps.ImeMode"), System.Windows.Forms.ImeMode)
        Me.fps.Location = CType(resources.GetObject("fps.Location"), System.Drawing.Point)
        Me.fps.Name = "fps"
        Me.fps.RightToLeft = CType(resources.GetObject("fps.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.fps.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fps_Sheet1})
        Me.fps.Size = CType(resources.GetObject("fps.Size"), System.Drawing.Size)
        Me.fps.TabIndex = CType(resources.GetObject("fps.TabIndex"), Integer)
        Me.fps.Visible = CType(resources.GetObject("fps.Visible"), Boolean)
        '
        'ctx
        '
        Me.ctx.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ctx_view})
        Me.ctx.RightToLeft = CType(resources.GetObject("ctx.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        'ctx_view
        '
        Me.MenuExtender1.SetDrawMenu(Me.ctx_view, True)
        Me.ctx_view.Enabled = CType(resources.GetObject("ctx_view.Enabled"), Boolean)
        Me.ctx_view.Index = 0
        Me.ctx_view.OwnerDraw = True
        Me.ctx_view.Shortcut = CType(resources.GetObject("ctx_view.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ctx_view.ShowShortcut = CType(resources.GetObject("ctx_view.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.ctx_view, "View")
        Me.ctx_view.Text = resources.GetString("ctx_view.Text")
        Me.ctx_view.Visible = CType(resources.GetObject("ctx_view.Visible"), Boolean)
        '
        'fps_Sheet1
        '
        Me.fps_Sheet1.Reset()
        Me.fps_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fps_Sheet1.SheetName = "Sheet1"
        Me.fps_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleDescription = resources.GetString("PictureBox1.AccessibleDescription")
        Me.PictureBox1.AccessibleName = resources.GetString("PictureBox1.AccessibleName")
        Me.PictureBox1.Anchor = CType(resources.GetObject("PictureBox1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.Dock = CType(resources.GetObject("PictureBox1.Dock"), System.Windows.Forms.DockStyle)
        Me.PictureBox1.Enabled = CType(resources.GetObject("PictureBox1.Enabled"), Boolean)
        Me.PictureBox1.Font = CType(resources.GetObject("PictureBox1.Font"), System.Drawing.Font)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.ImeMode = CType(resources.GetObject("PictureBox1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PictureBox1.Location = CType(resources.GetObject("PictureBox1.Location"), System.Drawing.Point)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.RightToLeft = CType(resources.GetObject("PictureBox1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PictureBox1.Size = CType(resources.GetObject("PictureBox1.Size"), System.Drawing.Size)
        Me.PictureBox1.SizeMode = CType(resources.GetObject("PictureBox1.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PictureBox1.TabIndex = CType(resources.GetObject("PictureBox1.TabIndex"), Integer)
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Text = resources.GetString("PictureBox1.Text")
        Me.PictureBox1.Visible = CType(resources.GetObject("PictureBox1.Visible"), Boolean)
        '
        'FRM_BookingParts
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.fps)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximizeBox = False
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.MinimizeBox = False
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "FRM_BookingParts"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        CType(Me.fps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fps_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
