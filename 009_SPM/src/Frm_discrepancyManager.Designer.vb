<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_discrepancyManager
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_discrepancyManager))
        Me.eh = New System.Windows.Forms.Integration.ElementHost()
        Me.DiscrepancyManagerView1 = New SPM_WPF.DiscrepancyManagerView()
        Me.SuspendLayout()
        '
        'eh
        '
        Me.eh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.eh.Location = New System.Drawing.Point(0, 0)
        Me.eh.Name = "eh"
        Me.eh.Size = New System.Drawing.Size(742, 474)
        Me.eh.TabIndex = 0
        Me.eh.Text = "ElementHost1"
        Me.eh.Child = Me.DiscrepancyManagerView1
        '
        'Frm_discrepancyManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(742, 474)
        Me.Controls.Add(Me.eh)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm_discrepancyManager"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Discrepancy manager"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents eh As System.Windows.Forms.Integration.ElementHost
    Friend DiscrepancyManagerView1 As SPM_WPF.DiscrepancyManagerView

End Class
