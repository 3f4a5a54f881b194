<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_ExcPNINFOS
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
        Dim CODETIERSLabel As System.Windows.Forms.Label
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.btn_ok = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Tab_Stock = New System.Windows.Forms.TabPage()
        Me.grid = New System.Windows.Forms.DataGridView()
        Me.Tab_Vendor = New System.Windows.Forms.TabPage()
        Me.tbt_Vendor = New SPM_Core.CacheTools.Tiers.TextBoxTiers()
        CODETIERSLabel = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.Tab_Stock.SuspendLayout()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Vendor.SuspendLayout()
        Me.SuspendLayout()
        '
        'CODETIERSLabel
        '
        CODETIERSLabel.AutoSize = True
        CODETIERSLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CODETIERSLabel.Location = New System.Drawing.Point(12, 21)
        CODETIERSLabel.Name = "IDREPAIRSTATIONLabel"
        CODETIERSLabel.Size = New System.Drawing.Size(47, 13)
        CODETIERSLabel.TabIndex = 76
        CODETIERSLabel.Text = "Vendor :"
        '
        'btn_cancel
        '
        Me.btn_cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_cancel.Location = New System.Drawing.Point(594, 180)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(75, 23)
        Me.btn_cancel.TabIndex = 1
        Me.btn_cancel.Text = "Cancel"
        Me.btn_cancel.UseVisualStyleBackColor = True
        '
        'btn_ok
        '
        Me.btn_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ok.Location = New System.Drawing.Point(513, 180)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(75, 23)
        Me.btn_ok.TabIndex = 2
        Me.btn_ok.Text = "OK"
        Me.btn_ok.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.Tab_Stock)
        Me.TabControl1.Controls.Add(Me.Tab_Vendor)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(657, 162)
        Me.TabControl1.TabIndex = 3
        '
        'Tab_Stock
        '
        Me.Tab_Stock.Controls.Add(Me.grid)
        Me.Tab_Stock.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Stock.Name = "Tab_Stock"
        Me.Tab_Stock.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Stock.Size = New System.Drawing.Size(649, 136)
        Me.Tab_Stock.TabIndex = 0
        Me.Tab_Stock.Text = "Stock"
        Me.Tab_Stock.UseVisualStyleBackColor = True
        '
        'grid
        '
        Me.grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grid.Location = New System.Drawing.Point(3, 3)
        Me.grid.Name = "grid"
        Me.grid.Size = New System.Drawing.Size(643, 130)
        Me.grid.TabIndex = 1
        '
        'Tab_Vendor
        '
        Me.Tab_Vendor.Controls.Add(Me.tbt_Vendor)
        Me.Tab_Vendor.Controls.Add(CODETIERSLabel)
        Me.Tab_Vendor.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Vendor.Name = "Tab_Vendor"
        Me.Tab_Vendor.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Vendor.Size = New System.Drawing.Size(649, 136)
        Me.Tab_Vendor.TabIndex = 1
        Me.Tab_Vendor.Text = "Vendor"
        Me.Tab_Vendor.UseVisualStyleBackColor = True
        '
        'tbt_Vendor
        '
        Me.tbt_Vendor.Location = New System.Drawing.Point(65, 18)
        Me.tbt_Vendor.Name = "tbt_Vendor"
        Me.tbt_Vendor.Size = New System.Drawing.Size(186, 20)
        Me.tbt_Vendor.TabIndex = 77
        Me.tbt_Vendor.TypeDeTiers = CType(0, TalvoVia.RSCache.typeCacheTiers)
        '
        'FRM_ExcPNINFOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_cancel
        Me.ClientSize = New System.Drawing.Size(681, 215)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.btn_cancel)
        Me.Name = "FRM_ExcPNINFOS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PN infos"
        Me.TabControl1.ResumeLayout(False)
        Me.Tab_Stock.ResumeLayout(False)
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Vendor.ResumeLayout(False)
        Me.Tab_Vendor.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_cancel As System.Windows.Forms.Button
    Friend WithEvents btn_ok As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Tab_Stock As System.Windows.Forms.TabPage
    Friend WithEvents grid As System.Windows.Forms.DataGridView
    Friend WithEvents Tab_Vendor As System.Windows.Forms.TabPage
    Friend WithEvents tbt_Vendor As SPM_Core.CacheTools.Tiers.TextBoxTiers

End Class
