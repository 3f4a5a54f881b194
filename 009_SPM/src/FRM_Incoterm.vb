' Dialog for entering a description and an acronym, both required. The caller passes initial
' values through the two property setters before the form loads, and Load copies them into the
' text boxes. Closing the form checks both fields unless the Cancel button was used; if either
' field is empty, the close is refused and the empty fields are flagged. A valid close sets
' DialogResult to Yes, and the property getters then return what the user typed.
Imports System.ComponentModel

Public Class FRM_Incoterm

    'Libellé
    Private Libelle As String

    'Sigle
    Private Sigle As String

    'Cancel ?
    Private Cancel As Boolean = False

    Private Sub FRM_Incoterm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    '**********************************************************
    'Role: Lancement de la form
    '
    '**********************************************************
    Private Sub FRM_Incoterm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitStyle(Me)

        ' Runs only at Load, so values given to the setters after the form has loaded are not
        ' shown.
        AfficheInfos()
    End Sub

    '*********************************************************
    '
    'Role: Fermeture de la form
    '
    '*********************************************************
    Private Sub FRM_Incoterm_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        'Test si annulation
        If Cancel = False Then
            ' Clears markers from an earlier failed attempt, so a field that is now filled is no
            ' longer flagged.
            InitErrorProvider()
            'Vérifications
            If VerifChampsObligatoires() Then
                'Pas d'erreurs : on quitte
                Me.DialogResult = DialogResult.Yes
            Else
                ' Refusing the close keeps the dialog open so the user can complete the flagged
                ' fields.
                e.Cancel = True
                Me.DialogResult = DialogResult.Abort
            End If
        End If

    End Sub

    '**********************************************************
    'Role: Annulation de la form
    '
    '**********************************************************
    Private Sub BTN_CANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_CANCEL.Click
        ' The flag must be set before Close so that the Closing handler skips validation.
        Cancel = True
        Me.Close()
    End Sub

    '**********************************************************
    'Role: Validation des données saisies
    '
    '**********************************************************
    Private Sub BTN_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_OK.Click
        ' Validation runs in the Closing handler, so closing the window any other way is checked
        ' in the same way.
        Me.Close()
    End Sub

    '**********************************************************
    'Role: Limite des saisies
    '
    '**********************************************************
    Private Sub TBX_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBX_DESCRIPTION.KeyPress, TBX_ACRONYM.KeyPress
        ' Typed double quotes are dropped in both text boxes.
        Select Case e.KeyChar
            Case """"
                e.Handled = True
        End Select
    End Sub

    '**********************************************************
    'Role: Affichage des informations
    '
    '**********************************************************
    Private Sub AfficheInfos()
        ' A Nothing value leaves the text box with its current text.
        If Libelle IsNot Nothing Then TBX_DESCRIPTION.Text = Libelle
        If Sigle IsNot Nothing Then TBX_ACRONYM.Text = Sigle
    End Sub

    '**********************************************************
    'Role: Initialisation du gestionnaire d'erreurs
    '
    '**********************************************************
    Private Sub InitErrorProvider()
        ErrorProvider.SetError(TBX_DESCRIPTION, "")
        ErrorProvider.SetError(TBX_ACRONYM, "")
    End Sub

    '**********************************************************
    'Role: Vérification de la saisie des champs obligatoires
    '
    '**********************************************************
    Private Function VerifChampsObligatoires() As Boolean
        ' Both fields are checked even after one fails, so all empty fields are flagged at once.
        ' For example, an empty description with an acronym filled in flags only the description
        ' and returns False.
        VerifChampsObligatoires = True
        'Libellé
        If TBX_DESCRIPTION.Text = "" Then
            ErrorProvider.SetError(TBX_DESCRIPTION, ressource.GetString("Various_FieldCompulsory"))
            VerifChampsObligatoires = False
        End If
        'Acronyme
        If TBX_ACRONYM.Text = "" Then
            ErrorProvider.SetError(TBX_ACRONYM, ressource.GetString("Various_FieldCompulsory"))
            VerifChampsObligatoires = False
        End If
    End Function

    '**********************************************************
    'Role: Renvoi de parametres
    '
    '**********************************************************
    Public Property GetSetSigle() As String
        Get
            ' Reads the text box rather than the stored field, so after the dialog closes this
            ' gives the edited acronym.
            Return TBX_ACRONYM.Text
        End Get
        Set(ByVal value As String)
            Sigle = value
        End Set
    End Property

    '**********************************************************
    'Role: Renvoi de parametres
    '
    '**********************************************************
    Public Property GetSetLibelle() As String
        Get
            Return TBX_DESCRIPTION.Text
        End Get
        Set(ByVal value As String)
            ' Stored only, and shown in the text box at the next Load.
            Libelle = value
        End Set
    End Property

End Class
