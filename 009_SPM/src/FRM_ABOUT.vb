''' <summary>
''' Shows the application's product version on load and clears the registration label. Clicking the
''' form's own surface closes it, while clicking the contact link passes that link's displayed text
''' to OuvreMail.
''' </summary>
Public Class FRM_ABOUT

    Private Sub FRM_ABOUT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        Me.Close()
    End Sub

    Private Sub FRM_ABOUT_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    Private Sub FRM_ABOUT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.LBL_APPVERSION.Text = Application.ProductVersion

        LBL_APPREGISTRATION.Text = ""

    End Sub

    Private Sub LNK_APPCONTACT1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LNK_APPCONTACT1.LinkClicked
        OuvreMail(LNK_APPCONTACT1.Text)
    End Sub

End Class
