' Loads, saves, converts and prints repair quotations: customer quotes stored in DEVISCLIENT whose
' TYPECMD label is 'REP'. The quote header comes from inherited members, and the quote's lines
' live in the Lignes array. getInfosLigne fills that array from the database, while
' getInterchangePN and getPNComponents add to it from part-number interchange data. save and
' modify write the header first and then walk Lignes to delete, update or insert each line.
' ToRepairRequisition copies the selected lines into a new CRepairRequisition, closes the quote
' and links each quote line to its requisition line; DejaUtilise reads that link to block deletion
' of a converted quote.
Imports System.Text
''' <summary>
''' Serializable lets a quote and its Lignes array travel as one serialized object, which also needs
''' CLigneRepairQuot to be serializable.
''' </summary>
<Serializable()> _
Public Class CRepairQuot
    Inherits CDevisClient
    ''' <summary>
    ''' The quote's lines in display order, or Nothing when there are none; getInfosLigne replaces
    ''' the array, while getInterchangePN grows it one slot at a time with ReDim Preserve.
    ''' </summary>
    Public Lignes() As CLigneRepairQuot

    ''' <summary>
    ''' Tool must receive dbAccess before it builds the query. The inner join on TYPECMD restricts
    ''' the list to 'REP' quotes, and the left joins keep quotes that have no customer or status
    ''' row; IDDEVISCLIENT is the key column passed to the filter builder.
    ''' </summary>
    Public Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Tool.setAccesBD(dbAccess)
        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "DEVISCLIENT.IDDEVISCLIENT", "FROM DEVISCLIENT LEFT JOIN TIERS ON DEVISCLIENT.IDCLIENT = TIERS.IDTIERS LEFT JOIN STATUT ON DEVISCLIENT.IDSTATUT = STATUT.IDSTATUT INNER JOIN TYPECMD ON DEVISCLIENT.IDTYPE = TYPECMD.IDTYPECMD", Filtre, "WHERE TYPECMD.LIBELLE = 'REP'", True, DisplayAll, "", "", "", ""), -1)
    End Function

    ''' <summary>
    ''' Header and lines are loaded in this order for the current IDDevis, so Lignes is rebuilt from
    ''' the database; ToRepairRequisition calls this to work on fresh data.
    ''' </summary>
    Public Sub getGeneralInfos(ByVal Spread As String, ByVal IDUser As Integer)
        getInfosGeneral(Spread, IDUser)
        getInfosLigne(Spread, IDUser)
    End Sub

    Public Sub getInterchangePN(ByVal IDPN() As Integer, ByVal GetInterchange As Boolean)
        Dim Data As New DataSet
        Dim oPn As New CPN
        Dim PrevID As Integer
        oPn.setAccesBD(dbAccess)
        Data = oPn.getInterchangePN(IDPN, GetInterchange, IDSite)
        If Data.Tables(0).Rows.Count > 0 Then
            For i As Integer = 0 To Data.Tables(0).Rows.Count - 1
                ' Grouping depends on row order, because only the previous row's IDREF1 is
                ' compared. The same part in non-adjacent rows therefore gets a second main line.
                If PrevID = ConvertDBNull(Data.Tables(0).Rows(i).Item("IDREF1"), 0) Then
                    If Lignes Is Nothing Then
                        ReDim Lignes(0)
                    Else
                        ReDim Preserve Lignes(Lignes.GetUpperBound(0) + 1)
                    End If
                    Lignes(Lignes.GetUpperBound(0)) = New CLigneRepairQuot
                    With Lignes(Lignes.GetUpperBound(0))
                        .IDPN = CType(ConvertDBNull(Data.Tables(0).Rows(i).Item("IDREF2"), 0), Integer)
                        .PN = CType(ConvertDBNull(Data.Tables(0).Rows(i).Item("PN2"), ""), String)
                        .Description = CType(ConvertDBNull(Data.Tables(0).Rows(i).Item("DESC2"), ""), String)
                        ' RangParent stores the parent's part ID (IDREF1), not a line rank, so
                        ' each alternative points back to the main line appended just before it.
                        .RangParent = CType(ConvertDBNull(Data.Tables(0).Rows(i).Item("IDREF1"), 0), Integer)
                        .Kit = CType(ConvertDBNull(Data.Tables(0).Rows(i).Item("KIT2"), False), Boolean)
                        .TypeInterchange = CType(ConvertDBNull(Data.Tables(0).Rows(i).Item("TYPEINTERCHANGE"), ""), String)
                        .setAccesBD(dbAccess)
                        .getUOM()
                        .getCaracteristiques(False)
                    End With
                Else
                    ' PrevID starts at 0, so the first row always opens a new group unless its
                    ' IDREF1 is 0 or null.
                    PrevID = CType(ConvertDBNull(Data.Tables(0).Rows(i).Item("IDREF1"), 0), Integer)
                    If Lignes Is Nothing Then
                        ReDim Lignes(0)
                    Else
                        ReDim Preserve Lignes(Lignes.GetUpperBound(0) + 1)
                    End If
                    Lignes(Lignes.GetUpperBound(0)) = New CLigneRepairQuot
                    With Lignes(Lignes.GetUpperBound(0))
                        .IDPN = CType(ConvertDBNull(Data.Tables(0).Rows(i).Item("IDREF1"), 0), Integer)
                        .PN = CType(ConvertDBNull(Data.Tables(0).Rows(i).Item("PN1"), ""), String)
                        .Description = CType(ConvertDBNull(Data.Tables(0).Rows(i).Item("DESC1"), ""), String)
                        .Kit = CType(ConvertDBNull(Data.Tables(0).Rows(i).Item("KIT1"), False), Boolean)
                        ' Only main lines start selected; alternatives are added unselected and
                        ' keep their TypeInterchange label for display.
                        .Selection = True
                        .setAccesBD(dbAccess)
                        .getUOM()
                        .getCaracteristiques(False)
                    End With
                    ' A zero IDREF2 means the part has no interchange partner, so only the main
                    ' line is added for this row.
                    If GetInterchange AndAlso ConvertDBNull(Data.Tables(0).Rows(i).Item("IDREF2"), 0) <> 0 Then
                        ReDim Preserve Lignes(Lignes.GetUpperBound(0) + 1)
                        Lignes(Lignes.GetUpperBound(0)) = New CLigneRepairQuot
                        With Lignes(Lignes.GetUpperBound(0))
                            .IDPN = CType(ConvertDBNull(Data.Tables(0).Rows(i).Item("IDREF2"), 0), Integer)
                            .PN = CType(ConvertDBNull(Data.Tables(0).Rows(i).Item("PN2"), ""), String)
                            .Description = CType(ConvertDBNull(Data.Tables(0).Rows(i).Item("DESC2"), ""), String)
                            .RangParent = CType(ConvertDBNull(Data.Tables(0).Rows(i).Item("IDREF1"), 0), Integer)
                            .Kit = CType(ConvertDBNull(Data.Tables(0).Rows(i).Item("KIT2"), False), Boolean)
                            .TypeInterchange = CType(ConvertDBNull(Data.Tables(0).Rows(i).Item("TYPEINTERCHANGE"), ""), String)
                            .setAccesBD(dbAccess)
                            .getUOM()
                            .getCaracteristiques(False)
                        End With
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Looks up the components of kit IDPN and adds them and their interchanges as lines, reading
    ''' interchange data for the given site. A Nothing result from GetInfosKit leaves Lignes
    ''' unchanged.
    ''' </summary>
    Public Sub getPNComponents(ByVal IDPN As Integer, ByVal IDSite As Integer)
        Dim PnKit() As Integer
        Dim oPN As New CPN
        oPN.setAccesBD(dbAccess)
        PnKit = oPN.GetInfosKit(IDPN)
        If Not PnKit Is Nothing Then
            ' getInterchangePN reads the IDSite field, so the field is switched to the requested
            ' site for that call. Finally restores the quote's own site even if the lookup throws.
            Dim PrevSite As Integer = Me.IDSite
            Me.IDSite = IDSite
            Try
                getInterchangePN(PnKit, True)
            Finally
                Me.IDSite = PrevSite
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns one row per selected line of each requested quote, with header, customer, contact
    ''' and comment columns for printing. The IDs go into an IN list, so the array must hold at
    ''' least one element; with none, the last index is -1 and the indexing fails.
    ''' </summary>
    Public Function getPrintInfos(ByVal IDQuotation() As Integer) As DataSet
        Tool.setAccesBD(dbAccess)
        Dim Data As DataSet
        Dim sb As StringBuilder
        Dim c As New StringBuilder
        Dim PrevID As Integer
        Dim tmpTable As DataTable
        Dim copy As StringBuilder
        ' Builds the IN list: every ID but the last is followed by a comma, and the last closes
        ' the bracket. For example, {3, 7, 9} gives "(3,7,9)" and {5} gives "(5)" because the loop
        ' does not run.
        c.Append("(")
        For i As Integer = 0 To IDQuotation.GetUpperBound(0) - 1
            c.Append(IDQuotation(i)).Append(",")
        Next
        c.Append(IDQuotation(IDQuotation.GetUpperBound(0))).Append(")")

        sb = New StringBuilder
        sb.Append("SELECT ")
        sb.Append("DEVISCLIENT.IDDEVISCLIENT, DEVISCLIENT.OPERATEUR, DEVISCLIENT.REFCLIENT, DEVISCLIENT.DATEDEVIS, DEVISCLIENT.NUMDOC, ")
        sb.Append("TIERS.NOM, ")
        sb.Append("DELAISPAIEMENT.LIBELLE AS DELAISPAIEMENT, ")
        sb.Append("COND.LIBELLE AS COND, ")
        sb.Append("DESCRIPTION.LIBELLE AS DESCRIPTION, ")
        sb.Append("INCOTERM.SIGLE AS INCOTERM, ")
        ' PRIXUNITV is returned as text with the currency label appended, for printing rather than
        ' arithmetic. COPY is a one-space placeholder that the loop below overwrites.
        sb.Append("CASE LGNDEVISCLIENT.IDREFPARENT WHEN '' THEN 0 ELSE 1 END AS ALT, LGNDEVISCLIENT.IDLGNDEVISCLIENT, LGNDEVISCLIENT.QTE, LGNDEVISCLIENT.DELAIS, LGNDEVISCLIENT.SELECTION, CAST(LGNDEVISCLIENT.PRIXUNITV AS VARCHAR) + ' ' + DEVISE.LIBELLE AS PRIXUNITV, LGNDEVISCLIENT.CERTIFICATION, ")
        sb.Append("REF.PN, ")
        sb.Append("CONTACTDEVISCLIENT.PRENOM + ' ' + CONTACTDEVISCLIENT.NOM AS ATTENTION, CONTACTDEVISCLIENT.FAX, CONTACTDEVISCLIENT.TEL, ' ' AS COPY, ")
        sb.Append("COMLGNDEVISCLIENT.VALEUR AS COMMENTAIRE ")
        sb.Append("FROM DEVISCLIENT ")
        ' SELECTION = 1 sits in the join condition rather than in WHERE, so a quote with no
        ' selected lines still yields one row with null line columns.
        sb.Append("LEFT OUTER JOIN LGNDEVISCLIENT ON DEVISCLIENT.IDDEVISCLIENT = LGNDEVISCLIENT.IDDEVISCLIENT AND LGNDEVISCLIENT.SELECTION = 1 ")
        sb.Append("LEFT OUTER JOIN TIERS ON DEVISCLIENT.IDCLIENT = TIERS.IDTIERS ")
        sb.Append("LEFT OUTER JOIN DEVISE ON DEVISE.IDDEVISE = LGNDEVISCLIENT.IDDEVISEV ")
        sb.Append("LEFT OUTER JOIN COND ON LGNDEVISCLIENT.IDCOND = COND.IDCOND ")
        sb.Append("LEFT OUTER JOIN REF ON LGNDEVISCLIENT.IDREF = REF.IDREF ")
        sb.Append("LEFT OUTER JOIN INCOTERM ON LGNDEVISCLIENT.IDINCOTERM = INCOTERM.IDINCOTERM ")
        sb.Append("LEFT OUTER JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION ")
        ' Only the default contact feeds the ATTENTION, FAX and TEL columns; the other contacts
        ' are gathered into COPY further down.
        sb.Append("LEFT OUTER JOIN CONTACTDEVISCLIENT ON DEVISCLIENT.IDDEVISCLIENT = CONTACTDEVISCLIENT.IDDEVISCLIENT AND CONTACTDEVISCLIENT.DEFAUT = 1 ")
        sb.Append("LEFT OUTER JOIN COMLGNDEVISCLIENT ON COMLGNDEVISCLIENT.IDLGNDEVISCLIENT = LGNDEVISCLIENT.IDLGNDEVISCLIENT ")
        sb.Append("LEFT OUTER JOIN DELAISPAIEMENT ON DELAISPAIEMENT.IDDELAISPAIEMENT = DEVISCLIENT.IDDELAISPAIEMENT ")
        sb.Append("WHERE DEVISCLIENT.IDDEVISCLIENT IN " + c.ToString + " ")
        ' Sorting by NUMDOC keeps each quote's rows together, which the loop relies on to fetch
        ' copy contacts once per quote. Lines, and then comments, follow their RANG order.
        sb.Append("ORDER BY DEVISCLIENT.NUMDOC, LGNDEVISCLIENT.RANG ASC, COMLGNDEVISCLIENT.RANG ASC")
        Data = dbAccess.executeRequeteSelect(sb.ToString, -1)

        If Data.Tables(0).Rows.Count > 0 Then
            PrevID = 0
            For i As Integer = 0 To Data.Tables(0).Rows.Count - 1
                ' PrevID starts at 0, so the first row of each quote triggers the lookup. Only
                ' that first row gets the COPY text; later rows of the same quote keep the
                ' placeholder.
                If PrevID <> Data.Tables(0).Rows(i).Item("IDDEVISCLIENT") Then
                    PrevID = Data.Tables(0).Rows(i).Item("IDDEVISCLIENT")
                    tmpTable = dbAccess.executeRequeteSelect("SELECT CONTACTDEVISCLIENT.PRENOM + "" "" + CONTACTDEVISCLIENT.NOM AS COPY FROM CONTACTDEVISCLIENT WHERE CONTACTDEVISCLIENT.DEFAUT = 0 AND CONTACTDEVISCLIENT.IDDEVISCLIENT = " & PrevID, -1).Tables(0)
                    copy = New StringBuilder
                    If tmpTable.Rows.Count > 0 Then
                        For j As Integer = 0 To tmpTable.Rows.Count - 1
                            ' Names are separated by carriage returns, so contacts "A B" and "C D"
                            ' become "A B", Chr(13), "C D" in a single cell; with no extra
                            ' contacts the cell becomes empty.
                            If j <> 0 Then copy.Append(Chr(13))
                            copy.Append(tmpTable.Rows(j).Item("COPY"))
                        Next
                    End If
                    Data.Tables(0).Rows(i).Item("COPY") = copy.ToString
                End If
            Next
        End If

        Return Data
    End Function

    ''' <summary>
    ''' The type ID is looked up by its 'REP' label and not fixed in code. The header is saved
    ''' before the lines because new lines are stored under IDDevis, which is also the return value.
    ''' </summary>
    Public Function save(ByVal IDUser As Integer) As Integer
        Dim IDType As Integer = CInt(dbAccess.executeRequeteSelectUnique("SELECT IDTYPECMD FROM TYPECMD WHERE LIBELLE = 'REP'", -1))
        saveGeneralInfos(IDUser, IDType)
        EnregistreLignes(IDUser)
        Return IDDevis
    End Function

    ''' <summary>
    ''' The header is updated first; the lines then go through the same delete, update or insert
    ''' pass as in save.
    ''' </summary>
    Public Sub modify(ByVal IDUser As Integer)
        modifyGeneralInfos(IDUser)
        EnregistreLignes(IDUser)
    End Sub

    ''' <summary>
    ''' Returns the collision list when the quote has already been turned into a requisition and
    ''' deletes nothing. Otherwise it deletes the header and returns Nothing, so callers must test
    ''' for Nothing before reading Count.
    ''' </summary>
    Public Function del() As ArrayList
        Tool.setAccesBD(dbAccess)
        Dim AlCollision As ArrayList
        Dim Rep As ArrayList = DejaUtilise()
        If Rep.Count > 0 Then
            AlCollision = Rep
        Else
            delGeneralInfos()
        End If

        Return AlCollision
    End Function

    ''' <summary>
    ''' The order of tests matters: an IDPN of 0 marks a line for deletion even when it has no
    ''' IDLigne. Otherwise a nonzero IDLigne means an existing row to update, and anything else is
    ''' inserted under IDDevis. Each line receives dbAccess first, because it runs its own queries.
    ''' </summary>
    Private Sub EnregistreLignes(ByVal IDUser As Integer)
        If Not Lignes Is Nothing Then
            For i As Integer = 0 To Lignes.GetUpperBound(0)
                Lignes(i).setAccesBD(dbAccess)
                If Lignes(i).IDPN = 0 Then
                    Lignes(i).del()
                ElseIf Lignes(i).IDLigne <> 0 Then
                    Lignes(i).modify(IDUser)
                Else
                    Lignes(i).save(IDDevis, IDUser)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds Lignes from the quote's line rows, sized exactly to the row count. When the query
    ''' returns no rows, Lignes is left as it was and not cleared. Each line then runs its own
    ''' lookups for comments, UOM, characteristics, fees and certifications, so the number of
    ''' queries grows with the number of lines.
    ''' </summary>
    Public Sub getInfosLigne(ByVal Spread As String, ByVal IDUser As Integer)
        Dim oLigneQuotation As New CLigneQuotation
        Dim Data As DataSet
        oLigneQuotation.setAccesBD(dbAccess)
        Data = oLigneQuotation.getListe(IDDevis, Spread, IDUser)
        If Data.Tables(0).Rows.Count > 0 Then
            ReDim Lignes(Data.Tables(0).Rows.Count - 1)
            For j As Integer = 0 To Data.Tables(0).Rows.Count - 1
                Lignes(j) = New CLigneRepairQuot
                ' These columns are read unconditionally, so every column layout chosen by Spread
                ' must supply them; ConvertDBNull turns nulls into 0, False or "".
                Lignes(j).IDLigne = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("IDLGNDEVISCLIENT"), 0), Integer)
                Lignes(j).IDPN = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("IDREF"), 0), Integer)
                Lignes(j).RangParent = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("IDREFPARENT"), 0), Integer)
                Lignes(j).IDCond = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("IDCOND"), 0), Integer)
                Lignes(j).IDUOMVente = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("IDUOMV"), 0), Integer)
                Lignes(j).IDUOMAchat = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("IDUOMA"), 0), Integer)
                Lignes(j).IDDeviseVente = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("IDDEVISEV"), 0), Integer)
                Lignes(j).IDDeviseAchat = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("IDDEVISEA"), 0), Integer)
                Lignes(j).IDTiersOrigine = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("IDFOUR"), 0), Integer)
                Lignes(j).IDIncoterm = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("IDINCOTERM"), 0), Integer)
                Lignes(j).Kit = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("KIT"), False), Boolean)
                Lignes(j).RangKitParent = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("IDKITPARENT"), 0), Integer)
                Lignes(j).Selection = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("SELECTION"), False), Boolean)
                Lignes(j).IDRequisition = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("IDCMDCLIENT"), 0), Integer)
                Lignes(j).PNDuStock = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("PNDUSTOCK"), False), Boolean)
                ' Columns that only some Spread layouts return are read only when present, and
                ' absent ones leave the line's default value.
                If Data.Tables(0).Columns.Contains("PN") Then Lignes(j).PN = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("PN"), ""), String)
                If Data.Tables(0).Columns.Contains("DESCR") Then Lignes(j).Description = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("DESCR"), ""), String)
                If Data.Tables(0).Columns.Contains("COND") Then Lignes(j).Condition = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("COND"), ""), String)
                If Data.Tables(0).Columns.Contains("QTE") Then Lignes(j).Qte = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("QTE"), 0), Decimal)
                If Data.Tables(0).Columns.Contains("SN") Then Lignes(j).SN = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("SN"), ""), String)
                If Data.Tables(0).Columns.Contains("IDPRESTATION") Then Lignes(j).IDPrestation = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("IDPRESTATION"), 0), Integer)
                If Data.Tables(0).Columns.Contains("MOQ") Then Lignes(j).MOQVente = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("MOQ"), 0), Decimal)
                If Data.Tables(0).Columns.Contains("PRIXUNITV") Then Lignes(j).PrixUnitaireVente = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("PRIXUNITV"), 0), Decimal)
                If Data.Tables(0).Columns.Contains("BORNEMIN") Then Lignes(j).MinQte = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("BORNEMIN"), 0), Decimal)
                If Data.Tables(0).Columns.Contains("BORNEMAX") Then Lignes(j).MaxQte = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("BORNEMAX"), 0), Decimal)
                If Data.Tables(0).Columns.Contains("PRIXUNITA") Then Lignes(j).PrixUnitaireAchat = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("PRIXUNITA"), 0), Decimal)
                If Data.Tables(0).Columns.Contains("RANG") Then Lignes(j).Rang = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("RANG"), 0), Integer)

                If Data.Tables(0).Columns.Contains("DELAIS") Then Lignes(j).DelaisVente = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("DELAIS"), 0), Integer)
                If Data.Tables(0).Columns.Contains("ORIGINE") Then Lignes(j).Origine = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("ORIGINE"), ""), String)
                If Data.Tables(0).Columns.Contains("AGENT") Then Lignes(j).CommAgent = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("AGENT"), 0), Decimal)
                If Data.Tables(0).Columns.Contains("IDINCOTERM") Then Lignes(j).IDIncoterm = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("IDINCOTERM"), 0), Integer)
                If Data.Tables(0).Columns.Contains("PRIXREMISE") Then Lignes(j).PrixUnitaireRemise = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("PRIXREMISE"), 0), Decimal)
                If Data.Tables(0).Columns.Contains("DELAISA") Then Lignes(j).DelaisAchat = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("DELAISA"), 0), Integer)
                If Data.Tables(0).Columns.Contains("MOQA") Then Lignes(j).MOQAchat = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("MOQA"), 0), Decimal)
                If Data.Tables(0).Columns.Contains("MOVA") Then Lignes(j).MOVAchat = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("MOVA"), 0), Decimal)
                If Data.Tables(0).Columns.Contains("MLVA") Then Lignes(j).MLVAchat = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("MLVA"), 0), Decimal)
                If Data.Tables(0).Columns.Contains("NUMDOC") Then Lignes(j).RequisitionNumber = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("NUMDOC"), ""), String)
                If Data.Tables(0).Columns.Contains("TYPEINTERCHANGE") Then Lignes(j).TypeInterchange = CType(ConvertDBNull(Data.Tables(0).Rows(j).Item("TYPEINTERCHANGE"), ""), String)
                ' The connection must be set before the lookups below, each of which queries the
                ' database for this line.
                Lignes(j).setAccesBD(dbAccess)
                Lignes(j).getCommentaires()
                Lignes(j).getUOM()
                Lignes(j).getCaracteristiques(True)
                Lignes(j).getFrais()
                Lignes(j).getCertifications()
            Next
        End If
        Data = Nothing
    End Sub

    ''' <summary>
    ''' Reloads the quote, builds a repair requisition from its selected lines and saves it. It then
    ''' sets the quote's closing status and writes each requisition line ID back onto its quote
    ''' line. The flags control which contacts, addresses and comments are copied. The return value
    ''' is whatever oReq.save returns.
    ''' </summary>
    Public Function ToRepairRequisition(ByVal IDUser As Integer, ByVal CopyContact As Boolean, ByVal CopyDelivery As Boolean, ByVal CopyInvoicing As Boolean, ByVal CopyComment As Boolean, ByVal CopyLineComment As Boolean) As Integer()
        ' These reloads refresh the inherited fields copied below. Contacts and addresses are
        ' loaded only when requested, with "L" for delivery and "F" for invoicing as the flag
        ' names indicate.
        getGeneralInfos("REPAIRQUOTATION_PN", IDUser)
        If CopyContact Then getInfosContact("REPAIRQUOTATION_CONTACT", IDUser)
        If CopyDelivery Then getInfosCoord("L"c)
        If CopyInvoicing Then getInfosCoord("F"c)
        Dim oReq As New CRepairRequisition
        Dim Data As DataSet
        oReq.Client = Client
        If CopyComment Then oReq.Commentaire = Commentaire
        oReq.Contact = Contact
        ' IDs are reset to 0 so the requisition stores new contact rows and does not reuse the
        ' quote's. The Contact array is assigned by reference, so this quote's own entries have
        ' their IDContact cleared as well.
        If Not oReq.Contact Is Nothing Then
            For i As Integer = 0 To oReq.Contact.GetUpperBound(0)
                oReq.Contact(i).IDContact = 0
            Next
        End If
        ' The address IDs are cleared for the same reason, so that saving the requisition creates
        ' its own address rows.
        oReq.CoordFact = CoordFact
        If Not oReq.CoordFact Is Nothing Then oReq.CoordFact.IDCoord = 0
        oReq.CoordLiv = CoordLiv
        If Not oReq.CoordLiv Is Nothing Then oReq.CoordLiv.IDCoord = 0
        oReq.DateCmd = Date.Now
        oReq.IDClient = IDClient
        oReq.IDCriticite = IDCriticite
        oReq.IDDelaisPaiement = IDDelaisPaiement
        oReq.IDDevise = IDDevise
        oReq.IDModePaiement = IDModePaiement
        oReq.IDSite = IDSite
        oReq.InfosStatut.IDStatut = 40
        oReq.IDTVA = IDTVA
        ' The operator is stored as the user's first name and last name joined by a space.
        oReq.Operateur = CType(ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT UTILISATEUR.PRENOM + "" "" + UTILISATEUR.NOM FROM UTILISATEUR WHERE IDUTILISATEUR = " & IDUser, -1), 0), String)
        ' Picks the site's default format. The ORDER BY places the one for the
        ' 'BD_RepairRequisition' sub-type ahead of a generic 'BD_Order' format with no sub-type
        ' (IDSOUSTYPEDOC = -1), and 0 is used when neither exists.
        oReq.IDFormat = CType(ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT FORMAT.IDFORMAT FROM FORMAT LEFT JOIN SOUSTYPEDOC ON FORMAT.IDSOUSTYPEDOC = SOUSTYPEDOC.IDSOUSTYPEDOC LEFT JOIN TYPEDOC ON FORMAT.IDTYPEDOC = TYPEDOC.IDTYPEDOC WHERE IDSITE = " & oReq.IDSite & " AND DEFAUT = 1 AND (SOUSTYPEDOC.LIBELLE = 'BD_RepairRequisition' OR (FORMAT.IDSOUSTYPEDOC = -1 AND TYPEDOC.LIBELLE = 'BD_Order')) ORDER BY CASE WHEN SOUSTYPEDOC.LIBELLE = 'BD_RepairRequisition' THEN 0 ELSE 1 END", -1), 0), Integer)
        ' The document number is built from the format's counter parts in RANG order. Free text is
        ' appended as it is, a numeric counter is zero-padded to NBDIGIT digits, and any other
        ' part type adds nothing. For example, "RR-" followed by 42 with 5 digits gives
        ' "RR-00042".
        Data = dbAccess.executeRequeteSelect("SELECT TYPECOMPTEUR.LIBELLE, FORMATTYPECOMPTEUR.VALEUR, FORMATTYPECOMPTEUR.NBDIGIT FROM FORMATTYPECOMPTEUR INNER JOIN TYPECOMPTEUR ON TYPECOMPTEUR.IDTYPECOMPTEUR = FORMATTYPECOMPTEUR.IDTYPECOMPTEUR WHERE FORMATTYPECOMPTEUR.IDFORMAT = " & oReq.IDFormat & " ORDER BY FORMATTYPECOMPTEUR.RANG ASC", -1)
        Dim NumReqQuot As New StringBuilder
        For i As Integer = 0 To Data.Tables(0).Rows.Count - 1
            Select Case Data.Tables(0).Rows(i).Item("LIBELLE")
                Case "BD_FreeText"
                    NumReqQuot.Append(Data.Tables(0).Rows(i).Item("VALEUR"))
                Case "BD_NumericCounter"
                    NumReqQuot.Append(Format(CInt(Data.Tables(0).Rows(i).Item("VALEUR")), New String("0"c, CInt(Data.Tables(0).Rows(i).Item("NBDIGIT")))))
            End Select
        Next
        oReq.Numero = NumReqQuot.ToString

        ' These two lists run in parallel: position k holds a selected line's quote Rang and its
        ' new requisition rank. The remapping of kit parents after the loop uses them.
        Dim PrevLigCMD As New ArrayList
        Dim NewLigCMD As New ArrayList
        Dim PrevRangCMD As Integer
        Dim Complete As Boolean = True
        If Not Lignes Is Nothing Then
            PrevRangCMD = 0
            For j As Integer = 0 To Lignes.GetUpperBound(0)
                ' Selected lines are renumbered from 1 in array order, so the gaps left by
                ' unselected lines close up.
                If Lignes(j).Selection Then
                    PrevRangCMD += 1
                    PrevLigCMD.Add(Lignes(j).Rang)
                    NewLigCMD.Add(PrevRangCMD)

                    If oReq.Lignes Is Nothing Then
                        ReDim oReq.Lignes(0)
                    Else
                        ReDim Preserve oReq.Lignes(oReq.Lignes.GetUpperBound(0) + 1)
                    End If
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)) = New CLigneRepairRequisition
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).CommAgent = Lignes(j).CommAgent
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).Condition = Lignes(j).Condition

                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).DelaisAchat = Lignes(j).DelaisAchat
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).DelaisVente = Lignes(j).DelaisVente
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).Description = Lignes(j).Description
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).SN = Lignes(j).SN

                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).IDPrestation = Lignes(j).IDPrestation

                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).IDCond = Lignes(j).IDCond
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).IDDeviseAchat = Lignes(j).IDDeviseAchat
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).IDDeviseVente = Lignes(j).IDDeviseVente
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).IDIncoterm = Lignes(j).IDIncoterm
                    ' IDLigneQuot keeps the link to the source quote line; after saving, this link
                    ' is used to write the requisition line ID back.
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).IDLigneQuot = Lignes(j).IDLigne
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).IDPN = Lignes(j).IDPN
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).IDTiersOrigine = Lignes(j).IDTiersOrigine
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).IDUOMAchat = Lignes(j).IDUOMAchat
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).IDUOMVente = Lignes(j).IDUOMVente
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).RangKitParent = Lignes(j).RangKitParent
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).Kit = Lignes(j).Kit
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).MaxQte = Lignes(j).MaxQte
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).MinQte = Lignes(j).MinQte
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).MLVAchat = Lignes(j).MLVAchat
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).MOQAchat = Lignes(j).MOQAchat
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).MOQVente = Lignes(j).MOQVente
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).MOVAchat = Lignes(j).MOVAchat
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).Origine = Lignes(j).Origine
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).PN = Lignes(j).PN
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).PrixUnitaireAchat = Lignes(j).PrixUnitaireAchat
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).PrixUnitaireRemise = Lignes(j).PrixUnitaireRemise
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).PrixUnitaireVente = Lignes(j).PrixUnitaireVente
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).Qte = Lignes(j).Qte
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).Rang = PrevRangCMD
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).Selection = Lignes(j).Selection
                    oReq.Lignes(oReq.Lignes.GetUpperBound(0)).UOM = Lignes(j).UOM

                    ' Only each comment's Rang and Valeur are copied, so the copies carry no link
                    ' to the quote's comment rows.
                    If CopyLineComment Then
                        If Not Lignes(j).Commentaires Is Nothing Then
                            ReDim oReq.Lignes(oReq.Lignes.GetUpperBound(0)).Commentaires(Lignes(j).Commentaires.GetUpperBound(0))
                            For i As Integer = 0 To oReq.Lignes(oReq.Lignes.GetUpperBound(0)).Commentaires.GetUpperBound(0)
                                oReq.Lignes(oReq.Lignes.GetUpperBound(0)).Commentaires(i).Rang = Lignes(j).Commentaires(i).Rang
                                oReq.Lignes(oReq.Lignes.GetUpperBound(0)).Commentaires(i).Valeur = Lignes(j).Commentaires(i).Valeur
                            Next
                        End If
                    End If
                Else
                    ' Only an unselected top-level line (RangParent 0) makes the acceptance
                    ' partial; leaving out an interchange alternative does not.
                    If Lignes(j).RangParent = 0 Then Complete = False
                End If
            Next
        End If
        For j As Integer = 0 To oReq.Lignes.GetUpperBound(0)
            ' The kit parent of each selected component is remapped to its new rank. If the
            ' parent isn't selected, the component is copied with no kit parent. For example, selected quote ranks
            ' 2, 5 and 7 become 1, 2 and 3, so a RangKitParent of 5 becomes 2.
            If oReq.Lignes(j).RangKitParent <> 0 Then
                If PrevLigCMD.Contains(oReq.Lignes(j).RangKitParent) Then
                    oReq.Lignes(j).RangKitParent = CInt(NewLigCMD(PrevLigCMD.IndexOf(oReq.Lignes(j).RangKitParent)))
                Else
                    oReq.Lignes(j).RangKitParent = 0
                End If
            End If
        Next

        ' The status is 45 when every top-level line went to the requisition and 44 when some
        ' were left out. It is written after oReq.save returns.
        oReq.setAccesBD(dbAccess)
        ' oReq needs the connection before it saves itself and its lines.
        ToRepairRequisition = oReq.save(IDUser)

        If Complete Then
            dbAccess.executeRequeteAction("UPDATE DEVISCLIENT SET IDSTATUT = " & Constantes.Statut.RepairQuotation.ClôturéeAcceptéeTotalement & " WHERE IDDEVISCLIENT = " & IDDevis, -1)
        Else
            dbAccess.executeRequeteAction("UPDATE DEVISCLIENT SET IDSTATUT = " & Constantes.Statut.RepairQuotation.ClôturéeAcceptéePartiellement & " WHERE IDDEVISCLIENT = " & IDDevis, -1)
        End If

        ' The write-back marks each converted quote line with its requisition line's m_ID, read
        ' after save. These IDLGNCMDCLIENT values are what DejaUtilise counts.
        If Not oReq.Lignes Is Nothing Then
            For i As Integer = 0 To oReq.Lignes.GetUpperBound(0)
                dbAccess.executeRequeteAction("UPDATE LGNDEVISCLIENT SET IDLGNCMDCLIENT = " & oReq.Lignes(i).m_ID & " WHERE IDLGNDEVISCLIENT = " & oReq.Lignes(i).IDLigneQuot, -1)
            Next
        End If
    End Function

    ''' <summary>
    ''' Returns an empty list when no line of the quote carries a requisition line ID. Otherwise it
    ''' returns a list holding the single key "Error_TransformedToRequisition", which del passes
    ''' back to its caller.
    ''' </summary>
    Public Function DejaUtilise() As ArrayList
        Dim AlCollision As New ArrayList
        If dbAccess.executeRequeteSelectUnique("SELECT COUNT(IDLGNCMDCLIENT) FROM LGNDEVISCLIENT WHERE NOT IDLGNCMDCLIENT IS NULL AND IDDEVISCLIENT = " & IDDevis, -1) > 0 Then AlCollision.Add("Error_TransformedToRequisition")
        Return AlCollision
    End Function

End Class
