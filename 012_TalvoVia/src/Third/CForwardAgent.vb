Imports DRADEREX_DBTools
Imports PeldeRex

Namespace Third
<Serializable()> _
Public Class CForwardAgent
    Inherits CThird

    ''' <summary>
    ''' Written to INFOSTRANS.IDCREDIBILITE by save and modify, and read back by getGeneralInfos,
    ''' which turns a null column into 0.
    ''' </summary>
    Public IDCredibilite As Integer
    ''' <summary>
    ''' Any double quote in the value is doubled before it is placed inside a double-quoted SQL
    ''' literal, so a quote in the text does not end the literal.
    ''' </summary>
    Public SiteWeb As String
    ''' <summary>
    ''' getGeneralInfos fills this from the first "P" coordinate set. save and modify write it after
    ''' every entry of Coordonnees; when it is Nothing it is skipped.
    ''' </summary>
    Public CoordPrinc As CCoordonnees
    ''' <summary>
    ''' getPrivilegedInfos replaces this with a one-element array. save and modify write every
    ''' entry, and skip the array when it is Nothing.
    ''' </summary>
    Public Coordonnees() As CCoordonnees
    ''' <summary>
    ''' Shared by every method that builds SQL. Each one creates a new builder before appending, so
    ''' text from an earlier query never leaks into the next.
    ''' </summary>
    Private StringBuilder As Text.StringBuilder
    ''' <summary>
    ''' Helper for filtered queries and ids. Each method hands it the current dbAccess right before
    ''' use, so it follows any connection set later through setAccesBD.
    ''' </summary>
    Private Tool As New CTools

    ''' <summary>
    ''' Return type of getDefautInfo and getInfoCmd. When the query returns no row, the instance
    ''' comes back as created: IDTransitaire 0, an empty Coord and Comptes Nothing.
    ''' </summary>
    <Serializable()> _
    Public Class SForwardingAgent
        Public IDTransitaire As Integer
        Public Coord As New CCoordonnees()
        ''' <summary>
        ''' Left Nothing when the first result row carries no account. Otherwise it holds one entry
        ''' per account read.
        ''' </summary>
        Public Comptes() As Third.CThird.SCompte
        ''' <summary>
        ''' Not assigned by any method of this class.
        ''' </summary>
        Public IDCompte As Integer
    End Class

#Region "Gestion de liste"

    'Renvoie la liste de tous les transitaires
    Public Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Tool.setAccesBD(dbAccess)
        ' Only tiers with an INFOSTRANS row come back, because of the inner join.
        ' CreerRequeteFiltre builds the select list and filters from Spread, the user and Filtre,
        ' with no extra WHERE clause.
        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "TIERS.IDTIERS", "FROM INFOSTRANS INNER JOIN TIERS ON INFOSTRANS.IDTIERS = TIERS.IDTIERS", Filtre, "", True, DisplayAll, "", "", "", ""), -1)

    End Function

    ''' <summary>
    ''' Unfiltered list for pickers: IDTIERS plus a "CODE - NOM" label, sorted by code and then by
    ''' name.
    ''' </summary>
    Public Function getListe() As DataSet

        Tool.setAccesBD(dbAccess)
        Return dbAccess.executeRequeteSelect("SELECT TIERS.IDTIERS, TIERS.CODE + ' - ' + TIERS.NOM AS NOM FROM TIERS INNER JOIN INFOSTRANS" & _
                                             " ON TIERS.IDTIERS = INFOSTRANS.IDTIERS" & _
                                             " ORDER BY CODE, NOM", -1)

    End Function

    Public Function getListeNonAffectes(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Tool.setAccesBD(dbAccess)
        ' Leaves out tiers already linked to IDTiers in RELATIONTIERS as IDTIERS2 with TYPE 'T'.
        ' For example, if tiers 12 has 'T' relations to 5 and 7, calling with 12 lists every other
        ' forward agent but not 5 or 7.
        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "TIERS.IDTIERS", "FROM INFOSTRANS INNER JOIN TIERS ON INFOSTRANS.IDTIERS = TIERS.IDTIERS", Filtre, "WHERE TIERS.IDTIERS NOT IN (SELECT IDTIERS2 FROM RELATIONTIERS WHERE IDTIERS1 = " & IDTiers & " AND RELATIONTIERS.TYPE = 'T')", True, DisplayAll, "", "", "", ""), -1)

    End Function

    ''' <summary>
    ''' The reverse of getListeNonAffectes: it returns the tiers linked to IDTiers, together with
    ''' their coordinates and the accounts COMPTETRANS holds for that pair. DisplayAll defaults to
    ''' False.
    ''' </summary>
    Public Function getListeByThird(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False) As DataSet

        ' Modif le 20/01/09 : Sélection des infos de la coordonnées principale du transitaire, soit 'P'
        ' Associé au fournisseur

        Tool.setAccesBD(dbAccess)
        ' The outer joins keep an agent that has no coordinate or no account, which is why a null
        ' LIBELLE is accepted. An agent with several 'P' coordinates or several accounts yields
        ' several rows.
        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "TIERS.IDTIERS", "FROM TIERS INNER JOIN RELATIONTIERS ON RELATIONTIERS.IDTIERS2 = TIERS.IDTIERS AND RELATIONTIERS.TYPE = 'T' LEFT OUTER JOIN COORD ON COORD.IDTIERS = TIERS.IDTIERS LEFT OUTER JOIN TYPECOORD ON COORD.IDTYPE = TYPECOORD.IDTYPECOORD LEFT JOIN COMPTETRANS ON RELATIONTIERS.IDTIERS1 = COMPTETRANS.IDTIERS AND RELATIONTIERS.IDTIERS2 = COMPTETRANS.IDTRANS LEFT JOIN COMPTE ON COMPTETRANS.IDCOMPTE = COMPTE.IDCOMPTE", Filtre, "WHERE RELATIONTIERS.IDTIERS1 = " & IDTiers & " AND (TYPECOORD.LIBELLE = 'P' OR TYPECOORD.LIBELLE IS NULL)", True, DisplayAll, "", "", "", ""), -1)

    End Function

    ''' <summary>
    ''' Reads the tiers held in this instance's IDTiers, not a parameter. It passes no filter and
    ''' DisplayAll True.
    ''' </summary>
    Public Sub getPrivilegedInfos(ByVal Spread As String, ByVal IDUser As Integer)

        Dim Transit As DataSet

        Tool.setAccesBD(dbAccess)
        ' Which columns exist depends on the Spread layout given to CreerRequeteFiltre. That is
        ' why each column is checked with Columns.Contains before it is read.
        Transit = dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "", "FROM TIERS LEFT OUTER JOIN COORD ON COORD.IDTIERS = TIERS.IDTIERS LEFT OUTER JOIN TYPECOORD ON COORD.IDTYPE = TYPECOORD.IDTYPECOORD LEFT OUTER JOIN RELATIONTIERS ON RELATIONTIERS.IDTIERS1 = TIERS.IDTIERS LEFT JOIN COMPTETRANS ON RELATIONTIERS.IDTIERS1 = COMPTETRANS.IDTIERS AND RELATIONTIERS.IDTIERS2 = COMPTETRANS.IDTRANS LEFT JOIN COMPTE ON COMPTETRANS.IDCOMPTE = COMPTE.IDCOMPTE", Nothing, "WHERE TIERS.IDTIERS = " & IDTiers & " AND (TYPECOORD.LIBELLE = 'P' OR TYPECOORD.LIBELLE IS NULL)", True, True, "", "", "", ""), -1)

        ' Only the first row is used. With no row, Nom and Coordonnees keep their previous values.
        If Transit.Tables(0).Rows.Count > 0 Then
            ' Any coordinates already loaded are discarded and replaced by a single new entry.
            ReDim Coordonnees(0)
            Coordonnees(0) = New CCoordonnees()
            ' Nom is overwritten only when the layout includes NOM; a null becomes an empty
            ' string.
            If Transit.Tables(0).Columns.Contains("NOM") Then Nom = CStr(ConvertDBNull(Transit.Tables(0).Rows(0)("NOM"), ""))
            If Transit.Tables(0).Columns.Contains("TEL") Then
                Coordonnees(0).Tel = CStr(ConvertDBNull(Transit.Tables(0).Rows(0)("TEL"), ""))
            End If
            If Transit.Tables(0).Columns.Contains("FAX") Then
                Coordonnees(0).Fax = CStr(ConvertDBNull(Transit.Tables(0).Rows(0)("FAX"), ""))
            End If
            If Transit.Tables(0).Columns.Contains("MAIL") Then
                Coordonnees(0).Mail = CStr(ConvertDBNull(Transit.Tables(0).Rows(0)("MAIL"), ""))
            End If
            If Transit.Tables(0).Columns.Contains("VILLE") Then
                Coordonnees(0).Ville = CStr(ConvertDBNull(Transit.Tables(0).Rows(0)("VILLE"), ""))
            End If
        End If

        Transit = Nothing

    End Sub

