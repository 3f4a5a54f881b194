<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_ExchangeRate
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
    Friend WithEvents TREE_DAYS As System.Windows.Forms.TreeView
    Friend WithEvents PNL_EXCHANGERATE As System.Windows.Forms.Panel
    Friend WithEvents LBL_LASTUPDATE As System.Windows.Forms.Label
    Friend WithEvents LBL_REFERENCE As System.Windows.Forms.Label
    Friend WithEvents CBX_REFERENCE As System.Windows.Forms.ComboBox
    Friend WithEvents FPS_RATE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_RATE_Sheet1 As FarPoint.Win.Spread.SheetView

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_ExchangeRate))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Me.TREE_DAYS = New System.Windows.Forms.TreeView()
        Me.PNL_EXCHANGERATE = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lbl_lastUp = New System.Windows.Forms.Label()
        Me.LBL_REFERENCE = New System.Windows.Forms.Label()
        Me.CBX_REFERENCE = New System.Windows.Forms.ComboBox()
        Me.FPS_RATE = New FarPoint.Win.Spread.FpSpread()
        Me.FPS_RATE_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.LBL_LASTUPDATE = New System.Windows.Forms.Label()
        Me.lbl_lastop = New System.Windows.Forms.Label()
        Me.lbl_lastOperational = New System.Windows.Forms.Label()
        Me.PNL_EXCHANGERATE.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_RATE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_RATE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TREE_DAYS
        '
        resources.ApplyResources(Me.TREE_DAYS, "TREE_DAYS")
        Me.TREE_DAYS.FullRowSelect = True
        Me.TREE_DAYS.HideSelection = False
        Me.TREE_DAYS.ItemHeight = 16
        Me.TREE_DAYS.Name = "TREE_DAYS"
        '
        'PNL_EXCHANGERATE
        '
        Me.PNL_EXCHANGERATE.Controls.Add(Me.lbl_lastop)
        Me.PNL_EXCHANGERATE.Controls.Add(Me.lbl_lastOperational)
        Me.PNL_EXCHANGERATE.Controls.Add(Me.PictureBox1)
        Me.PNL_EXCHANGERATE.Controls.Add(Me.lbl_lastUp)
        Me.PNL_EXCHANGERATE.Controls.Add(Me.TREE_DAYS)
        Me.PNL_EXCHANGERATE.Controls.Add(Me.LBL_REFERENCE)
        Me.PNL_EXCHANGERATE.Controls.Add(Me.CBX_REFERENCE)
        Me.PNL_EXCHANGERATE.Controls.Add(Me.FPS_RATE)
        Me.PNL_EXCHANGERATE.Controls.Add(Me.LBL_LASTUPDATE)
        resources.ApplyResources(Me.PNL_EXCHANGERATE, "PNL_EXCHANGERATE")
        Me.PNL_EXCHANGERATE.Name = "PNL_EXCHANGERATE"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.bank_transaction_48
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'lbl_lastUp
        '
        resources.ApplyResources(Me.lbl_lastUp, "lbl_lastUp")
        Me.lbl_lastUp.Name = "lbl_lastUp"
        '
        'LBL_REFERENCE
        '
        resources.ApplyResources(Me.LBL_REFERENCE, "LBL_REFERENCE")
        Me.LBL_REFERENCE.Name = "LBL_REFERENCE"
        '
        'CBX_REFERENCE
        '
        Me.CBX_REFERENCE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_REFERENCE, "CBX_REFERENCE")
        Me.CBX_REFERENCE.Name = "CBX_REFERENCE"
        '
        'FPS_RATE
        '
        resources.ApplyResources(Me.FPS_RATE, "FPS_RATE")
        Me.FPS_RATE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_RATE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_RATE.Name = "FPS_RATE"
        Me.FPS_RATE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_RATE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_RATE_Sheet1})
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_RATE.TextTipAppearance = TipAppearance1
        Me.FPS_RATE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'FPS_RATE_Sheet1
        '
        Me.FPS_RATE_Sheet1.Reset()
        Me.FPS_RATE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_RATE_Sheet1.SheetName = "Sheet1"
        Me.FPS_RATE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'LBL_LASTUPDATE
        '
        resources.ApplyResources(Me.LBL_LASTUPDATE, "LBL_LASTUPDATE")
        Me.LBL_LASTUPDATE.Name = "LBL_LASTUPDATE"
        '
        'lbl_lastop
        '
        resources.ApplyResources(Me.lbl_lastop, "lbl_lastop")
        Me.lbl_lastop.Name = "lbl_lastop"
        '
        'lbl_lastOperational
        '
        resources.ApplyResources(Me.lbl_lastOperational, "lbl_lastOperational")
        Me.lbl_lastOperational.Name = "lbl_lastOperational"
        '
        'FRM_ExchangeRate
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.PNL_EXCHANGERATE)
        Me.Name = "FRM_ExchangeRate"
        Me.PNL_EXCHANGERATE.ResumeLayout(False)
        Me.PNL_EXCHANGERATE.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_RATE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_RATE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_lastUp As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_lastop As System.Windows.Forms.Label
    Friend WithEvents lbl_lastOperational As System.Windows.Forms.Label
End Class
