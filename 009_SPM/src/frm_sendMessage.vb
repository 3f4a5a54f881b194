' Composes a message and sends it to the checked users, the checked groups or everyone. On load,
' the user and group lists are fetched through rs_FreeRequest, and each is bound to its own grid
' through a CGridBinderSPM. The three radio buttons choose the mode and which grid is visible. On
' send, the checked rows of the visible mode's binder give the recipient ids, which are packed
' with the text and the active-only flag into a TalvoVia.CAddMessage. On close, both binders get
' updateDescriptor.
Imports PeldeRex
Imports TalvoVia
Imports SPM_Core

Public Class frm_sendMessage

    Private m_dtsUsers As DTS_ADMIN_LISTE_USERORGROUP
    Private m_dtsGroups As DTS_ADMIN_LISTE_USERORGROUP
    Private m_gbUsers As CGridBinder
    Private m_gbGroups As CGridBinder

    ''' <summary>
    ''' Only the newly checked button acts, so each mode sets both grids' visibility itself.
    ''' </summary>
    Private Sub rb_User_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_User.CheckedChanged
        If rb_User.Checked Then
            grid_Users.Visible = True
            grid_groups.Visible = False


        End If
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_group.CheckedChanged
        If rb_group.Checked Then
            grid_Users.Visible = False
            grid_groups.Visible = True


        End If
    End Sub

    ''' <summary>
    ''' Everyone mode needs no selection, so both grids are hidden.
    ''' </summary>
    Private Sub rb_all_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_all.CheckedChanged
        If rb_all.Checked Then
            grid_Users.Visible = False
            grid_groups.Visible = False

        End If
    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Depends on init having created both binders during Load.
    ''' </summary>
    Private Sub frm_admin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        m_gbUsers.updateDescriptor()
        m_gbGroups.updateDescriptor()

    End Sub

    Private Sub frm_sendMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        init()

    End Sub

    Private Sub init()
        m_dtsUsers = rs_FreeRequest.getUserList()
        m_dtsGroups = rs_FreeRequest.getGroupList()
        m_gbUsers = New CGridBinderSPM(2093, grid_Users)
        m_gbGroups = New CGridBinderSPM(2094, grid_groups)

        m_gbUsers.setDataSource(m_dtsUsers)

        m_gbGroups.setDataSource(m_dtsGroups)

        ' The grids are made editable so that each row's checked flag can be ticked.
        grid_Users.ReadOnly = False
        grid_groups.ReadOnly = False


    End Sub

    Private Sub btn_send_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_send.Click
        Dim createObj As New TalvoVia.CAddMessage()
        Dim row As DTS_ADMIN_LISTE_USERORGROUP.TBL_VGROUPE_LISTRow
        If rb_User.Checked Then
            createObj.typeDestinataire = TalvoVia.CAddMessage.eTypeDestinataire.userSPM
            ' Walks the binder's list of DataRowView items and reads each underlying typed row;
            ' user rows are also read as TBL_VGROUPE_LISTRow.
            For Each row0 As DataRowView In m_gbUsers.Bind.List
                row = row0.Row
                If row.checked Then
                    createObj.idUsers.Add(row.id)
                End If
            Next
            ' With no user ticked, the handler returns silently: nothing is sent and no
            ' confirmation appears.
            If createObj.idUsers.Count = 0 Then
                Exit Sub
            End If
        ElseIf rb_group.Checked Then
            createObj.typeDestinataire = TalvoVia.CAddMessage.eTypeDestinataire.groupSPM
            Dim rowGrp As DTS_ADMIN_LISTE_USERORGROUP.TBL_VGROUPE_LISTRow
            For Each rowGrp00 As DataRowView In m_gbGroups.Bind.List
                rowGrp = rowGrp00.Row

                If rowGrp.checked Then
                    createObj.idGroups.Add(rowGrp.id)
                End If
            Next
            If createObj.idGroups.Count = 0 Then
                Exit Sub
            End If
        ElseIf rb_all.Checked Then
            ' No id list is filled here; the recipient type alone selects everyone.
            createObj.typeDestinataire = TalvoVia.CAddMessage.eTypeDestinataire.all

        End If
        createObj.message = replaceInvalidChars(tbx_message.Text)
        createObj.onlyActif = chk_activeonly.Checked
        rs_FreeRequest.AddMessage(createObj, User.IDUser)
        MessageBox.Show("Message sent", "", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
    End Sub

    ''' <summary>
    ''' Doubles every single and double quote, so the input O'Neil "hi" becomes O''Neil ""hi"".
    ''' </summary>
    Private Function replaceInvalidChars(ByVal requete As String) As String
        requete = requete.Replace("'", "''")
        requete = requete.Replace("""", """""")
        Return requete
    End Function
End Class
