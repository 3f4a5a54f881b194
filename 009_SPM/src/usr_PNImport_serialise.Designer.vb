<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_PNImport_serialise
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
        Me.LBL = New System.Windows.Forms.Label
        Me.TBX_SerialiseColonne = New System.Windows.Forms.TextBox
        Me.grid = New System.Windows.Forms.DataGridView
        Me.RB_NoSerialise = New System.Windows.Forms.RadioButton
        Me.RB_SerialiseAuto = New System.Windows.Forms.RadioButton
        Me.RB_Serialise = New System.Windows.Forms.RadioButton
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
        Me.LBL.Size = New System.Drawing.Size(322, 13)
        Me.LBL.TabIndex = 40
        Me.LBL.Text = "Click a cell to select a column containing the serialized informations"
        '
        'TBX_SerialiseColonne
        '
        Me.TBX_SerialiseColonne.BackColor = System.Drawing.SystemColors.Control
        Me.TBX_SerialiseColonne.Location = New System.Drawing.Point(153, 54)
        Me.TBX_SerialiseColonne.Name = "TBX_SerialiseColonne"
        Me.TBX_SerialiseColonne.Size = New System.Drawing.Size(39, 20)
        Me.TBX_SerialiseColonne.TabIndex = 38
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
        'RB_NoSerialise
        '
        Me.RB_NoSerialise.AutoSize = True
        Me.RB_NoSerialise.Location = New System.Drawing.Point(13, 11)
        Me.RB_NoSerialise.Name = "RB_NoSerialise"
        Me.RB_NoSerialise.Size = New System.Drawing.Size(121, 17)
        Me.RB_NoSerialise.TabIndex = 36
        Me.RB_NoSerialise.TabStop = True
        Me.RB_NoSerialise.Text = "No PN are serialized"
        Me.RB_NoSerialise.UseVisualStyleBackColor = True
        '
        'RB_SerialiseAuto
        '
        Me.RB_SerialiseAuto.AutoSize = True
        Me.RB_SerialiseAuto.Location = New System.Drawing.Point(13, 57)
        Me.RB_SerialiseAuto.Name = "RB_SerialiseAuto"
        Me.RB_SerialiseAuto.Size = New System.Drawing.Size(127, 17)
        Me.RB_SerialiseAuto.TabIndex = 37
        Me.RB_SerialiseAuto.TabStop = True
        Me.RB_SerialiseAuto.Text = "Serialized in column  :"
        Me.RB_SerialiseAuto.UseVisualStyleBackColor = True
        '
        'RB_Serialise
        '
        Me.RB_Serialise.AutoSize = True
        Me.RB_Serialise.Location = New System.Drawing.Point(13, 34)
        Me.RB_Serialise.Name = "RB_Serialise"
        Me.RB_Serialise.Size = New System.Drawing.Size(118, 17)
        Me.RB_Serialise.TabIndex = 41
        Me.RB_Serialise.TabStop = True
        Me.RB_Serialise.Text = "All PN are serialized"
        Me.RB_Serialise.UseVisualStyleBackColor = True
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
        Me.Label1.Size = New System.Drawing.Size(150, 13)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "(0=non serialized  1=serialized)"
        '
        'usr_PNImport_serialise
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RB_Serialise)
        Me.Controls.Add(Me.LBL)
        Me.Controls.Add(Me.TBX_SerialiseColonne)
        Me.Controls.Add(Me.grid)
        Me.Controls.Add(Me.RB_NoSerialise)
        Me.Controls.Add(Me.RB_SerialiseAuto)
        Me.Name = "usr_PNImport_serialise"
        Me.Title = "Serialized"
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LBL As System.Windows.Forms.Label
    Friend WithEvents TBX_SerialiseColonne As System.Windows.Forms.TextBox
    Friend WithEvents grid As System.Windows.Forms.DataGridView
    Friend WithEvents RB_NoSerialise As System.Windows.Forms.RadioButton
    Friend WithEvents RB_SerialiseAuto As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Serialise As System.Windows.Forms.RadioButton
    Friend WithEvents EP As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
