<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_PwdChange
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

    Friend WithEvents LBL_OLDPWD As System.Windows.Forms.Label
    Friend WithEvents TBX_OLDPWD As System.Windows.Forms.TextBox
    Friend WithEvents TBX_NEWPWD As System.Windows.Forms.TextBox
    Friend WithEvents LBL_NEWPWD As System.Windows.Forms.Label
    Friend WithEvents TBX_CONFIRMPWD As System.Windows.Forms.TextBox
    Friend WithEvents LBL_CONFIRMPWD As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_PwdChange))
        Me.LBL_OLDPWD = New System.Windows.Forms.Label
        Me.TBX_OLDPWD = New System.Windows.Forms.TextBox
        Me.TBX_NEWPWD = New System.Windows.Forms.TextBox
        Me.LBL_NEWPWD = New System.Windows.Forms.Label
        Me.TBX_CONFIRMPWD = New System.Windows.Forms.TextBox
        Me.LBL_CONFIRMPWD = New System.Windows.Forms.Label
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LBL_OLDPWD
        '
        resources.ApplyResources(Me.LBL_OLDPWD, "LBL_OLDPWD")
        Me.LBL_OLDPWD.Name = "LBL_OLDPWD"
        '
        'TBX_OLDPWD
        '
        resources.ApplyResources(Me.TBX_OLDPWD, "TBX_OLDPWD")
        Me.TBX_OLDPWD.Name = "TBX_OLDPWD"
        '
        'TBX_NEWPWD
        '
        resources.ApplyResources(Me.TBX_NEWPWD, "TBX_NEWPWD")
        Me.TBX_NEWPWD.Name = "TBX_NEWPWD"
        '
        'LBL_NEWPWD
        '
        resources.ApplyResources(Me.LBL_NEWPWD, "LBL_NEWPWD")
        Me.LBL_NEWPWD.Name = "LBL_NEWPWD"
        '
        'TBX_CONFIRMPWD
        '
        resources.ApplyResources(Me.TBX_CONFIRMPWD, "TBX_CONFIRMPWD")
        Me.TBX_CONFIRMPWD.Name = "TBX_CONFIRMPWD"
        '
        'LBL_CONFIRMPWD
        '
        resources.ApplyResources(Me.LBL_CONFIRMPWD, "LBL_CONFIRMPWD")
        Me.LBL_CONFIRMPWD.Name = "LBL_CONFIRMPWD"
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        resources.ApplyResources(Me.ErrorProvider, "ErrorProvider")
        '
        'FRM_PwdChange
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TBX_CONFIRMPWD)
        Me.Controls.Add(Me.LBL_CONFIRMPWD)
        Me.Controls.Add(Me.TBX_NEWPWD)
        Me.Controls.Add(Me.LBL_NEWPWD)
        Me.Controls.Add(Me.TBX_OLDPWD)
        Me.Controls.Add(Me.LBL_OLDPWD)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_PwdChange"
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
