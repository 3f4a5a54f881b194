<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_Scrap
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_Scrap))
        Me.rtb_comment = New System.Windows.Forms.RichTextBox()
        Me.Bind_Scrap = New System.Windows.Forms.BindingSource(Me.components)
        Me.Comment = New System.Windows.Forms.Label()
        Me.dtp = New System.Windows.Forms.DateTimePicker()
        Me.tbx_fees = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbx_devise = New System.Windows.Forms.ComboBox()
        Me.Bind_Devise = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btn_document = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btn_ok = New System.Windows.Forms.Button()
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.tbx_link = New System.Windows.Forms.TextBox()
        CType(Me.Bind_Scrap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bind_Devise, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rtb_comment
        '
        Me.rtb_comment.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Scrap, "COMMENTAIRE", True))
        resources.ApplyResources(Me.rtb_comment, "rtb_comment")
        Me.rtb_comment.Name = "rtb_comment"
        '
        'Bind_Scrap
        '
        Me.Bind_Scrap.DataMember = "TBL_SCRAP"
        '
        'Comment
        '
        resources.ApplyResources(Me.Comment, "Comment")
        Me.Comment.Name = "Comment"
        '
        'dtp
        '
        Me.dtp.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.Bind_Scrap, "DATESCRAP", True))
        Me.dtp.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        resources.ApplyResources(Me.dtp, "dtp")
        Me.dtp.Name = "dtp"
        '
        'tbx_fees
        '
        Me.tbx_fees.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Scrap, "FRAIS", True))
        resources.ApplyResources(Me.tbx_fees, "tbx_fees")
        Me.tbx_fees.Name = "tbx_fees"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cbx_devise
        '
        Me.cbx_devise.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.Bind_Scrap, "IDDEVISE", True))
        Me.cbx_devise.DataSource = Me.Bind_Devise
        Me.cbx_devise.DisplayMember = "libelle"
        Me.cbx_devise.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_devise.FormattingEnabled = True
        resources.ApplyResources(Me.cbx_devise, "cbx_devise")
        Me.cbx_devise.Name = "cbx_devise"
        Me.cbx_devise.ValueMember = "id"
        '
        'Bind_Devise
        '
        Me.Bind_Devise.DataMember = "Devises"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'btn_document
        '
        resources.ApplyResources(Me.btn_document, "btn_document")
        Me.btn_document.Name = "btn_document"
        Me.btn_document.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'btn_ok
        '
        resources.ApplyResources(Me.btn_ok, "btn_ok")
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.UseVisualStyleBackColor = True
        '
        'btn_cancel
        '
        Me.btn_cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btn_cancel, "btn_cancel")
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.black_list_48
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'tbx_link
        '
        Me.tbx_link.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.Bind_Scrap, "LINK", True))
        resources.ApplyResources(Me.tbx_link, "tbx_link")
        Me.tbx_link.Name = "tbx_link"
        '
        'FRM_Scrap
        '
        Me.AcceptButton = Me.btn_ok
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_cancel
        Me.Controls.Add(Me.tbx_link)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btn_cancel)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btn_document)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cbx_devise)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbx_fees)
        Me.Controls.Add(Me.dtp)
        Me.Controls.Add(Me.rtb_comment)
        Me.Controls.Add(Me.Comment)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_Scrap"
        CType(Me.Bind_Scrap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bind_Devise, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rtb_comment As System.Windows.Forms.RichTextBox
    Friend WithEvents Comment As System.Windows.Forms.Label
    Friend WithEvents dtp As System.Windows.Forms.DateTimePicker
    Friend WithEvents tbx_fees As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbx_devise As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btn_document As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btn_ok As System.Windows.Forms.Button
    Friend WithEvents btn_cancel As System.Windows.Forms.Button
    Friend WithEvents Bind_Devise As System.Windows.Forms.BindingSource
    Friend WithEvents Bind_Scrap As System.Windows.Forms.BindingSource
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents tbx_link As System.Windows.Forms.TextBox
End Class
