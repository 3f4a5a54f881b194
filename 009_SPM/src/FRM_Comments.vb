' Shows, creates or edits a titled comment as an MDI child and saves it through the general-data
' web service. A dirty flag, set by TextChanged on both boxes, drives a save prompt on closing,
' and a loading flag keeps programmatic text assignments from setting it. Callers set IDComment,
' may set Titre and Commentaire, and then call open, which reuses an existing window for the same
' ID instead of showing a second one. Saving creates the comment when the ID is 0 and modifies it
' otherwise, and a reply of -1 from the service is treated as an existing comment.
Imports TalvoVia

Public Class FRM_Comments

#Region "Variables Privees"

    Dim ChargementEnCours As Boolean
    Dim Changement As Boolean = False
    Dim IDCommentaire As Integer

#End Region

    Private Sub FRM_Comments_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

    End Sub

    ''' <summary>
    ''' Requires MdiParent to be set. If another comment window holds the same ID, this form is
    ''' disposed, that window is activated and the function returns False; otherwise this form is
    ''' shown and True is returned. Two windows for new comments both hold ID 0, so the second
    ''' defers to the first.
    ''' </summary>
    Public Function open() As Boolean

        Dim c As Form

        For Each c In Me.MdiParent.MdiChildren
            If TypeOf (c) Is FRM_Comments And Not c Is Me Then
                Dim temp As FRM_Comments = CType(c, FRM_Comments)

                If temp.IDCommentaire = IDCommentaire Then
                    Me.Dispose()
                    c.Activate()
                    Exit Function
                End If
            End If
        Next

        c = Nothing

        Me.Show()

        Return True

    End Function

