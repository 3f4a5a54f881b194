<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Usr_Exc_Status
    Inherits System.Windows.Forms.UserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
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
        Me.Usr_Exc_Status_Stock = New SPM.Usr_Exc_Status_STOCK()
        Me.Usr_Exc_Status_Vendor = New SPM.Usr_Exc_Status_VENDOR()
        Me.SuspendLayout()
        '
        'Usr_Exc_Status_Stock
        '
        Me.Usr_Exc_Status_Stock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Usr_Exc_Status_Stock.FRM = Nothing
        Me.Usr_Exc_Status_Stock.Location = New System.Drawing.Point(0, 0)
        Me.Usr_Exc_Status_Stock.Name = "Usr_Exc_Status_FERStock"
        Me.Usr_Exc_Status_Stock.Size = New System.Drawing.Size(275, 155)
        Me.Usr_Exc_Status_Stock.TabIndex = 0
        Me.Usr_Exc_Status_Stock.Visible = False
        '
        'Usr_Exc_Status_Vendor
        '
        Me.Usr_Exc_Status_Vendor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Usr_Exc_Status_Vendor.Location = New System.Drawing.Point(0, 0)
        Me.Usr_Exc_Status_Vendor.Name = "Usr_Exc_Status_FERVendor"
        Me.Usr_Exc_Status_Vendor.Size = New System.Drawing.Size(275, 155)
        Me.Usr_Exc_Status_Vendor.TabIndex = 1
        Me.Usr_Exc_Status_Vendor.Visible = False
        '
        'Usr_Exc_Status
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Usr_Exc_Status_Vendor)
        Me.Controls.Add(Me.Usr_Exc_Status_Stock)
        Me.Name = "Usr_Exc_Status"
        Me.Size = New System.Drawing.Size(275, 155)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Usr_Exc_Status_Stock As SPM.Usr_Exc_Status_STOCK
    Friend WithEvents Usr_Exc_Status_Vendor As SPM.Usr_Exc_Status_VENDOR
End Class
