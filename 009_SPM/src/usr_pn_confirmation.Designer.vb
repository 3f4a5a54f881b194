<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_pn_confirmation
    Inherits AMS_Wizard.USR_Wizard

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Me.grid = New System.Windows.Forms.DataGridView()
        Me.chk_notFound = New System.Windows.Forms.CheckBox()
        Me.bind = New System.Windows.Forms.BindingSource(Me.components)
        Me.lbl_lignes = New System.Windows.Forms.Label()
        Me.lbl_found = New System.Windows.Forms.Label()
        Me.lbl_notfound = New System.Windows.Forms.Label()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bind, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grid
        '
        Me.grid.AllowUserToAddRows = False
        Me.grid.AllowUserToDeleteRows = False
        Me.grid.AllowUserToResizeRows = False
        Me.grid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid.Location = New System.Drawing.Point(12, 52)
        Me.grid.Name = "grid"
        Me.grid.ReadOnly = True
        Me.grid.Size = New System.Drawing.Size(284, 288)
        Me.grid.TabIndex = 1
        '
        'chk_notFound
        '
        Me.chk_notFound.AutoSize = True
        Me.chk_notFound.Location = New System.Drawing.Point(12, 16)
        Me.chk_notFound.Name = "chk_notFound"
        Me.chk_notFound.Size = New System.Drawing.Size(222, 17)
        Me.chk_notFound.TabIndex = 2
        Me.chk_notFound.Text = "Show only not found Part Numbers / lines"
        Me.chk_notFound.UseVisualStyleBackColor = True
        '
        'lbl_lignes
        '
        Me.lbl_lignes.AutoSize = True
        Me.lbl_lignes.Location = New System.Drawing.Point(302, 52)
        Me.lbl_lignes.Name = "lbl_lignes"
        Me.lbl_lignes.Size = New System.Drawing.Size(39, 13)
        Me.lbl_lignes.TabIndex = 3
        Me.lbl_lignes.Text = "Label1"
        '
        'lbl_found
        '
        Me.lbl_found.AutoSize = True
        Me.lbl_found.Location = New System.Drawing.Point(302, 82)
        Me.lbl_found.Name = "lbl_found"
        Me.lbl_found.Size = New System.Drawing.Size(39, 13)
        Me.lbl_found.TabIndex = 4
        Me.lbl_found.Text = "Label1"
        '
        'lbl_notfound
        '
        Me.lbl_notfound.AutoSize = True
        Me.lbl_notfound.Location = New System.Drawing.Point(302, 113)
        Me.lbl_notfound.Name = "lbl_notfound"
        Me.lbl_notfound.Size = New System.Drawing.Size(39, 13)
        Me.lbl_notfound.TabIndex = 5
        Me.lbl_notfound.Text = "Label1"
        '
        'usr_pn_confirmation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lbl_notfound)
        Me.Controls.Add(Me.lbl_found)
        Me.Controls.Add(Me.lbl_lignes)
        Me.Controls.Add(Me.grid)
        Me.Controls.Add(Me.chk_notFound)
        Me.Name = "usr_pn_confirmation"
        Me.Title = "Confirm the part number list"
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bind, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grid As System.Windows.Forms.DataGridView
    Friend WithEvents chk_notFound As System.Windows.Forms.CheckBox
    Friend WithEvents bind As System.Windows.Forms.BindingSource
    Friend WithEvents lbl_lignes As System.Windows.Forms.Label
    Friend WithEvents lbl_found As System.Windows.Forms.Label
    Friend WithEvents lbl_notfound As System.Windows.Forms.Label
End Class
