<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_Publication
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BTN_EXECUTEREQUEST As System.Windows.Forms.Button
    Friend WithEvents BTN_EXPORTEXCEL As System.Windows.Forms.Button
    Friend WithEvents FPS_RESULT_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FPS_RESULT As FarPoint.Win.Spread.FpSpread
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents nblinesdf As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents nblines As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_Publication))
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.BTN_EXECUTEREQUEST = New System.Windows.Forms.Button
        Me.BTN_EXPORTEXCEL = New System.Windows.Forms.Button
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.FPS_RESULT_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.FPS_RESULT = New FarPoint.Win.Spread.FpSpread
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.nblinesdf = New System.Windows.Forms.ToolStripStatusLabel
        Me.nblines = New System.Windows.Forms.ToolStripStatusLabel
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.FPS_RESULT_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_RESULT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(6, 26)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(104, 16)
        Me.RadioButton1.TabIndex = 4
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "ILS"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'BTN_EXECUTEREQUEST
        '
        Me.BTN_EXECUTEREQUEST.Image = CType(resources.GetObject("BTN_EXECUTEREQUEST.Image"), System.Drawing.Image)
        Me.BTN_EXECUTEREQUEST.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_EXECUTEREQUEST.Location = New System.Drawing.Point(572, 11)
        Me.BTN_EXECUTEREQUEST.Name = "BTN_EXECUTEREQUEST"
        Me.BTN_EXECUTEREQUEST.Size = New System.Drawing.Size(120, 24)
        Me.BTN_EXECUTEREQUEST.TabIndex = 2
        Me.BTN_EXECUTEREQUEST.Text = "Extract inventory"
        '
        'BTN_EXPORTEXCEL
        '
        Me.BTN_EXPORTEXCEL.Image = CType(resources.GetObject("BTN_EXPORTEXCEL.Image"), System.Drawing.Image)
        Me.BTN_EXPORTEXCEL.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_EXPORTEXCEL.Location = New System.Drawing.Point(572, 41)
        Me.BTN_EXPORTEXCEL.Name = "BTN_EXPORTEXCEL"
        Me.BTN_EXPORTEXCEL.Size = New System.Drawing.Size(120, 24)
        Me.BTN_EXPORTEXCEL.TabIndex = 2
        Me.BTN_EXPORTEXCEL.Text = "Export to Excel"
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(226, 26)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(104, 16)
        Me.RadioButton2.TabIndex = 4
        Me.RadioButton2.Text = "Partsbase"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Location = New System.Drawing.Point(66, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(336, 48)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Define export file format"
        '
        'FPS_RESULT_Sheet1
        '
        Me.FPS_RESULT_Sheet1.Reset()
        Me.FPS_RESULT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.FPS_RESULT_Sheet1.SheetName = "Sheet1"
        Me.FPS_RESULT_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.[Default]
        '
        'FPS_RESULT
        '
        Me.FPS_RESULT.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FPS_RESULT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FPS_RESULT.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_RESULT.Location = New System.Drawing.Point(12, 71)
        Me.FPS_RESULT.Name = "FPS_RESULT"
        Me.FPS_RESULT.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_RESULT.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_RESULT_Sheet1})
        Me.FPS_RESULT.Size = New System.Drawing.Size(680, 158)
        Me.FPS_RESULT.TabIndex = 24
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_RESULT.TextTipAppearance = TipAppearance2
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.nblinesdf, Me.nblines})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 232)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(704, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 25
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'nblinesdf
        '
        Me.nblinesdf.Name = "nblinesdf"
        Me.nblinesdf.Size = New System.Drawing.Size(49, 17)
        Me.nblinesdf.Text = "   Lines :"
        '
        'nblines
        '
        Me.nblines.Name = "nblines"
        Me.nblines.Size = New System.Drawing.Size(13, 17)
        Me.nblines.Text = "0"
        '
        'FRM_Publication
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(704, 254)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.FPS_RESULT)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.BTN_EXECUTEREQUEST)
        Me.Controls.Add(Me.BTN_EXPORTEXCEL)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FRM_Publication"
        Me.Text = "ILS/Partsbase extraction"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.FPS_RESULT_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_RESULT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
