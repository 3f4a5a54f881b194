' Removes a kit work order (kit_workorder) as one step of a delete process. deleteInternal first
' deletes the linked customer requisition through CRequisition, then deletes the work order row.
' FindProcess always roots the process at the work order with CProcess_WO. The order has no parent
' to reset, and closing it sets its status to closed-not-settled.
Imports DRADEREX_DBTools

<Serializable()> _
Public Class CDeleteDoc_WO
    Inherits CDeleteDoc

#Region "Constructors"
    Public Sub New(ByVal idDocument As Integer, ByVal dba As CDBAccess, ByVal creationOrder As Integer)
        MyBase.New(idDocument, dba, creationOrder)
    End Sub
    Public Sub New()
    End Sub
#End Region

#Region "Internal methods - Inherited from CDeleteDoc"
    Friend Overrides Sub deleteInternal()
        'Delete Linked Requisition
        Dim idReqClient As Integer
        ' Only a positive requisition id triggers the delete. The requisition is removed first,
        ' before the kit_workorder row that its idkit_workorder column points at.
        idReqClient = CType(m_dba.executeRequeteSelectUnique("select idcmdclient from cmdclient where idkit_workorder = " & m_id, -1), Integer)
        If idReqClient > 0 Then
            Dim req As CRequisition
            req = New CRequisition
            req.IDCmdClient = idReqClient
            req.setAccesBD(m_dba)
            req.del(False)
        End If
        'Delete Doc
        Dim requete As String
        requete = "delete from kit_workorder where id = " & m_id
        m_dba.executeRequeteAction(requete, -1)
    End Sub
    Friend Overrides Sub deleteResaOnCloture()
        updateResaOnDelete()
    End Sub

    Friend Overrides Function FindProcess() As CProcess
        Return New CProcess_WO(m_id, m_dba)
    End Function

    Friend Overrides Function loadInfos() As CDeleteDoc_Infos
        Dim requete As String
        Dim numdoc As String
        requete = "select numdoc from kit_workorder where id = " & m_id
        numdoc = CType(m_dba.executeRequeteSelectUnique(requete, -1), String)
        Return New CDeleteDoc_Infos(m_id, numdoc, m_creationOrder, CDeleteDoc_Infos.eTypeDocument.WO)
    End Function

    Friend Overrides Sub updateLinkedDocOnDelete()
    End Sub

    Friend Overrides Sub updateResaOnDelete()
        Dim idreqclient As Integer
        idreqclient = CType(m_dba.executeRequeteSelectUnique("select idcmdclient from cmdclient where idkit_workorder = " & m_id, -1), Integer)
    End Sub

    Friend Overrides Sub updateStatutAsClosedNotSettled()
        ' Only the work order status changes; the linked requisition is left as it is.
        Dim requete As String = "update kit_workorder set idstatut = " & Statut.WO.ClôturéeNonSoldée & " where id = " & m_id
        m_dba.executeRequeteAction(requete, -1)
    End Sub
#End Region

End Class
