Partial Class SlideBar

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents LBL_TAB As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.LBL_TAB = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Timer
        '
        Me.Timer.Interval = 500
        '
        'LBL_TAB
        '
        Me.LBL_TAB.BackColor = System.Drawing.Color.AliceBlue
        Me.LBL_TAB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBL_TAB.Dock = System.Windows.Forms.DockStyle.Right
        Me.LBL_TAB.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte), True)
        Me.LBL_TAB.Location = New System.Drawing.Point(0, 0)
        Me.LBL_TAB.Name = "LBL_TAB"
        Me.LBL_TAB.Size = New System.Drawing.Size(12, 128)
        Me.LBL_TAB.TabIndex = 1
        Me.LBL_TAB.Text = "Menu"
        Me.LBL_TAB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SlideBar
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.LBL_TAB)
        Me.Name = "SlideBar"
        Me.Size = New System.Drawing.Size(12, 128)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
