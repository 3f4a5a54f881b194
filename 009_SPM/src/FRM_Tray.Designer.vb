<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_Tray
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.LBL_NAME = New System.Windows.Forms.Label
        Me.LBL_DESCRIPTION = New System.Windows.Forms.Label
        Me.LBL_SITE = New System.Windows.Forms.Label
        Me.LBL_DEPARTMENT = New System.Windows.Forms.Label
        Me.LBL_DOCTYPE = New System.Windows.Forms.Label
        Me.TBX_NAME = New System.Windows.Forms.TextBox
        Me.TBX_DESCRIPTION = New System.Windows.Forms.TextBox
        Me.CBX_SITE = New System.Windows.Forms.ComboBox
        Me.CBX_DEPARTMENT = New System.Windows.Forms.ComboBox
        Me.CBX_DOCTYPE = New System.Windows.Forms.ComboBox
        Me.BTN_OK = New System.Windows.Forms.Button
        Me.BTN_CANCEL = New System.Windows.Forms.Button
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LBL_NAME
        '
        Me.LBL_NAME.AutoSize = True
        Me.LBL_NAME.Location = New System.Drawing.Point(12, 15)
        Me.LBL_NAME.Name = "LBL_NAME"
        Me.LBL_NAME.Text = "Tray"
        '
        'TBX_NAME
        '
        Me.TBX_NAME.Location = New System.Drawing.Point(110, 12)
        Me.TBX_NAME.MaxLength = 50
        Me.TBX_NAME.Name = "TBX_NAME"
        Me.TBX_NAME.Size = New System.Drawing.Size(220, 20)
        Me.TBX_NAME.TabIndex = 0
        '
        'LBL_DESCRIPTION
        '
        Me.LBL_DESCRIPTION.AutoSize = True
        Me.LBL_DESCRIPTION.Location = New System.Drawing.Point(12, 41)
        Me.LBL_DESCRIPTION.Name = "LBL_DESCRIPTION"
        Me.LBL_DESCRIPTION.Text = "Description"
        '
        'TBX_DESCRIPTION
        '
        Me.TBX_DESCRIPTION.Location = New System.Drawing.Point(110, 38)
        Me.TBX_DESCRIPTION.Name = "TBX_DESCRIPTION"
        Me.TBX_DESCRIPTION.Size = New System.Drawing.Size(220, 20)
        Me.TBX_DESCRIPTION.TabIndex = 1
        '
        'LBL_SITE
        '
        Me.LBL_SITE.AutoSize = True
        Me.LBL_SITE.Location = New System.Drawing.Point(12, 67)
        Me.LBL_SITE.Name = "LBL_SITE"
        Me.LBL_SITE.Text = "Site"
        '
        'CBX_SITE
        '
        Me.CBX_SITE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_SITE.Location = New System.Drawing.Point(110, 64)
        Me.CBX_SITE.Name = "CBX_SITE"
        Me.CBX_SITE.Size = New System.Drawing.Size(220, 21)
        Me.CBX_SITE.TabIndex = 2
        '
        'LBL_DEPARTMENT
        '
        Me.LBL_DEPARTMENT.AutoSize = True
        Me.LBL_DEPARTMENT.Location = New System.Drawing.Point(12, 94)
        Me.LBL_DEPARTMENT.Name = "LBL_DEPARTMENT"
        Me.LBL_DEPARTMENT.Text = "Department"
        '
        'CBX_DEPARTMENT
        '
        Me.CBX_DEPARTMENT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_DEPARTMENT.Location = New System.Drawing.Point(110, 91)
        Me.CBX_DEPARTMENT.Name = "CBX_DEPARTMENT"
        Me.CBX_DEPARTMENT.Size = New System.Drawing.Size(220, 21)
        Me.CBX_DEPARTMENT.TabIndex = 3
        '
        'LBL_DOCTYPE
        '
        Me.LBL_DOCTYPE.AutoSize = True
        Me.LBL_DOCTYPE.Location = New System.Drawing.Point(12, 121)
        Me.LBL_DOCTYPE.Name = "LBL_DOCTYPE"
        Me.LBL_DOCTYPE.Text = "Document type"
        '
        'CBX_DOCTYPE
        '
        Me.CBX_DOCTYPE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_DOCTYPE.Location = New System.Drawing.Point(110, 118)
        Me.CBX_DOCTYPE.Name = "CBX_DOCTYPE"
        Me.CBX_DOCTYPE.Size = New System.Drawing.Size(220, 21)
        Me.CBX_DOCTYPE.TabIndex = 4
        '
        'BTN_OK
        '
        Me.BTN_OK.Location = New System.Drawing.Point(174, 152)
        Me.BTN_OK.Name = "BTN_OK"
        Me.BTN_OK.Size = New System.Drawing.Size(75, 23)
        Me.BTN_OK.TabIndex = 5
        Me.BTN_OK.Text = "OK"
        '
        'BTN_CANCEL
        '
        Me.BTN_CANCEL.Location = New System.Drawing.Point(255, 152)
        Me.BTN_CANCEL.Name = "BTN_CANCEL"
        Me.BTN_CANCEL.Size = New System.Drawing.Size(75, 23)
        Me.BTN_CANCEL.TabIndex = 6
        Me.BTN_CANCEL.Text = "Cancel"
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        '
        'FRM_Tray
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(350, 190)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.LBL_NAME, Me.TBX_NAME, Me.LBL_DESCRIPTION, Me.TBX_DESCRIPTION, Me.LBL_SITE, Me.CBX_SITE, Me.LBL_DEPARTMENT, Me.CBX_DEPARTMENT, Me.LBL_DOCTYPE, Me.CBX_DOCTYPE, Me.BTN_OK, Me.BTN_CANCEL})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "FRM_Tray"
        Me.Text = "Tray"
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LBL_NAME As System.Windows.Forms.Label
    Friend WithEvents LBL_DESCRIPTION As System.Windows.Forms.Label
    Friend WithEvents LBL_SITE As System.Windows.Forms.Label
    Friend WithEvents LBL_DEPARTMENT As System.Windows.Forms.Label
    Friend WithEvents LBL_DOCTYPE As System.Windows.Forms.Label
    Friend WithEvents TBX_NAME As System.Windows.Forms.TextBox
    Friend WithEvents TBX_DESCRIPTION As System.Windows.Forms.TextBox
    Friend WithEvents CBX_SITE As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_DEPARTMENT As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_DOCTYPE As System.Windows.Forms.ComboBox
    Friend WithEvents BTN_OK As System.Windows.Forms.Button
    Friend WithEvents BTN_CANCEL As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
End Class
