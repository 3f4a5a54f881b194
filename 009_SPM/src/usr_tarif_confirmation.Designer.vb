<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_tarif_confirmation
    Inherits AMS_Wizard.USR_Wizard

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lbl_pn = New System.Windows.Forms.Label
        Me.lbl_prices = New System.Windows.Forms.Label
        Me.lbl_invalid = New System.Windows.Forms.Label
        Me.bind = New System.Windows.Forms.BindingSource(Me.components)
        Me.grid = New System.Windows.Forms.DataGridView
        CType(Me.bind, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_pn
        '
        Me.lbl_pn.AutoSize = True
        Me.lbl_pn.Location = New System.Drawing.Point(12, 12)
        Me.lbl_pn.Name = "lbl_pn"
        Me.lbl_pn.TabIndex = 0
        '
        'lbl_prices
        '
        Me.lbl_prices.AutoSize = True
        Me.lbl_prices.Location = New System.Drawing.Point(12, 32)
        Me.lbl_prices.Name = "lbl_prices"
        Me.lbl_prices.TabIndex = 1
        '
        'lbl_invalid
        '
        Me.lbl_invalid.AutoSize = True
        Me.lbl_invalid.Location = New System.Drawing.Point(12, 52)
        Me.lbl_invalid.Name = "lbl_invalid"
        Me.lbl_invalid.TabIndex = 2
        '
        'grid
        '
        Me.grid.AllowUserToAddRows = False
        Me.grid.AllowUserToDeleteRows = False
        Me.grid.AllowUserToResizeRows = False
        Me.grid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid.Location = New System.Drawing.Point(12, 80)
        Me.grid.Name = "grid"
        Me.grid.ReadOnly = True
        Me.grid.Size = New System.Drawing.Size(440, 260)
        Me.grid.TabIndex = 3
        '
        'usr_tarif_confirmation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grid)
        Me.Controls.Add(Me.lbl_invalid)
        Me.Controls.Add(Me.lbl_prices)
        Me.Controls.Add(Me.lbl_pn)
        Me.Name = "usr_tarif_confirmation"
        Me.Title = "Confirm the prices"
        CType(Me.bind, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_pn As System.Windows.Forms.Label
    Friend WithEvents lbl_prices As System.Windows.Forms.Label
    Friend WithEvents lbl_invalid As System.Windows.Forms.Label
    Friend WithEvents bind As System.Windows.Forms.BindingSource
    Friend WithEvents grid As System.Windows.Forms.DataGridView
End Class
