<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_SIQty
    Inherits DRADEREX_Wizard.USR_Wizard

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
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
        Me.LBL = New System.Windows.Forms.Label
        Me.RB_FamilyConstant = New System.Windows.Forms.RadioButton
        Me.RB_FamilyAuto = New System.Windows.Forms.RadioButton
        Me.EP = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TBX_CondColonne = New System.Windows.Forms.TextBox
        Me.grid = New System.Windows.Forms.DataGridView
        Me.tbx_qty = New System.Windows.Forms.TextBox
        CType(Me.EP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LBL
        '
        Me.LBL.AutoSize = True
        Me.LBL.Location = New System.Drawing.Point(10, 81)
        Me.LBL.Name = "LBL"
        Me.LBL.Size = New System.Drawing.Size(257, 13)
        Me.LBL.TabIndex = 43
        Me.LBL.Text = "Click a cell to select a column containing the quantity"
        '
        'RB_FamilyConstant
        '
        Me.RB_FamilyConstant.AutoSize = True
        Me.RB_FamilyConstant.Location = New System.Drawing.Point(13, 11)
        Me.RB_FamilyConstant.Name = "RB_FamilyConstant"
        Me.RB_FamilyConstant.Size = New System.Drawing.Size(113, 17)
        Me.RB_FamilyConstant.TabIndex = 39
        Me.RB_FamilyConstant.TabStop = True
        Me.RB_FamilyConstant.Text = "Constant quantity :"
        Me.RB_FamilyConstant.UseVisualStyleBackColor = True
        '
        'RB_FamilyAuto
        '
        Me.RB_FamilyAuto.AutoSize = True
        Me.RB_FamilyAuto.Location = New System.Drawing.Point(13, 43)
        Me.RB_FamilyAuto.Name = "RB_FamilyAuto"
        Me.RB_FamilyAuto.Size = New System.Drawing.Size(118, 17)
        Me.RB_FamilyAuto.TabIndex = 40
        Me.RB_FamilyAuto.TabStop = True
        Me.RB_FamilyAuto.Text = "Quantity in column :"
        Me.RB_FamilyAuto.UseVisualStyleBackColor = True
        '
        'EP
        '
        Me.EP.ContainerControl = Me
        '
        'TBX_CondColonne
        '
        Me.TBX_CondColonne.BackColor = System.Drawing.SystemColors.Control
        Me.TBX_CondColonne.Location = New System.Drawing.Point(142, 42)
        Me.TBX_CondColonne.Name = "TBX_CondColonne"
        Me.TBX_CondColonne.ReadOnly = True
        Me.TBX_CondColonne.Size = New System.Drawing.Size(39, 20)
        Me.TBX_CondColonne.TabIndex = 41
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
        Me.grid.TabIndex = 42
        '
        'tbx_qty
        '
        Me.tbx_qty.Location = New System.Drawing.Point(142, 10)
        Me.tbx_qty.Name = "tbx_qty"
        Me.tbx_qty.Size = New System.Drawing.Size(86, 20)
        Me.tbx_qty.TabIndex = 45
        '
        'usr_SIQty
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbx_qty)
        Me.Controls.Add(Me.LBL)
        Me.Controls.Add(Me.RB_FamilyConstant)
        Me.Controls.Add(Me.RB_FamilyAuto)
        Me.Controls.Add(Me.TBX_CondColonne)
        Me.Controls.Add(Me.grid)
        Me.Name = "usr_SIQty"
        Me.Title = "Select the quantity"
        CType(Me.EP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LBL As System.Windows.Forms.Label
    Friend WithEvents RB_FamilyConstant As System.Windows.Forms.RadioButton
    Friend WithEvents RB_FamilyAuto As System.Windows.Forms.RadioButton
    Friend WithEvents EP As System.Windows.Forms.ErrorProvider
    Friend WithEvents TBX_CondColonne As System.Windows.Forms.TextBox
    Friend WithEvents grid As System.Windows.Forms.DataGridView
    Friend WithEvents tbx_qty As System.Windows.Forms.TextBox

End Class
