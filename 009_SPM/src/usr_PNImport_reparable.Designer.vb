<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_PNImport_reparable
    Inherits DRADEREX_Wizard.USR_Wizard

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.LBL = New System.Windows.Forms.Label()
        Me.TBX_ReparableColonne = New System.Windows.Forms.TextBox()
        Me.grid = New System.Windows.Forms.DataGridView()
        Me.RB_Noreparable = New System.Windows.Forms.RadioButton()
        Me.RB_ReparableAuto = New System.Windows.Forms.RadioButton()
        Me.RB_Reparable = New System.Windows.Forms.RadioButton()
        Me.EP = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LBL
        '
        Me.LBL.AutoSize = True
        Me.LBL.Location = New System.Drawing.Point(10, 90)
        Me.LBL.Name = "LBL"
        Me.LBL.Size = New System.Drawing.Size(320, 13)
        Me.LBL.TabIndex = 40
        Me.LBL.Text = "Click a cell to select a column containing the repairable information"
        '
        'TBX_ReparableColonne
        '
        Me.TBX_ReparableColonne.BackColor = System.Drawing.SystemColors.Control
        Me.TBX_ReparableColonne.Location = New System.Drawing.Point(153, 54)
        Me.TBX_ReparableColonne.Name = "TBX_ReparableColonne"
        Me.TBX_ReparableColonne.Size = New System.Drawing.Size(39, 20)
        Me.TBX_ReparableColonne.TabIndex = 38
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
        Me.grid.TabIndex = 39
        '
        'RB_Noreparable
        '
        Me.RB_Noreparable.AutoSize = True
        Me.RB_Noreparable.Location = New System.Drawing.Point(13, 11)
        Me.RB_Noreparable.Name = "RB_Noreparable"
        Me.RB_Noreparable.Size = New System.Drawing.Size(124, 17)
        Me.RB_Noreparable.TabIndex = 36
        Me.RB_Noreparable.TabStop = True
        Me.RB_Noreparable.Text = "No PN are repairable"
        Me.RB_Noreparable.UseVisualStyleBackColor = True
        '
        'RB_ReparableAuto
        '
        Me.RB_ReparableAuto.AutoSize = True
        Me.RB_ReparableAuto.Location = New System.Drawing.Point(13, 57)
        Me.RB_ReparableAuto.Name = "RB_ReparableAuto"
        Me.RB_ReparableAuto.Size = New System.Drawing.Size(122, 17)
        Me.RB_ReparableAuto.TabIndex = 37
        Me.RB_ReparableAuto.TabStop = True
        Me.RB_ReparableAuto.Text = "Repairable column  :"
        Me.RB_ReparableAuto.UseVisualStyleBackColor = True
        '
        'RB_Reparable
        '
        Me.RB_Reparable.AutoSize = True
        Me.RB_Reparable.Location = New System.Drawing.Point(13, 34)
        Me.RB_Reparable.Name = "RB_Reparable"
        Me.RB_Reparable.Size = New System.Drawing.Size(121, 17)
        Me.RB_Reparable.TabIndex = 41
        Me.RB_Reparable.TabStop = True
        Me.RB_Reparable.Text = "All PN are repairable"
        Me.RB_Reparable.UseVisualStyleBackColor = True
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
        Me.Label1.Size = New System.Drawing.Size(156, 13)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "(0=non repairable  1=repairable)"
        '
        'usr_PNImport_reparable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RB_Reparable)
        Me.Controls.Add(Me.LBL)
        Me.Controls.Add(Me.TBX_ReparableColonne)
        Me.Controls.Add(Me.grid)
        Me.Controls.Add(Me.RB_Noreparable)
        Me.Controls.Add(Me.RB_ReparableAuto)
        Me.Name = "usr_PNImport_reparable"
        Me.Title = "Repairable"
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LBL As System.Windows.Forms.Label
    Friend WithEvents TBX_ReparableColonne As System.Windows.Forms.TextBox
    Friend WithEvents grid As System.Windows.Forms.DataGridView
    Friend WithEvents RB_Noreparable As System.Windows.Forms.RadioButton
    Friend WithEvents RB_ReparableAuto As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Reparable As System.Windows.Forms.RadioButton
    Friend WithEvents EP As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
