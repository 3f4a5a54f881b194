''' <summary>
''' The error dialog: a message, the icon of its kind, and the technical details (the exception
''' text and stack) behind a Details button. Shown with ShowDialog, then disposed by the caller.
''' </summary>
Public Class FRM_Erreur
    Inherits System.Windows.Forms.Form

    Public Enum MessageErreurIcone
        Asterisk
        [Error]
        Exclamation
        Information
        None
        Question
        Warning
    End Enum

    Private PCT_ICONE As New PictureBox
    Private LBL_MESSAGE As New Label
    Private TBX_DETAILS As New TextBox
    Private WithEvents BTN_OK As New Button
    Private WithEvents BTN_DETAILS As New Button
    ''' <summary>
    ''' Client height with the details hidden, taken once in the constructor. The Details handler
    ''' sizes from this value, so toggling twice brings the dialog back to exactly 150.
    ''' </summary>
    Private HauteurSansDetails As Integer

    '---------------------------------------------------------------------------
    ' PROCEDURE : FRM_Erreur
    ' PARAMETRES :
    '   MessageErreur (String) : message affiché
    '   Details (String) : texte technique (exception, pile d'appels), caché au départ
    '   Titre (String) : titre de la fenêtre
    '   Icone (MessageErreurIcone) : icône affichée
    '---------------------------------------------------------------------------
    Public Sub New(ByVal MessageErreur As String, ByVal Details As String, ByVal Titre As String, _
                   Optional ByVal Icone As MessageErreurIcone = MessageErreurIcone.Error)
        MyBase.New()

        Me.Text = Titre
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(460, 150)
        ' At a height of 150 the details box, placed at y 150, sits just below the visible area
        ' until it is expanded.
        HauteurSansDetails = Me.ClientSize.Height

        PCT_ICONE.SetBounds(12, 12, 32, 32)
        PCT_ICONE.Image = IconeDe(Icone)

        LBL_MESSAGE.SetBounds(56, 12, 392, 90)
        LBL_MESSAGE.Text = MessageErreur

        BTN_OK.Text = "OK"
        BTN_OK.SetBounds(373, 112, 75, 25)
        BTN_OK.DialogResult = DialogResult.OK

        BTN_DETAILS.Text = "Details >>"
        BTN_DETAILS.SetBounds(12, 112, 90, 25)
        ' With null or empty details the button stays disabled, so the empty box can never be
        ' shown.
        BTN_DETAILS.Enabled = Not String.IsNullOrEmpty(Details)

        TBX_DETAILS.Multiline = True
        TBX_DETAILS.ReadOnly = True
        TBX_DETAILS.ScrollBars = ScrollBars.Both
        TBX_DETAILS.WordWrap = False
        ' Expanding adds 190 to the height: 180 for this box plus a 10-pixel margin. The box then
        ' ends at 330 in a 340-high client area.
        TBX_DETAILS.SetBounds(12, 150, 436, 180)
        TBX_DETAILS.Text = Details
        TBX_DETAILS.Visible = False

        Me.Controls.AddRange(New Control() {PCT_ICONE, LBL_MESSAGE, BTN_OK, BTN_DETAILS, TBX_DETAILS})
        Me.AcceptButton = BTN_OK
        ' Escape is mapped to the OK button too, so both Enter and Escape end the dialog with
        ' DialogResult.OK.
        Me.CancelButton = BTN_OK
    End Sub

    ''' <summary>
    ''' Warning and Exclamation share one system icon, as do Information and Asterisk. None and any
    ''' other value give Nothing, which leaves the picture box empty.
    ''' </summary>
    Private Shared Function IconeDe(ByVal Icone As MessageErreurIcone) As Image
        Select Case Icone
            Case MessageErreurIcone.Error : Return SystemIcons.Error.ToBitmap
            Case MessageErreurIcone.Warning, MessageErreurIcone.Exclamation : Return SystemIcons.Warning.ToBitmap
            Case MessageErreurIcone.Question : Return SystemIcons.Question.ToBitmap
            Case MessageErreurIcone.Information, MessageErreurIcone.Asterisk : Return SystemIcons.Information.ToBitmap
            Case Else : Return Nothing
        End Select
    End Function

    Private Sub BTN_DETAILS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_DETAILS.Click
        ' Visibility is toggled first, and the new state then decides the height and the arrow
        ' text.
        TBX_DETAILS.Visible = Not TBX_DETAILS.Visible
        If TBX_DETAILS.Visible Then
            Me.ClientSize = New Size(Me.ClientSize.Width, HauteurSansDetails + 190)
            BTN_DETAILS.Text = "Details <<"
        Else
            Me.ClientSize = New Size(Me.ClientSize.Width, HauteurSansDetails)
            BTN_DETAILS.Text = "Details >>"
        End If
    End Sub

    Private Sub BTN_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_OK.Click
        ' DialogResult is already OK from the button's property when the form closes.
        Me.Close()
    End Sub

End Class
