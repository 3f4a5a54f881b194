<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_pl_updateMode
    Inherits DRADEREX_Wizard.USR_Wizard

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.rb_replace = New System.Windows.Forms.RadioButton
        Me.rb_update = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(86, 250)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(297, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "All previous old prices, for the selected vendor, will be erased."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(86, 223)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(319, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "The existing price list will be deleted and replaced by the new one."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(86, 146)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(187, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "The other PNs will remain unchanged."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(86, 123)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(281, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Prices with same PN, condition and UOM will be replaced."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(86, 100)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(182, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "The existing price list will be updated."
        '
        'rb_replace
        '
        Me.rb_replace.AutoSize = True
        Me.rb_replace.Location = New System.Drawing.Point(68, 203)
        Me.rb_replace.Name = "rb_replace"
        Me.rb_replace.Size = New System.Drawing.Size(71, 17)
        Me.rb_replace.TabIndex = 8
        Me.rb_replace.Text = "Replace :"
        Me.rb_replace.UseVisualStyleBackColor = True
        '
        'rb_update
        '
        Me.rb_update.AutoSize = True
        Me.rb_update.Checked = True
        Me.rb_update.Location = New System.Drawing.Point(68, 80)
        Me.rb_update.Name = "rb_update"
        Me.rb_update.Size = New System.Drawing.Size(66, 17)
        Me.rb_update.TabIndex = 7
        Me.rb_update.TabStop = True
        Me.rb_update.Text = "Update :"
        Me.rb_update.UseVisualStyleBackColor = True
        '
        'usr_pl_updateMode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.rb_replace)
        Me.Controls.Add(Me.rb_update)
        Me.Name = "usr_pl_updateMode"
        Me.Title = "Select the update mode"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rb_replace As System.Windows.Forms.RadioButton
    Friend WithEvents rb_update As System.Windows.Forms.RadioButton
End Class
