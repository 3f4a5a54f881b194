<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_OpenWeb
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents Img_Customer As System.Windows.Forms.PictureBox
	Friend WithEvents BTN_Cancel As System.Windows.Forms.Button
	Friend WithEvents BTN_OK As System.Windows.Forms.Button
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents Label As System.Windows.Forms.Label
    Friend WithEvents tbx_url As System.Windows.Forms.TextBox
    'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_OpenWeb))
        Me.Img_Customer = New System.Windows.Forms.PictureBox
        Me.BTN_Cancel = New System.Windows.Forms.Button
        Me.BTN_OK = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.tbx_url = New System.Windows.Forms.TextBox
        Me.Label = New System.Windows.Forms.Label
        CType(Me.Img_Customer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Img_Customer
        '
        Me.Img_Customer.AccessibleDescription = Nothing
        Me.Img_Customer.AccessibleName = Nothing
        resources.ApplyResources(Me.Img_Customer, "Img_Customer")
        Me.Img_Customer.BackgroundImage = Nothing
        Me.Img_Customer.Font = Nothing
        Me.Img_Customer.ImageLocation = Nothing
        Me.Img_Customer.Name = "Img_Customer"
        Me.Img_Customer.TabStop = False
        '
        'BTN_Cancel
        '
        Me.BTN_Cancel.AccessibleDescription = Nothing
        Me.BTN_Cancel.AccessibleName = Nothing
        resources.ApplyResources(Me.BTN_Cancel, "BTN_Cancel")
        Me.BTN_Cancel.BackgroundImage = Nothing
        Me.BTN_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTN_Cancel.Font = Nothing
        Me.BTN_Cancel.Name = "BTN_Cancel"
        '
        'BTN_OK
        '
        Me.BTN_OK.AccessibleDescription = Nothing
        Me.BTN_OK.AccessibleName = Nothing
        resources.ApplyResources(Me.BTN_OK, "BTN_OK")
        Me.BTN_OK.BackgroundImage = Nothing
        Me.BTN_OK.Font = Nothing
        Me.BTN_OK.Name = "BTN_OK"
        '
        'Panel2
        '
        Me.Panel2.AccessibleDescription = Nothing
        Me.Panel2.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.BackColor = System.Drawing.Color.LightGray
        Me.Panel2.BackgroundImage = Nothing
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.tbx_url)
        Me.Panel2.Controls.Add(Me.Label)
        Me.Panel2.Font = Nothing
        Me.Panel2.Name = "Panel2"
        '
        'tbx_url
        '
        Me.tbx_url.AccessibleDescription = Nothing
        Me.tbx_url.AccessibleName = Nothing
        resources.ApplyResources(Me.tbx_url, "tbx_url")
        Me.tbx_url.BackgroundImage = Nothing
        Me.tbx_url.Font = Nothing
        Me.tbx_url.Name = "tbx_url"
        '
        'Label
        '
        Me.Label.AccessibleDescription = Nothing
        Me.Label.AccessibleName = Nothing
        resources.ApplyResources(Me.Label, "Label")
        Me.Label.Font = Nothing
        Me.Label.Name = "Label"
        '
        'FRM_OpenWeb
        '
        Me.AcceptButton = Me.BTN_OK
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackgroundImage = Nothing
        Me.CancelButton = Me.BTN_Cancel
        Me.Controls.Add(Me.Img_Customer)
        Me.Controls.Add(Me.BTN_Cancel)
        Me.Controls.Add(Me.BTN_OK)
        Me.Controls.Add(Me.Panel2)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_OpenWeb"
        Me.ShowInTaskbar = False
        CType(Me.Img_Customer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
