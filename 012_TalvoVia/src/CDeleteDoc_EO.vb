' Deletes an EO held in exc_cmdfour, with its dependent rows, and implements the CDeleteDoc hooks
' for it. deleteInternal removes the line fees, the lines, then the repair, contact, delivery,
' invoice and envoi rows keyed by iddocparent. It then cancels a reservation through CDocType
' under "BD_ExchangeOrder" and deletes the header last. Process lookup always goes through the
' linked client exchange order. The reservation hooks clear the resestock rows tied to EO lines,
' which exist only until deleteInternal removes those lines.
Imports DRADEREX_DBTools

<Serializable()> Public Class CDeleteDoc_EO
    Inherits CDeleteDoc

    Public Sub New()
    End Sub

    Public Sub New(ByVal idDocument As Integer, ByVal dba As CDBAccess, ByVal creationOrder As Integer)
        MyBase.New(idDocument, dba, creationOrder)
    End Sub

    Friend Overrides Sub deleteInternal()
        Dim query As String
        Dim docType As CDocType
        Dim iddocUp As Integer
        Dim numDoc As String
        Dim idSite As Integer

        ' Fees go first because their subquery needs the exc_lgncmdfour rows that the next
        ' statement deletes.
        query = "delete from exc_fraislgncmdfour where idexc_lgncmdfour in " & _
               "(select id from exc_lgncmdfour where iddocparent = " & m_id & ")"
        m_dba.executeRequeteAction(query, -1)

        query = "delete from exc_lgncmdfour where iddocparent = " & m_id
        m_dba.executeRequeteAction(query, -1)

        query = "delete from exc_infosrepaircmdfour where iddocparent = " & m_id
        m_dba.executeRequeteAction(query, -1)

        query = "delete from exc_contactcmdfour where iddocparent = " & m_id
        m_dba.executeRequeteAction(query, -1)

        query = "delete from exc_infosdeliverycmdfour where iddocparent = " & m_id
        m_dba.executeRequeteAction(query, -1)

        query = "delete from exc_infosinvoicecmdfour where iddocparent = " & m_id
        m_dba.executeRequeteAction(query, -1)

        query = "delete from exc_infosenvoicmdfour where iddocparent = " & m_id
        m_dba.executeRequeteAction(query, -1)

        ' numdoc and idsite are read while the header still exists; the site comes from the idsite
        ' column.
        numDoc = m_dba.executeRequeteSelectUnique("select numdoc from exc_cmdfour where id = " & m_id, -1)
        idSite = m_dba.executeRequeteSelectUnique("select idsite from exc_cmdfour where id=" & m_id, -1)

        docType = New CDocType
        docType.setDBAccess(m_dba)
        ' Takes the first column of the first row for "ORD"/"BD_ExchangeOrder" at the site; an
        ' empty result throws before the header is deleted.
        iddocUp = docType.getFormatSubTypeDoc("ORD", "BD_ExchangeOrder", idSite).Tables(0).Rows(0)(0)


        docType.tryToAnnuleResa(iddocUp, numDoc, 0)

        query = "delete from exc_cmdfour where id = " & m_id
        m_dba.executeRequeteAction(query, -1)

    End Sub

    Friend Overrides Function FindProcess() As CProcess
        Dim query As String
        Dim idExcClient As Integer


        ' isnull turns a missing client link into 0, which leads to the exception below. Otherwise
        ' the call delegates to CDeleteDoc_EXCClient, whose FindProcess builds CProcess_EXC for
        ' that id.
        query = "select isnull(idexc_cmdclient,0) from exc_cmdfour where id = " & m_id
        idExcClient = m_dba.executeRequeteSelectUnique(query, -1)
        If idExcClient > 0 Then
            Return New CDeleteDoc_EXCClient(idExcClient, m_dba, 0).FindProcess
        Else
            Throw New Exception("CDeleteDoc_EO.FindProcess : un EO doit obligatoirement etre lié à un ExcClient.")
        End If
    End Function

    Friend Overrides Function loadInfos() As CDeleteDoc_Infos
        Dim query As String
        Dim numDoc As String

        query = "select numdoc from exc_cmdfour where id = " & m_id
        numDoc = m_dba.executeRequeteSelectUnique(query, -1)

        Return New CDeleteDoc_Infos(m_id, numDoc, m_creationOrder, CDeleteDoc_Infos.eTypeDocument.EO)
    End Function

    Friend Overrides Sub updateLinkedDocOnDelete()
        Dim query As String

        ' If the EO has no client order, the subquery yields NULL and no row is updated.
        query = "update exc_cmdclient set idstatut = " & CProcess_EXC.eStatut_EXCClient.DealLostByWe & " where id = " & _
                "(select idexc_cmdclient from exc_cmdfour where id = " & m_id & ")"
        m_dba.executeRequeteAction(query, -1)
    End Sub

    Friend Overrides Sub updateResaOnDelete()
        Dim query As String

        ' Matches resestock rows by the EO line ids, so it must run while exc_lgncmdfour still
        ' holds them.
        query = "delete from resestock where idexc_lgncmdfour in " & _
                "(select id from exc_lgncmdfour where iddocparent = " & m_id & ")"
        m_dba.executeRequeteAction(query, -1)
    End Sub

    Friend Overrides Sub deleteResaOnCloture()
        Dim query As String

        'On suppirme les entrées de resestock
        query = "delete from resestock where idexc_lgncmdfour in " & _
                "(select id from exc_lgncmdfour where iddocparent = " & m_id & " )"
        m_dba.executeRequeteAction(query, -1)
    End Sub

    Friend Overrides Sub updateStatutAsClosedNotSettled()
        Dim query As String

        ' Only the EO itself changes status; its client order is left as is.
        query = "update exc_cmdfour set idstatut = " & CProcess_EXC.eStatut_EO.CloturedNotSettled & " where id = " & m_id
        m_dba.executeRequeteAction(query, -1)
    End Sub

End Class
