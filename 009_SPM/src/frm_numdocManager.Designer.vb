<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_numdocManager
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_numdocManager))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbx_document = New System.Windows.Forms.ComboBox()
        Me.Bind_Document = New System.Windows.Forms.BindingSource(Me.components)
        Me.cbx_outlet = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Bind_outlet = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbx_racine = New System.Windows.Forms.TextBox()
        Me.Bind_formatTypeCompteur_1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.grid_format = New System.Windows.Forms.DataGridView()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbx_outletSpecific = New System.Windows.Forms.TextBox()
        Me.tbx_digits = New System.Windows.Forms.TextBox()
        Me.Bind_formatTypeCompteur_2 = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbx_currentValue = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbx_preview = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.err = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.chk_manual = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btn_add = New System.Windows.Forms.Button()
        Me.btn_remove = New System.Windows.Forms.Button()
        Me.btn_quit = New System.Windows.Forms.Button()
        Me.btn_save = New System.Windows.Forms.Button()
        CType(Me.Bind_Document, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_outlet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_formatTypeCompteur_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_format, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_formatTypeCompteur_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.err, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Document type"
        '
        'cbx_document
        '
        Me.cbx_document.DataSource = Me.Bind_Document
        Me.cbx_document.DisplayMember = "libelle"
        Me.cbx_document.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_document.FormattingEnabled = True
        Me.cbx_document.Location = New System.Drawing.Point(97, 12)
        Me.cbx_document.Name = "cbx_document"
        Me.cbx_document.Size = New System.Drawing.Size(235, 21)
        Me.cbx_document.TabIndex = 1
        Me.cbx_document.ValueMember = "idsoustypedoc"
        '
        'Bind_Document
        '
        Me.Bind_Document.DataMember = "TBL_SOUSTYPEDOC"
        '
        'cbx_outlet
        '
        Me.cbx_outlet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_outlet.FormattingEnabled = True
        Me.cbx_outlet.Location = New System.Drawing.Point(97, 39)
        Me.cbx_outlet.Name = "cbx_outlet"
        Me.cbx_outlet.Size = New System.Drawing.Size(235, 21)
        Me.cbx_outlet.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Outlet"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(349, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Root"
        '
        'tbx_racine
        '
        Me.tbx_racine.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Document, "racine", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.tbx_racine.Location = New System.Drawing.Point(385, 12)
        Me.tbx_racine.Name = "tbx_racine"
        Me.tbx_racine.Size = New System.Drawing.Size(100, 20)
        Me.tbx_racine.TabIndex = 5
        '
        'Bind_formatTypeCompteur_1
        '
        Me.Bind_formatTypeCompteur_1.DataMember = "TBL_FORMATTYPECOMPTEUR"
        '
        'grid_format
        '
        Me.grid_format.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_format.Location = New System.Drawing.Point(15, 106)
        Me.grid_format.Name = "grid_format"
        Me.grid_format.Size = New System.Drawing.Size(470, 111)
        Me.grid_format.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Format"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 287)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Format root"
        '
        'tbx_outletSpecific
        '
        Me.tbx_outletSpecific.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_formatTypeCompteur_1, "VALEUR", True))
        Me.tbx_outletSpecific.Location = New System.Drawing.Point(112, 284)
        Me.tbx_outletSpecific.Name = "tbx_outletSpecific"
        Me.tbx_outletSpecific.Size = New System.Drawing.Size(100, 20)
        Me.tbx_outletSpecific.TabIndex = 9
        '
        'tbx_digits
        '
        Me.tbx_digits.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_formatTypeCompteur_2, "NBDIGIT", True))
        Me.tbx_digits.Location = New System.Drawing.Point(112, 310)
        Me.tbx_digits.Name = "tbx_digits"
        Me.tbx_digits.Size = New System.Drawing.Size(100, 20)
        Me.tbx_digits.TabIndex = 11
        '
        'Bind_formatTypeCompteur_2
        '
        Me.Bind_formatTypeCompteur_2.DataMember = "TBL_FORMATTYPECOMPTEUR"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 313)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Digits"
        '
        'tbx_currentValue
        '
        Me.tbx_currentValue.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_formatTypeCompteur_2, "VALEUR", True))
        Me.tbx_currentValue.Location = New System.Drawing.Point(112, 336)
        Me.tbx_currentValue.Name = "tbx_currentValue"
        Me.tbx_currentValue.Size = New System.Drawing.Size(100, 20)
        Me.tbx_currentValue.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 339)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Current value"
        '
        'tbx_preview
        '
        Me.tbx_preview.Location = New System.Drawing.Point(112, 385)
        Me.tbx_preview.Name = "tbx_preview"
        Me.tbx_preview.ReadOnly = True
        Me.tbx_preview.Size = New System.Drawing.Size(169, 20)
        Me.tbx_preview.TabIndex = 14
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 388)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Preview"
        '
        'err
        '
        Me.err.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.err.ContainerControl = Me
        '
        'chk_manual
        '
        Me.chk_manual.AutoSize = True
        Me.chk_manual.Location = New System.Drawing.Point(112, 362)
        Me.chk_manual.Name = "chk_manual"
        Me.chk_manual.Size = New System.Drawing.Size(15, 14)
        Me.chk_manual.TabIndex = 16
        Me.chk_manual.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 362)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(71, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Manual mode"
        '
        'btn_add
        '
        Me.btn_add.Location = New System.Drawing.Point(15, 223)
        Me.btn_add.Name = "btn_add"
        Me.btn_add.Size = New System.Drawing.Size(91, 23)
        Me.btn_add.TabIndex = 18
        Me.btn_add.Text = "Add format"
        Me.btn_add.UseVisualStyleBackColor = True
        '
        'btn_remove
        '
        Me.btn_remove.Location = New System.Drawing.Point(112, 223)
        Me.btn_remove.Name = "btn_remove"
        Me.btn_remove.Size = New System.Drawing.Size(91, 23)
        Me.btn_remove.TabIndex = 19
        Me.btn_remove.Text = "Remove format"
        Me.btn_remove.UseVisualStyleBackColor = True
        '
        'btn_quit
        '
        Me.btn_quit.Location = New System.Drawing.Point(410, 413)
        Me.btn_quit.Name = "btn_quit"
        Me.btn_quit.Size = New System.Drawing.Size(75, 23)
        Me.btn_quit.TabIndex = 20
        Me.btn_quit.Text = "Cancel"
        Me.btn_quit.UseVisualStyleBackColor = True
        '
        'btn_save
        '
        Me.btn_save.Location = New System.Drawing.Point(329, 413)
        Me.btn_save.Name = "btn_save"
        Me.btn_save.Size = New System.Drawing.Size(75, 23)
        Me.btn_save.TabIndex = 21
        Me.btn_save.Text = "OK"
        Me.btn_save.UseVisualStyleBackColor = True
        '
        'frm_numdocManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(497, 448)
        Me.Controls.Add(Me.btn_save)
        Me.Controls.Add(Me.btn_quit)
        Me.Controls.Add(Me.btn_remove)
        Me.Controls.Add(Me.btn_add)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.chk_manual)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.tbx_preview)
        Me.Controls.Add(Me.tbx_currentValue)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.tbx_digits)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tbx_outletSpecific)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.grid_format)
        Me.Controls.Add(Me.tbx_racine)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cbx_outlet)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cbx_document)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(513, 484)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(513, 484)
        Me.Name = "frm_numdocManager"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Document number manager"
        CType(Me.Bind_Document, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_outlet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_formatTypeCompteur_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_format, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_formatTypeCompteur_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.err, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbx_document As System.Windows.Forms.ComboBox
    Friend WithEvents cbx_outlet As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Bind_Document As System.Windows.Forms.BindingSource
    Friend WithEvents Bind_outlet As System.Windows.Forms.BindingSource
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbx_racine As System.Windows.Forms.TextBox
    Friend WithEvents Bind_formatTypeCompteur_1 As System.Windows.Forms.BindingSource
    Friend WithEvents grid_format As System.Windows.Forms.DataGridView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbx_outletSpecific As System.Windows.Forms.TextBox
    Friend WithEvents tbx_digits As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbx_currentValue As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Bind_formatTypeCompteur_2 As System.Windows.Forms.BindingSource
    Friend WithEvents tbx_preview As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents err As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chk_manual As System.Windows.Forms.CheckBox
    Friend WithEvents btn_remove As System.Windows.Forms.Button
    Friend WithEvents btn_add As System.Windows.Forms.Button
    Friend WithEvents btn_save As System.Windows.Forms.Button
    Friend WithEvents btn_quit As System.Windows.Forms.Button
End Class
