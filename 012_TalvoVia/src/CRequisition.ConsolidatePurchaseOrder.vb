' Merges a requisition's edited lines into an existing purchase order and returns the merged CPO
' in memory. consolidePO loads the PO, optionally appends the comment, then walks the supplied
' DataRows. Each row's RowState decides whether a PO line is inserted, updated or marked removed,
' along one of three routes chosen by the row's columns. The ArrayList lstLgnPO is shared through
' the whole pass: it starts with every PO line index, loses the indices of lines that are
' modified, deleted or follow a deleted line, and whatever is left is cut from the array at the
' end. When the PO's IDSite differs from this object's IDSite, quantity changes and deletions are
' also written directly to LGNCMDCLIENT and LGNCMDFOUR, and a requisition or source PO left with
' no lines is deleted.
Partial Public Class CRequisition
    Inherits CCmdClient

#Region "Fonctions consolide PO"
#End Region

    ''' <summary>
    ''' IDPO selects the PO to load, and each entry of rowLgnPO is a DataRow. listReminderToCopy is
    ''' only handed on to ajouteLgnRese. This method calls no save on PObis itself: the caller gets
    ''' the merged object, while the other-site branches write their SQL immediately.
    ''' </summary>
    Private Function consolidePO(ByVal IDPO As Integer, ByVal rowLgnPO As ArrayList, ByVal CopyComment As Boolean, ByVal IDUser As Integer, ByVal listReminderToCopy As List(Of List(Of Integer))) As CPO
        Dim PObis As New CPO
        Dim lstLgnPO As New ArrayList
        ' One flag per route. It is set when the deleted line has a neighbour with the same IDPN,
        ' IDCond and IDUOM; while it is set, the deleted line's children are neither detached nor
        ' marked removed.
        Dim PriceChanged As Boolean
        Dim PriceChanged2 As Boolean
        Dim PriceChanged3 As Boolean
        ' One counter per route of lines marked removed by the current deletion, so later Rang and
        ' RangParent values close the gap by that many.
        Dim Delta As Integer
        Dim Delta2 As Integer
        Dim Delta3 As Integer
        Dim NewIndex As Integer
        Dim NewIndex2 As Integer
        Dim IndexDel As Integer
        Dim Cpt As Integer
        Dim i As Integer
        Dim eLgnPO As DataRow
        Dim IDLigneConsol As Integer
        Dim IndexLigne As Integer
        Dim EcartQte As Decimal
        Dim IndexModif As Integer
        Dim IDLigneReappro As Integer
        Dim reqTmp As CRequisition
        Dim poTmp As CPO
        Dim IDDem As Integer
        Dim j As Integer
        Dim IDCond As Integer
        Dim IDUOM As Integer
        Dim ds As DataSet
        Dim QteReq As Decimal
        Dim IDReq As Integer
        Dim nbLgnReq As Integer
        Dim IDPOOrig As Integer
        Dim reqTmp2 As CRequisition
        Dim poTmp2 As CPO
        Dim nbLgnPO As Integer
        Dim IDLigneReq2 As Integer
        Dim ChildIndex As Integer
        Dim CertifReq As CCert
        Dim mrefTmp As CCertif_lgncmdclient
        Dim IDLigneReq3 As Integer
        Dim IDDem2 As Integer
        Dim childParentRang As Integer
        Dim ds2 As DataSet
        Dim QteReq2 As Decimal
        Dim IDReq2 As Integer
        Dim nbLgnReq2 As Integer
        Dim IDPOOrig2 As Integer
        Dim nbLgnPO2 As Integer

        ' The PO is loaded through the requisition's own database access, so later SQL and the del
        ' calls on temporary objects go through the same connection object.
        PObis.IDPO = IDPO
        PObis.setAccesBD(Me.dbAccess)
        PObis.getPO()
        ' An empty PO comment is replaced outright; otherwise the requisition comment goes on a
        ' new line, e.g. "A" and "B" give "A" & vbCrLf & "B".
        If CopyComment Then
            If PObis.Commentaire = "" Then
                PObis.Commentaire = Me.Commentaire
            Else
                PObis.Commentaire = PObis.Commentaire & vbCrLf & Me.Commentaire
            End If
        End If

        ' With no requisition lines the merge is skipped, and PObis is returned as loaded, apart
        ' from the comment.
        If Not Me.Lignes Is Nothing Then
            'Création de la liste des lignes du PO passées en paramètres
            For Cpt = 0 To PObis.Lignes.GetUpperBound(0)
                ' Indices start out ascending, and RemoveAt keeps that order, which the final
                ' reverse loop relies on. ArrayList.Contains compares the boxed Integers by value,
                ' so lookups by index work.
                lstLgnPO.Add(Cpt)
            Next

            'Pour chaque ligne du req, on met à jour la ligne correspondante du PO
            For i = 0 To rowLgnPO.Count - 1
                eLgnPO = rowLgnPO.Item(i)
                ' Rows whose table carries IDLGNCMDFOUREAPPRO take the first route. The other rows
                ' are split on whether DEST is null.
                If eLgnPO.Table.Columns.Contains("IDLGNCMDFOUREAPPRO") Then
                    Select Case eLgnPO.RowState
                        Case DataRowState.Added                   'Cas d'une nouvelle ligne
                            IDLigneConsol = eLgnPO.Item("IDLGNCMDFOUREAPPRO")
                            ' getIndexLgnPO gives -1 when no line matches, as the checks against
                            ' -1 here show. Adding 1 turns that into 0, which skips the insert. A
                            ' match at index 4 inserts at position 5, just after the referenced
                            ' line.
                            IndexLigne = getIndexLgnPO(IDLigneConsol, PObis) + 1
                            If IndexLigne <> 0 Then
                                Me.ajouteLgnRese(IndexLigne, eLgnPO, PObis, lstLgnPO, listReminderToCopy)
                            End If
                        Case DataRowState.Modified
                            IndexModif = getIndexLgnPO(CInt(eLgnPO.Item("IDLGNCMDFOUR")), PObis)
                            If IndexModif <> -1 Then              'Une qte a change dans un PO
                                ' The gap is the new quantity minus the current one. For example,
                                ' QTE 12 against a line quantity of 10 gives EcartQte = 2, and the
                                ' same 2 is added in SQL below.
                                EcartQte = eLgnPO.Item("QTE") - PObis.Lignes(IndexModif).Qte            'Calcul de l'ecart de qte et mise a jour
                                If EcartQte <> 0 Then PObis.Lignes(IndexModif).Qte = eLgnPO.Item("QTE")
                                PObis.Lignes(IndexModif).Priorite = eLgnPO.Item("PRIORITE")
                                ' Taking the index out of lstLgnPO is what keeps this line in the
                                ' returned PO.
                                If lstLgnPO.Contains(IndexModif) Then lstLgnPO.RemoveAt(lstLgnPO.IndexOf(IndexModif))
                                ' InvariantCulture keeps the decimal point as "." in the SQL text
                                ' whatever the thread culture is. Both the requisition line and
                                ' the consolidated supplier line move by the same gap.
                                If PObis.IDSite <> IDSite AndAlso EcartQte <> 0 Then            'Si changement de qte, on répercute sur la ligne de req
                                    Me.dbAccess.executeRequeteAction("UPDATE LGNCMDCLIENT SET QTE = QTE + " & EcartQte.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE IDLGNCMDCLIENT = " & PObis.Lignes(IndexModif).IDLigneReq, -1)
                                    Me.dbAccess.executeRequeteAction("UPDATE LGNCMDFOUR SET QTE = QTE + " & EcartQte.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE IDLGNCMDFOUR = " & PObis.Lignes(IndexModif).IDLigneConsol, -1)
                                End If
                            End If
                        Case DataRowState.Deleted
                            ' A Deleted DataRow only exposes its Original version, so the key is
                            ' read from it. The same twin-neighbour test follows, but the
                            ' right-hand neighbour must also have a certificate of the same type.
                            IndexModif = getIndexLgnPO(CInt(eLgnPO.Item("IDLGNCMDFOUR", DataRowVersion.Original)), PObis)
                            PriceChanged = False
                            'Si la ligne supprimée a une ligne enfant requise, on la sauvegarde
                            If (IndexModif > 0 AndAlso PObis.Lignes(IndexModif - 1).IDPN = PObis.Lignes(IndexModif).IDPN _
                                AndAlso PObis.Lignes(IndexModif - 1).IDCond = PObis.Lignes(IndexModif).IDCond AndAlso PObis.Lignes(IndexModif - 1).IDUOM = PObis.Lignes(IndexModif).IDUOM) _
                                Or (IndexModif >= 0 AndAlso IndexModif < PObis.Lignes.GetUpperBound(0) AndAlso PObis.Lignes(IndexModif + 1).IDPN = PObis.Lignes(IndexModif).IDPN _
                                AndAlso PObis.Lignes(IndexModif + 1).IDCond = PObis.Lignes(IndexModif).IDCond AndAlso PObis.Lignes(IndexModif + 1).IDUOM = PObis.Lignes(IndexModif).IDUOM _
                                    AndAlso CCert.TypeEquals(PObis.Lignes(IndexModif + 1).Certif, PObis.Lignes(IndexModif).Certif)) Then PriceChanged = True
                            ' The line stays in the array and is marked removed by IDPN = 0.
                            ' Removing it from lstLgnPO below keeps the final loop from cutting it
                            ' out.
                            If IndexModif <> -1 Then              'La ligne est supprimée
                                PObis.Lignes(IndexModif).IDPN = 0
                                ' Delta restarts for each deleted row. It counts the lines marked
                                ' removed for this row, and later lines move up by that
                                ' total.
                                Delta = 1
                                If lstLgnPO.Contains(IndexModif) Then                                       'On supprime également la ligne de la liste des lignes récupérées
                                    lstLgnPO.RemoveAt(lstLgnPO.IndexOf(IndexModif))
                                End If
                                ' Each later line moves up by Delta before Delta can grow, so a
                                ' child marked here still shifts by the old count. Example:
                                ' deleting Rang 2 at index 1 with a child at index 2 (RangParent
                                ' 2, IDCond 0) and Rang 4 at index 3 gives the child Rang 2 and
                                ' then Delta 2, so Rang 4 becomes 2.
                                For ChildIndex = IndexModif + 1 To PObis.Lignes.GetUpperBound(0)         'On met à jour les lignes du PO
                                    PObis.Lignes(ChildIndex).Rang -= Delta
                                    childParentRang = PObis.Lignes(ChildIndex).RangParent
                                    ' Only direct children are compared with the deleted line's
                                    ' Rang, which the loop never changes. Without a twin
                                    ' neighbour, a child with an IDCond is detached (RangParent
                                    ' 0), and a child without one is marked removed and widens
                                    ' Delta.
                                    If childParentRang = PObis.Lignes(IndexModif).Rang Then
                                        If PObis.Lignes(ChildIndex).IDCond <> 0 Then
                                            If Not PriceChanged Then PObis.Lignes(ChildIndex).RangParent = 0
                                        ElseIf Not PriceChanged Then
                                            PObis.Lignes(ChildIndex).IDPN = 0
                                            Delta += 1
                                        End If
                                    ElseIf childParentRang > PObis.Lignes(IndexModif).Rang Then
                                        ' Parent references that pointed past the deleted line are
                                        ' shifted by the current count, so they follow the lines
                                        ' they point to.
                                        PObis.Lignes(ChildIndex).RangParent -= Delta
                                    End If
                                    ' In this route a negative IDLigneReappro always moves by 1,
                                    ' not by Delta.
                                    If PObis.Lignes(ChildIndex).IDLigneReappro < 0 Then
                                        PObis.Lignes(ChildIndex).IDLigneReappro += 1
                                    End If
                                    ' Every line after a deletion is taken out of lstLgnPO, so
                                    ' none of them is dropped by the final loop.
                                    If lstLgnPO.Contains(ChildIndex) Then lstLgnPO.RemoveAt(lstLgnPO.IndexOf(ChildIndex))  'On supprime l'index de la ligne modifiée de la liste des lignes
                                Next
                                If PObis.IDSite <> IDSite Then          'Récupération de l'ID de la demande d'origine
                                    ' This reads Rows(0) directly, so the requisition line behind
                                    ' IDLigneReq must still exist.
                                    ds = Me.dbAccess.executeRequeteSelect("SELECT QTE, IDCMDCLIENT FROM LGNCMDCLIENT WHERE IDLGNCMDCLIENT = " & PObis.Lignes(IndexModif).IDLigneReq, -1)
                                    QteReq = ds.Tables(0).Rows(0).Item("QTE")
                                    IDReq = ds.Tables(0).Rows(0).Item("IDCMDCLIENT")
                                    ' If the PO line carries the whole requisition quantity, the
                                    ' requisition line is deleted; otherwise only this line's
                                    ' quantity is subtracted. Example: 10 requested and 4 on the
                                    ' PO leaves 6.
                                    If QteReq = PObis.Lignes(IndexModif).Qte Then                   'Suppression de la ligne de la demande
                                        Me.dbAccess.executeRequeteAction("DELETE FROM LGNCMDCLIENT WHERE IDLGNCMDCLIENT = " & PObis.Lignes(IndexModif).IDLigneReq, -1)
                                        nbLgnReq = CInt(Me.dbAccess.executeRequeteSelectUnique("SELECT COUNT(IDLGNCMDCLIENT) FROM LGNCMDCLIENT WHERE IDCMDCLIENT = " & IDReq, -1))
                                        ' A requisition left with no lines is deleted through a
                                        ' temporary CRequisition that shares this connection.
                                        If nbLgnReq = 0 Then                                        'Suppression de la demande si elle ne contient plus de ligne
                                            reqTmp = New CRequisition
                                            reqTmp.setAccesBD(Me.dbAccess)
                                            reqTmp.IDCmdClient = IDReq
                                            reqTmp.del(False)
                                            reqTmp = Nothing
                                        End If
                                    Else
                                        Me.dbAccess.executeRequeteAction("UPDATE LGNCMDCLIENT SET QTE = QTE - " & PObis.Lignes(IndexModif).Qte.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE IDLGNCMDCLIENT = " & PObis.Lignes(IndexModif).IDLigneReq, -1)
                                    End If
                                    'Suppression de la ligne du PO d'origine
                                    IDPOOrig = Me.dbAccess.executeRequeteSelectUnique("SELECT IDCMDFOUR FROM LGNCMDFOUR WHERE IDLGNCMDFOUR = " & PObis.Lignes(IndexModif).IDLigneConsol, -1)
                                    ' IDPOOrig is read before the DELETE, because the deleted row
                                    ' is the only link to the source PO.
                                    Me.dbAccess.executeRequeteAction("DELETE FROM LGNCMDFOUR WHERE IDLGNCMDFOUR = " & PObis.Lignes(IndexModif).IDLigneConsol, -1)
                                    nbLgnPO = Me.dbAccess.executeRequeteSelectUnique("SELECT COUNT(IDLGNCMDFOUR) FROM LGNCMDFOUR WHERE IDCMDFOUR = " & IDPOOrig, -1)

                                    ' The source PO is deleted once its last consolidated line is
                                    ' gone, the same way as an emptied requisition.
                                    If nbLgnPO = 0 Then                                        'Suppression du PO si il ne contient plus de ligne
                                        poTmp = New CPO
                                        poTmp.setAccesBD(Me.dbAccess)
                                        poTmp.IDPO = IDPOOrig
                                        poTmp.del(False)
                                        poTmp = Nothing
                                    End If
                                End If
                            End If
                    End Select

                ElseIf IsDBNull(Me.getValeur(eLgnPO, "DEST")) Then     'Cas de la création d'une ligne pendant cette session
                    ' This route handles rows with DEST null, which the original comment calls
                    ' lines created in this session.
                    Select Case eLgnPO.RowState
                        Case DataRowState.Added
                            IDDem = eLgnPO.Item("IDREF")
                            IDCond = eLgnPO.Item("IDCOND")
                            IDUOM = eLgnPO.Item("IDUOM")

                            ' An added line goes right after the first line with the same IDREF,
                            ' IDCond and IDUOM. If there is none, NewIndex stays 0 and the line is
                            ' appended at UBound + 1.
                            NewIndex = 0
                            For j = 0 To PObis.Lignes.GetUpperBound(0)
                                If PObis.Lignes(j).IDPN = IDDem AndAlso PObis.Lignes(j).IDCond = IDCond AndAlso PObis.Lignes(j).IDUOM = IDUOM Then
                                    NewIndex = j + 1
                                    Exit For
                                End If
                            Next

                            If NewIndex = 0 Then NewIndex = PObis.Lignes.GetUpperBound(0) + 1
                            ajouteLgnReappro(NewIndex, eLgnPO, PObis, lstLgnPO)
                        Case DataRowState.Modified
                            IndexModif = getIndexLgnPO(CInt(eLgnPO.Item("IDLGNCMDFOUR")), PObis)
                            ' Modified rows are handed to SaveModifiedLgnPO along with lstLgnPO.
                            ' This route does not touch the database for them here.
                            If IndexModif <> -1 Then SaveModifiedLgnPO(IndexModif, eLgnPO, PObis, lstLgnPO)
                        Case DataRowState.Deleted
                            IDLigneReappro = eLgnPO.Item("IDLGNCMDFOUR", DataRowVersion.Original)
                            IndexModif = getIndexLgnPO(IDLigneReappro, PObis)
                            ' An unknown line ends this row's handling, so the neighbour test
                            ' never reads index -1.
                            If IndexModif = -1 Then Exit Select
                            PriceChanged2 = False

                            'Si la ligne supprimée a une ligne enfant requise, on la sauvegarde
                            If (IndexModif > 0 AndAlso PObis.Lignes(IndexModif - 1).IDPN = PObis.Lignes(IndexModif).IDPN _
                                AndAlso PObis.Lignes(IndexModif - 1).IDCond = PObis.Lignes(IndexModif).IDCond AndAlso PObis.Lignes(IndexModif - 1).IDUOM = PObis.Lignes(IndexModif).IDUOM) _
                                Or (IndexModif < PObis.Lignes.GetUpperBound(0) AndAlso PObis.Lignes(IndexModif + 1).IDPN = PObis.Lignes(IndexModif).IDPN _
                                AndAlso PObis.Lignes(IndexModif + 1).IDCond = PObis.Lignes(IndexModif).IDCond AndAlso PObis.Lignes(IndexModif + 1).IDUOM = PObis.Lignes(IndexModif).IDUOM) Then PriceChanged2 = True

                            ' Same marking as the first route, but here the twin-neighbour test
                            ' does not compare certificates. Deleting this line runs no
                            ' requisition or source-PO SQL.
                            PObis.Lignes(IndexModif).IDPN = 0
                            Delta2 = 1
                            If lstLgnPO.Contains(IndexModif) Then lstLgnPO.RemoveAt(lstLgnPO.IndexOf(IndexModif))

                            ' The renumbering works as in the first route, with its own Delta2 and
                            ' PriceChanged2.
                            For ChildIndex = IndexModif + 1 To PObis.Lignes.GetUpperBound(0)
                                PObis.Lignes(ChildIndex).Rang -= Delta2
                                childParentRang = PObis.Lignes(ChildIndex).RangParent
                                If childParentRang = PObis.Lignes(IndexModif).Rang Then
                                    If PObis.Lignes(ChildIndex).IDCond <> 0 Then
                                        If Not PriceChanged2 Then PObis.Lignes(ChildIndex).RangParent = 0
                                    ElseIf Not PriceChanged2 Then
                                        PObis.Lignes(ChildIndex).IDPN = 0
                                        Delta2 += 1
                                    End If
                                ElseIf childParentRang > PObis.Lignes(IndexModif).Rang Then
                                    PObis.Lignes(ChildIndex).RangParent -= Delta2
                                End If
                                ' A positive IDLigneReappro that points at the deleted line's
                                ' IDLigne is cleared. On another site the consolidated line's
                                ' IDLGNCMDFOUREAPPRO is also reset to 0, so it no longer refers to
                                ' the removed line.
                                If PObis.Lignes(ChildIndex).IDLigneReappro > 0 Then
                                    If PObis.Lignes(ChildIndex).IDLigneReappro = PObis.Lignes(IndexModif).IDLigne Then
                                        PObis.Lignes(ChildIndex).IDLigneReappro = 0
                                        If PObis.IDSite <> IDSite Then
                                            Me.dbAccess.executeRequeteAction("UPDATE LGNCMDFOUR SET IDLGNCMDFOUREAPPRO = 0 WHERE IDLGNCMDFOUR = " & PObis.Lignes(ChildIndex).IDLigneConsol, -1)
                                        End If
                                    End If
                                ElseIf PObis.Lignes(ChildIndex).IDLigneReappro < 0 Then
                                    ' Here, unlike the first route, negative IDLigneReappro values
                                    ' move by the current Delta2.
                                    PObis.Lignes(ChildIndex).IDLigneReappro += Delta2
                                End If
                                If lstLgnPO.Contains(ChildIndex) Then lstLgnPO.RemoveAt(lstLgnPO.IndexOf(ChildIndex))
                            Next
                    End Select
                Else        'Cas de la création d'une ligne lors d'une session précédente
                    ' Rows with a DEST value are lines created in an earlier session. Matching in
                    ' this route also takes the certificate into account.
                    Select Case eLgnPO.RowState
                        Case DataRowState.Added
                            IDDem2 = eLgnPO.Item("IDREF")
                            IDCond = eLgnPO.Item("IDCOND")
                            IDUOM = eLgnPO.Item("IDUOM")

                            ' The certificate is loaded from the requisition line named in
                            ' idlgncmdclient. It is flagged isFromOtherTable before it is
                            ' compared.
                            IDLigneReq2 = eLgnPO.Item("idlgncmdclient")
                            mrefTmp = New CCertif_lgncmdclient(Me.dbAccess)
                            CertifReq = mrefTmp.load(IDLigneReq2)
                            CertifReq.isFromOtherTable = True
                            NewIndex2 = 0

                            For j = 0 To PObis.Lignes.GetUpperBound(0)
                                ' A position is only reused when the certificate type also
                                ' matches, so identical parts with different certificate types go
                                ' onto separate lines. With no match, the line is appended at the
                                ' end.
                                If PObis.Lignes(j).IDPN = IDDem2 AndAlso PObis.Lignes(j).IDCond = IDCond AndAlso PObis.Lignes(j).IDUOM = IDUOM AndAlso CCert.TypeEquals(CertifReq, PObis.Lignes(j).Certif) Then
                                    NewIndex2 = j + 1
                                    Exit For
                                End If
                            Next

                            If NewIndex2 = 0 Then NewIndex2 = PObis.Lignes.GetUpperBound(0) + 1
                            ajouteLgnReq(NewIndex2, eLgnPO, PObis, lstLgnPO)
                        Case DataRowState.Modified
                            IndexModif = getIndexLgnPO(CInt(eLgnPO.Item("IDLGNCMDFOUR")), PObis)
                            If IndexModif <> -1 Then SaveModifiedLgnPO(IndexModif, eLgnPO, PObis, lstLgnPO)
                        Case DataRowState.Deleted
                            IDLigneReq3 = eLgnPO.Item("IDLGNCMDFOUR", DataRowVersion.Original)
                            ' The deleted line is found by scanning IDLigne directly. All the work
                            ' for the match is done inside the loop before Exit For.
                            For j = 0 To PObis.Lignes.GetUpperBound(0)
                                If PObis.Lignes(j).IDLigne = IDLigneReq3 Then
                                    IndexDel = j
                                    PriceChanged3 = False

                                    'Si la ligne supprimée a une ligne enfant requise, on la sauvegarde
                                    If (IndexDel > 0 AndAlso PObis.Lignes(IndexDel - 1).IDPN = PObis.Lignes(IndexDel).IDPN _
                                        AndAlso PObis.Lignes(IndexDel - 1).IDCond = PObis.Lignes(IndexDel).IDCond AndAlso PObis.Lignes(IndexDel - 1).IDUOM = PObis.Lignes(IndexDel).IDUOM) _
                                        Or (IndexDel < PObis.Lignes.GetUpperBound(0) AndAlso PObis.Lignes(IndexDel + 1).IDPN = PObis.Lignes(IndexDel).IDPN _
                                        AndAlso PObis.Lignes(IndexDel + 1).IDCond = PObis.Lignes(IndexDel).IDCond AndAlso PObis.Lignes(IndexDel + 1).IDUOM = PObis.Lignes(IndexDel).IDUOM) Then PriceChanged3 = True

                                    PObis.Lignes(j).IDPN = 0
                                    Delta3 = 1
                                    If lstLgnPO.Contains(j) Then lstLgnPO.RemoveAt(lstLgnPO.IndexOf(j))
                                    ' The other-site cleanup matches the first route: the
                                    ' requisition line is deleted or reduced, then the
                                    ' consolidated line is deleted, and an emptied requisition or
                                    ' source PO is deleted too.
                                    If PObis.IDSite <> IDSite Then
                                        ds2 = Me.dbAccess.executeRequeteSelect("SELECT QTE, IDCMDCLIENT FROM LGNCMDCLIENT WHERE IDLGNCMDCLIENT = " & PObis.Lignes(j).IDLigneReq, -1)
                                        QteReq2 = ds2.Tables(0).Rows(0).Item("QTE")
                                        IDReq2 = ds2.Tables(0).Rows(0).Item("IDCMDCLIENT")
                                        If QteReq2 = PObis.Lignes(j).Qte Then
                                            Me.dbAccess.executeRequeteAction("DELETE FROM LGNCMDCLIENT WHERE IDLGNCMDCLIENT = " & PObis.Lignes(j).IDLigneReq, -1)
                                            nbLgnReq2 = CInt(Me.dbAccess.executeRequeteSelectUnique("SELECT COUNT(IDLGNCMDCLIENT) FROM LGNCMDCLIENT WHERE IDCMDCLIENT = " & IDReq2, -1))
                                            If nbLgnReq2 = 0 Then
                                                reqTmp2 = New CRequisition
                                                reqTmp2.setAccesBD(Me.dbAccess)
                                                reqTmp2.IDCmdClient = IDReq2
                                                reqTmp2.del(False)
                                                reqTmp2 = Nothing
                                            End If
                                        Else
                                            Me.dbAccess.executeRequeteAction("UPDATE LGNCMDCLIENT SET QTE = QTE - " & PObis.Lignes(j).Qte.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE IDLGNCMDCLIENT = " & PObis.Lignes(j).IDLigneReq, -1)
                                        End If
                                        IDPOOrig2 = Me.dbAccess.executeRequeteSelectUnique("SELECT IDCMDFOUR FROM LGNCMDFOUR WHERE IDLGNCMDFOUR = " & PObis.Lignes(j).IDLigneConsol, -1)
                                        Me.dbAccess.executeRequeteAction("DELETE FROM LGNCMDFOUR WHERE IDLGNCMDFOUR = " & PObis.Lignes(j).IDLigneConsol, -1)
                                        nbLgnPO2 = Me.dbAccess.executeRequeteSelectUnique("SELECT COUNT(IDLGNCMDFOUR) FROM LGNCMDFOUR WHERE IDCMDFOUR = " & IDPOOrig2, -1)
                                        If nbLgnPO2 = 0 Then
                                            poTmp2 = New CPO
                                            poTmp2.setAccesBD(Me.dbAccess)
                                            poTmp2.IDPO = IDPOOrig2
                                            poTmp2.del(False)
                                            poTmp2 = Nothing
                                        End If
                                    End If
                                    Exit For
                                End If
                            Next
                            ' When nothing matches, the For loop leaves j at UBound + 1, and the
                            ' renumbering is skipped. Without this check, IndexDel would still
                            ' hold a value from an earlier row.
                            If j > PObis.Lignes.GetUpperBound(0) Then Exit Select
                            ' Same renumbering as the first route, driven by IndexDel and Delta3.
                            For ChildIndex = IndexDel + 1 To PObis.Lignes.GetUpperBound(0)
                                PObis.Lignes(ChildIndex).Rang -= Delta3
                                childParentRang = PObis.Lignes(ChildIndex).RangParent
                                If childParentRang = PObis.Lignes(IndexDel).Rang Then
                                    If PObis.Lignes(ChildIndex).IDCond <> 0 Then
                                        If Not PriceChanged3 Then PObis.Lignes(ChildIndex).RangParent = 0
                                    ElseIf Not PriceChanged3 Then
                                        PObis.Lignes(ChildIndex).IDPN = 0
                                        Delta3 += 1
                                    End If
                                ElseIf childParentRang > PObis.Lignes(IndexDel).Rang Then
                                    PObis.Lignes(ChildIndex).RangParent -= Delta3
                                End If
                                If PObis.Lignes(ChildIndex).IDLigneReappro < 0 Then
                                    PObis.Lignes(ChildIndex).IDLigneReappro += Delta3
                                End If
                                If lstLgnPO.Contains(ChildIndex) Then lstLgnPO.RemoveAt(lstLgnPO.IndexOf(ChildIndex))
                            Next
                    End Select
                End If
            Next

            'Pour chaque ligne du PO n'ayant pas été passée en argument, on la retire du PO
            For i = lstLgnPO.Count - 1 To 0 Step -1
                For j = lstLgnPO.Item(i) + 1 To PObis.Lignes.GetUpperBound(0)        'On remonte les lignes d'un rang pour ne pas écraser les lignes par la suite
                    PObis.Lignes(j - 1) = PObis.Lignes(j)
                Next

                ' Each pass shortens the array by one. When its only element goes, Lignes becomes
                ' Nothing rather than an empty array.
                If PObis.Lignes.GetUpperBound(0) > 0 Then
                    ReDim Preserve PObis.Lignes(PObis.Lignes.GetUpperBound(0) - 1)
                Else : PObis.Lignes = Nothing
                End If
            Next
        End If
        Return PObis
    End Function

End Class
