<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_Progress
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PGR_PROGRESS As System.Windows.Forms.ProgressBar
    Friend WithEvents LBL_PROGRESS As System.Windows.Forms.Label

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PGR_PROGRESS = New System.Windows.Forms.ProgressBar
        Me.LBL_PROGRESS = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'PGR_PROGRESS
        '
        Me.PGR_PROGRESS.Location = New System.Drawing.Point(8, 32)
        Me.PGR_PROGRESS.Name = "PGR_PROGRESS"
        Me.PGR_PROGRESS.Size = New System.Drawing.Size(416, 24)
        Me.PGR_PROGRESS.TabIndex = 1
        '
        'LBL_PROGRESS
        '
        Me.LBL_PROGRESS.Location = New System.Drawing.Point(8, 8)
        Me.LBL_PROGRESS.Name = "LBL_PROGRESS"
        Me.LBL_PROGRESS.Size = New System.Drawing.Size(416, 16)
        Me.LBL_PROGRESS.TabIndex = 0
        Me.LBL_PROGRESS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FRM_Progress
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(432, 64)
        Me.ControlBox = False
        Me.Controls.Add(Me.LBL_PROGRESS)
        Me.Controls.Add(Me.PGR_PROGRESS)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FRM_Progress"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FRM_Progress"
        Me.ResumeLayout(False)

    End Sub


End Class
