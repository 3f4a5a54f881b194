' Keeps requisition lines and their linked purchase-order (PO) lines consistent in quantity, and
' offers lookups for sites, trays, IDs and status. synchronizeWithRestock takes the gap between a
' requisition line and its PO line and spreads it over the matching PO lines. It then calls
' SynchronizeQuantityInLinkedPOandIntersiteDoc with FlagReappro False, which raises the PO line to
' the requisition quantity, or to the quantity already received if that is higher. The other
' members are mostly independent single queries on CMDCLIENT and LGNCMDFOUR through the shared
' dbAccess.
Imports TalvoVia.Constantes
Imports TalvoVia.Constantes.Statut
Imports TalvoVia.Constantes.PrefixeDoc
Imports TalvoVia.Constantes.Gestion
Imports VB = Microsoft.VisualBasic
Imports DRADEREX.TOOLS
Imports TalvoVia.CDynamicFields
Imports TalvoVia.CRequisition
Imports DRADEREX_DBTools.CTesting

Partial Public Class CRequisition
    Inherits CCmdClient

#Region "Méthodes"

    ''' <summary>
    ''' Lance la syncrho de la quantité du besoin client par rapport au besoin lié dans la PO (suite à un reorder par ex)
    ''' </summary>
    ''' <param name="idlgncmdclient"></param>
    ''' <param name="idUser"></param>
    ''' <remarks></remarks>
    Public Sub synchronizeWithRestock(ByVal idlgncmdclient As Integer, ByVal idUser As Integer)

        Dim LignesPo() As CLignePO = Nothing
        Dim idLgnOrigine As Integer
        Dim idCmdFour As Integer
        Dim qteBesoinFinal As Decimal
        Dim provenance As CLignePO = Nothing

        Dim po As New CPO
        Dim idLgnCmdFour As Integer
        Dim myLgnCmdClientId As Integer
        Dim myQteBesoinClientOld As Decimal
        Dim req As String

        ' The PO line ID returned here is the anchor for the rest of the method; the PO header ID
        ' is then re-read from that line, so any value left in idCmdFour by the call is replaced.
        idLgnCmdFour = GetLinkedPO(idlgncmdclient, idCmdFour, idLgnOrigine)

        'executeRequeteSelectUnique
        idCmdFour = dbAccess.executeRequeteSelectUnique( _
        "select idcmdfour from lgncmdfour where idlgncmdfour = " & idLgnCmdFour & "", -1)

        myLgnCmdClientId = idlgncmdclient

        ' For an intersite line with an origin, PO lines are matched on the origin line's ID
        ' rather than on the line passed in.
        If idLgnOrigine > 0 Then
            myLgnCmdClientId = idLgnOrigine
        End If


        ' Gives requisition quantity minus linked PO quantity, for example 10 - 6 = 4. The join
        ' only counts when conditioning matches and either the reference's unit cannot be combined
        ' or the units of measure are equal.
        req = "select (isnull(lgncmdclient.qte,0) - isnull(lgncmdfour.qte,0)) as qte from lgncmdclient " + _
                "left join ref on ref.idref = lgncmdclient.idref " + _
                "left join lgncmdfour on lgncmdfour.idlgncmdclient = lgncmdclient.idlgncmdclient " + _
                "where(lgncmdfour.idlgncmdclient = " & idlgncmdclient & " And " + _
                "(lgncmdclient.idcond = lgncmdfour.idcond) And " + _
                "((Not ref.unitcanbecombined = 1) Or " + _
                "(lgncmdclient.iduoma = lgncmdfour.iduom)))"

        myQteBesoinClientOld = dbAccess.executeRequeteSelectUnique(req, -1)

        po.setAccesBD(dbAccess)
        po.IDPO = idCmdFour
        po.getInfosLigne("PO_PN", idUser)

        Dim ln As CLignePO = Nothing
        Dim idPN As Integer = -1
        Dim i As Integer
        ' Keeps the last PO line linked to the target requisition line; the pooling loop below
        ' reads ln, so such a line must exist.
        For i = 0 To po.Lignes.GetUpperBound(0)
            If po.Lignes(i).IDLigneReq = myLgnCmdClientId Then
                ln = po.Lignes(i)
                idPN = ln.IDPN
            End If
        Next

        req = "select unitcanbecombined from ref where ref.idref = " & idPN & ""

        ' When the part's unit can be combined, PO lines of any unit of measure are pooled
        ' together below.
        Dim GlobalUOM As Boolean = dbAccess.executeRequeteSelectUnique(req, -1)

        Dim rowLigne As Integer = 0
        ' Pools the PO lines with the same part and conditioning that have no destination third
        ' party; ln itself is included only if its IDTiersDestination is 0.
        For i = 0 To po.Lignes.GetUpperBound(0)

            If po.Lignes(i).IDPN = ln.IDPN And po.Lignes(i).IDTiersDestination = 0 _
                And po.Lignes(i).IDCond = ln.IDCond And _
                (GlobalUOM = True Or po.Lignes(i).UOM = ln.UOM) Then
                ReDim Preserve LignesPo(rowLigne)
                LignesPo(rowLigne) = po.Lignes(i)

                rowLigne = rowLigne + 1
            End If

        Next

        ' The full gap is kept aside here because the loop below uses up myQteBesoinClientOld.
        qteBesoinFinal = myQteBesoinClientOld

        ' Uses the gap against the pooled lines in order. A line that is fully covered is zeroed
        ' and flagged for deletion with IDPN 0; otherwise the remainder is subtracted. Example:
        ' with a gap of 5 and lines of 3 and 4, the first line is deleted and the second drops to
        ' 4 - 2 = 2.
        For i = 0 To LignesPo.GetUpperBound(0)
            If myQteBesoinClientOld >= LignesPo(i).Qte Then

                myQteBesoinClientOld = myQteBesoinClientOld - LignesPo(i).Qte
                LignesPo(i).Qte = 0
                LignesPo(i).IDPN = 0

            Else
                LignesPo(i).Qte -= myQteBesoinClientOld

            End If

        Next
        ' provenance is the same object as ln, so ln receives the whole gap. If ln is also among
        ' the pooled lines, this adds to the reduction already applied, and the line is written
        ' again in the loop below.
        provenance = ln
        provenance.Qte += qteBesoinFinal
        ln.modify(idUser)

        ' Pooled lines flagged with IDPN 0 are deleted; all others are saved with their new
        ' quantity.
        For Each mln As CLignePO In LignesPo
            mln.setAccesBD(dbAccess)
            If mln.IDPN = 0 Then
                mln.del()
            Else
                mln.modify(idUser)
            End If
        Next

        ' Ends with the non-reorder quantity alignment between the requisition line and its PO and
        ' intersite lines.
        SynchronizeQuantityInLinkedPOandIntersiteDoc(idlgncmdclient, False, idUser)

    End Sub

    ''' <summary>
    ''' Has two modes: with FlagReappro, the surplus of the PO line is split off into a PO line not
    ''' tied to the requisition; without it, PO quantities are raised to what the requisition or the
    ''' receipts require.
    ''' </summary>
    Public Sub SynchronizeQuantityInLinkedPOandIntersiteDoc(ByVal IdLgnCmdClient As Integer, ByVal FlagReappro As Boolean, ByVal idUser As Integer)
        Dim idLgnOrigine As Integer
        Dim idCmdFour As Integer
        Dim IdLgnCmdFour As Integer = GetLinkedPO(IdLgnCmdClient, idCmdFour, idLgnOrigine)
        Dim myLgnCmdClientId = IdLgnCmdClient

        If idLgnOrigine > 0 Then
            myLgnCmdClientId = idLgnOrigine
        End If

        If FlagReappro = True Then
#Region "code historique"
            '---création d'une ligne qui reste dans la PO---

            ' on crée une nouvelle ligne qui sera ajoutée à la fin de la PO

            Dim req As String = "select (isnull(lgncmdfour.qte,0) - isnull(lgncmdclient.qte,0)) as qte from lgncmdclient " + _
           "left join ref on ref.idref = lgncmdclient.idref " + _
           "left join lgncmdfour on lgncmdfour.idlgncmdclient = lgncmdclient.idlgncmdclient " + _
           "where(lgncmdfour.idlgncmdclient = " & IdLgnCmdClient & "  And " + _
           "(lgncmdclient.idcond = lgncmdfour.idcond) And " + _
           "((Not ref.unitcanbecombined = 1) Or " + _
           "(lgncmdclient.iduoma = lgncmdfour.iduom)))"

            ' The sign is the reverse of the query in synchronizeWithRestock: PO 10 against
            ' requisition 7 gives a surplus of 3.
            Dim newQte As Decimal = dbAccess.executeRequeteSelectUnique(req, -1)

            idCmdFour = dbAccess.executeRequeteSelectUnique( _
            "select idcmdfour from lgncmdfour where idlgncmdfour = " & IdLgnCmdFour & "", -1)

            Dim mypo As New CPO
            mypo.IDPO = idCmdFour
            mypo.setAccesBD(dbAccess)
            mypo.getInfosLigne("PO_PN", idUser)

            Dim ligne As CLignePO = Nothing
            Dim ln As CLignePO
            For Each ln In mypo.Lignes
                If ln.IDLigneReq = myLgnCmdClientId Then
                    ligne = New CLignePO
                    Dim res As String

                    ' Moves every later line of the PO down one rank and priority to free the slot
                    ' just after the matched line.
                    res = "update lgncmdfour set rang = rang+1, priorite = priorite+1 where idlgncmdfour in ( select idlgncmdfour where rang > " & ln.Rang & " and idcmdfour = " & idCmdFour & " )"
                    dbAccess.executeRequeteAction(res, -1)

                    ' ligne refers to the loaded line object itself, so the assignments below
                    ' change that object: rank +1, quantity set to the surplus, and no requisition
                    ' link.
                    ligne = ln
                    ligne.Rang = ln.Rang + 1
                    ligne.Priorite = ln.Priorite + 1
                    ligne.Qte = newQte
                    ligne.PrixUnitaire = ln.PrixUnitaire

                    ligne.IDCond = ln.IDCond
                    ligne.IDDepotReception = ln.IDDepotReception
                    ligne.IDDevise = ln.IDDevise
                    ligne.IDFournisseur = ln.IDFournisseur
                    ligne.IDIncoterm = ln.IDIncoterm
                    ligne.IDLigneReq = 0
                    ligne.IDPN = ln.IDPN
                    ligne.IDTiersDestination = 0
                    ligne.IDUOM = ln.IDUOM
                    ligne.StockUOM = ln.StockUOM
                End If
            Next

            ' The reworked line is appended at the end of the array; if nothing matched, the save
            ' below applies to whatever line is already last.
            If ligne IsNot Nothing Then
                ReDim Preserve mypo.Lignes(mypo.Lignes.GetUpperBound(0) + 1)
                mypo.Lignes(mypo.Lignes.GetUpperBound(0)) = ligne
            End If

            mypo.Lignes(mypo.Lignes.GetUpperBound(0)).setAccesBD(dbAccess)
            mypo.Lignes(mypo.Lignes.GetUpperBound(0)).save(idCmdFour, idUser)
#End Region
        Else
            ' The PO quantity never goes below what has been received. Example: requisition 4,
            ' received 6, so the PO is set to 6.
            Dim newqte, actqte, updatedqte, actqteDelivered As Decimal

            actqte = dbAccess.executeRequeteSelectUnique("SELECT QTE FROM LGNCMDCLIENT WHERE IDLGNCMDCLIENT=" & IdLgnCmdClient.ToString, -1)
            actqteDelivered = dbAccess.executeRequeteSelectUnique("SELECT QTERECEIVED FROM VLGNCMDFOUR WHERE IDLGNCMDFOUR=" & IdLgnCmdFour.ToString, -1)
            If actqte < actqteDelivered Then
                newqte = actqteDelivered
            Else
                newqte = actqte
            End If

            'Maj des quantité dans la PO
            dbAccess.executeRequeteAction("UPDATE LGNCMDFOUR SET QTE=" & newqte.ToString & " WHERE IDLGNCMDFOUR=" & IdLgnCmdFour.ToString, -1)

            ' The parent line takes the intersite quantity, but never less than what the parent
            ' has already delivered.
            If idLgnOrigine > 0 Then  'Si ligne Intersite, on Maj son pere
                updatedqte = actqte   'Qte de la ligne intersite
                Dim actlgncmdclientdeliverdqte As Decimal = dbAccess.executeRequeteSelectUnique("SELECT QTEDELIVERED FROM VLGNCMDCLIENT WHERE IDLGNCMDCLIENT=" & idLgnOrigine.ToString, -1)
                If updatedqte < actlgncmdclientdeliverdqte Then   'verifie qu'on ne passe pas dans le négatif
                    updatedqte = actlgncmdclientdeliverdqte
                End If
                'Maj de la quantité dans la ligne mere
                dbAccess.executeRequeteAction("UPDATE LGNCMDCLIENT SET QTE=" & updatedqte.ToString & " WHERE IDLGNCMDCLIENT=" & idLgnOrigine.ToString, -1)
                'Maj de la quantité dans la ligne PO liée aux lignes mère
                dbAccess.executeRequeteAction("UPDATE LGNCMDFOUR SET QTE=" & updatedqte.ToString & " WHERE IDLGNCMDFOUR=" & idCmdFour.ToString, -1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves the requisition to another folder (IDBANETTE) and stamps the user and the current
    ''' date. The date is embedded as a double-quoted string in the current culture's format.
    ''' </summary>
    Public Sub ChangeFolder(ByVal idCmd As Integer, ByVal idFolder As Integer, ByVal idUser As Integer)
        Dim requ As String
        requ = "UPDATE CMDCLIENT SET IDBANETTE=" & idFolder & ", " & _
        "[USER]=" & idUser & ", " & _
        "[DATE]=""" & Date.Now & """ " & _
        "WHERE IDCMDCLIENT=" & idCmd
        dbAccess.executeRequeteAction(requ, -1)
    End Sub

    Public Function GetListeTrayForRequisition() As DataSet
        Dim req As String
        req = "select IDSITE FROM CMDCLIENT WHERE IDCMDCLIENT=" & Me.IDCmdClient
        Dim rep As DataSet = dbAccess.executeRequeteSelect(req, -1)
        ' Fails unless exactly one CMDCLIENT row exists for this requisition.
        If rep.Tables(0) Is Nothing OrElse rep.Tables(0).Rows.Count <> 1 Then
            Throw New Exception("Erreur impossibilité dé récupérer le site de cette commande client")
        End If

        Dim siteOrigine As Integer = GetSiteFromIdCmdClient(Me.IDCmdClient)


        ' The tray is built for the requisition's own site, and its outlets for the
        ' "BD_Requisition" document are what the caller receives.
        Dim tray As New CTray
        tray.IDSite = siteOrigine
        tray.setAccesBD(dbAccess)

        rep.Clear()
        rep = tray.getListeOutletForDoc("BD_Requisition", siteOrigine, False)

        Return rep
    End Function


    Private Structure SReqSite
        Dim IDRequisition As Integer
        Dim IDSite As Integer
    End Structure

    ''' <summary>
    ''' Reads the requisition's site and throws when the ID matches zero rows or several rows.
    ''' </summary>
    Private Function GetSiteFromIdCmdClient(ByVal idcmdclient As Integer) As Integer

        Dim req As String
        req = "select IDSITE FROM CMDCLIENT WHERE IDCMDCLIENT=" & idcmdclient
        Dim rep As DataSet = dbAccess.executeRequeteSelect(req, -1)
        If rep.Tables(0) Is Nothing OrElse rep.Tables(0).Rows.Count <> 1 Then
            Throw New Exception("Erreur impossibilité dé récupérer le site de cette commande client")
        End If

        Return rep.Tables(0).Rows(0).Item(0)

    End Function

    ''' <summary>
    ''' Compares each requisition's site with the first one's and returns False at the first
    ''' difference. A single ID gives True, and an empty array fails when element 0 is read. Each ID
    ''' costs one query.
    ''' </summary>
    Public Function IsSameSite(ByVal idRequisition() As Integer) As Boolean

        Dim site0 As Integer = GetSiteFromIdCmdClient(idRequisition(0))
        Dim site As Integer

        For i As Integer = 1 To idRequisition.GetUpperBound(0)
            site = GetSiteFromIdCmdClient(idRequisition(i))
            If site0 <> site Then
                Return False
            End If
        Next

        Return True

    End Function

    Public Shared Function GetIDFromNumdoc(ByVal numdoc As String, ByRef dbAccess As DRADEREX_DBTools.CDBAccess) As Integer

        ' Single quotes in numdoc are doubled so that the value stays inside the SQL string
        ' literal.
        Return dbAccess.executeRequeteSelectUnique("SELECT IDCMDCLIENT FROM CMDCLIENT WHERE NUMDOC='" & Replace(numdoc, "'", "''") & "'", -1)

    End Function

    ''' <summary>
    ''' Retourne l'ID de la PO ou est lié la requisition passée en argument
    ''' </summary>
    ''' <param name="idcmdClient">Id de la requisition</param>
    ''' <param name="dbAccess">Accès à la base de donnée</param>
    ''' <returns></returns>
    ''' <remarks>La PO doit être une PO-Site ou une PO-Fournisseur qui pointe sur une seule Requisition</remarks>
    Public Shared Function GetIDPOFromIntersiteCmd(ByVal idcmdClient As Integer, ByRef dbAccess As DRADEREX_DBTools.CDBAccess) As Integer


        If idcmdClient <= 0 Then
            Throw New Exception("++++++++++++++++++++" & vbCr _
               & "Error in method GetIDPOFromIntersiteCmd of class CRequisition:" & vbCr _
               & "ERROR=ID of REQUISITION is invalid" & vbCr _
               & "++++++++++++++++++++")
        End If

        Dim req As String
        Dim r As Integer
        req = "SELECT LGNCMDFOUR.IDCMDFOUR "
        req &= "FROM LGNCMDFOUR "
        ' Finds the PO that holds the line linked to an origin line of this requisition. TOP 1
        ' picks any one requisition line that has a nonzero IDLGNORIGINE.
        req &= "WHERE IDLGNCMDCLIENT=(SELECT TOP 1 IDLGNORIGINE FROM LGNCMDCLIENT WHERE IDCMDCLIENT=" & idcmdClient.ToString & " AND IDLGNORIGINE <> 0)"

        r = dbAccess.executeRequeteSelectUnique(req, -1)

        ' A result of 0 is treated as meaning no linked PO, and the method throws.
        If r = 0 Then
            Throw New Exception("++++++++++++++++++++" & vbCr _
               & "Error in method GetIDPOFromIntersiteCmd of class CRequisition:" & vbCr _
               & "ERROR=There isn't PO linked to this requisition" & vbCr _
               & "++++++++++++++++++++")

        End If

        Return r

    End Function

    ''' <summary>
    ''' Crée la PO qui servira à lancer l'intersite
    ''' </summary>
    ''' <param name="idSiteDest">le site concerné par la PO</param>
    ''' <param name="LgnReqACopier">list des lignes à copier dans la PO</param>
    ''' <param name="IDUSER">Utilisateur ayant lancé la commande</param>
    ''' <returns>la nouvelle commande client</returns>
    ''' <remarks></remarks>
    Private Function CreateNewPOIntersite(ByVal idSiteDest As Integer, ByRef LgnReqACopier As ArrayList, ByVal IDUser As Integer, ByVal flagDropshipment As Boolean) As CPO
        Dim newPO As New CPO

        ' The Debug lines print tc minus the current tick count, so elapsed time appears negative:
        ' a start of 1000 and a current tick of 1250 print -250.
        Dim tc As Integer = System.Environment.TickCount

        Debug.WriteLine("avant createnewpointersite : " & tc - System.Environment.TickCount)
        ' The CPO created on the declaration line is replaced by the one SaveNewPO returns, which
        ' is then saved through this class's dbAccess.
        newPO = SaveNewPO(idSiteDest, LgnReqACopier, False, IDUser, True, flagDropshipment, Me.IDSite, 0)

        Debug.WriteLine("apres createnewpointersite : " & tc - System.Environment.TickCount)
        newPO.setAccesBD(dbAccess)
        newPO.save(IDUser, True)
        Debug.WriteLine("apres save : " & tc - System.Environment.TickCount)


        Return newPO
    End Function

    Public Sub getInfosLigneFromWorkOrder(ByVal spread As String, ByVal iduser As Integer)

        Dim workOrder As New TalvoVia.KIT.CWorkOrder(Me.IDKIT_WorkOrder)
        workOrder.setDBAccess(Me.dbAccess)
        workOrder.load()

        Dim dsKits As DTS_KIT_DETAILS = workOrder.getKitDetailsByWorkOrder()

        Dim myListBestIdRef As New List(Of Integer)
        For Each row As DTS_KIT_DETAILS.TBL_VKIT_DETAILRow In dsKits.TBL_VKIT_DETAIL
            myListBestIdRef.Add(row.IDREF)
        Next

        Dim ListIdRef As New List(Of Integer)
        For Each ROW As DTS_KIT_DETAILS.TBL_VKIT_DETAILRow In dsKits.TBL_VKIT_DETAIL.Rows
            ListIdRef.Add(ROW.IDREF)
        Next
        Dim ListIdRefArray() As Integer
        ListIdRefArray = ListIdRef.ToArray

        ' The part IDs of the work order's kit details are passed here, and Me.Lignes is used from
        ' this point on.
        Me.getInterchangePN(ListIdRefArray, 0)

        ' Renumbers lines from 1. A child line (RangParent not 0) is pointed at the rank of the
        ' most recent parent line; for example, parent, child, parent gives ranks 1, 2, 3 with the
        ' child's RangParent set to 1.
        Dim pos As Integer = 1
        Dim RangPere As Integer
        For poss As Integer = 0 To Me.Lignes.GetUpperBound(0)

            Me.Lignes(poss).Rang = pos
            If Me.Lignes(poss).RangParent <> 0 Then
                Me.Lignes(poss).RangParent = RangPere
            Else
                RangPere = pos
            End If
            pos = pos + 1
        Next

        Dim ListIdPN As ArrayList = New ArrayList
        'On enleve les doublons pour ne pas lancer le getInfosQteStock sur la meme ligne plusieurs fois
        If Not Me.Lignes Is Nothing Then
            For po As Integer = 0 To Me.Lignes.GetUpperBound(0)
                If Me.Lignes(po).RangParent = 0 And Not ListIdPN.Contains(Me.Lignes(po).IDPN) And Me.Lignes(po).IDPN > 0 Then
                    ListIdPN.Add(Me.Lignes(po).IDPN)
                End If
            Next
        End If
        ' v holds every line's part ID, duplicates included, at the same index as its line.
        Dim v(Me.Lignes.GetUpperBound(0)) As Integer
        For i2 As Integer = 0 To Me.Lignes.GetUpperBound(0)
            v(i2) = Me.Lignes(i2).IDPN
        Next

        Dim n As Integer = Me.Lignes.GetUpperBound(0) + 1

        For i3 As Integer = 0 To Me.Lignes.GetUpperBound(0)
            Me.Lignes(i3).m_ExchangeRateDate = Date.Now
        Next

        ' Stock information is fetched for the outlet of the work order's command.
        Me.getInfosQteStock(v, 0, workOrder.CMD.IDTIERS_OUTLET)
        For Each myLn As CLigneRequisition In Me.Lignes

            ' Lines whose part has no kit-detail row keep their quantity unchanged.
            Dim rowKit() As DTS_KIT_DETAILS.TBL_VKIT_DETAILRow = dsKits.TBL_VKIT_DETAIL.Select("idref = " & myLn.IDPN)
            If rowKit Is Nothing OrElse rowKit.Length = 0 Then
                Continue For
            End If
            ' The quantity is always set to the kit's needed quantity, but the origin is cleared
            ' only when the line held less. For example, quantity 2 with 5 needed clears the
            ' origin and gives 5, while quantity 8 keeps its origin and also becomes 5.
            If myLn.Qte < rowKit(0).QTYNEEDED Then
                myLn.Qte = rowKit(0).QTYNEEDED
                myLn.Origine = Nothing
                myLn.IDTiersOrigine = 0
            End If
            myLn.Qte = rowKit(0).QTYNEEDED

        Next

    End Sub

    ''' <summary>
    ''' Writes the status as its numeric value; either of the two closed statuses also triggers
    ''' SQL_EffaceToutesLesRéservationsEnCours for this requisition.
    ''' </summary>
    Public Shared Sub SQL_SetStatus(ByVal idcmdclient As Integer, ByVal idstatus As TalvoVia.Constantes.Statut.Requisition, ByVal dbaccess As DRADEREX_DBTools.CDBAccess)
        dbaccess.executeRequeteAction("UPDATE CMDCLIENT SET IDSTATUT = " & idstatus & " WHERE IDCMDCLIENT = " & idcmdclient, -1)

        Select Case idstatus
            Case Requisition.ClôturéeNonSoldée, Requisition.ClôturéeSoldée
                SQL_EffaceToutesLesRéservationsEnCours(dbaccess, idcmdclient)
        End Select

    End Sub
#End Region


    <Serializable()> _
    Public Structure SErreur
        Public IDCmdClient As Integer
        Public IDSessionErr As Integer
        Public Consigne As DTS_cmdclient_consigneexp
    End Structure

    'Liste des RH à despatcher
    <Serializable()> _
    Public Structure SRetourToPO
        Public IDRequisition As Integer
        Public IDPO As Integer
        Public InterSite As Boolean
    End Structure

#Region "Variables"

#End Region


End Class
