' Turns selected lines of this requisition into inter-site documents and keeps them in step when
' edited. One builder creates a purchase order toward a supplier. Another creates the matching
' requisition for the receiving client, or adds quantity to lines already linked to that order. A
' third applies edits of a purchase-order line to its copies. Input lines arrive as DataRow
' objects whose IDLGNCMDCLIENT column is matched against the m_ID of this requisition's Lignes.
' Effects on the other site are written straight to LGNCMDCLIENT and LGNCMDFOUR with SQL, while
' the new documents are only built and returned.
Imports TalvoVia.Third
Imports TalvoVia.CConsts
Imports TalvoVia.CLignePO
Imports TalvoVia.CPN
Imports TalvoVia.CInfosStatut
Imports TalvoVia.Tools.CTools
Imports TalvoVia.CPO
Imports AMS.Tools

Partial Public Class CRequisition
    Inherits CCmdClient

    ''' <summary>
    ''' Applies the edited values of row to PO line indexLgn and keeps that line out of
    ''' IndexLgnPOARetirer. Database writes depend on the row. Quantity and priority go to the other
    ''' site's tables only when the row has a DEST value and the PO belongs to another site. Store
    ''' and stock unit spread to child lines only when DEST is DBNull.
    ''' </summary>
    Private Sub SaveModifiedLgnPO(ByVal indexLgn As Integer, ByRef row As DataRow, ByRef PO As CPO, ByRef IndexLgnPOARetirer As ArrayList)
        ' A delta, not the new value, is kept so that the other site's lines can be adjusted with
        ' QTE = QTE + delta. For example, row QTE 12 against a line of 10 gives 2, and row QTE 7
        ' gives -3.
        Dim diffQte As Decimal = CDec(row("QTE") - PO.Lignes(indexLgn).Qte)
        Dim i, j As Integer

        If diffQte <> 0 Then
            PO.Lignes(indexLgn).Qte = CDec(row("QTE"))
            If Not (IsDBNull(getValeur(row, "DEST")) OrElse PO.IDSite = IDSite) Then
                ' Invariant culture keeps a dot as decimal separator in the SQL text whatever the
                ' user's locale. The requisition line (IDLigneReq) and the supplier line
                ' (IDLigneConsol) receive the same delta.
                dbAccess.executeRequeteAction("UPDATE LGNCMDCLIENT SET QTE = QTE + " & diffQte.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE IDLGNCMDCLIENT = " & CStr(PO.Lignes(indexLgn).IDLigneReq), -1)
                dbAccess.executeRequeteAction("UPDATE LGNCMDFOUR SET QTE = QTE + " & diffQte.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE IDLGNCMDFOUR = " & CStr(PO.Lignes(indexLgn).IDLigneConsol), -1)
            End If
        End If

        If PO.Lignes(indexLgn).IDDepotReception <> row("IDDEPOTRECE") Then
            PO.Lignes(indexLgn).IDDepotReception = CInt(row("IDDEPOTRECE"))
            ' Without a DEST value the line acts as a parent: every other line whose
            ' IDLigneReappro equals its IDLigne takes the new store and is removed from the
            ' removal list. On another site's PO its LGNCMDFOUR row is updated as well.
            If IsDBNull(getValeur(row, "DEST")) Then
                For i = 0 To PO.Lignes.GetUpperBound(0)
                    If i <> indexLgn AndAlso PO.Lignes(i).IDLigneReappro = PO.Lignes(indexLgn).IDLigne Then
                        PO.Lignes(i).IDDepotReception = CInt(row("IDDEPOTRECE"))
                        If IndexLgnPOARetirer.Contains(i) Then IndexLgnPOARetirer.RemoveAt(IndexLgnPOARetirer.IndexOf(i))
                        If PO.IDSite <> IDSite Then dbAccess.executeRequeteAction("UPDATE LGNCMDFOUR SET IDDEPOTRECE = " & row("IDDEPOTRECE") & " WHERE IDLGNCMDFOUR = " & PO.Lignes(i).IDLigneConsol, -1)
                    End If
                Next
            End If
        End If

        ' Priority follows the same rule as quantity: only a line with DEST on another site's PO
        ' is written to LGNCMDFOUR.
        If PO.Lignes(indexLgn).Priorite <> row("PRIORITE") Then
            PO.Lignes(indexLgn).Priorite = CInt(row("PRIORITE"))
            If Not (IsDBNull(getValeur(row, "DEST")) OrElse PO.IDSite = IDSite) Then dbAccess.executeRequeteAction("UPDATE LGNCMDFOUR SET PRIORITE = " & row("PRIORITE") & " WHERE IDLGNCMDFOUR = " & PO.Lignes(indexLgn).IDLigneConsol, -1)
        End If

        If PO.Lignes(indexLgn).IDStockUOM <> row("IDUOMSTOCK") Then
            PO.Lignes(indexLgn).IDStockUOM = CInt(row("IDUOMSTOCK"))
            ' Same parent-to-child propagation as for the receiving store, applied to the stock
            ' unit.
            If IsDBNull(getValeur(row, "DEST")) Then
                For j = 0 To PO.Lignes.GetUpperBound(0)
                    If j <> indexLgn AndAlso PO.Lignes(j).IDLigneReappro = PO.Lignes(indexLgn).IDLigne Then
                        PO.Lignes(j).IDStockUOM = CInt(row("IDUOMSTOCK"))
                        If IndexLgnPOARetirer.Contains(j) Then IndexLgnPOARetirer.RemoveAt(IndexLgnPOARetirer.IndexOf(j))
                        If PO.IDSite <> IDSite Then dbAccess.executeRequeteAction("UPDATE LGNCMDFOUR SET IDUOMSTOCK = " & row("IDUOMSTOCK") & " WHERE IDLGNCMDFOUR = " & PO.Lignes(j).IDLigneConsol, -1)
                    End If
                Next
            End If
        End If

        ' Runs even when no field differed, so every line passed to this method is kept.
        If IndexLgnPOARetirer.Contains(indexLgn) Then IndexLgnPOARetirer.RemoveAt(IndexLgnPOARetirer.IndexOf(indexLgn))
    End Sub

    ''' <summary>
    ''' Builds a PO to supplier IDFour from the given rows, taking prices, units, lead times and kit
    ''' data from the matching requisition lines. Header values come from database lookups that fall
    ''' back to 0 on DBNull.
    ''' </summary>
    Private Function SaveNewPOInterSite_toPO(ByVal IDFour As Integer, ByVal rowLgnPO As ArrayList, ByVal CopyComment As Boolean, ByVal IDUser As Integer, ByVal NumeroReqIntersite As String, ByVal FlagDropShipment As Boolean, ByVal idStore1 As Integer) As CPO
        Dim contact As CContact
        Dim contacts() As CContact
        Dim docType As CDocType
        Dim dateCommande As DateTime
        Dim lstIDLigneReq As ArrayList
        Dim newPO As New CPO
        newPO.Commentaire = "***   This PO has been generated automatically from the requisition " & Numero & "   ***"
        Dim i As Integer
        Dim rowLgn As DataRow
        Dim j As Integer
        Dim tabIDPN() As Integer

        If CopyComment Then newPO.Commentaire = newPO.Commentaire & vbCrLf & Commentaire

        ' A single default contact of the supplier is used, and IDContact is set to 0 on each
        ' contact held by the PO.
        ReDim contacts(0)
        contact = New CContact
        contact.setAccesBD(dbAccess)
        contact.getDefautInfos(IDFour)
        contacts(0) = contact
        newPO.Contact = contacts
        If Not newPO.Contact Is Nothing Then
            For i = 0 To newPO.Contact.GetUpperBound(0)
                newPO.Contact(i).IDContact = 0
            Next
        End If

        newPO.CoordLiv = New CCoordonnees
        newPO.CoordFact = New CCoordonnees
        newPO.CoordLiv.setAccesBD(dbAccess)
        ' Drop shipment sends goods straight to the requisition's client, otherwise to this site;
        ' billing always uses this site.
        If FlagDropShipment Then
            newPO.CoordLiv.getDefautInfo(IDClient, "L"c)
            newPO.DropShipment = True
        Else
            newPO.CoordLiv.getDefautInfo(IDSite, "L"c)
            newPO.DropShipment = False
        End If
        newPO.CoordFact.setAccesBD(dbAccess)
        newPO.CoordFact.getDefautInfo(IDSite, "F"c)

        dateCommande = DateTime.Now
        newPO.DateCmd = dateCommande
        newPO.DateACloturerAvant = Nothing
        newPO.DateEcheance = Nothing
        newPO.DateLimite = Nothing
        newPO.DateAccRece = Nothing
        newPO.IDFournisseur = IDFour
        ' Currency of the PO is the supplier's currency, 0 when unset.
        newPO.IDDevise = CInt(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDDEVISE FROM TIERS WHERE IDTIERS = " & IDFour, -1), 0))
        newPO.IDSite = IDSite
        newPO.IDCriticite = IDCriticite
        ' Status is found by its label; if no row matches, IDStatut becomes 0.
        newPO.InfosStatut.IDStatut = CInt(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDSTATUT FROM STATUT WHERE TYPEDOC = ""PO"" AND LIBELLE = ""Status_InProgressWaitingReceipt""", -1), 0))
        newPO.InfosStatut.IDOperateur = IDUser
        ' Operator name is "first last"; a missing user yields the string "0" because the DBNull
        ' default is 0.
        newPO.Operateur = CStr(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT UTILISATEUR.PRENOM + "" "" + UTILISATEUR.NOM FROM UTILISATEUR WHERE IDUTILISATEUR = " & IDUser, -1), 0))
        ' Default format for the PO's site: one with the PO subtype, or a generic order-type
        ' format with no subtype (IDSOUSTYPEDOC = -1).
        newPO.IDFormat = CInt(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT FORMAT.IDFORMAT FROM FORMAT LEFT JOIN SOUSTYPEDOC ON FORMAT.IDSOUSTYPEDOC = SOUSTYPEDOC.IDSOUSTYPEDOC LEFT JOIN TYPEDOC ON FORMAT.IDTYPEDOC = TYPEDOC.IDTYPEDOC WHERE DEFAUT = 1 AND IDSITE = " & newPO.IDSite & " AND (SOUSTYPEDOC.LIBELLE = 'BD_PO' OR (FORMAT.IDSOUSTYPEDOC = -1 AND TYPEDOC.LIBELLE = 'BD_Order'))", -1), 0))

        docType = New CDocType
        docType.setDBAccess(dbAccess)
        ' The number comes from that format, so an IDFormat of 0 from the lookup above feeds
        ' straight into the numbering.
        newPO.Numero = docType.getNextDocNumber(newPO.IDFormat, False)
        ' The supplier reference carries the inter-site requisition number, which ties the two
        ' documents together.
        newPO.RefFournisseur = NumeroReqIntersite

        lstIDLigneReq = New ArrayList
        ' Each row is matched to the requisition line with the same m_ID. The line array grows by
        ' one per matched row. Rows with no match are skipped, and if none match, newPO.Lignes
        ' stays Nothing.
        For Each rowLgn In rowLgnPO
            For j = 0 To Lignes.GetUpperBound(0)
                If rowLgn("IDLGNCMDCLIENT") = Lignes(j).m_ID Then
                    If newPO.Lignes Is Nothing Then
                        ReDim newPO.Lignes(0)
                    Else
                        ReDim Preserve newPO.Lignes(newPO.Lignes.GetUpperBound(0) + 1)
                    End If
                    newPO.Lignes(newPO.Lignes.GetUpperBound(0)) = New CLignePO
                    newPO.Lignes(newPO.Lignes.GetUpperBound(0)).IDPN = Lignes(j).IDPN
                    newPO.Lignes(newPO.Lignes.GetUpperBound(0)).IDCond = Lignes(j).IDCond
                    newPO.Lignes(newPO.Lignes.GetUpperBound(0)).IDDevise = Lignes(j).IDDeviseAchat
                    newPO.Lignes(newPO.Lignes.GetUpperBound(0)).Qte = CDec(rowLgn("QTE"))
                    newPO.Lignes(newPO.Lignes.GetUpperBound(0)).PrixUnitaire = Lignes(j).PrixUnitaireAchat
                    newPO.Lignes(newPO.Lignes.GetUpperBound(0)).IDUOM = Lignes(j).IDUOMAchat

                    ' idStore1 is declared for this PN on the PO's site before it is set as the
                    ' receiving store.
                    ReDim tabIDPN(0)
                    tabIDPN(0) = Lignes(j).IDPN
                    CPN.declareStore(tabIDPN, newPO.IDSite, idStore1, dbAccess)
                    newPO.Lignes(newPO.Lignes.GetUpperBound(0)).IDDepotReception = idStore1

                    ' Rows whose table has IDLGNCMDFOUREAPPRO take the stock unit from their
                    ' parent row through the "ReapproRese" relation. The link is stored as an
                    ' absolute value, so -15 becomes 15.
                    If rowLgn.Table.Columns.Contains("IDLGNCMDFOUREAPPRO") Then
                        newPO.Lignes(newPO.Lignes.GetUpperBound(0)).IDStockUOM = CInt(rowLgn.GetParentRow("ReapproRese")("IDUOMSTOCK"))
                        newPO.Lignes(newPO.Lignes.GetUpperBound(0)).IDLigneReappro = CInt(Math.Abs(rowLgn("IDLGNCMDFOUREAPPRO")))
                    Else
                        newPO.Lignes(newPO.Lignes.GetUpperBound(0)).IDStockUOM = CInt(rowLgn("IDUOMSTOCK"))
                    End If

                    newPO.Lignes(newPO.Lignes.GetUpperBound(0)).MaxQte = Lignes(j).MaxQte
                    newPO.Lignes(newPO.Lignes.GetUpperBound(0)).MinQte = Lignes(j).MinQte
                    newPO.Lignes(newPO.Lignes.GetUpperBound(0)).Selection = Lignes(j).Selection
                    newPO.Lignes(newPO.Lignes.GetUpperBound(0)).MOQ = Lignes(j).MOQAchat
                    newPO.Lignes(newPO.Lignes.GetUpperBound(0)).Delais = Lignes(j).DelaisAchat
                    newPO.Lignes(newPO.Lignes.GetUpperBound(0)).RangKitParent = Lignes(j).RangKitParent
                    newPO.Lignes(newPO.Lignes.GetUpperBound(0)).Kit = Lignes(j).Kit

                    If lstIDLigneReq.Contains(Lignes(j).m_ID) Then
                        newPO.Lignes(newPO.Lignes.GetUpperBound(0)).Rang = 2
                        newPO.Lignes(newPO.Lignes.GetUpperBound(0)).Priorite = 2
                    Else
                        newPO.Lignes(newPO.Lignes.GetUpperBound(0)).Rang = 1
                        newPO.Lignes(newPO.Lignes.GetUpperBound(0)).Priorite = 1
                    End If

                    newPO.Lignes(newPO.Lignes.GetUpperBound(0)).IDLigneReq = Lignes(j).m_ID
                    newPO.Lignes(newPO.Lignes.GetUpperBound(0)).IDTiersDestination = IDClient
                    lstIDLigneReq.Add(Lignes(j).m_ID)
                    Exit For
                End If
            Next
        Next

        Return newPO
    End Function

    ''' <summary>
    ''' Builds a validated inter-site requisition for the given client and site. The IDClient and
    ''' IDSite parameters shadow the fields of the same name, so unqualified uses below mean the
    ''' parameters. Rows that already have a line on PO IDPO update it in the database instead.
    ''' Returns Nothing when no new line is created.
    ''' </summary>
    Private Function SaveNewReqInterSite_toPO(ByVal IDClient As Integer, ByVal IDSite As Integer, ByVal IDPO As Integer, ByVal rowLgnPO As ArrayList, ByVal CopyComment As Boolean, ByVal IDUser As Integer) As CRequisition
        Dim idLgnExistante As Integer
        Dim idPNPrecedent As Integer
        Dim contact As CContact
        Dim contacts() As CContact
        Dim docType As CDocType
        Dim numLigne, numRang, remise As Integer
        Dim newReq As New CRequisition
        newReq.Commentaire = "***   This requisition has been generated automatically from the requisition " & Numero & "   ***"
        Dim lstRowsMemeLgn, lstRowsTraitees As ArrayList
        Dim i As Integer
        Dim rowLgn As DataRow
        Dim ds As DataSet
        Dim rowLgn2 As DataRow
        Dim j As Integer
        Dim qte As Decimal

        If CopyComment Then newReq.Commentaire = newReq.Commentaire & vbCrLf & Commentaire

        ' The contact is the default contact of this requisition's own site (Me.IDSite), not of
        ' the client.
        ReDim contacts(0)
        contact = New CContact
        contact.setAccesBD(dbAccess)
        contact.getDefautInfos(Me.IDSite)
        contacts(0) = contact
        newReq.Contact = contacts
        If Not newReq.Contact Is Nothing Then
            For i = 0 To newReq.Contact.GetUpperBound(0)
                newReq.Contact(i).IDContact = 0
            Next
        End If

        newReq.CoordLiv = New CCoordonnees
        newReq.CoordFact = New CCoordonnees
        newReq.CoordLiv.setAccesBD(dbAccess)
        newReq.CoordLiv.getDefautInfo(IDClient, "L"c)
        newReq.CoordFact.setAccesBD(dbAccess)
        newReq.CoordFact.getDefautInfo(IDClient, "F"c)

        newReq.DateCmd = DateTime.Now
        newReq.DateReceptionCmd = DateTime.Now
        newReq.IDClient = IDClient
        ' Currency and criticity come from this requisition; payment mode, payment terms and VAT
        ' come from the client's TIERS record.
        newReq.IDDevise = IDDevise
        newReq.IDSite = IDSite
        newReq.IDModePaiement = CInt(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDMODEPAIEMENT FROM TIERS WHERE IDTIERS = " & IDClient, -1), 0))
        newReq.IDDelaisPaiement = CInt(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDDELAISPAIEMENT FROM TIERS WHERE IDTIERS = " & IDClient, -1), 0))
        newReq.IDTVA = CInt(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDTVA FROM TIERS WHERE IDTIERS = " & IDClient, -1), 0))
        newReq.IDCriticite = IDCriticite
        newReq.InfosStatut.IDStatut = CInt(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDSTATUT FROM STATUT WHERE TYPEDOC = ""REQ"" AND LIBELLE = ""Status_Validated""", -1), 0))
        newReq.InfosStatut.IDOperateur = IDUser
        newReq.Operateur = CStr(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT UTILISATEUR.PRENOM + "" "" + UTILISATEUR.NOM FROM UTILISATEUR WHERE IDUTILISATEUR = " & IDUser, -1), 0))
        newReq.IDFormat = CInt(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT FORMAT.IDFORMAT FROM FORMAT LEFT JOIN SOUSTYPEDOC ON FORMAT.IDSOUSTYPEDOC = SOUSTYPEDOC.IDSOUSTYPEDOC LEFT JOIN TYPEDOC ON FORMAT.IDTYPEDOC = TYPEDOC.IDTYPEDOC WHERE DEFAUT = 1 AND IDSITE = " & newReq.IDSite & " AND (SOUSTYPEDOC.LIBELLE = 'BD_Requisition' OR (FORMAT.IDSOUSTYPEDOC = -1 AND TYPEDOC.LIBELLE = 'BD_Order'))", -1), 0))
        ' The client's discount is passed to every copied line through CopieContenu.
        remise = CInt(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT REMISE FROM INFOSCLIENT WHERE IDTIERS = " & newReq.IDClient, -1), 0))
        newReq.m_flagIntersite = True

        docType = New CDocType
        docType.setDBAccess(dbAccess)
        newReq.Numero = docType.getNextDocNumber(newReq.IDFormat, False)

        ' lstRowsTraitees holds rows already used, so a paired row is not handled twice. numLigne
        ' counts new lines, and numRang groups consecutive lines with the same PN.
        lstRowsTraitees = New ArrayList
        lstRowsMemeLgn = New ArrayList
        numLigne = 0
        numRang = 0

        For Each rowLgn In rowLgnPO
            If Not lstRowsTraitees.Contains(rowLgn) Then
                ' Looks for a line already created from this source line (IDLGNORIGINE) whose
                ' supplier line belongs to PO IDPO; if one exists, its quantity is raised instead
                ' of adding a new line.
                ds = dbAccess.executeRequeteSelect("SELECT DISTINCT LGNCMDCLIENT.IDLGNCMDCLIENT, LGNCMDFOUR.IDCMDFOUR FROM LGNCMDCLIENT INNER JOIN LGNCMDFOUR ON LGNCMDFOUR.IDLGNCMDCLIENT = LGNCMDCLIENT.IDLGNCMDCLIENT WHERE LGNCMDCLIENT.IDLGNORIGINE = " & rowLgn("IDLGNCMDCLIENT") & " AND LGNCMDFOUR.IDCMDFOUR = " & IDPO, -1)
                idLgnExistante = 0
                If ds.Tables(0).Rows.Count <> 0 Then idLgnExistante = CInt(ds.Tables(0).Rows(0)("IDLGNCMDCLIENT"))

                If idLgnExistante = 0 Then
                    lstRowsMemeLgn.Clear()
                    ' At most one other unprocessed row with the same IDLGNCMDCLIENT is paired
                    ' (Exit For after the first). It is marked as used so its quantity counts only
                    ' once, through the sum below.
                    For Each rowLgn2 In rowLgnPO
                        If Not lstRowsTraitees.Contains(rowLgn2) Then
                            If rowLgn2 IsNot rowLgn AndAlso rowLgn("IDLGNCMDCLIENT") = rowLgn2("IDLGNCMDCLIENT") Then
                                lstRowsMemeLgn.Add(rowLgn2)
                                lstRowsTraitees.Add(rowLgn2)
                                Exit For
                            End If
                        End If
                    Next

                    For j = 0 To Lignes.GetUpperBound(0)
                        If rowLgn("IDLGNCMDCLIENT") = Lignes(j).m_ID Then
                            numLigne += 1
                            If newReq.Lignes Is Nothing Then
                                numRang = 1
                                ReDim newReq.Lignes(0)
                            Else
                                idPNPrecedent = newReq.Lignes(newReq.Lignes.GetUpperBound(0)).IDPN
                                ReDim Preserve newReq.Lignes(newReq.Lignes.GetUpperBound(0) + 1)
                            End If
                            ' On the first line Lignes(0) is still Nothing, so the rang stays 1.
                            ' After that the rang advances whenever the PN differs from the
                            ' previous line. For example, PNs A, A, B, A give rangs 1, 1, 2, 3 and
                            ' line numbers 1 to 4.
                            If newReq.Lignes(0) IsNot Nothing AndAlso idPNPrecedent <> Lignes(j).IDPN Then numRang += 1

                            newReq.Lignes(newReq.Lignes.GetUpperBound(0)) = New CLigneRequisition
                            If lstRowsMemeLgn.Count <> 0 Then
                                ' A row of 4 paired with a row of 6 gives one line of 10.
                                qte = CDec(rowLgn("QTE") + CType(lstRowsMemeLgn(0), DataRow)("QTE"))
                            Else
                                qte = CDec(rowLgn("QTE"))
                            End If
                            newReq.Lignes(newReq.Lignes.GetUpperBound(0)).CopieContenu(Lignes(j), qte, numLigne, numRang, remise)
                            ' The sales unit of the new line is set to the purchase unit copied
                            ' from the source line.
                            newReq.Lignes(newReq.Lignes.GetUpperBound(0)).IDUOMVente = newReq.Lignes(newReq.Lignes.GetUpperBound(0)).IDUOMAchat
                            Exit For
                        End If
                    Next
                Else
                    ' Each row that hits an existing line sends its own update, so rows of 3 and 5
                    ' raise it by 8 in total.
                    dbAccess.executeRequeteAction("UPDATE LGNCMDCLIENT SET QTE = QTE + " & CDec(rowLgn("QTE")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE IDLGNCMDCLIENT = " & idLgnExistante, -1)
                End If

                lstRowsTraitees.Add(rowLgn)
            End If
        Next

        lstRowsTraitees = Nothing
        lstRowsMemeLgn = Nothing

        ' Nothing comes back when every row fed an existing line or no row matched a requisition
        ' line.
        If newReq.Lignes Is Nothing OrElse newReq.Lignes.Length = 0 Then
            Return Nothing
        Else
            Return newReq
        End If
    End Function
End Class
