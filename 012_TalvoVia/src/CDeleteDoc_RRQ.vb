' Removes a repair requisition (rep_cmdclient), the root document of a repair process.
' deleteInternal cancels reservations for its numdoc, then clears the line charges, lines and
' header info tables before the requisition row. FindProcess always builds a CProcess_RRQ around
' m_id, and that is where the receipt and repair order lookups end up. A requisition has no
' parent, so updateLinkedDocOnDelete does nothing.
Imports DRADEREX_DBTools

<Serializable()> _
Public Class CDeleteDoc_RRQ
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
        Dim requete As String

        'Delete rep_fraislgncmdclient
        requete = "delete from rep_fraislgncmdclient where idrep_lgncmdclient in (select id from rep_lgncmdclient where iddocparent = " & m_id & ")"
        m_dba.executeRequeteAction(requete, -1)
        'Delete LGNE
        requete = "delete from rep_lgncmdclient where iddocparent = " & m_id
        m_dba.executeRequeteAction(requete, -1)
        'Delete rep_infosrepaircmdclient
        requete = "delete from rep_infosrepaircmdclient where iddocparent = " & m_id
        m_dba.executeRequeteAction(requete, -1)
        'Delete rep_contactcmdclient
        requete = "delete from rep_contactcmdclient where iddocparent = " & m_id
        m_dba.executeRequeteAction(requete, -1)
        'Delete rep_infosdeliverycmdclient
        requete = "delete from rep_infosdeliverycmdclient where iddocparent = " & m_id
        m_dba.executeRequeteAction(requete, -1)
        'Delete rep_infosinvoicecmdclient
        requete = "delete from rep_infosinvoicecmdclient where iddocparent = " & m_id
        m_dba.executeRequeteAction(requete, -1)
        'Delete rep_infostransitairecmdclient
        requete = "delete from rep_infostransitairecmdclient where iddocparent = " & m_id
        m_dba.executeRequeteAction(requete, -1)
        'Delete rep_infosenvoicmdclient
        requete = "delete from rep_infosenvoicmdclient where iddocparent = " & m_id
        m_dba.executeRequeteAction(requete, -1)
        'DELETE DOC
        Dim numdoc As String = CType(m_dba.executeRequeteSelectUnique("select numdoc from rep_cmdclient where id = " & m_id, -1), String)
        Dim IDSite As Integer = CType(m_dba.executeRequeteSelectUnique("select idsite from rep_cmdclient where id=" & m_id, -1), Integer)
        Dim doctype As New CDocType
        Dim idsubtype As Integer
        doctype.setDBAccess(m_dba)
        idsubtype = CType(doctype.getFormatSubTypeDoc("ORD", "BD_RepairRequisition", IDSite).Tables(0).Rows(0).Item(0), Integer)
        doctype.tryToAnnuleResa(idsubtype, numdoc, 0)

        requete = "delete from rep_cmdclient where id = " & m_id
        m_dba.executeRequeteAction(requete, -1)
    End Sub

    Friend Overrides Function FindProcess() As CProcess
        ' No lookup is needed, because a requisition always starts its own process. CProcess_RRQ
        ' loads it together with its linked RF, RO and DN documents.
        Return New CProcess_RRQ(m_id, m_dba)
    End Function

    Friend Overrides Function loadInfos() As CDeleteDoc_Infos
        Dim requete As String
        Dim numdoc As String
        requete = "select numdoc from rep_cmdclient where id = " & m_id
        numdoc = CType(m_dba.executeRequeteSelectUnique(requete, -1), String)
        Return New CDeleteDoc_Infos(m_id, numdoc, m_creationOrder, CDeleteDoc_Infos.eTypeDocument.RRQ)
    End Function

    ''' <summary>
    ''' Nothing points above a requisition, so no parent status is reset.
    ''' </summary>
    Friend Overrides Sub updateLinkedDocOnDelete()
    End Sub

    Friend Overrides Sub updateResaOnDelete()
        'Delete Resa for lines belonging to the RRQ
        Dim requete As String = "delete from resestock where idrep_lgncmdclient in (select id from rep_lgncmdclient where iddocparent = " & m_id & ")"
        m_dba.executeRequeteAction(requete, -1)
    End Sub

    Friend Overrides Sub deleteResaOnCloture()
        'Delete Resa for lines belonging to  RRQ
        Dim requete As String = "delete from resestock where idrep_lgncmdclient in (select id from rep_lgncmdclient where iddocparent = " & m_id & ")"
        m_dba.executeRequeteAction(requete, -1)
    End Sub

    Friend Overrides Sub updateStatutAsClosedNotSettled()
        ' Only rep_cmdclient changes here; lines and reservations are handled by the other
        ' methods.
        Dim requete As String = "update rep_cmdclient set idstatut = " & Statut.RRQ.ClôturéeNonSoldée & " where id = " & m_id
        m_dba.executeRequeteAction(requete, -1)
    End Sub

#End Region

End Class
