<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_Comments
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents LBL_TITLE As System.Windows.Forms.Label
    Friend WithEvents TBX_TITLE As System.Windows.Forms.TextBox
    Friend WithEvents TBX_COMMENT As System.Windows.Forms.TextBox
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_Comments))
        Me.LBL_TITLE = New System.Windows.Forms.Label
        Me.TBX_TITLE = New System.Windows.Forms.TextBox
        Me.TBX_COMMENT = New System.Windows.Forms.TextBox
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LBL_TITLE
        '
        resources.ApplyResources(Me.LBL_TITLE, "LBL_TITLE")
        Me.LBL_TITLE.Name = "LBL_TITLE"
        '
        'TBX_TITLE
        '
        resources.ApplyResources(Me.TBX_TITLE, "TBX_TITLE")
        Me.TBX_TITLE.Name = "TBX_TITLE"
        '
        'TBX_COMMENT
        '
        resources.ApplyResources(Me.TBX_COMMENT, "TBX_COMMENT")
        Me.TBX_COMMENT.Name = "TBX_COMMENT"
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        resources.ApplyResources(Me.ErrorProvider, "ErrorProvider")
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'FRM_Comments
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TBX_COMMENT)
        Me.Controls.Add(Me.TBX_TITLE)
        Me.Controls.Add(Me.LBL_TITLE)
        Me.Name = "FRM_Comments"
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
