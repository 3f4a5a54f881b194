<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class USR_InvoiceAddress
	Inherits System.Windows.Forms.UserControl

	'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Requise par le Concepteur Windows Form
	Private components As System.ComponentModel.IContainer

	'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
	'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
	'Ne la modifiez pas à l'aide de l'éditeur de code.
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(USR_InvoiceAddress))
		Me.lbl_1 = New System.Windows.Forms.Label
		Me.lbl_2 = New System.Windows.Forms.Label
		Me.FADRESSE1TextBox = New System.Windows.Forms.TextBox
		Me.Bind_Address = New System.Windows.Forms.BindingSource(Me.components)
		Me.FADRESSE2TextBox = New System.Windows.Forms.TextBox
		Me.FADRESSE3TextBox = New System.Windows.Forms.TextBox
		Me.FZCTextBox = New System.Windows.Forms.TextBox
		Me.FVILLETextBox = New System.Windows.Forms.TextBox
		Me.FETATTextBox = New System.Windows.Forms.TextBox
		Me.FIDPAYSTextBox = New System.Windows.Forms.TextBox
		Me.FTELTextBox = New System.Windows.Forms.TextBox
		Me.FFAXTextBox = New System.Windows.Forms.TextBox
		Me.FMAILTextBox = New System.Windows.Forms.TextBox
		Me.FNOMSITETextBox = New System.Windows.Forms.TextBox
		Me.Bind_DelaisPayement = New System.Windows.Forms.BindingSource(Me.components)
		Me.CBX_Delais = New System.Windows.Forms.ComboBox
		Me.cbx_Mode = New System.Windows.Forms.ComboBox
		Me.Bind_ModePayement = New System.Windows.Forms.BindingSource(Me.components)
		Me.btn_Outlet = New System.Windows.Forms.Button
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
		CType(Me.Bind_DelaisPayement, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Bind_ModePayement, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'FNOMSITELabel
		'
		FNOMSITELabel.AccessibleDescription = Nothing
		FNOMSITELabel.AccessibleName = Nothing
		resources.ApplyResources(FNOMSITELabel, "FNOMSITELabel")
		FNOMSITELabel.Font = Nothing
		FNOMSITELabel.Name = "FNOMSITELabel"
		'
		'FADRESSE1Label
		'
		FADRESSE1Label.AccessibleDescription = Nothing
		FADRESSE1Label.AccessibleName = Nothing
		resources.ApplyResources(FADRESSE1Label, "FADRESSE1Label")
		FADRESSE1Label.Font = Nothing
		FADRESSE1Label.Name = "FADRESSE1Label"
		'
		'FZCLabel
		'
		FZCLabel.AccessibleDescription = Nothing
		FZCLabel.AccessibleName = Nothing
		resources.ApplyResources(FZCLabel, "FZCLabel")
		FZCLabel.Font = Nothing
		FZCLabel.Name = "FZCLabel"
		'
		'FVILLELabel
		'
		FVILLELabel.AccessibleDescription = Nothing
		FVILLELabel.AccessibleName = Nothing
		resources.ApplyResources(FVILLELabel, "FVILLELabel")
		FVILLELabel.Font = Nothing
		FVILLELabel.Name = "FVILLELabel"
		'
		'FETATLabel
		'
		FETATLabel.AccessibleDescription = Nothing
		FETATLabel.AccessibleName = Nothing
		resources.ApplyResources(FETATLabel, "FETATLabel")
		FETATLabel.Font = Nothing
		FETATLabel.Name = "FETATLabel"
		'
		'FIDPAYSLabel
		'
		FIDPAYSLabel.AccessibleDescription = Nothing
		FIDPAYSLabel.AccessibleName = Nothing
		resources.ApplyResources(FIDPAYSLabel, "FIDPAYSLabel")
		FIDPAYSLabel.Font = Nothing
		FIDPAYSLabel.Name = "FIDPAYSLabel"
		'
		'FTELLabel
		'
		FTELLabel.AccessibleDescription = Nothing
		FTELLabel.AccessibleName = Nothing
		resources.ApplyResources(FTELLabel, "FTELLabel")
		FTELLabel.Font = Nothing
		FTELLabel.Name = "FTELLabel"
		'
		'FFAXLabel
		'
		FFAXLabel.AccessibleDescription = Nothing
		FFAXLabel.AccessibleName = Nothing
		resources.ApplyResources(FFAXLabel, "FFAXLabel")
		FFAXLabel.Font = Nothing
		FFAXLabel.Name = "FFAXLabel"
		'
		'FMAILLabel
		'
		FMAILLabel.AccessibleDescription = Nothing
		FMAILLabel.AccessibleName = Nothing
		resources.ApplyResources(FMAILLabel, "FMAILLabel")
		FMAILLabel.Font = Nothing
		FMAILLabel.Name = "FMAILLabel"
		'
		'lbl_1
		'
		Me.lbl_1.AccessibleDescription = Nothing
		Me.lbl_1.AccessibleName = Nothing
		resources.ApplyResources(Me.lbl_1, "lbl_1")
		Me.lbl_1.Font = Nothing
		Me.lbl_1.Name = "lbl_1"
		'
		'lbl_2
		'
		Me.lbl_2.AccessibleDescription = Nothing
		Me.lbl_2.AccessibleName = Nothing
		resources.ApplyResources(Me.lbl_2, "lbl_2")
		Me.lbl_2.Font = Nothing
		Me.lbl_2.Name = "lbl_2"
		'
		'FADRESSE1TextBox
		'
		Me.FADRESSE1TextBox.AccessibleDescription = Nothing
		Me.FADRESSE1TextBox.AccessibleName = Nothing
		resources.ApplyResources(Me.FADRESSE1TextBox, "FADRESSE1TextBox")
		Me.FADRESSE1TextBox.BackgroundImage = Nothing
		Me.FADRESSE1TextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Address, "ADRESSE1", True))
		Me.FADRESSE1TextBox.Font = Nothing
		Me.FADRESSE1TextBox.Name = "FADRESSE1TextBox"
		Me.FADRESSE1TextBox.ReadOnly = True
		'
		'Bind_Address
		'
		Me.Bind_Address.DataMember = "TBL_InfoFacturation"
		'
		'FADRESSE2TextBox
		'
		Me.FADRESSE2TextBox.AccessibleDescription = Nothing
		Me.FADRESSE2TextBox.AccessibleName = Nothing
		resources.ApplyResources(Me.FADRESSE2TextBox, "FADRESSE2TextBox")
		Me.FADRESSE2TextBox.BackgroundImage = Nothing
		Me.FADRESSE2TextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Address, "ADRESSE2", True))
		Me.FADRESSE2TextBox.Font = Nothing
		Me.FADRESSE2TextBox.Name = "FADRESSE2TextBox"
		Me.FADRESSE2TextBox.ReadOnly = True
		'
		'FADRESSE3TextBox
		'
		Me.FADRESSE3TextBox.AccessibleDescription = Nothing
		Me.FADRESSE3TextBox.AccessibleName = Nothing
		resources.ApplyResources(Me.FADRESSE3TextBox, "FADRESSE3TextBox")
		Me.FADRESSE3TextBox.BackgroundImage = Nothing
		Me.FADRESSE3TextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Address, "ADRESSE3", True))
		Me.FADRESSE3TextBox.Font = Nothing
		Me.FADRESSE3TextBox.Name = "FADRESSE3TextBox"
		Me.FADRESSE3TextBox.ReadOnly = True
		'
		'FZCTextBox
		'
		Me.FZCTextBox.AccessibleDescription = Nothing
		Me.FZCTextBox.AccessibleName = Nothing
		resources.ApplyResources(Me.FZCTextBox, "FZCTextBox")
		Me.FZCTextBox.BackgroundImage = Nothing
		Me.FZCTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Address, "ZC", True))
		Me.FZCTextBox.Font = Nothing
		Me.FZCTextBox.Name = "FZCTextBox"
		Me.FZCTextBox.ReadOnly = True
		'
		'FVILLETextBox
		'
		Me.FVILLETextBox.AccessibleDescription = Nothing
		Me.FVILLETextBox.AccessibleName = Nothing
		resources.ApplyResources(Me.FVILLETextBox, "FVILLETextBox")
		Me.FVILLETextBox.BackgroundImage = Nothing
		Me.FVILLETextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Address, "VILLE", True))
		Me.FVILLETextBox.Font = Nothing
		Me.FVILLETextBox.Name = "FVILLETextBox"
		Me.FVILLETextBox.ReadOnly = True
		'
		'FETATTextBox
		'
		Me.FETATTextBox.AccessibleDescription = Nothing
		Me.FETATTextBox.AccessibleName = Nothing
		resources.ApplyResources(Me.FETATTextBox, "FETATTextBox")
		Me.FETATTextBox.BackgroundImage = Nothing
		Me.FETATTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Address, "ETAT", True))
		Me.FETATTextBox.Font = Nothing
		Me.FETATTextBox.Name = "FETATTextBox"
		Me.FETATTextBox.ReadOnly = True
		'
		'FIDPAYSTextBox
		'
		Me.FIDPAYSTextBox.AccessibleDescription = Nothing
		Me.FIDPAYSTextBox.AccessibleName = Nothing
		resources.ApplyResources(Me.FIDPAYSTextBox, "FIDPAYSTextBox")
		Me.FIDPAYSTextBox.BackgroundImage = Nothing
		Me.FIDPAYSTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Address, "pays", True))
		Me.FIDPAYSTextBox.Font = Nothing
		Me.FIDPAYSTextBox.Name = "FIDPAYSTextBox"
		Me.FIDPAYSTextBox.ReadOnly = True
		'
		'FTELTextBox
		'
		Me.FTELTextBox.AccessibleDescription = Nothing
		Me.FTELTextBox.AccessibleName = Nothing
		resources.ApplyResources(Me.FTELTextBox, "FTELTextBox")
		Me.FTELTextBox.BackgroundImage = Nothing
		Me.FTELTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Address, "TEL", True))
		Me.FTELTextBox.Font = Nothing
		Me.FTELTextBox.Name = "FTELTextBox"
		Me.FTELTextBox.ReadOnly = True
		'
		'FFAXTextBox
		'
		Me.FFAXTextBox.AccessibleDescription = Nothing
		Me.FFAXTextBox.AccessibleName = Nothing
		resources.ApplyResources(Me.FFAXTextBox, "FFAXTextBox")
		Me.FFAXTextBox.BackgroundImage = Nothing
		Me.FFAXTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Address, "FAX", True))
		Me.FFAXTextBox.Font = Nothing
		Me.FFAXTextBox.Name = "FFAXTextBox"
		Me.FFAXTextBox.ReadOnly = True
		'
		'FMAILTextBox
		'
		Me.FMAILTextBox.AccessibleDescription = Nothing
		Me.FMAILTextBox.AccessibleName = Nothing
		resources.ApplyResources(Me.FMAILTextBox, "FMAILTextBox")
		Me.FMAILTextBox.BackgroundImage = Nothing
		Me.FMAILTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Address, "MAIL", True))
		Me.FMAILTextBox.Font = Nothing
		Me.FMAILTextBox.Name = "FMAILTextBox"
		Me.FMAILTextBox.ReadOnly = True
		'
		'FNOMSITETextBox
		'
		Me.FNOMSITETextBox.AccessibleDescription = Nothing
		Me.FNOMSITETextBox.AccessibleName = Nothing
		resources.ApplyResources(Me.FNOMSITETextBox, "FNOMSITETextBox")
		Me.FNOMSITETextBox.BackgroundImage = Nothing
		Me.FNOMSITETextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Address, "NOMSITE", True))
		Me.FNOMSITETextBox.Font = Nothing
		Me.FNOMSITETextBox.Name = "FNOMSITETextBox"
		Me.FNOMSITETextBox.ReadOnly = True
		'
		'Bind_DelaisPayement
		'
		Me.Bind_DelaisPayement.DataMember = "DelaisPayements"
		'
		'CBX_Delais
		'
		Me.CBX_Delais.AccessibleDescription = Nothing
		Me.CBX_Delais.AccessibleName = Nothing
		resources.ApplyResources(Me.CBX_Delais, "CBX_Delais")
		Me.CBX_Delais.BackgroundImage = Nothing
		Me.CBX_Delais.DataSource = Me.Bind_DelaisPayement
		Me.CBX_Delais.DisplayMember = "libelle"
		Me.CBX_Delais.Font = Nothing
		Me.CBX_Delais.FormattingEnabled = True
		Me.CBX_Delais.Name = "CBX_Delais"
		Me.CBX_Delais.ValueMember = "id"
		'
		'cbx_Mode
		'
		Me.cbx_Mode.AccessibleDescription = Nothing
		Me.cbx_Mode.AccessibleName = Nothing
		resources.ApplyResources(Me.cbx_Mode, "cbx_Mode")
		Me.cbx_Mode.BackgroundImage = Nothing
		Me.cbx_Mode.DataSource = Me.Bind_ModePayement
		Me.cbx_Mode.DisplayMember = "libelle"
		Me.cbx_Mode.Font = Nothing
		Me.cbx_Mode.FormattingEnabled = True
		Me.cbx_Mode.Name = "cbx_Mode"
		Me.cbx_Mode.ValueMember = "id"
		'
		'Bind_ModePayement
		'
		Me.Bind_ModePayement.DataMember = "ModePayements"
		'
		'btn_Outlet
		'
		Me.btn_Outlet.AccessibleDescription = Nothing
		Me.btn_Outlet.AccessibleName = Nothing
		resources.ApplyResources(Me.btn_Outlet, "btn_Outlet")
		Me.btn_Outlet.BackgroundImage = Nothing
		Me.btn_Outlet.Font = Nothing
		Me.btn_Outlet.Name = "btn_Outlet"
		Me.btn_Outlet.UseVisualStyleBackColor = True
		'
		'USR_InvoiceAddress
		'
		Me.AccessibleDescription = Nothing
		Me.AccessibleName = Nothing
		resources.ApplyResources(Me, "$this")
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackgroundImage = Nothing
		Me.Controls.Add(Me.cbx_Mode)
		Me.Controls.Add(Me.lbl_2)
		Me.Controls.Add(Me.btn_Outlet)
		Me.Controls.Add(Me.lbl_1)
		Me.Controls.Add(Me.CBX_Delais)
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
		Me.Controls.Add(FTELLabel)
		Me.Controls.Add(Me.FTELTextBox)
		Me.Controls.Add(FFAXLabel)
		Me.Controls.Add(Me.FFAXTextBox)
		Me.Controls.Add(FMAILLabel)
		Me.Controls.Add(Me.FMAILTextBox)
		Me.Font = Nothing
		Me.Name = "USR_InvoiceAddress"
		CType(Me.Bind_Address, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Bind_DelaisPayement, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Bind_ModePayement, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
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
    Friend WithEvents FNOMSITETextBox As System.Windows.Forms.TextBox
    Friend WithEvents Bind_Address As System.Windows.Forms.BindingSource
    Friend WithEvents Bind_DelaisPayement As System.Windows.Forms.BindingSource
    Friend WithEvents CBX_Delais As System.Windows.Forms.ComboBox
    Friend WithEvents cbx_Mode As System.Windows.Forms.ComboBox
    Friend WithEvents Bind_ModePayement As System.Windows.Forms.BindingSource
    Friend WithEvents btn_Outlet As System.Windows.Forms.Button
    Friend WithEvents lbl_1 As System.Windows.Forms.Label
    Friend WithEvents lbl_2 As System.Windows.Forms.Label

End Class
