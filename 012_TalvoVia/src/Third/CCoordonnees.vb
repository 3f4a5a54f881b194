' Holds one address record of a third party in public fields and moves it to and from the COORD
' table, joined to TYPECOORD. Each method builds its SQL text in the shared StringBuilder field
' and sends it through dbAccess, which setAccesBD can replace. A one-letter type code is matched
' against TYPECOORD.LIBELLE when reading, and is turned into IDTYPECOORD before insert and update.
' IDCoord selects the row for getInfo, modify and del, and save assigns it. The special type "P"
' is added to results by getListe (with GetMainAddress) and by getDefautInfo.
Imports System.Text
Namespace Third
    <Serializable()> Public Class CCoordonnees

        Public IDCoord As Integer
        Public IDPays As Integer

        Public IDTVA As Integer
        Public IDDevise As Integer

        Public NomSite As String
        Public Adresse1 As String
        Public Adresse2 As String
        Public Adresse3 As String
        Public ZC As String
        Public Ville As String
        Public Etat As String

        Public Tel As String
        Public Fax As String
        Public Mail As String
        ''' <summary>
        ''' Written as 1 or 0, because Convert.ToSingle maps True to 1 and False to 0. getDefautInfo
        ''' only picks up non-"P" rows stored with 1.
        ''' </summary>
        Public Defaut As Boolean

        ''' <summary>
        ''' Letter compared with TYPECOORD.LIBELLE. save and modify look up its IDTYPECOORD. getInfo
        ''' and getDefautInfo fill it from the label.
        ''' </summary>
        Public Type As Char
        Public IDTiers As Integer

        ''' <summary>
        ''' Excluded from serialization, so a deserialized instance has no access object here until
        ''' setAccesBD supplies one.
        ''' </summary>
        <System.NonSerialized()> Private dbAccess As New DRADEREX_DBTools.CDBAccess
        Private Converter As New CConvert
        Private StringBuilder As StringBuilder
        Private Tool As New CTools
        ''' <summary>
        ''' Builds only the WHERE clause here, then hands it to Tool.CreerRequeteFiltre with the
        ''' column list, the FROM clause, Spread, IDUser, Filtre and DisplayAll, and runs the query
        ''' it returns. Example: IDTiers 12, TypeCoord "L", GetMainAddress False gives WHERE
        ''' COORD.IDTIERS = 12 AND TYPECOORD.LIBELLE = "L".
        ''' </summary>
        Public Function getListe(ByVal IDTiers As Integer, ByVal TypeCoord As Char, Optional ByVal Spread As String = "", Optional ByVal Filtre() As String = Nothing, Optional ByVal IDUser As Integer = 0, Optional ByVal DisplayAll As Boolean = False, Optional ByVal GetMainAddress As Boolean = False) As DataSet
            Dim strAffichage As String
            Dim sbWhere As New StringBuilder
            ' For a Char, Nothing is Chr(0), so the default character means no single type is
            ' requested.
            If TypeCoord <> Nothing Then
                If GetMainAddress = True Then
                    ' Requested type plus the "P" rows.
                    sbWhere.Append("WHERE COORD.IDTIERS = ").Append(IDTiers).Append(" AND (TYPECOORD.LIBELLE = """).Append(EchapperTexte(TypeCoord)).Append(""" OR TYPECOORD.LIBELLE = ""P"")")
                Else
                    sbWhere.Append("WHERE COORD.IDTIERS = ").Append(IDTiers).Append(" AND TYPECOORD.LIBELLE = """).Append(EchapperTexte(TypeCoord)).Append("""")
                End If
            Else
                If GetMainAddress = True Then
                    ' No type given and main rows wanted: every type for the third party.
                    sbWhere.Append("WHERE COORD.IDTIERS = ").Append(IDTiers)
                Else
                    ' No type given: every type except "P".
                    sbWhere.Append("WHERE COORD.IDTIERS = ").Append(IDTiers).Append(" AND TYPECOORD.LIBELLE <> ""P""")
                End If
            End If
            ' Tool is pointed at the current dbAccess before its query builder is called.
            Tool.setAccesBD(dbAccess)
            strAffichage = "COORD.IDCOORD, COORD.IDPAYS, COORD.NOMSITE, COORD.ADRESSE1, COORD.ADRESSE2, COORD.ADRESSE3, COORD.ZC, COORD.VILLE, COORD.ETAT, COORD.TEL, COORD.FAX, COORD.MAIL, COORD.DEFAUT, TYPECOORD.LIBELLE, COORD.IDTVA, COORD.IDDEVISE"
            Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, strAffichage, "FROM COORD INNER JOIN TYPECOORD ON COORD.IDTYPE = TYPECOORD.IDTYPECOORD", Filtre, sbWhere.ToString(), False, DisplayAll, "", "", "", ""), -1)

        End Function
        ''' <summary>
        ''' Returns every record of the third party with no type filter, ordered by type label
        ''' descending.
        ''' </summary>
        Public Function getListeSites(ByVal IDTiers As Integer) As DataSet
            StringBuilder = New StringBuilder
            StringBuilder.Append("SELECT COORD.IDCOORD, COORD.NOMSITE, TYPECOORD.LIBELLE AS TYPECOORD FROM COORD INNER JOIN TYPECOORD ON TYPECOORD.IDTYPECOORD = COORD.IDTYPE WHERE COORD.IDTIERS = ").Append(IDTiers).Append(" ORDER BY TYPECOORD.LIBELLE DESC")
            Return dbAccess.executeRequeteSelect(StringBuilder.ToString, -1)
        End Function
        ''' <summary>
        ''' Looks up the type key from Type, obtains a new key from Tool.getFirstID, inserts every
        ''' field with the user and the current time, and returns the new key.
        ''' </summary>
        Public Function save(ByVal IDUser As Integer) As Integer
            StringBuilder = New StringBuilder
            StringBuilder.Append("SELECT IDTYPECOORD FROM TYPECOORD WHERE LIBELLE = """).Append(EchapperTexte(Type)).Append("""")
            Dim idTypeCoord As Integer = dbAccess.executeRequeteSelectUnique(StringBuilder.ToString, -1)

            Tool.setAccesBD(dbAccess)
            ' Overwrites any earlier IDCoord, so afterwards the fields refer to the inserted row
            ' and modify or del act on it.
            IDCoord = Tool.getFirstID("COORD", "IDCOORD")

            StringBuilder = New StringBuilder
            ' The column order here must match the order of the values appended below. Numbers go
            ' in bare, and text goes inside double quotes.
            StringBuilder.Append("INSERT INTO COORD(IDCOORD, IDTYPE, IDPAYS, IDDEVISE, IDTVA, NOMSITE, ADRESSE1, ADRESSE2, ADRESSE3, ZC, VILLE, ETAT, TEL, FAX, MAIL, DEFAUT, IDTIERS, [USER], DATE) VALUES(")
            StringBuilder.Append(IDCoord).Append(", ")
            StringBuilder.Append(idTypeCoord).Append(", ")
            StringBuilder.Append(IDPays).Append(", ")
            StringBuilder.Append(IDDevise).Append(", ")
            StringBuilder.Append(IDTVA).Append(", """)
            StringBuilder.Append(EchapperTexte(NomSite)).Append(""", """)
            StringBuilder.Append(EchapperTexte(Adresse1)).Append(""", """)
            StringBuilder.Append(EchapperTexte(Adresse2)).Append(""", """)
            StringBuilder.Append(EchapperTexte(Adresse3)).Append(""", """)
            StringBuilder.Append(EchapperTexte(ZC)).Append(""", """)
            StringBuilder.Append(EchapperTexte(Ville)).Append(""", """)
            StringBuilder.Append(EchapperTexte(Etat)).Append(""", """)
            StringBuilder.Append(EchapperTexte(Tel)).Append(""", """)
            StringBuilder.Append(EchapperTexte(Fax)).Append(""", """)
            StringBuilder.Append(EchapperTexte(Mail)).Append(""", ")
            StringBuilder.Append(Convert.ToSingle(Defaut)).Append(", ")
            StringBuilder.Append(IDTiers).Append(", ")
            StringBuilder.Append(IDUser).Append(", """)
            ' StringBuilder formats DateTime.Now with the current culture's default ToString
            ' pattern, inside quotes.
            StringBuilder.Append(DateTime.Now).Append(""")")
            dbAccess.executeRequeteAction(StringBuilder.ToString, -1)
            Return IDCoord
        End Function
        ''' <summary>
        ''' Removes the row for IDCoord, then clears IDSITE on every CONTACT row that pointed to it.
        ''' </summary>
        Public Sub del()

            StringBuilder = New StringBuilder
            StringBuilder.Append("DELETE FROM COORD WHERE COORD.IDCOORD = ").Append(IDCoord)
            dbAccess.executeRequeteAction(StringBuilder.ToString, -1)


            ' Sent as a separate statement after the delete, so the delete has already been sent
            ' if this update fails.
            StringBuilder = New StringBuilder
            StringBuilder.Append("UPDATE CONTACT SET IDSITE = NULL WHERE IDSITE = ").Append(IDCoord)
            dbAccess.executeRequeteAction(StringBuilder.ToString, -1)

        End Sub
        ''' <summary>
        ''' Resolves the type key the same way save does, then rewrites every column of the row
        ''' IDCoord, including IDTIERS and IDTYPE. It also stamps the user and the current time.
        ''' </summary>
        Public Sub modify(ByVal IDUser As Integer)
            StringBuilder = New StringBuilder
            StringBuilder.Append("SELECT IDTYPECOORD FROM TYPECOORD WHERE LIBELLE = """).Append(EchapperTexte(Type)).Append("""")
            Dim idTypeCoord As Integer = dbAccess.executeRequeteSelectUnique(StringBuilder.ToString, -1)

            StringBuilder = New StringBuilder
            StringBuilder.Append("UPDATE COORD SET IDPAYS = ").Append(IDPays).Append(", ")
            StringBuilder.Append("IDDEVISE = ").Append(IDDevise).Append(", ")
            StringBuilder.Append("IDTVA = ").Append(IDTVA).Append(", ")
            StringBuilder.Append("NOMSITE = """).Append(EchapperTexte(NomSite)).Append(""", ")
            StringBuilder.Append("ADRESSE1 = """).Append(EchapperTexte(Adresse1)).Append(""", ")
            StringBuilder.Append("ADRESSE2 = """).Append(EchapperTexte(Adresse2)).Append(""", ")
            StringBuilder.Append("ADRESSE3 = """).Append(EchapperTexte(Adresse3)).Append(""", ")
            StringBuilder.Append("ZC = """).Append(EchapperTexte(ZC)).Append(""", ")
            StringBuilder.Append("VILLE = """).Append(EchapperTexte(Ville)).Append(""", ")
            StringBuilder.Append("ETAT = """).Append(EchapperTexte(Etat)).Append(""", ")

            StringBuilder.Append("TEL = """).Append(EchapperTexte(Tel)).Append(""", ")
            StringBuilder.Append("FAX = """).Append(EchapperTexte(Fax)).Append(""", ")
            StringBuilder.Append("MAIL = """).Append(EchapperTexte(Mail)).Append(""", ")
            StringBuilder.Append("DEFAUT = ").Append(Convert.ToSingle(Defaut)).Append(", ")
            StringBuilder.Append("IDTYPE = ").Append(idTypeCoord).Append(", ")
            StringBuilder.Append("IDTIERS = ").Append(IDTiers).Append(", ")
            StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
            StringBuilder.Append("DATE = """).Append(DateTime.Now).Append(""" ")
            StringBuilder.Append("WHERE COORD.IDCOORD = ").Append(IDCoord)
            dbAccess.executeRequeteAction(StringBuilder.ToString, -1)
        End Sub
        ''' <summary>
        ''' Replaces the access object used by every later query. The instance created with the
        ''' field is dropped.
        ''' </summary>
        Public Sub setAccesBD(ByVal dbAccess As DRADEREX_DBTools.CDBAccess)
            Me.dbAccess = dbAccess
        End Sub
        ''' <summary>
        ''' Reports whether the third party already has a record with the same site name and type.
        ''' An IDCoord of Nothing (0 for Integer) means a new record, so no row is excluded.
        ''' </summary>
        Public Function DejaPresent(ByVal IDCoord As Integer, ByVal Nom As String, ByVal Type As Char, ByVal IDTiers As Integer) As Boolean
            Dim iCount As Integer
            StringBuilder = New StringBuilder
            If IDCoord = Nothing Then
                StringBuilder.Append("SELECT 1 FROM COORD INNER JOIN TYPECOORD ON COORD.IDTYPE = TYPECOORD.IDTYPECOORD WHERE COORD.NOMSITE = """).Append(EchapperTexte(Nom)).Append(""" AND COORD.IDTIERS = ").Append(IDTiers).Append(" AND TYPECOORD.LIBELLE = """).Append(EchapperTexte(Type)).Append("""")
            Else
                ' Excludes the record being edited. Example: renaming record 7 checks every other
                ' record of the tiers, but not 7 itself.
                StringBuilder.Append("SELECT 1 FROM COORD INNER JOIN TYPECOORD ON COORD.IDTYPE = TYPECOORD.IDTYPECOORD WHERE COORD.NOMSITE = """).Append(EchapperTexte(Nom)).Append(""" AND COORD.IDTIERS = ").Append(IDTiers).Append(" AND TYPECOORD.LIBELLE = """).Append(EchapperTexte(Type)).Append(""" AND COORD.IDCOORD <> ").Append(IDCoord)
            End If

            iCount = dbAccess.executeRequeteSelectUnique(StringBuilder.ToString, -1)
            ' The query selects the constant 1 when a match exists, so a result of 0 is taken as
            ' no duplicate.
            If iCount = Nothing Then
                Return False
            Else
                Return True
            End If
        End Function
        ''' <summary>
        ''' Loads the row for IDCoord into the fields, with DBNull turned into 0 or "". When no row
        ''' matches, every field keeps its value. IDTVA, IDDevise and Defaut are not read here.
        ''' </summary>
        Public Sub getInfo()

            StringBuilder = New StringBuilder
            StringBuilder.Append("SELECT COORD.IDPAYS, COORD.NOMSITE, COORD.ADRESSE1, COORD.ADRESSE2, COORD.ADRESSE3, COORD.ZC, COORD.TEL, COORD.FAX, COORD.MAIL, TYPECOORD.LIBELLE, COORD.VILLE, COORD.ETAT, COORD.IDTIERS FROM COORD INNER JOIN TYPECOORD ON COORD.IDTYPE = TYPECOORD.IDTYPECOORD WHERE COORD.IDCOORD = ").Append(IDCoord)

            Dim ds As DataSet = dbAccess.executeRequeteSelect(StringBuilder.ToString, -1)
            If ds.Tables(0).Rows.Count > 0 Then
                IDPays = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDPAYS"), 0)
                NomSite = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("NOMSITE"), "")
                Adresse1 = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("ADRESSE1"), "")
                Adresse2 = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("ADRESSE2"), "")
                Adresse3 = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("ADRESSE3"), "")
                ZC = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("ZC"), "")
                Ville = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("VILLE"), "")
                Etat = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("ETAT"), "")
                Tel = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("TEL"), "")
                Fax = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("FAX"), "")
                Mail = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("MAIL"), "")
                Type = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("LIBELLE"), "")
                IDTiers = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDTIERS"), 0)
            End If
        End Sub
        ''' <summary>
        ''' Loads the first row that is either the default record of the requested type or a "P"
        ''' record of the tiers. IDCoord and IDTiers are left untouched.
        ''' </summary>
        Public Sub getDefautInfo(ByVal IDTiers As Integer, ByVal TypeCoord As Char)
            StringBuilder = New StringBuilder
            ' DEFAUT DESC puts a default row ahead of a "P" row stored with 0. Example: with a
            ' default "L" row and a "P" row, asking for "L" loads the "L" row, and without a
            ' default "L" row the "P" row is loaded.
            StringBuilder.Append("SELECT COORD.IDPAYS, COORD.NOMSITE, COORD.ADRESSE1, COORD.ADRESSE2, COORD.ADRESSE3, COORD.ZC, COORD.TEL, COORD.FAX, COORD.MAIL, TYPECOORD.LIBELLE, COORD.VILLE, COORD.ETAT FROM COORD INNER JOIN TYPECOORD ON COORD.IDTYPE = TYPECOORD.IDTYPECOORD WHERE ((COORD.DEFAUT = 1 AND TYPECOORD.LIBELLE = """).Append(EchapperTexte(TypeCoord)).Append(""") OR TYPECOORD.LIBELLE = ""P"") AND COORD.IDTIERS = ").Append(IDTiers).Append(" ORDER BY DEFAUT DESC")
            Dim ds As DataSet = dbAccess.executeRequeteSelect(StringBuilder.ToString, -1)
            If ds.Tables(0).Rows.Count > 0 Then
                IDPays = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDPAYS"), 0)
                NomSite = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("NOMSITE"), "")
                ' An empty or null site name is shown as "Main outlet".
                If NomSite = "" Then
                    NomSite = "Main outlet"
                End If
                Adresse1 = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("ADRESSE1"), "")
                Adresse2 = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("ADRESSE2"), "")
                Adresse3 = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("ADRESSE3"), "")
                ZC = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("ZC"), "")
                Ville = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("VILLE"), "")
                Etat = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("ETAT"), "")
                Tel = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("TEL"), "")
                Fax = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("FAX"), "")
                Mail = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("MAIL"), "")
                Type = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("LIBELLE"), "")
            End If
        End Sub
        ''' <summary>
        ''' Doubles each double quote so a value fits inside a double-quoted SQL literal, e.g. Ab"c
        ''' becomes Ab""c. Nothing is returned as is, and StringBuilder.Append adds nothing for it,
        ''' so the field is written as "".
        ''' </summary>
        Private Function EchapperTexte(ByVal Valeur As String) As String
            If Valeur Is Nothing Then
                Return Valeur
            End If
            Return Valeur.Replace("""", """""")
        End Function

    End Class
End Namespace
