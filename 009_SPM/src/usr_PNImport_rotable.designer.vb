<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_PNImport_rotable
    Inherits AMS_Wizard.USR_Wizard

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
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
        Me.LBL = New System.Windows.Forms.Label
        Me.TBX_RotableColonne = New System.Windows.Forms.TextBox
        Me.grid = New System.Windows.Forms.DataGridView
        Me.RB_Norotable = New System.Windows.Forms.RadioButton
        Me.RB_RotableAuto = New System.Windows.Forms.RadioButton
        Me.RB_Rotable = New System.Windows.Forms.RadioButton
        Me.EP = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LBL
        '
        Me.LBL.AutoSize = True
        Me.LBL.Location = New System.Drawing.Point(10, 77)
        Me.LBL.Name = "LBL"
        Me.LBL.Size = New System.Drawing.Size(311, 13)
        Me.LBL.TabIndex = 40
        Me.LBL.Text = "Click a cell to select a column containing the rotable informations"
        '
        'TBX_RotableColonne
        '
        Me.TBX_RotableColonne.BackColor = System.Drawing.SystemColors.Control
        Me.TBX_RotableColonne.Location = New System.Drawing.Point(153, 54)
        Me.TBX_RotableColonne.Name = "TBX_RotableColonne"
        Me.TBX_RotableColonne.Size = New System.Drawing.Size(39, 20)
        Me.TBX_RotableColonne.TabIndex = 38
        '
        'grid
        '
        Me.grid.AllowUserToAddRows = False
        Me.grid.AllowUserToDeleteRows = False
        Me.grid.AllowUserToResizeColumns = False
        Me.grid.AllowUserToResizeRows = False
        Me.grid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid.Location = New System.Drawing.Point(3, 106)
        Me.grid.Name = "grid"
        Me.grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grid.Size = New System.Drawing.Size(467, 227)
        Me.grid.TabIndex = 39
        '
        'RB_Norotable
        '
        Me.RB_Norotable.AutoSize = True
        Me.RB_Norotable.Location = New System.Drawing.Point(13, 11)
        Me.RB_Norotable.Name = "RB_Norotable"
        Me.RB_Norotable.Size = New System.Drawing.Size(110, 17)
        Me.RB_Norotable.TabIndex = 36
        Me.RB_Norotable.TabStop = True
        Me.RB_Norotable.Text = "No PN are rotable"
        Me.RB_Norotable.UseVisualStyleBackColor = True
        '
        'RB_RotableAuto
        '
        Me.RB_RotableAuto.AutoSize = True
        Me.RB_RotableAuto.Location = New System.Drawing.Point(13, 57)
        Me.RB_RotableAuto.Name = "RB_RotableAuto"
        Me.RB_RotableAuto.Size = New System.Drawing.Size(108, 17)
        Me.RB_RotableAuto.TabIndex = 37
        Me.RB_RotableAuto.TabStop = True
        Me.RB_RotableAuto.Text = "Rotable column  :"
        Me.RB_RotableAuto.UseVisualStyleBackColor = True
        '
        'RB_Rotable
        '
        Me.RB_Rotable.AutoSize = True
        Me.RB_Rotable.Location = New System.Drawing.Point(13, 34)
        Me.RB_Rotable.Name = "RB_Rotable"
        Me.RB_Rotable.Size = New System.Drawing.Size(107, 17)
        Me.RB_Rotable.TabIndex = 41
        Me.RB_Rotable.TabStop = True
        Me.RB_Rotable.Text = "All PN are rotable"
        Me.RB_Rotable.UseVisualStyleBackColor = True
        '
        'EP
        '
        Me.EP.ContainerControl = Me
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(198, 59)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 13)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "(0=not rotable  1=rotable)"
        '
        'usr_PNImport_rotable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RB_Rotable)
        Me.Controls.Add(Me.LBL)
        Me.Controls.Add(Me.TBX_RotableColonne)
        Me.Controls.Add(Me.grid)
        Me.Controls.Add(Me.RB_Norotable)
        Me.Controls.Add(Me.RB_RotableAuto)
        Me.Name = "usr_PNImport_rotable"
        Me.Title = "Rotable"
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LBL As System.Windows.Forms.Label
    Friend WithEvents TBX_RotableColonne As System.Windows.Forms.TextBox
    Friend WithEvents grid As System.Windows.Forms.DataGridView
    Friend WithEvents RB_Norotable As System.Windows.Forms.RadioButton
    Friend WithEvents RB_RotableAuto As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Rotable As System.Windows.Forms.RadioButton
    Friend WithEvents EP As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
