<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_otherInfos
    Inherits AMS_Wizard.USR_Wizard

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim CERTIFICATIONLabel As System.Windows.Forms.Label
        Me.cbx_devise = New System.Windows.Forms.ComboBox
        Me.bind_devise = New System.Windows.Forms.BindingSource(Me.components)
        Me.bind_uom = New System.Windows.Forms.BindingSource(Me.components)
        Me.cbx_cond = New System.Windows.Forms.ComboBox
        Me.bind_cond = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbt_vendor = New SPM_Core.CacheTools.Tiers.TextBoxTiers
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtp = New System.Windows.Forms.DateTimePicker
        Me.EP = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btn_certif = New System.Windows.Forms.Button
        Me.tbx_certif = New SPM.CCertifTextBox
        CERTIFICATIONLabel = New System.Windows.Forms.Label
        CType(Me.bind_devise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bind_uom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bind_cond, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CERTIFICATIONLabel
        '
        CERTIFICATIONLabel.AutoSize = True
        CERTIFICATIONLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CERTIFICATIONLabel.Location = New System.Drawing.Point(12, 243)
        CERTIFICATIONLabel.Name = "CERTIFICATIONLabel"
        CERTIFICATIONLabel.Size = New System.Drawing.Size(187, 13)
        CERTIFICATIONLabel.TabIndex = 63
        CERTIFICATIONLabel.Text = "Select the certificate(s) provided with :"
        '
        'cbx_devise
        '
        Me.cbx_devise.DataSource = Me.bind_devise
        Me.cbx_devise.DisplayMember = "libelle"
        Me.cbx_devise.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_devise.FormattingEnabled = True
        Me.cbx_devise.Location = New System.Drawing.Point(15, 87)
        Me.cbx_devise.Name = "cbx_devise"
        Me.cbx_devise.Size = New System.Drawing.Size(121, 21)
        Me.cbx_devise.TabIndex = 1
        Me.cbx_devise.ValueMember = "id"
        '
        'bind_devise
        '
        Me.bind_devise.DataMember = "DEVISES"
        '
        'bind_uom
        '
        Me.bind_uom.DataMember = "UOMS"
        '
        'cbx_cond
        '
        Me.cbx_cond.DataSource = Me.bind_cond
        Me.cbx_cond.DisplayMember = "libelle"
        Me.cbx_cond.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_cond.FormattingEnabled = True
        Me.cbx_cond.Location = New System.Drawing.Point(15, 141)
        Me.cbx_cond.Name = "cbx_cond"
        Me.cbx_cond.Size = New System.Drawing.Size(121, 21)
        Me.cbx_cond.TabIndex = 3
        Me.cbx_cond.ValueMember = "id"
        '
        'bind_cond
        '
        Me.bind_cond.DataMember = "CONDITIONS"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Select price list currency :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 125)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(176, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Select price list material's condition :"
        '
        'tbt_vendor
        '
        Me.tbt_vendor.Location = New System.Drawing.Point(15, 33)
        Me.tbt_vendor.Name = "tbt_vendor"
        Me.tbt_vendor.Size = New System.Drawing.Size(200, 20)
        Me.tbt_vendor.TabIndex = 25
        Me.tbt_vendor.TypeDeTiers = TalvoVia.RSCache.typeCacheTiers.FOURNISSEUR
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(242, 13)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Select the vendor's cage code or vendor's name :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 183)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(152, 13)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "Select price list effective date :"
        '
        'dtp
        '
        Me.dtp.Location = New System.Drawing.Point(15, 199)
        Me.dtp.Name = "dtp"
        Me.dtp.Size = New System.Drawing.Size(200, 20)
        Me.dtp.TabIndex = 28
        '
        'EP
        '
        Me.EP.ContainerControl = Me
        '
        'btn_certif
        '
        Me.btn_certif.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_certif.Location = New System.Drawing.Point(189, 256)
        Me.btn_certif.Name = "btn_certif"
        Me.btn_certif.Size = New System.Drawing.Size(26, 23)
        Me.btn_certif.TabIndex = 65
        Me.btn_certif.Text = "..."
        Me.btn_certif.UseVisualStyleBackColor = True
        '
        'tbx_certif
        '
        Me.tbx_certif.Cursor = System.Windows.Forms.Cursors.Default
        Me.tbx_certif.Location = New System.Drawing.Point(15, 259)
        Me.tbx_certif.Name = "tbx_certif"
        Me.tbx_certif.ReadOnly = True
        Me.tbx_certif.Size = New System.Drawing.Size(168, 20)
        Me.tbx_certif.TabIndex = 64
        '
        'usr_otherInfos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btn_certif)
        Me.Controls.Add(Me.tbx_certif)
        Me.Controls.Add(CERTIFICATIONLabel)
        Me.Controls.Add(Me.dtp)
        Me.Controls.Add(Me.tbt_vendor)
        Me.Controls.Add(Me.cbx_cond)
        Me.Controls.Add(Me.cbx_devise)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "usr_otherInfos"
        Me.Title = "Fill other information"
        CType(Me.bind_devise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bind_uom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bind_cond, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbx_devise As System.Windows.Forms.ComboBox
    Friend WithEvents cbx_cond As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents bind_devise As System.Windows.Forms.BindingSource
    Friend WithEvents bind_uom As System.Windows.Forms.BindingSource
    Friend WithEvents bind_cond As System.Windows.Forms.BindingSource
    Friend WithEvents tbt_vendor As SPM_Core.CacheTools.Tiers.TextBoxTiers
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtp As System.Windows.Forms.DateTimePicker
    Friend WithEvents EP As System.Windows.Forms.ErrorProvider
    Friend WithEvents btn_certif As System.Windows.Forms.Button
    Friend WithEvents tbx_certif As SPM.CCertifTextBox
End Class
