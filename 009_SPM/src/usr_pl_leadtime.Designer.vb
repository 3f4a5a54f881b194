<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_pl_leadtime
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
        Me.components = New System.ComponentModel.Container()
        Me.LBL = New System.Windows.Forms.Label()
        Me.EP = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TBX_NumeroColonne = New System.Windows.Forms.TextBox()
        Me.grid = New System.Windows.Forms.DataGridView()
        Me.TBX_LeadtimeConstant = New System.Windows.Forms.TextBox()
        Me.RB_LeadtimeConstant = New System.Windows.Forms.RadioButton()
        Me.RB_LeadtimeAuto = New System.Windows.Forms.RadioButton()
        CType(Me.EP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LBL
        '
        Me.LBL.AutoSize = True
        Me.LBL.Location = New System.Drawing.Point(10, 81)
        Me.LBL.Name = "LBL"
        Me.LBL.Size = New System.Drawing.Size(241, 13)
        Me.LBL.TabIndex = 13
        Me.LBL.Text = "Click a cell to select a column containing leadtime"
        '
        'EP
        '
        Me.EP.ContainerControl = Me
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(171, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "day(s)"
        '
        'TBX_NumeroColonne
        '
        Me.TBX_NumeroColonne.BackColor = System.Drawing.SystemColors.Control
        Me.TBX_NumeroColonne.Location = New System.Drawing.Point(126, 42)
        Me.TBX_NumeroColonne.Name = "TBX_NumeroColonne"
        Me.TBX_NumeroColonne.ReadOnly = True
        Me.TBX_NumeroColonne.Size = New System.Drawing.Size(39, 20)
        Me.TBX_NumeroColonne.TabIndex = 10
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
        Me.grid.TabIndex = 12
        '
        'TBX_LeadtimeConstant
        '
        Me.TBX_LeadtimeConstant.BackColor = System.Drawing.SystemColors.Window
        Me.TBX_LeadtimeConstant.Location = New System.Drawing.Point(126, 10)
        Me.TBX_LeadtimeConstant.Name = "TBX_LeadtimeConstant"
        Me.TBX_LeadtimeConstant.Size = New System.Drawing.Size(39, 20)
        Me.TBX_LeadtimeConstant.TabIndex = 9
        '
        'RB_LeadtimeConstant
        '
        Me.RB_LeadtimeConstant.AutoSize = True
        Me.RB_LeadtimeConstant.Location = New System.Drawing.Point(13, 11)
        Me.RB_LeadtimeConstant.Name = "RB_LeadtimeConstant"
        Me.RB_LeadtimeConstant.Size = New System.Drawing.Size(77, 17)
        Me.RB_LeadtimeConstant.TabIndex = 7
        Me.RB_LeadtimeConstant.TabStop = True
        Me.RB_LeadtimeConstant.Text = "Lead time :"
        Me.RB_LeadtimeConstant.UseVisualStyleBackColor = True
        '
        'RB_LeadtimeAuto
        '
        Me.RB_LeadtimeAuto.AutoSize = True
        Me.RB_LeadtimeAuto.Location = New System.Drawing.Point(13, 43)
        Me.RB_LeadtimeAuto.Name = "RB_LeadtimeAuto"
        Me.RB_LeadtimeAuto.Size = New System.Drawing.Size(114, 17)
        Me.RB_LeadtimeAuto.TabIndex = 8
        Me.RB_LeadtimeAuto.TabStop = True
        Me.RB_LeadtimeAuto.Text = "Lead time column :"
        Me.RB_LeadtimeAuto.UseVisualStyleBackColor = True
        '
        'usr_pl_leadtime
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
        Me.Name = "usr_pl_leadtime"
        Me.Title = "Select Lead time"
        CType(Me.EP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LBL As Label
    Friend WithEvents EP As ErrorProvider
    Friend WithEvents Label1 As Label
    Friend WithEvents TBX_NumeroColonne As TextBox
    Friend WithEvents grid As DataGridView
    Friend WithEvents TBX_LeadtimeConstant As TextBox
    Friend WithEvents RB_LeadtimeConstant As RadioButton
    Friend WithEvents RB_LeadtimeAuto As RadioButton
End Class
