' Lets the current user change their password in an MDI child window. Any edit to the three boxes
' sets changement, and only then does closing ask whether to save. Saving requires the encrypted
' old password to equal User.Password and the confirmation to match the new one, after which
' EnregistrePassword sends the encrypted new value to webUser.ModifyPassword. The close is
' cancelled when validation fails, when the user picks Cancel, or when User.Password does not end
' up equal to the encrypted new password.
Imports System.ComponentModel


Public Class FRM_PwdChange

    ''' <summary>
    ''' This is set by any text change and never reset here, so once the user types, every close
    ''' asks the question.
    ''' </summary>
    Dim changement As Boolean = False

    Private Sub FRM_GeneralData_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    ''' <summary>
    ''' Keeps one password window per MDI parent: if another one is already open, this instance is
    ''' disposed and the existing one is activated. MdiParent must be set before calling.
    ''' </summary>
    Public Sub open()
        Dim f As Form
        For Each f In Me.MdiParent.MdiChildren
            If TypeOf f Is FRM_PwdChange And f IsNot Me Then
                Me.Dispose()
                f.Activate()
                Exit Sub
            End If
        Next
        f = Nothing
        Me.Show()
    End Sub

    Private Sub FRM_PwdChange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitStyle(Me)
    End Sub

    Private Sub FRM_PwdChange_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If changement Then
            Dim result As DialogResult = MessageBox.Show(ressource.GetString("Question_SaveNewPassword"), ressource.GetString("Title_ChangePassword"), MessageBoxButtons.YesNoCancel)
            ' Yes validates and saves, Cancel keeps the form open, and No lets it close with
            ' nothing saved.
            If result = Windows.Forms.DialogResult.Yes Then
                InitErrorProvider()
                If VerifValeurs() Then
                    EnregistrePassword()
                    ' User.Password changes only when the service call succeeds, so a mismatch
                    ' here means the save failed and the form stays open.
                    If User.Password <> EncryptData(TBX_NEWPWD.Text) Then
                        e.Cancel = True
                    End If
                Else
                    e.Cancel = True
                End If
            ElseIf result = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears earlier error marks before VerifValeurs sets new ones. TBX_NEWPWD never gets a mark.
    ''' </summary>
    Private Sub InitErrorProvider()
        ErrorProvider.SetError(TBX_OLDPWD, "")
        ErrorProvider.SetError(TBX_CONFIRMPWD, "")
    End Sub


    Private Function VerifValeurs() As Boolean
        Dim ret As Boolean = True
        ' The typed old password is encrypted and compared with the stored encrypted value. The
        ' confirmation is checked only when that passes, so at most one error shows.
        If EncryptData(TBX_OLDPWD.Text) = User.Password Then
            If TBX_CONFIRMPWD.Text <> TBX_NEWPWD.Text Then
                ErrorProvider.SetError(TBX_CONFIRMPWD, ressource.GetString("Various_WrongPasswordConfirm"))
                ret = False
            End If
        Else
            ErrorProvider.SetError(TBX_OLDPWD, ressource.GetString("Various_WrongPassword"))
            ret = False
        End If

        VerifValeurs = ret
    End Function

    Private Sub EnregistrePassword()
        DebutAttente()

        ' User.Password is set only after the service call succeeds, so it keeps the old value
        ' when the call fails.
        Try
            webUser.ModifyPassword(User.IDUser, EncryptData(TBX_NEWPWD.Text))
            User.Password = EncryptData(TBX_NEWPWD.Text)
        Catch ex As Exception
            Dim myError As New FRM_Erreur(ressource.GetString("Error_ModifyingPassword"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_User"), FRM_Erreur.MessageErreurIcone.Error)
            myError.ShowDialog()
            myError.Dispose()
        End Try

        ' Runs after the Try whether or not the call failed, pairing with DebutAttente above.
        FinAttente(False)
    End Sub
    Private Sub TBX_OLDPWD_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBX_OLDPWD.TextChanged, TBX_NEWPWD.TextChanged, TBX_CONFIRMPWD.TextChanged
        changement = True
    End Sub
    Private Sub TBX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBX_OLDPWD.KeyPress, TBX_NEWPWD.KeyPress, TBX_CONFIRMPWD.KeyPress
        ' Double-quote characters are swallowed, so none can be typed into any of the three
        ' password boxes.
        If e.KeyChar = """" Then
            e.Handled = True
        End If
    End Sub
End Class
