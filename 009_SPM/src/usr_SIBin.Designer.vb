<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_SIBin
    Inherits DRADEREX_Wizard.USR_Wizard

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
        Me.grid = New System.Windows.Forms.DataGridView()
        Me.RB_uomConstant = New System.Windows.Forms.RadioButton()
        Me.EP = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TBX_uomColonne = New System.Windows.Forms.TextBox()
        Me.RB_uomAuto = New System.Windows.Forms.RadioButton()
        Me.rb_letPrevious = New System.Windows.Forms.RadioButton()
        Me.rb_createNew = New System.Windows.Forms.RadioButton()
        Me.rb_force = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LBL
        '
        Me.LBL.AutoSize = True
        Me.LBL.Location = New System.Drawing.Point(3, 132)
        Me.LBL.Name = "LBL"
        Me.LBL.Size = New System.Drawing.Size(272, 13)
        Me.LBL.TabIndex = 60
        Me.LBL.Text = "Click a cell to select a column containing the bin number"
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
        Me.grid.Location = New System.Drawing.Point(3, 148)
        Me.grid.Name = "grid"
        Me.grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grid.Size = New System.Drawing.Size(467, 184)
        Me.grid.TabIndex = 59
        '
        'RB_uomConstant
        '
        Me.RB_uomConstant.AutoSize = True
        Me.RB_uomConstant.Location = New System.Drawing.Point(13, 10)
        Me.RB_uomConstant.Name = "RB_uomConstant"
        Me.RB_uomConstant.Size = New System.Drawing.Size(127, 17)
        Me.RB_uomConstant.TabIndex = 56
        Me.RB_uomConstant.TabStop = True
        Me.RB_uomConstant.Text = "Standby Position (SP)"
        Me.RB_uomConstant.UseVisualStyleBackColor = True
        '
        'EP
        '
        Me.EP.ContainerControl = Me
        '
        'TBX_uomColonne
        '
        Me.TBX_uomColonne.BackColor = System.Drawing.SystemColors.Control
        Me.TBX_uomColonne.Location = New System.Drawing.Point(151, 32)
        Me.TBX_uomColonne.Name = "TBX_uomColonne"
        Me.TBX_uomColonne.ReadOnly = True
        Me.TBX_uomColonne.Size = New System.Drawing.Size(39, 20)
        Me.TBX_uomColonne.TabIndex = 58
        '
        'RB_uomAuto
        '
        Me.RB_uomAuto.AutoSize = True
        Me.RB_uomAuto.Location = New System.Drawing.Point(13, 33)
        Me.RB_uomAuto.Name = "RB_uomAuto"
        Me.RB_uomAuto.Size = New System.Drawing.Size(132, 17)
        Me.RB_uomAuto.TabIndex = 57
        Me.RB_uomAuto.TabStop = True
        Me.RB_uomAuto.Text = "Bin number in column :"
        Me.RB_uomAuto.UseVisualStyleBackColor = True
        '
        'rb_letPrevious
        '
        Me.rb_letPrevious.AutoSize = True
        Me.rb_letPrevious.Checked = True
        Me.rb_letPrevious.Location = New System.Drawing.Point(6, 19)
        Me.rb_letPrevious.Name = "rb_letPrevious"
        Me.rb_letPrevious.Size = New System.Drawing.Size(127, 17)
        Me.rb_letPrevious.TabIndex = 61
        Me.rb_letPrevious.TabStop = True
        Me.rb_letPrevious.Text = "Don't create positions"
        Me.rb_letPrevious.UseVisualStyleBackColor = True
        '
        'rb_createNew
        '
        Me.rb_createNew.AutoSize = True
        Me.rb_createNew.Location = New System.Drawing.Point(6, 42)
        Me.rb_createNew.Name = "rb_createNew"
        Me.rb_createNew.Size = New System.Drawing.Size(183, 17)
        Me.rb_createNew.TabIndex = 61
        Me.rb_createNew.TabStop = True
        Me.rb_createNew.Text = "Create and set new positions only"
        Me.rb_createNew.UseVisualStyleBackColor = True
        '
        'rb_force
        '
        Me.rb_force.AutoSize = True
        Me.rb_force.Location = New System.Drawing.Point(6, 65)
        Me.rb_force.Name = "rb_force"
        Me.rb_force.Size = New System.Drawing.Size(151, 17)
        Me.rb_force.TabIndex = 61
        Me.rb_force.TabStop = True
        Me.rb_force.Text = "Create and set all positions"
        Me.rb_force.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rb_letPrevious)
        Me.GroupBox1.Controls.Add(Me.rb_force)
        Me.GroupBox1.Controls.Add(Me.rb_createNew)
        Me.GroupBox1.Location = New System.Drawing.Point(270, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 91)
        Me.GroupBox1.TabIndex = 62
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Update mode"
        '
        'usr_SIBin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LBL)
        Me.Controls.Add(Me.grid)
        Me.Controls.Add(Me.RB_uomConstant)
        Me.Controls.Add(Me.TBX_uomColonne)
        Me.Controls.Add(Me.RB_uomAuto)
        Me.Name = "usr_SIBin"
        Me.Title = "Select the bin number"
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LBL As System.Windows.Forms.Label
    Friend WithEvents grid As System.Windows.Forms.DataGridView
    Friend WithEvents RB_uomConstant As System.Windows.Forms.RadioButton
    Friend WithEvents EP As System.Windows.Forms.ErrorProvider
    Friend WithEvents TBX_uomColonne As System.Windows.Forms.TextBox
    Friend WithEvents RB_uomAuto As System.Windows.Forms.RadioButton
    Friend WithEvents rb_force As System.Windows.Forms.RadioButton
    Friend WithEvents rb_createNew As System.Windows.Forms.RadioButton
    Friend WithEvents rb_letPrevious As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
