''' <summary>
''' Error dialog whose text box is prefilled on load with the localized default comment; its close
''' handler runs no code.
''' </summary>
Public Class FRM_ERREUR_SENDMAIL


    Private Sub FRM_ERREUR_SENDMAIL_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub FRM_ERREUR_SENDMAIL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.TextBox.Text = GetLocalStr("Error_SPM_DEFAULT_COMMENT")
    End Sub
End Class
