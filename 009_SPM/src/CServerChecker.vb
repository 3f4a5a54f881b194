' Polls the server on a Windows Forms timer for the current user's session state and any pending
' messages. On each tick, CheckOnServer stops the timer and queries rs_FreeRequest with
' User.IDUser and User.SessionUser. If the session is usurped or expired, it warns the user and
' disposes m_MDI. It then shows each returned message in its own box and restarts the timer.
' registerSession draws the random session number that later checks send, and records it on the
' server for the user.
Imports SPM.Tiers
Imports SPM.Articles
Imports SPM_Core

Public Class CServerChecker

    Private WithEvents m_timer As Windows.Forms.Timer

    Public Sub New()
        m_timer = New Windows.Forms.Timer()
        ' The interval comes from the shared constants at construction, but the timer stays idle
        ' until Start is called.
        m_timer.Interval = DonneesStandard.Constantes.IntervalServerChecker
    End Sub

    Public Sub Start()
        m_timer.Start()
    End Sub

    Public Sub [Stop]()
        m_timer.Stop()
    End Sub

    Public Property Interval() As Integer
        Get
            Return m_timer.Interval
        End Get
        Set(ByVal value As Integer)
            ' Zero or negative values are ignored and the previous interval is kept, since
            ' Windows.Forms.Timer rejects intervals below 1.
            If value > 0 Then
                m_timer.Interval = value
            End If
        End Set
    End Property

    Public Sub CheckOnServer()
        ' The check is skipped while the unreachable-server form is pinging; the timer keeps
        ' running, so the next tick tries again.
        If frm_serverUnreachable.m_PingingInProgres Then
            Exit Sub
        End If

        ' Stopping first keeps Tick from re-entering CheckOnServer while a modal message box is
        ' open, because MessageBox.Show keeps pumping UI messages.
        m_timer.Stop()
        Try
            Dim response As TalvoVia.CServerMessageData = rs_FreeRequest.getServerMessages(User.IDUser, User.SessionUser)

            If response.IsSessionValide = TalvoVia.CServerMessageData.eSessionState.sesUsurped Then
                MessageBox.Show(GetLocalStr("userSessionUsurped"), GetLocalStr("Title_Information"), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                m_MDI.Dispose()
            ElseIf response.IsSessionValide = TalvoVia.CServerMessageData.eSessionState.sesExpired Then
                MessageBox.Show(GetLocalStr("userSessionExpired"), GetLocalStr("Title_Information"), MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                m_MDI.Dispose()
            End If

            For Each messageItem As TalvoVia.CServerMessageData.sMessage In response.Messages

                ' "HH" is a 24-hour clock, so 14:30 shows as 14:30.
                MessageBox.Show(messageItem.message, "Message sent by " + messageItem.sender + " at " + messageItem.date.ToString("dd MM yyyy") + ", " + messageItem.date.ToString("HH:mm") + "            ", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Next
            Me.m_timer.Start()
        Catch ex As Exception
            Throw ex
        Finally
            ' Finally restarts polling whatever happened, including when an exception propagates
            ' out of the request.
            Me.m_timer.Start()
        End Try


    End Sub

    Private Sub m_timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_timer.Tick
        Me.CheckOnServer()
    End Sub

    Public Shared Sub registerSession()
        Using rng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
            Dim bytes(3) As Byte
            rng.GetBytes(bytes)
            ' Four random bytes become a UInt32, and Mod 999999999 keeps the value between 0 and
            ' 999999998, which fits an Int32 so CInt cannot overflow; for example 4294967295 gives
            ' 294967299.
            User.SessionUser = CInt(BitConverter.ToUInt32(bytes, 0) Mod 999999999UI)
        End Using
        rs_FreeRequest.registerIDSession(User.IDUser, User.SessionUser)
    End Sub

End Class
