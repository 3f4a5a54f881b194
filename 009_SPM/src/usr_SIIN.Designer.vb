<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_SIIN
    Inherits AMS_Wizard.USR_Wizard

    'USR_Wizard reÃ§oit le contrÃ´le d'arriÃ¨re-plan de la pile d'appels pour la liste de contrÃ´les.
    'USR_Wizard est un UserControl ayant une mÃ©thode Dispose pour la nettoyage de la liste de composants.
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

    'REMARQUE : la procÃ©dure suivante est requise par le Concepteur Windows Form
    'Elle peut Ãªtre modifiÃ©e Ã  l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'Ã©diteur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.LBL = New System.Windows.Forms.Label
        Me.grid = New System.Windows.Forms.DataGridView
        Me.RB_FamilyConstant = New System.Windows.Forms.RadioButton
        Me.EP = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TBX_CondColonne = New System.Windows.Forms.TextBox
        Me.RB_FamilyAuto = New System.Windows.Forms.RadioButton
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LBL
        '
        Me.LBL.AutoSize = True
        Me.LBL.Location = New System.Drawing.Point(10, 80)
        Me.LBL.Name = "LBL"
        Me.LBL.Size = New System.Drawing.Size(292, 13)
        Me.LBL.TabIndex = 60
        Me.LBL.Text = "Click a cell to select a column containing the internal number"
        '
        'grid
        '
        Me.grid.AllowUserToAddRows = False
        Me.grid.AllowUserToDeleteRows = False
        Me.grid.AllowUserToResizeColumns = False
        Me.grid.AllowUserToResizeRows = False
        Me.grid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid.Location = New System.Drawing.Point(3, 105)
        Me.grid.Name = "grid"
        Me.grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grid.Size = New System.Drawing.Size(467, 227)
        Me.grid.TabIndex = 59
        '
        'RB_FamilyConstant
        '
        Me.RB_FamilyConstant.AutoSize = True
        Me.RB_FamilyConstant.Location = New System.Drawing.Point(13, 10)
        Me.RB_FamilyConstant.Name = "RB_FamilyConstant"
        Me.RB_FamilyConstant.Size = New System.Drawing.Size(114, 17)
        Me.RB_FamilyConstant.TabIndex = 56
        Me.RB_FamilyConstant.TabStop = True
        Me.RB_FamilyConstant.Text = "No internal number"
        Me.RB_FamilyConstant.UseVisualStyleBackColor = True
        '
        'EP
        '
        Me.EP.ContainerControl = Me
        '
        'TBX_CondColonne
        '
        Me.TBX_CondColonne.BackColor = System.Drawing.SystemColors.Control
        Me.TBX_CondColonne.Location = New System.Drawing.Point(171, 41)
        Me.TBX_CondColonne.Name = "TBX_CondColonne"
        Me.TBX_CondColonne.ReadOnly = True
        Me.TBX_CondColonne.Size = New System.Drawing.Size(39, 20)
        Me.TBX_CondColonne.TabIndex = 58
        '
        'RB_FamilyAuto
        '
        Me.RB_FamilyAuto.AutoSize = True
        Me.RB_FamilyAuto.Location = New System.Drawing.Point(13, 42)
        Me.RB_FamilyAuto.Name = "RB_FamilyAuto"
        Me.RB_FamilyAuto.Size = New System.Drawing.Size(152, 17)
        Me.RB_FamilyAuto.TabIndex = 57
        Me.RB_FamilyAuto.TabStop = True
        Me.RB_FamilyAuto.Text = "Internal number in column :"
        Me.RB_FamilyAuto.UseVisualStyleBackColor = True
        '
        'usr_SIIN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LBL)
        Me.Controls.Add(Me.grid)
        Me.Controls.Add(Me.RB_FamilyConstant)
        Me.Controls.Add(Me.TBX_CondColonne)
        Me.Controls.Add(Me.RB_FamilyAuto)
        Me.Name = "usr_SIIN"
        Me.Title = "Select the internal number"
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LBL As System.Windows.Forms.Label
    Friend WithEvents grid As System.Windows.Forms.DataGridView
    Friend WithEvents RB_FamilyConstant As System.Windows.Forms.RadioButton
    Friend WithEvents EP As System.Windows.Forms.ErrorProvider
    Friend WithEvents TBX_CondColonne As System.Windows.Forms.TextBox
    Friend WithEvents RB_FamilyAuto As System.Windows.Forms.RadioButton

End Class
