Imports TalvoVia

''' <summary>
''' A tray (BANETTE) of the general data: its name, description, and the site, department and
''' document sub-type it files. Opened as an MDI child like the comments window; it closes with
''' DialogResult Yes once saved, so the general data list reloads.
''' </summary>
Public Class FRM_Tray

#Region "Variables Privees"
    Dim ChargementEnCours As Boolean
    Dim Changement As Boolean = False
    Dim m_tray As New CTray
#End Region

    ''' <summary>
    ''' The tray shown; only IDBanette needs to be set, the rest is read on load.
    ''' </summary>
    Public Property Tray() As CTray
        Get
            Return m_tray
        End Get
        Set(ByVal value As CTray)
            m_tray = value
        End Set
    End Property

    ''' <summary>
    ''' Shows the form unless a window for the same tray is already open (that one is brought
    ''' forward and False returned). MdiParent must be set first.
    ''' </summary>
    Public Function open() As Boolean
        For Each c As Form In Me.MdiParent.MdiChildren
            If TypeOf c Is FRM_Tray AndAlso Not c Is Me AndAlso CType(c, FRM_Tray).Tray.IDBanette = m_tray.IDBanette Then
                Me.Dispose()
                c.Activate()
                Return False
            End If
        Next
        Me.Show()
        Return True
    End Function

#Region "Procedure et Fonctions"
    Private Sub FRM_Tray_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ChargementEnCours = True
        DebutAttente()
        InitStyle(Me)
        Try
            CBX_SITE.DisplayMember = "SITE"
            CBX_SITE.ValueMember = "IDSITE"
            CBX_SITE.DataSource = webSite.getListeCombo(False).Tables(0)
            CBX_DEPARTMENT.DisplayMember = "LIBELLE"
            CBX_DEPARTMENT.ValueMember = "IDDEPARTEMENT"
            CBX_DEPARTMENT.DataSource = webGeneralData.getListe(RSGeneralData.TypeParametre.Department).Tables(0)
            CBX_DOCTYPE.DisplayMember = "libelle"
            CBX_DOCTYPE.ValueMember = "idsoustypedoc"
            CBX_DOCTYPE.DataSource = rs_DocType.getSousTypeDoc.TBL_SOUSTYPEDOC

            If m_tray.IDBanette <> 0 Then
                m_tray = webGeneralData.getInfosTray(m_tray.IDBanette)
                TBX_NAME.Text = m_tray.Banette
                TBX_DESCRIPTION.Text = m_tray.Description
                CBX_SITE.SelectedValue = m_tray.IDSite
                CBX_DEPARTMENT.SelectedValue = m_tray.IDDepartement
                CBX_DOCTYPE.SelectedValue = m_tray.IDSousTypeDoc
            End If
        Catch ex As Exception
            Dim Err As New FRM_Erreur(ressource.GetString("Error_GettingTray"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Tray"), FRM_Erreur.MessageErreurIcone.Error)
            Err.ShowDialog()
            Err.Dispose()
        End Try
        FinAttente(False)
        ChargementEnCours = False
    End Sub

    Private Sub Champ_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBX_NAME.TextChanged, TBX_DESCRIPTION.TextChanged, CBX_SITE.SelectedIndexChanged, CBX_DEPARTMENT.SelectedIndexChanged, CBX_DOCTYPE.SelectedIndexChanged
        If Not ChargementEnCours Then Changement = True
    End Sub

    ''' <summary>
    ''' The name, the site, the department and the document type are required; a tray of the same
    ''' name already filed there is refused by the server.
    ''' </summary>
    Private Function EnregistreTray() As Boolean
        ErrorProvider.Clear()
        Dim ok As Boolean = True
        If TBX_NAME.Text.Trim = "" Then ErrorProvider.SetError(TBX_NAME, ressource.GetString("Various_FieldCompulsory")) : ok = False
        For Each cbx As ComboBox In New ComboBox() {CBX_SITE, CBX_DEPARTMENT, CBX_DOCTYPE}
            If IsValueNotSelected(cbx.SelectedValue) Then ErrorProvider.SetError(cbx, ressource.GetString("Various_FieldCompulsory")) : ok = False
        Next
        If Not ok Then Return False

        m_tray.Banette = TBX_NAME.Text.Trim
        m_tray.Description = TBX_DESCRIPTION.Text
        m_tray.IDSite = CInt(CBX_SITE.SelectedValue)
        m_tray.IDDepartement = CInt(CBX_DEPARTMENT.SelectedValue)
        m_tray.IDSousTypeDoc = CInt(CBX_DOCTYPE.SelectedValue)
        Try
            DebutAttente()
            Dim ID As Integer = webGeneralData.saveTray(m_tray, User.IDUser)
            FinAttente(False)
            If ID < 0 Then
                Dim frmError As New FRM_InfoErreur(ressource.GetString("Title_Tray"), ressource.GetString("Error_ExistingTray"), ID, FRM_InfoErreur.MessageErreurIcone.Warning, Mode.Ajout, False)
                frmError.ShowDialog()
                frmError.Dispose()
                Return False
            End If
            m_tray.IDBanette = ID
        Catch ex As Exception
            FinAttente(False)
            Dim Err As New FRM_Erreur(ressource.GetString("Error_SavingTray"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Tray"), FRM_Erreur.MessageErreurIcone.Error)
            Err.ShowDialog()
            Err.Dispose()
            Return False
        End Try
        Changement = False
        Return True
    End Function

    Private Sub BTN_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_OK.Click
        If EnregistreTray() Then
            Me.DialogResult = Windows.Forms.DialogResult.Yes
            Me.Close()
        End If
    End Sub

    Private Sub BTN_CANCEL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_CANCEL.Click
        Changement = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Unsaved changes: Yes saves (the window stays open if that fails), No closes without
    ''' saving, Cancel keeps the window open.
    ''' </summary>
    Private Sub FRM_Tray_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Not Changement Then Return
        Activate()
        Dim Result As DialogResult = MessageBox.Show(ressource.GetString("Question_SaveBeforeClosing"), ressource.GetString("Title_Tray"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If Result = Windows.Forms.DialogResult.Yes Then
            If EnregistreTray() Then Me.DialogResult = Windows.Forms.DialogResult.Yes Else e.Cancel = True
        ElseIf Result = Windows.Forms.DialogResult.Cancel Then
            e.Cancel = True
        End If
    End Sub
#End Region

End Class
