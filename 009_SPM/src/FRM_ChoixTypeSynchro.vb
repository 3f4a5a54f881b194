''' <summary>
''' Dialog for choosing one of three synchronisation modes, whose check controls are kept in step by
''' their click handlers. OK stores the choice as 1, 2 or 3 and closes the dialog with DialogResult
''' OK. The caller then reads GetChoix, which stays -1 until OK is clicked.
''' </summary>
Public Class FRM_ChoixTypeSynchro
    'Choix 1 : Synchro TOUS
    'Choix 2 : Synchro Fichiers Mis à jour
    'Choix 3 : Synchro LEO

    Private choix As Integer = -1
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Option 1 starts checked, so OK gives 1 unless another option is picked.
        BTN_Chx1.Checked = True
    End Sub

    Private Sub BTN_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_OK.Click
        ' The first checked option in order 1, 2, 3 wins.
        If BTN_Chx1.Checked = True Then
            choix = 1
        ElseIf BTN_Chx2.Checked = True Then
            choix = 2
        ElseIf BTN_Chx3.Checked = True Then
            choix = 3
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Returns the Integer boxed as Object.
    ''' </summary>
    Public ReadOnly Property GetChoix() As Object
        Get
            Return choix
        End Get
    End Property

    Private Sub BTN_Chx1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Chx1.Click
        ' The other two options always take the opposite state of the clicked one.
        BTN_Chx2.Checked = Not BTN_Chx1.Checked
        BTN_Chx3.Checked = Not BTN_Chx1.Checked
    End Sub

    Private Sub BTN_Chx2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Chx2.Click
        BTN_Chx1.Checked = Not BTN_Chx2.Checked
        BTN_Chx3.Checked = Not BTN_Chx2.Checked
    End Sub

    Private Sub BTN_Chx3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Chx3.Click
        BTN_Chx1.Checked = Not BTN_Chx3.Checked
        BTN_Chx2.Checked = Not BTN_Chx3.Checked
    End Sub

    Private Sub FRM_ChoixTypeSynchro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
