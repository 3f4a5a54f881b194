<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_customerInvoiceNew
    Inherits System.Windows.Forms.Form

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
        Me.eh = New System.Windows.Forms.Integration.ElementHost()
        Me.CustomerInvoiceView1 = New SPM_WPF.CustomerInvoiceView()
        Me.SuspendLayout()
        '
        'eh
        '
        Me.eh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.eh.Location = New System.Drawing.Point(0, 0)
        Me.eh.Name = "eh"
        Me.eh.Size = New System.Drawing.Size(903, 573)
        Me.eh.TabIndex = 0
        Me.eh.Text = "ElementHost1"
        Me.eh.Child = Me.CustomerInvoiceView1
        '
        'frm_customerInvoiceNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(903, 573)
        Me.Controls.Add(Me.eh)
        Me.Name = "frm_customerInvoiceNew"
        Me.Text = "frm_customerInvoiceNew"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents eh As System.Windows.Forms.Integration.ElementHost
    Friend CustomerInvoiceView1 As SPM_WPF.CustomerInvoiceView
End Class
