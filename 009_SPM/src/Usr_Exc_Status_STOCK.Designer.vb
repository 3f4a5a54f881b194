<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Usr_Exc_Status_STOCK
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Usr_Exc_Status_STOCK))
        Me.btn_createRO = New System.Windows.Forms.Button
        Me.GPB_ = New System.Windows.Forms.GroupBox
        Me.btn_send = New System.Windows.Forms.Button
        Me.btn_cust_acknoledgment = New System.Windows.Forms.Button
        Me.cbx_CustomerChoice = New System.Windows.Forms.ComboBox
        Me.chb_quotationSended = New System.Windows.Forms.CheckBox
        Me.CHB_WAITINGVALIDATION = New System.Windows.Forms.CheckBox
        Me.TBX_STATUS = New System.Windows.Forms.TextBox
        Me.bind_cmd = New System.Windows.Forms.BindingSource(Me.components)
        Me.TBX_VALIDATEDBY = New System.Windows.Forms.TextBox
        Me.CHB_VALIDATED = New System.Windows.Forms.CheckBox
        Me.LBL_STATUS = New System.Windows.Forms.Label
        Me.chb_CustomerChoice = New System.Windows.Forms.CheckBox
        Me.btn_createDN = New System.Windows.Forms.Button
        Me.btn_createRF = New System.Windows.Forms.Button
        Me.btn_viewRO = New System.Windows.Forms.Button
        Me.GPB_.SuspendLayout()
        CType(Me.bind_cmd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_createRO
        '
        Me.btn_createRO.Enabled = False
        Me.btn_createRO.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_createRO.Location = New System.Drawing.Point(162, 126)
        Me.btn_createRO.Name = "btn_createRO"
        Me.btn_createRO.Size = New System.Drawing.Size(75, 22)
        Me.btn_createRO.TabIndex = 72
        Me.btn_createRO.Text = "Create RO"
        Me.btn_createRO.UseVisualStyleBackColor = True
        '
        'GPB_
        '
        Me.GPB_.Controls.Add(Me.btn_send)
        Me.GPB_.Controls.Add(Me.btn_cust_acknoledgment)
        Me.GPB_.Controls.Add(Me.cbx_CustomerChoice)
        Me.GPB_.Controls.Add(Me.chb_quotationSended)
        Me.GPB_.Controls.Add(Me.CHB_WAITINGVALIDATION)
        Me.GPB_.Controls.Add(Me.TBX_STATUS)
        Me.GPB_.Controls.Add(Me.TBX_VALIDATEDBY)
        Me.GPB_.Controls.Add(Me.CHB_VALIDATED)
        Me.GPB_.Controls.Add(Me.LBL_STATUS)
        Me.GPB_.Controls.Add(Me.chb_CustomerChoice)
        Me.GPB_.Location = New System.Drawing.Point(0, 0)
        Me.GPB_.Name = "GPB_"
        Me.GPB_.Size = New System.Drawing.Size(267, 124)
        Me.GPB_.TabIndex = 69
        Me.GPB_.TabStop = False
        Me.GPB_.Text = "Status"
        '
        'btn_send
        '
        Me.btn_send.Enabled = False
        Me.btn_send.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_send.Location = New System.Drawing.Point(15, 73)
        Me.btn_send.Name = "btn_send"
        Me.btn_send.Size = New System.Drawing.Size(75, 22)
        Me.btn_send.TabIndex = 75
        Me.btn_send.Text = "Send"
        Me.btn_send.UseVisualStyleBackColor = True
        '
        'btn_cust_acknoledgment
        '
        Me.btn_cust_acknoledgment.Enabled = False
        Me.btn_cust_acknoledgment.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_cust_acknoledgment.Location = New System.Drawing.Point(232, 97)
        Me.btn_cust_acknoledgment.Name = "btn_cust_acknoledgment"
        Me.btn_cust_acknoledgment.Size = New System.Drawing.Size(26, 21)
        Me.btn_cust_acknoledgment.TabIndex = 64
        Me.btn_cust_acknoledgment.Text = "..."
        Me.btn_cust_acknoledgment.UseVisualStyleBackColor = True
        '
        'cbx_CustomerChoice
        '
        Me.cbx_CustomerChoice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_CustomerChoice.Enabled = False
        Me.cbx_CustomerChoice.FormattingEnabled = True
        Me.cbx_CustomerChoice.Items.AddRange(New Object() {"Ok to exchange", "Cancel"})
        Me.cbx_CustomerChoice.Location = New System.Drawing.Point(127, 97)
        Me.cbx_CustomerChoice.Name = "cbx_CustomerChoice"
        Me.cbx_CustomerChoice.Size = New System.Drawing.Size(99, 21)
        Me.cbx_CustomerChoice.TabIndex = 6
        '
        'chb_quotationSended
        '
        Me.chb_quotationSended.Enabled = False
        Me.chb_quotationSended.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chb_quotationSended.Location = New System.Drawing.Point(171, 77)
        Me.chb_quotationSended.Name = "chb_quotationSended"
        Me.chb_quotationSended.Size = New System.Drawing.Size(122, 16)
        Me.chb_quotationSended.TabIndex = 5
        Me.chb_quotationSended.Text = "Quotation sent"
        Me.chb_quotationSended.Visible = False
        '
        'CHB_WAITINGVALIDATION
        '
        Me.CHB_WAITINGVALIDATION.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CHB_WAITINGVALIDATION.Location = New System.Drawing.Point(16, 33)
        Me.CHB_WAITINGVALIDATION.Name = "CHB_WAITINGVALIDATION"
        Me.CHB_WAITINGVALIDATION.Size = New System.Drawing.Size(224, 16)
        Me.CHB_WAITINGVALIDATION.TabIndex = 2
        Me.CHB_WAITINGVALIDATION.Text = "Awaiting validation"
        '
        'TBX_STATUS
        '
        Me.TBX_STATUS.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_cmd, "STATUT", True))
        Me.TBX_STATUS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TBX_STATUS.Location = New System.Drawing.Point(104, 13)
        Me.TBX_STATUS.Name = "TBX_STATUS"
        Me.TBX_STATUS.Size = New System.Drawing.Size(154, 20)
        Me.TBX_STATUS.TabIndex = 1
        '
        'bind_cmd
        '
        Me.bind_cmd.DataMember = "TBL_EXC_CMDCLIENT"
        '
        'TBX_VALIDATEDBY
        '
        Me.TBX_VALIDATEDBY.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bind_cmd, "USER_STATUT", True))
        Me.TBX_VALIDATEDBY.Location = New System.Drawing.Point(104, 53)
        Me.TBX_VALIDATEDBY.Name = "TBX_VALIDATEDBY"
        Me.TBX_VALIDATEDBY.Size = New System.Drawing.Size(154, 20)
        Me.TBX_VALIDATEDBY.TabIndex = 4
        '
        'CHB_VALIDATED
        '
        Me.CHB_VALIDATED.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CHB_VALIDATED.Location = New System.Drawing.Point(16, 55)
        Me.CHB_VALIDATED.Name = "CHB_VALIDATED"
        Me.CHB_VALIDATED.Size = New System.Drawing.Size(88, 16)
        Me.CHB_VALIDATED.TabIndex = 3
        Me.CHB_VALIDATED.Text = "Approved by"
        '
        'LBL_STATUS
        '
        Me.LBL_STATUS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LBL_STATUS.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LBL_STATUS.Location = New System.Drawing.Point(13, 14)
        Me.LBL_STATUS.Name = "LBL_STATUS"
        Me.LBL_STATUS.Size = New System.Drawing.Size(80, 16)
        Me.LBL_STATUS.TabIndex = 0
        Me.LBL_STATUS.Text = "Status"
        Me.LBL_STATUS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chb_CustomerChoice
        '
        Me.chb_CustomerChoice.Enabled = False
        Me.chb_CustomerChoice.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chb_CustomerChoice.Location = New System.Drawing.Point(16, 99)
        Me.chb_CustomerChoice.Name = "chb_CustomerChoice"
        Me.chb_CustomerChoice.Size = New System.Drawing.Size(122, 16)
        Me.chb_CustomerChoice.TabIndex = 7
        Me.chb_CustomerChoice.Text = "Customer choice"
        '
        'btn_createDN
        '
        Me.btn_createDN.Enabled = False
        Me.btn_createDN.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_createDN.Location = New System.Drawing.Point(0, 126)
        Me.btn_createDN.Name = "btn_createDN"
        Me.btn_createDN.Size = New System.Drawing.Size(75, 22)
        Me.btn_createDN.TabIndex = 71
        Me.btn_createDN.Text = "Create DN"
        Me.btn_createDN.UseVisualStyleBackColor = True
        '
        'btn_createRF
        '
        Me.btn_createRF.Enabled = False
        Me.btn_createRF.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_createRF.Location = New System.Drawing.Point(81, 126)
        Me.btn_createRF.Name = "btn_createRF"
        Me.btn_createRF.Size = New System.Drawing.Size(75, 22)
        Me.btn_createRF.TabIndex = 70
        Me.btn_createRF.Text = "RF"
        Me.btn_createRF.UseVisualStyleBackColor = True
        '
        'btn_viewRO
        '
        Me.btn_viewRO.Enabled = False
        Me.btn_viewRO.Image = CType(resources.GetObject("btn_viewRO.Image"), System.Drawing.Image)
        Me.btn_viewRO.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_viewRO.Location = New System.Drawing.Point(243, 126)
        Me.btn_viewRO.Name = "btn_viewRO"
        Me.btn_viewRO.Size = New System.Drawing.Size(24, 22)
        Me.btn_viewRO.TabIndex = 74
        Me.btn_viewRO.UseVisualStyleBackColor = True
        '
        'Usr_Exc_Status_FERSTOCK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btn_viewRO)
        Me.Controls.Add(Me.btn_createRO)
        Me.Controls.Add(Me.GPB_)
        Me.Controls.Add(Me.btn_createDN)
        Me.Controls.Add(Me.btn_createRF)
        Me.Name = "Usr_Exc_Status_FERSTOCK"
        Me.Size = New System.Drawing.Size(271, 150)
        Me.GPB_.ResumeLayout(False)
        Me.GPB_.PerformLayout()
        CType(Me.bind_cmd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_createRO As System.Windows.Forms.Button
    Friend WithEvents GPB_ As System.Windows.Forms.GroupBox
    Friend WithEvents btn_cust_acknoledgment As System.Windows.Forms.Button
    Friend WithEvents cbx_CustomerChoice As System.Windows.Forms.ComboBox
    Friend WithEvents chb_quotationSended As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_WAITINGVALIDATION As System.Windows.Forms.CheckBox
    Friend WithEvents TBX_STATUS As System.Windows.Forms.TextBox
    Friend WithEvents TBX_VALIDATEDBY As System.Windows.Forms.TextBox
    Friend WithEvents CHB_VALIDATED As System.Windows.Forms.CheckBox
    Friend WithEvents LBL_STATUS As System.Windows.Forms.Label
    Friend WithEvents chb_CustomerChoice As System.Windows.Forms.CheckBox
    Friend WithEvents btn_createDN As System.Windows.Forms.Button
    Friend WithEvents btn_createRF As System.Windows.Forms.Button
    Friend WithEvents bind_cmd As System.Windows.Forms.BindingSource
    Friend WithEvents btn_viewRO As System.Windows.Forms.Button
    Friend WithEvents btn_send As System.Windows.Forms.Button

End Class
