' Reads, saves and deletes repair requisitions, which are client orders whose TYPECMD label is
' 'REP', together with their lines held in the Lignes array. Reading runs the header query first
' and then getInfosLigne, which rebuilds Lignes from the database and loads each line's details.
' getInterchangePN and getPNComponents append part-number lines and their interchange lines to the
' same array. Saving and modifying write the header before the lines, because each new line is
' saved under IDCmdClient. Line failures are logged in ERREUR under one session ID, which reaches
' the caller as a negative number.
Imports TalvoVia.Tool
Imports AMS_DBTools
Imports PeldeRex.GridTools

<Serializable()> _
Public Class CRepairRequisition
    Inherits CCmdClient

    ''' <summary>
    ''' Line array shared by every method here. getInfosLigne replaces it, the interchange methods
    ''' grow it one slot at a time, and enregistreLignes walks it. It stays Nothing until something
    ''' fills it.
    ''' </summary>
    Public Lignes() As CLigneRepairRequisition

#Region "Get Methods"
    ''' <summary>
    ''' Builds the list query through Tool.CreerRequeteFiltre, limited to orders whose type label is
    ''' 'REP'. Tool.setAccesBD runs first so that the helper works on this object's connection.
    ''' </summary>
    Public Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As System.Data.DataSet
        Tool.setAccesBD(dbAccess)
        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "CMDCLIENT.IDCMDCLIENT", "FROM CMDCLIENT " & _
                                                                "LEFT JOIN TIERS ON CMDCLIENT.IDCLIENT = TIERS.IDTIERS " & _
                                                                "LEFT JOIN STATUT ON CMDCLIENT.IDSTATUT = STATUT.IDSTATUT " & _
                                                                "INNER JOIN TYPECMD ON CMDCLIENT.IDTYPE = TYPECMD.IDTYPECMD", Filtre, "WHERE TYPECMD.LIBELLE = 'REP'", True, DisplayAll))
    End Function

    ''' <summary>
    ''' The header is read before the lines because getInfosLigne queries lines by IDCmdClient.
    ''' </summary>
    Public Sub getGeneralInfos(ByVal Spread As String, ByVal IDUser As Integer)
        Me.getInfosGeneral()
        Me.getInfosLigne(Spread, IDUser)
    End Sub

    ''' <summary>
    ''' Loads the lines of order IDCmdClient and copies each row into a new CLigneRepairRequisition.
    ''' Each line then loads its own comments, UOM, characteristics, charges and certifications.
    ''' </summary>
    Public Sub getInfosLigne(ByVal Spread As String, ByVal IDUser As Integer)
        Dim myDataSet As DataSet
        Dim i As Integer
        Dim ll As New CLigneRepairRequisition
        ll.setAccesBD(dbAccess)
        myDataSet = ll.getListe(IDCmdClient, Spread, IDUser)

        ' When the query returns no rows, Lignes is left as it was rather than cleared.
        If myDataSet.Tables(0).Rows.Count > 0 Then
            ' ReDim without Preserve drops any lines already held, so the array ends up matching
            ' the query exactly.
            ReDim Lignes(myDataSet.Tables(0).Rows.Count - 1)

            For i = 0 To myDataSet.Tables(0).Rows.Count - 1
                Lignes(i) = New CLigneRepairRequisition()

                ' Each column read here is required, and a DBNull becomes 0 or False through
                ' ConvertDBNull.
                Lignes(i).m_ID = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("IDLGNCMDCLIENT"), 0)
                Lignes(i).IDPN = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("IDREF"), 0)
                Lignes(i).RangParent = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("IDREFPARENT"), 0)
                Lignes(i).IDCond = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("IDCOND"), 0)
                Lignes(i).IDUOMVente = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("IDUOMV"), 0)
                Lignes(i).IDUOMAchat = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("IDUOMA"), 0)
                Lignes(i).IDLigneQuot = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("IDLGNDEVISCLIENT"), 0)
                Lignes(i).IDDeviseVente = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("IDDEVISEV"), 0)
                Lignes(i).IDDeviseAchat = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("IDDEVISEA"), 0)
                Lignes(i).IDTiersOrigine = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("IDTIERSORIGINE"), 0)
                Lignes(i).IDIncoterm = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("IDINCOTERM"), 0)
                Lignes(i).Kit = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("KIT"), False)
                Lignes(i).RangKitParent = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("IDKITPARENT"), 0)
                Lignes(i).Selection = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("SELECTION"), False)
                Lignes(i).IDQuotation = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("IDDEVISCLIENT"), 0)
                Lignes(i).QuantiteQuot = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("QTEQUOT"), 0)

                ' Columns from here on are copied only if the result set contains them, so a query
                ' without them leaves the line's defaults untouched.
                If myDataSet.Tables(0).Columns.Contains("PN") Then Lignes(i).PN = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("PN"), "")
                If myDataSet.Tables(0).Columns.Contains("DESCR") Then Lignes(i).Description = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("DESCR"), "")
                If myDataSet.Tables(0).Columns.Contains("COND") Then Lignes(i).Condition = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("COND"), "")
                If myDataSet.Tables(0).Columns.Contains("QTE") Then Lignes(i).Qte = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("QTE"), 0)
                If myDataSet.Tables(0).Columns.Contains("SN") Then Lignes(i).SN = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("SN"), "")
                If myDataSet.Tables(0).Columns.Contains("IDPRESTATION") Then Lignes(i).IDPrestation = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("IDPRESTATION"), 0)

                'SOUVENT SI AUCUN VENTE CES CHAMPS SERONT NULL
                If myDataSet.Tables(0).Columns.Contains("MOQ") Then Lignes(i).MOQVente = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("MOQ"), 0)
                If myDataSet.Tables(0).Columns.Contains("PRIXUNITV") Then Lignes(i).PrixUnitaireVente = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("PRIXUNITV"), 0)
                If myDataSet.Tables(0).Columns.Contains("BORNEMIN") Then Lignes(i).MinQte = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("BORNEMIN"), 0)
                If myDataSet.Tables(0).Columns.Contains("BORNEMAX") Then Lignes(i).MaxQte = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("BORNEMAX"), 0)
                If myDataSet.Tables(0).Columns.Contains("PRIXUNITA") Then Lignes(i).PrixUnitaireAchat = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("PRIXUNITA"), 0)
                If myDataSet.Tables(0).Columns.Contains("RANG") Then Lignes(i).Rang = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("RANG"), 0)
                If myDataSet.Tables(0).Columns.Contains("DELAIS") Then Lignes(i).DelaisVente = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("DELAIS"), 0)
                If myDataSet.Tables(0).Columns.Contains("ORIGINE") Then Lignes(i).Origine = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("ORIGINE"), "")
                If myDataSet.Tables(0).Columns.Contains("AGENT") Then Lignes(i).CommAgent = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("AGENT"), 0)
                If myDataSet.Tables(0).Columns.Contains("IDINCOTERM") Then Lignes(i).IDIncoterm = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("IDINCOTERM"), 0)
                If myDataSet.Tables(0).Columns.Contains("PRIXREMISE") Then Lignes(i).PrixUnitaireRemise = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("PRIXREMISE"), 0)
                If myDataSet.Tables(0).Columns.Contains("DELAISA") Then Lignes(i).DelaisAchat = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("DELAISA"), 0)
                If myDataSet.Tables(0).Columns.Contains("MOQA") Then Lignes(i).MOQAchat = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("MOQA"), 0)
                If myDataSet.Tables(0).Columns.Contains("MOVA") Then Lignes(i).MOVAchat = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("MOVA"), 0)
                If myDataSet.Tables(0).Columns.Contains("MLVA") Then Lignes(i).MLVAchat = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("MLVA"), 0)
                If myDataSet.Tables(0).Columns.Contains("NUMDOC") Then Lignes(i).QuotationNumber = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("NUMDOC"), "")
                If myDataSet.Tables(0).Columns.Contains("TYPEINTERCHANGE") Then Lignes(i).TypeInterchange = ConvertDBNull(myDataSet.Tables(0).Rows(i).Item("TYPEINTERCHANGE"), "")

                'ON R2CUPERE LES INFOS DES LIGNES
                Lignes(i).setAccesBD(dbAccess)
                ' setAccesBD just above must come first, because these loaders query through the
                ' line's own connection.
                Lignes(i).getCommentaires()
                Lignes(i).getUOM()
                Lignes(i).getCaracteristiques(True)
                Lignes(i).getFrais()
                Lignes(i).getCertifications()
            Next
        End If

        myDataSet = Nothing
    End Sub

    ''' <summary>
    ''' Appends lines for the given part numbers, using rows from CPN.getInterchangePN for site
    ''' IDSite. The rows are taken to arrive with the same IDREF1 in consecutive rows. Example with
    ''' GetInterchange True and rows (IDREF1 5, IDREF2 7), (5, 9), (8, 0): the new lines are 5, then
    ''' 7, then 9, then 8.
    ''' </summary>
    Public Sub getInterchangePN(ByVal IDPN() As Integer, ByVal GetInterchange As Boolean)
        Dim nbLignes As Integer
        Dim parentID As Integer
        Dim myDataSet As New DataSet()
        Dim pn As New CPN()

        pn.setAccesBD(dbAccess)
        myDataSet = pn.getInterchangePN(IDPN, GetInterchange, IDSite)

        ' An empty result leaves Lignes unchanged.
        If myDataSet.Tables(0).Rows.Count > 0 Then
            For index As Integer = 0 To myDataSet.Tables(0).Rows.Count - 1
                ' parentID starts at 0, so a first row whose IDREF1 is null or 0 takes this branch
                ' and is added as an interchange line. A row repeating the previous IDREF1 adds
                ' only its IDREF2 part, and it does so even when GetInterchange is False.
                If parentID = ConvertDBNull(myDataSet.Tables(0).Rows(index).Item("IDREF1"), 0) Then
                    If Lignes Is Nothing Then
                        ReDim Lignes(0)
                    Else
                        ReDim Preserve Lignes(Lignes.GetUpperBound(0) + 1)
                    End If

                    ' The array grows by one slot per new line, and nbLignes always points at the
                    ' slot just added.
                    Lignes(Lignes.GetUpperBound(0)) = New CLigneRepairRequisition()
                    nbLignes = Lignes.GetUpperBound(0)

                    Lignes(nbLignes).IDPN = ConvertDBNull(myDataSet.Tables(0).Rows(index).Item("IDREF2"), 0)
                    Lignes(nbLignes).PN = ConvertDBNull(myDataSet.Tables(0).Rows(index).Item("PN2"), "")
                    Lignes(nbLignes).Description = ConvertDBNull(myDataSet.Tables(0).Rows(index).Item("DESC2"), "")
                    Lignes(nbLignes).RangParent = ConvertDBNull(myDataSet.Tables(0).Rows(index).Item("IDREF1"), 0)
                    Lignes(nbLignes).Kit = ConvertDBNull(myDataSet.Tables(0).Rows(index).Item("KIT2"), False)
                    Lignes(nbLignes).TypeInterchange = ConvertDBNull(myDataSet.Tables(0).Rows(index).Item("TYPEINTERCHANGE"), "")

                    Lignes(nbLignes).setAccesBD(dbAccess)
                    Lignes(nbLignes).getUOM()
                    Lignes(nbLignes).getCaracteristiques(False)
                Else
                    ' A new IDREF1 starts a group. The part itself is added as a selected line,
                    ' and then, if asked, its first interchange from the same row is added.
                    parentID = ConvertDBNull(myDataSet.Tables(0).Rows(index).Item("IDREF1"), 0)

                    If Lignes Is Nothing Then
                        ReDim Lignes(0)
                    Else
                        ReDim Preserve Lignes(Lignes.GetUpperBound(0) + 1)
                    End If

                    Lignes(Lignes.GetUpperBound(0)) = New CLigneRepairRequisition()
                    nbLignes = Lignes.GetUpperBound(0)

                    Lignes(nbLignes).IDPN = ConvertDBNull(myDataSet.Tables(0).Rows(index).Item("IDREF1"), 0)
                    Lignes(nbLignes).PN = ConvertDBNull(myDataSet.Tables(0).Rows(index).Item("PN1"), "")
                    Lignes(nbLignes).Description = ConvertDBNull(myDataSet.Tables(0).Rows(index).Item("DESC1"), "")

                    Lignes(nbLignes).Kit = ConvertDBNull(myDataSet.Tables(0).Rows(index).Item("KIT1"), False)
                    ' Only group-head lines are pre-selected, while interchange lines keep the
                    ' default Selection value.
                    Lignes(nbLignes).Selection = True

                    Lignes(nbLignes).setAccesBD(dbAccess)
                    Lignes(nbLignes).getUOM()
                    Lignes(nbLignes).getCaracteristiques(False)

                    ' A row with no interchange has IDREF2 null or 0 and adds no second line.
                    If GetInterchange AndAlso ConvertDBNull(myDataSet.Tables(0).Rows(index).Item("IDREF2"), 0) <> 0 Then
                        ReDim Preserve Lignes(Lignes.GetUpperBound(0) + 1)
                        Lignes(Lignes.GetUpperBound(0)) = New CLigneRepairRequisition()
                        nbLignes = Lignes.GetUpperBound(0)

                        Lignes(nbLignes).IDPN = ConvertDBNull(myDataSet.Tables(0).Rows(index).Item("IDREF2"), 0)
                        Lignes(nbLignes).PN = ConvertDBNull(myDataSet.Tables(0).Rows(index).Item("PN2"), "")
                        Lignes(nbLignes).Description = ConvertDBNull(myDataSet.Tables(0).Rows(index).Item("DESC2"), "")
                        Lignes(nbLignes).RangParent = ConvertDBNull(myDataSet.Tables(0).Rows(index).Item("IDREF1"), 0)

                        Lignes(nbLignes).Kit = ConvertDBNull(myDataSet.Tables(0).Rows(index).Item("KIT2"), False)
                        Lignes(nbLignes).TypeInterchange = ConvertDBNull(myDataSet.Tables(0).Rows(index).Item("TYPEINTERCHANGE"), "")

                        Lignes(nbLignes).setAccesBD(dbAccess)
                        Lignes(nbLignes).getUOM()
                        Lignes(nbLignes).getCaracteristiques(False)
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Expands a kit into its component part numbers and appends them, with their interchanges, to
    ''' Lignes.
    ''' </summary>
    Public Sub getPNComponents(ByVal IDPN As Integer)
        Dim IDComponents() As Integer
        Dim pn As New CPN()

        pn.setAccesBD(dbAccess)
        IDComponents = pn.GetInfosKit(IDPN)

        ' When GetInfosKit returns Nothing, Lignes is left untouched.
        If Not IDComponents Is Nothing Then
            getInterchangePN(IDComponents, True)
        End If
    End Sub
