' Deletes a client exchange order held in exc_cmdclient, with its fees, lines and info rows, and
' implements the CDeleteDoc hooks for it. The deletion order matches the EO side, but the site is
' read from idoutlet and the reservation lookup uses "BD_ExchangeFLAT". This order is the root
' that DN and EO process lookups reach, so FindProcess builds CProcess_EXC directly. Closing
' without settlement picks a stock or vendor status from idexctype.
Imports DRADEREX_DBTools

<Serializable()> Public Class CDeleteDoc_EXCClient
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

        ' Fees go first because their subquery needs the exc_lgncmdclient rows deleted next.
        query = "delete from exc_fraislgncmdclient where idexc_lgncmdclient in " & _
               "(select id from exc_lgncmdclient where iddocparent = " & m_id & ")"
        m_dba.executeRequeteAction(query, -1)

        query = "delete from exc_lgncmdclient where iddocparent = " & m_id
        m_dba.executeRequeteAction(query, -1)

        query = "delete from exc_infosrepaircmdclient where iddocparent = " & m_id
        m_dba.executeRequeteAction(query, -1)

        query = "delete from exc_contactcmdclient where iddocparent = " & m_id
        m_dba.executeRequeteAction(query, -1)

        query = "delete from exc_infosdeliverycmdclient where iddocparent = " & m_id
        m_dba.executeRequeteAction(query, -1)

        query = "delete from exc_infosinvoicecmdclient where iddocparent = " & m_id
        m_dba.executeRequeteAction(query, -1)

        query = "delete from exc_infosenvoicmdclient where iddocparent = " & m_id
        m_dba.executeRequeteAction(query, -1)

        numDoc = m_dba.executeRequeteSelectUnique("select numdoc from exc_cmdclient where id = " & m_id, -1)
        ' The site for this document comes from the idoutlet column, and numdoc and the site are
        ' read before the header is deleted.
        idSite = m_dba.executeRequeteSelectUnique("select idoutlet from exc_cmdclient where id=" & m_id, -1)

        docType = New CDocType
        docType.setDBAccess(m_dba)
        ' Takes the first column of the first row for "ORD"/"BD_ExchangeFLAT"; an empty result
        ' throws before the header is deleted.
        iddocUp = docType.getFormatSubTypeDoc("ORD", "BD_ExchangeFLAT", idSite).Tables(0).Rows(0)(0)


        docType.tryToAnnuleResa(iddocUp, numDoc, 0)

        query = "delete from exc_cmdclient where id = " & m_id
        m_dba.executeRequeteAction(query, -1)

    End Sub

    Friend Overrides Function FindProcess() As CProcess
        Return New CProcess_EXC(m_id, m_dba)
    End Function

    Friend Overrides Function loadInfos() As CDeleteDoc_Infos
        Dim query As String
        Dim numDoc As String

        query = "select numdoc from exc_cmdclient where id = " & m_id
        numDoc = m_dba.executeRequeteSelectUnique(query, -1)

        Return New CDeleteDoc_Infos(m_id, numDoc, m_creationOrder, CDeleteDoc_Infos.eTypeDocument.EXCClient)
    End Function

    Friend Overrides Sub updateLinkedDocOnDelete()
        'Pas de lien sur un EXCF
    End Sub

    Friend Overrides Sub updateResaOnDelete()
        Dim query As String

        ' Matches resestock rows by this order's line ids, so it must run before deleteInternal
        ' removes exc_lgncmdclient.
        query = "delete from resestock where idexc_lgncmdclient in " & _
                "(select id from exc_lgncmdclient where iddocparent = " & m_id & ")"
        m_dba.executeRequeteAction(query, -1)
    End Sub

    Friend Overrides Sub deleteResaOnCloture()
        Dim query As String

        ' This is the same delete as updateResaOnDelete, used on closure.
        query = "delete from resestock where idexc_lgncmdclient in " & _
                "(select id from exc_lgncmdclient where iddocparent = " & m_id & ")"
        m_dba.executeRequeteAction(query, -1)
    End Sub

    Friend Overrides Sub updateStatutAsClosedNotSettled()
        Dim query As String
        Dim idStatutVendor As Integer
        Dim isVendor As Boolean

        ' The CASE yields 0 for types 1 and 3 and 1 for anything else, NULL included, since NULL
        ' matches no WHEN. For example, type 2 gives 1, so the vendor status is chosen. This
        ' mirrors the DN mapping of types 1 and 3 to stock and types 2 and 4 to vendor.
        query = "select case idexctype when 1 then 0 when 3 then 0 else 1 end as idVendor" & _
                " from exc_cmdclient where id = " & m_id
        isVendor = m_dba.executeRequeteSelectUnique(query, -1) > 0
        If isVendor Then
            idStatutVendor = Statut.EXC_Vendor.ClôturéeNonSoldée
        Else
            idStatutVendor = Statut.EXC_Stock.ClôturéeNonSoldée
        End If

        query = "update exc_cmdclient set idstatut = " & idStatutVendor & " where id = " & m_id
        m_dba.executeRequeteAction(query, -1)
    End Sub
End Class
