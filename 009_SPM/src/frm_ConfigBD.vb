' Shows and edits the SPM configuration in a dialog whose behaviour depends on an opening mode (1,
' 2 or 3) given to the constructor. On load, the mode decides which boxes are editable and which
' tab shows. Boxes are then filled from the registry, and in modes 2 and 3 also from the shared
' Params object. Edits raise a change flag, which is ignored while loading. On closing with
' changes, the user is asked whether to save, mandatory fields are checked, and the values go back
' to the registry and/or Params according to the mode.
Imports System.IO
Imports Microsoft.Win32
Imports System.ComponentModel
Imports Microsoft.Win32.Registry
Imports AMS_DBTools

Public Class FRM_CONFIGBD
    ''' <summary>
    ''' Database settings exchanged with the caller through Params. They are copied into the boxes
    ''' on load and updated from the boxes on save only in modes 2 and 3, never in mode 1.
    ''' </summary>
    Dim parametres As New Params

    ''' <summary>
    ''' Set once by the constructor. Values 1, 2 and 3 drive InitModeOuverture, AfficheInfosParams,
    ''' VerifChampsObligatoires and the save on closing; any other value makes each of them do
    ''' nothing.
    ''' </summary>
    Dim Mode As Integer
    ''' <summary>
    ''' True while Load fills the boxes, so the TextChanged events raised by that filling do not
    ''' mark the form as modified.
    ''' </summary>
    Dim ChargementEnCours As Boolean = False
    ''' <summary>
    ''' Set by any edit after loading. While still False at closing, the form closes without asking
    ''' or saving.
    ''' </summary>
    Dim Changement As Boolean = False
    ''' <summary>
    ''' Becomes True once the right code is entered in TBX_SECURITY. Nothing sets it back to False,
    ''' so the database fields stay shown for the rest of the form's life.
    ''' </summary>
    Dim IsSecurityOK As Boolean = False

    Public Property Params() As Params
        Get
            Return parametres
        End Get
        Set(ByVal Value As Params)
            parametres = Value
        End Set
    End Property
    Public ReadOnly Property ModeOuverture() As Integer
        Get
            Return Mode
        End Get
    End Property
    ''' <summary>
    ''' Reads the box directly, so the caller gets the typed value even when it was not saved.
    ''' </summary>
    Public ReadOnly Property URL() As String
        Get
            Return TBX_WEBSERVER.Text
        End Get
    End Property
    Public Sub New(ByVal Mode As Integer)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        Me.Mode = Mode
    End Sub
    ''' <summary>
    ''' Runs after Load and again each time the form is activated. AfficheInfosDB then sets Enabled
    ''' on the database boxes from IsSecurityOK, which replaces the Enabled values InitModeOuverture
    ''' gave those boxes.
    ''' </summary>
    Private Sub FRM_CONFIGBD_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        AfficheInfosDB()
    End Sub

#Region "Load et Closing"
    Private Sub FRM_CONFIGBD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Order matters: styling, then mode-based enabling, then filling. Any exception is shown
        ' in FRM_Erreur and the form still opens.
        Try
            ChargementEnCours = True
            InitStyle(Me)
            InitModeOuverture()
            AfficheInfosParams()
            ChargementEnCours = False
        Catch ex As Exception
            Dim f As New FRM_Erreur(ressource.GetString("Error_SPM"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_SPM"), FRM_Erreur.MessageErreurIcone.Error)
            f.ShowDialog()
            f.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Writes the web server, channel, report, update and nomad settings to the shared
    ''' m_SPMRegistryKey. It also keeps m_urlServer in step with the saved server box, because
    ''' ReadConfigDansBaseDeRegistre fills TBX_SPMSERVER from m_urlServer rather than from the
    ''' registry.
    ''' </summary>
    Private Sub WriteConfigDansBaseDeRegistre()

        Dim regSPM As RegistryKey = m_SPMRegistryKey

        regSPM.SetValue("URL", TBX_WEBSERVER.Text)
        regSPM.SetValue("URLSERVER", TBX_SPMSERVER.Text)
        m_urlServer = TBX_SPMSERVER.Text
        regSPM.SetValue("TCPChannel", TBX_CHANNEL.Text)
        regSPM.SetValue("Report", TBX_REPORT.Text)
        regSPM.SetValue("SPMUpdate", TBX_LIVEUPDATE.Text)
        ' A Boolean is not a native registry type, so SetValue stores it as its text, "True" or
        ' "False".
        regSPM.SetValue("isNomade", chk_Nomade.Checked)
        regSPM.SetValue("Site", tbx_Nomade.Text)

        ' Only the local reference is cleared; the shared key is not closed here.
        regSPM = Nothing
    End Sub
    ''' <summary>
    ''' Copies the database boxes into parametres, so the caller sees the new values through Params;
    ''' used only when saving in modes 2 and 3.
    ''' </summary>
    Private Sub SetDataFromDBParam()
        parametres.WorkStation = TBX_WORKSTATION.Text
        parametres.User = TBX_USER.Text
        parametres.Pwd = TBX_PASSWORD.Text
        parametres.DataSource = TBX_DATASOURCE.Text
        parametres.Base = TBX_DATABASE.Text
        parametres.PicturePath = TBX_PicturePath.Text
    End Sub
    Private Sub FRM_CONFIGBD_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Without any edit nothing is asked or saved, and DialogResult is left as it is.
        If Changement Then
            Dim reponse As DialogResult = MessageBox.Show(ressource.GetString("Question_SaveBeforeClosing"), ressource.GetString("Title_Configuration"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If reponse = DialogResult.Yes Then
                ' Yes marks a save attempt. VerifChampsObligatoires may switch it to No, and the
                ' close is then cancelled so the user can fix the flagged fields.
                Me.DialogResult = DialogResult.Yes
                Try
                    InitErrorProvider()
                    If VerifChampsObligatoires() Then

                        Select Case Mode
                            ' Mode 1 saves registry values only; parametres keeps its old values.
                            Case 1
                                WriteConfigDansBaseDeRegistre()
                            Case 2
                                'Si on ne sauvegarde que la config DB, le reste
                                SetDataFromDBParam()
                                ' Mode 2 writes only the report and update folders, and to
                                ' LocalMachine\Software\company\product built from the Application
                                ' names rather than to m_SPMRegistryKey. CreateSubKey opens each
                                ' level or creates it when missing, and Using closes all three
                                ' keys.
                                Using regSoft As RegistryKey = LocalMachine.CreateSubKey("Software"), regComp As RegistryKey = regSoft.CreateSubKey(Application.CompanyName), regProd As RegistryKey = regComp.CreateSubKey(Application.ProductName)
                                    regProd.SetValue("Report", TBX_REPORT.Text)
                                    regProd.SetValue("SPMUpdate", TBX_LIVEUPDATE.Text)
                                End Using

                            Case 3
                                'Cas ou la config se fait lors d'une première install ou lors de Modifs (Par SPMMAnager) ==> on enregistre tout
                                SetDataFromDBParam()
                                WriteConfigDansBaseDeRegistre()
                        End Select
                    Else
                        Me.DialogResult = Windows.Forms.DialogResult.No
                        e.Cancel = True
                    End If
                Catch ex As Exception
                    ' A failure while saving shows the error and sets No, but e.Cancel stays
                    ' False, so the form still closes.
                    Dim f As New FRM_Erreur(ressource.GetString("Error_SPM"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_SPM"), FRM_Erreur.MessageErreurIcone.Error)
                    f.ShowDialog()
                    f.Dispose()
                    Me.DialogResult = DialogResult.No
                End Try
            ElseIf reponse = DialogResult.No Then
                ' No closes the form without saving.
                Me.DialogResult = Windows.Forms.DialogResult.No
            Else
                ' Cancel keeps the form open, and the change flag stays set, so the next close
                ' asks again.
                Me.DialogResult = Windows.Forms.DialogResult.No
                e.Cancel = True
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Shared by several boxes. TBX_SPMSERVER, TBX_CHANNEL, TBX_SECURITY, tbx_Nomade and
    ''' TBX_PicturePath have their own handlers that do the same.
    ''' </summary>
    Private Sub TBX_DATABASE_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBX_WEBSERVER.TextChanged, TBX_REPORT.TextChanged, TBX_WORKSTATION.TextChanged, TBX_USER.TextChanged, TBX_PASSWORD.TextChanged, TBX_LIVEUPDATE.TextChanged, TBX_DATASOURCE.TextChanged, TBX_DATABASE.TextChanged
        If Not ChargementEnCours Then Changement = True
    End Sub
    Private Sub TBX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBX_WEBSERVER.KeyPress, TBX_REPORT.KeyPress, TBX_WORKSTATION.KeyPress, TBX_USER.KeyPress, TBX_PASSWORD.KeyPress, TBX_DATASOURCE.KeyPress, TBX_DATABASE.KeyPress

        ' Drops typed double-quote characters by marking the key as handled. Text set in code,
        ' pasted, or coming from the folder dialog is not filtered here.
        If e.KeyChar = """" Then e.Handled = True

        ' Any character key counts as an edit, even a blocked quote.
        If Not ChargementEnCours Then Changement = True

    End Sub

    Private Sub BTN_REPORT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_REPORT.Click
        ' A chosen folder changes the box text, whose TextChanged marks the form modified;
        ' cancelling the dialog leaves the box unchanged.
        If FolderBrowserDialog1.ShowDialog = DialogResult.OK Then
            TBX_REPORT.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub
    Private Sub BTN_LIVEUPDATE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_LIVEUPDATE.Click
        If FolderBrowserDialog1.ShowDialog = DialogResult.OK Then
            TBX_LIVEUPDATE.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub
    Private Sub InitModeOuverture()
        Try
            'Par défaut la tab de config webserver est ouverte
            Select Case Mode
                Case 1
                    'Si on ne sauvegarde que la config Webserver, le reste est grisé
                    TBX_DATABASE.Enabled = False
                    TBX_DATASOURCE.Enabled = False
                    TBX_PASSWORD.Enabled = False
                    TBX_USER.Enabled = False
                    TBX_WORKSTATION.Enabled = False
                    TBX_WEBSERVER.Enabled = True
                    TabControl1.SelectedIndex = 0
                Case 2
                    '' de même si on ne sauvegarde que la config DB
                    TBX_DATABASE.Enabled = True
                    TBX_DATASOURCE.Enabled = True
                    TBX_PASSWORD.Enabled = True
                    TBX_USER.Enabled = True
                    TBX_WORKSTATION.Enabled = True
                    TBX_WEBSERVER.Enabled = False
                    'ici la tab Config DB est ouverte
                    TabControl1.SelectedIndex = 1
                Case 3
                    'Cas ou la config se fait lors d'une première install ou lors de Modifs (Par SPMMAnager)
                    TBX_DATABASE.Enabled = True
                    TBX_DATASOURCE.Enabled = True
                    TBX_PASSWORD.Enabled = True
                    TBX_USER.Enabled = True
                    TBX_WORKSTATION.Enabled = True
                    TBX_WEBSERVER.Enabled = True
            End Select
        Catch ex As Exception
            Dim f As New FRM_Erreur(ressource.GetString("Error_SPM"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_SPM"), FRM_Erreur.MessageErreurIcone.Error)
            f.ShowDialog()
            f.Dispose()
        End Try
    End Sub
    Private Sub ReadConfigDansBaseDeRegistre()
        Dim regSPM As RegistryKey = m_SPMRegistryKey

        ' Each GetValue default applies when the value is missing, so a fresh key yields a fixed
        ' default URL, empty folders, channel 8080 and an unticked nomad box.
        TBX_WEBSERVER.Text = regSPM.GetValue("URL", "http://intranet.example/WebSetup")
        TBX_SPMSERVER.Text = m_urlServer
        ' The value is a number when the default is used, and the text written by
        ' WriteConfigDansBaseDeRegistre otherwise; ToString gives text in both cases.
        TBX_CHANNEL.Text = regSPM.GetValue("TCPChannel", 8080).ToString
        TBX_REPORT.Text = regSPM.GetValue("Report", "")
        TBX_LIVEUPDATE.Text = regSPM.GetValue("SPMUpdate", "")
        ' A missing value gives 0, which converts to False. A saved value is the text "True" or
        ' "False" and goes through the implicit conversion to Boolean.
        chk_Nomade.Checked = regSPM.GetValue("isNomade", 0) 'Cette condition est testée pour ne pas générer d'erreur cast impossible String=>Bool
        tbx_Nomade.Text = regSPM.GetValue("Site", "")

        regSPM = Nothing
    End Sub
    ''' <summary>
    ''' The reverse of SetDataFromDBParam: copies parametres into the database boxes during Load.
    ''' </summary>
    Private Sub SetDBParamFromData()
        TBX_WORKSTATION.Text = parametres.WorkStation
        TBX_USER.Text = parametres.User
        TBX_PASSWORD.Text = parametres.Pwd
        TBX_DATASOURCE.Text = parametres.DataSource
        TBX_DATABASE.Text = parametres.Base
        TBX_PicturePath.Text = parametres.PicturePath
    End Sub
    Private Sub AfficheInfosParams()
        Try
            ' Mode 1 fills only the registry settings and leaves the database boxes empty. Modes 2
            ' and 3 fill both, database boxes first.
            Select Case Mode
                Case 1 'Config DB + Config WebServer (App CLient)
                    ReadConfigDansBaseDeRegistre()
                Case 2
                    'Config DB  + Config Report, Local
                    SetDBParamFromData()
                    ReadConfigDansBaseDeRegistre()
                Case 3 'Cas ou la config se fait lors d'une première install ou lors de Modifs
                    SetDBParamFromData()
                    ReadConfigDansBaseDeRegistre()
            End Select
        Catch ex As Exception
            Dim f As New FRM_Erreur(ressource.GetString("Error_SPM"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_SPM"), FRM_Erreur.MessageErreurIcone.Error)
            f.ShowDialog()
            f.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Clears error icons left by an earlier failed save before VerifChampsObligatoires sets new
    ''' ones.
    ''' </summary>
    Private Sub InitErrorProvider()
        Try
            ErrorProvider.SetError(TBX_WORKSTATION, "")
            ErrorProvider.SetError(TBX_USER, "")
            ErrorProvider.SetError(TBX_PASSWORD, "")
            ErrorProvider.SetError(TBX_DATASOURCE, "")
            ErrorProvider.SetError(TBX_DATABASE, "")
            ErrorProvider.SetError(TBX_WEBSERVER, "")
            ErrorProvider.SetError(BTN_REPORT, "")
            ErrorProvider.SetError(BTN_LIVEUPDATE, "")
        Catch ex As Exception
            Dim f As New FRM_Erreur(ressource.GetString("Error_SPM"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_SPM"), FRM_Erreur.MessageErreurIcone.Error)
            f.ShowDialog()
            f.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Shows the code prompt (label, box, button) until IsSecurityOK is True, then hides it and
    ''' shows the picture path, user, password, workstation, database and data source fields.
    ''' Because it is called from Activated, this is reapplied each time the form is activated.
    ''' </summary>
    Private Sub AfficheInfosDB()
        LBL_SECURITY.Enabled = Not (IsSecurityOK)
        LBL_SECURITY.Visible = Not (IsSecurityOK)
        TBX_SECURITY.Enabled = Not (IsSecurityOK)
        TBX_SECURITY.Visible = Not (IsSecurityOK)
        BTN_SECURITY.Enabled = Not (IsSecurityOK)
        BTN_SECURITY.Visible = Not (IsSecurityOK)

        LBL_PicturePath.Enabled = IsSecurityOK
        LBL_PicturePath.Visible = IsSecurityOK
        TBX_PicturePath.Enabled = IsSecurityOK
        TBX_PicturePath.Visible = IsSecurityOK

        LBL_USER.Enabled = IsSecurityOK
        LBL_USER.Visible = IsSecurityOK
        TBX_USER.Enabled = IsSecurityOK
        TBX_USER.Visible = IsSecurityOK

        LBL_PASSWORD.Enabled = IsSecurityOK
        LBL_PASSWORD.Visible = IsSecurityOK
        TBX_PASSWORD.Enabled = IsSecurityOK
        TBX_PASSWORD.Visible = IsSecurityOK

        LBL_WORKSTATION.Enabled = IsSecurityOK
        LBL_WORKSTATION.Visible = IsSecurityOK
        TBX_WORKSTATION.Enabled = IsSecurityOK
        TBX_WORKSTATION.Visible = IsSecurityOK

        LBL_DATABASE.Enabled = IsSecurityOK
        LBL_DATABASE.Visible = IsSecurityOK
        TBX_DATABASE.Enabled = IsSecurityOK
        TBX_DATABASE.Visible = IsSecurityOK

        LBL_DATASOURCE.Enabled = IsSecurityOK
        LBL_DATASOURCE.Visible = IsSecurityOK
        TBX_DATASOURCE.Enabled = IsSecurityOK
        TBX_DATASOURCE.Visible = IsSecurityOK
    End Sub
    ''' <summary>
    ''' Uses Me.DialogResult as a running pass/fail flag: it starts at Yes, each failed check turns
    ''' it to No, and the result is True unless it ended as No. Every check runs, so all missing
    ''' fields get their icon at once. Example: mode 2 with both folders empty sets two icons and
    ''' returns False.
    ''' </summary>
    Private Function VerifChampsObligatoires() As Boolean
        Try
            Me.DialogResult = Windows.Forms.DialogResult.Yes
            Select Case Mode
                Case 1 'Config DB + Config WebServer (App CLient)

                    If TBX_REPORT.Text = "" Then
                        ErrorProvider.SetError(BTN_REPORT, ressource.GetString("Various_FieldCompulsory"))
                        ' Only this check switches the tab, to TAB_MISC.
                        TabControl1.SelectedTab = TAB_MISC
                        Me.DialogResult = DialogResult.No
                    Else
                        ' The folder must exist only in mode 1; modes 2 and 3 accept any non-empty
                        ' text.
                        Dim di As New DirectoryInfo(TBX_REPORT.Text)
                        If Not (di.Exists) Then
                            ErrorProvider.SetError(BTN_REPORT, ressource.GetString("Various_InvalidFolder"))
                            Me.DialogResult = DialogResult.No
                        End If
                    End If
                    ' The update folder must be filled but is not checked for existence in any
                    ' mode.
                    If TBX_LIVEUPDATE.Text = "" Then
                        ErrorProvider.SetError(BTN_LIVEUPDATE, ressource.GetString("Various_FieldCompulsory"))
                        Me.DialogResult = DialogResult.No
                    End If

                Case 2 'Config DB  + Config Report, Local
                    If TBX_REPORT.Text = "" Then
                        ErrorProvider.SetError(BTN_REPORT, ressource.GetString("Various_FieldCompulsory"))
                        Me.DialogResult = DialogResult.No
                    End If
                    If TBX_LIVEUPDATE.Text = "" Then
                        ErrorProvider.SetError(BTN_LIVEUPDATE, ressource.GetString("Various_FieldCompulsory"))
                        Me.DialogResult = DialogResult.No
                    End If
                Case 3
                    If TBX_REPORT.Text = "" Then
                        ErrorProvider.SetError(BTN_REPORT, ressource.GetString("Various_FieldCompulsory"))
                        Me.DialogResult = DialogResult.No
                    End If
                    If TBX_LIVEUPDATE.Text = "" Then
                        ErrorProvider.SetError(BTN_LIVEUPDATE, ressource.GetString("Various_FieldCompulsory"))
                        Me.DialogResult = DialogResult.No
                    End If
                ' Any other mode passes, since DialogResult stays Yes.
                Case Else
            End Select
            Return Not (Me.DialogResult = Windows.Forms.DialogResult.No)
        Catch ex As Exception
            ' After the error is shown, control reaches the end with no Return, so the result is
            ' False, the default Boolean value.
            Dim f As New FRM_Erreur(ressource.GetString("Error_SPM"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_SPM"), FRM_Erreur.MessageErreurIcone.Error)
            f.ShowDialog()
            f.Dispose()
        End Try
    End Function

    Private Sub BTN_SECURITY_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_SECURITY.Click
        ' Compares the typed code with a fixed string. A match reveals the database fields at
        ' once; a wrong code does nothing and shows no message.
        If TBX_SECURITY.Text = "pastouche" Then
            IsSecurityOK = True
            AfficheInfosDB()
        End If

    End Sub


    Private Sub TBX_CHANNEL_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBX_CHANNEL.TextChanged
        If Not ChargementEnCours Then Changement = True
    End Sub

    Private Sub TBX_SPMSERVER_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBX_SPMSERVER.TextChanged
        If Not ChargementEnCours Then Changement = True
    End Sub

    Private Sub TBX_SECURITY_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBX_SECURITY.TextChanged
        ' Typing the unlock code counts as an edit, so closing afterwards asks whether to save.
        If Not ChargementEnCours Then Changement = True
    End Sub

    Private Sub chk_Nomade_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Nomade.CheckedChanged
        ' The site box is editable only while the nomad box is ticked. When loading changes the
        ' checkbox, this still runs and sets the site box; only the change flag waits for loading
        ' to end.
        tbx_Nomade.Enabled = chk_Nomade.Checked
        If Not ChargementEnCours Then Changement = True
    End Sub

    Private Sub tbx_Nomade_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbx_Nomade.TextChanged
        If Not ChargementEnCours Then Changement = True
    End Sub

    Private Sub TBX_PicturePath_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBX_PicturePath.TextChanged
        ' Picture path edits mark the form modified; the path is saved only in modes 2 and 3,
        ' through parametres.
        If Not ChargementEnCours Then Changement = True

    End Sub
End Class