#End Region

#Region "Set Methods"
    ''' <summary>
    ''' Returns a two-element array. Slot 0 holds IDCmdClient. Slot 1 holds 0 if every line saved,
    ''' or else the negated ERREUR session ID from enregistreLignes; for example, session 12 gives
    ''' {IDCmdClient, -12}.
    ''' </summary>
    Public Function save(ByVal IDUser As Integer) As Integer()
        ' The 'REP' order type ID is looked up by label on each call and passed to
        ' saveGeneralInfos.
        Dim typeCmdClient As Integer = CType(dbAccess.executeRequeteSelectUnique("SELECT IDTYPECMD FROM TYPECMD WHERE LIBELLE = 'REP'"), Integer)
        Dim resultat(1) As Integer

        'ON SAUVEGARDE LES INFOS GENERALES
        Me.saveGeneralInfos(IDUser, typeCmdClient)

        'ON ENREGISTRE LES LIGNES
        Dim whatWasSaved As Integer = enregistreLignes(IDUser)

        resultat(0) = IDCmdClient
        resultat(1) = -whatWasSaved
        Return resultat
    End Function

    ''' <summary>
    ''' Returns IDCmdClient when every line is saved, or the negated ERREUR session ID when any line
    ''' fails, so the sign of the result tells the caller which case occurred.
    ''' </summary>
    Public Function modify(ByVal IDUser As Integer) As Integer
        Me.modifyGeneralInfos(IDUser)

        Dim whatWasSaved As Integer = Me.enregistreLignes(IDUser)
        If whatWasSaved = 0 Then
            Return IDCmdClient
        Else
            Return -whatWasSaved
        End If
    End Function
#End Region

#Region "Del Methods"
    ''' <summary>
    ''' Returns the DejaUtilise list when it is non-empty and deletes nothing. Otherwise it sets the
    ''' linked client quotations to status 43, unlinks their quotation lines and deletes the order,
    ''' then returns Nothing.
    ''' </summary>
    Public Function del() As ArrayList
        Dim arrayDejaUtilise As ArrayList
        Dim codageDejaUtilise As ArrayList = Me.DejaUtilise

        ' Both update queries find their rows through LGNCMDCLIENT for this order, so they run
        ' before delGeneralInfos.
        If codageDejaUtilise.Count > 0 Then
            arrayDejaUtilise = codageDejaUtilise

        Else
            'ON PASSE EN STATUT ANNULE LE DEVIS CLIENT ASSOCIE
            dbAccess.executeRequeteAction("UPDATE DEVISCLIENT SET IDSTATUT = " & 43 & _
                                           " WHERE IDDEVISCLIENT IN (SELECT DISTINCT IDDEVISCLIENT FROM LGNCMDCLIENT" & _
                                           " INNER JOIN LGNDEVISCLIENT ON LGNCMDCLIENT.IDLGNDEVISCLIENT = LGNDEVISCLIENT.IDLGNDEVISCLIENT" & _
                                           " WHERE IDCMDCLIENT = " & IDCmdClient & ")")
            ' ON SUPPRIME LA CLE ETRANGERE VERS LES LIGNES CLIENT
            dbAccess.executeRequeteAction("UPDATE LGNDEVISCLIENT SET IDLGNCMDCLIENT = NULL WHERE IDLGNCMDCLIENT IN (SELECT IDLGNCMDCLIENT FROM LGNCMDCLIENT WHERE IDCMDCLIENT = " & IDCmdClient & ")")

            delGeneralInfos()
        End If

        Return arrayDejaUtilise
    End Function
