<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_PNImport_effectivite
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
        Me.components = New System.ComponentModel.Container()
        Me.EP = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.LBL = New System.Windows.Forms.Label()
        Me.TBX_EffectiviteColonne = New System.Windows.Forms.TextBox()
        Me.grid = New System.Windows.Forms.DataGridView()
        Me.RB_EffectiviteConstant = New System.Windows.Forms.RadioButton()
        Me.RB_EffectiviteAuto = New System.Windows.Forms.RadioButton()
        Me.CBX_EffectConstant = New System.Windows.Forms.ComboBox()
        CType(Me.EP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'EP
        '
        Me.EP.ContainerControl = Me
        '
        'LBL
        '
        Me.LBL.AutoSize = True
        Me.LBL.Location = New System.Drawing.Point(10, 81)
        Me.LBL.Name = "LBL"
        Me.LBL.Size = New System.Drawing.Size(265, 13)
        Me.LBL.TabIndex = 34
        Me.LBL.Text = "Click a cell to select a column containing the effectivity"
        '
        'TBX_EffectiviteColonne
        '
        Me.TBX_EffectiviteColonne.BackColor = System.Drawing.SystemColors.Control
        Me.TBX_EffectiviteColonne.Location = New System.Drawing.Point(153, 42)
        Me.TBX_EffectiviteColonne.Name = "TBX_EffectiviteColonne"
        Me.TBX_EffectiviteColonne.Size = New System.Drawing.Size(39, 20)
        Me.TBX_EffectiviteColonne.TabIndex = 32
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
        Me.grid.TabIndex = 33
        '
        'RB_EffectiviteConstant
        '
        Me.RB_EffectiviteConstant.AutoSize = True
        Me.RB_EffectiviteConstant.Location = New System.Drawing.Point(13, 11)
        Me.RB_EffectiviteConstant.Name = "RB_EffectiviteConstant"
        Me.RB_EffectiviteConstant.Size = New System.Drawing.Size(77, 17)
        Me.RB_EffectiviteConstant.TabIndex = 30
        Me.RB_EffectiviteConstant.TabStop = True
        Me.RB_EffectiviteConstant.Text = "Effectivity :"
        Me.RB_EffectiviteConstant.UseVisualStyleBackColor = True
        '
        'RB_EffectiviteAuto
        '
        Me.RB_EffectiviteAuto.AutoSize = True
        Me.RB_EffectiviteAuto.Location = New System.Drawing.Point(13, 43)
        Me.RB_EffectiviteAuto.Name = "RB_EffectiviteAuto"
        Me.RB_EffectiviteAuto.Size = New System.Drawing.Size(128, 17)
        Me.RB_EffectiviteAuto.TabIndex = 31
        Me.RB_EffectiviteAuto.TabStop = True
        Me.RB_EffectiviteAuto.Text = "Effectivity in column  :"
        Me.RB_EffectiviteAuto.UseVisualStyleBackColor = True
        '
        'CBX_EffectConstant
        '
        Me.CBX_EffectConstant.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_EffectConstant.FormattingEnabled = True
        Me.CBX_EffectConstant.Location = New System.Drawing.Point(153, 10)
        Me.CBX_EffectConstant.Name = "CBX_EffectConstant"
        Me.CBX_EffectConstant.Size = New System.Drawing.Size(186, 21)
        Me.CBX_EffectConstant.Sorted = True
        Me.CBX_EffectConstant.TabIndex = 35
        '
        'usr_PNImport_effectivite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CBX_EffectConstant)
        Me.Controls.Add(Me.LBL)
        Me.Controls.Add(Me.TBX_EffectiviteColonne)
        Me.Controls.Add(Me.grid)
        Me.Controls.Add(Me.RB_EffectiviteConstant)
        Me.Controls.Add(Me.RB_EffectiviteAuto)
        Me.Name = "usr_PNImport_effectivite"
        Me.Title = "Select Effectivity"
        CType(Me.EP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents EP As System.Windows.Forms.ErrorProvider
    Friend WithEvents LBL As System.Windows.Forms.Label
    Friend WithEvents TBX_EffectiviteColonne As System.Windows.Forms.TextBox
    Friend WithEvents grid As System.Windows.Forms.DataGridView
    Friend WithEvents RB_EffectiviteConstant As System.Windows.Forms.RadioButton
    Friend WithEvents RB_EffectiviteAuto As System.Windows.Forms.RadioButton
    Friend WithEvents CBX_EffectConstant As System.Windows.Forms.ComboBox
End Class
