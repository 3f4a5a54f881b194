<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_ColumnChooser
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chk_Columns = New System.Windows.Forms.CheckedListBox()
        Me.SuspendLayout()
        '
        'chk_Columns
        '
        Me.chk_Columns.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.chk_Columns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chk_Columns.FormattingEnabled = True
        Me.chk_Columns.Location = New System.Drawing.Point(0, 0)
        Me.chk_Columns.Name = "chk_Columns"
        Me.chk_Columns.Size = New System.Drawing.Size(205, 285)
        Me.chk_Columns.TabIndex = 0
        '
        'FRM_ColumnChooser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(205, 288)
        Me.Controls.Add(Me.chk_Columns)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_ColumnChooser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Columns"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chk_Columns As System.Windows.Forms.CheckedListBox
End Class
