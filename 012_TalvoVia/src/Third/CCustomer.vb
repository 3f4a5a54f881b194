Imports TalvoVia.BaseObjects
Imports TalvoVia.BaseObjects.Third
Imports PeldeRex
Imports DRADEREX_DBTools

Namespace Third
''' <summary>
''' Stores, loads and deletes one CCustomer record, keyed by IDTiers, across INFOSCLIENT,
''' TIERSTYPETIERS, CATTIERS, RELATIONTIERS, COMPTE/COMPTETRANS, customer_webaccess and a
''' packing-list dataset, all through dbAccess. The public fields act as shared state:
''' getGeneralInfos, getInfosTrans and getInfosCat fill them from the database, and save, modify and
''' saveReintegration write them back. save creates the rows, modify updates them, and del removes
''' either the 'C' type link alone or the whole TIERS row when 'C' was its only type. setAccesBD has
''' to run before any query method, because every method, and the CTools helper it configures, uses
''' dbAccess. Text fields go into SQL as double-quoted literals with embedded double quotes doubled,
''' and booleans become 1 or 0.
''' </summary>
<Serializable()> _
Public Class CCustomer : Inherits CThird
#Region "Données membres"
    ''' <summary>
    ''' Read from INFOSCLIENT.IDCREDIBILITE, with 0 when the column is null, and written back
    ''' unchanged by save and modify.
    ''' </summary>
    Public IDCredibilite As Integer
    ''' <summary>
    ''' getGeneralInfos joins this ID to UTILISATEUR.IDUTILISATEUR to fill Commercial; save and
    ''' modify write only this ID.
    ''' </summary>
    Public IDCommercial As Integer
    ''' <summary>
    ''' Filled only by getGeneralInfos as PRENOM + ' ' + NOM of the linked user; no save path writes
    ''' it.
    ''' </summary>
    Public Commercial As String
    ''' <summary>
    ''' Written with the invariant culture, so the decimal separator is always a dot in the SQL
    ''' text, e.g. 2.5 and not 2,5.
    ''' </summary>
    Public Remise As Decimal
    Public NrTVA As String
    ''' <summary>
    ''' This and the other boolean flags are written through Convert.ToSingle, which turns True into
    ''' 1 and False into 0 in the SQL text.
    ''' </summary>
    Public FraisPort As Boolean
    Public SiteWeb As String
    Public TermesEtConditions As Boolean
    Public AssuranceTransport As Boolean
    ''' <summary>
    ''' Filled by getInfosTrans. In EnregistreTransitaires an entry whose Nom is empty means its
    ''' relation and accounts are deleted rather than saved.
    ''' </summary>
    Public Transitaires() As CThird.STransitaire
    ''' <summary>
    ''' Loaded from the first element that getInfosCoord("P") returns; save, modify and
    ''' saveReintegration each pass it to EnregistreCoordonnees when it is set.
    ''' </summary>
    Public CoordPrinc As CCoordonnees
    ''' <summary>
    ''' In modify, the last element whose Defaut is set becomes the declared default; save writes
    ''' every element but declares no default.
    ''' </summary>
    Public CoordFact() As CCoordonnees
    Public CoordLiv() As CCoordonnees
    ''' <summary>
    ''' Category IDs of type 'C' only. save and modify first delete every 'C'-type link for IDTiers
    ''' and then insert these, so the array replaces the whole set.
    ''' </summary>
    Public Categories() As Integer
    ''' <summary>
    ''' Stored and read as a plain integer, with 0 when the column is null.
    ''' </summary>
    Public m_ExchangeRateDateOption As Integer
    ''' <summary>
    ''' Held as a percentage in memory. A value of 0 or more is divided by 100 on write, so 5 is
    ''' stored as 0.05, and reading 0.05 gives back 5. A negative value is written undivided, and a
    ''' null column loads as -0.01 × 100 = -1.
    ''' </summary>
    Public m_safetyCaf As Decimal
    ''' <summary>
    ''' Shared by most methods and reset with New before each query, so text from an earlier
    ''' statement never carries into the next one.
    ''' </summary>
    Private StringBuilder As Text.StringBuilder
    ''' <summary>
    ''' Each method that uses it calls Tool.setAccesBD(dbAccess) first, so its queries run on the
    ''' same connection as the rest of the class.
    ''' </summary>
    Private Tool As New CTools
    ''' <summary>
    ''' A value of 0 or less is written as SQL null, and a null column loads as -1. The same rule
    ''' applies to idJours below.
    ''' </summary>
    Public idIncoterm As Integer
    Public idJours As Integer
    ''' <summary>
    ''' Packing-list rows for this record. savePKG sends only their pending changes, and
    ''' getCustomer_packingList supplies a freshly loaded dataset.
    ''' </summary>
    Public Dts_PKG As dts_customerPackingList
    ''' <summary>
    ''' Written to INFOSCLIENT.locked as 1 or 0, and loaded as False when the column is null.
    ''' </summary>
    Public isLocked As Boolean = False
#End Region


#Region "Méthodes public"
    ''' <summary>
    ''' Loads the rows for the given id, passed as a string filter, into a new dataset and returns
    ''' it without touching Dts_PKG. A caller has to assign the result to Dts_PKG before save or
    ''' modify will write anything back.
    ''' </summary>
    Public Function getCustomer_packingList(ByVal idcustomer As Integer) As dts_customerPackingList
        Dim adp As New CDataSetAdapter(DossierTiers.Customer_PackingList, dbAccess, CAllGridDescriptor.getInstance(), CDataSetAdapter.ETypeFiltrage.none)
        Dim dts As New dts_customerPackingList

        adp.load(dts.TBL_CUSTOMER_PACKINGLIST, CStr(idcustomer))
        Return dts
    End Function
    ''' <summary>
    ''' Writes the pending packing-list changes under Me.IDTiers, so save calls it only after
    ''' IDTiers has been assigned. It returns early when there is no dataset or nothing has changed.
    ''' </summary>
    Private Sub savePKG(ByVal iduser As Integer)
        If Dts_PKG Is Nothing Then
            Exit Sub
        End If
        ' GetChanges returns Nothing when no row is added, modified or deleted. The field is
        ' replaced by this changes-only copy, so a later call on the same instance sees only that
        ' subset.
        Dts_PKG = CType(Dts_PKG.GetChanges, dts_customerPackingList)
        If Dts_PKG Is Nothing Then
            Exit Sub
        End If

        Dim adp As New CDataSetAdapter(DossierTiers.Customer_PackingList, dbAccess, CAllGridDescriptor.getInstance(), CDataSetAdapter.ETypeFiltrage.none)

        adp.save(iduser, Dts_PKG.TBL_CUSTOMER_PACKINGLIST, Me.IDTiers)
    End Sub

    ''' <summary>
    ''' Sets EXCLUDE_PROCESSINGTIME_STAT for the id passed in rather than for Me.IDTiers. The
    ''' function declares no return value and returns Nothing.
    ''' </summary>
    Public Function excludeFromStatFromID(ByVal idTiers As Integer)
        dbAccess.ExecuteRequeteAction("update tiers set EXCLUDE_PROCESSINGTIME_STAT = 1 where idtiers = " & idTiers)
    End Function
    ''' <summary>
    ''' isnull turns a null idjours into -1, the same "none" value that getGeneralInfos uses for
    ''' idJours.
    ''' </summary>
    Public Function getJoursDefaut(ByVal idc As Integer) As Integer
        Return CInt(dbAccess.ExecuteRequeteSelectUnique("select isnull(idjours, -1) from infosclient where idtiers = " & idc))
    End Function
    ''' <summary>
    ''' Always returns an object whose IDTiers is set. When no row matches, Login and Password stay
    ''' Nothing and Activated stays False.
    ''' </summary>
    Public Function getWebAccess() As CWebAccess
        Dim w As New CWebAccess
        Dim r As DataRow
        Dim request As String
        Dim ds As DataSet
        w.IDTiers = Me.IDTiers
        request = "select * from customer_webaccess where idtiers = " & CStr(IDTiers)
        ds = dbAccess.ExecuteRequeteSelect(request)

        If ds.Tables(0).Rows.Count = 0 Then
            Return w
        Else
            ' Only the first matching row is read; any further rows are ignored.
            r = ds.Tables(0).Rows(0)
            w.Activated = CType(r("Activated"), Boolean)
            w.Login = CStr(r("login"))
            w.Password = CStr(r("password"))
            r = Nothing
            Return w
        End If

    End Function
    ''' <summary>
    ''' Deletes and then re-inserts, so through this method each IDTiers ends up with the single row
    ''' just written. It keys on w.IDTiers, not Me.IDTiers. The insert is positional, so the values
    ''' must follow the table's column order: id, login, password, activated.
    ''' </summary>
    Public Sub setWebAccess(ByVal w As CWebAccess)
        Dim request As String
        request = "delete from customer_webaccess where idtiers = " & CStr(w.IDTiers)
        dbAccess.ExecuteRequeteAction(request)
        ' Single quotes are doubled because these values go into single-quoted literals, unlike
        ' the double-quoted style used elsewhere in this class.
        request = "insert into customer_webaccess values (" & CStr(w.IDTiers) & ", '" & Replace(w.Login, "'", "''") & "', '" & Replace(w.Password, "'", "''") & "', " & Convert.ToSingle(w.Activated) & ")"
        dbAccess.ExecuteRequeteAction(request)
    End Sub
    ''' <summary>
    ''' Builds the list query through Tool.CreerRequeteFiltre over TIERS joined to its type links,
    ''' restricted to rows whose type label is 'C'.
    ''' </summary>
    Public Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Tool.setAccesBD(DbAccess)

        Return DbAccess.ExecuteRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "TIERS.IDTIERS", "FROM TIERS INNER JOIN TIERSTYPETIERS ON TIERSTYPETIERS.IDTIERS = TIERS.IDTIERS INNER JOIN TYPETIERS ON TIERSTYPETIERS.IDTYPETIERS = TYPETIERS.IDTYPETIERS", Filtre, "WHERE TYPETIERS.LIBELLE = 'C'", True, DisplayAll, "", "", "", ""))
    End Function

