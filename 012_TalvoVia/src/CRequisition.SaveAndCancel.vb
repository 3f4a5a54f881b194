' Saves new and modified requisitions (CMDCLIENT with its LGNCMDCLIENT lines), lists them for
' invoicing, cancels them with the supplier orders that depend on them, and spawns inter-site
' requisitions. SaveNew and SaveModified write the header first, then the lines through
' enregistreLignes. Then, depending on InfosStatut.IDStatut, they update the status and always
' refresh eligibility. SaveNewInterSite and SaveModifiedInterSite select lines with a supplying
' site and hand them to creeCmdInterSite, which creates one PO and one requisition per run of
' same-site rows and dropship flag. The cancel paths share three SQL steps: clear selection on
' unreceived LGNCMDFOUR rows, set status 37 on CMDFOUR rows owned only by this requisition, and
' set status 17 on requisitions derived from its lines. Instance state shared across methods is
' IDCmdClient, dbAccess, Lignes and m_flagIntersite.
Option Explicit On

Imports AMS_DBTools
Imports System.Text

Partial Public Class CRequisition
    Inherits CCmdClient


#Region "Membres"

#End Region

#Region "Membres privés"

#End Region


#Region "Méthodes publiques"

    ''' <summary>
    ''' Rebuilds Lignes with one CLigneRequisition per LGNCMDCLIENT row of IDCmdClient, filling only
    ''' ID, IDPN and IDTiersOrigine. When the query returns no rows, Lignes is left as it was, so an
    ''' array from an earlier call survives.
    ''' </summary>
    Public Sub getIDLignes()

        Dim ds As New DataSet

        ds = dbAccess.executeRequeteSelect("SELECT IDLGNCMDCLIENT, IDREF, " & _
                                       "IDTIERSORIGINE FROM LGNCMDCLIENT " &
                                       "WHERE IDCMDCLIENT = " & IDCmdClient)

        If ds.Tables(0).Rows.Count > 0 Then
            ' ReDim without Preserve drops any previous entries; 3 rows give indices 0 to 2.
            ReDim Lignes(ds.Tables(0).Rows.Count - 1)

            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                Lignes(i) = New CLigneRequisition
                ' The second argument, 0, is the fallback handed to Converter.ConvertDBNull for a
                ' NULL column, so a missing id is stored as 0.
                Lignes(i).m_ID = CType(Converter.ConvertDBNull(ds.Tables(0).Rows(i).Item("IDLGNCMDCLIENT"), 0), Integer)
                Lignes(i).IDPN = CType(Converter.ConvertDBNull(ds.Tables(0).Rows(i).Item("IDREF"), 0), Integer)
                Lignes(i).IDTiersOrigine = CType(Converter.ConvertDBNull(ds.Tables(0).Rows(i).Item("IDTIERSORIGINE"), 0), Integer)
            Next i
        End If

        ds = Nothing

    End Sub

    '____________________________________________________________________________________________

    Public Function getRef() As String

        ' Builds "CODE NOM / NUMDOC" in SQL with +; client code C01, name X and document R12 give
        ' "C01 X / R12". The LEFT JOIN keeps the requisition row even without a matching TIERS
        ' row.
        Return CStr(dbAccess.executeRequeteSelectUnique("SELECT TIERS.CODE + ' ' + " & _
                                                        "TIERS.NOM + ' / ' + " & _
                                                        "CMDCLIENT.NUMDOC FROM " & _
                                                        "CMDCLIENT LEFT JOIN TIERS " & _
                                                        "ON TIERS.IDTIERS = CMDCLIENT.IDCLIENT " & _
                                                        "WHERE CMDCLIENT.IDCMDCLIENT = " & _
                                                        IDCmdClient))
    End Function

    '____________________________________________________________________________________________


    Public Function getListeRequisitionFacture(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        ' Tool gets the same connection before CreerRequeteFiltre builds the query.
        Tool.setAccesBD(dbAccess)

        ' The three branches share the same FROM and joins and differ only in the WHERE passed to
        ' CreerRequeteFiltre, so a join change must be made in all three. Without the inter-site
        ' flag, the list holds the requisitions whose client is IDClient.
        If Not (m_flagIntersite) Then
            Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "CMDCLIENT.IDCMDCLIENT", "FROM CMDCLIENT LEFT JOIN TIERS ON CMDCLIENT.IDCLIENT = TIERS.IDTIERS" & _
                " LEFT JOIN STATUT ON CMDCLIENT.IDSTATUT = STATUT.IDSTATUT" & _
                " LEFT JOIN CRITICITE ON CMDCLIENT.IDCRITICITE = CRITICITE.IDCRITICITE" & _
                " LEFT JOIN TIERS AS TIERS2 ON CMDCLIENT.IDSITE = TIERS2.IDTIERS" & _
                " LEFT JOIN BANETTE ON CMDCLIENT.IDBANETTE = BANETTE.IDBANETTE", Filtre, "WHERE CMDCLIENT.IDCLIENT = " & IDClient, True, DisplayAll))
        ElseIf Not (m_flagDS) Then
            ' Inter-site, non-dropship: requisitions taken from VCMDCLIENT_ORIGINE with dropship=0
            ' and intersite=1 for client IDClient.
            Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "CMDCLIENT.IDCMDCLIENT", "FROM CMDCLIENT LEFT JOIN TIERS ON CMDCLIENT.IDCLIENT = TIERS.IDTIERS" & _
               " LEFT JOIN STATUT ON CMDCLIENT.IDSTATUT = STATUT.IDSTATUT" & _
               " LEFT JOIN CRITICITE ON CMDCLIENT.IDCRITICITE = CRITICITE.IDCRITICITE" & _
               " LEFT JOIN TIERS AS TIERS2 ON CMDCLIENT.IDSITE = TIERS2.IDTIERS" & _
               " LEFT JOIN BANETTE ON CMDCLIENT.IDBANETTE = BANETTE.IDBANETTE", Filtre, " WHERE CMDCLIENT.IDCMDCLIENT in (select idcmdclient from VCMDCLIENT_ORIGINE where  dropship=0 and intersite = 1 and idclient=" & IDClient & ")", True, DisplayAll))

        Else
            ' Dropship inter-site: the view's idclient is matched against IDSite and
            ' idclient_origine against IDClient, the reverse of the branch above.
            Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "CMDCLIENT.IDCMDCLIENT", "FROM CMDCLIENT LEFT JOIN TIERS ON CMDCLIENT.IDCLIENT = TIERS.IDTIERS" & _
              " LEFT JOIN STATUT ON CMDCLIENT.IDSTATUT = STATUT.IDSTATUT" & _
              " LEFT JOIN CRITICITE ON CMDCLIENT.IDCRITICITE = CRITICITE.IDCRITICITE" & _
              " LEFT JOIN TIERS AS TIERS2 ON CMDCLIENT.IDSITE = TIERS2.IDTIERS" & _
              " LEFT JOIN BANETTE ON CMDCLIENT.IDBANETTE = BANETTE.IDBANETTE ", Filtre, " WHERE CMDCLIENT.IDCMDCLIENT in (select idcmdclient from VCMDCLIENT_ORIGINE where  dropship=1  and intersite=1 and idclient=" & IDSite & " and idclient_origine= " & IDClient & ")", True, DisplayAll))

        End If
    End Function
    ''' <summary>
    ''' The header is saved before the lines, then the status, then the consigne, and eligibility
    ''' last. The returned SErreur carries the consigne, the requisition id and the negated line
    ''' result.
    ''' </summary>
    Public Function SaveNew(ByVal IDUser As Integer) As SErreur
        Dim iRes As Integer
        ' retEtat starts at 1 and is passed on to saveGeneralInfos.
        Dim retEtat As Integer = 1


        SaveNew = New SErreur

        '--> 1 - Sauvegarde des infos générales de la commande
        saveGeneralInfos(IDUser, retEtat)

        '--> 2 - Sauvegarde des lignes de requsition 
        iRes = enregistreLignes(IDUser)

        '--> Mise à jour du statut
        If Not (InfosStatut.IDStatut < Constantes.Statut.Requisition.Validée OrElse InfosStatut.IDStatut = Constantes.Statut.Requisition.ClôturéeSoldée OrElse InfosStatut.IDStatut = Constantes.Statut.Requisition.ClôturéeNonSoldée) Then
            ' Reached only when IDStatut is at least Validée and is neither ClôturéeSoldée nor
            ' ClôturéeNonSoldée; a status below Validée skips the update.
            UpdateStatut()
        End If

        ' Insertion de la venue d'une consigne.
        SaveNew.Consigne = saveConsigneExp(IDUser)

        SaveNew.IDCmdClient = IDCmdClient
        ' The enregistreLignes result is stored negated: 5 becomes -5 and 0 stays 0.
        SaveNew.IDSessionErr = -iRes

        ' \\\\\\\\\\   Mise à jour de l'éligibilité de la commande   \\\\\\\\\\\\
        CEligibilityUpdater.updateEligibility(dbAccess, IDCmdClient)
    End Function

    ''' <summary>
    ''' The TickCount values feed debug output only. timeBegin minus the current tick gives a
    ''' negative elapsed time: a start at 1000 read at 1250 prints -250.
    ''' </summary>
    Public Function SaveNewInterSite(ByVal IDUser As Integer) As SErreur()
        Dim timeBegin As Integer

        timeBegin = System.Environment.TickCount()

        Debug.WriteLine("debut savenewintersite : " & (timeBegin - System.Environment.TickCount).ToString)

        Dim sqlRQT As String
        Dim dsLgnReqInterSite As DataSet

        ' Only lines with typeorigine 3 are taken. IDSITE comes from depot.idtiers_siteprop of the
        ' line's origin depot, or is NULL when no depot matches. There is no ORDER BY, so
        ' creeCmdInterSite groups only adjacent rows: sites 4, 7, 4 give three groups.
        sqlRQT = "select idlgncmdclient,l.DROPSHIPMENT, d.idtiers_siteprop AS IDSITE from vlgncmdclient l left join depot d on d.idtiers=l.idtiersorigine where idcmdclient=" & IDCmdClient & " and typeorigine=3"

        dsLgnReqInterSite = dbAccess.executeRequeteSelect(sqlRQT)

        Debug.WriteLine("avant creercmdintersite : " & (timeBegin - System.Environment.TickCount).ToString)

        ' Returns Nothing when the query returns no rows, since creeCmdInterSite then falls
        ' through without a value.
        SaveNewInterSite = creeCmdInterSite(dsLgnReqInterSite, IDUser)
    End Function

    ''' <summary>
    ''' Cancels every requisition returned by GETLINKEDREQ first, recursively with the same
    ''' connection, so the linked ones of each linked requisition are cancelled before this one
    ''' changes status. It then closes kit work orders and releases supplier order lines.
    ''' </summary>
    Friend Sub Cancel(ByVal idUser As Integer)
        Dim sRQT As String = "exec GETLINKEDREQ " & IDCmdClient & ""
        ' ------------------------------------ Requête ---------------------------------------
        Dim DS As DataSet = dbAccess.executeRequeteSelect(sRQT)
        Dim sqlRQT As String
        For Each row As DataRow In DS.Tables(0).Rows
            ' The linked requisition id is read from the first column of each GETLINKEDREQ row.
            Dim idCmdLiee As Integer = row.Item(0)
            Dim cmd As New CRequisition
            cmd.IDCmdClient = idCmdLiee
            cmd.setAccesBD(dbAccess)
            cmd.Cancel(idUser)
        Next

        SQL_SetStatus(IDCmdClient, TalvoVia.Constantes.Statut.Requisition.ClôturéeNonSoldée, dbAccess)

        ' Only lines that carry a kit work order are returned; each one's process is loaded and
        ' closed with Cloture on this connection.
        sRQT = "select idkit_workorder from lgncmdclient where idcmdclient = " & IDCmdClient & " and not idkit_workorder is null"
        ' ------------------------------------ Requête ---------------------------------------
        DS = dbAccess.executeRequeteSelect(sRQT)
        If DS.Tables(0).Rows.Count > 0 Then
            For Each row As DataRow In DS.Tables(0).Rows
                Dim cmd As New CDeleteDoc_WO
                cmd.init(row(0), dbAccess)
                Dim oProcess As CProcess = cmd.FindProcess
                oProcess.Load(cmd)
                oProcess.Cloture(dbAccess)
            Next

        End If

        ' The idlgnorigine IS NULL test sits in the join, but the WHERE on
        ' lgncmdclient.idcmdclient removes unmatched rows, so only lines without an origin line
        ' and with qtereceived at most 0 lose their selection. A line with 2 received keeps it.
        sqlRQT = "update lgncmdfour set selection=0 where idlgncmdfour in (select idlgncmdfour from vlgncmdfour left join lgncmdclient on lgncmdclient.idlgncmdclient=vlgncmdfour.idlgncmdclient and lgncmdclient.idlgnorigine is null where lgncmdclient.idcmdclient=" _
            & IDCmdClient & " and vlgncmdfour.qtereceived<=0)"
        dbAccess.executeRequeteAction(sqlRQT)
        ' A CMDFOUR row gets status 37 only when none of its lines count as foreign. Each
        ' LGNCMDFOUR row adds 1 unless its joined client line belongs to this requisition. A line
        ' tied to a client line with idlgnorigine set joins to NULL and therefore counts as
        ' foreign. Three own lines give sum 0 and the update; one foreign line gives 1 and the
        ' order is kept.
        sRQT = "update cmdfour set idstatut=" & 37 & " where idcmdfour in (Select idcmdfour from lgncmdfour left join lgncmdclient on " _
       & "lgncmdclient.idlgncmdclient=lgncmdfour.idlgncmdclient and lgncmdclient.idlgnorigine is null where idcmdfour in(select idcmdfour from lgncmdfour left join lgncmdclient on " _
       & "lgncmdclient.idlgncmdclient=lgncmdfour.idlgncmdclient where lgncmdclient.idcmdclient=" _
       & IDCmdClient & " group by idcmdfour)group by idcmdfour having sum(case when lgncmdclient.idcmdclient=" & IDCmdClient & " then 0 else 1 end)=0)"
        ' ------------------------------------ Requête ---------------------------------------
        dbAccess.executeRequeteAction(sRQT)

    End Sub


    ''' <summary>
    ''' Shared, with its own CDBAccess. For each requisition returned by GETLINKEDREQ it sets
    ''' ClôturéeNonSoldée, releases unreceived supplier lines, closes supplier orders and marks
    ''' derived requisitions with status 17. Unlike Cancel, it does not recurse and has no
    ''' idlgnorigine filter. It then reopens the connection and runs SaveCancelled on idcmdclient
    ''' itself.
    ''' </summary>
    Public Shared Function SaveCancelledAll(ByVal idcmdclient As Integer, ByVal idUser As Integer)
        Dim sRQT As String = "exec GETLINKEDREQ " & idcmdclient & ""
        ' ------------------------------------ Requête ---------------------------------------
        Dim DBA As New CDBAccess
        DBA.openBase()
        Dim DS As DataSet = DBA.executeRequeteSelect(sRQT)

        For i As Integer = 0 To DS.Tables(0).Rows.Count - 1
            ' Here the linked id is read by the column name idcmdclient, not by position as in
            ' Cancel.
            Dim idCmdOrigine As Integer = DS.Tables(0).Rows(i).Item("idcmdclient")
            SQL_SetStatus(idCmdOrigine, TalvoVia.Constantes.Statut.Requisition.ClôturéeNonSoldée, DBA)


            Dim sqlRQT As String = "update lgncmdfour set selection=0 where idlgncmdfour in (select idlgncmdfour from vlgncmdfour left join lgncmdclient on lgncmdclient.idlgncmdclient=vlgncmdfour.idlgncmdclient where lgncmdclient.idcmdclient=" _
            & idCmdOrigine & " and vlgncmdfour.qtereceived<=0)"
            ' ------------------------------------ Requête ---------------------------------------
            DBA.executeRequeteAction(sqlRQT)
            sRQT = "update cmdfour set idstatut=" & 37 & " where idcmdfour in (Select idcmdfour from lgncmdfour left join lgncmdclient on " _
           & "lgncmdclient.idlgncmdclient=lgncmdfour.idlgncmdclient where idcmdfour in(select idcmdfour from lgncmdfour left join lgncmdclient on " _
           & "lgncmdclient.idlgncmdclient=lgncmdfour.idlgncmdclient where lgncmdclient.idcmdclient=" _
           & idCmdOrigine & " group by idcmdfour)group by idcmdfour having sum(case when lgncmdclient.idcmdclient=" & idCmdOrigine & " then 0 else 1 end)=0)"
            ' ------------------------------------ Requête ---------------------------------------
            DBA.executeRequeteAction(sRQT)
            ' Requisitions whose lines have idlgnorigine pointing at a line of the linked
            ' requisition get status 17.
            sRQT = "update cmdclient set idstatut=" & 17 & " where idcmdclient in(select distinct idcmdclient from lgncmdclient where idlgnorigine in (select idlgncmdclient from lgncmdclient where idcmdclient=" _
            & idCmdOrigine & "))"
            ' ------------------------------------ Requête ---------------------------------------
            DBA.executeRequeteAction(sRQT)
        Next
        ' The same DBA object is closed here and reopened below before SaveCancelled uses it.
        DBA.closeBase()


        ' No return type is declared, and the result is always Nothing.
        SaveCancelledAll = Nothing
        Dim cmd As New CRequisition
        cmd.IDCmdClient = idcmdclient
        DBA.openBase()
        cmd.setAccesBD(DBA)
        cmd.SaveCancelled(idUser)
        DBA.closeBase()
    End Function

    ''' <summary>
    ''' permet de mettre le statut de la commande en annule
    ''' </summary>
    ''' <param name="IDUser"></param>
    ''' <remarks></remarks>
    Public Sub SaveCancelled(ByVal IDUser As Integer)
        '--> 1 -  on met à jour le statut de la commande

        StringBuilder = New StringBuilder

        ' Sets status 17 together with the user and a timestamp. Date.Now is written in its
        ' default string form for the current culture, inside double quotes.
        StringBuilder.Append("UPDATE CMDCLIENT SET ")
        StringBuilder.Append("IDSTATUT =").Append(17).Append(", ")
        StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
        StringBuilder.Append("[DATE] = """).Append(Date.Now).Append(""" ")
        StringBuilder.Append("WHERE IDCMDCLIENT = ").Append(IDCmdClient)
        ' ------------------------------------ Requête ---------------------------------------
        dbAccess.executeRequeteAction(StringBuilder.ToString)

        '--> 2 si besoin Annulation des réservations 
        AnnuleReservation()
        ' Clears selection on every LGNCMDFOUR row linked to this requisition with qtereceived at
        ' most 0, with no idlgnorigine filter as in Cancel.
        Dim sqlRQT As String = "update lgncmdfour set selection=0 where idlgncmdfour in (select idlgncmdfour from vlgncmdfour left join lgncmdclient on lgncmdclient.idlgncmdclient=vlgncmdfour.idlgncmdclient where lgncmdclient.idcmdclient=" _
            & IDCmdClient & " and vlgncmdfour.qtereceived<=0)"
        ' ------------------------------------ Requête ---------------------------------------
        dbAccess.executeRequeteAction(sqlRQT)
        ' Same ownership rule as in Cancel: CMDFOUR rows whose linked lines all belong to this
        ' requisition get status 37. Without the idlgnorigine join condition, a line with an
        ' origin line counts as its own.
        Dim sRQT = "update cmdfour set idstatut=" & 37 & " where idcmdfour in (Select idcmdfour from lgncmdfour left join lgncmdclient on " _
       & "lgncmdclient.idlgncmdclient=lgncmdfour.idlgncmdclient where idcmdfour in(select idcmdfour from lgncmdfour left join lgncmdclient on " _
       & "lgncmdclient.idlgncmdclient=lgncmdfour.idlgncmdclient where lgncmdclient.idcmdclient=" _
       & IDCmdClient & " group by idcmdfour)group by idcmdfour having sum(case when lgncmdclient.idcmdclient=" & IDCmdClient & " then 0 else 1 end)=0)"
        ' ------------------------------------ Requête ---------------------------------------
        dbAccess.executeRequeteAction(sRQT)
        ' Propagates status 17 to the requisitions whose lines were derived, through idlgnorigine,
        ' from this requisition's lines.
        sRQT = "update cmdclient set idstatut=" & 17 & " where idcmdclient in(select distinct idcmdclient from lgncmdclient where idlgnorigine in (select idlgncmdclient from lgncmdclient where idcmdclient=" _
        & IDCmdClient & "))"
        ' ------------------------------------ Requête ---------------------------------------
        dbAccess.executeRequeteAction(sRQT)
    End Sub


    ''' <summary>
    ''' Reloads Lignes from the database and cancels each line's reservation through its own
    ''' AnnuleResa. If Lignes is still Nothing after the reload, nothing is cancelled.
    ''' </summary>
    Private Sub AnnuleReservation()
        getIDLignes()
        If Not Lignes Is Nothing Then
            For j As Integer = 0 To Lignes.GetUpperBound(0)
                ' Each line is given the connection before AnnuleResa, since getIDLignes creates
                ' the lines without one.
                Lignes(j).setAccesBD(dbAccess)
                Lignes(j).AnnuleResa()
            Next
        End If
    End Sub

    '____________________________________________________________________________________________
    Public Function SaveModified(ByVal IDUser As Integer) As SErreur
        Dim iRes As Integer

        ' Same order as SaveNew, except that the consigne is saved before the status step.
        SaveModified = New SErreur


        ' --------------> Mise à jour des GeneralInfos <-----------
        modifyGeneralInfos(IDUser)

        '----------------------> mise à jour  des lignes commande <------------
        iRes = enregistreLignes(IDUser)

        SaveModified.Consigne = saveConsigneExp(IDUser)

        ' A ClôturéeNonSoldée requisition loses all its pending reservations instead of getting a
        ' status update. Other statuses from Validée upward update the status, except
        ' ClôturéeSoldée.
        If InfosStatut.IDStatut = Constantes.Statut.Requisition.ClôturéeNonSoldée Then

            SQL_EffaceToutesLesRéservationsEnCours(dbAccess, IDCmdClient)
        ElseIf Not (InfosStatut.IDStatut < Constantes.Statut.Requisition.Validée OrElse InfosStatut.IDStatut = Constantes.Statut.Requisition.ClôturéeSoldée) Then
            UpdateStatut()
        End If

        ' \\\\\\\\\\   Mise à jour de l'éligibilité de la commande   \\\\\\\\\\\\
        CEligibilityUpdater.updateEligibility(dbAccess, IDCmdClient)
        SaveModified.IDCmdClient = IDCmdClient
        ' Negated line result, as in SaveNew.
        SaveModified.IDSessionErr = -iRes

    End Function

    ''' <summary>
    ''' Deletes every RESESTOCK row attached to any line of the requisition; the delete goes through
    ''' the single-value select helper.
    ''' </summary>
    Public Shared Sub SQL_EffaceToutesLesRéservationsEnCours(ByVal dbaccess As CDBAccess, ByVal IDCmdClient As Integer)
        dbaccess.executeRequeteSelectUnique("delete from resestock where idlgncmdclient in (select idlgncmdclient from lgncmdclient where idcmdclient=" _
                                          & IDCmdClient.ToString & ")")
    End Sub

    ''' <summary>
    ''' Creates inter-site orders only for the lines listed in IDNvLigneReq, and returns Nothing
    ''' when that list is empty.
    ''' </summary>
    Public Function SaveModifiedInterSite(ByVal IDUser As Integer) As SErreur()
        Dim RQT As New StringBuilder
        Dim dsLgnReqInterSite As DataSet

        If IDNvLigneReq.Count = 0 Then
            Return Nothing
        End If

        ' Builds the IN list: ids 12, 15, 20 become "12, 15, 20".
        For i As Integer = 0 To IDNvLigneReq.Count - 1
            If RQT.Length = 0 Then
                RQT.Append(IDNvLigneReq(i))
            Else
                RQT.Append(", ").Append(IDNvLigneReq(i))
            End If
        Next

        '--> L'idsite correspond à l'idtiers de la relation type D avec idtiers2 = idtiersorigine de la lign de req

        dsLgnReqInterSite = dbAccess.executeRequeteSelect("" _
        & "SELECT LGNCMDCLIENT.IDLGNCMDCLIENT, LGNCMDCLIENT.DROPSHIPMENT, RELATIONTIERS.IDTIERS1 AS IDSITE " _
        & "FROM LGNCMDCLIENT INNER JOIN RELATIONTIERS ON RELATIONTIERS.IDTIERS2 = LGNCMDCLIENT.IDTIERSORIGINE " _
        & "AND RELATIONTIERS.TYPE = 'D' WHERE LGNCMDCLIENT.IDLGNCMDCLIENT IN(" & RQT.ToString & ") AND NOT (RELATIONTIERS.IDTIERS1 = " & IDSite & ") ORDER BY RELATIONTIERS.IDTIERS1")

        ' The site of each row is IDTIERS1 of the type 'D' relation whose IDTIERS2 is the line's
        ' origin third party. Rows for this requisition's own IDSite are excluded. ORDER BY
        ' IDTIERS1 makes same-site rows adjacent for the grouping. A line with two such relations
        ' appears twice.
        Return creeCmdInterSite(dsLgnReqInterSite, IDUser)
    End Function

#End Region

#Region "Méthodes privées"

    ''' <summary>
    ''' Sets m_flagIntersite, which switches getListeRequisitionFacture to its inter-site queries.
    ''' It walks the rows in runs of equal IDSITE and splits each run into normal and dropship
    ''' lines. For each non-empty list it creates a PO, then a requisition, and appends the result.
    ''' Rows (4, normal), (4, dropship), (7, normal) give three entries. The function returns
    ''' Nothing when there are no rows.
    ''' </summary>
    Private Function creeCmdInterSite(ByRef dsLgnReqInterSite As DataSet, ByVal IDUser As Integer) As SErreur()
        Dim IDSite As Integer
        Dim LigneNorm As ArrayList = New ArrayList
        Dim LigneDS As ArrayList = New ArrayList
        Dim i, sav_i As Integer
        Dim cmdReqIntersite As CRequisition
        Dim cmdPOExpe As CPO
        Dim errLine() As SErreur
        If dsLgnReqInterSite.Tables(0).Rows.Count > 0 Then
            m_flagIntersite = True

            ' --- Tri des lignes de Req selon les PO existant  
            i = 0
            While i < dsLgnReqInterSite.Tables(0).Rows.Count

                LigneNorm.Clear()
                LigneDS.Clear()

                ' The first row of a run fixes the site the inner loop compares against.
                IDSite = CType(dsLgnReqInterSite.Tables(0).Rows(i).Item("IDSITE"), Integer)

                ' --- rempli Les tableaux de lignes requi selon le site et dropShipment
                While i < dsLgnReqInterSite.Tables(0).Rows.Count AndAlso dsLgnReqInterSite.Tables(0).Rows(i).Item("IDSITE") = IDSite
                    If CType(dsLgnReqInterSite.Tables(0).Rows(i).Item("DROPSHIPMENT"), Boolean) Then
                        LigneDS.Add(dsLgnReqInterSite.Tables(0).Rows(i))
                    Else
                        LigneNorm.Add(dsLgnReqInterSite.Tables(0).Rows(i))
                    End If
                    i += 1
                End While

                sav_i = i

                Dim timeBegin As Integer = System.Environment.TickCount()


                ' ======================================== Traitement des lignes normales ===========================================================
                If LigneNorm.Count > 0 Then
                    cmdPOExpe = CreateNewPOIntersite(IDSite, LigneNorm, IDUser, False)
                    ' errLine grows by one entry per created requisition, keeping earlier entries
                    ' with ReDim Preserve.
                    If errLine Is Nothing Then
                        ReDim errLine(0)
                    Else
                        ReDim Preserve errLine(errLine.GetUpperBound(0) + 1)
                    End If

                    ' Me.IDSite is this requisition's own site; the local IDSite is the site of
                    ' the current run.
                    errLine(errLine.GetUpperBound(0)) = CreateNewReqInterSite(Me.IDSite, IDSite, LigneNorm, IDUser, cmdPOExpe)


                    Debug.WriteLine("apres 3 : " & (timeBegin - System.Environment.TickCount).ToString)


                End If

                ' ======================================== Traitement des lignes drop shipment ===========================================================
                If LigneDS.Count > 0 Then
                    ' Same steps as the normal lines, with the PO created with the dropship flag
                    ' set to True.
                    cmdPOExpe = CreateNewPOIntersite(IDSite, LigneDS, IDUser, True)
                    If errLine Is Nothing Then
                        ReDim errLine(0)
                    Else
                        ReDim Preserve errLine(errLine.GetUpperBound(0) + 1)
                    End If
                    errLine(errLine.GetUpperBound(0)) = CreateNewReqInterSite(Me.IDSite, IDSite, LigneDS, IDUser, cmdPOExpe)

                End If

                ' i returns to the index saved right after the inner loop, the first row of the
                ' next run.
                i = sav_i


            End While

            Return errLine
        End If
    End Function

#End Region

End Class
