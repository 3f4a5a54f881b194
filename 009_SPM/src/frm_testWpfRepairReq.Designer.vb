<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_testWpfRepairReq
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
        Me.EH = New System.Windows.Forms.Integration.ElementHost()
        Me.Usr_rep_lgncmdclientView1 = New SPM_WPF.usr_rep_lgncmdclientView()
        Me.SuspendLayout()
        '
        'EH
        '
        Me.EH.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EH.Location = New System.Drawing.Point(0, 0)
        Me.EH.Name = "EH"
        Me.EH.Size = New System.Drawing.Size(584, 483)
        Me.EH.TabIndex = 0
        Me.EH.Text = "ElementHost1"
        Me.EH.Child = Me.Usr_rep_lgncmdclientView1
        '
        'frm_testWpfRepairReq
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 483)
        Me.Controls.Add(Me.EH)
        Me.Name = "frm_testWpfRepairReq"
        Me.Text = "frm_testWpfRepairReq"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents EH As System.Windows.Forms.Integration.ElementHost
    Friend Usr_rep_lgncmdclientView1 As SPM_WPF.usr_rep_lgncmdclientView
End Class
