<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_SIOutlet
    Inherits AMS_Wizard.USR_Wizard

    'USR_Wizard reÃ§oit le contrÃ´le d'arriÃ¨re-plan de la pile d'appels pour la liste de contrÃ´les.
    'USR_Wizard est un UserControl ayant une mÃ©thode Dispose pour la nettoyage de la liste de composants.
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

    'REMARQUE : la procÃ©dure suivante est requise par le Concepteur Windows Form
    'Elle peut Ãªtre modifiÃ©e Ã  l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'Ã©diteur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cbx_site = New System.Windows.Forms.ComboBox
        Me.cbx_store = New System.Windows.Forms.ComboBox
        Me.dtp_date = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cbx_site
        '
        Me.cbx_site.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_site.FormattingEnabled = True
        Me.cbx_site.Location = New System.Drawing.Point(27, 31)
        Me.cbx_site.Name = "cbx_site"
        Me.cbx_site.Size = New System.Drawing.Size(200, 21)
        Me.cbx_site.TabIndex = 0
        '
        'cbx_store
        '
        Me.cbx_store.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_store.FormattingEnabled = True
        Me.cbx_store.Location = New System.Drawing.Point(27, 74)
        Me.cbx_store.Name = "cbx_store"
        Me.cbx_store.Size = New System.Drawing.Size(200, 21)
        Me.cbx_store.TabIndex = 1
        '
        'dtp_date
        '
        Me.dtp_date.Location = New System.Drawing.Point(27, 120)
        Me.dtp_date.Name = "dtp_date"
        Me.dtp_date.Size = New System.Drawing.Size(200, 20)
        Me.dtp_date.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Select the site"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Select the store"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(137, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Select the receipt form date"
        '
        'usr_SIOutlet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dtp_date)
        Me.Controls.Add(Me.cbx_store)
        Me.Controls.Add(Me.cbx_site)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "usr_SIOutlet"
        Me.Title = "Other information"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbx_site As System.Windows.Forms.ComboBox
    Friend WithEvents cbx_store As System.Windows.Forms.ComboBox
    Friend WithEvents dtp_date As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
