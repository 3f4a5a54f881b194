' Handles the inter-site side of requisitions. CreateNewReqInterSite copies chosen lines of this
' requisition into a new requisition for another site and links it both ways with an inter-site
' purchase order. enregistreLignes saves this requisition's lines one by one, deleting, modifying
' or inserting each. When a modified line is inter-site, the change goes first to the linked line
' of the other requisition and then, only if that worked, to the matching purchase order line.
' Line errors are logged to ERREUR under one session id, and del detaches quote lines before
' deleting the lines and then the header.
Imports TalvoVia.Third
Imports TalvoVia.Stock
Imports TalvoVia.Purchase
Imports DRADEREX_DBTools

Partial Public Class CRequisition
    Inherits CCmdClient

#Region "Attributes"
#End Region

#Region "functions"
    ''' <summary>
    ''' Création d'une requisition de stock vers stock
    ''' Creation depuis une commande client
    ''' </summary>
    ''' <param name="IDClient">Identifiant du client</param>
    ''' <param name="IDSite">Identifiant du site dont dépend le client</param>
    ''' <param name="TabIDLgnReq">Tableau contenant les identifiant des LGNCMDCLIENT à associer à la requisition crée</param>
    ''' <param name="IDUser">Identifiant de l'utilisationr reponsable de la création</param>
    ''' <returns></returns>
    ''' <remarks>incoterm ?</remarks>
    Private Function CreateNewReqInterSite(ByVal IDClient As Integer, ByVal IDSite As Integer, ByVal TabIDLgnReq As ArrayList, ByVal IDUser As Integer, ByRef POIntersite As CPO) As SErreur
        Dim NewReq As New CRequisition
        ' The text names Me.Numero, the source requisition's number, not the new one, which is
        ' only assigned further down.
        NewReq.Commentaire = "***   This requisition has been generated automatically from the requisition " & Numero & "   ***"

        Dim Contact(0) As CContact
        Contact(0) = New CContact
        Contact(0).setAccesBD(dbAccess)
        ' Default contact info is loaded for Me.IDSite, the current requisition's site, not for
        ' the IDSite parameter.
        Contact(0).getDefautInfos(Me.IDSite)
        NewReq.Contact = Contact
        ' The ID of each copied contact is set to 0 so the new requisition does not keep the ID
        ' that getDefautInfos loaded.
        If Not NewReq.Contact Is Nothing Then
            Dim idxContact As Integer
            For idxContact = 0 To NewReq.Contact.GetUpperBound(0)
                NewReq.Contact(idxContact).IDContact = 0
            Next
        End If

        NewReq.CoordLiv = New CCoordonnees
        NewReq.CoordFact = New CCoordonnees
        NewReq.CoordLiv.setAccesBD(dbAccess)
        ' Delivery ("L") and billing ("F") addresses both come from the client's defaults.
        NewReq.CoordLiv.getDefautInfo(IDClient, "L"c)
        NewReq.CoordFact.setAccesBD(dbAccess)
        NewReq.CoordFact.getDefautInfo(IDClient, "F"c)

        NewReq.m_flagIntersite = m_flagIntersite

        NewReq.DateCmd = Date.Now
        NewReq.DateReceptionCmd = Date.Now
        NewReq.IDClient = IDClient
        ' Currency, payment mode, payment delay and VAT are each read from the client's TIERS row,
        ' and a NULL or missing value becomes 0.
        NewReq.IDDevise = CInt(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDDEVISE FROM TIERS WHERE IDTIERS = " & IDClient), 0))  '#CORRECTION BOGUE DEVISE
        NewReq.IDSite = IDSite
        NewReq.IDModePaiement = CInt(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDMODEPAIEMENT FROM TIERS WHERE IDTIERS = " & IDClient), 0))
        NewReq.IDDelaisPaiement = CInt(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDDELAISPAIEMENT FROM TIERS WHERE IDTIERS = " & IDClient), 0))
        NewReq.IDTVA = CInt(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDTVA FROM TIERS WHERE IDTIERS = " & IDClient), 0))
        NewReq.IDCriticite = IDCriticite
        ' The new requisition starts in the REQ status labelled Status_Validated, or 0 if no such
        ' status row exists.
        NewReq.InfosStatut.IDStatut = CInt(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDSTATUT FROM STATUT WHERE TYPEDOC = ""REQ"" AND LIBELLE = ""Status_Validated""", -1), 0))
        NewReq.InfosStatut.IDOperateur = IDUser
        NewReq.Operateur = CStr(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT UTILISATEUR.PRENOM + "" "" + UTILISATEUR.NOM FROM UTILISATEUR WHERE IDUTILISATEUR = " & IDUser), 0))
        ' Picks the site's default format whose subtype is BD_Requisition, or a format with no
        ' subtype (-1) whose type is BD_Order. The document number below is drawn from this
        ' format.
        NewReq.IDFormat = CInt(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT FORMAT.IDFORMAT FROM FORMAT " & _
                                                                                 "LEFT JOIN SOUSTYPEDOC ON FORMAT.IDSOUSTYPEDOC = SOUSTYPEDOC.IDSOUSTYPEDOC " & _
                                                                                 "LEFT JOIN TYPEDOC ON FORMAT.IDTYPEDOC = TYPEDOC.IDTYPEDOC " & _
                                                                                 "WHERE DEFAUT = 1 AND IDSITE = " & NewReq.IDSite & " AND (SOUSTYPEDOC.LIBELLE = 'BD_Requisition' OR (FORMAT.IDSOUSTYPEDOC = -1 AND TYPEDOC.LIBELLE = 'BD_Order'))"), 0))

        ' REMISE is a percentage discount for the client, or 0 when there is no INFOSCLIENT row.
        ' It only affects PrixUnitaireRemise below.
        Dim discount As Decimal = CDec(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT REMISE FROM INFOSCLIENT WHERE IDTIERS = " & NewReq.IDClient), 0))

        Dim docTyp As New CDocType
        docTyp.setDBAccess(dbAccess)
        NewReq.Numero = docTyp.getNextDocNumber(NewReq.IDFormat, False)

        ' One half of the two-way link: the new requisition references the PO number here, and the
        ' PO gets the requisition number after the save.
        NewReq.RefClient = POIntersite.Numero

        Dim rang As Integer = 0
        Dim index, indexligne As Integer
        ' Each entry of TabIDLgnReq must expose an "IDLGNCMDCLIENT" field, and Lignes must not be
        ' Nothing. A duplicate ID in TabIDLgnReq produces a duplicate copied line.
        For index = 0 To TabIDLgnReq.Count - 1
            For indexligne = 0 To Lignes.GetUpperBound(0)
                If TabIDLgnReq(index)("IDLGNCMDCLIENT") = Lignes(indexligne).m_ID Then
                    rang += 1
                    ' The array grows by one slot for each match. It stays Nothing if nothing
                    ' matched, and SaveNew is still called in that case.
                    If NewReq.Lignes Is Nothing Then
                        ReDim NewReq.Lignes(0)
                    Else
                        ReDim Preserve NewReq.Lignes(NewReq.Lignes.GetUpperBound(0) + 1)
                    End If
                    NewReq.Lignes(NewReq.Lignes.GetUpperBound(0)) = New CLigneRequisition
                    NewReq.Lignes(NewReq.Lignes.GetUpperBound(0)).m_Item = Lignes(indexligne).m_Item
                    ' The source line's ID is kept as the origin. GetQteFromLgnOrigine matches on
                    ' this field to find the copy again.
                    NewReq.Lignes(NewReq.Lignes.GetUpperBound(0)).IDLigneReqOrigine = Lignes(indexligne).m_ID
                    NewReq.Lignes(NewReq.Lignes.GetUpperBound(0)).IDPN = Lignes(indexligne).IDPN
                    NewReq.Lignes(NewReq.Lignes.GetUpperBound(0)).IDCond = Lignes(indexligne).IDCond
                    NewReq.Lignes(NewReq.Lignes.GetUpperBound(0)).IDUOMAchat = Lignes(indexligne).IDUOMAchat
                    NewReq.Lignes(NewReq.Lignes.GetUpperBound(0)).IDUOMVente = Lignes(indexligne).IDUOMVente
                    NewReq.Lignes(NewReq.Lignes.GetUpperBound(0)).IDDeviseAchat = Lignes(indexligne).IDDeviseAchat
                    NewReq.Lignes(NewReq.Lignes.GetUpperBound(0)).IDDeviseVente = Lignes(indexligne).IDDeviseVente
                    NewReq.Lignes(NewReq.Lignes.GetUpperBound(0)).IDTiersOrigine = Lignes(indexligne).IDTiersOrigine
                    NewReq.Lignes(NewReq.Lignes.GetUpperBound(0)).Selection = Lignes(indexligne).Selection
                    NewReq.Lignes(NewReq.Lignes.GetUpperBound(0)).Qte = Lignes(indexligne).Qte
                    NewReq.Lignes(NewReq.Lignes.GetUpperBound(0)).PrixUnitaireAchat = Lignes(indexligne).PrixUnitaireAchat
                    NewReq.Lignes(NewReq.Lignes.GetUpperBound(0)).PrixUnitaireVente = Lignes(indexligne).PrixUnitaireVente
                    ' The discounted price applies the client percentage to the selling price. For
                    ' example, a price of 200 with REMISE 15 gives 200 × (1 − 15/100) = 170.
                    NewReq.Lignes(NewReq.Lignes.GetUpperBound(0)).PrixUnitaireRemise = Lignes(indexligne).PrixUnitaireVente * (1 - discount / 100)
                    NewReq.Lignes(NewReq.Lignes.GetUpperBound(0)).MaxQte = Lignes(indexligne).MaxQte
                    NewReq.Lignes(NewReq.Lignes.GetUpperBound(0)).MinQte = Lignes(indexligne).MinQte
                    NewReq.Lignes(NewReq.Lignes.GetUpperBound(0)).MOQAchat = Lignes(indexligne).MOQAchat
                    NewReq.Lignes(NewReq.Lignes.GetUpperBound(0)).MOQVente = Lignes(indexligne).MOQVente
                    NewReq.Lignes(NewReq.Lignes.GetUpperBound(0)).MLVAchat = Lignes(indexligne).MLVAchat
                    NewReq.Lignes(NewReq.Lignes.GetUpperBound(0)).DelaisAchat = Lignes(indexligne).DelaisAchat
                    NewReq.Lignes(NewReq.Lignes.GetUpperBound(0)).DelaisVente = Lignes(indexligne).DelaisVente
                    NewReq.Lignes(NewReq.Lignes.GetUpperBound(0)).MOVAchat = Lignes(indexligne).MOVAchat
                    NewReq.Lignes(NewReq.Lignes.GetUpperBound(0)).RangKitParent = Lignes(indexligne).RangKitParent
                    NewReq.Lignes(NewReq.Lignes.GetUpperBound(0)).Kit = Lignes(indexligne).Kit
                    NewReq.Lignes(NewReq.Lignes.GetUpperBound(0)).IDIncoterm = Lignes(indexligne).IDIncoterm
                    NewReq.Lignes(NewReq.Lignes.GetUpperBound(0)).Rang = rang
                    NewReq.Lignes(NewReq.Lignes.GetUpperBound(0)).m_ExchangeRateDate = Lignes(indexligne).m_ExchangeRateDate
                    ' Only the inner loop is left, so the search moves on to the next requested
                    ' ID.
                    Exit For
                End If
            Next
        Next
        NewReq.setAccesBD(dbAccess)
        ' SaveNew assigns the stored record. The UPDATE below runs whatever error it returns.
        Dim err As SErreur = NewReq.SaveNew(IDUser)

        ' créer le lien entre la cmd client et la req créée
        dbAccess.executeRequeteAction("UPDATE CMDFOUR  SET REFFOUR=""" & Replace(NewReq.Numero.ToString, """", """""") & """ WHERE IDCMDFOUR=" & POIntersite.IDPO)

        Return err
    End Function

    ''' <summary>
    ''' Returns 0 when no line error was caught. Otherwise it returns the IDSESSION under which the
    ''' ERREUR rows were written.
    ''' </summary>
    Private Function enregistreLignes(ByVal IDUser As Integer) As Integer
        Dim ret As Integer
        If Not Lignes Is Nothing Then
            Dim index As Integer
            For index = 0 To Lignes.GetUpperBound(0)
                Lignes(index).setAccesBD(dbAccess)
                ' A line whose part number has been cleared to 0 is deleted rather than saved.
                If Lignes(index).IDPN = 0 Then
                    '#103 15/12/09
                    Lignes(index).del()
                Else
                    Try
                        ' A nonzero m_ID means the line already exists in the database. Zero means
                        ' it is new.
                        If Lignes(index).m_ID Then
                            'modification de la ligne
                            Lignes(index).modify(IDSite, IDUser)  'add IDUser pour récup des infos de l'utilisateur pour mail d'alerte
                            ' Propagation sits inside the Try, so a failed modify skips it for
                            ' that line.
                            If CBool(Lignes(index).IsIntersite) Then
                                ' SaveModifiedLgnReqInterSite returns Nothing when no linked line
                                ' was updated. In that case the PO is left untouched.
                                Dim ReqIntersite As CRequisition = SaveModifiedLgnReqInterSite(index, IDUser)
                                If Not ReqIntersite Is Nothing Then SaveModifiedLgnPOInterSite(index, IDUser, ReqIntersite)
                            End If
                        Else
                            'création de la ligne
                            IDNvLigneReq.Add(Lignes(index).save(IDCmdClient, IDSite, IDUser))
                        End If
                    Catch ex As ArgumentNullException
                        ' The session ID is fetched only on the first caught error, so every error
                        ' from one call shares it. Other exception types are not caught and leave
                        ' the loop.
                        If ret = 0 Then
                            Tool.setAccesBD(dbAccess)
                            ret = Tool.getFirstID("ERREUR", "IDSESSION")
                        End If
                        dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & ret & ", " & Lignes(index).m_ID & ", ""Error_NoMorePN"")")
                    Catch ex As ArgumentOutOfRangeException
                        If ret = 0 Then
                            Tool.setAccesBD(dbAccess)
                            ret = Tool.getFirstID("ERREUR", "IDSESSION")
                        End If
                        dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & ret & ", " & Lignes(index).m_ID & ", ""Error_UnavailableQty"")")
                    End Try
                End If
            Next
        End If
        Return ret
    End Function

    Private Function CalculQteMinPossible(ByVal QteCmd As Integer, ByVal idxLgnInter As Integer) As Decimal
        '########## FONCTION NON UTILISEE ##############
        '##### Récup de la qté dispo pour cette ligne à la date de livraison
        Dim DS As DataSet = dbAccess.executeRequeteSelect("select isnull(qtedelivered,0) from vlgncmdclient where idlgncmdclient=" & idxLgnInter)
    End Function



    ''' <summary>
    ''' Follows IDLGNORIGINE to the client-order line created from this line and copies its quantity
    ''' and sales unit onto that line. Only the first matching row is used. The linked requisition
    ''' is returned only when its line was actually modified.
    ''' </summary>
    Private Function SaveModifiedLgnReqInterSite(ByVal indexLigne As Integer, ByVal IDUser As Integer) As CRequisition
        Dim SuccesModificationLgnCmdFourConsol As Boolean
        Dim CmdIntersite As New CRequisition
        Dim ds As DataSet = dbAccess.executeRequeteSelect("SELECT IDCMDCLIENT, IDLGNCMDCLIENT FROM LGNCMDCLIENT WHERE IDLGNORIGINE = " & Me.Lignes(indexLigne).m_ID)
        If ds.Tables(0).Rows.Count Then
            CmdIntersite.IDCmdClient = CInt(ds.Tables(0).Rows(0)("IDCMDCLIENT"))
            ' The update goes ahead only when no supplier order line refers to the linked line
            ' yet. A missing row gives 0, which compares equal to Nothing.
            If Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT TOP 1 IDLGNCMDFOUR FROM LGNCMDFOUR WHERE IDLGNCMDCLIENT = " & ds.Tables(0).Rows(0)("IDLGNCMDCLIENT")), 0) = Nothing Then
                CmdIntersite.setAccesBD(dbAccess)
                ' General info must be loaded before the lines so that IDSite is set for modify.
                CmdIntersite.getInfosGeneral()
                CmdIntersite.getInfosLigneReq()

                Dim index As Integer
                For index = 0 To CmdIntersite.Lignes.GetUpperBound(0)
                    If CmdIntersite.Lignes(index).m_ID = ds.Tables(0).Rows(0)("IDLGNCMDCLIENT") Then
                        CmdIntersite.Lignes(index).Qte = Me.Lignes(indexLigne).Qte
                        CmdIntersite.Lignes(index).IDUOMVente = Me.Lignes(indexLigne).IDUOMVente
                        Try
                            CmdIntersite.Lignes(index).modify(CmdIntersite.IDSite, IDUser)
                        Catch ex As Exception
                            Throw ex
                        End Try
                        SuccesModificationLgnCmdFourConsol = True
                        Exit For
                    End If
                Next
                ' The status is recomputed even if no matching line was found in the loaded
                ' requisition.
                CmdIntersite.UpdateStatut()
            End If
        End If
        If SuccesModificationLgnCmdFourConsol Then
            Return CmdIntersite
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Récupère la quantité demandée pour la ligne de commande client intersite liée à la ligne de requisition intersite
    ''' </summary>
    ''' <param name="idlgncmdclient"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetQteFromLgnOrigine(ByVal idlgncmdclient As Integer) As Decimal

        Dim i As Integer
        ' Only the first line whose origin matches is used. Lignes must be loaded, as
        ' getInfosLigneReq does in SaveModifiedLgnReqInterSite.
        For i = 0 To Lignes.GetUpperBound(0)
            If Lignes(i).IDLigneReqOrigine = idlgncmdclient Then
                Return Lignes(i).Qte
            End If
        Next
        ' This exception is neither of the two types caught in enregistreLignes, so it propagates
        ' out of the save.
        Throw New Exception("Pas de ligne intersite associé à cette ligne de commande client")
    End Function

    ''' <summary>
    ''' Finds the purchase order line that points to this requisition line. It does nothing if
    ''' another PO line is consolidated onto it; otherwise it sets the new quantity from
    ''' reqIntersite, trims the loaded PO to that line alone and saves it.
    ''' </summary>
    Private Sub SaveModifiedLgnPOInterSite(ByVal indexLigne As Integer, ByVal IDUser As Integer, ByRef reqIntersite As CRequisition)
        Dim PO As New CPO
        Dim ds As DataSet = dbAccess.executeRequeteSelect("SELECT LGNCMDFOUR.IDLGNCMDFOUR, LGNCMDFOUR.IDCMDFOUR FROM LGNCMDFOUR " & _
                                                          "WHERE LGNCMDFOUR.IDLGNCMDCLIENT = " & Me.Lignes(indexLigne).m_ID)
        If ds.Tables(0).Rows.Count Then
            Dim liaison As New ArrayList
            PO.IDPO = CInt(ds.Tables(0).Rows(0)("IDCMDFOUR"))

            If Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT TOP 1 IDLGNCMDFOUR FROM LGNCMDFOUR WHERE IDLGNCMDFOURCONSOL = " & ds.Tables(0).Rows(0)("IDLGNCMDFOUR")), 0) = Nothing Then
                PO.setAccesBD(dbAccess)
                PO.getPO()

                '############### On cherche le nouvelle quantité à prendre en compte côté PO consolidé
                Dim index, indexliaison As Integer
                ' Every line other than the matched one has its index collected in liaison.
                For index = 0 To PO.Lignes.GetUpperBound(0)
                    If PO.Lignes(index).IDLigne = ds.Tables(0).Rows(0)("IDLGNCMDFOUR") Then
                        PO.Lignes(index).Qte = reqIntersite.GetQteFromLgnOrigine(Me.Lignes(indexLigne).m_ID)
                        PO.Lignes(index).IDUOM = Me.Lignes(indexLigne).IDUOMVente
                    Else
                        liaison.Add(index)
                    End If
                Next

                If Not liaison Is Nothing Then
                    ' supprimer lgn non liées
                    For index = liaison.Count - 1 To 0 Step -1
                        For indexliaison = liaison(index) + 1 To PO.Lignes.GetUpperBound(0)
                            PO.Lignes(indexliaison - 1) = PO.Lignes(indexliaison)
                        Next
                        ' With one element left, the array is set to Nothing instead of being
                        ' shrunk to a negative bound.
                        If PO.Lignes.GetUpperBound(0) > 0 Then
                            ReDim Preserve PO.Lignes(PO.Lignes.GetUpperBound(0) - 1)
                        Else
                            PO.Lignes = Nothing
                        End If
                    Next
                End If

                '############ Le prix est pas remis à jour auto : il serait à calculer à partir de la qté définie côté Cda client intersite et du prix 
                ' de la ligne intersite
                PO.modify(IDUser, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Suppresion de la requisition pour une cause ou une autre (méthode produisant les effets de bord)
    ''' </summary>
    ''' <returns>Une ArrayList ?</returns>
    ''' <remarks></remarks>
    Public Function del(Optional ByVal flagDelDetectedFromLigne As Boolean = False) As System.Collections.ArrayList
        '#1 Mettre à jour les lignes d'échéancier (lignes liées aux journaux de requisitionments)
        dbAccess.executeRequeteAction("UPDATE LGNDEVISCLIENT SET IDLGNCMDCLIENT = NULL WHERE IDLGNCMDCLIENT IN (SELECT IDLGNCMDCLIENT FROM LGNCMDCLIENT WHERE IDCMDCLIENT = " & Me.IDCmdClient & ")")

        '#2 Supprimer les lignes
        If Not flagDelDetectedFromLigne Then 'Si appelé avec Lgn ça veut dire que c'est déjà fait !
            ' Line IDs are reloaded from the database before the deletion so that every stored
            ' line is covered, not just those held in memory.
            Me.getIDLignes()
            If Not Lignes Is Nothing Then
                Dim idxLgn As Integer
                For idxLgn = 0 To Lignes.GetUpperBound(0)
                    Lignes(idxLgn).setAccesBD(dbAccess)
                    Lignes(idxLgn).del()
                Next
            End If
        End If

        '#3 Appel de la méthode parente
        Me.delGeneralInfos()
    End Function

#End Region


End Class
