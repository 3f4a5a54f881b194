' Deletes a DN document held in the exp table, with its lines, and implements the CDeleteDoc hooks
' for it. deleteInternal removes the es links, then the lgnexpclient rows, then the lgns rows they
' pointed to. It then cancels a reservation through CDocType and finally deletes the exp header.
' The other hooks find the owning process from whichever parent order exp references, move those
' parent orders to new statuses, and rebuild or remove stock reservations from the same
' lgnexpclient rows. Every query keys on m_id, so hooks that read exp or lgnexpclient find rows
' only if they run before deleteInternal.
Imports DRADEREX_DBTools

<Serializable()> Public Class CDeleteDoc_DN
    Inherits CDeleteDoc


    ''' <summary>
    ''' Arguments go unchanged to CDeleteDoc; loadInfos later reports m_creationOrder back in its
    ''' result.
    ''' </summary>
    Public Sub New(ByVal idDocument As Integer, ByVal dba As CDBAccess, ByVal creationOrder As Integer)
        MyBase.New(idDocument, dba, creationOrder)
    End Sub

    Public Sub New()

    End Sub

    Friend Overrides Sub deleteInternal()
        Dim listeLgne As String
        Dim query As String
        Dim docType As CDocType
        Dim iddocUp As Integer
        Dim dsLgns As DataSet
        Dim numDoc As String
        Dim idSite As Integer

        ' es goes first because its subquery still needs the lgnexpclient rows of this DN to find
        ' which idlgns to remove.
        query = "delete from es where idlgns in (select idlgns from lgnexpclient where idexp = " & m_id & ")"
        m_dba.executeRequeteAction(query, -1)

        'On recupère les lignes du DN pour les effacer dans un second temps
        dsLgns = m_dba.executeRequeteSelect("select idlgns from lgnexpclient where idexp = " & m_id, -1)

        ' The lgns ids were captured just above because this delete removes the only rows linking
        ' the DN to its lgns lines.
        query = "delete from lgnexpclient where idexp = " & m_id
        m_dba.executeRequeteAction(query, -1)

        ' Builds a comma-separated id list; for example, rows 12, 15 and 20 give "12, 15, 20".
        For i As Integer = 0 To dsLgns.Tables(0).Rows.Count - 1
            If i <> 0 Then listeLgne &= ", "
            listeLgne &= dsLgns.Tables(0).Rows(i)(0)
        Next

        query = "delete from lgns where idlgns in (" & listeLgne & ")"
        ' With no lines the list stays empty and the delete is skipped, so no IN clause with an
        ' empty list is sent.
        If listeLgne <> "" Then m_dba.executeRequeteAction(query, -1)

        ' numdoc and idsite are read here, while the exp header still exists.
        numDoc = m_dba.executeRequeteSelectUnique("select numdoc from exp where idexp = " & m_id, -1)
        idSite = m_dba.executeRequeteSelectUnique("select idsite from exp where idexp =" & m_id, -1)

        docType = New CDocType
        docType.setDBAccess(m_dba)
        ' Takes the first column of the first row returned for "ORD"/"BD_Receipt" at the site; an
        ' empty result throws before anything below runs.
        iddocUp = docType.getFormatSubTypeDoc("ORD", "BD_Receipt", idSite).Tables(0).Rows(0)(0)


        docType.tryToAnnuleResa(iddocUp, numDoc, 0)
        ' The header goes last, after every value read from it has been taken.
        query = "delete from exp where idexp = " & m_id

        m_dba.executeRequeteAction(query, -1)


    End Sub

    ''' <summary>
    ''' Reads the four parent links of the exp row and delegates to the FindProcess of the first one
    ''' above 0, in the order repair client, repair supplier, exchange client, exchange supplier.
    ''' For example, a null idrep_cmdclient and an idrep_cmdfour of 40 give CDeleteDoc_RO(40). If no
    ''' link is above 0, process is returned unassigned. Rows(0) requires the exp row to exist.
    ''' </summary>
    Friend Overrides Function FindProcess() As CProcess
        Dim query As String
        Dim ds As DataSet
        Dim convert As CConvert
        Dim process As CProcess

        query = "select idrep_cmdclient, idrep_cmdfour, idexc_cmdclient, idexc_cmdfour" & _
                " from exp where idexp = " & m_id
        ds = m_dba.executeRequeteSelect(query, -1)
        convert = New CConvert
        With ds.Tables(0).Rows(0)
            ' Each link goes through ConvertDBNull with 0 as the fallback, and only a positive
            ' value selects its branch.
            If convert.ConvertDBNull(.Item("idrep_cmdclient"), 0) > 0 Then
                process = New CDeleteDoc_RRQ(.Item("idrep_cmdclient"), m_dba, 0).FindProcess()
            ElseIf convert.ConvertDBNull(.Item("idrep_cmdfour"), 0) > 0 Then
                process = New CDeleteDoc_RO(.Item("idrep_cmdfour"), m_dba, 0).FindProcess()
            ElseIf convert.ConvertDBNull(.Item("idexc_cmdclient"), 0) > 0 Then
                process = New CDeleteDoc_EXCClient(.Item("idexc_cmdclient"), m_dba, 0).FindProcess()
            ElseIf convert.ConvertDBNull(.Item("idexc_cmdfour"), 0) > 0 Then
                process = New CDeleteDoc_EO(.Item("idexc_cmdfour"), m_dba, 0).FindProcess()
            End If
        End With
        Return process
    End Function

    Friend Overrides Function loadInfos() As CDeleteDoc_Infos
        Dim query As String
        Dim numDoc As String

        ' The result is tagged as a DN document, and its numdoc is read from exp.
        query = "select numdoc from exp where idexp = " & m_id
        numDoc = m_dba.executeRequeteSelectUnique(query, -1)

        Return New CDeleteDoc_Infos(m_id, numDoc, m_creationOrder, CDeleteDoc_Infos.eTypeDocument.DN)
    End Function

    Friend Overrides Sub updateLinkedDocOnDelete()
        Dim idStatutTarget As Integer
        Dim idTypeEXC As Integer
        Dim pbl As Boolean
        Dim query As String

        'on passe le rrq en cloture
        query = "update rep_cmdclient set idstatut = " & CProcess_RRQ.eStatut_RRQ.closed & " where id = " & _
                "(select idrep_cmdclient from exp where idexp = " & m_id & ")"
        m_dba.executeRequeteAction(query, -1)
        'on passe le rep_cmdfour en close completed
        query = "update rep_cmdfour set idstatut = " & CProcess_RO.eStatut_RepNeuf.closed_completed & " where id = " & _
                "(select idrep_cmdfour from exp where idexp = " & m_id & ")"
        m_dba.executeRequeteAction(query, -1)

        ' The client exchange order is closed only when this update reports more than 0, that is,
        ' when a supplier exchange order was linked and updated; the client order is reached
        ' through exc_cmdfour.
        query = "update exc_cmdfour set idstatut = " & CProcess_EXC.eStatut_EO.Cloture & " where id = " & _
                "(select idexc_cmdfour from exp where idexp = " & m_id & ")"
        pbl = m_dba.executeRequeteAction(query, -1) > 0
        If pbl Then m_dba.executeRequeteAction("update exc_cmdclient set idstatut = " & CProcess_EXC.eStatut_EXCClient.Cloture & " where id = " & _
                                                "(select idexc_cmdclient from exc_cmdfour where id = (select idexc_cmdfour from exp where idexp = " & m_id & "))", -1)



        ' The left join with isnull gives 0 when exp has no client exchange order. Types 1 and 3
        ' map to the stock status, types 2 and 4 to the vendor status, and any other value throws.
        ' For example, type 3 gives EXC_Stock.EnAttenteDeExpedition.
        query = "select isnull(idexctype,0) from exp left join exc_cmdclient on exc_cmdclient.id = exp.idexc_cmdclient where idexp = " & m_id & ""
        idTypeEXC = m_dba.executeRequeteSelectUnique(query, -1)
        If idTypeEXC = 0 Then
            'ne rien faire est correct
        ElseIf idTypeEXC = 1 Or idTypeEXC = 3 Then
            'Exchange classique ou dedié
            idStatutTarget = Statut.EXC_Stock.EnAttenteDeExpedition
        ElseIf idTypeEXC = 2 Or idTypeEXC = 4 Then
            'Rabais-Recyclage classique ou dedié
            idStatutTarget = Statut.EXC_Vendor.EnAttenteDeExpedition
        Else
            Throw New Exception("CTreeElementBase_DN.updateLinkedDocs : idType '" & idTypeEXC & "' non géré.")
        End If
        ' This update targets the client order linked directly from exp and runs after the Cloture
        ' update above, so where both reach the same row, the waiting-for-shipment status is the
        ' one left.
        If idTypeEXC <> 0 Then m_dba.executeRequeteAction("update exc_cmdclient set idstatut = " & idStatutTarget.ToString & " where id = " & _
                                                "(select idexc_cmdclient from exp where idexp = " & m_id & ")", -1)
    End Sub


    ''' <summary>
    ''' Writes one resestock row per joined lgnexpclient row, with rang fixed at 1. The stock line
    ''' and quantity come through es to lgne; the left joins keep lines without es, and their idlgne
    ''' then falls back to 0. A NULL quantity is written as SQL NULL. The method needs the
    ''' lgnexpclient and es rows, so it must run before deleteInternal.
    ''' </summary>
    Friend Overrides Sub updateResaOnDelete()
        Dim query As String
        Dim ds As DataSet
        Dim convert As CConvert
        Dim idlgne, idlgncmdclient, idlgncmdfour, idexclgncmdclient, idexclgncmdfour As Integer

        query = "select lgne.idlgne, lgne.qteuombase, lgnexpclient.idrep_lgncmdclient, lgnexpclient.idrep_lgncmdfour, lgnexpclient.idexc_lgncmdclient, lgnexpclient.idexc_lgncmdfour" & _
                " from lgnexpclient" & _
                " left join es on es.idlgns = lgnexpclient.idlgns" & _
                " left join lgne on lgne.idlgne = es.idlgne" & _
                " where idexp = " & m_id
        ds = m_dba.executeRequeteSelect(query, -1)
        convert = New CConvert

        For Each row As DataRow In ds.Tables(0).Rows
            idlgne = convert.ConvertDBNull(row("idlgne"), 0)
            idlgncmdclient = convert.ConvertDBNull(row("idrep_lgncmdclient"), 0)
            idlgncmdfour = convert.ConvertDBNull(row("idrep_lgncmdfour"), 0)
            idexclgncmdclient = convert.ConvertDBNull(row("idexc_lgncmdclient"), 0)
            idexclgncmdfour = convert.ConvertDBNull(row("idexc_lgncmdfour"), 0)
            query = "insert into resestock (idlgne, qteuombase, rang, idrep_lgncmdclient, idrep_lgncmdfour, idexc_lgncmdclient, idexc_lgncmdfour)" & _
                       " values (" & CConvert.ValueToDbString(idlgne, 0) & ", " & _
                       IIf(IsDBNull(row("qteuombase")), "NULL", row("qteuombase")) & ", 1, " & CConvert.ValueToDbString(idlgncmdclient, 0) & ", " & _
                       "" & CConvert.ValueToDbString(idlgncmdfour, 0) & ", " & CConvert.ValueToDbString(idexclgncmdclient, 0) & ", " & _
                       "" & CConvert.ValueToDbString(idexclgncmdfour, 0) & ")"
            m_dba.executeRequeteAction(query, -1)
        Next

    End Sub

    Friend Overrides Sub deleteResaOnCloture()

        Dim query As String

        ' This clears the se table, not es; the rows are matched by the idlgns of this DN's lines.
        query = "delete from se where idlgns in (select idlgns from lgnexpclient where idexp = " & m_id & ")"
        m_dba.executeRequeteAction(query, -1)

    End Sub

    ''' <summary>
    ''' DN documents have no closed-not-settled status, so this hook does nothing.
    ''' </summary>
    Friend Overrides Sub updateStatutAsClosedNotSettled()

    End Sub

End Class
