<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_SIUOMConfirmation
    Inherits AMS_Wizard.USR_Wizard

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lbl_found = New System.Windows.Forms.Label
        Me.lbl_lignes = New System.Windows.Forms.Label
        Me.bind = New System.Windows.Forms.BindingSource(Me.components)
        Me.chk_notFound = New System.Windows.Forms.CheckBox
        Me.grid = New System.Windows.Forms.DataGridView
        CType(Me.bind, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_found
        '
        Me.lbl_found.AutoSize = True
        Me.lbl_found.Location = New System.Drawing.Point(302, 82)
        Me.lbl_found.Name = "lbl_found"
        Me.lbl_found.Size = New System.Drawing.Size(39, 13)
        Me.lbl_found.TabIndex = 13
        Me.lbl_found.Text = "Label1"
        '
        'lbl_lignes
        '
        Me.lbl_lignes.AutoSize = True
        Me.lbl_lignes.Location = New System.Drawing.Point(302, 52)
        Me.lbl_lignes.Name = "lbl_lignes"
        Me.lbl_lignes.Size = New System.Drawing.Size(39, 13)
        Me.lbl_lignes.TabIndex = 12
        Me.lbl_lignes.Text = "Label1"
        '
        'chk_notFound
        '
        Me.chk_notFound.AutoSize = True
        Me.chk_notFound.Location = New System.Drawing.Point(12, 16)
        Me.chk_notFound.Name = "chk_notFound"
        Me.chk_notFound.Size = New System.Drawing.Size(188, 17)
        Me.chk_notFound.TabIndex = 11
        Me.chk_notFound.Text = "Show only not found UOMs / lines"
        Me.chk_notFound.UseVisualStyleBackColor = True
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
        Me.grid.TabIndex = 10
        '
        'usr_SIUOMConfirmation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lbl_found)
        Me.Controls.Add(Me.lbl_lignes)
        Me.Controls.Add(Me.chk_notFound)
        Me.Controls.Add(Me.grid)
        Me.Name = "usr_SIUOMConfirmation"
        Me.Title = "Confirm the UOM list"
        CType(Me.bind, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_found As System.Windows.Forms.Label
    Friend WithEvents lbl_lignes As System.Windows.Forms.Label
    Friend WithEvents bind As System.Windows.Forms.BindingSource
    Friend WithEvents chk_notFound As System.Windows.Forms.CheckBox
    Friend WithEvents grid As System.Windows.Forms.DataGridView
End Class
