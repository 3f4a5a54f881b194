''' <summary>
''' Raises close and row-index events for an info form and accepts added PN infos through
''' AjouteInfosPN.
''' </summary>
Public Interface I_Document_InfosAble


    Event FermerFRMInfos(ByVal IDPNSupprime As Integer)
    Event IndexLigneSpreadChanged(ByVal indexLigneSpread As Integer, ByVal NbLignes As Integer)

    Sub AjouteInfosPN(ByVal sender As Object)

End Interface
