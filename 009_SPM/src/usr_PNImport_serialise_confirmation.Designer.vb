<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_PNImport_serialise_confirmation
    Inherits AMS_Wizard.USR_Wizard

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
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
        Me.components = New System.ComponentModel.Container
        Me.lbl_unvalid = New System.Windows.Forms.Label
        Me.lbl_valid = New System.Windows.Forms.Label
        Me.lbl_lignes = New System.Windows.Forms.Label
        Me.chk_notFound = New System.Windows.Forms.CheckBox
        Me.bind = New System.Windows.Forms.BindingSource(Me.components)
        Me.grid = New System.Windows.Forms.DataGridView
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
        Me.chk_notFound.Size = New System.Drawing.Size(220, 17)
        Me.chk_notFound.TabIndex = 17
        Me.chk_notFound.Text = "Show only unvalid serialisable information"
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
        'usr_PNImport_serialise_confirmation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grid)
        Me.Controls.Add(Me.lbl_unvalid)
        Me.Controls.Add(Me.lbl_valid)
        Me.Controls.Add(Me.lbl_lignes)
        Me.Controls.Add(Me.chk_notFound)
        Me.Name = "usr_PNImport_serialise_confirmation"
        Me.Title = "Serialized confirmation"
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