#End Region

#Region "Gestion d'un Transitaire"

    ''' <summary>
    ''' Returns the agent marked DEFAUT = 1 in RELATIONTIERS for the ordering tiers IDTiersCmd, with
    ''' its default coordinate and the accounts COMPTETRANS holds between the two.
    ''' </summary>
    Public Function getDefautInfo(ByVal IDTiersCmd As Integer) As SForwardingAgent

        Dim ListeComptes As DataSet
        Dim i As Integer
        Dim Compte As New SForwardingAgent()

        StringBuilder = New Text.StringBuilder()
        ' The left joins keep the agent when it has no default coordinate or no account. Each
        ' account gives its own row, and that row repeats the coordinate columns.
        StringBuilder.Append("SELECT TIERS.IDTIERS, COORD.NOMSITE, COORD.ADRESSE1, COORD.ADRESSE2, COORD.ADRESSE3, COORD.ZC, COORD.TEL, COORD.FAX, COORD.MAIL, COORD.VILLE, COORD.ETAT, COORD.IDPAYS, TYPECOORD.LIBELLE, COMPTE.IDCOMPTE, COMPTE.LIBELLE AS COMPTE FROM RELATIONTIERS INNER JOIN TIERS ON RELATIONTIERS.IDTIERS2 = TIERS.IDTIERS AND RELATIONTIERS.TYPE = 'T' AND RELATIONTIERS.DEFAUT = 1 LEFT JOIN COORD ON TIERS.IDTIERS = COORD.IDTIERS AND COORD.DEFAUT = 1 LEFT JOIN TYPECOORD ON COORD.IDTYPE = TYPECOORD.IDTYPECOORD LEFT JOIN COMPTETRANS ON TIERS.IDTIERS = COMPTETRANS.IDTRANS AND COMPTETRANS.IDTIERS = " & IDTiersCmd & " LEFT JOIN COMPTE ON COMPTETRANS.IDCOMPTE = COMPTE.IDCOMPTE WHERE RELATIONTIERS.IDTIERS1 = " & IDTiersCmd)

        ListeComptes = dbAccess.executeRequeteSelect(StringBuilder.ToString(), -1)

        ' Identity and address come from row 0 only; later rows contribute only their accounts.
        If ListeComptes.Tables(0).Rows.Count > 0 Then

            Compte.IDTransitaire = CInt(ConvertDBNull(ListeComptes.Tables(0).Rows(0)("IDTIERS"), 0))
            Compte.Coord = New CCoordonnees()
            Compte.Coord.IDPays = CInt(ConvertDBNull(ListeComptes.Tables(0).Rows(0)("IDPAYS"), 0))
            Compte.Coord.NomSite = CStr(ConvertDBNull(ListeComptes.Tables(0).Rows(0)("NOMSITE"), ""))
            Compte.Coord.Adresse1 = CStr(ConvertDBNull(ListeComptes.Tables(0).Rows(0)("ADRESSE1"), ""))
            Compte.Coord.Adresse2 = CStr(ConvertDBNull(ListeComptes.Tables(0).Rows(0)("ADRESSE2"), ""))
            Compte.Coord.Adresse3 = CStr(ConvertDBNull(ListeComptes.Tables(0).Rows(0)("ADRESSE3"), ""))
            Compte.Coord.ZC = CStr(ConvertDBNull(ListeComptes.Tables(0).Rows(0)("ZC"), ""))
            Compte.Coord.Ville = CStr(ConvertDBNull(ListeComptes.Tables(0).Rows(0)("VILLE"), ""))
            Compte.Coord.Etat = CStr(ConvertDBNull(ListeComptes.Tables(0).Rows(0)("ETAT"), ""))
            Compte.Coord.Tel = CStr(ConvertDBNull(ListeComptes.Tables(0).Rows(0)("TEL"), ""))
            Compte.Coord.Fax = CStr(ConvertDBNull(ListeComptes.Tables(0).Rows(0)("FAX"), ""))
            Compte.Coord.Mail = CStr(ConvertDBNull(ListeComptes.Tables(0).Rows(0)("MAIL"), ""))
            ' Type is taken from TYPECOORD.LIBELLE through CChar.
            Compte.Coord.Type = CChar(ConvertDBNull(ListeComptes.Tables(0).Rows(0)("LIBELLE"), ""))

            ' Row 0 decides whether accounts exist. When they do, the array gets one slot per row,
            ' so 3 rows give Comptes(0) to Comptes(2).
            If ConvertDBNull(ListeComptes.Tables(0).Rows(0)("IDCOMPTE"), 0) <> 0 Then
                ReDim Compte.Comptes(ListeComptes.Tables(0).Rows.Count - 1)

                For i = 0 To Compte.Comptes.GetUpperBound(0)
                    Compte.Comptes(i).IDCompte = CInt(ConvertDBNull(ListeComptes.Tables(0).Rows(i)("IDCOMPTE"), 0))
                    Compte.Comptes(i).Libelle = CStr(ConvertDBNull(ListeComptes.Tables(0).Rows(i)("COMPTE"), ""))
                Next
            Else
                Compte.Comptes = Nothing
            End If
        End If

        Return Compte

    End Function

    ''' <summary>
    ''' Same result shape as getDefautInfo. Here the agent is this instance's IDTiers, and only the
    ''' accounts are tied to the ordering tiers IDTiersCmd.
    ''' </summary>
    Public Function getInfoCmd(ByVal IDTiersCmd As Integer) As SForwardingAgent

        Dim ListeComptes As DataSet
        Dim i As Integer
        Dim Compte As New SForwardingAgent()

        StringBuilder = New Text.StringBuilder()
        'Modif 21/01/09 : Ajout de la condition sur le libelle de la coordonnees
        StringBuilder.Append("SELECT TIERS.IDTIERS, COORD.NOMSITE, COORD.ADRESSE1, COORD.ADRESSE2, COORD.ADRESSE3, COORD.ZC, COORD.TEL, COORD.FAX, COORD.MAIL, COORD.VILLE, COORD.ETAT, COORD.IDPAYS, TYPECOORD.LIBELLE, COMPTE.IDCOMPTE, COMPTE.LIBELLE AS COMPTE FROM " & _
                             "TIERS LEFT JOIN COORD ON TIERS.IDTIERS = COORD.IDTIERS LEFT JOIN TYPECOORD ON COORD.IDTYPE = TYPECOORD.IDTYPECOORD LEFT JOIN COMPTETRANS ON " & _
                             "TIERS.IDTIERS = COMPTETRANS.IDTRANS AND COMPTETRANS.IDTIERS = " & IDTiersCmd & " LEFT JOIN COMPTE ON COMPTETRANS.IDCOMPTE = COMPTE.IDCOMPTE WHERE (TYPECOORD.LIBELLE = ""P"" OR COORD.DEFAUT = 1) " & _
                             "AND TIERS.IDTIERS = " & IDTiers)

        ListeComptes = dbAccess.executeRequeteSelect(StringBuilder.ToString(), -1)

        If ListeComptes.Tables(0).Rows.Count > 0 Then

            Compte.IDTransitaire = CInt(ConvertDBNull(ListeComptes.Tables(0).Rows(0)("IDTIERS"), 0))
            Compte.Coord = New CCoordonnees()
            Compte.Coord.IDPays = CInt(ConvertDBNull(ListeComptes.Tables(0).Rows(0)("IDPAYS"), 0))
            Compte.Coord.NomSite = CStr(ConvertDBNull(ListeComptes.Tables(0).Rows(0)("NOMSITE"), ""))
            Compte.Coord.Adresse1 = CStr(ConvertDBNull(ListeComptes.Tables(0).Rows(0)("ADRESSE1"), ""))
            Compte.Coord.Adresse2 = CStr(ConvertDBNull(ListeComptes.Tables(0).Rows(0)("ADRESSE2"), ""))
            Compte.Coord.Adresse3 = CStr(ConvertDBNull(ListeComptes.Tables(0).Rows(0)("ADRESSE3"), ""))
            Compte.Coord.ZC = CStr(ConvertDBNull(ListeComptes.Tables(0).Rows(0)("ZC"), ""))
            Compte.Coord.Ville = CStr(ConvertDBNull(ListeComptes.Tables(0).Rows(0)("VILLE"), ""))
            Compte.Coord.Etat = CStr(ConvertDBNull(ListeComptes.Tables(0).Rows(0)("ETAT"), ""))
            Compte.Coord.Tel = CStr(ConvertDBNull(ListeComptes.Tables(0).Rows(0)("TEL"), ""))
            Compte.Coord.Fax = CStr(ConvertDBNull(ListeComptes.Tables(0).Rows(0)("FAX"), ""))
            Compte.Coord.Mail = CStr(ConvertDBNull(ListeComptes.Tables(0).Rows(0)("MAIL"), ""))
            Compte.Coord.Type = CChar(ConvertDBNull(ListeComptes.Tables(0).Rows(0)("LIBELLE"), ""))

            If ConvertDBNull(ListeComptes.Tables(0).Rows(0)("IDCOMPTE"), 0) <> 0 Then
                ' ToTable(True, ...) keeps distinct IDCOMPTE/COMPTE pairs, because each matching
                ' coordinate repeats every account. For example, 2 coordinates and 2 accounts give
                ' 4 rows but only 2 entries in Comptes.
                Dim TableComptes As DataTable = ListeComptes.Tables(0).DefaultView.ToTable(True, "IDCOMPTE", "COMPTE")
                ReDim Compte.Comptes(TableComptes.Rows.Count - 1)

                For i = 0 To Compte.Comptes.GetUpperBound(0)
                    Compte.Comptes(i).IDCompte = CInt(ConvertDBNull(TableComptes.Rows(i)("IDCOMPTE"), 0))
                    Compte.Comptes(i).Libelle = CStr(ConvertDBNull(TableComptes.Rows(i)("COMPTE"), ""))
                Next
            Else
                Compte.Comptes = Nothing
            End If
        End If

        Return Compte

    End Function

    ''' <summary>
    ''' Creates the forward agent. The steps run in this order: duplicate-code check, TIERS row,
    ''' INFOSTRANS row, TIERSTYPETIERS link, coordinates, then contacts. IDTiers must hold the new
    ''' id before the later inserts use it.
    ''' </summary>
    Public Sub save(ByVal IDUser As Integer)

        Dim IDInfosTrans As Integer
        Dim IDTypeTiers As Integer
        Dim i As Integer

        ' Runs before anything is written, so a code already used by another forward agent raises
        ' DuplicateNameException and leaves the database untouched.
        If DejaPresent() Then Throw New DuplicateNameException

        'On Sauvegarde les infos de la table TIERS
        IDTiers = saveInfosTiers(IDUser)

        'On recup le prochain ID de la table
        Tool.setAccesBD(dbAccess)
        ' Key of the new INFOSTRANS row, obtained from Tool.getFirstID for the IDINFOSTRANS
        ' column.
        IDInfosTrans = Tool.getFirstID("INFOSTRANS", "IDINFOSTRANS")

        'On enregistre les infos spécifiques au Transitaire dans la table INFOSTRANS
        StringBuilder = New Text.StringBuilder
        StringBuilder.Append("INSERT INTO INFOSTRANS(IDINFOSTRANS, IDTIERS, IDCREDIBILITE, SITEWEB, [USER], DATE) VALUES(")
        StringBuilder.Append(IDInfosTrans).Append(", ")
        StringBuilder.Append(IDTiers).Append(", ")
        StringBuilder.Append(IDCredibilite).Append(", """)
        StringBuilder.Append(Replace(SiteWeb, """", """""")).Append(""", ")
        StringBuilder.Append(IDUser).Append(", """)
        ' Date.Now is appended through its default string conversion, which follows the current
        ' culture, inside double quotes.
        StringBuilder.Append(Date.Now).Append(""")")

        dbAccess.executeRequeteAction(StringBuilder.ToString(), -1)


        ' Insertion du nouveau type Associé dans la table TIERSTYPETIERS
        IDTypeTiers = CInt(dbAccess.executeRequeteSelectUnique("SELECT IDTYPETIERS FROM TYPETIERS WHERE TYPETIERS.LIBELLE = ""T""", -1))

        StringBuilder = New Text.StringBuilder
        StringBuilder.Append("INSERT INTO TIERSTYPETIERS(IDTIERS, IDTYPETIERS, [USER], DATE) VALUES(")
        StringBuilder.Append(IDTiers).Append(", ")
        StringBuilder.Append(IDTypeTiers).Append(", ")
        StringBuilder.Append(IDUser).Append(", """)
        StringBuilder.Append(Date.Now).Append(""")")
        dbAccess.executeRequeteAction(StringBuilder.ToString(), -1)

        'On enregistre les coordonnées associées
        If Not Coordonnees Is Nothing Then
            ' Every entry of Coordonnees is written first; CoordPrinc follows as a separate
            ' record.
            For i = 0 To Coordonnees.GetUpperBound(0)
                EnregistreCoordonnees(Coordonnees(i), IDUser)
            Next
        End If

        If Not CoordPrinc Is Nothing Then EnregistreCoordonnees(CoordPrinc, IDUser)

        ' Contacts are written last, once the tiers and its coordinates exist.
        EnregistreContacts(IDUser)

    End Sub

    ''' <summary>
    ''' Returns the list from Tool.DejaUtilise when the tiers is still referenced, and deletes
    ''' nothing in that case. Otherwise it deletes everything and returns Nothing, so callers tell
    ''' the two outcomes apart by Nothing versus a list.
    ''' </summary>
    Public Function del() As ArrayList

        Dim Liste As ArrayList

        Tool.setAccesBD(dbAccess)
        Liste = Tool.DejaUtilise(IDTiers, "TRANSITAIRE")

        If Liste.Count > 0 Then
            Return Liste
        Else
            'Suppression des coordonnées 
            dbAccess.executeRequeteAction("DELETE FROM COORD WHERE COORD.IDTIERS = " & IDTiers, -1)
            'Suppression des contacts : attention le fonctionnement du SPM ne permet pas gérer une coord pour un transistaire
            dbAccess.executeRequeteAction("DELETE FROM CONTACT WHERE CONTACT.IDTIERS = " & IDTiers, -1)
            'Suppr, du Fournisseur de la table RELATIONTIERS
            StringBuilder = New Text.StringBuilder
            ' Removes only the relations in which this tiers is IDTIERS2, the linked side.
            StringBuilder.Append("DELETE FROM RELATIONTIERS WHERE IDTIERS2 = ").Append(IDTiers)
            dbAccess.executeRequeteAction(StringBuilder.ToString(), -1)

            ' Suppression de la ligne concernant le tiers dans la table TIERSTYPETIERS
            StringBuilder = New Text.StringBuilder
            StringBuilder.Append("DELETE FROM TIERSTYPETIERS WHERE IDTIERS = ").Append(IDTiers)
            dbAccess.executeRequeteAction(StringBuilder.ToString(), -1)

            'Suppression du Transitaire dans la table INFOSTRANS
            StringBuilder = New Text.StringBuilder
            StringBuilder.Append("DELETE FROM INFOSTRANS WHERE INFOSTRANS.IDTIERS = ").Append(IDTiers)
            dbAccess.executeRequeteAction(StringBuilder.ToString(), -1)

            'Suppression des infos dans la table TIERS
            StringBuilder = New Text.StringBuilder
            ' TIERS is deleted last, after every other table keyed by this IDTIERS has been
            ' cleared.
            StringBuilder.Append("DELETE FROM TIERS WHERE TIERS.IDTIERS = ").Append(IDTiers)
            dbAccess.executeRequeteAction(StringBuilder.ToString(), -1)
        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' Same duplicate check as save, then it updates TIERS, INFOSTRANS, the coordinates and the
    ''' contacts of the existing IDTiers. No TIERSTYPETIERS row is touched.
    ''' </summary>
    Public Sub modify(ByVal IDUser As Integer)

        Dim j As Integer
        Dim CoordDefaut As Integer

        If DejaPresent() Then Throw New DuplicateNameException

        'On Modifie les infos de la table TIERS
        modifyInfosTiers(IDUser)

        'On enregistre les infos spécifiques au Transitaire dans la table INFOSTRANS
        StringBuilder = New Text.StringBuilder
        StringBuilder.Append("UPDATE INFOSTRANS SET SITEWEB = """).Append(Replace(SiteWeb, """", """""")).Append(""", ")
        StringBuilder.Append("IDCREDIBILITE = ").Append(IDCredibilite).Append(", ")
        StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
        StringBuilder.Append("DATE = """).Append(Date.Now).Append(""" ")
        StringBuilder.Append("WHERE INFOSTRANS.IDTIERS = ").Append(IDTiers)

        dbAccess.executeRequeteAction(StringBuilder.ToString(), -1)

        'On enregistre les coordonnées associées
        If Not Coordonnees Is Nothing Then
            ' -1 means no coordinate is flagged as default. The loop keeps the last flagged index,
            ' so if entries 0 and 2 are both flagged, entry 2 is declared.
            CoordDefaut = -1
            For j = 0 To Coordonnees.GetUpperBound(0)
                EnregistreCoordonnees(Coordonnees(j), IDUser)
                If Coordonnees(j).Defaut Then
                    CoordDefaut = j
                End If
            Next
            If Not CoordDefaut = -1 Then
                ' Runs after the whole loop, so only one coordinate, the last flagged, is declared
                ' the default.
                DeclareCoordDefaut(IDTiers, Coordonnees(CoordDefaut).IDCoord, Coordonnees(CoordDefaut).Type, IDUser)
            End If
        End If

        If Not CoordPrinc Is Nothing Then
            ' Written after Coordonnees, the same order save uses.
            EnregistreCoordonnees(CoordPrinc, IDUser)
        End If

        EnregistreContacts(IDUser)

    End Sub

    ''' <summary>
    ''' Loads code, name, payment and currency settings, credibility and web site for IDTiers. A
    ''' tiers with no INFOSTRANS row matches nothing, and all these fields keep their values.
    ''' </summary>
    Public Sub getGeneralInfos()

        Dim ListeForward As DataSet
        Dim CoordPrincipales() As CCoordonnees

        ListeForward = New DataSet

        StringBuilder = New Text.StringBuilder()
        StringBuilder.Append("SELECT TIERS.CODE, TIERS.NOM, TIERS.IDMODEPAIEMENT, TIERS.IDDELAISPAIEMENT, TIERS.IDDEVISE, TIERS.IDTVA, TIERS.COMMENTAIRE, INFOSTRANS.IDCREDIBILITE, INFOSTRANS.SITEWEB" & _
                             " FROM TIERS INNER JOIN INFOSTRANS ON INFOSTRANS.IDTIERS = TIERS.IDTIERS WHERE TIERS.IDTIERS = ").Append(IDTiers)

        ListeForward = dbAccess.executeRequeteSelect(StringBuilder.ToString(), -1)

        If ListeForward.Tables(0).Rows.Count > 0 Then
            Code = CStr(ConvertDBNull(ListeForward.Tables(0).Rows(0)("CODE"), ""))
            Nom = CStr(ConvertDBNull(ListeForward.Tables(0).Rows(0)("NOM"), ""))
            IDModePaiement = CInt(ConvertDBNull(ListeForward.Tables(0).Rows(0)("IDMODEPAIEMENT"), 0))
            IDDelaisPaiement = CInt(ConvertDBNull(ListeForward.Tables(0).Rows(0)("IDDELAISPAIEMENT"), 0))
            IDDevise = CInt(ConvertDBNull(ListeForward.Tables(0).Rows(0)("IDDEVISE"), 0))
            IDTVA = CInt(ConvertDBNull(ListeForward.Tables(0).Rows(0)("IDTVA"), 0))
            IDCredibilite = CInt(ConvertDBNull(ListeForward.Tables(0).Rows(0)("IDCREDIBILITE"), 0))
            SiteWeb = CStr(ConvertDBNull(ListeForward.Tables(0).Rows(0)("SITEWEB"), ""))
            Commentaire = CStr(ConvertDBNull(ListeForward.Tables(0).Rows(0)("COMMENTAIRE"), ""))
        End If

        ListeForward = Nothing

        'On lit la coordonnée par défaut si elle est saisie
        ReDim CoordPrincipales(0)
        CoordPrincipales = getInfosCoord("P"c, "", Nothing, 0, False)
        If Not CoordPrincipales Is Nothing Then
            ' CoordPrinc takes the first element returned for type "P". When getInfosCoord returns
            ' Nothing, CoordPrinc keeps its previous value.
            CoordPrinc = getInfosCoord("P"c, "", Nothing, 0, False)(0)
        End If
        CoordPrincipales = Nothing

        ' La lecture des contacts est gérée dans le dataset mis en sessions

    End Sub

    ''' <summary>
    ''' Supplies the connection that every query in this class uses, so it must be called before any
    ''' other method.
    ''' </summary>
    Public Sub setAccesBD(ByVal dbAccess As CDBAccess)

        Me.dbAccess = dbAccess

    End Sub

    ''' <summary>
    ''' Returns True when another tiers with an INFOSTRANS row already uses Code. The tiers being
    ''' edited is excluded through IDTiers, so modify does not count its own code. For example, code
    ''' "ABC" held by tiers 8 makes a save of tiers 5 fail.
    ''' </summary>
    Private Function DejaPresent() As Boolean

        StringBuilder = New Text.StringBuilder
        StringBuilder.Append("SELECT 1 FROM INFOSTRANS INNER JOIN TIERS ON INFOSTRANS.IDTIERS = TIERS.IDTIERS WHERE TIERS.CODE = """).Append(Replace(Code, """", """""")).Append(""" AND TIERS.IDTIERS <> ").Append(IDTiers)

        ' A match returns the literal 1, which compares non-zero.
        Return CInt(dbAccess.executeRequeteSelectUnique(StringBuilder.ToString(), -1)) <> 0

    End Function

#End Region

End Class
End Namespace
