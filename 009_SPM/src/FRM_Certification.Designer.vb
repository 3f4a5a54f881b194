<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_Certification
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
    Friend WithEvents LBL_CODE As System.Windows.Forms.Label
    Friend WithEvents LBL_CATEGORY As System.Windows.Forms.Label
    Friend WithEvents TBX_CODE As System.Windows.Forms.TextBox
    Friend WithEvents CBX_CATEGORY As System.Windows.Forms.ComboBox
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents BTN_OK As System.Windows.Forms.Button
    Friend WithEvents BTN_CANCEL As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_Certification))
        Me.LBL_CODE = New System.Windows.Forms.Label
        Me.LBL_CATEGORY = New System.Windows.Forms.Label
        Me.TBX_CODE = New System.Windows.Forms.TextBox
        Me.CBX_CATEGORY = New System.Windows.Forms.ComboBox
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.BTN_OK = New System.Windows.Forms.Button
        Me.BTN_CANCEL = New System.Windows.Forms.Button
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LBL_CODE
        '
        resources.ApplyResources(Me.LBL_CODE, "LBL_CODE")
        Me.LBL_CODE.Name = "LBL_CODE"
        '
        'LBL_CATEGORY
        '
        resources.ApplyResources(Me.LBL_CATEGORY, "LBL_CATEGORY")
        Me.LBL_CATEGORY.Name = "LBL_CATEGORY"
        '
        'TBX_CODE
        '
        resources.ApplyResources(Me.TBX_CODE, "TBX_CODE")
        Me.TBX_CODE.Name = "TBX_CODE"
        '
        'CBX_CATEGORY
        '
        Me.CBX_CATEGORY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_CATEGORY, "CBX_CATEGORY")
        Me.CBX_CATEGORY.Name = "CBX_CATEGORY"
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        resources.ApplyResources(Me.ErrorProvider, "ErrorProvider")
        '
        'BTN_OK
        '
        resources.ApplyResources(Me.BTN_OK, "BTN_OK")
        Me.BTN_OK.Name = "BTN_OK"
        '
        'BTN_CANCEL
        '
        Me.BTN_CANCEL.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.BTN_CANCEL, "BTN_CANCEL")
        Me.BTN_CANCEL.Name = "BTN_CANCEL"
        '
        'FRM_Certification
        '
        Me.AcceptButton = Me.BTN_OK
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.BTN_CANCEL
        Me.Controls.Add(Me.BTN_OK)
        Me.Controls.Add(Me.CBX_CATEGORY)
        Me.Controls.Add(Me.TBX_CODE)
        Me.Controls.Add(Me.LBL_CODE)
        Me.Controls.Add(Me.LBL_CATEGORY)
        Me.Controls.Add(Me.BTN_CANCEL)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_Certification"
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
