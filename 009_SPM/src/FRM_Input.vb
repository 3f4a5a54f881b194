Imports System.Windows.Forms 

Public Class FRM_Input
    Private Type As TypeDeRetour
    Private ValeurRetour As String

    Public Enum TypeDeRetour
        Text
        Numeric
        Percentage = Numeric
        Libelle = Text
    End Enum


    'On passe en paramètres :
    ' - le titre du formulaire
    ' - le label (texte affiché à l'utilisateur
    ' - la valeur par défaut de la textbox
    Public Sub New(ByVal Title As String, ByVal Label As String, ByVal DefaultValue As String, ByVal MaxLength As Int32, Optional ByVal TypeRetour As TypeDeRetour = TypeDeRetour.Text, Optional ByVal CharacterCasing As Windows.Forms.CharacterCasing = Windows.Forms.CharacterCasing.Normal)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Out of the taskbar from the start: InitStyle, changing it once the window is made, would have Mono make a
        ' second window, whose messages then reach this dialog after its caller has disposed it.
        Me.ShowInTaskbar = False

        'Add any initialization after the InitializeComponent() call.
        Me.Text = Title
        Me.LBL_LABEL.Text = Label
        Me.TBX_VALEUR.Text = DefaultValue
        Me.Type = TypeRetour
        Me.TBX_VALEUR.MaxLength = MaxLength
        Me.TBX_VALEUR.CharacterCasing = CharacterCasing
    End Sub


    ''' <summary>
    ''' Nothing after Cancel or Escape, or if OK never succeeded.
    ''' </summary>
    Public ReadOnly Property Valeur() As String
        Get
            Valeur = Me.ValeurRetour
        End Get
    End Property

    Private Sub FRM_Input_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

    End Sub

    Private Sub BTN_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_OK.Click
        ' On vide l'erreur liée à l'active 
        ErrorProvider1.SetError(TBX_VALEUR, "")

        'Suivant le type de champ :
        Select Case Type
            Case TypeDeRetour.Numeric
                If Not IsNumeric(TBX_VALEUR.Text) Then
                    ErrorProvider1.SetError(TBX_VALEUR, ressource.GetString("Various_NumericField"))
                    ' The dialog stays open with the error icon shown, and Valeur keeps its
                    ' previous value.
                    Exit Sub
                End If

                ' The decimal is stored back as text, so the value is normalized in the current
                ' culture, e.g. "007" becomes "7".
                Try
                    ValeurRetour = CDec(TBX_VALEUR.Text)
                Catch ex As OverflowException
                    ErrorProvider1.SetError(TBX_VALEUR, ressource.GetString("Various_NumericField"))
                    Exit Sub
                End Try
                Close()
            Case Else
                ' In text mode an empty value is accepted, while numeric mode rejects it.
                ValeurRetour = TBX_VALEUR.Text
                Me.Close()
        End Select

    End Sub

    Private Sub BTN_CANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_CANCEL.Click
        ValeurRetour = Nothing
        Me.Close()
    End Sub

    Private Sub FRM_Input_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitStyle(Me)
    End Sub

    Private Sub TBX_VALEUR_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBX_VALEUR.KeyPress
        ' Only typed quotes are blocked; a default value containing quotes is kept.
        If e.KeyChar = """" Then
            e.Handled = True
        End If
    End Sub
End Class