#End Region

#Region "Other Methods"
    'FONCTION POUR SAUVEGARDER LES LIGNES
    Private Function enregistreLignes(ByVal IDUser As Integer) As Integer
        ' Saves every line under IDCmdClient and returns 0, or the ERREUR session ID if any line
        ' failed.
        Dim i As Integer
        ' Obtained at most once per call, so all failing lines in one save share a single ERREUR
        ' session.
        Dim idError As Integer
        Dim args As String()
        If Not Lignes Is Nothing Then
            For i = 0 To Lignes.GetUpperBound(0)
                Lignes(i).setAccesBD(dbAccess)

                ' A line whose part number is 0 is deleted instead of being saved.
                If Lignes(i).IDPN = 0 Then
                    Lignes(i).del()
                Else
                    ' Only ArgumentOutOfRangeException from a line's save or modify is caught and
                    ' logged, and the loop then goes on to the next line. Any other exception
                    ' leaves the method.
                    Try
                        'SI L'ID DE LA LIGNE EST DIFFERENT DE 0 ALORS CELA SIGNIFIE QU'ON MODIFIE L'ARTICLE
                        If Lignes(i).m_ID <> 0 Then
                            Lignes(i).modify(IDUser)
                        Else
                            'SAUVEGARDE DE LA LIGNE
                            Lignes(i).save(IDCmdClient, IDUser)
                        End If
                    Catch ex As ArgumentOutOfRangeException
                        If idError = 0 Then
                            Tool.setAccesBD(dbAccess)
                            idError = Tool.getFirstID("ERREUR", "IDSESSION")
                        End If

                        ' Records the failing line's m_ID with the code "Error_UnavailableQty". A
                        ' new line that fails records m_ID 0.
                        args = {"INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(", CStr(idError), ", ", CStr(Lignes(i).m_ID), ", ""Error_UnavailableQty"")"}
                        dbAccess.executeRequeteAction(String.Concat(args))
                    End Try
                End If
            Next
        End If

        Return idError
    End Function

    ''' <summary>
    ''' Returns a new empty list, so del always takes its deletion branch.
    ''' </summary>
    Public Function DejaUtilise() As ArrayList
        Dim arrayResultat As New ArrayList()

        Return arrayResultat
    End Function
#End Region

End Class
