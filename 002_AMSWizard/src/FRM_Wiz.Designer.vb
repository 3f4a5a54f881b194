<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_Wiz
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.PNL_Header = New System.Windows.Forms.Panel
        Me.PBX_Image = New System.Windows.Forms.PictureBox
        Me.LBL_Title = New System.Windows.Forms.Label
        Me.FLP_Steps = New System.Windows.Forms.FlowLayoutPanel
        Me.PNL_Page = New System.Windows.Forms.Panel
        Me.PNL_Buttons = New System.Windows.Forms.Panel
        Me.BTN_Back = New System.Windows.Forms.Button
        Me.BTN_Next = New System.Windows.Forms.Button
        Me.BTN_Finish = New System.Windows.Forms.Button
        Me.BTN_Cancel = New System.Windows.Forms.Button
        Me.PNL_Header.SuspendLayout()
        CType(Me.PBX_Image, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNL_Buttons.SuspendLayout()
        Me.SuspendLayout()
        '
        'PNL_Header
        '
        Me.PNL_Header.BackColor = System.Drawing.Color.White
        Me.PNL_Header.Controls.Add(Me.PBX_Image)
        Me.PNL_Header.Controls.Add(Me.LBL_Title)
        Me.PNL_Header.Dock = System.Windows.Forms.DockStyle.Top
        Me.PNL_Header.Location = New System.Drawing.Point(0, 0)
        Me.PNL_Header.Name = "PNL_Header"
        Me.PNL_Header.Size = New System.Drawing.Size(640, 60)
        Me.PNL_Header.TabIndex = 0
        '
        'PBX_Image
        '
        Me.PBX_Image.Location = New System.Drawing.Point(6, 6)
        Me.PBX_Image.Name = "PBX_Image"
        Me.PBX_Image.Size = New System.Drawing.Size(48, 48)
        Me.PBX_Image.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PBX_Image.TabIndex = 0
        Me.PBX_Image.TabStop = False
        '
        'LBL_Title
        '
        Me.LBL_Title.AutoSize = True
        Me.LBL_Title.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_Title.Location = New System.Drawing.Point(66, 20)
        Me.LBL_Title.Name = "LBL_Title"
        Me.LBL_Title.Size = New System.Drawing.Size(0, 20)
        Me.LBL_Title.TabIndex = 1
        '
        'FLP_Steps
        '
        Me.FLP_Steps.BackColor = System.Drawing.Color.Lavender
        Me.FLP_Steps.Dock = System.Windows.Forms.DockStyle.Left
        Me.FLP_Steps.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FLP_Steps.Location = New System.Drawing.Point(0, 60)
        Me.FLP_Steps.Name = "FLP_Steps"
        Me.FLP_Steps.Size = New System.Drawing.Size(160, 347)
        Me.FLP_Steps.TabIndex = 1
        Me.FLP_Steps.WrapContents = False
        '
        'PNL_Page
        '
        Me.PNL_Page.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PNL_Page.Location = New System.Drawing.Point(160, 60)
        Me.PNL_Page.Name = "PNL_Page"
        Me.PNL_Page.Size = New System.Drawing.Size(480, 347)
        Me.PNL_Page.TabIndex = 2
        '
        'PNL_Buttons
        '
        Me.PNL_Buttons.Controls.Add(Me.BTN_Back)
        Me.PNL_Buttons.Controls.Add(Me.BTN_Next)
        Me.PNL_Buttons.Controls.Add(Me.BTN_Finish)
        Me.PNL_Buttons.Controls.Add(Me.BTN_Cancel)
        Me.PNL_Buttons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PNL_Buttons.Location = New System.Drawing.Point(0, 407)
        Me.PNL_Buttons.Name = "PNL_Buttons"
        Me.PNL_Buttons.Size = New System.Drawing.Size(640, 43)
        Me.PNL_Buttons.TabIndex = 3
        '
        'BTN_Back
        '
        Me.BTN_Back.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTN_Back.Enabled = False
        Me.BTN_Back.Location = New System.Drawing.Point(310, 10)
        Me.BTN_Back.Name = "BTN_Back"
        Me.BTN_Back.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Back.TabIndex = 0
        Me.BTN_Back.Text = "< Back"
        Me.BTN_Back.UseVisualStyleBackColor = True
        '
        'BTN_Next
        '
        Me.BTN_Next.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTN_Next.Enabled = False
        Me.BTN_Next.Location = New System.Drawing.Point(391, 10)
        Me.BTN_Next.Name = "BTN_Next"
        Me.BTN_Next.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Next.TabIndex = 1
        Me.BTN_Next.Text = "Next >"
        Me.BTN_Next.UseVisualStyleBackColor = True
        '
        'BTN_Finish
        '
        Me.BTN_Finish.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTN_Finish.Enabled = False
        Me.BTN_Finish.Location = New System.Drawing.Point(472, 10)
        Me.BTN_Finish.Name = "BTN_Finish"
        Me.BTN_Finish.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Finish.TabIndex = 2
        Me.BTN_Finish.Text = "Finish"
        Me.BTN_Finish.UseVisualStyleBackColor = True
        '
        'BTN_Cancel
        '
        Me.BTN_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTN_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTN_Cancel.Location = New System.Drawing.Point(553, 10)
        Me.BTN_Cancel.Name = "BTN_Cancel"
        Me.BTN_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.BTN_Cancel.TabIndex = 3
        Me.BTN_Cancel.Text = "Cancel"
        Me.BTN_Cancel.UseVisualStyleBackColor = True
        '
        'FRM_Wiz
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BTN_Cancel
        Me.ClientSize = New System.Drawing.Size(640, 450)
        Me.Controls.Add(Me.PNL_Page)
        Me.Controls.Add(Me.FLP_Steps)
        Me.Controls.Add(Me.PNL_Buttons)
        Me.Controls.Add(Me.PNL_Header)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_Wiz"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.PNL_Header.ResumeLayout(False)
        Me.PNL_Header.PerformLayout()
        CType(Me.PBX_Image, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNL_Buttons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PNL_Header As System.Windows.Forms.Panel
    Friend WithEvents PBX_Image As System.Windows.Forms.PictureBox
    Friend WithEvents LBL_Title As System.Windows.Forms.Label
    Friend WithEvents FLP_Steps As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents PNL_Page As System.Windows.Forms.Panel
    Friend WithEvents PNL_Buttons As System.Windows.Forms.Panel
    Friend WithEvents BTN_Back As System.Windows.Forms.Button
    Friend WithEvents BTN_Next As System.Windows.Forms.Button
    Friend WithEvents BTN_Finish As System.Windows.Forms.Button
    Friend WithEvents BTN_Cancel As System.Windows.Forms.Button

End Class
