<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_leadtime
    Inherits DRADEREX_Wizard.USR_Wizard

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
        Me.RB_LeadtimeConstant = New System.Windows.Forms.RadioButton
        Me.RB_LeadtimeAuto = New System.Windows.Forms.RadioButton
        Me.TBX_LeadtimeConstant = New System.Windows.Forms.TextBox
        Me.TBX_NumeroColonne = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.grid = New System.Windows.Forms.DataGridView
        Me.EP = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.LBL = New System.Windows.Forms.Label
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RB_LeadtimeConstant
        '
        Me.RB_LeadtimeConstant.AutoSize = True
        Me.RB_LeadtimeConstant.Location = New System.Drawing.Point(13, 18)
        Me.RB_LeadtimeConstant.Name = "RB_LeadtimeConstant"
        Me.RB_LeadtimeConstant.Size = New System.Drawing.Size(77, 17)
        Me.RB_LeadtimeConstant.TabIndex = 0
        Me.RB_LeadtimeConstant.TabStop = True
        Me.RB_LeadtimeConstant.Text = "Lead time :"
        Me.RB_LeadtimeConstant.UseVisualStyleBackColor = True
        '
        'RB_LeadtimeAuto
        '
        Me.RB_LeadtimeAuto.AutoSize = True
        Me.RB_LeadtimeAuto.Location = New System.Drawing.Point(13, 50)
        Me.RB_LeadtimeAuto.Name = "RB_LeadtimeAuto"
        Me.RB_LeadtimeAuto.Size = New System.Drawing.Size(114, 17)
        Me.RB_LeadtimeAuto.TabIndex = 1
        Me.RB_LeadtimeAuto.TabStop = True
        Me.RB_LeadtimeAuto.Text = "Lead time column :"
        Me.RB_LeadtimeAuto.UseVisualStyleBackColor = True
        '
        'TBX_LeadtimeConstant
        '
        Me.TBX_LeadtimeConstant.BackColor = System.Drawing.SystemColors.Window
        Me.TBX_LeadtimeConstant.Location = New System.Drawing.Point(126, 17)
        Me.TBX_LeadtimeConstant.Name = "TBX_LeadtimeConstant"
        Me.TBX_LeadtimeConstant.Size = New System.Drawing.Size(39, 20)
        Me.TBX_LeadtimeConstant.TabIndex = 2
        '
        'TBX_NumeroColonne
        '
        Me.TBX_NumeroColonne.BackColor = System.Drawing.SystemColors.Control
        Me.TBX_NumeroColonne.Location = New System.Drawing.Point(126, 49)
        Me.TBX_NumeroColonne.Name = "TBX_NumeroColonne"
        Me.TBX_NumeroColonne.ReadOnly = True
        Me.TBX_NumeroColonne.Size = New System.Drawing.Size(39, 20)
        Me.TBX_NumeroColonne.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(171, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "day(s)"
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
        Me.grid.Location = New System.Drawing.Point(3, 113)
        Me.grid.Name = "grid"
        Me.grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grid.Size = New System.Drawing.Size(467, 227)
        Me.grid.TabIndex = 5
        '
        'EP
        '
        Me.EP.ContainerControl = Me
        '
        'LBL
        '
        Me.LBL.AutoSize = True
        Me.LBL.Location = New System.Drawing.Point(10, 88)
        Me.LBL.Name = "LBL"
        Me.LBL.Size = New System.Drawing.Size(241, 13)
        Me.LBL.TabIndex = 6
        Me.LBL.Text = "Click a cell to select a column containing leadtime"
        '
        'usr_leadtime
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LBL)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TBX_NumeroColonne)
        Me.Controls.Add(Me.grid)
        Me.Controls.Add(Me.TBX_LeadtimeConstant)
        Me.Controls.Add(Me.RB_LeadtimeConstant)
        Me.Controls.Add(Me.RB_LeadtimeAuto)
        Me.Name = "usr_leadtime"
        Me.Title = "Select Lead time"
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RB_LeadtimeConstant As System.Windows.Forms.RadioButton
    Friend WithEvents RB_LeadtimeAuto As System.Windows.Forms.RadioButton
    Friend WithEvents TBX_LeadtimeConstant As System.Windows.Forms.TextBox
    Friend WithEvents TBX_NumeroColonne As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grid As System.Windows.Forms.DataGridView
    Friend WithEvents EP As System.Windows.Forms.ErrorProvider
    Friend WithEvents LBL As System.Windows.Forms.Label
End Class
