<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class USR_DeliveryAddress
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Dim FNOMSITELabel As System.Windows.Forms.Label
        Dim FADRESSE1Label As System.Windows.Forms.Label
        Dim FZCLabel As System.Windows.Forms.Label
        Dim FVILLELabel As System.Windows.Forms.Label
        Dim FETATLabel As System.Windows.Forms.Label
        Dim FIDPAYSLabel As System.Windows.Forms.Label
        Dim FTELLabel As System.Windows.Forms.Label
        Dim FFAXLabel As System.Windows.Forms.Label
        Dim FMAILLabel As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(USR_DeliveryAddress))
        Me.btn_Outlet = New System.Windows.Forms.Button
        Me.FNOMSITETextBox = New System.Windows.Forms.TextBox
        Me.Bind_Address = New System.Windows.Forms.BindingSource(Me.components)
        Me.FADRESSE1TextBox = New System.Windows.Forms.TextBox
        Me.FADRESSE2TextBox = New System.Windows.Forms.TextBox
        Me.FADRESSE3TextBox = New System.Windows.Forms.TextBox
        Me.FZCTextBox = New System.Windows.Forms.TextBox
        Me.FVILLETextBox = New System.Windows.Forms.TextBox
        Me.FETATTextBox = New System.Windows.Forms.TextBox
        Me.FIDPAYSTextBox = New System.Windows.Forms.TextBox
        Me.FTELTextBox = New System.Windows.Forms.TextBox
        Me.FFAXTextBox = New System.Windows.Forms.TextBox
        Me.FMAILTextBox = New System.Windows.Forms.TextBox
        FNOMSITELabel = New System.Windows.Forms.Label
        FADRESSE1Label = New System.Windows.Forms.Label
        FZCLabel = New System.Windows.Forms.Label
        FVILLELabel = New System.Windows.Forms.Label
        FETATLabel = New System.Windows.Forms.Label
        FIDPAYSLabel = New System.Windows.Forms.Label
        FTELLabel = New System.Windows.Forms.Label
        FFAXLabel = New System.Windows.Forms.Label
        FMAILLabel = New System.Windows.Forms.Label
        CType(Me.Bind_Address, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FNOMSITELabel
        '
        resources.ApplyResources(FNOMSITELabel, "FNOMSITELabel")
        FNOMSITELabel.Name = "FNOMSITELabel"
        '
        'FADRESSE1Label
        '
        resources.ApplyResources(FADRESSE1Label, "FADRESSE1Label")
        FADRESSE1Label.Name = "FADRESSE1Label"
        '
        'FZCLabel
        '
        resources.ApplyResources(FZCLabel, "FZCLabel")
        FZCLabel.Name = "FZCLabel"
        '
        'FVILLELabel
        '
        resources.ApplyResources(FVILLELabel, "FVILLELabel")
        FVILLELabel.Name = "FVILLELabel"
        '
        'FETATLabel
        '
        resources.ApplyResources(FETATLabel, "FETATLabel")
        FETATLabel.Name = "FETATLabel"
        '
        'FIDPAYSLabel
        '
        resources.ApplyResources(FIDPAYSLabel, "FIDPAYSLabel")
        FIDPAYSLabel.Name = "FIDPAYSLabel"
        '
        'FTELLabel
        '
        resources.ApplyResources(FTELLabel, "FTELLabel")
        FTELLabel.Name = "FTELLabel"
        '
        'FFAXLabel
        '
        resources.ApplyResources(FFAXLabel, "FFAXLabel")
        FFAXLabel.Name = "FFAXLabel"
        '
        'FMAILLabel
        '
        resources.ApplyResources(FMAILLabel, "FMAILLabel")
        FMAILLabel.Name = "FMAILLabel"
        '
        'btn_Outlet
        '
        resources.ApplyResources(Me.btn_Outlet, "btn_Outlet")
        Me.btn_Outlet.Name = "btn_Outlet"
        Me.btn_Outlet.UseVisualStyleBackColor = True
        '
        'FNOMSITETextBox
        '
        Me.FNOMSITETextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Address, "NOMSITE", True))
        resources.ApplyResources(Me.FNOMSITETextBox, "FNOMSITETextBox")
        Me.FNOMSITETextBox.Name = "FNOMSITETextBox"
        Me.FNOMSITETextBox.ReadOnly = True
        '
        'Bind_Address
        '
        Me.Bind_Address.DataMember = "TBL_InfoLivraison"
        '
        'FADRESSE1TextBox
        '
        Me.FADRESSE1TextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Address, "ADRESSE1", True))
        resources.ApplyResources(Me.FADRESSE1TextBox, "FADRESSE1TextBox")
        Me.FADRESSE1TextBox.Name = "FADRESSE1TextBox"
        Me.FADRESSE1TextBox.ReadOnly = True
        '
        'FADRESSE2TextBox
        '
        Me.FADRESSE2TextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Address, "ADRESSE2", True))
        resources.ApplyResources(Me.FADRESSE2TextBox, "FADRESSE2TextBox")
        Me.FADRESSE2TextBox.Name = "FADRESSE2TextBox"
        Me.FADRESSE2TextBox.ReadOnly = True
        '
        'FADRESSE3TextBox
        '
        Me.FADRESSE3TextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Address, "ADRESSE3", True))
        resources.ApplyResources(Me.FADRESSE3TextBox, "FADRESSE3TextBox")
        Me.FADRESSE3TextBox.Name = "FADRESSE3TextBox"
        Me.FADRESSE3TextBox.ReadOnly = True
        '
        'FZCTextBox
        '
        Me.FZCTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Address, "ZC", True))
        resources.ApplyResources(Me.FZCTextBox, "FZCTextBox")
        Me.FZCTextBox.Name = "FZCTextBox"
        Me.FZCTextBox.ReadOnly = True
        '
        'FVILLETextBox
        '
        Me.FVILLETextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Address, "VILLE", True))
        resources.ApplyResources(Me.FVILLETextBox, "FVILLETextBox")
        Me.FVILLETextBox.Name = "FVILLETextBox"
        Me.FVILLETextBox.ReadOnly = True
        '
        'FETATTextBox
        '
        Me.FETATTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Address, "ETAT", True))
        resources.ApplyResources(Me.FETATTextBox, "FETATTextBox")
        Me.FETATTextBox.Name = "FETATTextBox"
        Me.FETATTextBox.ReadOnly = True
        '
        'FIDPAYSTextBox
        '
        Me.FIDPAYSTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Address, "pays", True))
        resources.ApplyResources(Me.FIDPAYSTextBox, "FIDPAYSTextBox")
        Me.FIDPAYSTextBox.Name = "FIDPAYSTextBox"
        Me.FIDPAYSTextBox.ReadOnly = True
        '
        'FTELTextBox
        '
        Me.FTELTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Address, "TEL", True))
        resources.ApplyResources(Me.FTELTextBox, "FTELTextBox")
        Me.FTELTextBox.Name = "FTELTextBox"
        Me.FTELTextBox.ReadOnly = True
        '
        'FFAXTextBox
        '
        Me.FFAXTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Address, "FAX", True))
        resources.ApplyResources(Me.FFAXTextBox, "FFAXTextBox")
        Me.FFAXTextBox.Name = "FFAXTextBox"
        Me.FFAXTextBox.ReadOnly = True
        '
        'FMAILTextBox
        '
        Me.FMAILTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Address, "MAIL", True))
        resources.ApplyResources(Me.FMAILTextBox, "FMAILTextBox")
        Me.FMAILTextBox.Name = "FMAILTextBox"
        Me.FMAILTextBox.ReadOnly = True
        '
        'USR_DeliveryAddress
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(FTELLabel)
        Me.Controls.Add(FFAXLabel)
        Me.Controls.Add(FMAILLabel)
        Me.Controls.Add(Me.btn_Outlet)
        Me.Controls.Add(Me.FNOMSITETextBox)
        Me.Controls.Add(FNOMSITELabel)
        Me.Controls.Add(FADRESSE1Label)
        Me.Controls.Add(Me.FADRESSE1TextBox)
        Me.Controls.Add(Me.FADRESSE2TextBox)
        Me.Controls.Add(Me.FADRESSE3TextBox)
        Me.Controls.Add(FZCLabel)
        Me.Controls.Add(Me.FZCTextBox)
        Me.Controls.Add(FVILLELabel)
        Me.Controls.Add(Me.FVILLETextBox)
        Me.Controls.Add(FETATLabel)
        Me.Controls.Add(Me.FETATTextBox)
        Me.Controls.Add(FIDPAYSLabel)
        Me.Controls.Add(Me.FIDPAYSTextBox)
        Me.Controls.Add(Me.FTELTextBox)
        Me.Controls.Add(Me.FFAXTextBox)
        Me.Controls.Add(Me.FMAILTextBox)
        Me.Name = "USR_DeliveryAddress"
        CType(Me.Bind_Address, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_Outlet As System.Windows.Forms.Button
    Friend WithEvents FNOMSITETextBox As System.Windows.Forms.TextBox
    Friend WithEvents FADRESSE1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents FADRESSE2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents FADRESSE3TextBox As System.Windows.Forms.TextBox
    Friend WithEvents FZCTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FVILLETextBox As System.Windows.Forms.TextBox
    Friend WithEvents FETATTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FIDPAYSTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FTELTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FFAXTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FMAILTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Bind_Address As System.Windows.Forms.BindingSource

End Class
