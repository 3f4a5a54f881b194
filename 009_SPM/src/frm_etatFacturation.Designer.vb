<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_etatFacturation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_etatFacturation))
        Me.EH = New System.Windows.Forms.Integration.ElementHost()
        Me.EtatFacturationView2 = New SPM_WPF.EtatFacturationView()
        Me.SuspendLayout()
        '
        'EH
        '
        Me.EH.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EH.Location = New System.Drawing.Point(0, 0)
        Me.EH.Name = "EH"
        Me.EH.Size = New System.Drawing.Size(680, 454)
        Me.EH.TabIndex = 0
        Me.EH.Text = "ElementHost1"
        Me.EH.Child = Me.EtatFacturationView2
        '
        'frm_etatFacturation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(680, 454)
        Me.Controls.Add(Me.EH)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_etatFacturation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customer invoice status"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents EH As System.Windows.Forms.Integration.ElementHost
    Friend EtatFacturationView1 As SPM_WPF.EtatFacturationView
    Friend EtatFacturationView2 As SPM_WPF.EtatFacturationView
End Class
