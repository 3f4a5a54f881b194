Imports SPMLTools.CTools
Imports TalvoVia.FileIO
Imports SPMLTools

Namespace Third
    ''' -----------------------------------------------------------------------------
    ''' Project	 : TalvoVia
    ''' Class	 : Third.CStore
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Cette classe traite les informations propres aux magasins
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    <Serializable()> Public Class CStore : Inherits CThird

        ' Le site web
        Public SiteWeb As String

        ' Les coordonnées principales du magasin
        Public CoordPrinc As CCoordonnees

        ' par défaut false 
        Public m_VirtualStore As Boolean = False

        ''' <summary>
        ''' Persisted in DEPOT.EXTRACT by SaveNew and SaveModify and reloaded by getGeneralInfos, so
        ''' a new store defaults to being included unless the caller clears it.
        ''' </summary>
        Public m_IncludeILSPartsbaseExtract As Boolean = True

        ''' <summary>
        ''' Persisted in DEPOT.COMPTABILITE, the same way m_VirtualStore maps to DEPOT.VIRTUEL.
        ''' </summary>
        Public m_IncludeAccountInventory As Boolean = False

        ''' <summary>
        ''' Filled only by getGeneralInfos from the codename of the owning site
        ''' (DEPOT.IDTIERS_SITEPROP). SaveNew and SaveModify do not write it back.
        ''' </summary>
        Public owner As String

        ' Tools
        Private Tool As New CTools
        ''' <summary>
        ''' Shared scratch builder used by SaveNew, SaveModify, del, getGeneralInfos and
        ''' DejaPresent. Each of them assigns a fresh instance before appending. Because SaveNew and
        ''' SaveModify call DejaPresent first, they must create their own builder after that call,
        ''' or they would append to DejaPresent's query.
        ''' </summary>
        Private StringBuilder As System.Text.StringBuilder


        ''' <summary>
        ''' Returns every depot with its owning site and default flag. Depots without a site
        ''' relation get DEFAUT 0 through isnull.
        ''' </summary>
        Public Function getListeWPF() As dts_stores_wpf

            Dim request As String
            ' The column aliases matter because DataTable.Merge matches columns by name when it
            ' copies these rows into DataTable1.
            request = "select d.idtiers as ID, t.CODE, t.NOM as NAME, d.IDTIERS_SITEPROP as IDSITE, isnull(r.DEFAUT,0) as DEFAUT from DEPOT d left join VTIERS t on t.idtiers = d.IDTIERS left join V_RELATION_SITE_DEPOT r on r.idtiers_depot=t.idtiers order by t.code asc"

            getListeWPF = New dts_stores_wpf
            ' Merging copies the rows into the typed table instead of handing back the untyped
            ' DataSet from the query.
            getListeWPF.DataTable1.Merge(dbAccess.executeRequeteSelect(request).Tables(0))

        End Function

        ''' <summary>
        ''' Builds a filtered grid query over every depot joined to its TIERS row, keyed on
        ''' TIERS.IDTIERS, with no extra WHERE clause.
        ''' </summary>
        Public Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
            ' The tool is given the current connection on every call, because setAccesBD can
            ' replace dbAccess at any time.
            Tool.setAccesBD(dbAccess)
            Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "TIERS.IDTIERS", "FROM DEPOT INNER JOIN TIERS ON DEPOT.IDTIERS = TIERS.IDTIERS", Filtre, "", True, DisplayAll), -1)
        End Function

        ''' <summary>
        ''' Loads the stock analysis grid into the typed table. The optional filter is passed
        ''' through unchanged, and an empty string is the default.
        ''' </summary>
        Friend Function getStockAnalysis(Optional ByVal filter As String = "") As dts_stockAnalysis

            Dim adapter As New PeldeRex.CDataSetAdapter(2098, dbAccess, PeldeRex.CAllGridDescriptor.getInstance())
            getStockAnalysis = New dts_stockAnalysis
            ' The second argument of load is left at its default, and only the filter is supplied.
            adapter.load(getStockAnalysis.TBL_STOCKANALYSIS, , filter)

        End Function

        ''' <summary>
        ''' Reads the vdepot_list view directly, sorted by codename, without the per-user grid
        ''' filtering the other list methods use.
        ''' </summary>
        Public Function getListe_WithOutlet() As DataSet

            Tool.setAccesBD(dbAccess)
            Return dbAccess.executeRequeteSelect("SELECT * FROM vdepot_list ORDER BY codename")

        End Function

        ''' <summary>
        ''' Lists the stock rows for part IDPN held in depots that are attached to site IDSite. The
        ''' result is keyed by depot and location.
        ''' </summary>
        Public Function getListeReception(ByVal IDPN As Integer, ByVal IDSite As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
            Tool.setAccesBD(dbAccess)
            ' The INNER JOIN on SITE, with RELATIONTIERS.TYPE = 'D' and SITE.IDTIERS = IDSite,
            ' drops every stock row whose depot is not linked to that site. The preceding LEFT
            ' JOINs therefore still end up restricting the result.
            Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "TIERS.IDTIERS, LOCALISATION.IDLOCALISATION", "FROM STOCK LEFT JOIN TIERS ON STOCK.IDDEPOT = TIERS.IDTIERS LEFT JOIN LOCALISATION ON STOCK.IDLOCALISATION = LOCALISATION.IDLOCALISATION LEFT JOIN RELATIONTIERS ON TIERS.IDTIERS = RELATIONTIERS.IDTIERS2 INNER JOIN TIERS AS SITE ON RELATIONTIERS.IDTIERS1 = SITE.IDTIERS AND RELATIONTIERS.TYPE = 'D' AND SITE.IDTIERS = " & IDSite, Filtre, "WHERE STOCK.IDREF = " & IDPN, True, DisplayAll), -1)
        End Function

        ''' <summary>
        ''' Lists depots not yet attached to a site. When allOutlet is True it lists every depot
        ''' instead.
        ''' </summary>
        Public Function getListeNonAffectes(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean, ByVal allOutlet As Boolean) As DataSet
            Tool.setAccesBD(dbAccess)
            ' A depot qualifies if no 'D' relation names it as IDTIERS2, or if its own
            ' IDTIERS_SITEPROP is null or 0. Either condition alone is enough.
            Dim Where As String = "WHERE TIERS.IDTIERS NOT IN (SELECT RELATIONTIERS.IDTIERS2 FROM RELATIONTIERS WHERE RELATIONTIERS.TYPE='D') or (select isnull(idtiers_siteprop,0) from depot where depot.idtiers = tiers.idtiers) = 0"
            ' Clearing the WHERE removes the unassigned test, so the query returns all depots.
            If allOutlet = True Then Where = ""
            Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "TIERS.IDTIERS", "FROM DEPOT INNER JOIN TIERS ON DEPOT.IDTIERS = TIERS.IDTIERS", Filtre, Where, True, DisplayAll))
        End Function

        ''' <summary>
        ''' Grid variant that finds depots through RELATIONTIERS, where the third is IDTIERS1 and
        ''' the depot is IDTIERS2 with type 'D'. It differs from the overload below, which goes
        ''' through DEPOT.IDTIERS_SITEPROP.
        ''' </summary>
        Public Function getListeByThird(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False) As DataSet
            Tool.setAccesBD(dbAccess)
            ' The condition on TYPECOORD.LIBELLE keeps depots that have a principal 'P' coordinate
            ' or no coordinate at all. A depot whose only coordinates are of other types drops
            ' out.
            Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "DEPOT.IDTIERS", "FROM TIERS DEPOT INNER JOIN RELATIONTIERS ON RELATIONTIERS.IDTIERS2 = DEPOT.IDTIERS AND RELATIONTIERS.TYPE = 'D' LEFT OUTER JOIN COORD ON COORD.IDTIERS = DEPOT.IDTIERS LEFT OUTER JOIN TYPECOORD ON COORD.IDTYPE = TYPECOORD.IDTYPECOORD", Filtre, "WHERE RELATIONTIERS.IDTIERS1 = " & IDTiers & " AND (TYPECOORD.LIBELLE = 'P' OR TYPECOORD.LIBELLE IS NULL)", True, DisplayAll), -1)
        End Function

        ''' <summary>
        ''' Lists the depots whose owning site (IDTIERS_SITEPROP) is IDTiers, with their default
        ''' flag.
        ''' </summary>
        Public Function getListeByThird(ByVal IDTiers As Integer, ByVal IDUser As Integer) As DataSet
            Dim request As String
            ' The relation join also requires relationtiers.idtiers1 to equal the owning site, so
            ' defaut comes only from the owner's 'D' relation. Without such a row it becomes 0.
            request = "select tiers.idtiers, tiers.nom, isnull(relationtiers.defaut,0) as defaut, depot.idtiers_siteprop from depot " & _
            "left join tiers on tiers.idtiers = depot.idtiers " & _
            "left join relationtiers on relationtiers.idtiers2 = depot.idtiers and relationtiers.idtiers1 = depot.idtiers_siteprop " & _
            "and relationtiers.type = 'D' " & _
            "left join coord on coord.idtiers = tiers.idtiers " & _
            "left join typecoord on typecoord.idtypecoord = coord.idtype " & _
            "where depot.idtiers_siteprop = " & IDTiers & " " & _
            "and (typecoord.libelle = 'P' or typecoord.libelle is null) "

            Return (dbAccess.executeRequeteSelect(request))
        End Function

        ''' <summary>
        ''' Lists locations with a type computed for this store: 1 when the summed quantity there is
        ''' above zero, otherwise 2. Locations with no stock row in this depot get a null type
        ''' because of the outer LEFT JOIN. IDTiers must already be set.
        ''' </summary>
        Public Function getListeLocaVides(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False) As DataSet
            ' The subquery groups by location, so each location appears once in REQUETE. For
            ' example, lines of 3 and 0 at one location sum to 3 and give type 1, and a sum of 0
            ' or null gives type 2.
            Dim From As String = "from localisation left join (" & _
            "Select localisation.idlocalisation, case when isnull(sum(qte),0)>0 then 1 else 2 end AS type from localisation left join stock on stock.idlocalisation=localisation.idlocalisation left join lgnestock on lgnestock.iddepot=stock.iddepot " & _
            "and lgnestock.idref=stock.idref where stock.iddepot =" & IDTiers & " group by localisation.idlocalisation) " & _
            "as REQUETE on REQUETE.idlocalisation=localisation.idlocalisation"
            Tool.setAccesBD(dbAccess)
            ' The GROUP BY goes in the last argument so that grid columns are aggregated per
            ' location id and label.
            Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "LOCALISATION.IDLOCALISATION", From, Filtre, "", True, DisplayAll, , "GROUP BY LOCALISATION.IDLOCALISATION, LOCALISATION.LIBELLE"))
        End Function

        ''' <summary>
        ''' Reloads the name and principal contact details for IDTiers. Fields are left untouched
        ''' when the query returns no row.
        ''' </summary>
        Public Sub getPrivilegedInfos()
            'Cette fonction récupère toutes les informations qui nous interesse et qui sont conservées dans la table T_COORDONNEES
            Dim Res_SQL As DataSet = dbAccess.executeRequeteSelect("SELECT TIERS.NOM, COORD.TEL, COORD.FAX, COORD.MAIL, COORD.VILLE FROM TIERS LEFT OUTER JOIN COORD ON TIERS.IDTIERS = COORD.IDTIERS LEFT OUTER JOIN TYPECOORD ON COORD.IDTYPE = TYPECOORD.IDTYPECOORD WHERE TIERS.IDTIERS = " & Me.IDTiers & " AND (TYPECOORD.LIBELLE = 'P' OR TYPECOORD.LIBELLE IS NULL)")
            'On attribut les informations
            If Res_SQL.Tables(0).Rows.Count > 0 Then
                ' A new CCoordonnees replaces any previous one, so fields not read here are not
                ' carried over from an earlier load.
                Me.CoordPrinc = New CCoordonnees
                Me.Nom = CStr(Converter.ConvertDBNull(Res_SQL.Tables(0).Rows(0).Item("NOM"), ""))
                Me.CoordPrinc.Tel = CStr(Converter.ConvertDBNull(Res_SQL.Tables(0).Rows(0).Item("TEL"), ""))
                Me.CoordPrinc.Fax = CStr(Converter.ConvertDBNull(Res_SQL.Tables(0).Rows(0).Item("FAX"), ""))
                Me.CoordPrinc.Mail = CStr(Converter.ConvertDBNull(Res_SQL.Tables(0).Rows(0).Item("MAIL"), ""))
                Me.CoordPrinc.Ville = CStr(Converter.ConvertDBNull(Res_SQL.Tables(0).Rows(0).Item("VILLE"), ""))
                ' Marks the object as the principal ('P') coordinate. This matches the filter in
                ' the query, which also keeps a row when the third has no coordinate, and in that
                ' case the values read are empty strings.
                Me.CoordPrinc.Type = "P"c
            End If
            Res_SQL = Nothing
        End Sub

        ''' <summary>
        ''' Lists the references stocked in this depot, one row per reference, PN, description and
        ''' location combination because of the GROUP BY.
        ''' </summary>
        Public Function getStock(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
            Tool.setAccesBD(dbAccess)
            Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "REF.IDREF", "FROM REF LEFT JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION INNER JOIN STOCK ON REF.IDREF = STOCK.IDREF LEFT JOIN LOCALISATION ON STOCK.IDLOCALISATION = LOCALISATION.IDLOCALISATION ", Filtre, "WHERE STOCK.IDDEPOT = " & IDTiers, True, DisplayAll, , "GROUP BY REF.IDREF, REF.PN, DESCRIPTION.LIBELLE, LOCALISATION.LIBELLE"))
        End Function

        ''' <summary>
        ''' Returns a DataSet whose first table is "Details". A second table, "Certifications", is
        ''' added only when there are detail rows, so callers must check the table count.
        ''' </summary>
        Public Function getDetailsStock(ByVal IDRef As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
            Dim tmpFiltre() As String = Nothing
            ' Reads the rank of the 'Header_Store' column in the user's STOCK_DETAILS grid
            ' preferences. The filter array is shifted around this position below.
            Dim testCarac As Integer = CType(dbAccess.executeRequeteSelectUnique("SELECT PREFSPREAD.RANG FROM PREFSPREAD INNER JOIN SPREADCOLONNE ON SPREADCOLONNE.IDCOLONNE = PREFSPREAD.IDCOLONNE INNER JOIN SPREAD ON SPREADCOLONNE.IDSPREAD = SPREAD.IDSPREAD WHERE PREFSPREAD.IDUTILISATEUR = " & IDUser & " AND SPREAD.NOM = 'STOCK_DETAILS' AND SPREADCOLONNE.HEADER = 'Header_Store' ORDER BY PREFSPREAD.RANG ASC"), Integer)

            If Not Filtre Is Nothing Then
                ' The copy has one more slot than Filtre, to hold an empty filter at position
                ' testCarac.
                ReDim tmpFiltre(Filtre.GetUpperBound(0) + 1)
                For i As Integer = 0 To tmpFiltre.GetUpperBound(0)
                    ' Worked example: Filtre = {a, b, c} and testCarac = 1 give tmpFiltre = {a,
                    ' Nothing, b, c}. Entries before the rank are copied, the rank slot gets
                    ' Nothing, and later entries come from one position earlier.
                    If i < testCarac Then
                        tmpFiltre(i) = Filtre(i)
                    Else
                        If i = testCarac Then
                            tmpFiltre(i) = Nothing
                        Else
                            tmpFiltre(i) = Filtre(i - 1)
                        End If
                    End If
                Next
            End If
            ' The leading comma appends idlgne to the column list that CreerRequeteFiltre builds,
            ' and the same string also carries the FROM clause.
            Dim from As String = ", idlgne FROM DETAILSTOCKPARLGNE "
            Dim where As String = "WHERE IDDEPOT = " & Me.IDTiers & " AND IDREF = " & IDRef
            Dim ret As DataSet

            Tool.setAccesBD(dbAccess)
            ' Copy gives a table that does not belong to the query's DataSet, because ADO.NET lets
            ' a DataTable belong to only one DataSet before Tables.Add. nbCertif counts the
            ' certificates attached to each line, with 0 when there are none.
            Dim Detail As DataTable = dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "IDLGNE, IDREF, isnull((select count(id) from certif_lgne where iddocparent = detailstockparlgne.idlgne),0) as nbCertif, DISCREPANCY, availableforsale", from, tmpFiltre, where, True, DisplayAll)).Tables(0).Copy
            Detail.TableName = "Details"
            Dim listeLgnEs As New Text.StringBuilder()
            ret = New DataSet()

            If Detail.Rows.Count > 0 Then
                ' Builds a comma-separated id list, for example rows 10, 11 and 12 give "10, 11,
                ' 12". The loop stops one row early so the last id is appended without a trailing
                ' separator. With a single row the loop does not run.
                For i As Integer = 0 To Detail.Rows.Count - 2
                    listeLgnEs.Append(Detail.Rows(i).Item("IDLGNE")).Append(", ")
                Next
                listeLgnEs.Append(Detail.Rows(Detail.Rows.Count - 1).Item("IDLGNE"))

                ' Only runs when at least one line exists, so the IN list is never empty. It
                ' fetches each line's certification id, label and file.
                Dim Certifications As DataTable = dbAccess.executeRequeteSelect("SELECT LGNESEL.IDLGNE, CERTIFICATION.IDCERTIFICATION, CERTIFICATION.LIBELLE, CERTIF_LGNE.FICHIER FROM LGNESEL INNER JOIN CERTIF_LGNE ON LGNESEL.IDLGNE = CERTIF_LGNE.IDDOCPARENT LEFT JOIN CERTIFICATION ON CERTIF_LGNE.IDCERTIF = CERTIFICATION.IDCERTIFICATION WHERE LGNESEL.IDLGNE IN (" & listeLgnEs.ToString & ")").Tables(0).Copy
                Certifications.TableName = "Certifications"
                ret.Tables.Add(Detail)
                ret.Tables.Add(Certifications)
            Else
                ' With no detail rows, the returned DataSet holds only the empty "Details" table.
                ret.Tables.Add(Detail)
            End If

            Return ret
        End Function

        ''' <summary>
        ''' Creates the store. The order is: uniqueness check, the TIERS row through saveInfosTiers
        ''' (which supplies IDTiers), the DEPOT row, the 'D' type link, then coordinates and
        ''' contacts.
        ''' </summary>
        Public Sub SaveNew(ByVal IDUser As Integer)
            ' Another depot using the same TIERS.CODE aborts the save before anything is written.
            If DejaPresent() Then Throw New DuplicateNameException
            'Le trigger s'occupe de la gestion du code
            Me.IDTiers = Me.saveInfosTiers(IDUser)
            Tool.setAccesBD(dbAccess)
            ' The new DEPOT key comes from the tool rather than from the database.
            Dim NewIDDepot As Integer = Tool.getFirstID("DEPOT", "IDDEPOT")
            StringBuilder = New System.Text.StringBuilder
            StringBuilder.Append("INSERT INTO DEPOT(IDDEPOT, IDTIERS, SITEWEB,VIRTUEL,EXTRACT,COMPTABILITE, [USER], DATE) VALUES(")
            StringBuilder.Append(NewIDDepot).Append(", ")
            StringBuilder.Append(IDTiers).Append(", """)
            ' Embedded double quotes are doubled, because the value is written inside a
            ' double-quoted literal.
            StringBuilder.Append(Replace(SiteWeb, """", """""")).Append(""", ")
            ' CInt on a VB Boolean gives -1 for True and 0 for False. getGeneralInfos reads the
            ' value back with CBool, where any non-zero value is True.
            StringBuilder.Append(CInt(m_VirtualStore)).Append(", ")
            StringBuilder.Append(CInt(m_IncludeILSPartsbaseExtract)).Append(", ")
            StringBuilder.Append(CInt(m_IncludeAccountInventory)).Append(", ")
            StringBuilder.Append(IDUser).Append(", """)
            ' DateTime.Now is appended with the current culture's default date format, inside
            ' double quotes.
            StringBuilder.Append(DateTime.Now()).Append(""")")
            dbAccess.executeRequeteAction(StringBuilder.ToString)

            'Ajout du type D dans TIERSTYPETIERS
            Dim IDTypeTiers As Integer = CType(dbAccess.executeRequeteSelectUnique("SELECT IDTYPETIERS FROM TYPETIERS WHERE TYPETIERS.LIBELLE = ""D""", -1), Integer)
            ' Links the new third to the TYPETIERS row labelled "D", using the id looked up just
            ' above.
            StringBuilder = New Text.StringBuilder
            StringBuilder.Append("INSERT INTO TIERSTYPETIERS(IDTIERS, IDTYPETIERS, [USER], DATE) VALUES(")
            StringBuilder.Append(IDTiers).Append(", ")
            StringBuilder.Append(IDTypeTiers).Append(", ")
            StringBuilder.Append(IDUser).Append(", """)
            StringBuilder.Append(DateTime.Now()).Append(""")")
            dbAccess.executeRequeteAction(StringBuilder.ToString)

            ' Principal coordinates are saved only when CoordPrinc has been set, while contacts
            ' are always saved.
            If Not Me.CoordPrinc Is Nothing Then Me.EnregistreCoordonnees(Me.CoordPrinc, IDUser)
            EnregistreContacts(IDUser)
        End Sub

        ''' <summary>
        ''' Deletes the store and returns Nothing on success. When Tool.DejaUtilise reports usages,
        ''' it returns that non-empty list and deletes nothing.
        ''' </summary>
        Public Function del() As ArrayList

            ' Il est normal de vérifier si oui ou non le magasin est utilisé en base avant sa suppression
            Tool.setAccesBD(dbAccess)
            Dim res As ArrayList = Tool.DejaUtilise(IDTiers, "DEPOT")

            ' Any usage blocks the whole deletion, so the caller can show the list.
            If res.Count > 0 Then
                Return res
            Else
                'Delete depuis TIERS
                dbAccess.executeRequeteAction("DELETE FROM COORD WHERE COORD.IDTIERS = " & IDTiers)
                ' Dependent rows (coordinates, contacts, type links, stock, then DEPOT) are
                ' removed before the TIERS row they reference by IDTIERS.
                dbAccess.executeRequeteAction("DELETE FROM CONTACT WHERE CONTACT.IDTIERS = " & IDTiers)
                StringBuilder = New Text.StringBuilder
                StringBuilder.Append("DELETE FROM TIERSTYPETIERS WHERE IDTIERS = ").Append(IDTiers)
                dbAccess.executeRequeteAction(StringBuilder.ToString)
                'suppression de TOUTES les réfs en stocks
                dbAccess.executeRequeteAction("DELETE FROM STOCK WHERE STOCK.IDDEPOT = " & IDTiers)
                StringBuilder = New Text.StringBuilder
                StringBuilder.Append("DELETE FROM DEPOT WHERE DEPOT.IDTIERS = ").Append(IDTiers)
                dbAccess.executeRequeteAction(StringBuilder.ToString)
                StringBuilder = New Text.StringBuilder
                StringBuilder.Append("DELETE FROM TIERS WHERE TIERS.IDTIERS = ").Append(IDTiers)
                dbAccess.executeRequeteAction(StringBuilder.ToString)

                ' Nothing, rather than an empty list, is the success signal that callers test for.
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' Updates the DEPOT row, then the TIERS data through modifyInfosTiers, then coordinates
        ''' and contacts. The duplicate-code check happens first, so a clash writes nothing.
        ''' </summary>
        Public Sub SaveModify(ByVal IDUser As Integer)
            'Le trigger s'occupe de la gestion du code
            If DejaPresent() Then Throw New DuplicateNameException
            StringBuilder = New System.Text.StringBuilder
            ' SiteWeb goes through the same quote doubling as in SaveNew.
            StringBuilder.Append("UPDATE DEPOT SET SITEWEB = """).Append(Replace(SiteWeb, """", """""")).Append(""", ")
            StringBuilder.Append("[VIRTUEL] = ").Append(CInt(m_VirtualStore)).Append(", ")
            StringBuilder.Append("[EXTRACT] = ").Append(CInt(m_IncludeILSPartsbaseExtract)).Append(", ")
            StringBuilder.Append("[COMPTABILITE] = ").Append(CInt(m_IncludeAccountInventory)).Append(", ")

            StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
            ' The date uses the current culture's default format, as in SaveNew.
            StringBuilder.Append("DATE = """).Append(DateTime.Now()).Append(""" ")

            ' DEPOT is matched by IDTIERS, not IDDEPOT, so IDTiers must be loaded before saving.
            StringBuilder.Append("WHERE DEPOT.IDTIERS = ").Append(IDTiers)

            dbAccess.executeRequeteAction(StringBuilder.ToString)
            Me.modifyInfosTiers(IDUser)
            If Not Me.CoordPrinc Is Nothing Then Me.EnregistreCoordonnees(Me.CoordPrinc, IDUser)
            EnregistreContacts(IDUser)
        End Sub

        ''' <summary>
        ''' Loads the TIERS and DEPOT fields, the owning site's codename and the principal
        ''' coordinate for IDTiers. Fields keep their previous values when no row matches.
        ''' </summary>
        Public Sub getGeneralInfos()
            Dim Res_SQL As New DataSet
            Me.StringBuilder = New System.Text.StringBuilder
            Me.StringBuilder.Append("SELECT TIERS.CODE, TIERS.NOM, TIERS.IDMODEPAIEMENT, TIERS.IDDELAISPAIEMENT, ")
            Me.StringBuilder.Append("TIERS.IDDEVISE, TIERS.IDTVA, TIERS.COMMENTAIRE, DEPOT.SITEWEB, DEPOT.[VIRTUEL], DEPOT.[EXTRACT], ")
            Me.StringBuilder.Append("DEPOT.[COMPTABILITE], owner.codename ")
            Me.StringBuilder.Append("FROM DEPOT INNER JOIN TIERS ON DEPOT.IDTIERS = TIERS.IDTIERS left join vtiers owner on owner.idtiers = depot.idtiers_siteprop ")
            Me.StringBuilder.Append("WHERE TIERS.IDTIERS = ").Append(IDTiers)
            ' The LEFT JOIN on vtiers means a depot with no owning site still returns a row, with
            ' a null codename that becomes an empty owner.
            Res_SQL = dbAccess.executeRequeteSelect(Me.StringBuilder.ToString)

            'On attribut les informations
            If Res_SQL.Tables(0).Rows.Count > 0 Then
                Me.Code = CStr(Converter.ConvertDBNull(Res_SQL.Tables(0).Rows(0).Item("CODE"), ""))
                Me.Nom = CStr(Converter.ConvertDBNull(Res_SQL.Tables(0).Rows(0).Item("NOM"), ""))
                Me.IDModePaiement = CInt(Converter.ConvertDBNull(Res_SQL.Tables(0).Rows(0).Item("IDMODEPAIEMENT"), 0))
                Me.IDDelaisPaiement = CInt(Converter.ConvertDBNull(Res_SQL.Tables(0).Rows(0).Item("IDDELAISPAIEMENT"), 0))
                Me.IDDevise = CInt(Converter.ConvertDBNull(Res_SQL.Tables(0).Rows(0).Item("IDDEVISE"), 0))
                Me.IDTVA = CInt(Converter.ConvertDBNull(Res_SQL.Tables(0).Rows(0).Item("IDTVA"), 0))
                Me.SiteWeb = CStr(Converter.ConvertDBNull(Res_SQL.Tables(0).Rows(0).Item("SITEWEB"), ""))
                Me.Commentaire = CStr(Converter.ConvertDBNull(Res_SQL.Tables(0).Rows(0).Item("COMMENTAIRE"), ""))
                ' A null flag reads as 0 and therefore as False. Any non-zero stored value,
                ' including the -1 written by the save methods, reads as True.
                Me.m_VirtualStore = CBool(Converter.ConvertDBNull(Res_SQL.Tables(0).Rows(0).Item("VIRTUEL"), 0))
                Me.m_IncludeILSPartsbaseExtract = CBool(Converter.ConvertDBNull(Res_SQL.Tables(0).Rows(0).Item("EXTRACT"), 0))
                Me.m_IncludeAccountInventory = CBool(Converter.ConvertDBNull(Res_SQL.Tables(0).Rows(0).Item("COMPTABILITE"), 0))
                Me.owner = CStr(Converter.ConvertDBNull(Res_SQL.Tables(0).Rows(0).Item("codename"), ""))
            End If
            Res_SQL = Nothing

            ' When getInfosCoord returns Nothing, CoordPrinc keeps whatever it held before.
            ' Otherwise the first 'P' entry becomes CoordPrinc.
            Dim coordinates As CCoordonnees() = New CCoordonnees(0) {}
            coordinates = Me.getInfosCoord("P"c)
            If Not coordinates Is Nothing Then Me.CoordPrinc = Me.getInfosCoord("P"c)(0)
            coordinates = Nothing
        End Sub

        ''' <summary>
        ''' Every query method uses the connection stored here, so this must be called before any of
        ''' them.
        ''' </summary>
        Public Sub setAccesBD(ByVal dbAccess As DRADEREX_DBTools.CDBAccess)
            Me.dbAccess = dbAccess
        End Sub

        ''' <summary>
        ''' Returns True when another depot (a different IDTIERS) already uses this store's code.
        ''' </summary>
        Private Function DejaPresent() As Boolean
            Me.StringBuilder = New System.Text.StringBuilder
            StringBuilder.Append("SELECT 1 FROM DEPOT INNER JOIN ")
            ' The code is compared as a double-quoted literal, with embedded quotes doubled.
            StringBuilder.Append("TIERS ON DEPOT.IDTIERS = TIERS.IDTIERS WHERE TIERS.CODE = """).Append(Replace(Me.Code, """", """"""))
            StringBuilder.Append(""" AND TIERS.IDTIERS <> ").Append(Me.IDTiers)

            ' The SELECT 1 yields 1 when a match exists. The converted result is 0 when it does
            ' not, and the method then returns False.
            Dim i As Integer = CType(dbAccess.executeRequeteSelectUnique(StringBuilder.ToString), Integer)

            Return (Not i = 0)
        End Function

        ''' <summary>
        ''' Returns the movement history of one reference in this depot, newest first. Receipt lines
        ''' are flagged ENTREE = 1 and shipment lines ENTREE = 0.
        ''' </summary>
        Public Function getPNHistory(ByVal IDRef As Integer, ByVal Spread As String, ByVal IDUser As Integer) As DataSet
            Dim request As String
            ' Each branch sums quantities per document and falls back to the line date when the
            ' document date is null. Outbound lines find their depot through ES, the receipt line
            ' they consumed. UNION ALL keeps both branches without removing duplicates.
            request = "(SELECT 1 AS ENTREE, RECE.IDRECE AS IDIO, CMDFOUR.IDCMDFOUR AS IDCMD, TIERS.CODE + ' - ' + TIERS.NOM AS DEPOT, CASE WHEN RECE.DATERECE IS NULL THEN LGNESEL.DATE ELSE RECE.DATERECE END AS DATE, TYPEE.LIBELLE AS TYPE, SUM(LGNESEL.QTE) AS QTE, " & _
           "UOM.LIBELLE AS UOM, LGNESEL.PRIX, DEVISE.LIBELLE AS DEVISE, CMDFOUR.NUMDOC AS [ORDER], RECE.NUMDOC AS NUMERO FROM LGNESEL LEFT JOIN " & _
           "TIERS ON LGNESEL.IDDEPOT = TIERS.IDTIERS LEFT JOIN " & _
           "UOM ON LGNESEL.IDUOM = UOM.IDUOM LEFT JOIN " & _
           "RECE ON LGNESEL.IDRECE = RECE.IDRECE LEFT JOIN " & _
           "TYPEE ON RECE.IDTYPEE = TYPEE.IDTYPEE LEFT JOIN " & _
           "DEVISE ON LGNESEL.IDDEVISE = DEVISE.IDDEVISE LEFT JOIN " & _
           "LGNCMDFOUR ON LGNESEL.IDLGNCMDFOUR = LGNCMDFOUR.IDLGNCMDFOUR LEFT JOIN " & _
           "CMDFOUR ON LGNCMDFOUR.IDCMDFOUR = CMDFOUR.IDCMDFOUR " & _
           "WHERE(LGNESEL.IDDEPOT = " & IDTiers & " AND LGNESEL.IDREF = " & IDRef & ") " & _
           "GROUP BY RECE.IDRECE, CMDFOUR.IDCMDFOUR, TIERS.CODE + ' - ' + TIERS.NOM, RECE.DATERECE, CASE WHEN RECE.DATERECE IS NULL THEN LGNESEL.DATE ELSE RECE.DATERECE END, TYPEE.LIBELLE, UOM.LIBELLE, LGNESEL.PRIX, DEVISE.LIBELLE, CMDFOUR.NUMDOC, RECE.NUMDOC " & _
           "UNION ALL " & _
           "SELECT 0 AS ENTREE, EXP.IDEXP AS IDIO, CMDCLIENT.IDCMDCLIENT AS IDCMD, TIERS.CODE + ' - ' + TIERS.NOM AS DEPOT, CASE WHEN EXP.DATEEXP IS NULL THEN LGNSSEL.DATE ELSE EXP.DATEEXP END AS DATE, TYPES.LIBELLE AS TYPE, SUM(LGNSSEL.QTE) AS QTE, " & _
           "UOM.LIBELLE AS UOM, LGNCMDCLIENT.PRIXUNITV, DEVISE.LIBELLE AS DEVISE, CMDCLIENT.NUMDOC AS [ORDER], EXP.NUMDOC AS NUMERO FROM LGNSSEL LEFT JOIN " & _
           "ES ON LGNSSEL.IDLGNS = ES.IDLGNS LEFT JOIN " & _
           "LGNESEL ON ES.IDLGNE = LGNESEL.IDLGNE LEFT JOIN " & _
           "LGNEXPCLIENT ON LGNSSEL.IDLGNS = LGNEXPCLIENT.IDLGNS LEFT JOIN " & _
           "LGNCMDCLIENT ON LGNEXPCLIENT.IDLGNCMDCLIENT = LGNCMDCLIENT.IDLGNCMDCLIENT LEFT JOIN " & _
           "TIERS ON LGNESEL.IDDEPOT = TIERS.IDTIERS LEFT JOIN " & _
           "UOM ON LGNSSEL.IDUOM = UOM.IDUOM LEFT JOIN " & _
           "EXP ON LGNEXPCLIENT.IDEXP = EXP.IDEXP LEFT JOIN " & _
           "TYPES ON LGNSSEL.IDTYPES = TYPES.IDTYPES LEFT JOIN " & _
           "DEVISE ON LGNCMDCLIENT.IDDEVISEV = DEVISE.IDDEVISE LEFT JOIN " & _
           "CMDCLIENT ON LGNCMDCLIENT.IDCMDCLIENT = CMDCLIENT.IDCMDCLIENT " & _
           "WHERE LGNESEL.IDDEPOT = " & IDTiers & " AND LGNSSEL.IDREF = " & IDRef & "" & _
           "GROUP BY EXP.IDEXP, CMDCLIENT.IDCMDCLIENT, TIERS.CODE + ' - ' + TIERS.NOM, EXP.DATEEXP, CASE WHEN EXP.DATEEXP IS NULL THEN LGNSSEL.DATE ELSE EXP.DATEEXP END, TYPES.LIBELLE, UOM.LIBELLE, LGNCMDCLIENT.PRIXUNITV, DEVISE.LIBELLE, CMDCLIENT.NUMDOC, EXP.NUMDOC) ORDER BY DATE DESC "
            ' The result is one table combining both branches, sorted on the DATE alias.
            Return dbAccess.executeRequeteSelect(request)
        End Function

    End Class
End Namespace
