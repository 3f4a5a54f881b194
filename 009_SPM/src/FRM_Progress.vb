' Shows a progress bar that advances each time the attached FRM_Generator raises ElementAjoute.
' The range is scaled down by Ratio so the bar's Integer Maximum can represent a Long total.
Imports SPM_Core
Public Class FRM_Progress
    Private Ratio As Long
    Private Tic As Long
    Sub New(ByVal Titre As String, ByVal Min As Long, ByVal Max As Long, ByVal Value As Long, ByVal Pas As Long, ByVal Label As String, ByRef Form As Form)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ratio is 1 for any Max below Integer.MaxValue. For example, Max = 5,000,000,000 gives
        ' Int(2.33)+1 = 3, so Maximum becomes 1,666,666,667.
        Ratio = Int(Max / Integer.MaxValue) + 1
        LBL_PROGRESS.Text = Label
        PGR_PROGRESS.Maximum = Int(Max / Ratio) + 1
        PGR_PROGRESS.Minimum = Min
        PGR_PROGRESS.Value = Value
        PGR_PROGRESS.Step = Pas
        Me.Text = Titre
        If TypeOf Form Is FRM_Generator Then
            Me.FormGenerator = CType(Form, FRM_Generator)
        End If

    End Sub


    Private WithEvents FormGenerator As FRM_Generator
    Private Sub FRM_Progress_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Frm As Control = Me
        InitStyle(Frm)
        Tic = 0
    End Sub

    ''' <summary>
    ''' Performs one step every Ratio events; Tic counts them and is reset to 0 on Load and after
    ''' each step.
    ''' </summary>
    Private Sub ElementAjoute() Handles FormGenerator.ElementAjoute
        Tic = Tic + 1
        If Tic = Ratio Then
            Tic = 0
            PGR_PROGRESS.PerformStep()
        End If
    End Sub
End Class
