' Dialog offering two choices whose labels come from the constructor. A missing label disables
' that button and shows "Impossible". After OK, GetChoix gives 1 for the normal choice or 2 for
' the other. It keeps -1 when the dialog is cancelled. The click handlers keep the two buttons in
' opposite checked states.
Option Explicit On

Public Class FRM_ChoixImpression
    Inherits System.Windows.Forms.Form

#Region " Constructeur "
    Private resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FRM_REQUISITION))
    Public Sub New(Optional ByVal typeNormal As String = Nothing, Optional ByVal typeAutre As String = Nothing)

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        If typeNormal IsNot Nothing Then
            BTN_Normal.Text = typeNormal
        Else
            BTN_Normal.Text = "Impossible"
            BTN_Normal.Enabled = False
        End If
        If typeAutre IsNot Nothing Then
            BTN_Autre.Text = typeAutre
        Else
            BTN_Autre.Text = "Impossible"
            BTN_Autre.Enabled = False
        End If
        ' Normal is preselected when it has a label or when neither has one. For example,
        ' New(Nothing, "X") preselects Autre, while New(Nothing, Nothing) preselects the disabled
        ' Normal.
        BTN_Normal.Checked = (typeNormal IsNot Nothing OrElse typeAutre Is Nothing)
        BTN_Autre.Checked = Not BTN_Normal.Checked
    End Sub

#End Region

    ''' <summary>
    ''' -1 means no choice was confirmed and is only overwritten by the OK handler.
    ''' </summary>
    Private choix As Integer = -1

    Private Sub BTN_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_OK.Click
        If Me.BTN_Normal.Checked = True Then
            choix = 1
        ElseIf Me.BTN_Autre.Checked = True Then
            choix = 2
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub


    Private Sub BTN_Autre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Autre.Click
        ' Each click handler mirrors its own state onto the other button, so exactly one stays
        ' checked.
        BTN_Normal.Checked = Not BTN_Autre.Checked
    End Sub

    Private Sub BTN_Normal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Normal.Click
        BTN_Autre.Checked = Not BTN_Normal.Checked
    End Sub

    Public ReadOnly Property GetChoix()
        Get
            Return choix
        End Get
    End Property

    Private Sub BTN_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub FRM_ChoixImpression_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

End Class
