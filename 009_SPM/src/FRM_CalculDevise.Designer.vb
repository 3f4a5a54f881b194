<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_CalculDevise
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

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_CalculDevise))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Me.FPS_CALCULDEVISE = New FarPoint.Win.Spread.FpSpread
        Me.FPS_CALCULDEVISE_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TBX_VALEUR = New System.Windows.Forms.TextBox
        Me.CBX_DEVISE = New System.Windows.Forms.ComboBox
        Me.DTP_DATE = New System.Windows.Forms.DateTimePicker
        Me.CHB_SECRATE = New System.Windows.Forms.CheckBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.BTN_REFRESH = New System.Windows.Forms.Button
        CType(Me.FPS_CALCULDEVISE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_CALCULDEVISE_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FPS_CALCULDEVISE
        '
        Me.FPS_CALCULDEVISE.AccessibleDescription = Nothing
        Me.FPS_CALCULDEVISE.AccessibleName = Nothing
        resources.ApplyResources(Me.FPS_CALCULDEVISE, "FPS_CALCULDEVISE")
        Me.FPS_CALCULDEVISE.BackgroundImage = Nothing
        Me.FPS_CALCULDEVISE.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_CALCULDEVISE.Font = Nothing
        Me.FPS_CALCULDEVISE.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_CALCULDEVISE.Name = "FPS_CALCULDEVISE"
        Me.FPS_CALCULDEVISE.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FPS_CALCULDEVISE.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_CALCULDEVISE_Sheet1})
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_CALCULDEVISE.TextTipAppearance = TipAppearance1
        Me.FPS_CALCULDEVISE.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'FPS_CALCULDEVISE_Sheet1
        '
        Me.FPS_CALCULDEVISE_Sheet1.Reset()
        Me.FPS_CALCULDEVISE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_CALCULDEVISE_Sheet1.SheetName = "Sheet1"
        Me.FPS_CALCULDEVISE_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TBX_VALEUR
        '
        Me.TBX_VALEUR.AccessibleDescription = Nothing
        Me.TBX_VALEUR.AccessibleName = Nothing
        resources.ApplyResources(Me.TBX_VALEUR, "TBX_VALEUR")
        Me.TBX_VALEUR.BackgroundImage = Nothing
        Me.TBX_VALEUR.Font = Nothing
        Me.TBX_VALEUR.Name = "TBX_VALEUR"
        '
        'CBX_DEVISE
        '
        Me.CBX_DEVISE.AccessibleDescription = Nothing
        Me.CBX_DEVISE.AccessibleName = Nothing
        resources.ApplyResources(Me.CBX_DEVISE, "CBX_DEVISE")
        Me.CBX_DEVISE.BackgroundImage = Nothing
        Me.CBX_DEVISE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_DEVISE.Font = Nothing
        Me.CBX_DEVISE.Name = "CBX_DEVISE"
        '
        'DTP_DATE
        '
        Me.DTP_DATE.AccessibleDescription = Nothing
        Me.DTP_DATE.AccessibleName = Nothing
        resources.ApplyResources(Me.DTP_DATE, "DTP_DATE")
        Me.DTP_DATE.BackgroundImage = Nothing
        Me.DTP_DATE.CalendarFont = Nothing
        Me.DTP_DATE.CustomFormat = Nothing
        Me.DTP_DATE.Font = Nothing
        Me.DTP_DATE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_DATE.Name = "DTP_DATE"
        '
        'CHB_SECRATE
        '
        Me.CHB_SECRATE.AccessibleDescription = Nothing
        Me.CHB_SECRATE.AccessibleName = Nothing
        resources.ApplyResources(Me.CHB_SECRATE, "CHB_SECRATE")
        Me.CHB_SECRATE.BackgroundImage = Nothing
        Me.CHB_SECRATE.Font = Nothing
        Me.CHB_SECRATE.Name = "CHB_SECRATE"
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleDescription = Nothing
        Me.PictureBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.BackgroundImage = Nothing
        Me.PictureBox1.Font = Nothing
        Me.PictureBox1.ImageLocation = Nothing
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'BTN_REFRESH
        '
        Me.BTN_REFRESH.AccessibleDescription = Nothing
        Me.BTN_REFRESH.AccessibleName = Nothing
        resources.ApplyResources(Me.BTN_REFRESH, "BTN_REFRESH")
        Me.BTN_REFRESH.BackgroundImage = Nothing
        Me.BTN_REFRESH.Font = Nothing
        Me.BTN_REFRESH.Name = "BTN_REFRESH"
        Me.BTN_REFRESH.UseVisualStyleBackColor = True
        '
        'FRM_CalculDevise
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.BTN_REFRESH)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.CHB_SECRATE)
        Me.Controls.Add(Me.DTP_DATE)
        Me.Controls.Add(Me.CBX_DEVISE)
        Me.Controls.Add(Me.TBX_VALEUR)
        Me.Controls.Add(Me.FPS_CALCULDEVISE)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FRM_CalculDevise"
        Me.TopMost = True
        CType(Me.FPS_CALCULDEVISE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_CALCULDEVISE_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FPS_CALCULDEVISE As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_CALCULDEVISE_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents TBX_VALEUR As System.Windows.Forms.TextBox
    Friend WithEvents CBX_DEVISE As System.Windows.Forms.ComboBox
    Friend WithEvents DTP_DATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents BTN_REFRESH As System.Windows.Forms.Button
    Friend WithEvents CHB_SECRATE As System.Windows.Forms.CheckBox
End Class
