<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_testFacture
    Inherits System.Windows.Forms.Form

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
        Me.eh = New System.Windows.Forms.Integration.ElementHost()
        Me.TestFactureView1 = New SPM_WPF.TestFactureView()
        Me.SuspendLayout()
        '
        'eh
        '
        Me.eh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.eh.Location = New System.Drawing.Point(0, 0)
        Me.eh.Name = "eh"
        Me.eh.Size = New System.Drawing.Size(648, 424)
        Me.eh.TabIndex = 0
        Me.eh.Text = "ElementHost1"
        Me.eh.Child = Me.TestFactureView1
        '
        'Frm_testFacture
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(648, 424)
        Me.Controls.Add(Me.eh)
        Me.Name = "Frm_testFacture"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm_testFacture"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents eh As System.Windows.Forms.Integration.ElementHost
    Friend TestFactureView1 As SPM_WPF.TestFactureView
End Class
