<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_SIUOM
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
        Me.CBX_UOMConstant = New System.Windows.Forms.ComboBox
        Me.EP = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.LBL = New System.Windows.Forms.Label
        Me.TBX_UOMColonne = New System.Windows.Forms.TextBox
        Me.grid = New System.Windows.Forms.DataGridView
        Me.RB_UOMConstant = New System.Windows.Forms.RadioButton
        Me.RB_UOMAuto = New System.Windows.Forms.RadioButton
        CType(Me.EP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CBX_UOMConstant
        '
        Me.CBX_UOMConstant.FormattingEnabled = True
        Me.CBX_UOMConstant.Location = New System.Drawing.Point(166, 10)
        Me.CBX_UOMConstant.Name = "CBX_UOMConstant"
        Me.CBX_UOMConstant.Size = New System.Drawing.Size(86, 21)
        Me.CBX_UOMConstant.TabIndex = 32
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
        Me.LBL.Size = New System.Drawing.Size(245, 13)
        Me.LBL.TabIndex = 31
        Me.LBL.Text = "Click a cell to select a column containing the UOM"
        '
        'TBX_UOMColonne
        '
        Me.TBX_UOMColonne.BackColor = System.Drawing.SystemColors.Control
        Me.TBX_UOMColonne.Location = New System.Drawing.Point(166, 42)
        Me.TBX_UOMColonne.Name = "TBX_UOMColonne"
        Me.TBX_UOMColonne.Size = New System.Drawing.Size(39, 20)
        Me.TBX_UOMColonne.TabIndex = 29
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
        Me.grid.TabIndex = 30
        '
        'RB_UOMConstant
        '
        Me.RB_UOMConstant.AutoSize = True
        Me.RB_UOMConstant.Location = New System.Drawing.Point(13, 11)
        Me.RB_UOMConstant.Name = "RB_UOMConstant"
        Me.RB_UOMConstant.Size = New System.Drawing.Size(101, 17)
        Me.RB_UOMConstant.TabIndex = 27
        Me.RB_UOMConstant.TabStop = True
        Me.RB_UOMConstant.Text = "Constant UOM :"
        Me.RB_UOMConstant.UseVisualStyleBackColor = True
        '
        'RB_UOMAuto
        '
        Me.RB_UOMAuto.AutoSize = True
        Me.RB_UOMAuto.Location = New System.Drawing.Point(13, 43)
        Me.RB_UOMAuto.Name = "RB_UOMAuto"
        Me.RB_UOMAuto.Size = New System.Drawing.Size(107, 17)
        Me.RB_UOMAuto.TabIndex = 28
        Me.RB_UOMAuto.TabStop = True
        Me.RB_UOMAuto.Text = "UOM in column  :"
        Me.RB_UOMAuto.UseVisualStyleBackColor = True
        '
        'usr_SIUOM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CBX_UOMConstant)
        Me.Controls.Add(Me.LBL)
        Me.Controls.Add(Me.TBX_UOMColonne)
        Me.Controls.Add(Me.grid)
        Me.Controls.Add(Me.RB_UOMConstant)
        Me.Controls.Add(Me.RB_UOMAuto)
        Me.Name = "usr_SIUOM"
        Me.Title = "Select the UOM"
        CType(Me.EP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CBX_UOMConstant As System.Windows.Forms.ComboBox
    Friend WithEvents EP As System.Windows.Forms.ErrorProvider
    Friend WithEvents LBL As System.Windows.Forms.Label
    Friend WithEvents TBX_UOMColonne As System.Windows.Forms.TextBox
    Friend WithEvents grid As System.Windows.Forms.DataGridView
    Friend WithEvents RB_UOMConstant As System.Windows.Forms.RadioButton
    Friend WithEvents RB_UOMAuto As System.Windows.Forms.RadioButton
End Class
