Partial Class FRM_Generator
    Inherits System.Windows.Forms.Form

    'La méthode substituée Dispose du formulaire pour nettoyer la liste des composants.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BTN_GENERATE As System.Windows.Forms.Button
    Friend WithEvents CTXMNU_ADD_NUMCOUNTER As System.Windows.Forms.MenuItem
    Friend WithEvents FPS_GENERATOR As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_GENERATOR_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents LSB_RESULTAT As System.Windows.Forms.ListBox
    Friend WithEvents CTXMNU_GENERATOR As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_REMOVE As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_UP As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_DOWN As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_ADD_ALPHACOUNTER As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_ADD_TEXT As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_ADD_NUMERICCOUNTER As System.Windows.Forms.MenuItem
    Friend WithEvents BTN_ADD As System.Windows.Forms.Button
    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FRM_Generator))
        Me.FPS_GENERATOR = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_GENERATOR = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_ADD_NUMCOUNTER = New System.Windows.Forms.MenuItem
        Me.CTXMNU_ADD_ALPHACOUNTER = New System.Windows.Forms.MenuItem
        Me.CTXMNU_ADD_NUMERICCOUNTER = New System.Windows.Forms.MenuItem
        Me.CTXMNU_ADD_TEXT = New System.Windows.Forms.MenuItem
        Me.CTXMNU_REMOVE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_UP = New System.Windows.Forms.MenuItem
        Me.CTXMNU_DOWN = New System.Windows.Forms.MenuItem
        Me.FPS_GENERATOR_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.BTN_GENERATE = New System.Windows.Forms.Button
        Me.LSB_RESULTAT = New System.Windows.Forms.ListBox
        Me.BTN_ADD = New System.Windows.Forms.Button
        Me.MenuExtender1 = New VelveVik.MenuExtender
        CType(Me.FPS_GENERATOR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_GENERATOR_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FPS_GENERATOR
        '
        Me.FPS_GENERATOR.AccessibleDescription = resources.GetString("FPS_GENERATOR.AccessibleDescription")
        Me.FPS_GENERATOR.AccessibleName = resources.GetString("FPS_GENERATOR.AccessibleName")
        Me.FPS_GENERATOR.AllowDragDrop = True
        Me.FPS_GENERATOR.Anchor = CType(resources.GetObject("FPS_GENERATOR.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.FPS_GENERATOR.BackgroundImage = CType(resources.GetObject("FPS_GENERATOR.BackgroundImage"), System.Drawing.Image)
        Me.FPS_GENERATOR.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_GENERATOR.ContextMenu = Me.CTXMNU_GENERATOR
        Me.FPS_GENERATOR.Dock = CType(resources.GetObject("FPS_GENERATOR.Dock"), System.Windows.Forms.DockStyle)
        Me.FPS_GENERATOR.Enabled = CType(resources.GetObject("FPS_GENERATOR.Enabled"), Boolean)
        Me.FPS_GENERATOR.Font = CType(resources.GetObject("FPS_GENERATOR.Font"), System.Drawing.Font)
        Me.FPS_GENERATOR.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_GENERATOR.ImeMode = CType(resources.GetObject("FPS_GENERATOR.ImeMode"), System.Windows.Forms.ImeMode)
        Me.FPS_GENERATOR.Location = CType(resources.GetObject("FPS_GENERATOR.Location"), System.Drawing.Point)
        Me.FPS_GENERATOR.Name = "FPS_GENERATOR"
        Me.FPS_GENERATOR.RightToLeft = CType(resources.GetObject("FPS_GENERATOR.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.FPS_GENERATOR.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_GENERATOR.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_GENERATOR_Sheet1})
        Me.FPS_GENERATOR.Size = CType(resources.GetObject("FPS_GENERATOR.Size"), System.Drawing.Size)
        Me.FPS_GENERATOR.TabIndex = CType(resources.GetObject("FPS_GENERATOR.TabIndex"), Integer)
        Me.FPS_GENERATOR.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_GENERATOR.Visible = CType(resources.GetObject("FPS_GENERATOR.Visible"), Boolean)
        '
        'CTXMNU_GENERATOR
        '
        Me.CTXMNU_GENERATOR.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_ADD_NUMCOUNTER, Me.CTXMNU_REMOVE, Me.CTXMNU_UP, Me.CTXMNU_DOWN})
        Me.CTXMNU_GENERATOR.RightToLeft = CType(resources.GetObject("CTXMNU_GENERATOR.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        'CTXMNU_ADD_NUMCOUNTER
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_ADD_NUMCOUNTER, True)
        Me.CTXMNU_ADD_NUMCOUNTER.Enabled = CType(resources.GetObject("CTXMNU_ADD_NUMCOUNTER.Enabled"), Boolean)
        Me.CTXMNU_ADD_NUMCOUNTER.Index = 0
        Me.CTXMNU_ADD_NUMCOUNTER.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_ADD_ALPHACOUNTER, Me.CTXMNU_ADD_NUMERICCOUNTER, Me.CTXMNU_ADD_TEXT})
        Me.CTXMNU_ADD_NUMCOUNTER.OwnerDraw = True
        Me.CTXMNU_ADD_NUMCOUNTER.Shortcut = CType(resources.GetObject("CTXMNU_ADD_NUMCOUNTER.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_ADD_NUMCOUNTER.ShowShortcut = CType(resources.GetObject("CTXMNU_ADD_NUMCOUNTER.ShowShortcut"), Boolean)
        Me.CTXMNU_ADD_NUMCOUNTER.Text = resources.GetString("CTXMNU_ADD_NUMCOUNTER.Text")
        Me.CTXMNU_ADD_NUMCOUNTER.Visible = CType(resources.GetObject("CTXMNU_ADD_NUMCOUNTER.Visible"), Boolean)
        '
        'CTXMNU_ADD_ALPHACOUNTER
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_ADD_ALPHACOUNTER, True)
        Me.CTXMNU_ADD_ALPHACOUNTER.Enabled = CType(resources.GetObject("CTXMNU_ADD_ALPHACOUNTER.Enabled"), Boolean)
        Me.CTXMNU_ADD_ALPHACOUNTER.Index = 0
        Me.CTXMNU_ADD_ALPHACOUNTER.OwnerDraw = True
        Me.CTXMNU_ADD_ALPHACOUNTER.Shortcut = CType(resources.GetObject("CTXMNU_ADD_ALPHACOUNTER.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_ADD_ALPHACOUNTER.ShowShortcut = CType(resources.GetObject("CTXMNU_ADD_ALPHACOUNTER.ShowShortcut"), Boolean)
        Me.CTXMNU_ADD_ALPHACOUNTER.Text = resources.GetString("CTXMNU_ADD_ALPHACOUNTER.Text")
        Me.CTXMNU_ADD_ALPHACOUNTER.Visible = CType(resources.GetObject("CTXMNU_ADD_ALPHACOUNTER.Visible"), Boolean)
        '
        'CTXMNU_ADD_NUMERICCOUNTER
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_ADD_NUMERICCOUNTER, True)
        Me.CTXMNU_ADD_NUMERICCOUNTER.Enabled = CType(resources.GetObject("CTXMNU_ADD_NUMERICCOUNTER.Enabled"), Boolean)
        Me.CTXMNU_ADD_NUMERICCOUNTER.Index = 1
        Me.CTXMNU_ADD_NUMERICCOUNTER.OwnerDraw = True
        Me.CTXMNU_ADD_NUMERICCOUNTER.Shortcut = CType(resources.GetObject("CTXMNU_ADD_NUMERICCOUNTER.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_ADD_NUMERICCOUNTER.ShowShortcut = CType(resources.GetObject("CTXMNU_ADD_NUMERICCOUNTER.ShowShortcut"), Boolean)
        Me.CTXMNU_ADD_NUMERICCOUNTER.Text = resources.GetString("CTXMNU_ADD_NUMERICCOUNTER.Text")
        Me.CTXMNU_ADD_NUMERICCOUNTER.Visible = CType(resources.GetObject("CTXMNU_ADD_NUMERICCOUNTER.Visible"), Boolean)
        '
        'CTXMNU_ADD_TEXT
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_ADD_TEXT, True)
        Me.CTXMNU_ADD_TEXT.Enabled = CType(resources.GetObject("CTXMNU_ADD_TEXT.Enabled"), Boolean)
        Me.CTXMNU_ADD_TEXT.Index = 2
        Me.CTXMNU_ADD_TEXT.OwnerDraw = True
        Me.CTXMNU_ADD_TEXT.Shortcut = CType(resources.GetObject("CTXMNU_ADD_TEXT.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_ADD_TEXT.ShowShortcut = CType(resources.GetObject("CTXMNU_ADD_TEXT.ShowShortcut"), Boolean)
        Me.CTXMNU_ADD_TEXT.Text = resources.GetString("CTXMNU_ADD_TEXT.Text")
        Me.CTXMNU_ADD_TEXT.Visible = CType(resources.GetObject("CTXMNU_ADD_TEXT.Visible"), Boolean)
        '
        'CTXMNU_REMOVE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_REMOVE, True)
        Me.CTXMNU_REMOVE.Enabled = CType(resources.GetObject("CTXMNU_REMOVE.Enabled"), Boolean)
        Me.CTXMNU_REMOVE.Index = 1
        Me.CTXMNU_REMOVE.OwnerDraw = True
        Me.CTXMNU_REMOVE.Shortcut = CType(resources.GetObject("CTXMNU_REMOVE.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_REMOVE.ShowShortcut = CType(resources.GetObject("CTXMNU_REMOVE.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_REMOVE, "Delete")
        Me.CTXMNU_REMOVE.Text = resources.GetString("CTXMNU_REMOVE.Text")
        Me.CTXMNU_REMOVE.Visible = CType(resources.GetObject("CTXMNU_REMOVE.Visible"), Boolean)
        '
        'CTXMNU_UP
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_UP, True)
        Me.CTXMNU_UP.Enabled = CType(resources.GetObject("CTXMNU_UP.Enabled"), Boolean)
        Me.CTXMNU_UP.Index = 2
        Me.CTXMNU_UP.OwnerDraw = True
        Me.CTXMNU_UP.Shortcut = CType(resources.GetObject("CTXMNU_UP.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_UP.ShowShortcut = CType(resources.GetObject("CTXMNU_UP.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_UP, "Up")
        Me.CTXMNU_UP.Text = resources.GetString("CTXMNU_UP.Text")
        Me.CTXMNU_UP.Visible = CType(resources.GetObject("CTXMNU_UP.Visible"), Boolean)
        '
        'CTXMNU_DOWN
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DOWN, True)
        Me.CTXMNU_DOWN.Enabled = CType(resources.GetObject("CTXMNU_DOWN.Enabled"), Boolean)
        Me.CTXMNU_DOWN.Index = 3
        Me.CTXMNU_DOWN.OwnerDraw = True
        Me.CTXMNU_DOWN.Shortcut = CType(resources.GetObject("CTXMNU_DOWN.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CTXMNU_DOWN.ShowShortcut = CType(resources.GetObject("CTXMNU_DOWN.ShowShortcut"), Boolean)
        Me.MenuExtender1.SetTag(Me.CTXMNU_DOWN, "Down")
        Me.CTXMNU_DOWN.Text = resources.GetString("CTXMNU_DOWN.Text")
        Me.CTXMNU_DOWN.Visible = CType(resources.GetObject("CTXMNU_DOWN.Visible"), Boolean)
        '
        'FPS_GENERATOR_Sheet1
        '
        Me.FPS_GENERATOR_Sheet1.Reset()
        Me.FPS_GENERATOR_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_GENERATOR_Sheet1.SheetName = "Sheet1"
        Me.FPS_GENERATOR_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'BTN_GENERATE
        '
        Me.BTN_GENERATE.AccessibleDescription = resources.GetString("BTN_GENERATE.AccessibleDescription")
        Me.BTN_GENERATE.AccessibleName = resources.GetString("BTN_GENERATE.AccessibleName")
        Me.BTN_GENERATE.Anchor = CType(resources.GetObject("BTN_GENERATE.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.BTN_GENERATE.BackgroundImage = CType(resources.GetObject("BTN_GENERATE.BackgroundImage"), System.Drawing.Image)
        Me.BTN_GENERATE.Dock = CType(resources.GetObject("BTN_GENERATE.Dock"), System.Windows.Forms.DockStyle)
        Me.BTN_GENERATE.Enabled = CType(resources.GetObject("BTN_GENERATE.Enabled"), Boolean)
        Me.BTN_GENERATE.FlatStyle = CType(resources.GetObject("BTN_GENERATE.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.BTN_GENERATE.Font = CType(resources.GetObject("BTN_GENERATE.Font"), System.Drawing.Font)
        Me.BTN_GENERATE.Image = CType(resources.GetObject("BTN_GENERATE.Image"), System.Drawing.Image)
        Me.BTN_GENERATE.ImageAlign = CType(resources.GetObject("BTN_GENERATE.ImageAlign"), System.Drawing.ContentAlignment)
        Me.BTN_GENERATE.ImageIndex = CType(resources.GetObject("BTN_GENERATE.ImageIndex"), Integer)
        Me.BTN_GENERATE.ImeMode = CType(resources.GetObject("BTN_GENERATE.ImeMode"), System.Windows.Forms.ImeMode)
        Me.BTN_GENERATE.Location = CType(resources.GetObject("BTN_GENERATE.Location"), System.Drawing.Point)
        Me.BTN_GENERATE.Name = "BTN_GENERATE"
        Me.BTN_GENERATE.RightToLeft = CType(resources.GetObject("BTN_GENERATE.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.BTN_GENERATE.Size = CType(resources.GetObject("BTN_GENERATE.Size"), System.Drawing.Size)
        Me.BTN_GENERATE.TabIndex = CType(resources.GetObject("BTN_GENERATE.TabIndex"), Integer)
        Me.BTN_GENERATE.Text = resources.GetString("BTN_GENERATE.Text")
        Me.BTN_GENERATE.TextAlign = CType(resources.GetObject("BTN_GENERATE.TextAlign"), System.Drawing.ContentAlignment)
        Me.BTN_GENERATE.Visible = CType(resources.GetObject("BTN_GENERATE.Visible"), Boolean)
        '
        'LSB_RESULTAT
        '
        Me.LSB_RESULTAT.AccessibleDescription = resources.GetString("LSB_RESULTAT.AccessibleDescription")
        Me.LSB_RESULTAT.AccessibleName = resources.GetString("LSB_RESULTAT.AccessibleName")
        Me.LSB_RESULTAT.Anchor = CType(resources.GetObject("LSB_RESULTAT.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.LSB_RESULTAT.BackgroundImage = CType(resources.GetObject("LSB_RESULTAT.BackgroundImage"), System.Drawing.Image)
        Me.LSB_RESULTAT.ColumnWidth = CType(resources.GetObject("LSB_RESULTAT.ColumnWidth"), Integer)
        Me.LSB_RESULTAT.Dock = CType(resources.GetObject("LSB_RESULTAT.Dock"), System.Windows.Forms.DockStyle)
        Me.LSB_RESULTAT.Enabled = CType(resources.GetObject("LSB_RESULTAT.Enabled"), Boolean)
        Me.LSB_RESULTAT.Font = CType(resources.GetObject("LSB_RESULTAT.Font"), System.Drawing.Font)
        Me.LSB_RESULTAT.HorizontalExtent = CType(resources.GetObject("LSB_RESULTAT.HorizontalExtent"), Integer)
        Me.LSB_RESULTAT.HorizontalScrollbar = CType(resources.GetObject("LSB_RESULTAT.HorizontalScrollbar"), Boolean)
        Me.LSB_RESULTAT.ImeMode = CType(resources.GetObject("LSB_RESULTAT.ImeMode"), System.Windows.Forms.ImeMode)
        Me.LSB_RESULTAT.IntegralHeight = CType(resources.GetObject("LSB_RESULTAT.IntegralHeight"), Boolean)
        Me.LSB_RESULTAT.ItemHeight = CType(resources.GetObject("LSB_RESULTAT.ItemHeight"), Integer)
        Me.LSB_RESULTAT.Location = CType(resources.GetObject("LSB_RESULTAT.Location"), System.Drawing.Point)
        Me.LSB_RESULTAT.Name = "LSB_RESULTAT"
        Me.LSB_RESULTAT.RightToLeft = CType(resources.GetObject("LSB_RESULTAT.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.LSB_RESULTAT.ScrollAlwaysVisible = CType(resources.GetObject("LSB_RESULTAT.ScrollAlwaysVisible"), Boolean)
        Me.LSB_RESULTAT.Size = CType(resources.GetObject("LSB_RESULTAT.Size"), System.Drawing.Size)
        Me.LSB_RESULTAT.TabIndex = CType(resources.GetObject("LSB_RESULTAT.TabIndex"), Integer)
        Me.LSB_RESULTAT.Visible = CType(resources.GetObject("LSB_RESULTAT.Visible"), Boolean)
        '
        'BTN_ADD
        '
        Me.BTN_ADD.AccessibleDescription = resources.GetString("BTN_ADD.AccessibleDescription")
        Me.BTN_ADD.AccessibleName = resources.GetString("BTN_ADD.AccessibleName")
        Me.BTN_ADD.Anchor = CType(resources.GetObject("BTN_ADD.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.BTN_ADD.BackgroundImage = CType(resources.GetObject("BTN_ADD.BackgroundImage"), System.Drawing.Image)
        Me.BTN_ADD.Dock = CType(resources.GetObject("BTN_ADD.Dock"), System.Windows.Forms.DockStyle)
        Me.BTN_ADD.Enabled = CType(resources.GetObject("BTN_ADD.Enabled"), Boolean)
        Me.BTN_ADD.FlatStyle = CType(resources.GetObject("BTN_ADD.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.BTN_ADD.Font = CType(resources.GetObject("BTN_ADD.Font"), System.Drawing.Font)
        Me.BTN_ADD.Image = CType(resources.GetObject("BTN_ADD.Image"), System.Drawing.Image)
        Me.BTN_ADD.ImageAlign = CType(resources.GetObject("BTN_ADD.ImageAlign"), System.Drawing.ContentAlignment)
        Me.BTN_ADD.ImageIndex = CType(resources.GetObject("BTN_ADD.ImageIndex"), Integer)
        Me.BTN_ADD.ImeMode = CType(resources.GetObject("BTN_ADD.ImeMode"), System.Windows.Forms.ImeMode)
        Me.BTN_ADD.Location = CType(resources.GetObject("BTN_ADD.Location"), System.Drawing.Point)
        Me.BTN_ADD.Name = "BTN_ADD"
        Me.BTN_ADD.RightToLeft = CType(resources.GetObject("BTN_ADD.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.BTN_ADD.Size = CType(resources.GetObject("BTN_ADD.Size"), System.Drawing.Size)
        Me.BTN_ADD.TabIndex = CType(resources.GetObject("BTN_ADD.TabIndex"), Integer)
        Me.BTN_ADD.Text = resources.GetString("BTN_ADD.Text")
        Me.BTN_ADD.TextAlign = CType(resources.GetObject("BTN_ADD.TextAlign"), System.Drawing.ContentAlignment)
        Me.BTN_ADD.Visible = CType(resources.GetObject("BTN_ADD.Visible"), Boolean)
        '
        'FRM_Generator
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.BTN_ADD)
        Me.Controls.Add(Me.LSB_RESULTAT)
        Me.Controls.Add(Me.BTN_GENERATE)
        Me.Controls.Add(Me.FPS_GENERATOR)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "FRM_Generator"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        CType(Me.FPS_GENERATOR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_GENERATOR_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
