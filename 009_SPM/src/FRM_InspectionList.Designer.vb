Partial Class FRM_INSPECTIONLIST
    Inherits System.Windows.Forms.Form

    'Je supprime les ressources utilisées
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)

        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)

    End Sub ' Dispose()

    'Requis par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_INSPECTIONLIST))
        Dim TextTipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Me.FPS_CHECKLIST = New FarPoint.Win.Spread.FpSpread()
        Me.FPS_CHECKLIST_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.PNL_CORRECTION = New System.Windows.Forms.Panel()
        Me.CHB_CORRECTION_APPROUVEDBY = New System.Windows.Forms.CheckBox()
        Me.TBX_CORRECTION_APPROUVEDBY = New System.Windows.Forms.TextBox()
        Me.PNL_STOCKRETURN = New System.Windows.Forms.Panel()
        Me.RDB_RETURN = New System.Windows.Forms.RadioButton()
        Me.RDB_STOCK = New System.Windows.Forms.RadioButton()
        Me.TBX_CORRECTION_USER = New System.Windows.Forms.TextBox()
        Me.TBX_CORRECTION = New System.Windows.Forms.TextBox()
        Me.DTP_CORRECTION_DATE = New System.Windows.Forms.DateTimePicker()
        Me.LBL_CORRECTION_DATE = New System.Windows.Forms.Label()
        Me.LBL_CORRECTION_USER = New System.Windows.Forms.Label()
        Me.PNL_DISCREPANCY = New System.Windows.Forms.Panel()
        Me.CHB_DISCREPANCY_APPROUVEDBY = New System.Windows.Forms.CheckBox()
        Me.TBX_DISCREPANCY_APPROUVEDBY = New System.Windows.Forms.TextBox()
        Me.BTN_NUMBER = New System.Windows.Forms.Button()
        Me.TBX_NUMBER = New System.Windows.Forms.TextBox()
        Me.LBL_NUMBER = New System.Windows.Forms.Label()
        Me.DTP_DISCREPANCY_DATE = New System.Windows.Forms.DateTimePicker()
        Me.LBL_DISCREPANCY_DATE = New System.Windows.Forms.Label()
        Me.LBL_DISCREPANCY_USER = New System.Windows.Forms.Label()
        Me.TBX_DISCREPANCY_USER = New System.Windows.Forms.TextBox()
        Me.TBX_DISCREPANCY = New System.Windows.Forms.TextBox()
        Me.DTP_DEADLINE = New System.Windows.Forms.DateTimePicker()
        Me.LBL_DEADLINE = New System.Windows.Forms.Label()
        Me.CHB_DISCREPANCY = New System.Windows.Forms.CheckBox()
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.PNL_RDBCORRECTION = New System.Windows.Forms.Panel()
        Me.RDB_CLOSED = New System.Windows.Forms.RadioButton()
        Me.RDB_ACTIONTAKEN = New System.Windows.Forms.RadioButton()
        Me.GPB_CORRECTION = New System.Windows.Forms.GroupBox()
        Me.GPB_DISCREPANCY = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        CType(Me.FPS_CHECKLIST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_CHECKLIST_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_CORRECTION.SuspendLayout()
        Me.PNL_STOCKRETURN.SuspendLayout()
        Me.PNL_DISCREPANCY.SuspendLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_RDBCORRECTION.SuspendLayout()
        Me.GPB_CORRECTION.SuspendLayout()
        Me.GPB_DISCREPANCY.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FPS_CHECKLIST
        '
        resources.ApplyResources(Me.FPS_CHECKLIST, "FPS_CHECKLIST")
        Me.FPS_CHECKLIST.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_CHECKLIST.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_CHECKLIST.Name = "FPS_CHECKLIST"
        Me.FPS_CHECKLIST.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_CHECKLIST.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_CHECKLIST_Sheet1})
        TextTipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TextTipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextTipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_CHECKLIST.TextTipAppearance = TextTipAppearance1
        Me.FPS_CHECKLIST.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'FPS_CHECKLIST_Sheet1
        '
        Me.FPS_CHECKLIST_Sheet1.Reset()
        Me.FPS_CHECKLIST_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_CHECKLIST_Sheet1.SheetName = "Sheet1"
        Me.FPS_CHECKLIST_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'PNL_CORRECTION
        '
        Me.PNL_CORRECTION.Controls.Add(Me.CHB_CORRECTION_APPROUVEDBY)
        Me.PNL_CORRECTION.Controls.Add(Me.TBX_CORRECTION_APPROUVEDBY)
        Me.PNL_CORRECTION.Controls.Add(Me.PNL_STOCKRETURN)
        Me.PNL_CORRECTION.Controls.Add(Me.TBX_CORRECTION_USER)
        Me.PNL_CORRECTION.Controls.Add(Me.TBX_CORRECTION)
        Me.PNL_CORRECTION.Controls.Add(Me.DTP_CORRECTION_DATE)
        Me.PNL_CORRECTION.Controls.Add(Me.LBL_CORRECTION_DATE)
        Me.PNL_CORRECTION.Controls.Add(Me.LBL_CORRECTION_USER)
        resources.ApplyResources(Me.PNL_CORRECTION, "PNL_CORRECTION")
        Me.PNL_CORRECTION.Name = "PNL_CORRECTION"
        '
        'CHB_CORRECTION_APPROUVEDBY
        '
        resources.ApplyResources(Me.CHB_CORRECTION_APPROUVEDBY, "CHB_CORRECTION_APPROUVEDBY")
        Me.CHB_CORRECTION_APPROUVEDBY.Name = "CHB_CORRECTION_APPROUVEDBY"
        '
        'TBX_CORRECTION_APPROUVEDBY
        '
        resources.ApplyResources(Me.TBX_CORRECTION_APPROUVEDBY, "TBX_CORRECTION_APPROUVEDBY")
        Me.TBX_CORRECTION_APPROUVEDBY.Name = "TBX_CORRECTION_APPROUVEDBY"
        '
        'PNL_STOCKRETURN
        '
        Me.PNL_STOCKRETURN.Controls.Add(Me.RDB_RETURN)
        Me.PNL_STOCKRETURN.Controls.Add(Me.RDB_STOCK)
        resources.ApplyResources(Me.PNL_STOCKRETURN, "PNL_STOCKRETURN")
        Me.PNL_STOCKRETURN.Name = "PNL_STOCKRETURN"
        '
        'RDB_RETURN
        '
        resources.ApplyResources(Me.RDB_RETURN, "RDB_RETURN")
        Me.RDB_RETURN.Name = "RDB_RETURN"
        '
        'RDB_STOCK
        '
        resources.ApplyResources(Me.RDB_STOCK, "RDB_STOCK")
        Me.RDB_STOCK.Checked = True
        Me.RDB_STOCK.Name = "RDB_STOCK"
        Me.RDB_STOCK.TabStop = True
        '
        'TBX_CORRECTION_USER
        '
        resources.ApplyResources(Me.TBX_CORRECTION_USER, "TBX_CORRECTION_USER")
        Me.TBX_CORRECTION_USER.Name = "TBX_CORRECTION_USER"
        '
        'TBX_CORRECTION
        '
        resources.ApplyResources(Me.TBX_CORRECTION, "TBX_CORRECTION")
        Me.TBX_CORRECTION.Name = "TBX_CORRECTION"
        '
        'DTP_CORRECTION_DATE
        '
        Me.DTP_CORRECTION_DATE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        resources.ApplyResources(Me.DTP_CORRECTION_DATE, "DTP_CORRECTION_DATE")
        Me.DTP_CORRECTION_DATE.Name = "DTP_CORRECTION_DATE"
        Me.DTP_CORRECTION_DATE.ShowUpDown = True
        '
        'LBL_CORRECTION_DATE
        '
        resources.ApplyResources(Me.LBL_CORRECTION_DATE, "LBL_CORRECTION_DATE")
        Me.LBL_CORRECTION_DATE.Name = "LBL_CORRECTION_DATE"
        '
        'LBL_CORRECTION_USER
        '
        resources.ApplyResources(Me.LBL_CORRECTION_USER, "LBL_CORRECTION_USER")
        Me.LBL_CORRECTION_USER.Name = "LBL_CORRECTION_USER"
        '
        'PNL_DISCREPANCY
        '
        Me.PNL_DISCREPANCY.Controls.Add(Me.CHB_DISCREPANCY_APPROUVEDBY)
        Me.PNL_DISCREPANCY.Controls.Add(Me.TBX_DISCREPANCY_APPROUVEDBY)
        Me.PNL_DISCREPANCY.Controls.Add(Me.BTN_NUMBER)
        Me.PNL_DISCREPANCY.Controls.Add(Me.TBX_NUMBER)
        Me.PNL_DISCREPANCY.Controls.Add(Me.LBL_NUMBER)
        Me.PNL_DISCREPANCY.Controls.Add(Me.DTP_DISCREPANCY_DATE)
        Me.PNL_DISCREPANCY.Controls.Add(Me.LBL_DISCREPANCY_DATE)
        Me.PNL_DISCREPANCY.Controls.Add(Me.LBL_DISCREPANCY_USER)
        Me.PNL_DISCREPANCY.Controls.Add(Me.TBX_DISCREPANCY_USER)
        Me.PNL_DISCREPANCY.Controls.Add(Me.TBX_DISCREPANCY)
        Me.PNL_DISCREPANCY.Controls.Add(Me.DTP_DEADLINE)
        Me.PNL_DISCREPANCY.Controls.Add(Me.LBL_DEADLINE)
        resources.ApplyResources(Me.PNL_DISCREPANCY, "PNL_DISCREPANCY")
        Me.PNL_DISCREPANCY.Name = "PNL_DISCREPANCY"
        '
        'CHB_DISCREPANCY_APPROUVEDBY
        '
        resources.ApplyResources(Me.CHB_DISCREPANCY_APPROUVEDBY, "CHB_DISCREPANCY_APPROUVEDBY")
        Me.CHB_DISCREPANCY_APPROUVEDBY.Name = "CHB_DISCREPANCY_APPROUVEDBY"
        '
        'TBX_DISCREPANCY_APPROUVEDBY
        '
        resources.ApplyResources(Me.TBX_DISCREPANCY_APPROUVEDBY, "TBX_DISCREPANCY_APPROUVEDBY")
        Me.TBX_DISCREPANCY_APPROUVEDBY.Name = "TBX_DISCREPANCY_APPROUVEDBY"
        '
        'BTN_NUMBER
        '
        resources.ApplyResources(Me.BTN_NUMBER, "BTN_NUMBER")
        Me.BTN_NUMBER.Name = "BTN_NUMBER"
        '
        'TBX_NUMBER
        '
        resources.ApplyResources(Me.TBX_NUMBER, "TBX_NUMBER")
        Me.TBX_NUMBER.Name = "TBX_NUMBER"
        '
        'LBL_NUMBER
        '
        resources.ApplyResources(Me.LBL_NUMBER, "LBL_NUMBER")
        Me.LBL_NUMBER.Name = "LBL_NUMBER"
        '
        'DTP_DISCREPANCY_DATE
        '
        Me.DTP_DISCREPANCY_DATE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        resources.ApplyResources(Me.DTP_DISCREPANCY_DATE, "DTP_DISCREPANCY_DATE")
        Me.DTP_DISCREPANCY_DATE.Name = "DTP_DISCREPANCY_DATE"
        Me.DTP_DISCREPANCY_DATE.ShowUpDown = True
        '
        'LBL_DISCREPANCY_DATE
        '
        resources.ApplyResources(Me.LBL_DISCREPANCY_DATE, "LBL_DISCREPANCY_DATE")
        Me.LBL_DISCREPANCY_DATE.Name = "LBL_DISCREPANCY_DATE"
        '
        'LBL_DISCREPANCY_USER
        '
        resources.ApplyResources(Me.LBL_DISCREPANCY_USER, "LBL_DISCREPANCY_USER")
        Me.LBL_DISCREPANCY_USER.Name = "LBL_DISCREPANCY_USER"
        '
        'TBX_DISCREPANCY_USER
        '
        resources.ApplyResources(Me.TBX_DISCREPANCY_USER, "TBX_DISCREPANCY_USER")
        Me.TBX_DISCREPANCY_USER.Name = "TBX_DISCREPANCY_USER"
        '
        'TBX_DISCREPANCY
        '
        resources.ApplyResources(Me.TBX_DISCREPANCY, "TBX_DISCREPANCY")
        Me.TBX_DISCREPANCY.Name = "TBX_DISCREPANCY"
        '
        'DTP_DEADLINE
        '
        Me.DTP_DEADLINE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        resources.ApplyResources(Me.DTP_DEADLINE, "DTP_DEADLINE")
        Me.DTP_DEADLINE.Name = "DTP_DEADLINE"
        Me.DTP_DEADLINE.ShowUpDown = True
        '
        'LBL_DEADLINE
        '
        resources.ApplyResources(Me.LBL_DEADLINE, "LBL_DEADLINE")
        Me.LBL_DEADLINE.Name = "LBL_DEADLINE"
        '
        'CHB_DISCREPANCY
        '
        resources.ApplyResources(Me.CHB_DISCREPANCY, "CHB_DISCREPANCY")
        Me.CHB_DISCREPANCY.Name = "CHB_DISCREPANCY"
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        resources.ApplyResources(Me.ErrorProvider, "ErrorProvider")
        '
        'PNL_RDBCORRECTION
        '
        Me.PNL_RDBCORRECTION.Controls.Add(Me.RDB_CLOSED)
        Me.PNL_RDBCORRECTION.Controls.Add(Me.RDB_ACTIONTAKEN)
        resources.ApplyResources(Me.PNL_RDBCORRECTION, "PNL_RDBCORRECTION")
        Me.PNL_RDBCORRECTION.Name = "PNL_RDBCORRECTION"
        '
        'RDB_CLOSED
        '
        resources.ApplyResources(Me.RDB_CLOSED, "RDB_CLOSED")
        Me.RDB_CLOSED.Name = "RDB_CLOSED"
        '
        'RDB_ACTIONTAKEN
        '
        resources.ApplyResources(Me.RDB_ACTIONTAKEN, "RDB_ACTIONTAKEN")
        Me.RDB_ACTIONTAKEN.Name = "RDB_ACTIONTAKEN"
        '
        'GPB_CORRECTION
        '
        resources.ApplyResources(Me.GPB_CORRECTION, "GPB_CORRECTION")
        Me.GPB_CORRECTION.Controls.Add(Me.PictureBox2)
        Me.GPB_CORRECTION.Controls.Add(Me.PNL_RDBCORRECTION)
        Me.GPB_CORRECTION.Controls.Add(Me.PNL_CORRECTION)
        Me.GPB_CORRECTION.Name = "GPB_CORRECTION"
        Me.GPB_CORRECTION.TabStop = False
        '
        'GPB_DISCREPANCY
        '
        resources.ApplyResources(Me.GPB_DISCREPANCY, "GPB_DISCREPANCY")
        Me.GPB_DISCREPANCY.Controls.Add(Me.PictureBox1)
        Me.GPB_DISCREPANCY.Controls.Add(Me.CHB_DISCREPANCY)
        Me.GPB_DISCREPANCY.Controls.Add(Me.PNL_DISCREPANCY)
        Me.GPB_DISCREPANCY.Name = "GPB_DISCREPANCY"
        Me.GPB_DISCREPANCY.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.teachers_day_1_48
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.teachers_day_2_48
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'FRM_INSPECTIONLIST
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.GPB_CORRECTION)
        Me.Controls.Add(Me.FPS_CHECKLIST)
        Me.Controls.Add(Me.GPB_DISCREPANCY)
        Me.Name = "FRM_INSPECTIONLIST"
        CType(Me.FPS_CHECKLIST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_CHECKLIST_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_CORRECTION.ResumeLayout(False)
        Me.PNL_CORRECTION.PerformLayout()
        Me.PNL_STOCKRETURN.ResumeLayout(False)
        Me.PNL_DISCREPANCY.ResumeLayout(False)
        Me.PNL_DISCREPANCY.PerformLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_RDBCORRECTION.ResumeLayout(False)
        Me.GPB_CORRECTION.ResumeLayout(False)
        Me.GPB_DISCREPANCY.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FPS_CHECKLIST As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_CHECKLIST_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents PNL_CORRECTION As System.Windows.Forms.Panel
    Friend WithEvents TBX_CORRECTION_USER As System.Windows.Forms.TextBox
    Friend WithEvents TBX_CORRECTION As System.Windows.Forms.TextBox
    Friend WithEvents DTP_CORRECTION_DATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents LBL_CORRECTION_DATE As System.Windows.Forms.Label
    Friend WithEvents LBL_CORRECTION_USER As System.Windows.Forms.Label
    Friend WithEvents DTP_DISCREPANCY_DATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents LBL_DISCREPANCY_DATE As System.Windows.Forms.Label
    Friend WithEvents LBL_DISCREPANCY_USER As System.Windows.Forms.Label
    Friend WithEvents TBX_DISCREPANCY_USER As System.Windows.Forms.TextBox
    Friend WithEvents TBX_DISCREPANCY As System.Windows.Forms.TextBox
    Friend WithEvents PNL_DISCREPANCY As System.Windows.Forms.Panel
    Friend WithEvents CHB_DISCREPANCY As System.Windows.Forms.CheckBox
    Friend WithEvents LBL_NUMBER As System.Windows.Forms.Label
    Friend WithEvents BTN_NUMBER As System.Windows.Forms.Button
    Friend WithEvents RDB_RETURN As System.Windows.Forms.RadioButton
    Friend WithEvents RDB_STOCK As System.Windows.Forms.RadioButton
    Friend WithEvents PNL_STOCKRETURN As System.Windows.Forms.Panel
    Friend WithEvents TBX_NUMBER As System.Windows.Forms.TextBox
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents RDB_ACTIONTAKEN As System.Windows.Forms.RadioButton
    Friend WithEvents RDB_CLOSED As System.Windows.Forms.RadioButton
    Friend WithEvents PNL_RDBCORRECTION As System.Windows.Forms.Panel
    Friend WithEvents TBX_DISCREPANCY_APPROUVEDBY As System.Windows.Forms.TextBox
    Friend WithEvents CHB_DISCREPANCY_APPROUVEDBY As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_CORRECTION_APPROUVEDBY As System.Windows.Forms.CheckBox
    Friend WithEvents TBX_CORRECTION_APPROUVEDBY As System.Windows.Forms.TextBox
    Friend WithEvents GPB_CORRECTION As System.Windows.Forms.GroupBox
    Friend WithEvents GPB_DISCREPANCY As System.Windows.Forms.GroupBox
    Friend WithEvents DTP_DEADLINE As System.Windows.Forms.DateTimePicker
    Friend WithEvents LBL_DEADLINE As System.Windows.Forms.Label

End Class
