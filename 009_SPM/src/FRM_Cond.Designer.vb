Partial Class FRM_Cond
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    Friend WithEvents TBX_Condition As System.Windows.Forms.TextBox
    Friend WithEvents TBX_ILSPARTSBASE As System.Windows.Forms.TextBox
    Friend WithEvents BTN_OK As System.Windows.Forms.Button
    Friend WithEvents BTN_CANCEL As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_Cond))
        Me.TBX_Condition = New System.Windows.Forms.TextBox
        Me.TBX_ILSPARTSBASE = New System.Windows.Forms.TextBox
        Me.BTN_OK = New System.Windows.Forms.Button
        Me.BTN_CANCEL = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'TBX_Condition
        '
        resources.ApplyResources(Me.TBX_Condition, "TBX_Condition")
        Me.TBX_Condition.Name = "TBX_Condition"
        '
        'TBX_ILSPARTSBASE
        '
        resources.ApplyResources(Me.TBX_ILSPARTSBASE, "TBX_ILSPARTSBASE")
        Me.TBX_ILSPARTSBASE.Name = "TBX_ILSPARTSBASE"
        '
        'BTN_OK
        '
        Me.BTN_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.BTN_OK, "BTN_OK")
        Me.BTN_OK.Name = "BTN_OK"
        '
        'BTN_CANCEL
        '
        Me.BTN_CANCEL.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.BTN_CANCEL, "BTN_CANCEL")
        Me.BTN_CANCEL.Name = "BTN_CANCEL"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'FRM_Cond
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BTN_CANCEL)
        Me.Controls.Add(Me.BTN_OK)
        Me.Controls.Add(Me.TBX_ILSPARTSBASE)
        Me.Controls.Add(Me.TBX_Condition)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_Cond"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
