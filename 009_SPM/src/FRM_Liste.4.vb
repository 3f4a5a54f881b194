Imports TalvoVia
Imports SPM_Core
Imports SPM.BO
Imports SPM.Common_Tools
Imports SPM.DBTools
Imports System.Data.SqlClient

Partial Public Class FRM_Liste
    Inherits System.Windows.Forms.Form

    Private Sub FRM_Liste_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        For Each Fen As Form In FenetresEnfants
            Fen.Activate()
            Fen.Close()
            ' A child left with DialogResult Abort after Close cancels the parent close, and the
            ' remaining children stay open.
            If Fen.DialogResult = Windows.Forms.DialogResult.Abort Then
                e.Cancel = True
                Return
            End If
        Next
    End Sub

    Private Sub CTXMNU_DISPLAYALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_DISPLAYALL.Click
        Call VideSpreadFiltre(Me.FPS_FILTRE_Sheet1)
        Call AfficheInfos(True)
    End Sub

    ''' <summary>
    ''' Keeps the filter columns aligned above the matching list columns.
    ''' </summary>
    Private Sub FPS_LISTE_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_LISTE.LeftChange
        FPS_FILTRE.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub
    Private Sub FPS_FILTRE_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_FILTRE.LeftChange
        FPS_LISTE.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub

    Private Sub RefreshListe()

        ' Stops the timer so no further tick starts another refresh during this load.
        Timer.Stop()
        Dim swOldMode As Boolean = ChargementEnCours
        ChargementEnCours = True

        Call AfficheInfos(False)

        ' Restores the earlier flag instead of False, so a refresh run during a load that is
        ' already flagged leaves it flagged.
        ChargementEnCours = swOldMode

    End Sub

    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        Call RefreshListe()
    End Sub

End Class
