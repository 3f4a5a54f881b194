<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_RuptureAnnuelleFacturation
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_RuptureAnnuelleFacturation))
        Me.RB_recuesPasFacturees = New System.Windows.Forms.RadioButton()
        Me.RB_FacturePasRecu = New System.Windows.Forms.RadioButton()
        Me.grid = New System.Windows.Forms.DataGridView()
        Me.BTN_EXECUTEREQUEST = New System.Windows.Forms.Button()
        Me.BTN_EXPORTEXCEL = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nbline = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cbx_outlet = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DTP_STARTDATE = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DTP_ENDDATE = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RB_recuesPasFacturees
        '
        Me.RB_recuesPasFacturees.AccessibleDescription = Nothing
        Me.RB_recuesPasFacturees.AccessibleName = Nothing
        resources.ApplyResources(Me.RB_recuesPasFacturees, "RB_recuesPasFacturees")
        Me.RB_recuesPasFacturees.BackgroundImage = Nothing
        Me.RB_recuesPasFacturees.Font = Nothing
        Me.RB_recuesPasFacturees.Name = "RB_recuesPasFacturees"
        Me.RB_recuesPasFacturees.TabStop = True
        Me.RB_recuesPasFacturees.UseVisualStyleBackColor = True
        '
        'RB_FacturePasRecu
        '
        Me.RB_FacturePasRecu.AccessibleDescription = Nothing
        Me.RB_FacturePasRecu.AccessibleName = Nothing
        resources.ApplyResources(Me.RB_FacturePasRecu, "RB_FacturePasRecu")
        Me.RB_FacturePasRecu.BackgroundImage = Nothing
        Me.RB_FacturePasRecu.Font = Nothing
        Me.RB_FacturePasRecu.Name = "RB_FacturePasRecu"
        Me.RB_FacturePasRecu.TabStop = True
        Me.RB_FacturePasRecu.UseVisualStyleBackColor = True
        '
        'grid
        '
        Me.grid.AccessibleDescription = Nothing
        Me.grid.AccessibleName = Nothing
        resources.ApplyResources(Me.grid, "grid")
        Me.grid.BackgroundImage = Nothing
        Me.grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid.Font = Nothing
        Me.grid.Name = "grid"
        '
        'BTN_EXECUTEREQUEST
        '
        Me.BTN_EXECUTEREQUEST.AccessibleDescription = Nothing
        Me.BTN_EXECUTEREQUEST.AccessibleName = Nothing
        resources.ApplyResources(Me.BTN_EXECUTEREQUEST, "BTN_EXECUTEREQUEST")
        Me.BTN_EXECUTEREQUEST.BackgroundImage = Nothing
        Me.BTN_EXECUTEREQUEST.Font = Nothing
        Me.BTN_EXECUTEREQUEST.Name = "BTN_EXECUTEREQUEST"
        '
        'BTN_EXPORTEXCEL
        '
        Me.BTN_EXPORTEXCEL.AccessibleDescription = Nothing
        Me.BTN_EXPORTEXCEL.AccessibleName = Nothing
        resources.ApplyResources(Me.BTN_EXPORTEXCEL, "BTN_EXPORTEXCEL")
        Me.BTN_EXPORTEXCEL.BackgroundImage = Nothing
        Me.BTN_EXPORTEXCEL.Font = Nothing
        Me.BTN_EXPORTEXCEL.Name = "BTN_EXPORTEXCEL"
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Font = Nothing
        Me.Label1.Name = "Label1"
        '
        'nbline
        '
        Me.nbline.AccessibleDescription = Nothing
        Me.nbline.AccessibleName = Nothing
        resources.ApplyResources(Me.nbline, "nbline")
        Me.nbline.Font = Nothing
        Me.nbline.Name = "nbline"
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleDescription = Nothing
        Me.PictureBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.BackgroundImage = Nothing
        Me.PictureBox1.Font = Nothing
        Me.PictureBox1.Image = My.Resources.Resources.diagnostic_48_Annual_analysis_
        Me.PictureBox1.ImageLocation = Nothing
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'cbx_outlet
        '
        Me.cbx_outlet.AccessibleDescription = Nothing
        Me.cbx_outlet.AccessibleName = Nothing
        resources.ApplyResources(Me.cbx_outlet, "cbx_outlet")
        Me.cbx_outlet.BackgroundImage = Nothing
        Me.cbx_outlet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_outlet.Font = Nothing
        Me.cbx_outlet.FormattingEnabled = True
        Me.cbx_outlet.Name = "cbx_outlet"
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = Nothing
        Me.Label3.AccessibleName = Nothing
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Font = Nothing
        Me.Label3.Name = "Label3"
        '
        'DTP_STARTDATE
        '
        Me.DTP_STARTDATE.AccessibleDescription = Nothing
        Me.DTP_STARTDATE.AccessibleName = Nothing
        resources.ApplyResources(Me.DTP_STARTDATE, "DTP_STARTDATE")
        Me.DTP_STARTDATE.BackgroundImage = Nothing
        Me.DTP_STARTDATE.CalendarFont = Nothing
        Me.DTP_STARTDATE.CustomFormat = Nothing
        Me.DTP_STARTDATE.Font = Nothing
        Me.DTP_STARTDATE.Name = "DTP_STARTDATE"
        '
        'Label4
        '
        Me.Label4.AccessibleDescription = Nothing
        Me.Label4.AccessibleName = Nothing
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Font = Nothing
        Me.Label4.Name = "Label4"
        '
        'DTP_ENDDATE
        '
        Me.DTP_ENDDATE.AccessibleDescription = Nothing
        Me.DTP_ENDDATE.AccessibleName = Nothing
        resources.ApplyResources(Me.DTP_ENDDATE, "DTP_ENDDATE")
        Me.DTP_ENDDATE.BackgroundImage = Nothing
        Me.DTP_ENDDATE.CalendarFont = Nothing
        Me.DTP_ENDDATE.CustomFormat = Nothing
        Me.DTP_ENDDATE.Font = Nothing
        Me.DTP_ENDDATE.Name = "DTP_ENDDATE"
        '
        'Label5
        '
        Me.Label5.AccessibleDescription = Nothing
        Me.Label5.AccessibleName = Nothing
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Font = Nothing
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        Me.Label6.AccessibleDescription = Nothing
        Me.Label6.AccessibleName = Nothing
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Font = Nothing
        Me.Label6.Name = "Label6"
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Font = Nothing
        Me.Label2.Name = "Label2"
        '
        'FRM_RuptureAnnuelleFacturation
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.DTP_ENDDATE)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.DTP_STARTDATE)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cbx_outlet)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.nbline)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BTN_EXECUTEREQUEST)
        Me.Controls.Add(Me.BTN_EXPORTEXCEL)
        Me.Controls.Add(Me.grid)
        Me.Controls.Add(Me.RB_FacturePasRecu)
        Me.Controls.Add(Me.RB_recuesPasFacturees)
        Me.Font = Nothing
        Me.Name = "FRM_RuptureAnnuelleFacturation"
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RB_recuesPasFacturees As System.Windows.Forms.RadioButton
    Friend WithEvents RB_FacturePasRecu As System.Windows.Forms.RadioButton
    Friend WithEvents grid As System.Windows.Forms.DataGridView
    Friend WithEvents BTN_EXECUTEREQUEST As System.Windows.Forms.Button
    Friend WithEvents BTN_EXPORTEXCEL As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nbline As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cbx_outlet As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DTP_STARTDATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DTP_ENDDATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
