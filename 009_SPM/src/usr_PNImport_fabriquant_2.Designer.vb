<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_PNImport_fabriquant_2
    Inherits AMS_Wizard.USR_Wizard

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Me.LBL = New System.Windows.Forms.Label()
        Me.TBX_VendorNumeroColonne = New System.Windows.Forms.TextBox()
        Me.grid = New System.Windows.Forms.DataGridView()
        Me.RB_VendorConstant = New System.Windows.Forms.RadioButton()
        Me.RB_VendorAuto = New System.Windows.Forms.RadioButton()
        Me.EP = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TBX_VendorConstant = New SPM_Core.CacheTools.Tiers.TextBoxTiers()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LBL
        '
        Me.LBL.AutoSize = True
        Me.LBL.Location = New System.Drawing.Point(10, 86)
        Me.LBL.Name = "LBL"
        Me.LBL.Size = New System.Drawing.Size(273, 13)
        Me.LBL.TabIndex = 13
        Me.LBL.Text = "Click a cell to select a column containing a manufacturer"
        '
        'TBX_VendorNumeroColonne
        '
        Me.TBX_VendorNumeroColonne.BackColor = System.Drawing.SystemColors.Control
        Me.TBX_VendorNumeroColonne.Location = New System.Drawing.Point(153, 47)
        Me.TBX_VendorNumeroColonne.Name = "TBX_VendorNumeroColonne"
        Me.TBX_VendorNumeroColonne.Size = New System.Drawing.Size(39, 20)
        Me.TBX_VendorNumeroColonne.TabIndex = 10
        '
        'grid
        '
        Me.grid.AllowUserToAddRows = False
        Me.grid.AllowUserToDeleteRows = False
        Me.grid.AllowUserToResizeColumns = False
        Me.grid.AllowUserToResizeRows = False
        Me.grid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid.Location = New System.Drawing.Point(3, 111)
        Me.grid.Name = "grid"
        Me.grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grid.Size = New System.Drawing.Size(467, 227)
        Me.grid.TabIndex = 12
        '
        'RB_VendorConstant
        '
        Me.RB_VendorConstant.AutoSize = True
        Me.RB_VendorConstant.Location = New System.Drawing.Point(13, 16)
        Me.RB_VendorConstant.Name = "RB_VendorConstant"
        Me.RB_VendorConstant.Size = New System.Drawing.Size(94, 17)
        Me.RB_VendorConstant.TabIndex = 7
        Me.RB_VendorConstant.TabStop = True
        Me.RB_VendorConstant.Text = "Manufacturer :"
        Me.RB_VendorConstant.UseVisualStyleBackColor = True
        '
        'RB_VendorAuto
        '
        Me.RB_VendorAuto.AutoSize = True
        Me.RB_VendorAuto.Location = New System.Drawing.Point(13, 48)
        Me.RB_VendorAuto.Name = "RB_VendorAuto"
        Me.RB_VendorAuto.Size = New System.Drawing.Size(134, 17)
        Me.RB_VendorAuto.TabIndex = 8
        Me.RB_VendorAuto.TabStop = True
        Me.RB_VendorAuto.Text = "Manufacturer column  :"
        Me.RB_VendorAuto.UseVisualStyleBackColor = True
        '
        'EP
        '
        Me.EP.ContainerControl = Me
        '
        'TBX_VendorConstant
        '
        Me.TBX_VendorConstant.Location = New System.Drawing.Point(153, 15)
        Me.TBX_VendorConstant.Name = "TBX_VendorConstant"
        Me.TBX_VendorConstant.Size = New System.Drawing.Size(160, 20)
        Me.TBX_VendorConstant.TabIndex = 29
        Me.TBX_VendorConstant.TypeDeTiers = TalvoVia.RSCache.typeCacheTiers.fabricant
        '
        'usr_PNImport_fabriquant_2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TBX_VendorConstant)
        Me.Controls.Add(Me.LBL)
        Me.Controls.Add(Me.TBX_VendorNumeroColonne)
        Me.Controls.Add(Me.grid)
        Me.Controls.Add(Me.RB_VendorConstant)
        Me.Controls.Add(Me.RB_VendorAuto)
        Me.Name = "usr_PNImport_fabriquant_2"
        Me.Title = "Select Manufacturer"
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LBL As System.Windows.Forms.Label
    Friend WithEvents TBX_VendorNumeroColonne As System.Windows.Forms.TextBox
    Friend WithEvents grid As System.Windows.Forms.DataGridView
    Friend WithEvents RB_VendorConstant As System.Windows.Forms.RadioButton
    Friend WithEvents RB_VendorAuto As System.Windows.Forms.RadioButton
    Friend WithEvents EP As System.Windows.Forms.ErrorProvider
    Friend WithEvents TBX_VendorConstant As SPM_Core.CacheTools.Tiers.TextBoxTiers
End Class
