<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_PNImport_family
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
        Me.CBX_FamilyConstant = New System.Windows.Forms.ComboBox
        Me.LBL = New System.Windows.Forms.Label
        Me.TBX_CondColonne = New System.Windows.Forms.TextBox
        Me.grid = New System.Windows.Forms.DataGridView
        Me.RB_FamilyConstant = New System.Windows.Forms.RadioButton
        Me.RB_FamilyAuto = New System.Windows.Forms.RadioButton
        Me.EP = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CBX_FamilyConstant
        '
        Me.CBX_FamilyConstant.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_FamilyConstant.FormattingEnabled = True
        Me.CBX_FamilyConstant.Location = New System.Drawing.Point(142, 10)
        Me.CBX_FamilyConstant.Name = "CBX_FamilyConstant"
        Me.CBX_FamilyConstant.Size = New System.Drawing.Size(165, 21)
        Me.CBX_FamilyConstant.TabIndex = 38
        '
        'LBL
        '
        Me.LBL.AutoSize = True
        Me.LBL.Location = New System.Drawing.Point(10, 90)
        Me.LBL.Name = "LBL"
        Me.LBL.Size = New System.Drawing.Size(237, 13)
        Me.LBL.TabIndex = 37
        Me.LBL.Text = "Click a cell to select a column containing a family"
        '
        'TBX_CondColonne
        '
        Me.TBX_CondColonne.BackColor = System.Drawing.SystemColors.Control
        Me.TBX_CondColonne.Location = New System.Drawing.Point(142, 42)
        Me.TBX_CondColonne.Name = "TBX_CondColonne"
        Me.TBX_CondColonne.ReadOnly = True
        Me.TBX_CondColonne.Size = New System.Drawing.Size(39, 20)
        Me.TBX_CondColonne.TabIndex = 35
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
        Me.grid.Location = New System.Drawing.Point(3, 106)
        Me.grid.Name = "grid"
        Me.grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grid.Size = New System.Drawing.Size(467, 227)
        Me.grid.TabIndex = 36
        '
        'RB_FamilyConstant
        '
        Me.RB_FamilyConstant.AutoSize = True
        Me.RB_FamilyConstant.Location = New System.Drawing.Point(13, 11)
        Me.RB_FamilyConstant.Name = "RB_FamilyConstant"
        Me.RB_FamilyConstant.Size = New System.Drawing.Size(128, 17)
        Me.RB_FamilyConstant.TabIndex = 33
        Me.RB_FamilyConstant.TabStop = True
        Me.RB_FamilyConstant.Text = "One family  type only :"
        Me.RB_FamilyConstant.UseVisualStyleBackColor = True
        '
        'RB_FamilyAuto
        '
        Me.RB_FamilyAuto.AutoSize = True
        Me.RB_FamilyAuto.Location = New System.Drawing.Point(13, 43)
        Me.RB_FamilyAuto.Name = "RB_FamilyAuto"
        Me.RB_FamilyAuto.Size = New System.Drawing.Size(108, 17)
        Me.RB_FamilyAuto.TabIndex = 34
        Me.RB_FamilyAuto.TabStop = True
        Me.RB_FamilyAuto.Text = "Family in column :"
        Me.RB_FamilyAuto.UseVisualStyleBackColor = True
        '
        'EP
        '
        Me.EP.ContainerControl = Me
        '
        'usr_PNImport_family
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CBX_FamilyConstant)
        Me.Controls.Add(Me.LBL)
        Me.Controls.Add(Me.TBX_CondColonne)
        Me.Controls.Add(Me.grid)
        Me.Controls.Add(Me.RB_FamilyConstant)
        Me.Controls.Add(Me.RB_FamilyAuto)
        Me.Name = "usr_PNImport_family"
        Me.Title = "Select Family"
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CBX_FamilyConstant As System.Windows.Forms.ComboBox
    Friend WithEvents LBL As System.Windows.Forms.Label
    Friend WithEvents TBX_CondColonne As System.Windows.Forms.TextBox
    Friend WithEvents grid As System.Windows.Forms.DataGridView
    Friend WithEvents RB_FamilyConstant As System.Windows.Forms.RadioButton
    Friend WithEvents RB_FamilyAuto As System.Windows.Forms.RadioButton
    Friend WithEvents EP As System.Windows.Forms.ErrorProvider
End Class
