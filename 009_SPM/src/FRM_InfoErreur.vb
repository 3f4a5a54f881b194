''' <summary>
''' Shows an error message in a dialog that toggles between a collapsed and an expanded size, and
''' the expanded part lists details fetched through the webErrorInfo web service. The constructor
''' sets the title, text and icon, and starts the dialog collapsed. It hides the details controls
''' when EnableDetails is False. The first successful click on the details button loads the rows for
''' IDSessionErreur into LST_DETAILS, and later clicks only resize the dialog. On close, if the
''' details button is visible, the session's error information is deleted through the same service.
''' A SoapException from either call is shown in a separate FRM_Erreur dialog instead of
''' propagating.
''' </summary>
Public Class FRM_InfoErreur

    '---------------------------------------------------------------------------
    ' PROCEDURE : FRM_InfoErreur
    ' DESCRIPTION : Constructeur du formulaire FRM_InfoErreur
    ' PARAMETRES :
    '   Titre (String) : titre de la fenêtre
    '   MessageErreur (String) : message d'erreur affiché
    '   IDSessionErreur (Long) : identifiant de la session d'erreur
    '   Icone (MessageErreurIcone) : icône affichée
    '   Mode (Mode) : mode d'accès au service d'erreurs
    '   EnableDetails (Boolean) : affichage du bouton de détails
    '---------------------------------------------------------------------------
    Public Enum MessageErreurIcone
        Asterisk
        [Error]
        Exclamation
        Interrogation
        [Hand]
        Information
        None
        Question
        [Stop]
        Warning
    End Enum

    ''' <summary>
    ''' Ferme goes with the MinimumSize layout and Ouvert with the MaximumSize layout.
    ''' </summary>
    Private Enum EnumEtat
        Ouvert
        Ferme
    End Enum

    Private Etat As EnumEtat

    Private IDSessionErreur As Long
    ''' <summary>
    ''' Set only after the details load without a SoapException, so a failed load is attempted again
    ''' on the next click.
    ''' </summary>
    Private DetailsDejaOuvert As Boolean = False
    ''' <summary>
    ''' Passed to GetInfoError when the details are loaded. It defaults to the value 0 of
    ''' TalvoVia.Mode.
    ''' </summary>
    Private Mode As TalvoVia.Mode

    Public Sub New(ByVal Titre As String, ByVal MessageErreur As String, ByVal IDSessionErreur As Long, _
                   ByVal Icone As MessageErreurIcone, Optional ByVal Mode As TalvoVia.Mode = CType(0, TalvoVia.Mode), _
                   Optional ByVal EnableDetails As Boolean = True)
        MyBase.New()

        Me.InitializeComponent()
        ' Out of the taskbar from the start: InitStyle, changing it once the window is made, would have Mono make a
        ' second window, whose messages then reach this dialog after its caller has disposed it.
        Me.ShowInTaskbar = False
        Me.Text = Titre
        Me.RTB_ERREUR.Text = MessageErreur
        Me.IDSessionErreur = IDSessionErreur
        Me.Etat = EnumEtat.Ferme
        ' Starts collapsed, consistent with Etat being set to Ferme just above.
        Me.Size = Me.MinimumSize
        ' Only Error, Exclamation and Interrogation get a picture, taken from IMG_LIST at indexes
        ' 2, 0 and 1. Every other value clears the picture box.
        Select Case Icone
            Case MessageErreurIcone.Asterisk
                PCT_IMAGE.Image = Nothing
            Case MessageErreurIcone.Error
                PCT_IMAGE.Image = IMG_LIST.Images(2)
            Case MessageErreurIcone.Exclamation
                PCT_IMAGE.Image = IMG_LIST.Images(0)
            Case MessageErreurIcone.Hand
                PCT_IMAGE.Image = Nothing
            Case MessageErreurIcone.Information
                PCT_IMAGE.Image = Nothing
            Case MessageErreurIcone.Interrogation
                PCT_IMAGE.Image = IMG_LIST.Images(1)
            Case MessageErreurIcone.None
                PCT_IMAGE.Image = Nothing
            Case MessageErreurIcone.Question
                PCT_IMAGE.Image = Nothing
            Case MessageErreurIcone.Stop
                PCT_IMAGE.Image = Nothing
            Case MessageErreurIcone.Warning
                PCT_IMAGE.Image = Nothing

        End Select
        If Not EnableDetails Then
            Me.LST_DETAILS.Visible = False
            Me.BTN_DETAILS.Visible = False
            ' Centres BTN_OK once the details button is hidden. For example, with a form width of
            ' 400 and a button width of 80, Left = 400 / 2 - 80 / 2 = 160.
            Me.BTN_OK.Left = CInt(Me.Width / 2 - Me.BTN_OK.Width / 2)
        End If
        Me.Mode = Mode
    End Sub

    '---------------------------------------------------------------------------
    ' PROCEDURE : BTN_DETAILS_Click
    ' DESCRIPTION : Au clic sur le bouton détail
    ' PARAMETRES :
    '   sender (object) : Objet ayant déclenché l'évènement
    '   e (System.EventArgs) : agruments de l'évènement
    '---------------------------------------------------------------------------
    Private Sub BTN_DETAILS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_DETAILS.Click

        ' Each click flips Etat and swaps the form between MinimumSize and MaximumSize. The
        ' caption shows >> while collapsed and << while expanded.
        Select Case Me.Etat
            Case EnumEtat.Ouvert
                Me.Etat = EnumEtat.Ferme
                Me.Size = Me.MinimumSize
                Me.BTN_DETAILS.Text = ressource.GetString("Button_Details") & " >>"
            Case EnumEtat.Ferme
                Me.Etat = EnumEtat.Ouvert
                Me.Size = Me.MaximumSize
                Me.BTN_DETAILS.Text = ressource.GetString("Button_Details") & " <<"
        End Select

        ' The wait begun here is ended in Finally. It is ended even when an exception other than
        ' SoapException escapes.
        If Not Me.DetailsDejaOuvert Then
            Module1.DebutAttente()
            Try
                Dim dsDetail As DataSet = webErrorInfo.GetInfoError(Me.Mode, CInt(Me.IDSessionErreur))
                Dim dt As DataTable = dsDetail.Tables(0)
                Dim msg As String
                For r As Integer = 0 To dt.Rows.Count - 1
                    ' Each line is the row's first column followed by " : ". For every other
                    ' column it then appends the resource string whose key is that cell's value.
                    ' For example, a row ("E12", "Key_A") gives "E12 : " followed by the text of
                    ' Key_A.
                    msg = CStr(dt.Rows(r)(0) & " : ")
                    For i As Integer = 1 To dt.Columns.Count - 1
                        msg &= ressource.GetString(CStr(dt.Rows(r)(dt.Columns(i).ColumnName)))
                    Next
                    Me.LST_DETAILS.Items.Add(msg)
                Next
                Me.DetailsDejaOuvert = True
            Catch ex As System.Web.Services.Protocols.SoapException
                Dim frmErr As New FRM_Erreur(ressource.GetString("Error_UsingErrorInfo"), ex.Message & vbCr & ex.StackTrace, _
                                    ressource.GetString("Title_ErrorInfo"), FRM_Erreur.MessageErreurIcone.Error)
                frmErr.ShowDialog()
                frmErr.Dispose()
            Finally
                Module1.FinAttente(False)
            End Try
        End If
    End Sub

    Private Sub FRM_InfoErreur_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitStyle(Me)
        ' FinAttente(False) runs here as well as after the details fetch, once the form has been
        ' styled.
        Module1.FinAttente(False)
    End Sub

    Private Sub FRM_InfoErreur_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' BTN_DETAILS is visible only when EnableDetails was True, so the deletion runs only for
        ' dialogs that could show the details.
        If Me.BTN_DETAILS.Visible Then
            Try
                webErrorInfo.DelInfoError(CInt(Me.IDSessionErreur))
            Catch ex As System.Web.Services.Protocols.SoapException
                Dim frmErr As New FRM_Erreur(ressource.GetString("Error_UsingErrorInfo"), ex.Message & vbCr & ex.StackTrace, _
                                    ressource.GetString("Title_ErrorInfo"), FRM_Erreur.MessageErreurIcone.Error)
                frmErr.ShowDialog()
                frmErr.Dispose()
            End Try
        End If
    End Sub

    Private Sub BTN_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_OK.Click
        ' Closing raises Closed, which is where the session's error information is deleted.
        Me.Close()
    End Sub
End Class
