''' <summary>
''' The sign-in window of the start (main): the login and the password typed. OK gives them back
''' to main, which asks the server (RSUser.getInfosByLogin) and shows the window again on a refusal;
''' Cancel ends the start.
''' </summary>
Public Class FRM_Login
    Inherits System.Windows.Forms.Form

    Private LBL_LOGIN As New Label
    Private TBX_LOGIN As New TextBox
    Private LBL_PASSWORD As New Label
    Private TBX_PASSWORD As New TextBox
    Private BTN_OK As New Button
    Private BTN_CANCEL As New Button

    Public Sub New()
        MyBase.New()
        Me.Text = Application.ProductName
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(300, 110)
        LBL_LOGIN.Text = "Login"
        LBL_LOGIN.SetBounds(12, 15, 80, 20)
        TBX_LOGIN.SetBounds(96, 12, 192, 20)
        LBL_PASSWORD.Text = "Password"
        LBL_PASSWORD.SetBounds(12, 41, 80, 20)
        TBX_PASSWORD.SetBounds(96, 38, 192, 20)
        TBX_PASSWORD.PasswordChar = "*"c
        BTN_OK.Text = "OK"
        BTN_OK.DialogResult = DialogResult.OK
        BTN_OK.SetBounds(132, 74, 75, 25)
        BTN_CANCEL.Text = "Cancel"
        BTN_CANCEL.DialogResult = DialogResult.Cancel
        BTN_CANCEL.SetBounds(213, 74, 75, 25)
        Me.Controls.AddRange(New Control() {LBL_LOGIN, TBX_LOGIN, LBL_PASSWORD, TBX_PASSWORD, BTN_OK, BTN_CANCEL})
        Me.AcceptButton = BTN_OK
        Me.CancelButton = BTN_CANCEL
    End Sub

    ''' <summary>
    ''' The login typed; set by main to the last one when the password was refused.
    ''' </summary>
    Public Property Login() As String
        Get
            Return TBX_LOGIN.Text
        End Get
        Set(ByVal value As String)
            TBX_LOGIN.Text = value
        End Set
    End Property

    Public ReadOnly Property MotDePasse() As String
        Get
            Return TBX_PASSWORD.Text
        End Get
    End Property

    Private Sub FRM_Login_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If TBX_LOGIN.Text = "" Then TBX_LOGIN.Focus() Else TBX_PASSWORD.Focus()
    End Sub

End Class
