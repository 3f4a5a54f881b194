''' <summary>
''' The user's note pad (toolbar button "SpmNotes"): three pages of free text. Its place, size,
''' active page and texts are kept per user by CBlockNote (table BLOCK), read when the pad first
''' loads and written by save when the main window closes.
''' </summary>
Public Class FRM_BlockNote
    Inherits System.Windows.Forms.Form

    Private m_block As CBlockNote
    Private TAB_NOTES As New TabControl
    Private TBX_NOTES(2) As TextBox

    Public Sub New()
        MyBase.New()
        Me.Text = "Notes"
        Me.StartPosition = FormStartPosition.Manual
        Me.ClientSize = New Size(320, 260)
        TAB_NOTES.Dock = DockStyle.Fill
        For i As Integer = 0 To 2
            Dim page As New TabPage(CStr(i + 1))
            TBX_NOTES(i) = New TextBox
            TBX_NOTES(i).Multiline = True
            TBX_NOTES(i).ScrollBars = ScrollBars.Vertical
            TBX_NOTES(i).Dock = DockStyle.Fill
            page.Controls.Add(TBX_NOTES(i))
            TAB_NOTES.TabPages.Add(page)
        Next
        Me.Controls.Add(TAB_NOTES)
    End Sub

    Private Sub FRM_BlockNote_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not m_block Is Nothing Then Return
        m_block = New CBlockNote(User.IDUser)
        If m_block.getGeneralInfos() Then
            Me.Location = New Point(m_block.posX, m_block.posY)
            If m_block.width > 0 AndAlso m_block.height > 0 Then Me.Size = New Size(m_block.width, m_block.height)
            TBX_NOTES(0).Text = m_block.text1
            TBX_NOTES(1).Text = m_block.text2
            TBX_NOTES(2).Text = m_block.text3
            If m_block.activeTab >= 0 AndAlso m_block.activeTab < TAB_NOTES.TabCount Then TAB_NOTES.SelectedIndex = m_block.activeTab
        End If
    End Sub

    ''' <summary>
    ''' The pad hides instead of closing, so its texts stay until the main window closes.
    ''' </summary>
    Private Sub FRM_BlockNote_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing AndAlso Not m_MDI Is Nothing AndAlso Not m_MDI.IsDisposed AndAlso m_MDI.Visible Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Writes the pad to the database; a pad never opened has nothing to write.
    ''' </summary>
    Public Sub save()
        If m_block Is Nothing Then Return
        m_block.posX = Me.Left
        m_block.posY = Me.Top
        m_block.width = Me.Width
        m_block.height = Me.Height
        m_block.activeTab = TAB_NOTES.SelectedIndex
        m_block.text1 = TBX_NOTES(0).Text
        m_block.text2 = TBX_NOTES(1).Text
        m_block.text3 = TBX_NOTES(2).Text
        m_block.visible = Me.Visible
        m_block.save()
    End Sub

End Class
