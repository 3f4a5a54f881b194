<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_pl_choice_priceMode
    Inherits AMS_Wizard.USR_Wizard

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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.rb_vertical = New System.Windows.Forms.RadioButton
        Me.rb_horizontal = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'rb_vertical
        '
        Me.rb_vertical.AutoSize = True
        Me.rb_vertical.Checked = True
        Me.rb_vertical.Location = New System.Drawing.Point(98, 77)
        Me.rb_vertical.Name = "rb_vertical"
        Me.rb_vertical.Size = New System.Drawing.Size(135, 17)
        Me.rb_vertical.TabIndex = 0
        Me.rb_vertical.TabStop = True
        Me.rb_vertical.Text = "Multiple price columns :"
        Me.rb_vertical.UseVisualStyleBackColor = True
        '
        'rb_horizontal
        '
        Me.rb_horizontal.AutoSize = True
        Me.rb_horizontal.Location = New System.Drawing.Point(98, 183)
        Me.rb_horizontal.Name = "rb_horizontal"
        Me.rb_horizontal.Size = New System.Drawing.Size(125, 17)
        Me.rb_horizontal.TabIndex = 0
        Me.rb_horizontal.TabStop = True
        Me.rb_horizontal.Text = "MOQ in one column :"
        Me.rb_horizontal.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(131, 97)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(198, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Prices are shown in one column or more."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(131, 203)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Prices are shown in one column."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(131, 110)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(185, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "MOQ is constant and defined by user."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(131, 216)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(148, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "MOQ is shown in one column."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(131, 304)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(162, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "(MOQ :  Minimum Order Quantity)"
        '
        'usr_pl_choice_priceMode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.rb_horizontal)
        Me.Controls.Add(Me.rb_vertical)
        Me.Name = "usr_pl_choice_priceMode"
        Me.Title = "Price selection"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rb_vertical As System.Windows.Forms.RadioButton
    Friend WithEvents rb_horizontal As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
