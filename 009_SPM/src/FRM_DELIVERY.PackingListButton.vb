' Enables the packing-list button only when an Expedition is present with a positive IDExpedition.
Partial Public Class FRM_DELIVERY
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, IDoc

    Public Sub updatePakingButton()
        Dim val As Boolean = False
        If Not Expedition Is Nothing Then
            ' Zero or negative IDs leave the button disabled.
            If Expedition.IDExpedition > 0 Then
                val = True
            End If
        End If
        btn_packingList.Enabled = val
    End Sub

End Class