#Region "Save"
    ''' <summary>
    ''' Creates the record in this order: duplicate check, new TIERS row from saveInfosTiers,
    ''' INFOSCLIENT row, 'C' type link, coordinates, contacts, transitaires, categories, packing
    ''' list and exclusivity rows. Everything after saveInfosTiers depends on the IDTiers it
    ''' returns. Each step runs as its own statement.
    ''' </summary>
    Public Sub save(ByVal IDUser As Integer)
        Dim IDInfosClient As Integer
        Dim IDTypeTiers As Integer
        Dim j As Integer
        Dim m As Integer
        Dim k As Integer

        ' DejaPresent is true when another 'C'-type TIERS row has the same Code, and the save then
        ' stops before writing anything.
        If DejaPresent() Then
            Throw (New DuplicateNameException)
        End If

        ' Overwrites IDTiers with the new key; every insert after this line links to it.
        IDTiers = saveInfosTiers(IDUser)
        Tool.setAccesBD(dbAccess)
        ' The INFOSCLIENT key comes from Tool.getFirstID and is written explicitly in the insert
        ' below.
        IDInfosClient = Tool.getFirstID("INFOSCLIENT", "IDINFOSCLIENT")

        'Enregistrement des infos clients (crédibilité, commercial, ...)
        StringBuilder = New Text.StringBuilder
        ' Seventeen columns. The appends below must supply values in exactly this order, and the
        ' closing DATE value ends the VALUES list.
        StringBuilder.Append("INSERT INTO INFOSCLIENT(IDINFOSCLIENT, IDTIERS, IDCOMMERCIAL, IDCREDIBILITE, REMISE, NRTVA, FRAISPORT, TERMES, ASSURANCE, SITEWEB, EXCHANGERATEDATEOPTION, SAFETYCAF, IDINCOTERM, IDJOURS, locked, [USER], DATE) VALUES(")
        StringBuilder.Append(IDInfosClient).Append(", ")
        StringBuilder.Append(IDTiers).Append(", ")
        StringBuilder.Append(IDCommercial).Append(", ")
        StringBuilder.Append(IDCredibilite).Append(", ")
        ' The trailing "" opens the double-quoted literal that holds NrTVA.
        StringBuilder.Append(Remise.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", """)
        StringBuilder.Append(Replace(NrTVA, """", """""")).Append(""", ")
        StringBuilder.Append(Convert.ToSingle(FraisPort)).Append(", ")
        StringBuilder.Append(Convert.ToSingle(TermesEtConditions)).Append(", ")
        StringBuilder.Append(Convert.ToSingle(AssuranceTransport)).Append(", """)
        StringBuilder.Append(Replace(SiteWeb, """", """""")).Append(""",")
        StringBuilder.Append(m_ExchangeRateDateOption).Append(", ")

        ' Example: 12.5 is written as 0.125. A negative value such as -1 skips the division and is
        ' written as -1.
        If m_safetyCaf >= 0 Then
            StringBuilder.Append(CConvert.ValueToDbString(m_safetyCaf / 100, -1)).Append(", ")
        Else
            StringBuilder.Append(CConvert.ValueToDbString(m_safetyCaf, -1)).Append(", ")
        End If

        ' IDs of 0 or less become SQL null instead of a key that points at nothing. idJours below
        ' follows the same rule.
        If idIncoterm > 0 Then
            StringBuilder.Append(CConvert.ValueToDbString(idIncoterm)).Append(", ")
        Else
            StringBuilder.Append("null, ")
        End If
        If idJours > 0 Then
            StringBuilder.Append(CConvert.ValueToDbString(idJours)).Append(", ")
        Else
            StringBuilder.Append("null, ")
        End If

        StringBuilder.Append(Convert.ToSingle(isLocked)).Append(", ")

        StringBuilder.Append(IDUser).Append(", """)
        ' DateTime.Now is appended in the current culture's format, inside double quotes.
        StringBuilder.Append(DateTime.Now).Append(""")")

        DbAccess.ExecuteRequeteAction(StringBuilder.ToString())

        'Récupération de l'ID du type tiers "Client"
        IDTypeTiers = DbAccess.ExecuteRequeteSelectUnique("SELECT IDTYPETIERS FROM TYPETIERS WHERE TYPETIERS.LIBELLE = ""C""")

        'Enregistrement du TiersTypeTiers
        StringBuilder = New Text.StringBuilder
        StringBuilder.Append("INSERT INTO TIERSTYPETIERS(IDTIERS, IDTYPETIERS, [USER], DATE) VALUES(")
        StringBuilder.Append(IDTiers).Append(", ")
        StringBuilder.Append(IDTypeTiers).Append(", ")
        StringBuilder.Append(IDUser).Append(", """)
        StringBuilder.Append(DateTime.Now).Append(""")")
        DbAccess.ExecuteRequeteAction(StringBuilder.ToString())

        'Enregistrement des coord de livraison
        If Not CoordLiv Is Nothing Then
            ' Each delivery coordinate is written through EnregistreCoordonnees. Unlike modify,
            ' save declares no default among them.
            For j = 0 To CoordLiv.GetUpperBound(0)
                EnregistreCoordonnees(CoordLiv(j), IDUser)
            Next
        End If

        'Enregistrement des coord de facturation
        If Not CoordFact Is Nothing Then
            For k = 0 To CoordFact.GetUpperBound(0)
                EnregistreCoordonnees(CoordFact(k), IDUser)
            Next
        End If

        'Enregistrement des coordonnées principales
        If Not CoordPrinc Is Nothing Then
            EnregistreCoordonnees(CoordPrinc, IDUser)
        End If

        'Enregistrement des contacts
        EnregistreContacts(IDUser)

        'Enregistrement des transitaires
        EnregistreTransitaires(IDUser)


        'Enregistrement des catégories
        DbAccess.ExecuteRequeteAction("DELETE FROM CATTIERS WHERE IDCATEGORIE IN (SELECT CATTIERS.IDCATEGORIE FROM CATTIERS INNER JOIN CATEGORIE ON CATTIERS.IDCATEGORIE = CATEGORIE.IDCATEGORIE INNER JOIN TYPETIERS ON TYPETIERS.IDTYPETIERS = CATEGORIE.IDTYPETIERS WHERE TYPETIERS.LIBELLE = 'C') AND CATTIERS.IDTIERS = " & CStr(IDTiers))
        ' The delete just above removes only links to 'C'-type categories, so categories of other
        ' types on the same TIERS row survive. When Categories is Nothing, no 'C' categories
        ' remain.
        If Not Categories Is Nothing Then
            For m = 0 To Categories.GetUpperBound(0)
                DbAccess.ExecuteRequeteAction("INSERT INTO CATTIERS(IDCATEGORIE, IDTIERS, [USER], DATE) VALUES(" + CStr(Categories(m)) + ", " + CStr(IDTiers) + ", " + CStr(IDUser) + ", """ + CStr(System.DateTime.Now) + """)")
            Next
        End If


        ' Runs after IDTiers has been assigned, since savePKG saves under Me.IDTiers.
        savePKG(IDUser)

        ' Only save calls this; modify does not add exclusivity rows.
        CreateDefaultExclusivity(IDUser)
    End Sub
    ''' <summary>
    ''' Inserts one exclusivite_client row for each utilisateursite row of idUser, pairing IDTiers
    ''' with that site. A user with no sites adds nothing.
    ''' </summary>
    Public Sub CreateDefaultExclusivity(ByVal idUser As Integer)
        dbAccess.ExecuteRequeteAction("insert into exclusivite_client select " & IDTiers.ToString & ",idsite from utilisateursite where idutilisateur=" & idUser.ToString)
    End Sub
#End Region

#Region "Effacement"
    ''' <summary>
    ''' Returns the blocking reasons when there are any and deletes nothing in that case. When
    ''' deletion goes ahead, the function reaches End Function without a Return, so the caller gets
    ''' Nothing, not an empty list.
    ''' </summary>
    Public Function del() As ArrayList
        Dim ARelations As ArrayList
        Dim IDTypeTiers As Integer

        Tool.setAccesBD(dbAccess)
        'Vérif existence relations  - (déjà effectué dans le form pour l'acquittement)
        ARelations = Tool.DejaUtilise(IDTiers, "CLIENT")

        'Si c'est un outlet on ne peut pas l'effacer
        If CBool(dbAccess.ExecuteRequeteSelectUnique("SELECT 1 FROM TIERS INNER JOIN TIERSTYPETIERS ON TIERS.IDTIERS = TIERSTYPETIERS.IDTIERS INNER JOIN TYPETIERS ON TIERSTYPETIERS.IDTYPETIERS = TYPETIERS.IDTYPETIERS WHERE TYPETIERS.LIBELLE = 'S' AND TIERS.IDTIERS = " & IDTiers)) Then
            ' A TIERS row that also has the 'S' type link adds this message key and so cannot be
            ' deleted.
            ARelations.Add("Error_CustomerIsAnOutlet")
        End If

        ' Any single entry aborts the delete before a row is touched.
        If ARelations.Count > 0 Then
            Return ARelations
        End If

        StringBuilder = New Text.StringBuilder
        ' INFOSCLIENT and the 'C'-type category links are removed in both branches below.
        StringBuilder.Append("DELETE FROM INFOSCLIENT WHERE INFOSCLIENT.IDTIERS = ").Append(IDTiers)
        dbAccess.ExecuteRequeteAction(StringBuilder.ToString())
        dbAccess.ExecuteRequeteAction("DELETE FROM CATTIERS WHERE IDTIERS = " & CStr(IDTiers) & " AND IDCATEGORIE IN (SELECT IDCATEGORIE FROM CATEGORIE INNER JOIN TYPETIERS ON CATEGORIE.IDTYPETIERS = TYPETIERS.IDTYPETIERS WHERE TYPETIERS.LIBELLE = 'C')")

        'Si c'était le seul type du tiers supprimé, on supprime le tiers
        If CBool(dbAccess.ExecuteRequeteSelectUnique("SELECT COUNT(IDTIERS) FROM TIERSTYPETIERS WHERE IDTIERS = " & IDTiers) = 1) Then
            ' A count of 1 means the 'C' link is the row's only type, so the whole TIERS row goes
            ' with its dependents. The order is: relations, accounts, coordinates, contacts, the
            ' TIERS row, then the type link.
            dbAccess.ExecuteRequeteAction("DELETE FROM RELATIONTIERS WHERE IDTIERS1 = " & IDTiers)
            ' COMPTE rows are found through COMPTETRANS, so this must run before COMPTETRANS is
            ' emptied on the next line, or the subquery would match nothing.
            dbAccess.ExecuteRequeteAction("DELETE FROM COMPTE WHERE IDCOMPTE IN (SELECT IDCOMPTE FROM COMPTETRANS WHERE COMPTETRANS.IDTIERS = " & IDTiers & ")")
            dbAccess.ExecuteRequeteAction("DELETE FROM COMPTETRANS WHERE COMPTETRANS.IDTIERS = " & IDTiers)
            dbAccess.ExecuteRequeteAction("DELETE FROM COORD WHERE COORD.IDTIERS = " & IDTiers)
            dbAccess.ExecuteRequeteAction("DELETE FROM CONTACT WHERE CONTACT.IDTIERS = " & IDTiers)
            StringBuilder = New Text.StringBuilder
            StringBuilder.Append("DELETE FROM TIERS WHERE TIERS.IDTIERS = ").Append(IDTiers)
            dbAccess.ExecuteRequeteAction(StringBuilder.ToString())
            StringBuilder = New Text.StringBuilder
            StringBuilder.Append("DELETE FROM TIERSTYPETIERS WHERE IDTIERS = ").Append(IDTiers)
            dbAccess.ExecuteRequeteAction(StringBuilder.ToString())
        Else
            ' The row still has other types, so only its 'C' link is dropped and the data shared
            ' with those types is kept.
            IDTypeTiers = CInt(dbAccess.ExecuteRequeteSelectUnique("SELECT IDTYPETIERS FROM TYPETIERS WHERE LIBELLE= 'C'"))
            dbAccess.ExecuteRequeteAction("DELETE FROM TIERSTYPETIERS WHERE IDTIERS = " & CStr(IDTiers) & " AND IDTYPETIERS = " & CStr(IDTypeTiers))
        End If
    End Function
#End Region

#Region "Modif"
    ''' <summary>
    ''' Updates an existing record. It repeats the duplicate check, updates TIERS through
    ''' modifyInfosTiers, then rewrites the INFOSCLIENT row for IDTiers along with coordinates,
    ''' contacts, transitaires, categories and the packing list. It adds no type link and no
    ''' exclusivity rows.
    ''' </summary>
    Public Sub modify(ByVal IDUser As Integer)
        Dim i As Integer
        Dim FactDefaut As Integer
        Dim j As Integer
        Dim LivDefaut As Integer
        Dim l As Integer

        If DejaPresent() Then
            Throw (New DuplicateNameException)
        End If

        modifyInfosTiers(IDUser)

        StringBuilder = New Text.StringBuilder
        ' Each SET clause ends with ", ", so the last clause before WHERE, DATE, is the one
        ' written without a comma.
        StringBuilder.Append("UPDATE INFOSCLIENT SET SITEWEB = """).Append(Replace(SiteWeb, """", """""")).Append(""", ")
        StringBuilder.Append("IDCOMMERCIAL = ").Append(IDCommercial).Append(", ")
        StringBuilder.Append("IDCREDIBILITE = ").Append(IDCredibilite).Append(", ")
        StringBuilder.Append("REMISE = ").Append(Remise.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        StringBuilder.Append("NRTVA = """).Append(Replace(NrTVA, """", """""")).Append(""", ")
        StringBuilder.Append("FRAISPORT = ").Append(Convert.ToSingle(FraisPort)).Append(", ")
        StringBuilder.Append("TERMES = ").Append(Convert.ToSingle(TermesEtConditions)).Append(", ")
        StringBuilder.Append("ASSURANCE = ").Append(Convert.ToSingle(AssuranceTransport)).Append(", ")
        StringBuilder.Append("EXCHANGERATEDATEOPTION = ").Append(m_ExchangeRateDateOption).Append(", ")
        ' Same scaling as in save: 0 or more is divided by 100, a negative value is kept as is.
        If m_safetyCaf >= 0 Then
            StringBuilder.Append("SAFETYCAF = ").Append(CConvert.ValueToDbString(m_safetyCaf / 100, -1)).Append(", ")
        Else
            StringBuilder.Append("SAFETYCAF = ").Append(CConvert.ValueToDbString(m_safetyCaf, -1)).Append(", ")
        End If

        ' Same "0 or less means null" rule as in save, keeping idincoterm and idjours consistent
        ' with the -1 that getGeneralInfos loads.
        If idIncoterm <= 0 Then
            StringBuilder.Append("idincoterm = null ,")
        Else
            StringBuilder.Append("idincoterm = " & idIncoterm & " ,")
        End If
        If idJours <= 0 Then
            StringBuilder.Append("idjours = null ,")
        Else
            StringBuilder.Append("idjours = " & idJours & " ,")
        End If

        StringBuilder.Append("locked = " & Convert.ToSingle(isLocked) & ", ")


        StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
        ' The trailing space separates the DATE literal from the WHERE clause appended next.
        StringBuilder.Append("DATE = """).Append(DateTime.Now).Append(""" ")
        StringBuilder.Append("WHERE INFOSCLIENT.IDTIERS = ").Append(IDTiers)
        DbAccess.ExecuteRequeteAction(StringBuilder.ToString())

        'Sauvergarde des coord de livraison
        If Not CoordLiv Is Nothing Then
            'On considère la derniere coord comme défaut
            LivDefaut = -1
            ' The last entry with Defaut set wins. For Defaut flags [True, False, True], LivDefaut
            ' ends as 2.
            For i = 0 To CoordLiv.GetUpperBound(0)
                EnregistreCoordonnees(CoordLiv(i), IDUser)
                If CoordLiv(i).Defaut Then
                    LivDefaut = i
                End If
            Next
            If LivDefaut <> -1 Then
                ' DeclareCoordDefaut receives the chosen coordinate's own ID and Type.
                DeclareCoordDefaut(IDTiers, CoordLiv(LivDefaut).IDCoord, CoordLiv(LivDefaut).Type, IDUser)
            End If
        End If

        'Sauvergarde des coord de facturation 
        If Not CoordFact Is Nothing Then
            'On considère la derniere coord comme défaut
            FactDefaut = -1
            ' Billing coordinates follow the same rule as delivery ones: every entry is saved, and
            ' the last one with Defaut set is declared default.
            For j = 0 To CoordFact.GetUpperBound(0)
                EnregistreCoordonnees(CoordFact(j), IDUser)
                If CoordFact(j).Defaut Then
                    FactDefaut = j
                End If
            Next
            If FactDefaut <> -1 Then
                DeclareCoordDefaut(IDTiers, CoordFact(FactDefaut).IDCoord, CoordFact(FactDefaut).Type, IDUser)
            End If
        End If

        'Sauvergarde des coodonnées principales
        If Not CoordPrinc Is Nothing Then
            EnregistreCoordonnees(CoordPrinc, IDUser)
        End If

        'Sauvergarde des contacts
        EnregistreContacts(IDUser)

        'Sauvergarde des transitaires
        EnregistreTransitaires(IDUser)

        'Enregistrement des catégories
        DbAccess.ExecuteRequeteAction("DELETE FROM CATTIERS WHERE IDCATEGORIE IN (SELECT CATTIERS.IDCATEGORIE FROM CATTIERS INNER JOIN CATEGORIE ON CATTIERS.IDCATEGORIE = CATEGORIE.IDCATEGORIE INNER JOIN TYPETIERS ON TYPETIERS.IDTYPETIERS = CATEGORIE.IDTYPETIERS WHERE TYPETIERS.LIBELLE = 'C') AND CATTIERS.IDTIERS = " & CStr(IDTiers))
        ' Same replace-all handling of 'C'-type categories as in save.
        If Not Categories Is Nothing Then
            For l = 0 To Categories.GetUpperBound(0)
                DbAccess.ExecuteRequeteAction("INSERT INTO CATTIERS(IDCATEGORIE, IDTIERS, [USER], DATE) VALUES(" _
                & CStr(Categories(l)) _
                & ", " _
                & CStr(IDTiers) _
                & ", " _
                & CStr(IDUser) _
                & ", """ _
                & CStr(System.DateTime.Now) _
                & """)")
            Next
        End If

        ' The packing-list changes are saved last, after the INFOSCLIENT update.
        savePKG(IDUser)

    End Sub
#End Region

    ''' <summary>
    ''' Loads one record by IDTiers into the public fields, then loads CoordPrinc and Categories.
    ''' When the query returns no row, the fields keep whatever values they held before.
    ''' </summary>
    Public Sub getGeneralInfos()
        Dim Coord() As CCoordonnees
        Dim DS As New DataSet

        StringBuilder = New Text.StringBuilder
        StringBuilder.Append("SELECT TIERS.CODE, TIERS.NOM, TIERS.IDMODEPAIEMENT, TIERS.IDDELAISPAIEMENT, TIERS.IDDEVISE, TIERS.IDTVA, TIERS.COMMENTAIRE, TIERS.EXCLUDE_PROCESSINGTIME_STAT, UTILISATEUR.PRENOM + ' ' + UTILISATEUR.NOM AS COMMERCIAL, INFOSCLIENT.IDCOMMERCIAL, INFOSCLIENT.IDCREDIBILITE, INFOSCLIENT.REMISE, INFOSCLIENT.NRTVA, INFOSCLIENT.FRAISPORT, INFOSCLIENT.TERMES, INFOSCLIENT.ASSURANCE, INFOSCLIENT.SITEWEB, INFOSCLIENT.EXCHANGERATEDATEOPTION, INFOSCLIENT.SAFETYCAF, infosclient.idincoterm, infosclient.locked, infosclient.idjours FROM INFOSCLIENT LEFT JOIN TIERS ON INFOSCLIENT.IDTIERS = TIERS.IDTIERS LEFT JOIN UTILISATEUR ON INFOSCLIENT.IDCOMMERCIAL = UTILISATEUR.IDUTILISATEUR WHERE TIERS.IDTIERS = ").Append(IDTiers)
        DS = DbAccess.ExecuteRequeteSelect(StringBuilder.ToString())

        ' Only the first row is read; the query filters on a single IDTiers.
        If DS.Tables(0).Rows.Count > 0 Then
            Code = CStr(ConvertDBNull(DS.Tables(0).Rows(0).Item("CODE"), ""))
            Nom = CStr(ConvertDBNull(DS.Tables(0).Rows(0).Item("NOM"), ""))
            IDCommercial = CInt(ConvertDBNull(DS.Tables(0).Rows(0).Item("IDCOMMERCIAL"), 0))
            Commercial = CStr(ConvertDBNull(DS.Tables(0).Rows(0).Item("COMMERCIAL"), ""))
            IDModePaiement = CInt(ConvertDBNull(DS.Tables(0).Rows(0).Item("IDMODEPAIEMENT"), 0))
            IDDelaisPaiement = CInt(ConvertDBNull(DS.Tables(0).Rows(0).Item("IDDELAISPAIEMENT"), 0))
            IDCredibilite = CInt(ConvertDBNull(DS.Tables(0).Rows(0).Item("IDCREDIBILITE"), 0))
            IDDevise = CInt(ConvertDBNull(DS.Tables(0).Rows(0).Item("IDDEVISE"), 0))
            IDTVA = CInt(ConvertDBNull(DS.Tables(0).Rows(0).Item("IDTVA"), 0))
            Remise = CDec(ConvertDBNull(DS.Tables(0).Rows(0).Item("REMISE"), 0))
            NrTVA = CStr(ConvertDBNull(DS.Tables(0).Rows(0).Item("NRTVA"), ""))
            FraisPort = CBool(ConvertDBNull(DS.Tables(0).Rows(0).Item("FRAISPORT"), False))
            TermesEtConditions = CBool(ConvertDBNull(DS.Tables(0).Rows(0).Item("TERMES"), False))
            AssuranceTransport = CBool(ConvertDBNull(DS.Tables(0).Rows(0).Item("ASSURANCE"), False))
            SiteWeb = CStr(ConvertDBNull(DS.Tables(0).Rows(0).Item("SITEWEB"), ""))
            Commentaire = CStr(ConvertDBNull(DS.Tables(0).Rows(0).Item("COMMENTAIRE"), ""))
            m_ExchangeRateDateOption = CInt(ConvertDBNull(DS.Tables(0).Rows(0).Item("EXCHANGERATEDATEOPTION"), 0))
            ' Null becomes -0.01 and then -1 after the × 100. A stored 0.05 becomes 5.
            m_safetyCaf = CDec(ConvertDBNull(DS.Tables(0).Rows(0).Item("SAFETYCAF"), -0.01))
            m_safetyCaf *= 100

            ExcludeFromStat = CBool(ConvertDBNull(DS.Tables(0).Rows(0).Item("EXCLUDE_PROCESSINGTIME_STAT"), False))
            ' The -1 defaults match the save rule that treats 0 or less as "none".
            idIncoterm = CInt(ConvertDBNull(DS.Tables(0).Rows(0).Item("idincoterm"), -1))
            idJours = CInt(ConvertDBNull(DS.Tables(0).Rows(0).Item("idjours"), -1))
            isLocked = CBool(ConvertDBNull(DS.Tables(0).Rows(0).Item("locked"), False))
        End If
        DS = Nothing

        'Coordonnées principales
        ReDim Coord(0)
        ' getInfosCoord("P") is called twice, once to test for Nothing and once to take element 0.
        ' When it returns Nothing, CoordPrinc keeps its previous value.
        Coord = getInfosCoord("P")
        If Not Coord Is Nothing Then
            CoordPrinc = getInfosCoord("P")(0)
        End If
        Coord = Nothing

        'Catégories
        getInfosCat()
    End Sub

    ''' <summary>
    ''' Rebuilds Transitaires from the rows that CForwardAgent.getListeByThird returns for IDTiers.
    ''' Consecutive rows with the same IDTIERS are merged into one entry carrying several accounts.
    ''' When no rows come back, Transitaires keeps its previous contents.
    ''' </summary>
    Public Sub getInfosTrans(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False)
        Dim DS As DataSet
        Dim AgentTrans As CForwardAgent

        AgentTrans = New CForwardAgent

        AgentTrans.setAccesBD(dbAccess)

        DS = AgentTrans.getListeByThird(IDTiers, Spread, Filtre, IDUser, DisplayAll)

        If DS.Tables(0).Rows.Count > 0 Then
            Dim i As Integer = 0
            Dim j As Integer
            Dim NbComptes As Integer
            For j = 0 To DS.Tables(0).Rows.Count - 1
                ' Grows the array by one element per transitaire while keeping the elements
                ' already filled.
                ReDim Preserve Transitaires(i)

                Transitaires(i).IDTiers = CInt(ConvertDBNull(DS.Tables(0).Rows(j).Item("IDTIERS"), 0))

                ' Each column is read only when the returned table has it, so a narrower result
                ' leaves those members unset.
                If DS.Tables(0).Columns.Contains("NOM") Then
                    Transitaires(i).Nom = CStr(ConvertDBNull(DS.Tables(0).Rows(j).Item("NOM"), ""))
                End If
                If DS.Tables(0).Columns.Contains("TEL") Then
                    Transitaires(i).Tel = CStr(ConvertDBNull(DS.Tables(0).Rows(j).Item("TEL"), ""))
                End If
                If DS.Tables(0).Columns.Contains("FAX") Then
                    Transitaires(i).Fax = CStr(ConvertDBNull(DS.Tables(0).Rows(j).Item("FAX"), ""))
                End If
                If DS.Tables(0).Columns.Contains("MAIL") Then
                    Transitaires(i).Mail = CStr(ConvertDBNull(DS.Tables(0).Rows(j).Item("MAIL"), ""))
                End If
                If DS.Tables(0).Columns.Contains("VILLE") Then
                    Transitaires(i).Ville = CStr(ConvertDBNull(DS.Tables(0).Rows(j).Item("VILLE"), ""))
                End If
                If DS.Tables(0).Columns.Contains("DEFAUT") Then
                    Transitaires(i).Defaut = CBool(ConvertDBNull(DS.Tables(0).Rows(j).Item("DEFAUT"), False))
                End If

                ' Starts at -1 so the first ReDim creates index 0.
                NbComptes = -1

                If DS.Tables(0).Columns.Contains("IDCOMPTE") AndAlso ConvertDBNull(DS.Tables(0).Rows(j).Item("IDCOMPTE"), 0) <> 0 Then
                    ' Consumes every adjacent row of the same transitaire by advancing j; the
                    ' For's Next then moves past the last row consumed. Example: IDTIERS [7, 7, 9]
                    ' gives transitaire 7 two accounts from rows 0 and 1, then j becomes 2 for
                    ' transitaire 9. This depends on each transitaire's rows arriving next to each
                    ' other.
                    Do While Transitaires(i).IDTiers = ConvertDBNull(DS.Tables(0).Rows(j).Item("IDTIERS"), 0)
                        'Le transitaire a des comptes
                        NbComptes += 1
                        ReDim Preserve Transitaires(i).Comptes(NbComptes)

                        Transitaires(i).Comptes(NbComptes).IDCompte = CInt(ConvertDBNull(DS.Tables(0).Rows(j).Item("IDCOMPTE"), 0))
                        Transitaires(i).Comptes(NbComptes).Libelle = CStr(ConvertDBNull(DS.Tables(0).Rows(j).Item("COMPTE"), ""))

                        ' The j check prevents reading Rows(j + 1) beyond the last row.
                        If j <> DS.Tables(0).Rows.Count - 1 AndAlso Transitaires(i).IDTiers = ConvertDBNull(DS.Tables(0).Rows(j + 1).Item("IDTIERS"), 0) Then
                            j += 1
                        Else
                            'Il faut passer au prochain transitaire car 1 client n'a pas 2 fois le même transitaire
                            Exit Do
                        End If
                    Loop
                End If
                ' i counts transitaires and j counts rows, so i can trail j when rows are merged.
                i += 1
            Next
        End If

        DS = Nothing

        AgentTrans = Nothing
    End Sub

    ''' <summary>
    ''' Loads only 'C'-type category links. When there are none, Categories is not cleared and keeps
    ''' any earlier value.
    ''' </summary>
    Public Sub getInfosCat()
        Dim DS As DataSet
        Dim i As Integer

        DS = DbAccess.ExecuteRequeteSelect("SELECT CATTIERS.IDCATEGORIE FROM CATTIERS INNER JOIN CATEGORIE ON CATTIERS.IDCATEGORIE = CATEGORIE.IDCATEGORIE INNER JOIN TYPETIERS ON CATEGORIE.IDTYPETIERS = TYPETIERS.IDTYPETIERS WHERE TYPETIERS.LIBELLE = 'C' AND CATTIERS.IDTIERS = " & IDTiers)
        If DS.Tables(0).Rows.Count <> 0 Then
            ReDim Categories(DS.Tables(0).Rows.Count - 1)

            For i = 0 To DS.Tables(0).Rows.Count - 1
                Categories(i) = CInt(DS.Tables(0).Rows(i).Item("IDCATEGORIE"))
            Next
        End If
    End Sub
    ''' <summary>
    ''' This and the three methods below differ only in the table (DEVISCLIENT or CMDCLIENT) and the
    ''' TYPECMD label ('ACH' or 'REP'). Each is filtered on IDCLIENT = IDTiers.
    ''' </summary>
    Public Function GetInfosQuotation(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False) As DataSet
        Tool.setAccesBD(dbAccess)

        Return dbAccess.ExecuteRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "DEVISCLIENT.IDDEVISCLIENT, DEVISCLIENT.IDSTATUT", "FROM DEVISCLIENT LEFT JOIN DEVISE ON DEVISCLIENT.IDDEVISE = DEVISE.IDDEVISE LEFT JOIN STATUT ON DEVISCLIENT.IDSTATUT = STATUT.IDSTATUT LEFT JOIN CRITICITE ON DEVISCLIENT.IDCRITICITE = CRITICITE.IDCRITICITE INNER JOIN TYPECMD ON DEVISCLIENT.IDTYPE = TYPECMD.IDTYPECMD", Filtre, "WHERE TYPECMD.LIBELLE = 'ACH' AND IDCLIENT = " & IDTiers, True, DisplayAll, "", "", "", ""))
    End Function
    Public Function GetInfosRequisition(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False) As DataSet
        Tool.setAccesBD(dbAccess)

        Return dbAccess.ExecuteRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "CMDCLIENT.IDCMDCLIENT, CMDCLIENT.IDSTATUT", "FROM CMDCLIENT LEFT JOIN DEVISE ON CMDCLIENT.IDDEVISE = DEVISE.IDDEVISE LEFT JOIN STATUT ON CMDCLIENT.IDSTATUT = STATUT.IDSTATUT LEFT JOIN CRITICITE ON CMDCLIENT.IDCRITICITE = CRITICITE.IDCRITICITE INNER JOIN TYPECMD ON CMDCLIENT.IDTYPE = TYPECMD.IDTYPECMD", Filtre, "WHERE TYPECMD.LIBELLE = 'ACH' AND IDCLIENT = " & IDTiers, True, DisplayAll, "", "", "", ""))
    End Function
    Public Function GetInfosRepairQuotation(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False) As DataSet
        Tool.setAccesBD(dbAccess)

        Return dbAccess.ExecuteRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "DEVISCLIENT.IDDEVISCLIENT, DEVISCLIENT.IDSTATUT", "FROM DEVISCLIENT LEFT JOIN DEVISE ON DEVISCLIENT.IDDEVISE = DEVISE.IDDEVISE LEFT JOIN STATUT ON DEVISCLIENT.IDSTATUT = STATUT.IDSTATUT LEFT JOIN CRITICITE ON DEVISCLIENT.IDCRITICITE = CRITICITE.IDCRITICITE INNER JOIN TYPECMD ON DEVISCLIENT.IDTYPE = TYPECMD.IDTYPECMD", Filtre, "WHERE TYPECMD.LIBELLE = 'REP' AND IDCLIENT = " & IDTiers, True, DisplayAll, "", "", "", ""))
    End Function
    Public Function GetInfosRepairRequisition(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False) As DataSet
        Tool.setAccesBD(dbAccess)

        Return dbAccess.ExecuteRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "CMDCLIENT.IDCMDCLIENT, CMDCLIENT.IDSTATUT", "FROM CMDCLIENT LEFT JOIN DEVISE ON CMDCLIENT.IDDEVISE = DEVISE.IDDEVISE LEFT JOIN STATUT ON CMDCLIENT.IDSTATUT = STATUT.IDSTATUT LEFT JOIN CRITICITE ON CMDCLIENT.IDCRITICITE = CRITICITE.IDCRITICITE INNER JOIN TYPECMD ON CMDCLIENT.IDTYPE = TYPECMD.IDTYPECMD", Filtre, "WHERE TYPECMD.LIBELLE = 'REP' AND IDCLIENT = " & IDTiers, True, DisplayAll, "", "", "", ""))
    End Function

    ''' <summary>
    ''' The INNER JOIN yields no row without an INFOSCLIENT row. CREDIBILITE.LIBELLE is null unless
    ''' the linked row has PREVENTION = 1.
    ''' </summary>
    Public Function getInfosDivers() As DataSet
        Return dbAccess.ExecuteRequeteSelect("SELECT CREDIBILITE.LIBELLE, DEVISE.IDDEVISE, TIERS.IDDELAISPAIEMENT, TIERS.IDMODEPAIEMENT, TIERS.IDTVA,INFOSCLIENT.NRTVA, INFOSCLIENT.EXCHANGERATEDATEOPTION, infosclient.idincoterm FROM TIERS INNER JOIN INFOSCLIENT ON INFOSCLIENT.IDTIERS = TIERS.IDTIERS LEFT OUTER JOIN CREDIBILITE ON CREDIBILITE.IDCREDIBILITE = INFOSCLIENT.IDCREDIBILITE AND CREDIBILITE.PREVENTION = 1 LEFT OUTER JOIN DEVISE ON TIERS.IDDEVISE = DEVISE.IDDEVISE WHERE TIERS.IDTIERS = " & CStr(IDTiers))
    End Function
    ''' <summary>
    ''' Only FACTURE rows with idTYPEfacture = 1 are listed, and the INNER JOIN on TVA leaves out
    ''' rows whose IDTVA matches no TVA row.
    ''' </summary>
    Public Function GetInfosFactures(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False) As DataSet
        Tool.setAccesBD(dbAccess)

        Return dbAccess.ExecuteRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "FACTURE.IDFACTURE, FACTURE.IDSTATUT", "FROM FACTURE LEFT JOIN DEVISE ON FACTURE.IDDEVISE = DEVISE.IDDEVISE LEFT JOIN STATUT ON FACTURE.IDSTATUT = STATUT.IDSTATUT INNER JOIN TVA ON FACTURE.IDTVA = TVA.IDTVA", Filtre, "WHERE FACTURE.IDTIERS = " & CStr(IDTiers) & " AND FACTURE.idTYPEfacture = 1", True, DisplayAll, "", "", "", ""))
    End Function

    ''' <summary>
    ''' Adds the 'F' type to the same TIERS row: a TIERSTYPETIERS link and an INFOSFOUR row with
    ''' only SITEWEB copied. Code, Nom and SiteWeb in memory are overwritten from the database
    ''' first. Rows(0) throws when IDTiers has no INFOSCLIENT row.
    ''' </summary>
    Public Sub DuplicateToVendor(ByVal IDUser As Integer)
        Dim DT As DataTable
        Dim IDInfosFour As Integer
        Dim IDTypeTiers As Integer

        DT = DbAccess.ExecuteRequeteSelect("SELECT CODE, NOM, SITEWEB FROM TIERS INNER JOIN INFOSCLIENT ON INFOSCLIENT.IDTIERS = TIERS.IDTIERS WHERE TIERS.IDTIERS = " & CStr(IDTiers)).Tables(0)
        Code = CStr(ConvertDBNull(DT.Rows(0).Item("CODE"), ""))
        Nom = CStr(ConvertDBNull(DT.Rows(0).Item("NOM"), ""))
        SiteWeb = CStr(ConvertDBNull(DT.Rows(0).Item("SITEWEB"), ""))

        StringBuilder = New Text.StringBuilder
        StringBuilder.Append("SELECT 1 FROM TIERS INNER JOIN TIERSTYPETIERS ON TIERSTYPETIERS.IDTIERS = TIERS.IDTIERS INNER JOIN TYPETIERS ON TYPETIERS.IDTYPETIERS = TIERSTYPETIERS.IDTYPETIERS WHERE TYPETIERS.LIBELLE = 'F' AND TIERS.CODE = """).Append(Replace(Code, """", """""")).Append("""")
        ' Any non-zero result means another 'F' row already uses this Code, and nothing is
        ' written.
        If CInt(DbAccess.ExecuteRequeteSelectUnique(StringBuilder.ToString())) Then
            Throw (New DuplicateNameException)
        End If


        'Récupération de l'ID du type tiers "Fournisseur"
        IDTypeTiers = DbAccess.ExecuteRequeteSelectUnique("SELECT IDTYPETIERS FROM TYPETIERS WHERE TYPETIERS.LIBELLE = 'F'")

        'Enregistrement du TiersTypeTiers
        DbAccess.ExecuteRequeteAction(CStr(("INSERT INTO TIERSTYPETIERS(IDTIERS, IDTYPETIERS, [USER], DATE) VALUES(" + CStr(IDTiers)) & ", " & CStr(IDTypeTiers) & ", " & CStr(IDUser) & ", """ & CStr(System.DateTime.Now) & """)"))

        'Sauvegarde des infosfour
        Tool.setAccesBD(DbAccess)
        ' The INFOSFOUR key comes from Tool.getFirstID, like the INFOSCLIENT key in save.
        IDInfosFour = Tool.getFirstID("INFOSFOUR", "IDINFOSFOUR")
        DbAccess.ExecuteRequeteAction(CStr(("INSERT INTO INFOSFOUR(IDINFOSFOUR, IDTIERS, SITEWEB, [USER], DATE) VALUES(" + CStr(IDInfosFour)) & ", " & CStr(IDTiers) & ", """ & Replace(SiteWeb, """", """""") & """, " & CStr(IDUser) & ", """ & CStr(System.DateTime.Now) & """)"))

    End Sub

#Region "Sauvegarde Transitaires"
    ''' <summary>
    ''' For each entry with an empty Nom, deletes its 'T' relation and its accounts. Otherwise, it
    ''' updates or inserts the relation, reapplies the default, then saves each account. A new
    ''' account gets its ID from Tool.getFirstID, and that ID is written back into the array
    ''' element. The local StringBuilder hides the field of the same name.
    ''' </summary>
    Private Sub EnregistreTransitaires(ByVal IDUser As Integer)
        Dim i As Integer
        Dim TransDefaut As Integer
        Dim StringBuilder As Text.StringBuilder
        Dim k As Integer
        Dim l As Integer

        If Not Transitaires Is Nothing Then
            TransDefaut = -1
            For i = 0 To Transitaires.GetUpperBound(0)
                ' VB string = treats Nothing as equal to "", so a Nom of Nothing also triggers
                ' deletion.
                If Transitaires(i).Nom = "" Then
                    'Supression des éléments
                    DbAccess.ExecuteRequeteAction("DELETE FROM RELATIONTIERS WHERE TYPE = 'T' AND IDTIERS1 = " & IDTiers & " AND IDTIERS2 = " & Transitaires(i).IDTiers)

                    ' COMPTE is cleared through COMPTETRANS before the COMPTETRANS rows are
                    ' removed on the next line, for the same reason as in del.
                    DbAccess.ExecuteRequeteAction("DELETE FROM COMPTE WHERE IDCOMPTE IN (SELECT IDCOMPTE FROM COMPTETRANS WHERE COMPTETRANS.IDTRANS = " & Transitaires(i).IDTiers & " AND COMPTETRANS.IDTIERS = " & IDTiers & ")")
                    DbAccess.ExecuteRequeteAction("DELETE FROM COMPTETRANS WHERE COMPTETRANS.IDTRANS = " & Transitaires(i).IDTiers & " AND COMPTETRANS.IDTIERS = " & IDTiers)
                Else
                    If Transitaires(i).Defaut Then
                        TransDefaut = i
                    End If

                    'Sauvergarde de la relation des transitaires
                    If CInt(DbAccess.ExecuteRequeteSelectUnique("SELECT 1 FROM RELATIONTIERS WHERE IDTIERS1 = " & CStr(IDTiers) & " AND IDTIERS2 = " & Transitaires(i).IDTiers)) Then
                        'Enregistrment de la relation du transitaire
                        StringBuilder = New Text.StringBuilder
                        ' The existence check matches on the two IDs alone, without TYPE.
                        StringBuilder.Append("UPDATE RELATIONTIERS SET DEFAUT = ").Append(Convert.ToSingle(Transitaires(i).Defaut)).Append(", ")
                        StringBuilder.Append(" [USER] = ").Append(IDUser).Append(", ")
                        StringBuilder.Append(" DATE = """).Append(DateTime.Now).Append("""")
                        StringBuilder.Append(" WHERE IDTIERS1 = ").Append(IDTiers)
                        StringBuilder.Append(" AND IDTIERS2 = ").Append(Transitaires(i).IDTiers)

                        DbAccess.ExecuteRequeteAction(StringBuilder.ToString())
                    Else
                        StringBuilder = New Text.StringBuilder
                        StringBuilder.Append("INSERT INTO RELATIONTIERS(IDTIERS1, IDTIERS2, TYPE, DEFAUT, [USER], DATE) VALUES(")
                        StringBuilder.Append(IDTiers).Append(", ")
                        StringBuilder.Append(Transitaires(i).IDTiers)
                        StringBuilder.Append(", 'T', ")
                        ' Convert.ToByte gives the same 1 or 0 as the Convert.ToSingle used
                        ' elsewhere.
                        StringBuilder.Append(Convert.ToByte(Transitaires(i).Defaut)).Append(", ")
                        StringBuilder.Append(IDUser).Append(", """)
                        StringBuilder.Append(DateTime.Now).Append(""")")
                        DbAccess.ExecuteRequeteAction(StringBuilder.ToString())
                    End If

                    ' Runs for each saved entry once a default has been seen, so it can run
                    ' several times. With Defaut set at indexes 1 and 3, the relation for index 3
                    ' is the default at the end. Entries being deleted never reach this call.
                    If TransDefaut <> -1 Then
                        DeclareTransitaireDefaut(IDTiers, Transitaires(TransDefaut).IDTiers, IDUser)
                    End If

                    If Not Transitaires(i).Comptes Is Nothing Then

                        Tool.setAccesBD(dbAccess)

                        For k = 0 To Transitaires(i).Comptes.GetUpperBound(0)
                            ' An empty or Nothing Libelle deletes that account and its COMPTETRANS
                            ' link.
                            If Transitaires(i).Comptes(k).Libelle = "" Then
                                'Suppression des éléments
                                DbAccess.ExecuteRequeteAction("DELETE FROM COMPTE WHERE IDCOMPTE = " & Transitaires(i).Comptes(k).IDCompte)
                                DbAccess.ExecuteRequeteAction("DELETE FROM COMPTETRANS WHERE IDCOMPTE = " & Transitaires(i).Comptes(k).IDCompte)
                            Else
                                'Enregistrement des éléments
                                l = CInt(DbAccess.ExecuteRequeteSelectUnique("SELECT 1 FROM COMPTE WHERE IDCOMPTE = " & CStr(Transitaires(i).Comptes(k).IDCompte)))
                                ' A non-zero l means the COMPTE row exists, so only its label is
                                ' updated.
                                If l Then
                                    'C'est une modif
                                    DbAccess.ExecuteRequeteAction("UPDATE COMPTE SET LIBELLE = """ & Replace(Transitaires(i).Comptes(k).Libelle, """", """""") & """, [USER] = " & CStr(IDUser) & ", DATE = """ & CStr(DateTime.Now) & """ WHERE IDCOMPTE = " & CStr(Transitaires(i).Comptes(k).IDCompte))
                                Else
                                    'C'est l'ajout d'un compte pour un client qui en avait pas
                                    Transitaires(i).Comptes(k).IDCompte = Tool.getFirstID("COMPTE", "IDCOMPTE")
                                    ' The COMPTE row is inserted before the COMPTETRANS link that
                                    ' points to it.
                                    DbAccess.ExecuteRequeteAction("INSERT INTO COMPTE(IDCOMPTE, LIBELLE, [USER], DATE) VALUES(" & Transitaires(i).Comptes(k).IDCompte & ", """ & Replace(Transitaires(i).Comptes(k).Libelle, """", """""") & """, " & CStr(IDUser) & ", """ & CStr(DateTime.Now) & """)")

                                    DbAccess.ExecuteRequeteAction("INSERT INTO COMPTETRANS(IDTIERS, IDTRANS, IDCOMPTE) VALUES(" & IDTiers & ", " & Transitaires(i).IDTiers & ", " & Transitaires(i).Comptes(k).IDCompte & ")")
                                End If
                            End If
                        Next
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' First clears DEFAUT on every 'T' relation of IDTiers, then sets it on the single pair given,
    ''' leaving one default. The IDTiers parameter hides the member of the same name.
    ''' </summary>
    Private Sub DeclareTransitaireDefaut(ByVal IDTiers As Integer, ByVal IDTransitaire As Integer, ByVal IDUser As Integer)
        'On enlève le défaut
        DbAccess.ExecuteRequeteAction("UPDATE RELATIONTIERS SET DEFAUT = 0, [USER] = " _
        & CStr(IDUser) _
        & ", DATE = """ _
        & CStr(System.DateTime.Now) _
        & """ WHERE RELATIONTIERS.TYPE = 'T' AND RELATIONTIERS.IDTIERS1 = " _
        & CStr(IDTiers))

        DbAccess.ExecuteRequeteAction("UPDATE RELATIONTIERS SET DEFAUT = 1, [USER] = " _
        & CStr(IDUser) _
        & ", DATE = """ _
        & CStr(System.DateTime.Now) _
        & """ WHERE RELATIONTIERS.IDTIERS1 = " _
        & CStr(IDTiers) & " AND RELATIONTIERS.IDTIERS2 = " & IDTransitaire)
    End Sub
#End Region

    ''' <summary>
    ''' Sets the connection that every query method in this class uses. The CTools helper receives
    ''' it through Tool.setAccesBD at the start of each method that uses it.
    ''' </summary>
    Public Sub setAccesBD(ByVal dbAccess As CDBAccess)
        Me.dbAccess = dbAccess
    End Sub

#End Region

#Region "Méthodes privées"
    '! -------------------------------------------------------------------------------
    '! Procedure	:	DejaPresent
    '! Description	:	Cette fonction renvoit True si un tiers est déjà présent ayant
    '!                  le même que celui sauvegardé ou modifié
    '!                  La vérif se fait en amont lors de la création du client via le
    '!                  tiers dans le cas où le tiers à déjà un autre type associé
    '! Créé le	    :	26.09.2001
    '! Modifications	:	26.11.2001
    '! -------------------------------------------------------------------------------
    Private Function DejaPresent() As Boolean
        ' Excludes the row's own IDTiers, so modify does not report the record as a duplicate of
        ' itself.
        Dim Id As Integer

        StringBuilder = New Text.StringBuilder
        StringBuilder.Append("SELECT 1 FROM TIERS INNER JOIN TIERSTYPETIERS ON TIERSTYPETIERS.IDTIERS = TIERS.IDTIERS INNER JOIN TYPETIERS ON TYPETIERS.IDTYPETIERS = TIERSTYPETIERS.IDTYPETIERS WHERE TYPETIERS.LIBELLE = 'C' AND TIERS.CODE = """).Append(Replace(Code, """", """""")).Append(""" AND TIERS.IDTIERS <> ").Append(IDTiers)
        Id = CInt(dbAccess.ExecuteRequeteSelectUnique(StringBuilder.ToString()))
        ' A non-zero Id converts to True, meaning another 'C'-type row uses this Code.
        If Id Then
            Return True
        Else
            Return False
        End If
    End Function


    ' ********************************************************************************
    ' Description   : Cette méthode remplace l'ancienne procédure InsererCol
    '                 elle est conçue pour enregistrer les infos clients issus
    '                 de la réintégration
    ' Créé le       : 09.12.2004
    ' Modifications : 09.12.2004
    ' ********************************************************************************
    Public Sub saveReintegration(ByVal IDUser As Integer)
        ' Inserts only a subset of what save writes: 14 INFOSCLIENT columns, without IDINCOTERM,
        ' IDJOURS or locked, so those columns get whatever the table supplies. Only the main
        ' coordinates and contacts follow, with no delivery or billing coordinates, transitaires,
        ' categories, packing list or exclusivity.
        Dim IDInfosClient As Integer
        Dim IDTypeTiers As Integer

        If DejaPresent() Then
            Throw (New DuplicateNameException)
        End If

        IDTiers = saveInfosTiers(IDUser)
        Tool.setAccesBD(dbAccess)
        IDInfosClient = Tool.getFirstID("INFOSCLIENT", "IDINFOSCLIENT")

        'Enregistrement des infos clients (crédibilité, commercial, ...)
        StringBuilder = New Text.StringBuilder
        StringBuilder.Append("INSERT INTO INFOSCLIENT(IDINFOSCLIENT, IDTIERS, IDCOMMERCIAL, IDCREDIBILITE, REMISE, NRTVA, FRAISPORT, TERMES, ASSURANCE, SITEWEB, EXCHANGERATEDATEOPTION, SAFETYCAF, [USER], DATE) VALUES(")
        StringBuilder.Append(IDInfosClient).Append(", ")
        StringBuilder.Append(IDTiers).Append(", ")
        StringBuilder.Append(IDCommercial).Append(", ")
        StringBuilder.Append(IDCredibilite).Append(", ")
        StringBuilder.Append(Remise.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", """)
        StringBuilder.Append(Replace(NrTVA, """", """""")).Append(""", ")
        StringBuilder.Append(Convert.ToSingle(FraisPort)).Append(", ")
        StringBuilder.Append(Convert.ToSingle(TermesEtConditions)).Append(", ")
        StringBuilder.Append(Convert.ToSingle(AssuranceTransport)).Append(", """)
        StringBuilder.Append(Replace(SiteWeb, """", """""")).Append(""",")
        StringBuilder.Append(m_ExchangeRateDateOption).Append(", ")

        If m_safetyCaf >= 0 Then
            StringBuilder.Append(CConvert.ValueToDbString(m_safetyCaf / 100, -1)).Append(", ")
        Else
            StringBuilder.Append(CConvert.ValueToDbString(m_safetyCaf, -1)).Append(", ")
        End If

        StringBuilder.Append(IDUser).Append(", """)
        StringBuilder.Append(DateTime.Now).Append(""")")
        DbAccess.ExecuteRequeteAction(StringBuilder.ToString())

        'Récupération de l'ID du type tiers "Client"
        IDTypeTiers = CInt(dbAccess.ExecuteRequeteSelectUnique("SELECT IDTYPETIERS FROM TYPETIERS WHERE TYPETIERS.LIBELLE = ""C"""))

        'Enregistrement du TiersTypeTiers
        StringBuilder = New Text.StringBuilder
        StringBuilder.Append("INSERT INTO TIERSTYPETIERS(IDTIERS, IDTYPETIERS, [USER], DATE) VALUES(")
        StringBuilder.Append(IDTiers).Append(", ")
        StringBuilder.Append(IDTypeTiers).Append(", ")
        StringBuilder.Append(IDUser).Append(", """)
        StringBuilder.Append(DateTime.Now).Append(""")")
        DbAccess.ExecuteRequeteAction(StringBuilder.ToString())

        'Enregistrement des coordonnées principales
        If Not CoordPrinc Is Nothing Then
            EnregistreCoordonnees(CoordPrinc, IDUser)
        End If

        'Enregistrement des contacts
        EnregistreContacts(IDUser)

    End Sub
#End Region

    ''' <summary>
    ''' Holds one customer_webaccess row. getWebAccess fills it and setWebAccess writes it. Its
    ''' properties store values without any checks.
    ''' </summary>
    <Serializable()> _
    Public Class CWebAccess

#Region "Private variables"
        Private m_idTier As Integer
        Private m_login As String
        Private m_password As String
        Private m_activated As Boolean
#End Region

#Region "Public properties"
        Public Property IDTiers() As Integer
            Get
                Return m_idTier
            End Get
            Set(ByVal Value As Integer)
                m_idTier = Value
            End Set
        End Property

        Public Property Login() As String
            Get
                Return m_login
            End Get
            Set(ByVal Value As String)
                m_login = Value
            End Set
        End Property

        Public Property Password() As String
            Get
                Return m_password
            End Get
            Set(ByVal Value As String)
                m_password = Value
            End Set
        End Property

        ''' <summary>
        ''' setWebAccess writes this value as 1 or 0.
        ''' </summary>
        Public Property Activated() As Boolean
            Get
                Return m_activated
            End Get
            Set(ByVal Value As Boolean)
                m_activated = Value
            End Set
        End Property
#End Region

    End Class


End Class
End Namespace
