' Turns a requisition's unused lines into supplier purchase orders. transformLgnReqNonUtil walks
' the rows in supplier groups and splits each group into drop-ship and ordinary lines. For each
' non-empty list it has SaveNewPO build an in-memory CPO, then saves it and records its ID in the
' returned array. SaveNewPO fills the header from supplier, site and client defaults, and for each
' matched requisition line calls SaveNewLgnPO once or twice, depending on whether the quantity
' converts to a whole number of units. In inter-outlet mode the saved PO lines are read back and
' handed to the consolidation routines.
Imports System.Data.SqlClient
Imports TalvoVia.Third
Imports TalvoVia.Parameters
Imports TalvoVia.Company

Partial Public Class CRequisition
    Inherits CCmdClient

#Region "Fonctions et procedures"

    ''' <summary>
    ''' Rows must arrive grouped by IDTIERSORIGINE, because a group ends at the first row with a
    ''' different supplier; a supplier split over two separate runs gets two sets of POs. Returns
    ''' Nothing when no PO is saved, otherwise one entry per saved PO, in creation order.
    ''' </summary>
    Private Function transformLgnReqNonUtil(ByRef LgnReqNonUtil() As System.Data.DataRow, ByVal CopyComment As Boolean, ByVal IDUser As Integer,
                                            ByVal FlagInterOutletOrder As Boolean, ByVal idSitePO As Integer, ByVal idStore1 As Integer, ByVal idStore2 As Integer, ByVal dsType As Constantes.Divers.DropshipType) As SRetourToPO()
        Dim tabNonUtil As New ArrayList
        Dim tabNonUtil2 As New ArrayList
        Dim i, j, k, lPO, rPO, iPO, jPO As Integer
        Dim retour() As SRetourToPO
        Dim PO, PO2 As CPO
        Dim rPOCopy, iPOCopy As Integer
        Dim sIDPO As String
        ' k and i both start at 0, and k jumps to i after each group, so every row is read exactly
        ' once.
        While k <= LgnReqNonUtil.GetUpperBound(0)
            tabNonUtil.Clear()
            tabNonUtil2.Clear()
            lPO = 0
            rPO = 0
            sIDPO = ""
            Dim IDFourn As Integer = LgnReqNonUtil(k)("IDTIERSORIGINE")
            While i <= LgnReqNonUtil.GetUpperBound(0) AndAlso LgnReqNonUtil(i)("IDTIERSORIGINE") = IDFourn
                j = LgnReqNonUtil(i)("IDLGNCMDCLIENT")
                ' Rows flagged DROPSHIPMENT go to tabNonUtil2 and end up on their own PO,
                ' delivered to the client rather than to a site.
                If LgnReqNonUtil(i)("DROPSHIPMENT") = True Then
                    tabNonUtil2.Add(LgnReqNonUtil(i))
                Else
                    tabNonUtil.Add(LgnReqNonUtil(i))
                End If
                i += 1
            End While
            k = i
            ' Outside inter-outlet mode, the POs are built on this requisition's IDSite with
            ' idStore1, and nothing is consolidated afterwards.
            If Not FlagInterOutletOrder Then
                If tabNonUtil.Count > 0 Then
                    PO = New CPO
                    PO = SaveNewPO(IDFourn, tabNonUtil, CopyComment, IDUser, False, False, IDSite, idStore1)
                    PO.setAccesBD(dbAccess)

                    ' retour grows by one slot per saved PO; for each supplier the ordinary PO
                    ' comes before the drop-ship one.
                    If retour Is Nothing Then
                        ReDim retour(0)
                    Else
                        ReDim Preserve retour(retour.GetUpperBound(0) + 1)
                    End If
                    ' The save call's return value is stored as the new PO's ID in the slot just
                    ' added.
                    retour(retour.GetUpperBound(0)).IDPO = PO.save(IDUser, True)
                    retour(retour.GetUpperBound(0)).InterSite = False

                End If


                If tabNonUtil2.Count > 0 Then
                    PO2 = New CPO
                    ' DropShipment True makes SaveNewPO take the delivery address from the
                    ' client's default "L" address.
                    PO2 = SaveNewPO(IDFourn, tabNonUtil2, CopyComment, IDUser, False, True, IDSite, idStore1)
                    PO2.setAccesBD(dbAccess)

                    If retour Is Nothing Then
                        ReDim retour(0)
                    Else
                        ReDim Preserve retour(retour.GetUpperBound(0) + 1)
                    End If
                    retour(retour.GetUpperBound(0)).IDPO = PO2.save(IDUser, True)
                    retour(retour.GetUpperBound(0)).InterSite = False
                End If
            Else
                ' For StoreOutlet1, the drop-ship rows join the ordinary list, so each supplier
                ' gets at most one PO in this branch.
                If dsType = Constantes.Divers.DropshipType.StoreOutlet1 Then
                    For Each lgnDB As DataRow In tabNonUtil2
                        tabNonUtil.Add(lgnDB)
                    Next
                    tabNonUtil2.Clear()
                End If
                Dim lgnReq As DataRow
                If tabNonUtil.Count > 0 Then
                    PO = New CPO
                    ' In inter-outlet mode, the POs are placed on idSitePO with idStore2 instead
                    ' of the requisition's own site and store.
                    PO = SaveNewPO(IDFourn, tabNonUtil, CopyComment, IDUser, False, False, idSitePO, idStore2)
                    PO.setAccesBD(dbAccess)

                    If retour Is Nothing Then
                        ReDim retour(0)
                    Else
                        ReDim Preserve retour(retour.GetUpperBound(0) + 1)
                    End If
                    ' lPO keeps the ordinary PO's ID, and rPO keeps the drop-ship PO's ID below.
                    ' Both feed the IN list and the consolidation calls.
                    lPO = PO.save(IDUser, True)
                    retour(retour.GetUpperBound(0)).IDPO = lPO
                    retour(retour.GetUpperBound(0)).InterSite = False
                End If


                If tabNonUtil2.Count > 0 Then
                    PO2 = New CPO
                    PO2 = SaveNewPO(IDFourn, tabNonUtil2, CopyComment, IDUser, False, True, idSitePO, idStore2)
                    PO2.setAccesBD(dbAccess)

                    If retour Is Nothing Then
                        ReDim retour(0)
                    Else
                        ReDim Preserve retour(retour.GetUpperBound(0) + 1)
                    End If
                    rPO = PO2.save(IDUser, True)
                    retour(retour.GetUpperBound(0)).IDPO = rPO
                    retour(retour.GetUpperBound(0)).InterSite = False
                End If

                ' Builds the IN list from the non-zero IDs; for example, lPO = 12 and rPO = 15
                ' give "(12,15)", and lPO = 12 alone gives "(12)".
                If lPO <> 0 Then
                    sIDPO = lPO.ToString
                End If
                If rPO <> 0 Then
                    If sIDPO <> "" Then sIDPO &= ","
                    sIDPO &= rPO.ToString
                End If
                sIDPO = sIDPO.Insert(0, "(")
                sIDPO &= ")"

                ' Reads back the lines of the POs just saved, ordered by reference, condition, PO
                ' and rank. JOURESTANT is 0 unless the PO has an acknowledgment, and otherwise
                ' DELAIS minus the days since DATEACCRECE, plus one. Copy detaches the table from
                ' the returned DataSet.
                Dim dtreqBD As DataTable = dbAccess.executeRequeteSelect("SELECT LGNCMDFOUR.IDREF, LGNCMDFOUR.IDCOND, LGNCMDFOUR.IDCMDFOUR, LGNCMDFOUR.IDUOM, LGNCMDFOUR.IDLGNCMDFOUR, ISNULL(LGNCMDFOUR.QTE, 0) AS QTE, LGNCMDFOUR.IDUOMSTOCK, CASE WHEN CMDFOUR.ACCUSERECE = 0  OR CMDFOUR.ACCUSERECE IS NULL THEN 0 ELSE (LGNCMDFOUR.DELAIS - datediff(day, CMDFOUR.DATEACCRECE, getdate()) + 1) END AS JOURESTANT, LGNCMDFOUR.IDLGNCMDCLIENT, LGNCMDCLIENT.IDLGNORIGINE, TIERS.CODE + ' - ' + TIERS.NOM + ' / ' + CMDCLIENT.NUMDOC AS DEST, LGNCMDFOUR.IDDEPOTRECE, LGNCMDFOUR.PRIORITE FROM LGNCMDFOUR INNER JOIN CMDFOUR ON CMDFOUR.IDCMDFOUR = LGNCMDFOUR.IDCMDFOUR LEFT JOIN TIERS ON TIERS.IDTIERS = LGNCMDFOUR.IDTIERSDEST LEFT JOIN LGNCMDCLIENT ON LGNCMDCLIENT.IDLGNCMDCLIENT = LGNCMDFOUR.IDLGNCMDCLIENT LEFT JOIN  CMDCLIENT ON CMDCLIENT.IDCMDCLIENT = LGNCMDCLIENT.IDCMDCLIENT WHERE LGNCMDFOUR.IDCMDFOUR IN " & sIDPO _
                                & " GROUP BY LGNCMDFOUR.IDREF, LGNCMDFOUR.IDCOND, LGNCMDFOUR.IDCMDFOUR, LGNCMDFOUR.IDUOM, LGNCMDFOUR.IDLGNCMDFOUR, LGNCMDFOUR.QTE, LGNCMDFOUR.IDUOMSTOCK, LGNCMDFOUR.IDLGNCMDCLIENT, LGNCMDCLIENT.IDLGNORIGINE, TIERS.CODE, TIERS.NOM, CMDCLIENT.NUMDOC, LGNCMDFOUR.IDDEPOTRECE, LGNCMDFOUR.PRIORITE, LGNCMDFOUR.RANG, LGNCMDFOUR.DELAIS, CMDFOUR.DATELIMITE, CMDFOUR.ACCUSERECE, CMDFOUR.DATEACCRECE " _
                                & "ORDER BY LGNCMDFOUR.IDREF, LGNCMDFOUR.IDCOND, LGNCMDFOUR.IDCMDFOUR, LGNCMDFOUR.RANG ASC", -1).Tables(0).Copy
                Dim reqDBUtil As New ArrayList
                Dim reqDBNonUtil As New ArrayList
                Dim fromOutLetRequired As Boolean
                ' Each saved line is sorted by the DROPSHIPMENT flag of its client order line; a
                ' line with IDLGNCMDCLIENT = 0 skips the lookup and stays in reqDBUtil.
                For Each lgnReq In dtreqBD.Rows
                    fromOutLetRequired = False
                    If lgnReq("IDLGNCMDCLIENT") <> 0 Then
                        fromOutLetRequired = dbAccess.executeRequeteSelectUnique("SELECT DROPSHIPMENT FROM LGNCMDCLIENT WHERE IDLGNCMDCLIENT=" & lgnReq("IDLGNCMDCLIENT"), -1)
                    End If
                    ' With StoreOutlet2, every line lands in reqDBUtil, which matches the skipped
                    ' second consolidation call below.
                    If fromOutLetRequired AndAlso Not dsType = Constantes.Divers.DropshipType.StoreOutlet2 Then
                        reqDBNonUtil.Add(lgnReq)
                    Else
                        reqDBUtil.Add(lgnReq)
                    End If
                Next
                ' The ordinary set is consolidated against lPO with the flag False, and the
                ' drop-ship set against rPO with the flag True.
                CreateOrModifyDocsIntersiteForConsolidation(retour, rPOCopy, iPO, idSitePO, lPO, IDUser, CopyComment, reqDBUtil, False, idStore1)
                If dsType <> Constantes.Divers.DropshipType.StoreOutlet2 Then
                    CreateOrModifyDocsIntersiteForConsolidation(retour, iPOCopy, jPO, idSitePO, rPO, IDUser, CopyComment, reqDBNonUtil, True, idStore1)
                End If
                ' PO or PO2 is Nothing here when that list was empty for this supplier, because
                ' both are cleared at the end of each group.
                UpdateConsolidatedPOLines(PO, IDSite, IDUser)
                UpdateConsolidatedPOLines(PO2, IDSite, IDUser)
            End If
            ' Clearing both lets the next supplier group start without the previous group's PO
            ' objects.
            PO = Nothing
            PO2 = Nothing
        End While
        Return retour
    End Function

    ''' <summary>
    ''' Builds the PO header and lines in memory only; the caller sets the database access and
    ''' saves. idStore defaults to 0, which makes SaveNewLgnPO look up a depot instead of declaring
    ''' a store.
    ''' </summary>
    Private Function SaveNewPO(ByVal IDFour As Integer, ByVal rowLgnReq As ArrayList,
                               ByVal CopyComment As Boolean, ByVal IDUser As Integer,
                               ByVal InterSite As Boolean, ByVal DropShipment As Boolean, ByVal idSitePO As Integer, Optional ByVal idStore As Integer = Nothing) As CPO
        ' The debug traces compute timeBegin minus the current tick count, so they print elapsed
        ' milliseconds as zero or negative values.
        Dim timeBegin As Integer = Environment.TickCount
        Debug.WriteLine("debut de savenewpo : " & timeBegin - Environment.TickCount)
        Dim CDT As CDocType
        Dim i, j, s As Integer
        Dim contact As TalvoVia.Third.CContact
        Dim arrContact() As TalvoVia.Third.CContact
        Dim coord As Integer
        Dim newPO As New CPO
        ' Numero and Commentaire are the requisition's own fields; the requisition comment is
        ' appended on a new line only when CopyComment is set.
        newPO.Commentaire = "***   This PO has been generated automatically from the requisition " & Numero & "   ***"
        If CopyComment Then newPO.Commentaire &= ControlChars.NewLine & Commentaire

        ' The PO gets a one-element contact array holding the supplier's default contact.
        arrContact = New Third.CContact(0) {}
        contact = New Third.CContact
        contact.setAccesBD(dbAccess)
        contact.getDefautInfos(IDFour)
        arrContact(0) = contact
        Debug.WriteLine("apres getdefautinfos : " & timeBegin - Environment.TickCount)
        newPO.Contact = arrContact
        If Not newPO.Contact Is Nothing Then
            ' Each contact's IDContact is cleared on the PO's copy.
            For i = 0 To newPO.Contact.GetUpperBound(0)
                newPO.Contact(i).IDContact = Nothing
            Next
        End If
        newPO.CoordLiv = New CCoordonnees
        newPO.CoordFact = New CCoordonnees
        newPO.CoordLiv.setAccesBD(dbAccess)

        If DropShipment Then
            newPO.CoordLiv.getDefautInfo(IDClient, "L"c)
            newPO.DropShipment = True
        Else
            ' InterSite picks the requisition's IDSite and otherwise idSitePO; every call in this
            ' file passes InterSite False, so idSitePO is used.
            coord = IDSite
            If Not InterSite Then
                coord = idSitePO
            End If
            newPO.CoordLiv.getDefautInfo(coord, "L"c)
            newPO.DropShipment = False
        End If

        newPO.CoordFact.setAccesBD(dbAccess)
        ' The billing address follows the same site rule as delivery but uses the "F" default
        ' address, even for drop-ship POs.
        coord = IDSite
        If Not InterSite Then
            coord = idSitePO
        End If
        newPO.CoordFact.getDefautInfo(coord, "F"c)
        Debug.WriteLine("apres 2eme getDefautInfo : " & timeBegin - Environment.TickCount)
        Dim dtCurrent As Date = System.DateTime.Now
        newPO.DateCmd = dtCurrent
        ' Only the order date is set; the other dates are left empty.
        newPO.DateACloturerAvant = Nothing
        newPO.DateEcheance = Nothing
        newPO.DateLimite = Nothing
        newPO.DateAccRece = Nothing

        newPO.IDFournisseur = IDFour

        ' The currency comes from the supplier record, and 0 if none is set.
        newPO.IDDevise = Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDDEVISE FROM TIERS WHERE IDTIERS = " & IDFour, -1), 0)
        newPO.IDSite = idSitePO
        newPO.IDCriticite = IDCriticite

        ' An inter-site PO starts in the waiting-receipt status with the user as operator;
        ' otherwise it starts waiting for validation.
        If InterSite Then
            newPO.InfosStatut.IDStatut = Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDSTATUT FROM STATUT WHERE TYPEDOC = ""PO"" AND LIBELLE = ""Status_InProgressWaitingReceipt""", -1), 0)
            newPO.InfosStatut.IDOperateur = IDUser
        Else
            newPO.InfosStatut.IDStatut = Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDSTATUT FROM STATUT WHERE TYPEDOC = ""PO"" AND LIBELLE = ""Status_WaitingValidation""", -1), 0)
        End If

        newPO.Operateur = Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT UTILISATEUR.PRENOM + "" "" + UTILISATEUR.NOM FROM UTILISATEUR WHERE IDUTILISATEUR = " & IDUser, -1), 0)
        ' Takes the site's default format, either the BD_PO subtype or a format with no subtype
        ' under the BD_Order type, and 0 if none is found.
        newPO.IDFormat = Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT FORMAT.IDFORMAT FROM FORMAT LEFT JOIN SOUSTYPEDOC ON FORMAT.IDSOUSTYPEDOC = SOUSTYPEDOC.IDSOUSTYPEDOC LEFT JOIN TYPEDOC ON FORMAT.IDTYPEDOC = TYPEDOC.IDTYPEDOC WHERE DEFAUT = 1 AND IDSITE = " & newPO.IDSite & " AND (SOUSTYPEDOC.LIBELLE = 'BD_PO' OR (FORMAT.IDSOUSTYPEDOC = -1 AND TYPEDOC.LIBELLE = 'BD_Order'))", -1), 0)
        Debug.WriteLine("apres 3 requetes: " & timeBegin - Environment.TickCount)
        CDT = New CDocType
        CDT.setDBAccess(dbAccess)
        ' The document number depends on IDFormat, so it must come after the format lookup.
        newPO.Numero = CDT.getNextDocNumber(newPO.IDFormat, False)
        Debug.WriteLine("apres numdoc : " & timeBegin - Environment.TickCount)
        'Arrondi a l'unite superieure

        'cherche s'il y a des promos sur la ligne
        If Not Lignes Is Nothing Then
            Dim rang As Integer = 0
            Dim bIsPromo As Boolean
            ' Requisition lines are matched to rows by client line ID (IDLGNCMDCLIENT = m_ID);
            ' rows with no matching line, and lines with no matching row, add nothing to the PO.
            For i = 0 To Lignes.GetUpperBound(0)
                Dim indexSamePN As Integer = -1
                For j = 0 To rowLgnReq.Count - 1
                    If rowLgnReq(j)!IDLGNCMDCLIENT = Lignes(i).m_ID Then
                        indexSamePN = j
                        Exit For
                    End If
                Next

                If indexSamePN <> -1 Then 'cool on peut récupérer les infos :)
                    ' rang numbers lines across the whole PO, not per requisition line, and a
                    ' split line uses two ranks.
                    rang += 1
                    If newPO.Lignes Is Nothing Then
                        ReDim newPO.Lignes(0)
                    Else
                        ReDim Preserve newPO.Lignes(newPO.Lignes.GetUpperBound(0) + 1)
                    End If
                    newPO.Lignes(newPO.Lignes.GetUpperBound(0)) = New CLignePO
                    Dim qte As Decimal
                    Dim valStockUOM As Decimal = 1
                    Dim valUOMAchat As Decimal = 1
                    bIsPromo = False
                    If Not Lignes(i).UOM Is Nothing Then
                        ' valStockUOM is the factor of the purchase UOM and valUOMAchat the factor
                        ' of the sale UOM; both default to 1 when not found. bIsPromo is the
                        ' purchase UOM's Divisible flag.
                        For j = 0 To Lignes(i).UOM.GetUpperBound(0)
                            If Lignes(i).UOM(j).IDUOM = Lignes(i).IDUOMAchat Then
                                valStockUOM = Lignes(i).UOM(j).Valeur
                                bIsPromo = Lignes(i).UOM(j).Divisible
                            End If
                            If Lignes(i).UOM(j).IDUOM = Lignes(i).IDUOMVente Then
                                valUOMAchat = Lignes(i).UOM(j).Valeur
                            End If
                            ' s is the UOM whose factor is 1. It is not reset per line, so it
                            ' keeps its last value, or 0 if no such UOM was seen.
                            If Lignes(i).UOM(j).Valeur = 1 Then
                                s = Lignes(i).UOM(j).IDUOM
                            End If
                        Next
                    End If
                    ' The remaining quantity QTEREST is used, unless it is 0 or the PO is
                    ' inter-site; in those cases the requisition line's full Qte is used.
                    If InterSite OrElse rowLgnReq(indexSamePN)("QTEREST") = 0 Then
                        qte = Lignes(i).Qte
                    Else
                        qte = rowLgnReq(indexSamePN)("QTEREST")
                    End If
                    Dim QteEnStock As Decimal
                    ' For example, qte = 3, valStockUOM = 2 and valUOMAchat = 4 give QteEnStock =
                    ' 1.5, which is fractional.
                    QteEnStock = (qte * valStockUOM) / valUOMAchat
                    ' A whole result, such as 4 with qte = 2 and equal factors, becomes a single
                    ' line in the sale UOM.
                    If QteEnStock - Int(QteEnStock) = 0 Then
                        Dim qtePo = QteEnStock
                        Dim uomPO = Lignes(i).IDUOMVente
                        newPO.Lignes(newPO.Lignes.GetUpperBound(0)) = SaveNewLgnPO(newPO, i, rang, qtePo, uomPO, False, , idStore)
                    ElseIf bIsPromo Then
                        Dim qtePo = QteEnStock
                        Dim uomPO = Lignes(i).IDUOMVente
                        newPO.Lignes(newPO.Lignes.GetUpperBound(0)) = SaveNewLgnPO(newPO, i, rang, qtePo, uomPO, False, , idStore)
                    Else
                        'ligne normal
                        'ligne reappro
                        Dim qtePoReappro As Decimal = Int(((qte * valStockUOM) / valUOMAchat)) + 1
                        Dim qtePo = QteEnStock
                        Dim uomPO = Lignes(i).IDUOMVente
                        ' With the same values, qtePoReappro = Int(3 * 2 / 4) + 1 = 2, so the
                        ' reappro line carries 2 - 1.5 = 0.5 in UOM s.
                        Dim qteReappro As Decimal = qtePoReappro - qtePo
                        Dim uomReappro = s
                        ' The top-up line fills the slot added above, gets priority 2 and no link
                        ' to the requisition line.
                        newPO.Lignes(newPO.Lignes.GetUpperBound(0)) = SaveNewLgnPO(newPO, i, rang, qteReappro, uomReappro, True, , idStore)
                        ' A second slot is appended for the main line, so a split requisition line
                        ' occupies two consecutive array entries.
                        ReDim Preserve newPO.Lignes(newPO.Lignes.GetUpperBound(0) + 1)
                        newPO.Lignes(newPO.Lignes.GetUpperBound(0)) = New CLignePO
                        rang += 1
                        ' The main line takes the next rank and passes the top-up line's rank as
                        ' RangLgnReappro; with the top-up at rank 3, the main line is rank 4.
                        newPO.Lignes(newPO.Lignes.GetUpperBound(0)) = SaveNewLgnPO(newPO, i, rang, qtePo, uomPO, False, rang - 1, idStore)
                    End If
                End If
            Next
        End If

        Return newPO
    End Function

    ''' <summary>
    ''' Builds one PO line from requisition line Lignes(indexLgnReq) with the given quantity, rank
    ''' and stock UOM; the purchase UOM always comes from the requisition line.
    ''' </summary>
    Private Function SaveNewLgnPO(ByRef PO As CPO, ByVal indexLgnReq As Integer,
                                  ByVal Rang As Integer, ByVal Qte As Decimal,
                                  ByVal IDUOMStock As Integer, ByVal IsLgnReappro As Boolean,
                                  Optional ByVal RangLgnReappro As Integer = 0, Optional ByVal idStore As Integer = Nothing) As CLignePO
        Dim lgnPO As New CLignePO
        lgnPO.setAccesBD(dbAccess)
        lgnPO.IDPN = Lignes(indexLgnReq).IDPN
        lgnPO.IDCond = Lignes(indexLgnReq).IDCond
        lgnPO.IDDevise = Lignes(indexLgnReq).IDDeviseAchat
        lgnPO.Qte = Qte
        lgnPO.IDUOM = Lignes(indexLgnReq).IDUOMAchat

        ' Looks up the supplier's catalogue price tier that covers Qte, where a bornemax of 0
        ' means no upper bound, for the same currency and condition. Qte is formatted with the
        ' invariant culture so the SQL always gets a dot as decimal separator.
        Dim dt = dbAccess.executeRequeteSelect("select idprixcat,isnull(prix,0) as prix,isnull(delais,0) as delais,isnull(bornemin,0) as bornemin,isnull(bornemax,0) as bornemax,isnull(moq,0) as moq from catalogue c left join prixcat p on p.idcat=c.idcat where c.idtiers=" & PO.IDFournisseur & " and idref=" & lgnPO.IDPN & " and " & Qte.ToString(System.Globalization.CultureInfo.InvariantCulture) & ">=bornemin and (isnull(bornemax,0)=0 or " & Qte.ToString(System.Globalization.CultureInfo.InvariantCulture) & "<=bornemax) and iddevise=" & lgnPO.IDDevise & " and idcond=" & lgnPO.IDCond, -1)
        ' Only the first returned tier is used, since the query requests no ordering; its price,
        ' bounds, MOQ, lead time and certificate override the requisition's values.
        If dt.Tables(0).Rows.Count > 0 Then
            Dim row = dt.Tables(0).Rows(0)
            lgnPO.PrixUnitaire = row!prix
            lgnPO.MinQte = row!bornemin
            lgnPO.MaxQte = row!bornemax
            lgnPO.MOQ = row!moq
            lgnPO.Delais = row!delais
            Dim idprixcat As Integer = row!idprixcat
            Dim cprixcat As New CCertif_prixCat(dbAccess)
            lgnPO.Certif = cprixcat.load(idprixcat)
            lgnPO.Certif.isFromOtherTable = True
        Else
            ' With no matching tier, price, bounds, MOQ, lead time and concatenated certificate
            ' fall back to the requisition line's purchase data.
            lgnPO.PrixUnitaire = Lignes(indexLgnReq).PrixUnitaireAchat

            lgnPO.MaxQte = Lignes(indexLgnReq).MaxQte
            lgnPO.MinQte = Lignes(indexLgnReq).MinQte
            lgnPO.MOQ = Lignes(indexLgnReq).MOQAchat
            lgnPO.Delais = Lignes(indexLgnReq).DelaisAchat
            If Not Lignes(indexLgnReq).Certif Is Nothing Then lgnPO.Certif = Lignes(indexLgnReq).Certif.certifConcat()
            If Not lgnPO.Certif Is Nothing Then lgnPO.Certif.isFromOtherTable = True
        End If
        ' A given store is declared for this part at the PO's site and used as the receiving
        ' depot.
        If Not idStore = 0 Then
            Dim arrayIntStore(0) As Integer
            arrayIntStore(0) = lgnPO.IDPN
            CPN.declareStore(arrayIntStore, PO.IDSite, idStore, dbAccess)
            lgnPO.IDDepotReception = idStore
        Else
            ' Without a store, the receiving depot is the first depot related to the PO's site
            ' that holds stock of this part, and 0 when there is none.
            lgnPO.IDDepotReception = Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT TOP 1 IDTIERS2 FROM RELATIONTIERS WHERE IDTIERS2 IN(SELECT IDDEPOT FROM STOCK WHERE IDREF = " & Lignes(indexLgnReq).IDPN & ")  AND IDTIERS1 = " & PO.IDSite, -1), 0)
        End If
        lgnPO.IDStockUOM = IDUOMStock
        lgnPO.Selection = Lignes(indexLgnReq).Selection

        lgnPO.RangKitParent = Lignes(indexLgnReq).RangKitParent
        lgnPO.Kit = Lignes(indexLgnReq).Kit

        lgnPO.Rang = Rang
        lgnPO.getStockUOM()

        ' Top-up lines get priority 2 and no requisition link. Every other line gets priority 1,
        ' the requisition's client as destination and the requisition line ID.
        If IsLgnReappro Then
            lgnPO.Priorite = 2
        Else
            If RangLgnReappro <> 0 Then
                lgnPO.Priorite = 1 'Medium
                lgnPO.IDTiersDestination = IDClient
                lgnPO.IDLigneReq = Lignes(indexLgnReq).m_ID
                ' The top-up line's rank is stored negated, so a top-up at rank 3 gives
                ' IDLigneReappro = -3.
                lgnPO.IDLigneReappro = -RangLgnReappro
            Else
                lgnPO.IDLigneReq = Lignes(indexLgnReq).m_ID
                lgnPO.IDTiersDestination = IDClient
                lgnPO.Priorite = 1
            End If
        End If

        'retrieve CaracteristiquesType
        If Not Lignes(indexLgnReq).Caracteristiques Is Nothing Then
            ' Characteristics are copied value by value into a fresh array of the same size as the
            ' requisition line's.
            ReDim lgnPO.Caracteristiques(Lignes(indexLgnReq).Caracteristiques.GetUpperBound(0))
            For j As Integer = 0 To Lignes(indexLgnReq).Caracteristiques.GetUpperBound(0)
                lgnPO.Caracteristiques(j).Valeur = Lignes(indexLgnReq).Caracteristiques(j).Valeur
                lgnPO.Caracteristiques(j).Caracteristique = Lignes(indexLgnReq).Caracteristiques(j).Caracteristique
            Next
        End If
        'fin retrieve CaracteristiquesType
        Return lgnPO
    End Function

#End Region

End Class
