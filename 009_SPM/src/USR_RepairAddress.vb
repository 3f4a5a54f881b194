' Makes the delivery-address control read coordinates from repair and exchange documents, picking
' the lookup from the document list type.
Imports TalvoVia
Imports SPM_Core.Module1

Public Class USR_RepairAddress
    Inherits USR_DeliveryAddress

    Public Overrides Function getCoordFromIDDocument(ByVal type As FRM_DocListe.ETypeNewList, ByVal idcmd As Integer) As DTS_CoordLivraison
        ' Each supported type maps to one record source, which looks up the same document id; a
        ' new type needs its own Case.
        Select Case type
            Case FRM_DocListe.ETypeNewList.RFG
                Return rs_RepairCmdFour.getCoordRepair(idcmd)
            Case FRM_DocListe.ETypeNewList.RFA
                Return rs_RepairReq.getCoordRepair(idcmd)
            Case FRM_DocListe.ETypeNewList.RFI
                Return rs_ExchangeClient.getCoordRepair(idcmd)
            Case FRM_DocListe.ETypeNewList.RFE_PACKAGE
                Return rs_ExchangeFour.getCoordRepair(idcmd)
            Case Else
                ' Unsupported types throw at once, naming the type, instead of returning Nothing.
                Throw New Exception("USR_RepairAddress.getCoordFromIDDocument : type '" & type.ToString & "' non géré.")
        End Select
    End Function

    Protected Overrides Function getTypeCoord() As Char
        ' Abstraction 
        Return ""
    End Function

End Class
