Partial Class FRM_FOLDER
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

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_FOLDER))
        Me.BTN_OK = New System.Windows.Forms.Button
        Me.BTN_ANNULER = New System.Windows.Forms.Button
        Me.CBX_FOLDER = New System.Windows.Forms.ComboBox
        Me.LBL_FOLDER = New System.Windows.Forms.Label
        Me.PCT_ICONE = New System.Windows.Forms.PictureBox
        CType(Me.PCT_ICONE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BTN_OK
        '
        Me.BTN_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.BTN_OK, "BTN_OK")
        Me.BTN_OK.Name = "BTN_OK"
        '
        'BTN_ANNULER
        '
        Me.BTN_ANNULER.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.BTN_ANNULER, "BTN_ANNULER")
        Me.BTN_ANNULER.Name = "BTN_ANNULER"
        '
        'CBX_FOLDER
        '
        Me.CBX_FOLDER.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_FOLDER, "CBX_FOLDER")
        Me.CBX_FOLDER.Name = "CBX_FOLDER"
        '
        'LBL_FOLDER
        '
        resources.ApplyResources(Me.LBL_FOLDER, "LBL_FOLDER")
        Me.LBL_FOLDER.Name = "LBL_FOLDER"
        '
        'PCT_ICONE
        '
        Me.PCT_ICONE.Image = My.Resources.Resources.folder_down_48
        resources.ApplyResources(Me.PCT_ICONE, "PCT_ICONE")
        Me.PCT_ICONE.Name = "PCT_ICONE"
        Me.PCT_ICONE.TabStop = False
        '
        'FRM_FOLDER
        '
        Me.AcceptButton = Me.BTN_OK
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.BTN_ANNULER
        Me.Controls.Add(Me.CBX_FOLDER)
        Me.Controls.Add(Me.LBL_FOLDER)
        Me.Controls.Add(Me.PCT_ICONE)
        Me.Controls.Add(Me.BTN_OK)
        Me.Controls.Add(Me.BTN_ANNULER)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_FOLDER"
        CType(Me.PCT_ICONE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BTN_OK As System.Windows.Forms.Button
    Friend WithEvents BTN_ANNULER As System.Windows.Forms.Button
    Friend WithEvents LBL_FOLDER As System.Windows.Forms.Label
    Friend WithEvents PCT_ICONE As System.Windows.Forms.PictureBox
    Friend WithEvents CBX_FOLDER As System.Windows.Forms.ComboBox
End Class
