Partial Class FRM_Discrepancy
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents FPS_RESULT As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_RESULT_Sheet1 As FarPoint.Win.Spread.SheetView
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FRM_Discrepancy))
        Me.FPS_RESULT = New FarPoint.Win.Spread.FpSpread
        Me.FPS_RESULT_Sheet1 = New FarPoint.Win.Spread.SheetView
        CType(Me.FPS_RESULT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_RESULT_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FPS_RESULT
        '
        Me.FPS_RESULT.AccessibleDescription = resources.GetString("FPS_RESULT.AccessibleDescription")
        Me.FPS_RESULT.AccessibleName = resources.GetString("FPS_RESULT.AccessibleName")
        Me.FPS_RESULT.Anchor = CType(resources.GetObject("FPS_RESULT.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.FPS_RESULT.BackgroundImage = CType(resources.GetObject("FPS_RESULT.BackgroundImage"), System.Drawing.Image)
        Me.FPS_RESULT.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FPS_RESULT.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_RESULT.Dock = CType(resources.GetObject("FPS_RESULT.Dock"), System.Windows.Forms.DockStyle)
        Me.FPS_RESULT.Enabled = CType(resources.GetObject("FPS_RESULT.Enabled"), Boolean)
        Me.FPS_RESULT.Font = CType(resources.GetObject("FPS_RESULT.Font"), System.Drawing.Font)
        Me.FPS_RESULT.ImeMode = CType(resources.GetObject("FPS_RESULT.ImeMode"), System.Windows.Forms.ImeMode)
        Me.FPS_RESULT.Location = CType(resources.GetObject("FPS_RESULT.Location"), System.Drawing.Point)
        Me.FPS_RESULT.Name = "FPS_RESULT"
        Me.FPS_RESULT.RightToLeft = CType(resources.GetObject("FPS_RESULT.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.FPS_RESULT.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_RESULT.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_RESULT_Sheet1})
        Me.FPS_RESULT.Size = CType(resources.GetObject("FPS_RESULT.Size"), System.Drawing.Size)
        Me.FPS_RESULT.TabIndex = CType(resources.GetObject("FPS_RESULT.TabIndex"), Integer)
        Me.FPS_RESULT.Visible = CType(resources.GetObject("FPS_RESULT.Visible"), Boolean)
        '
        'FPS_RESULT_Sheet1
        '
        Me.FPS_RESULT_Sheet1.Reset()
        Me.FPS_RESULT_Sheet1.SheetName = "Sheet1"
        '
        'FRM_Discrepancy
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.FPS_RESULT)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "FRM_Discrepancy"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        CType(Me.FPS_RESULT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_RESULT_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
