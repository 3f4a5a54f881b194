<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_InfoErreur
    Inherits System.Windows.Forms.Form

    'Form écrase la méthode Dispose pour nettoyer la liste des composants.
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

    Friend WithEvents RTB_ERREUR As System.Windows.Forms.RichTextBox
    Friend WithEvents BTN_DETAILS As System.Windows.Forms.Button
    Friend WithEvents PCT_IMAGE As System.Windows.Forms.PictureBox
    Friend WithEvents BTN_OK As System.Windows.Forms.Button
    Friend WithEvents IMG_LIST As System.Windows.Forms.ImageList
    Friend WithEvents LST_DETAILS As System.Windows.Forms.ListBox
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_InfoErreur))
        Me.RTB_ERREUR = New System.Windows.Forms.RichTextBox()
        Me.BTN_DETAILS = New System.Windows.Forms.Button()
        Me.PCT_IMAGE = New System.Windows.Forms.PictureBox()
        Me.BTN_OK = New System.Windows.Forms.Button()
        Me.IMG_LIST = New System.Windows.Forms.ImageList(Me.components)
        Me.LST_DETAILS = New System.Windows.Forms.ListBox()
        CType(Me.PCT_IMAGE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RTB_ERREUR
        '
        Me.RTB_ERREUR.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB_ERREUR.Location = New System.Drawing.Point(88, 8)
        Me.RTB_ERREUR.Name = "RTB_ERREUR"
        Me.RTB_ERREUR.ReadOnly = True
        Me.RTB_ERREUR.Size = New System.Drawing.Size(480, 72)
        Me.RTB_ERREUR.TabIndex = 0
        Me.RTB_ERREUR.TabStop = False
        Me.RTB_ERREUR.Text = ""
        '
        'BTN_DETAILS
        '
        Me.BTN_DETAILS.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BTN_DETAILS.Location = New System.Drawing.Point(176, 88)
        Me.BTN_DETAILS.Name = "BTN_DETAILS"
        Me.BTN_DETAILS.Size = New System.Drawing.Size(75, 23)
        Me.BTN_DETAILS.TabIndex = 1
        Me.BTN_DETAILS.Text = "Details >>"
        '
        'PCT_IMAGE
        '
        Me.PCT_IMAGE.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PCT_IMAGE.Location = New System.Drawing.Point(16, 16)
        Me.PCT_IMAGE.Name = "PCT_IMAGE"
        Me.PCT_IMAGE.Size = New System.Drawing.Size(64, 64)
        Me.PCT_IMAGE.TabIndex = 7
        Me.PCT_IMAGE.TabStop = False
        '
        'BTN_OK
        '
        Me.BTN_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BTN_OK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BTN_OK.Location = New System.Drawing.Point(312, 88)
        Me.BTN_OK.Name = "BTN_OK"
        Me.BTN_OK.Size = New System.Drawing.Size(75, 23)
        Me.BTN_OK.TabIndex = 2
        Me.BTN_OK.Text = "OK"
        '
        'IMG_LIST
        '
        Me.IMG_LIST.ImageStream = CType(resources.GetObject("IMG_LIST.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IMG_LIST.TransparentColor = System.Drawing.Color.Transparent
        Me.IMG_LIST.Images.SetKeyName(0, "")
        Me.IMG_LIST.Images.SetKeyName(1, "")
        Me.IMG_LIST.Images.SetKeyName(2, "")
        '
        'LST_DETAILS
        '
        Me.LST_DETAILS.Location = New System.Drawing.Point(8, 120)
        Me.LST_DETAILS.Name = "LST_DETAILS"
        Me.LST_DETAILS.Size = New System.Drawing.Size(560, 199)
        Me.LST_DETAILS.TabIndex = 3
        '
        'FRM_InfoErreur
        '
        Me.AcceptButton = Me.BTN_OK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(578, 328)
        Me.Controls.Add(Me.LST_DETAILS)
        Me.Controls.Add(Me.RTB_ERREUR)
        Me.Controls.Add(Me.BTN_DETAILS)
        Me.Controls.Add(Me.PCT_IMAGE)
        Me.Controls.Add(Me.BTN_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(584, 360)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(584, 152)
        Me.Name = "FRM_InfoErreur"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FRM_InfoErreur"
        CType(Me.PCT_IMAGE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
