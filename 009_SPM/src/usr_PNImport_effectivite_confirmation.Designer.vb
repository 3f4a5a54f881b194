<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_PNImport_effectivite_confirmation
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
        Me.bind = New SPM.CBindingSourceNotSortable()
        Me.grid = New System.Windows.Forms.DataGridView()
        Me.chk_notFound = New System.Windows.Forms.CheckBox()
        CType(Me.bind, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grid
        '
        Me.grid.AllowUserToAddRows = False
        Me.grid.AllowUserToDeleteRows = False
        Me.grid.AllowUserToResizeRows = False
        Me.grid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid.Location = New System.Drawing.Point(12, 52)
        Me.grid.Name = "grid"
        Me.grid.ReadOnly = True
        Me.grid.Size = New System.Drawing.Size(284, 278)
        Me.grid.TabIndex = 13
        '
        'chk_notFound
        '
        Me.chk_notFound.AutoSize = True
        Me.chk_notFound.Location = New System.Drawing.Point(12, 16)
        Me.chk_notFound.Name = "chk_notFound"
        Me.chk_notFound.Size = New System.Drawing.Size(182, 17)
        Me.chk_notFound.TabIndex = 14
        Me.chk_notFound.Text = "Show only non existing effectivity"
        Me.chk_notFound.UseVisualStyleBackColor = True
        '
        'usr_PNImport_effectivite_confirmation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grid)
        Me.Controls.Add(Me.chk_notFound)
        Me.Name = "usr_PNImport_effectivite_confirmation"
        Me.Title = "Effectivity confirmation"
        CType(Me.bind, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bind As CBindingSourceNotSortable
    Friend WithEvents grid As System.Windows.Forms.DataGridView
    Friend WithEvents chk_notFound As System.Windows.Forms.CheckBox
End Class
