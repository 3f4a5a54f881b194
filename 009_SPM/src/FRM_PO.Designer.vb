Partial Class FRM_PO

#Region " Windows Form Designer generated code "

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FRM_PO))
        Me.MenuExtender1 = New VelveVik.MenuExtender
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider
        Me.TAB_RFQ = New System.Windows.Forms.TabControl
        Me.TAB_MASTER = New System.Windows.Forms.TabPage
        Me.BTN_NUMBER = New System.Windows.Forms.Button
        Me.TBX_NUMBER = New System.Windows.Forms.TextBox
        Me.LBL_NUMBER = New System.Windows.Forms.Label
        Me.PCT_PRINT = New System.Windows.Forms.PictureBox
        Me.FPS_PO = New FarPoint.Win.Spread.FpSpread
        Me.TAB_RFQ.SuspendLayout()
        Me.TAB_MASTER.SuspendLayout()
        CType(Me.FPS_PO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuExtender1
        '
        Me.MenuExtender1.FocusColor2 = System.Drawing.Color.LightSteelBlue
        Me.MenuExtender1.FocusType = CType(1, VelveVik.MenuExtender.MenuDrawStyle)
        Me.MenuExtender1.MenuBarTextColor = System.Drawing.Color.Black
        Me.MenuExtender1.SideBarColor2 = System.Drawing.Color.Gainsboro
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        Me.ErrorProvider.Icon = CType(resources.GetObject("ErrorProvider.Icon"), System.Drawing.Icon)
        '
        'TAB_RFQ
        '
        Me.TAB_RFQ.AccessibleDescription = resources.GetString("TAB_RFQ.AccessibleDescription")
        Me.TAB_RFQ.AccessibleName = resources.GetString("TAB_RFQ.AccessibleName")
        Me.TAB_RFQ.Alignment = CType(resources.GetObject("TAB_RFQ.Alignment"), System.Windows.Forms.TabAlignment)
        Me.TAB_RFQ.Anchor = CType(resources.GetObject("TAB_RFQ.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TAB_RFQ.Appearance = CType(resources.GetObject("TAB_RFQ.Appearance"), System.Windows.Forms.TabAppearance)
        Me.TAB_RFQ.BackgroundImage = CType(resources.GetObject("TAB_RFQ.BackgroundImage"), System.Drawing.Image)
        Me.TAB_RFQ.Controls.Add(Me.TAB_MASTER)
        Me.TAB_RFQ.Dock = CType(resources.GetObject("TAB_RFQ.Dock"), System.Windows.Forms.DockStyle)
        Me.TAB_RFQ.Enabled = CType(resources.GetObject("TAB_RFQ.Enabled"), Boolean)
        Me.ErrorProvider.SetError(Me.TAB_RFQ, resources.GetString("TAB_RFQ.Error"))
        Me.TAB_RFQ.Font = CType(resources.GetObject("TAB_RFQ.Font"), System.Drawing.Font)
        Me.ErrorProvider.SetIconAlignment(Me.TAB_RFQ, CType(resources.GetObject("TAB_RFQ.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TAB_RFQ, CType(resources.GetObject("TAB_RFQ.IconPadding"), Integer))
        Me.TAB_RFQ.ImeMode = CType(resources.GetObject("TAB_RFQ.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TAB_RFQ.ItemSize = CType(resources.GetObject("TAB_RFQ.ItemSize"), System.Drawing.Size)
        Me.TAB_RFQ.Location = CType(resources.GetObject("TAB_RFQ.Location"), System.Drawing.Point)
        Me.TAB_RFQ.Name = "TAB_RFQ"
        Me.TAB_RFQ.Padding = CType(resources.GetObject("TAB_RFQ.Padding"), System.Drawing.Point)
        Me.TAB_RFQ.RightToLeft = CType(resources.GetObject("TAB_RFQ.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TAB_RFQ.SelectedIndex = 0
        Me.TAB_RFQ.ShowToolTips = CType(resources.GetObject("TAB_RFQ.ShowToolTips"), Boolean)
        Me.TAB_RFQ.Size = CType(resources.GetObject("TAB_RFQ.Size"), System.Drawing.Size)
        Me.TAB_RFQ.TabIndex = CType(resources.GetObject("TAB_RFQ.TabIndex"), Integer)
        Me.TAB_RFQ.Text = resources.GetString("TAB_RFQ.Text")
        Me.TAB_RFQ.Visible = CType(resources.GetObject("TAB_RFQ.Visible"), Boolean)
        '
        'TAB_MASTER
        '
        Me.TAB_MASTER.AccessibleDescription = resources.GetString("TAB_MASTER.AccessibleDescription")
        Me.TAB_MASTER.AccessibleName = resources.GetString("TAB_MASTER.AccessibleName")
        Me.TAB_MASTER.Anchor = CType(resources.GetObject("TAB_MASTER.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TAB_MASTER.AutoScroll = CType(resources.GetObject("TAB_MASTER.AutoScroll"), Boolean)
        Me.TAB_MASTER.AutoScrollMargin = CType(resources.GetObject("TAB_MASTER.AutoScrollMargin"), System.Drawing.Size)
        Me.TAB_MASTER.AutoScrollMinSize = CType(resources.GetObject("TAB_MASTER.AutoScrollMinSize"), System.Drawing.Size)
        Me.TAB_MASTER.BackgroundImage = CType(resources.GetObject("TAB_MASTER.BackgroundImage"), System.Drawing.Image)
        Me.TAB_MASTER.Controls.Add(Me.BTN_NUMBER)
        Me.TAB_MASTER.Controls.Add(Me.TBX_NUMBER)
        Me.TAB_MASTER.Controls.Add(Me.LBL_NUMBER)
        Me.TAB_MASTER.Controls.Add(Me.PCT_PRINT)
        Me.TAB_MASTER.Controls.Add(Me.FPS_PO)
        Me.TAB_MASTER.Dock = CType(resources.GetObject("TAB_MASTER.Dock"), System.Windows.Forms.DockStyle)
        Me.TAB_MASTER.Enabled = CType(resources.GetObject("TAB_MASTER.Enabled"), Boolean)
        Me.TAB_MASTER.Font = CType(resources.GetObject("TAB_MASTER.Font"), System.Drawing.Font)
        Me.TAB_MASTER.ImageIndex = CType(resources.GetObject("TAB_MASTER.ImageIndex"), Integer)
        Me.TAB_MASTER.ImeMode = CType(resources.GetObject("TAB_MASTER.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TAB_MASTER.Location = CType(resources.GetObject("TAB_MASTER.Location"), System.Drawing.Point)
        Me.TAB_MASTER.Name = "TAB_MASTER"
        Me.TAB_MASTER.RightToLeft = CType(resources.GetObject("TAB_MASTER.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TAB_MASTER.Size = CType(resources.GetObject("TAB_MASTER.Size"), System.Drawing.Size)
        Me.TAB_MASTER.TabIndex = CType(resources.GetObject("TAB_MASTER.TabIndex"), Integer)
        Me.TAB_MASTER.Text = resources.GetString("TAB_MASTER.Text")
        Me.TAB_MASTER.ToolTipText = resources.GetString("TAB_MASTER.ToolTipText")
        Me.TAB_MASTER.Visible = CType(resources.GetObject("TAB_MASTER.Visible"), Boolean)
        '
        'BTN_NUMBER
        '
        Me.BTN_NUMBER.AccessibleDescription = resources.GetString("BTN_NUMBER.AccessibleDescription")
        Me.BTN_NUMBER.AccessibleName = resources.GetString("BTN_NUMBER.AccessibleName")
        Me.BTN_NUMBER.Anchor = CType(resources.GetObject("BTN_NUMBER.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.BTN_NUMBER.BackgroundImage = CType(resources.GetObject("BTN_NUMBER.BackgroundImage"), System.Drawing.Image)
        Me.BTN_NUMBER.Dock = CType(resources.GetObject("BTN_NUMBER.Dock"), System.Windows.Forms.DockStyle)
        Me.BTN_NUMBER.Enabled = CType(resources.GetObject("BTN_NUMBER.Enabled"), Boolean)
        Me.ErrorProvider.SetError(Me.BTN_NUMBER, resources.GetString("BTN_NUMBER.Error"))
        Me.BTN_NUMBER.FlatStyle = CType(resources.GetObject("BTN_NUMBER.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.BTN_NUMBER.Font = CType(resources.GetObject("BTN_NUMBER.Font"), System.Drawing.Font)
        Me.ErrorProvider.SetIconAlignment(Me.BTN_NUMBER, CType(resources.GetObject("BTN_NUMBER.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.BTN_NUMBER, CType(resources.GetObject("BTN_NUMBER.IconPadding"), Integer))
        Me.BTN_NUMBER.Image = CType(resources.GetObject("BTN_NUMBER.Image"), System.Drawing.Image)
        Me.BTN_NUMBER.ImageAlign = CType(resources.GetObject("BTN_NUMBER.ImageAlign"), System.Drawing.ContentAlignment)
        Me.BTN_NUMBER.ImageIndex = CType(resources.GetObject("BTN_NUMBER.ImageIndex"), Integer)
        Me.BTN_NUMBER.ImeMode = CType(resources.GetObject("BTN_NUMBER.ImeMode"), System.Windows.Forms.ImeMode)
        Me.BTN_NUMBER.Location = CType(resources.GetObject("BTN_NUMBER.Location"), System.Drawing.Point)
        Me.BTN_NUMBER.Name = "BTN_NUMBER"
        Me.BTN_NUMBER.RightToLeft = CType(resources.GetObject("BTN_NUMBER.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.BTN_NUMBER.Size = CType(resources.GetObject("BTN_NUMBER.Size"), System.Drawing.Size)
        Me.BTN_NUMBER.TabIndex = CType(resources.GetObject("BTN_NUMBER.TabIndex"), Integer)
        Me.BTN_NUMBER.Text = resources.GetString("BTN_NUMBER.Text")
        Me.BTN_NUMBER.TextAlign = CType(resources.GetObject("BTN_NUMBER.TextAlign"), System.Drawing.ContentAlignment)
        Me.BTN_NUMBER.Visible = CType(resources.GetObject("BTN_NUMBER.Visible"), Boolean)
        '
        'TBX_NUMBER
        '
        Me.TBX_NUMBER.AccessibleDescription = resources.GetString("TBX_NUMBER.AccessibleDescription")
        Me.TBX_NUMBER.AccessibleName = resources.GetString("TBX_NUMBER.AccessibleName")
        Me.TBX_NUMBER.Anchor = CType(resources.GetObject("TBX_NUMBER.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TBX_NUMBER.AutoSize = CType(resources.GetObject("TBX_NUMBER.AutoSize"), Boolean)
        Me.TBX_NUMBER.BackColor = System.Drawing.Color.AliceBlue
        Me.TBX_NUMBER.BackgroundImage = CType(resources.GetObject("TBX_NUMBER.BackgroundImage"), System.Drawing.Image)
        Me.TBX_NUMBER.Dock = CType(resources.GetObject("TBX_NUMBER.Dock"), System.Windows.Forms.DockStyle)
        Me.TBX_NUMBER.Enabled = CType(resources.GetObject("TBX_NUMBER.Enabled"), Boolean)
        Me.ErrorProvider.SetError(Me.TBX_NUMBER, resources.GetString("TBX_NUMBER.Error"))
        Me.TBX_NUMBER.Font = CType(resources.GetObject("TBX_NUMBER.Font"), System.Drawing.Font)
        Me.ErrorProvider.SetIconAlignment(Me.TBX_NUMBER, CType(resources.GetObject("TBX_NUMBER.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.TBX_NUMBER, CType(resources.GetObject("TBX_NUMBER.IconPadding"), Integer))
        Me.TBX_NUMBER.ImeMode = CType(resources.GetObject("TBX_NUMBER.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TBX_NUMBER.Location = CType(resources.GetObject("TBX_NUMBER.Location"), System.Drawing.Point)
        Me.TBX_NUMBER.MaxLength = CType(resources.GetObject("TBX_NUMBER.MaxLength"), Integer)
        Me.TBX_NUMBER.Multiline = CType(resources.GetObject("TBX_NUMBER.Multiline"), Boolean)
        Me.TBX_NUMBER.Name = "TBX_NUMBER"
        Me.TBX_NUMBER.PasswordChar = CType(resources.GetObject("TBX_NUMBER.PasswordChar"), Char)
        Me.TBX_NUMBER.RightToLeft = CType(resources.GetObject("TBX_NUMBER.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TBX_NUMBER.ScrollBars = CType(resources.GetObject("TBX_NUMBER.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.TBX_NUMBER.Size = CType(resources.GetObject("TBX_NUMBER.Size"), System.Drawing.Size)
        Me.TBX_NUMBER.TabIndex = CType(resources.GetObject("TBX_NUMBER.TabIndex"), Integer)
        Me.TBX_NUMBER.Text = resources.GetString("TBX_NUMBER.Text")
        Me.TBX_NUMBER.TextAlign = CType(resources.GetObject("TBX_NUMBER.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.TBX_NUMBER.Visible = CType(resources.GetObject("TBX_NUMBER.Visible"), Boolean)
        Me.TBX_NUMBER.WordWrap = CType(resources.GetObject("TBX_NUMBER.WordWrap"), Boolean)
        '
        'LBL_NUMBER
        '
        Me.LBL_NUMBER.AccessibleDescription = resources.GetString("LBL_NUMBER.AccessibleDescription")
        Me.LBL_NUMBER.AccessibleName = resources.GetString("LBL_NUMBER.AccessibleName")
        Me.LBL_NUMBER.Anchor = CType(resources.GetObject("LBL_NUMBER.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.LBL_NUMBER.AutoSize = CType(resources.GetObject("LBL_NUMBER.AutoSize"), Boolean)
        Me.LBL_NUMBER.Dock = CType(resources.GetObject("LBL_NUMBER.Dock"), System.Windows.Forms.DockStyle)
        Me.LBL_NUMBER.Enabled = CType(resources.GetObject("LBL_NUMBER.Enabled"), Boolean)
        Me.ErrorProvider.SetError(Me.LBL_NUMBER, resources.GetString("LBL_NUMBER.Error"))
        Me.LBL_NUMBER.Font = CType(resources.GetObject("LBL_NUMBER.Font"), System.Drawing.Font)
        Me.ErrorProvider.SetIconAlignment(Me.LBL_NUMBER, CType(resources.GetObject("LBL_NUMBER.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.LBL_NUMBER, CType(resources.GetObject("LBL_NUMBER.IconPadding"), Integer))
        Me.LBL_NUMBER.Image = CType(resources.GetObject("LBL_NUMBER.Image"), System.Drawing.Image)
        Me.LBL_NUMBER.ImageAlign = CType(resources.GetObject("LBL_NUMBER.ImageAlign"), System.Drawing.ContentAlignment)
        Me.LBL_NUMBER.ImageIndex = CType(resources.GetObject("LBL_NUMBER.ImageIndex"), Integer)
        Me.LBL_NUMBER.ImeMode = CType(resources.GetObject("LBL_NUMBER.ImeMode"), System.Windows.Forms.ImeMode)
        Me.LBL_NUMBER.Location = CType(resources.GetObject("LBL_NUMBER.Location"), System.Drawing.Point)
        Me.LBL_NUMBER.Name = "LBL_NUMBER"
        Me.LBL_NUMBER.RightToLeft = CType(resources.GetObject("LBL_NUMBER.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.LBL_NUMBER.Size = CType(resources.GetObject("LBL_NUMBER.Size"), System.Drawing.Size)
        Me.LBL_NUMBER.TabIndex = CType(resources.GetObject("LBL_NUMBER.TabIndex"), Integer)
        Me.LBL_NUMBER.Text = resources.GetString("LBL_NUMBER.Text")
        Me.LBL_NUMBER.TextAlign = CType(resources.GetObject("LBL_NUMBER.TextAlign"), System.Drawing.ContentAlignment)
        Me.LBL_NUMBER.Visible = CType(resources.GetObject("LBL_NUMBER.Visible"), Boolean)
        '
        'PCT_PRINT
        '
        Me.PCT_PRINT.AccessibleDescription = resources.GetString("PCT_PRINT.AccessibleDescription")
        Me.PCT_PRINT.AccessibleName = resources.GetString("PCT_PRINT.AccessibleName")
        Me.PCT_PRINT.Anchor = CType(resources.GetObject("PCT_PRINT.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PCT_PRINT.BackgroundImage = CType(resources.GetObject("PCT_PRINT.BackgroundImage"), System.Drawing.Image)
        Me.PCT_PRINT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PCT_PRINT.Dock = CType(resources.GetObject("PCT_PRINT.Dock"), System.Windows.Forms.DockStyle)
        Me.PCT_PRINT.Enabled = CType(resources.GetObject("PCT_PRINT.Enabled"), Boolean)
        Me.ErrorProvider.SetError(Me.PCT_PRINT, resources.GetString("PCT_PRINT.Error"))
        Me.PCT_PRINT.Font = CType(resources.GetObject("PCT_PRINT.Font"), System.Drawing.Font)
        Me.ErrorProvider.SetIconAlignment(Me.PCT_PRINT, CType(resources.GetObject("PCT_PRINT.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.PCT_PRINT, CType(resources.GetObject("PCT_PRINT.IconPadding"), Integer))
        Me.PCT_PRINT.Image = CType(resources.GetObject("PCT_PRINT.Image"), System.Drawing.Image)
        Me.PCT_PRINT.ImeMode = CType(resources.GetObject("PCT_PRINT.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PCT_PRINT.Location = CType(resources.GetObject("PCT_PRINT.Location"), System.Drawing.Point)
        Me.PCT_PRINT.Name = "PCT_PRINT"
        Me.PCT_PRINT.RightToLeft = CType(resources.GetObject("PCT_PRINT.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PCT_PRINT.Size = CType(resources.GetObject("PCT_PRINT.Size"), System.Drawing.Size)
        Me.PCT_PRINT.SizeMode = CType(resources.GetObject("PCT_PRINT.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PCT_PRINT.TabIndex = CType(resources.GetObject("PCT_PRINT.TabIndex"), Integer)
        Me.PCT_PRINT.TabStop = False
        Me.PCT_PRINT.Tag = "Print"
        Me.PCT_PRINT.Text = resources.GetString("PCT_PRINT.Text")
        Me.PCT_PRINT.Visible = CType(resources.GetObject("PCT_PRINT.Visible"), Boolean)
        '
        'FPS_PO
        '
        Me.FPS_PO.AccessibleDescription = resources.GetString("FPS_PO.AccessibleDescription")
        Me.FPS_PO.AccessibleName = resources.GetString("FPS_PO.AccessibleName")
        Me.FPS_PO.Anchor = CType(resources.GetObject("FPS_PO.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.FPS_PO.BackgroundImage = CType(resources.GetObject("FPS_PO.BackgroundImage"), System.Drawing.Image)
        Me.FPS_PO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FPS_PO.Dock = CType(resources.GetObject("FPS_PO.Dock"), System.Windows.Forms.DockStyle)
        Me.FPS_PO.Enabled = CType(resources.GetObject("FPS_PO.Enabled"), Boolean)
        Me.ErrorProvider.SetError(Me.FPS_PO, resources.GetString("FPS_PO.Error"))
        Me.FPS_PO.Font = CType(resources.GetObject("FPS_PO.Font"), System.Drawing.Font)
        Me.FPS_PO.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.ErrorProvider.SetIconAlignment(Me.FPS_PO, CType(resources.GetObject("FPS_PO.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ErrorProvider.SetIconPadding(Me.FPS_PO, CType(resources.GetObject("FPS_PO.IconPadding"), Integer))
        Me.FPS_PO.ImeMode = CType(resources.GetObject("FPS_PO.ImeMode"), System.Windows.Forms.ImeMode)
        Me.FPS_PO.Location = CType(resources.GetObject("FPS_PO.Location"), System.Drawing.Point)
        Me.FPS_PO.Name = "FPS_PO"
        Me.FPS_PO.RightToLeft = CType(resources.GetObject("FPS_PO.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.FPS_PO.Size = CType(resources.GetObject("FPS_PO.Size"), System.Drawing.Size)
        Me.FPS_PO.TabIndex = CType(resources.GetObject("FPS_PO.TabIndex"), Integer)
        Me.FPS_PO.TabStrip.ButtonPolicy = FarPoint.Win.Spread.TabStripButtonPolicy.Always
        Me.FPS_PO.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_PO.Visible = CType(resources.GetObject("FPS_PO.Visible"), Boolean)
        Me.FPS_PO.ActiveSheetIndex = -1
        '
        'FRM_PO
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.TAB_RFQ)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "FRM_PO"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.TAB_RFQ.ResumeLayout(False)
        Me.TAB_MASTER.ResumeLayout(False)
        CType(Me.FPS_PO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents TAB_RFQ As System.Windows.Forms.TabControl
    Friend WithEvents TAB_MASTER As System.Windows.Forms.TabPage
    Friend WithEvents BTN_NUMBER As System.Windows.Forms.Button
    Friend WithEvents TBX_NUMBER As System.Windows.Forms.TextBox
    Friend WithEvents LBL_NUMBER As System.Windows.Forms.Label
    Friend WithEvents PCT_PRINT As System.Windows.Forms.PictureBox
    Friend WithEvents FPS_PO As FarPoint.Win.Spread.FpSpread

#End Region

End Class