#Region "Procedure et Fonctions"

    Private Sub FRM_Comments_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Held True during loading so that text filled in here does not mark the form as changed.
        ChargementEnCours = True

        DebutAttente()

        InitStyle(Me)

        ' Only an existing comment is fetched; a new one starts empty.
        If IDCommentaire <> 0 Then
            AfficheInfos()
        End If

        FinAttente(False)

        ChargementEnCours = False

    End Sub

    Private Sub FRM_Comments_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Brings the window to the front before the save prompt is shown.
        Activate()

        If Changement Then
            ' The default button is No, so Enter closes without saving. Yes saves and keeps the
            ' form open if saving fails, Cancel keeps it open, and No lets the close proceed.
            Dim Result As DialogResult = MessageBox.Show(ressource.GetString("Question_SaveBeforeClosing"), ressource.GetString("Title_Comment"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            If Result = Windows.Forms.DialogResult.Yes Then
                If Not EnregistreComment() Then
                    e.Cancel = True
                    Me.DialogResult = Windows.Forms.DialogResult.Abort
                Else
                    Me.DialogResult = Windows.Forms.DialogResult.Yes
                End If
            ElseIf Result = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Me.DialogResult = Windows.Forms.DialogResult.Abort
            End If
        End If


    End Sub

    Private Sub TBX_COMMENT_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBX_COMMENT.TextChanged, TBX_TITLE.TextChanged
        If Not ChargementEnCours Then
            Changement = True
        End If
    End Sub

    Private Sub AfficheInfos()

        If IDCommentaire <> 0 Then

            Try
                ' Only the comment body is fetched; the title box is not filled here.
                TBX_COMMENT.Text = AjouteRetourLigne(webGeneralData.getCommentaire(IDCommentaire))
            Catch ex As Exception
                Dim Err As New FRM_Erreur(ressource.GetString("Error_GettingComment"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Comment"), FRM_Erreur.MessageErreurIcone.Error)
                Err.ShowDialog()
                Err.Dispose()
            End Try

        End If

    End Sub

    Private Sub InitErrorProvider()

        ErrorProvider.SetError(TBX_TITLE, "")
        ErrorProvider.SetError(TBX_COMMENT, "")

    End Sub

    Private Function VerifChampsObligatoires() As Boolean

        VerifChampsObligatoires = True

        If TBX_TITLE.Text = "" Then
            ErrorProvider.SetError(TBX_TITLE, ressource.GetString("Various_FieldCompulsory"))
            VerifChampsObligatoires = False
        End If
        If TBX_COMMENT.Text = "" Then
            ErrorProvider.SetError(TBX_COMMENT, ressource.GetString("Various_FieldCompulsory"))
            VerifChampsObligatoires = False
        End If

    End Function

    Private Function EnregistreComment() As Boolean

        ' Returns False when a required field is empty, when the web service raises a
        ' SoapException, or when it reports an existing comment with -1. Other exception types are
        ' not caught here.
        EnregistreComment = True

        InitErrorProvider()

        If VerifChampsObligatoires() Then
            DebutAttente()

            If IDCommentaire = 0 Then
                Try
                    ' On success the returned value becomes the comment's ID, so a later save
                    ' takes the modify branch.
                    IDCommentaire = webGeneralData.saveDoubleElement(RSGeneralData.TypeParametre.COMMENT, TBX_TITLE.Text, TBX_COMMENT.Text, User.IDUser)
                    Me.DialogResult = Windows.Forms.DialogResult.Yes
                Catch ex As Web.Services.Protocols.SoapException
                    Dim Err As New FRM_Erreur(ressource.GetString("Error_SavingComment"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Comment"), FRM_Erreur.MessageErreurIcone.Error)
                    Err.ShowDialog()
                    Err.Dispose()
                    EnregistreComment = False
                End Try

                If IDCommentaire = -1 Then
                    Dim Info As New FRM_InfoErreur(ressource.GetString("Title_Comment"), ressource.GetString("Error_ExistingComment"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, CType(0, Mode), False)
                    Info.ShowDialog()
                    Info.Dispose()
                    ' Resets the ID from -1 to 0 so the next attempt creates the comment again
                    ' instead of modifying ID -1.
                    IDCommentaire = 0
                    Me.DialogResult = Windows.Forms.DialogResult.No
                    EnregistreComment = False
                End If

            Else

                Dim JustifID As Integer

                Try
                    JustifID = webGeneralData.modifyDoubleElement(RSGeneralData.TypeParametre.COMMENT, IDCommentaire, TBX_TITLE.Text, TBX_COMMENT.Text, User.IDUser)
                    Me.DialogResult = Windows.Forms.DialogResult.Yes
                Catch ex As Web.Services.Protocols.SoapException
                    Dim Err As New FRM_Erreur(ressource.GetString("Error_ModifyingComment"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Comment"), FRM_Erreur.MessageErreurIcone.Error)
                    Err.ShowDialog()
                    Err.Dispose()
                    EnregistreComment = False
                End Try

                ' JustifID stays 0 when the call throws, so only a -1 reply from the service
                ' raises the warning here. The comment keeps its ID.
                If JustifID = -1 Then
                    Dim Info As New FRM_InfoErreur(ressource.GetString("Title_Comment"), ressource.GetString("Error_ExistingComment"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, CType(0, Mode), False)
                    Info.ShowDialog()
                    Info.Dispose()
                    Me.DialogResult = Windows.Forms.DialogResult.No
                    EnregistreComment = False
                End If

            End If

            ' Clearing the flag only after a successful save stops the closing prompt from asking
            ' again.
            If EnregistreComment Then
                Changement = False
            End If

            FinAttente(False)

        Else
            EnregistreComment = False
        End If

    End Function

    Public Property IDComment() As Integer
        Get
            IDComment = IDCommentaire
        End Get
        Set(ByVal Value As Integer)
            IDCommentaire = Value
        End Set
    End Property

    Public Property Titre() As String
        Get
            Titre = TBX_TITLE.Text
        End Get
        Set(ByVal Value As String)
            ' Suppresses the change flag so that a caller filling in the title does not make the
            ' form ask to save on close.
            ChargementEnCours = True
            TBX_TITLE.Text = Value
            ChargementEnCours = False
        End Set
    End Property

    Public Property Commentaire() As String
        Get
            Commentaire = TBX_COMMENT.Text
        End Get
        Set(ByVal Value As String)
            ChargementEnCours = True
            TBX_COMMENT.Text = Value
            ChargementEnCours = False
        End Set
    End Property

#End Region

End Class
