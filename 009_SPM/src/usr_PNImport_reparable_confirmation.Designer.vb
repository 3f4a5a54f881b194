<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_PNImport_reparable_confirmation
    Inherits DRADEREX_Wizard.USR_Wizard

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lbl_unvalid = New System.Windows.Forms.Label()
        Me.lbl_valid = New System.Windows.Forms.Label()
        Me.lbl_lignes = New System.Windows.Forms.Label()
        Me.chk_notFound = New System.Windows.Forms.CheckBox()
        Me.bind = New System.Windows.Forms.BindingSource(Me.components)
        Me.grid = New System.Windows.Forms.DataGridView()
        CType(Me.bind, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_unvalid
        '
        Me.lbl_unvalid.AutoSize = True
        Me.lbl_unvalid.Location = New System.Drawing.Point(302, 113)
        Me.lbl_unvalid.Name = "lbl_unvalid"
        Me.lbl_unvalid.Size = New System.Drawing.Size(39, 13)
        Me.lbl_unvalid.TabIndex = 20
        Me.lbl_unvalid.Text = "Label1"
        '
        'lbl_valid
        '
        Me.lbl_valid.AutoSize = True
        Me.lbl_valid.Location = New System.Drawing.Point(302, 82)
        Me.lbl_valid.Name = "lbl_valid"
        Me.lbl_valid.Size = New System.Drawing.Size(39, 13)
        Me.lbl_valid.TabIndex = 19
        Me.lbl_valid.Text = "Label1"
        '
        'lbl_lignes
        '
        Me.lbl_lignes.AutoSize = True
        Me.lbl_lignes.Location = New System.Drawing.Point(302, 52)
        Me.lbl_lignes.Name = "lbl_lignes"
        Me.lbl_lignes.Size = New System.Drawing.Size(39, 13)
        Me.lbl_lignes.TabIndex = 18
        Me.lbl_lignes.Text = "Label1"
        '
        'chk_notFound
        '
        Me.chk_notFound.AutoSize = True
        Me.chk_notFound.Location = New System.Drawing.Point(12, 16)
        Me.chk_notFound.Name = "chk_notFound"
        Me.chk_notFound.Size = New System.Drawing.Size(215, 17)
        Me.chk_notFound.TabIndex = 17
        Me.chk_notFound.Text = "Show only unvalid repairable information"
        Me.chk_notFound.UseVisualStyleBackColor = True
        '
        'grid
        '
        Me.grid.AllowUserToAddRows = False
        Me.grid.AllowUserToDeleteRows = False
        Me.grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid.Location = New System.Drawing.Point(12, 52)
        Me.grid.Name = "grid"
        Me.grid.ReadOnly = True
        Me.grid.Size = New System.Drawing.Size(284, 279)
        Me.grid.TabIndex = 21
        '
        'usr_PNImport_reparable_confirmation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grid)
        Me.Controls.Add(Me.lbl_unvalid)
        Me.Controls.Add(Me.lbl_valid)
        Me.Controls.Add(Me.lbl_lignes)
        Me.Controls.Add(Me.chk_notFound)
        Me.Name = "usr_PNImport_reparable_confirmation"
        Me.Title = "Serialisable confirmation"
        CType(Me.bind, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_unvalid As System.Windows.Forms.Label
    Friend WithEvents lbl_valid As System.Windows.Forms.Label
    Friend WithEvents lbl_lignes As System.Windows.Forms.Label
    Friend WithEvents chk_notFound As System.Windows.Forms.CheckBox
    Friend WithEvents bind As System.Windows.Forms.BindingSource
    Friend WithEvents grid As System.Windows.Forms.DataGridView

End Class
