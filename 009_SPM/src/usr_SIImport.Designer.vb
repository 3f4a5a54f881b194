<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_SIImport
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
        Me.components = New System.ComponentModel.Container
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btn_import = New System.Windows.Forms.Button
        Me.tbx_filename = New System.Windows.Forms.TextBox
        Me.EP = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Bind = New CBindingSourceNotSortable
        CType(Me.EP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 178)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Selected file :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 132)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(143, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Select the Excel file to import"
        '
        'btn_import
        '
        Me.btn_import.Location = New System.Drawing.Point(168, 127)
        Me.btn_import.Name = "btn_import"
        Me.btn_import.Size = New System.Drawing.Size(75, 23)
        Me.btn_import.TabIndex = 5
        Me.btn_import.Text = "File..."
        Me.btn_import.UseVisualStyleBackColor = True
        '
        'tbx_filename
        '
        Me.tbx_filename.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbx_filename.Enabled = False
        Me.tbx_filename.Location = New System.Drawing.Point(168, 178)
        Me.tbx_filename.Name = "tbx_filename"
        Me.tbx_filename.ReadOnly = True
        Me.tbx_filename.Size = New System.Drawing.Size(274, 20)
        Me.tbx_filename.TabIndex = 6
        '
        'EP
        '
        Me.EP.ContainerControl = Me
        '
        'usr_SIImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn_import)
        Me.Controls.Add(Me.tbx_filename)
        Me.Name = "usr_SIImport"
        Me.Title = "Select the Excel file"
        CType(Me.EP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_import As System.Windows.Forms.Button
    Friend WithEvents tbx_filename As System.Windows.Forms.TextBox
    Friend WithEvents EP As System.Windows.Forms.ErrorProvider
    Friend WithEvents Bind As CBindingSourceNotSortable

End Class
