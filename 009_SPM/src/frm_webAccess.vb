' Dialog that edits the web login of one third party, identified by the id given to the
' constructor. Load fetches the record into the binding source. OK saves it only after the login
' and password pass the length checks, and Cancel closes without saving.
Imports SPM_Core

Public Class frm_webAccess

    Private m_idtiers As Integer

    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        ' Validate and EndEdit push pending text box edits into the bound record, so both verif
        ' and setWebAccess see the typed values.
        Me.Validate()
        Bind.EndEdit()
        If verif() = False Then
            Exit Sub
        End If

        rs_Customer.setWebAccess(Bind.DataSource)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub frm_webAccess_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Bind.DataSource = rs_Customer.getWebAccess(m_idtiers)
        Bind.ResetBindings(False)
    End Sub

    ''' <summary>
    ''' Runs both checks without stopping early, so both errors can show at once. For example, a
    ''' 2-character login and a 5-character password both fail.
    ''' </summary>
    Public Function verif() As Boolean
        verif = True
        EP.Clear()

        If tbx_login.Text.Length < 3 Then
            EP.SetError(tbx_login, "This field require at least 3 chars")
            verif = False
        End If

        If tbx_password.Text.Length < 6 Then
            EP.SetError(tbx_password, "This field require at least 6 chars")
            verif = False
        End If
    End Function

    ''' <summary>
    ''' The id is stored here so the Load handler can use it when the form is shown.
    ''' </summary>
    Public Sub New(ByVal idTiers As Integer)
        InitializeComponent()
        m_idtiers = idTiers
    End Sub

End Class
