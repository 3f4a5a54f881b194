Imports TalvoVia
Imports TalvoVia.CPackingList
Imports SPM.Module1

''' <summary>
''' Question posée par FRM_DELIVERY (btn_packingList) quand le bon n'est sur aucune liste de
''' colisage : OK crée une nouvelle liste, Yes ajoute le bon à la dernière liste du client
''' (proposé seulement si elle existe), Cancel ne fait rien.
''' </summary>
Public Class frm_createpackinglist
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal questionResult As CPackingListQuestionResult)
        Text = "Packing list"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MinimizeBox = False
        MaximizeBox = False
        AutoSize = True
        AutoSizeMode = AutoSizeMode.GrowAndShrink
        Dim boutons As New FlowLayoutPanel With {.AutoSize = True, .Padding = New Padding(8)}
        Dim btnNouvelle As New Button With {.Text = "New packing list", .AutoSize = True, .DialogResult = DialogResult.OK}
        boutons.Controls.Add(btnNouvelle)
        If questionResult IsNot Nothing AndAlso questionResult.idPkgForThisCust > 0 Then
            boutons.Controls.Add(New Button With {.Text = "Add to the customer's packing list", .AutoSize = True, .DialogResult = DialogResult.Yes})
        End If
        Dim btnAnnuler As New Button With {.Text = "Cancel", .AutoSize = True, .DialogResult = DialogResult.Cancel}
        boutons.Controls.Add(btnAnnuler)
        Controls.Add(boutons)
        AcceptButton = btnNouvelle
        CancelButton = btnAnnuler
    End Sub

End Class
