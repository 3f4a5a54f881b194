<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_CONFIGBD
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_CONFIGBD))
        Me.LBL_WORKSTATION = New System.Windows.Forms.Label
        Me.TBX_WORKSTATION = New System.Windows.Forms.TextBox
        Me.LBL_USER = New System.Windows.Forms.Label
        Me.TBX_USER = New System.Windows.Forms.TextBox
        Me.LBL_PASSWORD = New System.Windows.Forms.Label
        Me.TBX_PASSWORD = New System.Windows.Forms.TextBox
        Me.LBL_DATASOURCE = New System.Windows.Forms.Label
        Me.TBX_DATASOURCE = New System.Windows.Forms.TextBox
        Me.LBL_DATABASE = New System.Windows.Forms.Label
        Me.TBX_DATABASE = New System.Windows.Forms.TextBox
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.LBL_WEBSERVER = New System.Windows.Forms.Label
        Me.TBX_WEBSERVER = New System.Windows.Forms.TextBox
        Me.LBL_REPORT = New System.Windows.Forms.Label
        Me.TBX_REPORT = New System.Windows.Forms.TextBox
        Me.BTN_REPORT = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TAB_WEBSERVER = New System.Windows.Forms.TabPage
        Me.TBX_CHANNEL = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TBX_SPMSERVER = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TAB_DB = New System.Windows.Forms.TabPage
        Me.TBX_PicturePath = New System.Windows.Forms.TextBox
        Me.LBL_PicturePath = New System.Windows.Forms.Label
        Me.BTN_SECURITY = New System.Windows.Forms.Button
        Me.TBX_SECURITY = New System.Windows.Forms.TextBox
        Me.LBL_SECURITY = New System.Windows.Forms.Label
        Me.TAB_MISC = New System.Windows.Forms.TabPage
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbx_Nomade = New System.Windows.Forms.TextBox
        Me.chk_Nomade = New System.Windows.Forms.CheckBox
        Me.LBL_LIVEUPDATE = New System.Windows.Forms.Label
        Me.TBX_LIVEUPDATE = New System.Windows.Forms.TextBox
        Me.BTN_LIVEUPDATE = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TAB_WEBSERVER.SuspendLayout()
        Me.TAB_DB.SuspendLayout()
        Me.TAB_MISC.SuspendLayout()
        Me.SuspendLayout()
        '
        'LBL_WORKSTATION
        '
        resources.ApplyResources(Me.LBL_WORKSTATION, "LBL_WORKSTATION")
        Me.LBL_WORKSTATION.Name = "LBL_WORKSTATION"
        '
        'TBX_WORKSTATION
        '
        resources.ApplyResources(Me.TBX_WORKSTATION, "TBX_WORKSTATION")
        Me.TBX_WORKSTATION.Name = "TBX_WORKSTATION"
        '
        'LBL_USER
        '
        resources.ApplyResources(Me.LBL_USER, "LBL_USER")
        Me.LBL_USER.Name = "LBL_USER"
        '
        'TBX_USER
        '
        resources.ApplyResources(Me.TBX_USER, "TBX_USER")
        Me.TBX_USER.Name = "TBX_USER"
        '
        'LBL_PASSWORD
        '
        resources.ApplyResources(Me.LBL_PASSWORD, "LBL_PASSWORD")
        Me.LBL_PASSWORD.Name = "LBL_PASSWORD"
        '
        'TBX_PASSWORD
        '
        resources.ApplyResources(Me.TBX_PASSWORD, "TBX_PASSWORD")
        Me.TBX_PASSWORD.Name = "TBX_PASSWORD"
        '
        'LBL_DATASOURCE
        '
        resources.ApplyResources(Me.LBL_DATASOURCE, "LBL_DATASOURCE")
        Me.LBL_DATASOURCE.Name = "LBL_DATASOURCE"
        '
        'TBX_DATASOURCE
        '
        resources.ApplyResources(Me.TBX_DATASOURCE, "TBX_DATASOURCE")
        Me.TBX_DATASOURCE.Name = "TBX_DATASOURCE"
        '
        'LBL_DATABASE
        '
        resources.ApplyResources(Me.LBL_DATABASE, "LBL_DATABASE")
        Me.LBL_DATABASE.Name = "LBL_DATABASE"
        '
        'TBX_DATABASE
        '
        resources.ApplyResources(Me.TBX_DATABASE, "TBX_DATABASE")
        Me.TBX_DATABASE.Name = "TBX_DATABASE"
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        resources.ApplyResources(Me.ErrorProvider, "ErrorProvider")
        '
        'LBL_WEBSERVER
        '
        resources.ApplyResources(Me.LBL_WEBSERVER, "LBL_WEBSERVER")
        Me.LBL_WEBSERVER.Name = "LBL_WEBSERVER"
        '
        'TBX_WEBSERVER
        '
        resources.ApplyResources(Me.TBX_WEBSERVER, "TBX_WEBSERVER")
        Me.TBX_WEBSERVER.Name = "TBX_WEBSERVER"
        '
        'LBL_REPORT
        '
        resources.ApplyResources(Me.LBL_REPORT, "LBL_REPORT")
        Me.LBL_REPORT.Name = "LBL_REPORT"
        '
        'TBX_REPORT
        '
        resources.ApplyResources(Me.TBX_REPORT, "TBX_REPORT")
        Me.TBX_REPORT.Name = "TBX_REPORT"
        '
        'BTN_REPORT
        '
        resources.ApplyResources(Me.BTN_REPORT, "BTN_REPORT")
        Me.BTN_REPORT.Name = "BTN_REPORT"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TAB_WEBSERVER)
        Me.TabControl1.Controls.Add(Me.TAB_DB)
        Me.TabControl1.Controls.Add(Me.TAB_MISC)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'TAB_WEBSERVER
        '
        Me.TAB_WEBSERVER.Controls.Add(Me.TBX_CHANNEL)
        Me.TAB_WEBSERVER.Controls.Add(Me.Label2)
        Me.TAB_WEBSERVER.Controls.Add(Me.TBX_SPMSERVER)
        Me.TAB_WEBSERVER.Controls.Add(Me.Label1)
        Me.TAB_WEBSERVER.Controls.Add(Me.TBX_WEBSERVER)
        Me.TAB_WEBSERVER.Controls.Add(Me.LBL_WEBSERVER)
        resources.ApplyResources(Me.TAB_WEBSERVER, "TAB_WEBSERVER")
        Me.TAB_WEBSERVER.Name = "TAB_WEBSERVER"
        Me.TAB_WEBSERVER.UseVisualStyleBackColor = True
        '
        'TBX_CHANNEL
        '
        resources.ApplyResources(Me.TBX_CHANNEL, "TBX_CHANNEL")
        Me.TBX_CHANNEL.Name = "TBX_CHANNEL"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'TBX_SPMSERVER
        '
        resources.ApplyResources(Me.TBX_SPMSERVER, "TBX_SPMSERVER")
        Me.TBX_SPMSERVER.Name = "TBX_SPMSERVER"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'TAB_DB
        '
        Me.TAB_DB.Controls.Add(Me.TBX_PicturePath)
        Me.TAB_DB.Controls.Add(Me.LBL_PicturePath)
        Me.TAB_DB.Controls.Add(Me.BTN_SECURITY)
        Me.TAB_DB.Controls.Add(Me.TBX_SECURITY)
        Me.TAB_DB.Controls.Add(Me.LBL_SECURITY)
        Me.TAB_DB.Controls.Add(Me.LBL_WORKSTATION)
        Me.TAB_DB.Controls.Add(Me.TBX_WORKSTATION)
        Me.TAB_DB.Controls.Add(Me.TBX_DATASOURCE)
        Me.TAB_DB.Controls.Add(Me.LBL_DATASOURCE)
        Me.TAB_DB.Controls.Add(Me.LBL_USER)
        Me.TAB_DB.Controls.Add(Me.TBX_PASSWORD)
        Me.TAB_DB.Controls.Add(Me.TBX_USER)
        Me.TAB_DB.Controls.Add(Me.LBL_PASSWORD)
        Me.TAB_DB.Controls.Add(Me.LBL_DATABASE)
        Me.TAB_DB.Controls.Add(Me.TBX_DATABASE)
        resources.ApplyResources(Me.TAB_DB, "TAB_DB")
        Me.TAB_DB.Name = "TAB_DB"
        Me.TAB_DB.UseVisualStyleBackColor = True
        '
        'TBX_PicturePath
        '
        resources.ApplyResources(Me.TBX_PicturePath, "TBX_PicturePath")
        Me.TBX_PicturePath.Name = "TBX_PicturePath"
        '
        'LBL_PicturePath
        '
        resources.ApplyResources(Me.LBL_PicturePath, "LBL_PicturePath")
        Me.LBL_PicturePath.Name = "LBL_PicturePath"
        '
        'BTN_SECURITY
        '
        resources.ApplyResources(Me.BTN_SECURITY, "BTN_SECURITY")
        Me.BTN_SECURITY.Name = "BTN_SECURITY"
        '
        'TBX_SECURITY
        '
        resources.ApplyResources(Me.TBX_SECURITY, "TBX_SECURITY")
        Me.TBX_SECURITY.Name = "TBX_SECURITY"
        '
        'LBL_SECURITY
        '
        resources.ApplyResources(Me.LBL_SECURITY, "LBL_SECURITY")
        Me.LBL_SECURITY.Name = "LBL_SECURITY"
        '
        'TAB_MISC
        '
        Me.TAB_MISC.Controls.Add(Me.Label3)
        Me.TAB_MISC.Controls.Add(Me.tbx_Nomade)
        Me.TAB_MISC.Controls.Add(Me.chk_Nomade)
        Me.TAB_MISC.Controls.Add(Me.LBL_LIVEUPDATE)
        Me.TAB_MISC.Controls.Add(Me.TBX_LIVEUPDATE)
        Me.TAB_MISC.Controls.Add(Me.BTN_LIVEUPDATE)
        Me.TAB_MISC.Controls.Add(Me.LBL_REPORT)
        Me.TAB_MISC.Controls.Add(Me.TBX_REPORT)
        Me.TAB_MISC.Controls.Add(Me.BTN_REPORT)
        resources.ApplyResources(Me.TAB_MISC, "TAB_MISC")
        Me.TAB_MISC.Name = "TAB_MISC"
        Me.TAB_MISC.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'tbx_Nomade
        '
        Me.tbx_Nomade.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.tbx_Nomade, "tbx_Nomade")
        Me.tbx_Nomade.Name = "tbx_Nomade"
        '
        'chk_Nomade
        '
        resources.ApplyResources(Me.chk_Nomade, "chk_Nomade")
        Me.chk_Nomade.Name = "chk_Nomade"
        Me.chk_Nomade.UseVisualStyleBackColor = True
        '
        'LBL_LIVEUPDATE
        '
        resources.ApplyResources(Me.LBL_LIVEUPDATE, "LBL_LIVEUPDATE")
        Me.LBL_LIVEUPDATE.Name = "LBL_LIVEUPDATE"
        '
        'TBX_LIVEUPDATE
        '
        resources.ApplyResources(Me.TBX_LIVEUPDATE, "TBX_LIVEUPDATE")
        Me.TBX_LIVEUPDATE.Name = "TBX_LIVEUPDATE"
        '
        'BTN_LIVEUPDATE
        '
        resources.ApplyResources(Me.BTN_LIVEUPDATE, "BTN_LIVEUPDATE")
        Me.BTN_LIVEUPDATE.Name = "BTN_LIVEUPDATE"
        '
        'FRM_CONFIGBD
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_CONFIGBD"
        Me.ShowInTaskbar = False
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TAB_WEBSERVER.ResumeLayout(False)
        Me.TAB_WEBSERVER.PerformLayout()
        Me.TAB_DB.ResumeLayout(False)
        Me.TAB_DB.PerformLayout()
        Me.TAB_MISC.ResumeLayout(False)
        Me.TAB_MISC.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbx_Nomade As System.Windows.Forms.TextBox
    Friend WithEvents chk_Nomade As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TBX_PicturePath As System.Windows.Forms.TextBox
    Friend WithEvents LBL_PicturePath As System.Windows.Forms.Label
    Friend WithEvents LBL_WORKSTATION As System.Windows.Forms.Label
    Friend WithEvents TBX_WORKSTATION As System.Windows.Forms.TextBox
    Friend WithEvents LBL_USER As System.Windows.Forms.Label
    Friend WithEvents TBX_USER As System.Windows.Forms.TextBox
    Friend WithEvents LBL_PASSWORD As System.Windows.Forms.Label
    Friend WithEvents TBX_PASSWORD As System.Windows.Forms.TextBox
    Friend WithEvents LBL_DATASOURCE As System.Windows.Forms.Label
    Friend WithEvents TBX_DATASOURCE As System.Windows.Forms.TextBox
    Friend WithEvents LBL_DATABASE As System.Windows.Forms.Label
    Friend WithEvents TBX_DATABASE As System.Windows.Forms.TextBox
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents LBL_WEBSERVER As System.Windows.Forms.Label
    Friend WithEvents TBX_WEBSERVER As System.Windows.Forms.TextBox
    Friend WithEvents LBL_REPORT As System.Windows.Forms.Label
    Friend WithEvents TBX_REPORT As System.Windows.Forms.TextBox
    Friend WithEvents BTN_REPORT As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TAB_WEBSERVER As System.Windows.Forms.TabPage
    Friend WithEvents TAB_MISC As System.Windows.Forms.TabPage
    Friend WithEvents TAB_DB As System.Windows.Forms.TabPage
    Friend WithEvents LBL_LIVEUPDATE As System.Windows.Forms.Label
    Friend WithEvents TBX_LIVEUPDATE As System.Windows.Forms.TextBox
    Friend WithEvents BTN_LIVEUPDATE As System.Windows.Forms.Button
    Friend WithEvents LBL_SECURITY As System.Windows.Forms.Label
    Friend WithEvents TBX_SECURITY As System.Windows.Forms.TextBox
    Friend WithEvents BTN_SECURITY As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TBX_SPMSERVER As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TBX_CHANNEL As System.Windows.Forms.TextBox
End Class
