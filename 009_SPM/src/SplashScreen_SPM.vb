''' <summary>
''' The window shown while SPM starts. Instance is the one on screen, Nothing once it is closed.
''' </summary>
Public Class SplashScreen_SPM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the most recently constructed splash; it is cleared on close only when it still refers
    ''' to the window that is closing.
    ''' </summary>
    Private Shared m_Instance As SplashScreen_SPM
    Private LBL_TITRE As New Label

    Public Sub New()
        MyBase.New()
        Me.FormBorderStyle = FormBorderStyle.None
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ShowInTaskbar = False
        Me.ClientSize = New Size(360, 120)
        LBL_TITRE.Dock = DockStyle.Fill
        LBL_TITRE.TextAlign = ContentAlignment.MiddleCenter
        LBL_TITRE.Font = New Font(Me.Font.FontFamily, 16, FontStyle.Bold)
        ' The title is taken from the application's product name and version, so it needs no
        ' separate text to keep in step.
        LBL_TITRE.Text = Application.ProductName & " " & Application.ProductVersion
        Me.Controls.Add(LBL_TITRE)
        m_Instance = Me
    End Sub

    Public Shared ReadOnly Property Instance() As SplashScreen_SPM
        Get
            Return m_Instance
        End Get
    End Property

    Private Sub SplashScreen_SPM_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' The identity check keeps a newer splash, built before this one closed, as Instance
        ' instead of clearing it.
        If m_Instance Is Me Then m_Instance = Nothing
    End Sub

End Class
