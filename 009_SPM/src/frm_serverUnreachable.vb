Imports System.Windows.Forms

Public Class frm_serverUnreachable

    Public Enum ePingState
        PingOK
        PingNotOK
        PingReconnected
    End Enum

    ''' <summary>
    ''' True while isPing runs; the Finally clears it only after any reconnect dialog has closed, so
    ''' it stays True for the whole dialog.
    ''' </summary>
    Public Shared m_PingingInProgres As Boolean = False


    Private WithEvents m_timer As New Timer
    Private m_isPingOk As Boolean = False

    ''' <summary>
    ''' Pings the server once with a 10-second timeout, skipping the ping for "DEV" and "MONOPOSTE".
    ''' A failed or throwing ping opens the modal reconnect dialog and returns its outcome.
    ''' </summary>
    Public Shared Function isPing() As ePingState
        m_PingingInProgres = True
        Dim url As String = m_urlServer
        Select Case url
            Case "DEV", "MONOPOSTE"
                ' This early return is outside the Try, so it has to clear the flag itself.
                m_PingingInProgres = False
                Return ePingState.PingOK
        End Select

        Try
            If My.Computer.Network.Ping(url, 1000 * 10) = False Then Return AttendReconnexion()
        Catch ex As Exception
            Return AttendReconnexion()
        Finally
            m_PingingInProgres = False
        End Try
        Return ePingState.PingOK
    End Function

    ''' <summary>
    ''' Shows the window until the user closes it. Only Yes, given after a ping that answered,
    ''' counts as reconnected.
    ''' </summary>
    Private Shared Function AttendReconnexion() As ePingState
        Using fPIng As New frm_serverUnreachable
            If fPIng.ShowDialog = Windows.Forms.DialogResult.Yes Then Return ePingState.PingReconnected
            Return ePingState.PingNotOK
        End Using
    End Function


    Private Sub btn_start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_start.Click

        pb.Visible = True
        btn_close.Text = "Close"
        lbl_etatserver.Text = "Testing..."
        ' Retries every 10 seconds, and each tick's ping waits at most 1000 ms.
        m_timer.Interval = 1000 * 10
        m_isPingOk = False
        m_timer.Start()
        ' Runs the first attempt at once instead of waiting 10 seconds for the first tick.
        m_timer_Tick(Nothing, Nothing)
    End Sub

    Private Sub frm_serverUnreachable_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Stops the retries once the dialog closes, whether through a button or the window's close
        ' box.
        m_timer.Stop()
    End Sub

    Private Sub frm_serverUnreachable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        pb.Visible = False
        ' Inserts the server name in place of the [SERVER] placeholder in the label.
        lbl_unableping.Text = lbl_unableping.Text.Replace("[SERVER]", m_urlServer)
    End Sub

    Private Sub m_timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_timer.Tick
        Dim url As String = m_urlServer
        Try
            ' Only a successful ping stops the timer and disables Start. A failed ping leaves the
            ' timer running for the next tick.
            If My.Computer.Network.Ping(url, 1000) = True Then
                lbl_etatserver.Text = "Connection OK !"
                btn_close.Text = "Continue"
                m_isPingOk = True
                m_timer.Stop()
                pb.Visible = False
                btn_start.Enabled = False
                Picture_OK.Visible = True
            End If
        Catch ex As Exception
            ' A throwing ping counts as a failed attempt, and the timer keeps retrying.
            ex = Nothing
        End Try
    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        ' Assigning DialogResult closes the modal dialog. Closing the window instead gives Cancel,
        ' which AttendReconnexion also reports as PingNotOK.
        If m_isPingOk = True Then
            Me.DialogResult = DialogResult.Yes
        Else
            Me.DialogResult = DialogResult.No
        End If
    End Sub

End Class
