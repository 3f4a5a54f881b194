Imports TalvoVia.Tools.DB
Namespace Third
''' <summary>
''' Contact record tied to a third party through IDTiers and stored in the CONTACT table. Each
''' public field mirrors a column. getInfos and getDefautInfos load one row into this instance,
''' getListe builds an array of new instances, and save, modify and del write back by IDContact.
''' </summary>
<Serializable()> _
Public Class CContact

    ''' <summary>
    ''' Key of the CONTACT row. getInfos, modify and del all target the row with this value, and
    ''' save overwrites it with the ID it inserts.
    ''' </summary>
    Public IDContact As Integer
    ''' <summary>
    ''' Country ID kept as text. save and modify parse it with Long.Parse under the invariant
    ''' culture, so it must hold digits only: "33" is written as 33. An empty or non-numeric value
    ''' raises FormatException, and Nothing raises ArgumentNullException, before any SQL runs.
    ''' </summary>
    Public IDPays As String
    Public Nom As String
    Public Prenom As String
    Public Fonction As String
    Public Tel As String
    Public Domicile As String
    ''' <summary>
    ''' Read from and written to the MOBILE column.
    ''' </summary>
    Public Portable As String
    Public Fax As String
    Public Mail As String
    Public Adresse1 As String
    Public Adresse2 As String
    Public Adresse3 As String
    Public ZC As String
    Public Ville As String
    Public Etat As String
    ''' <summary>
    ''' Default-contact flag. save and modify write it as 1 or 0, and getDefautInfos looks only for
    ''' rows with DEFAUT = 1.
    ''' </summary>
    Public Defaut As Boolean
    ''' <summary>
    ''' Links to COORD.IDCOORD. NomSite is the matching COORD.NOMSITE, read through a LEFT JOIN.
    ''' </summary>
    Public IDSite As Integer
    ''' <summary>
    ''' Filled only from the joins: save and modify never write NomSite or Departement.
    ''' </summary>
    Public NomSite As String
    Public SITA As String
    Public Note As String
    Public IDDepartement As Integer
    Public Departement As String

    ''' <summary>
    ''' Owning third party, matched against CONTACT.IDTIERS when listing and when checking for
    ''' duplicates.
    ''' </summary>
    Public IDTiers As Integer

    ''' <summary>
    ''' Excluded from serialization, and field initializers do not run on deserialization, so a
    ''' deserialized contact has no database access until setAccesBD supplies one.
    ''' </summary>
    <NonSerialized()> Private dbAccess As New DRADEREX_DBTools.CDBAccess

    ''' <summary>
    ''' Every column read passes through Converter.ConvertDBNull with a fallback of 0, an empty
    ''' string or False that matches the target field.
    ''' </summary>
    Private Converter As New CConvert
    ''' <summary>
    ''' Shared buffer used by save, del, modify and DejaPresent. Each of them replaces it with a new
    ''' instance before building its statement, so no text carries over between calls.
    ''' </summary>
    Private StringBuilder As System.Text.StringBuilder
    Private Tool As New CTools

    ''' <summary>
    ''' Returns one new CContact per contact row of IDTiers, with site and department names joined
    ''' in. Spread, Filtre, IDUser and DisplayAll are only passed on to Tool.CreerRequeteFiltre
    ''' along with the column list, FROM clause and WHERE clause. With no rows the return variable
    ''' is never assigned, so the caller gets Nothing rather than an empty array.
    ''' </summary>
    Public Function getListe(ByVal IDTiers As Integer, Optional ByVal Spread As String = "", Optional ByVal Filtre() As String = Nothing, Optional ByVal IDUser As Integer = 0, Optional ByVal DisplayAll As Boolean = False) As CContact()
        ' Hands this instance's connection to the helper before it builds and runs the filtered
        ' query.
        Tool.setAccesBD(dbAccess)

        Dim SelectQuery As String
        SelectQuery = "CONTACT.IDCONTACT, COORD.IDCOORD, COORD.NOMSITE, CONTACT.NOM, CONTACT.PRENOM, CONTACT.TEL, CONTACT.DOMICILE, CONTACT.FAX, CONTACT.MOBILE, CONTACT.MAIL, " & _
                            "CONTACT.FONCTION, CONTACT.ADRESSE1, CONTACT.ADRESSE2, CONTACT.ADRESSE3, CONTACT.ZC, CONTACT.VILLE, CONTACT.ETAT, CONTACT.IDPAYS, CONTACT.DEFAUT, " & _
                            "CONTACT.SITA, CONTACT.IDDEPARTEMENT, DEPARTEMENT.LIBELLE AS DEPARTEMENT, CONTACT.NOTE, CONTACT.IDTIERS"

        ' The helper receives the column list and the FROM clause separately. A new field
        ' therefore has to be added both to SelectQuery and to the loop below, under the same
        ' column name or alias.
        Dim myDataSet2 As DataSet = dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, SelectQuery, "FROM CONTACT LEFT JOIN COORD ON COORD.IDCOORD = CONTACT.IDSITE LEFT JOIN DEPARTEMENT ON DEPARTEMENT.IDDEPARTEMENT = CONTACT.IDDEPARTEMENT", Filtre, "WHERE CONTACT.IDTIERS = " & IDTiers, False, DisplayAll, "", "", "", ""), -1)
        If myDataSet2.Tables(0).Rows.Count > 0 Then
            ' Sizes the function's own return variable to the row count, so 3 rows give indexes 0
            ' to 2. Liste refers to that same array, so filling Liste fills the result.
            ReDim getListe(myDataSet2.Tables(0).Rows.Count - 1)
            Dim Liste As CContact() = getListe
            For i As Integer = 0 To myDataSet2.Tables(0).Rows.Count - 1
                Liste(i) = New CContact

                Liste(i).IDContact = Converter.ConvertDBNull(myDataSet2.Tables(0).Rows(i).Item("IDCONTACT"), 0)
                ' IDSite comes from COORD.IDCOORD through the LEFT JOIN, so a contact whose IDSITE
                ' has no COORD row reads back 0 here. getInfos instead reads CONTACT.IDSITE
                ' directly.
                Liste(i).IDSite = Converter.ConvertDBNull(myDataSet2.Tables(0).Rows(i).Item("IDCOORD"), 0)
                Liste(i).NomSite = Converter.ConvertDBNull(myDataSet2.Tables(0).Rows(i).Item("NOMSITE"), "")

                Liste(i).Nom = Converter.ConvertDBNull(myDataSet2.Tables(0).Rows(i).Item("NOM"), "")
                Liste(i).Prenom = Converter.ConvertDBNull(myDataSet2.Tables(0).Rows(i).Item("PRENOM"), "")

                Liste(i).Tel = Converter.ConvertDBNull(myDataSet2.Tables(0).Rows(i).Item("TEL"), "")
                Liste(i).Domicile = Converter.ConvertDBNull(myDataSet2.Tables(0).Rows(i).Item("DOMICILE"), "")
                Liste(i).Portable = Converter.ConvertDBNull(myDataSet2.Tables(0).Rows(i).Item("MOBILE"), "")
                Liste(i).Fax = Converter.ConvertDBNull(myDataSet2.Tables(0).Rows(i).Item("FAX"), "")
                Liste(i).Mail = Converter.ConvertDBNull(myDataSet2.Tables(0).Rows(i).Item("MAIL"), "")
                Liste(i).Fonction = Converter.ConvertDBNull(myDataSet2.Tables(0).Rows(i).Item("FONCTION"), "")

                Liste(i).Adresse1 = Converter.ConvertDBNull(myDataSet2.Tables(0).Rows(i).Item("ADRESSE1"), "")
                Liste(i).Adresse2 = Converter.ConvertDBNull(myDataSet2.Tables(0).Rows(i).Item("ADRESSE2"), "")
                Liste(i).Adresse3 = Converter.ConvertDBNull(myDataSet2.Tables(0).Rows(i).Item("ADRESSE3"), "")
                Liste(i).ZC = Converter.ConvertDBNull(myDataSet2.Tables(0).Rows(i).Item("ZC"), "")
                Liste(i).Ville = Converter.ConvertDBNull(myDataSet2.Tables(0).Rows(i).Item("VILLE"), "")
                Liste(i).Etat = Converter.ConvertDBNull(myDataSet2.Tables(0).Rows(i).Item("ETAT"), "")
                Liste(i).IDPays = Converter.ConvertDBNull(myDataSet2.Tables(0).Rows(i).Item("IDPAYS"), 0)
                Liste(i).Defaut = Converter.ConvertDBNull(myDataSet2.Tables(0).Rows(i).Item("DEFAUT"), False)
                Liste(i).SITA = Converter.ConvertDBNull(myDataSet2.Tables(0).Rows(i).Item("SITA"), "")
                Liste(i).IDDepartement = Converter.ConvertDBNull(myDataSet2.Tables(0).Rows(i).Item("IDDEPARTEMENT"), 0)
                Liste(i).Departement = Converter.ConvertDBNull(myDataSet2.Tables(0).Rows(i).Item("DEPARTEMENT"), "")

                Liste(i).Note = Converter.ConvertDBNull(myDataSet2.Tables(0).Rows(i).Item("NOTE"), "")

                Liste(i).IDTiers = Converter.ConvertDBNull(myDataSet2.Tables(0).Rows(i).Item("IDTIERS"), 0)
            Next
        End If
    End Function

    ''' <summary>
    ''' Overload that returns the raw DataSet for all contacts, with each contact's third-party ID,
    ''' code and name from a LEFT JOIN on TIERS. It gives no WHERE clause of its own and passes True
    ''' where the typed overload passes False.
    ''' </summary>
    Public Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Tool.setAccesBD(dbAccess)

        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "CONTACT.IDCONTACT, TIERS.IDTIERS, TIERS.CODE, TIERS.NOM AS TIERS", "FROM CONTACT LEFT JOIN TIERS ON TIERS.IDTIERS = CONTACT.IDTIERS LEFT JOIN DEPARTEMENT ON CONTACT.IDDEPARTEMENT = DEPARTEMENT.IDDEPARTEMENT", Filtre, "", True, DisplayAll, "", "", "", ""), -1)

    End Function

    ''' <summary>
    ''' Same query shape as the DataSet overload of getListe, but with a WHERE on TIERS.IDTIERS =
    ''' IDTiers and without the third-party name column.
    ''' </summary>
    Public Function getListeContactTiers(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Tool.setAccesBD(dbAccess)

        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "CONTACT.IDCONTACT, TIERS.IDTIERS, TIERS.CODE", "FROM CONTACT LEFT JOIN TIERS ON TIERS.IDTIERS = CONTACT.IDTIERS LEFT JOIN DEPARTEMENT ON CONTACT.IDDEPARTEMENT = DEPARTEMENT.IDDEPARTEMENT", Filtre, "WHERE TIERS.IDTIERS = " & IDTiers, True, DisplayAll, "", "", "", ""), -1)
    End Function

    ''' <summary>
    ''' Loads the row keyed by the current IDContact into this instance's fields, including NomSite
    ''' and Departement from the joins. It reads Rows(0) without checking the count, so IDContact
    ''' must point to an existing row; with none, accessing Rows(0) throws.
    ''' </summary>
    Public Sub getInfos()
        Dim strSql As String
        strSql = "SELECT CONTACT.IDPAYS, CONTACT.IDSITE, CONTACT.NOM, CONTACT.PRENOM, CONTACT.FONCTION, CONTACT.TEL, CONTACT.DOMICILE, CONTACT.MOBILE, CONTACT.FAX, CONTACT.MAIL, CONTACT.ADRESSE1, CONTACT.ADRESSE2, CONTACT.ADRESSE3, CONTACT.ZC, CONTACT.VILLE, CONTACT.ETAT, CONTACT.DEFAUT, CONTACT.SITA, CONTACT.NOTE, CONTACT.IDDEPARTEMENT, CONTACT.IDTIERS, COORD.NOMSITE, DEPARTEMENT.LIBELLE AS DEPARTEMENT FROM CONTACT LEFT JOIN COORD ON CONTACT.IDSITE = COORD.IDCOORD LEFT JOIN DEPARTEMENT ON DEPARTEMENT.IDDEPARTEMENT = CONTACT.IDDEPARTEMENT WHERE CONTACT.IDCONTACT = " & IDContact

        ' Runs without calling Tool.setAccesBD, using dbAccess as created with the object or as
        ' last set by setAccesBD.
        Dim myDataset As DataSet = dbAccess.executeRequeteSelect(strSql, -1)

        IDPays = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("IDPAYS"), 0)
        IDSite = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("IDSITE"), 0)
        Nom = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("NOM"), "")
        Prenom = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("PRENOM"), "")
        Fonction = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("FONCTION"), "")

        Adresse1 = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("ADRESSE1"), "")
        Adresse2 = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("ADRESSE2"), "")
        Adresse3 = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("ADRESSE3"), "")
        ZC = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("ZC"), "")
        Ville = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("VILLE"), "")
        Etat = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("ETAT"), "")

        Tel = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("TEL"), "")
        Domicile = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("DOMICILE"), "")
        Portable = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("MOBILE"), "")
        Fax = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("FAX"), "")
        Mail = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("MAIL"), "")
        Defaut = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("DEFAUT"), False)
        SITA = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("SITA"), "")


        IDDepartement = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("IDDEPARTEMENT"), 0)
        Note = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("NOTE"), "")

        IDTiers = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("IDTIERS"), 0)

        NomSite = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("NOMSITE"), "")
        Departement = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("DEPARTEMENT"), "")
    End Sub

    ''' <summary>
    ''' Loads the default contact (DEFAUT = 1) of the given third party into this instance. With no
    ''' such row the fields stay as they were. With several, only Rows(0) is used, and since there
    ''' is no ORDER BY, which one that is is not fixed. NomSite and Departement are not refreshed
    ''' here.
    ''' </summary>
    Public Sub getDefautInfos(ByVal IDTiers As Integer)
        Dim strSql As String
        strSql = "SELECT CONTACT.IDPAYS, CONTACT.IDSITE, CONTACT.NOM, CONTACT.PRENOM, CONTACT.FONCTION, CONTACT.TEL, CONTACT.DOMICILE, CONTACT.MOBILE, CONTACT.FAX, CONTACT.MAIL, CONTACT.ADRESSE1, CONTACT.ADRESSE2, CONTACT.ADRESSE3, CONTACT.ZC, CONTACT.VILLE, CONTACT.ETAT, CONTACT.DEFAUT, CONTACT.SITA, CONTACT.IDDEPARTEMENT, CONTACT.NOTE FROM CONTACT WHERE CONTACT.DEFAUT = 1 AND CONTACT.IDTIERS = " & IDTiers

        Dim myDataset As DataSet = dbAccess.executeRequeteSelect(strSql, -1)
        If myDataset.Tables(0).Rows.Count > 0 Then
            IDPays = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("IDPAYS"), 0)
            IDSite = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("IDSITE"), 0)
            Nom = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("NOM"), "")
            Prenom = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("PRENOM"), "")
            Fonction = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("FONCTION"), "")

            Adresse1 = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("ADRESSE1"), "")
            Adresse2 = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("ADRESSE2"), "")
            Adresse3 = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("ADRESSE3"), "")
            ZC = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("ZC"), "")
            Ville = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("VILLE"), "")
            Etat = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("ETAT"), "")

            Tel = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("TEL"), "")
            Domicile = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("DOMICILE"), "")
            Portable = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("MOBILE"), "")
            Fax = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("FAX"), "")
            Mail = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("MAIL"), "")
            Defaut = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("DEFAUT"), False)
            SITA = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("SITA"), "")

            IDDepartement = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("IDDEPARTEMENT"), 0)
            Note = Converter.ConvertDBNull(myDataset.Tables(0).Rows(0).Item("NOTE"), "")

            ' Me is needed because the parameter hides the IDTiers field. The field is set from
            ' the argument only when a row was found.
            Me.IDTiers = IDTiers
        End If
    End Sub

    ''' <summary>
    ''' Inserts this contact as a new row and returns its ID. IDContact is replaced by the value
    ''' from Tool.getFirstID before the INSERT is built, so any earlier IDContact is lost. USER gets
    ''' IDUser and DATE gets the current time.
    ''' </summary>
    Public Function save(ByVal IDUser As Integer) As Integer
        Tool.setAccesBD(dbAccess)
        IDContact = Tool.getFirstID("CONTACT", "IDCONTACT")

        StringBuilder = New System.Text.StringBuilder

        StringBuilder.Append("INSERT INTO CONTACT(IDCONTACT, IDPAYS, NOM, PRENOM, FONCTION, ADRESSE1, ADRESSE2, ADRESSE3, ZC, VILLE, ETAT, TEL, DOMICILE, " & _
                                             "MOBILE, FAX, MAIL, DEFAUT, SITA, IDDEPARTEMENT, NOTE, IDTIERS, IDSITE, [USER], DATE) VALUES(")
        StringBuilder.Append(IDContact).Append(", ")
        ' The country is written unquoted as a number; see IDPays for what Long.Parse accepts.
        StringBuilder.Append(Long.Parse(IDPays, Globalization.CultureInfo.InvariantCulture)).Append(", """)
        ' Text values are wrapped in double quotes and passed through EchapperTexte so an embedded
        ' quote cannot end the literal. A Nothing value appends nothing and becomes an empty
        ' literal.
        StringBuilder.Append(EchapperTexte(Nom)).Append(""", """)
        StringBuilder.Append(EchapperTexte(Prenom)).Append(""", """)
        StringBuilder.Append(EchapperTexte(Fonction)).Append(""", """)
        StringBuilder.Append(EchapperTexte(Adresse1)).Append(""", """)
        StringBuilder.Append(EchapperTexte(Adresse2)).Append(""", """)
        StringBuilder.Append(EchapperTexte(Adresse3)).Append(""", """)
        StringBuilder.Append(EchapperTexte(ZC)).Append(""", """)
        StringBuilder.Append(EchapperTexte(Ville)).Append(""", """)
        StringBuilder.Append(EchapperTexte(Etat)).Append(""", """)
        StringBuilder.Append(EchapperTexte(Tel)).Append(""", """)
        StringBuilder.Append(EchapperTexte(Domicile)).Append(""", """)
        StringBuilder.Append(EchapperTexte(Portable)).Append(""", """)
        StringBuilder.Append(EchapperTexte(Fax)).Append(""", """)
        StringBuilder.Append(EchapperTexte(Mail)).Append(""", ")
        ' Convert.ToSingle turns True into 1 and False into 0, giving a numeric literal.
        StringBuilder.Append(Convert.ToSingle(Defaut)).Append(", """)
        StringBuilder.Append(EchapperTexte(SITA)).Append(""", ")
        StringBuilder.Append(IDDepartement).Append(", """)
        StringBuilder.Append(EchapperTexte(Note)).Append(""", ")
        StringBuilder.Append(IDTiers).Append(", ")
        StringBuilder.Append(IDSite).Append(", ")
        StringBuilder.Append(IDUser).Append(", """)
        ' Append calls the default ToString of Date, so the timestamp text follows the current
        ' culture; it is quoted like the text columns.
        StringBuilder.Append(Date.Now()).Append(""")")

        dbAccess.executeRequeteAction(StringBuilder.ToString(), -1)
        Return IDContact
    End Function

    ''' <summary>
    ''' Deletes the CONTACT row whose key is the current IDContact, so IDContact must already be
    ''' set, for example by getInfos or save. Like getInfos, it uses dbAccess without calling
    ''' Tool.setAccesBD.
    ''' </summary>
    Public Function del() As ArrayList
        StringBuilder = New System.Text.StringBuilder
        StringBuilder.Append("DELETE FROM CONTACT WHERE CONTACT.IDCONTACT = ").Append(IDContact)

        dbAccess.executeRequeteAction(StringBuilder.ToString(), -1)
    End Function

    ''' <summary>
    ''' Rewrites every stored column of the row keyed by IDContact from the current fields, with the
    ''' same quoting and conversions as save. USER is stamped with IDUser and DATE with the current
    ''' time. NomSite and Departement are not written.
    ''' </summary>
    Public Sub modify(ByVal IDUser As Integer)
        StringBuilder = New System.Text.StringBuilder

        StringBuilder.Append("UPDATE CONTACT SET IDPAYS = ").Append(Long.Parse(IDPays, Globalization.CultureInfo.InvariantCulture)).Append(", ")
        StringBuilder.Append("NOM = """).Append(EchapperTexte(Nom)).Append(""", ")
        StringBuilder.Append("PRENOM = """).Append(EchapperTexte(Prenom)).Append(""", ")
        StringBuilder.Append("FONCTION = """).Append(EchapperTexte(Fonction)).Append(""", ")
        StringBuilder.Append("ADRESSE1 = """).Append(EchapperTexte(Adresse1)).Append(""", ")
        StringBuilder.Append("ADRESSE2 = """).Append(EchapperTexte(Adresse2)).Append(""", ")
        StringBuilder.Append("ADRESSE3 = """).Append(EchapperTexte(Adresse3)).Append(""", ")
        StringBuilder.Append("ZC = """).Append(EchapperTexte(ZC)).Append(""", ")
        StringBuilder.Append("VILLE = """).Append(EchapperTexte(Ville)).Append(""", ")
        StringBuilder.Append("ETAT = """).Append(EchapperTexte(Etat)).Append(""", ")
        StringBuilder.Append("TEL = """).Append(EchapperTexte(Tel)).Append(""", ")
        StringBuilder.Append("DOMICILE = """).Append(EchapperTexte(Domicile)).Append(""", ")
        StringBuilder.Append("MOBILE = """).Append(EchapperTexte(Portable)).Append(""", ")
        StringBuilder.Append("FAX = """).Append(EchapperTexte(Fax)).Append(""", ")
        StringBuilder.Append("MAIL = """).Append(EchapperTexte(Mail)).Append(""", ")
        StringBuilder.Append("DEFAUT = ").Append(Convert.ToSingle(Defaut)).Append(", ")
        StringBuilder.Append("SITA = """).Append(EchapperTexte(SITA)).Append(""", ")
        StringBuilder.Append("IDDEPARTEMENT = ").Append(IDDepartement).Append(", ")
        StringBuilder.Append("NOTE = """).Append(EchapperTexte(Note)).Append(""", ")
        StringBuilder.Append("IDTIERS = ").Append(IDTiers).Append(", ")
        StringBuilder.Append("IDSITE = ").Append(IDSite).Append(", ")
        StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
        StringBuilder.Append("DATE = """).Append(Date.Now).Append(""" ")
        StringBuilder.Append("WHERE CONTACT.IDCONTACT = ").Append(IDContact)

        dbAccess.executeRequeteAction(StringBuilder.ToString(), -1)
    End Sub

    ''' <summary>
    ''' Tells whether a contact of the same third party already has exactly this Nom and Prenom; the
    ''' parameters hide the fields of the same names. With IDContact = 0, for a contact not yet
    ''' saved, no row is excluded. Otherwise the row with that IDContact is skipped, so a contact
    ''' checked against itself during an edit is not reported. Any nonzero result of the
    ''' single-value query reads as True.
    ''' </summary>
    Public Function DejaPresent(ByVal IDContact As Integer, ByVal Nom As String, ByVal Prenom As String, ByVal IDTiers As Integer) As Boolean
        StringBuilder = New System.Text.StringBuilder
        Dim myData As Integer
        If IDContact = 0 Then
            StringBuilder.Append("SELECT 1 FROM CONTACT WHERE CONTACT.NOM = """).Append(EchapperTexte(Nom)).Append(""" AND CONTACT.PRENOM = """).Append(EchapperTexte(Prenom)).Append(""" AND CONTACT.IDTIERS = ").Append(IDTiers)
        Else
            StringBuilder.Append("SELECT 1 FROM CONTACT WHERE CONTACT.NOM = """).Append(EchapperTexte(Nom)).Append(""" AND CONTACT.PRENOM = """).Append(EchapperTexte(Prenom)).Append(""" AND CONTACT.IDTIERS = ").Append(IDTiers).Append(" AND CONTACT.IDCONTACT <> ").Append(IDContact)
        End If
        myData = dbAccess.executeRequeteSelectUnique(StringBuilder.ToString(), -1)
        Return myData <> 0
    End Function

    ''' <summary>
    ''' Replaces the connection object that every query in this class runs on. It is required after
    ''' deserialization because dbAccess is not serialized.
    ''' </summary>
    Public Sub setAccesBD(ByVal dbAccess As DRADEREX_DBTools.CDBAccess)
        Me.dbAccess = dbAccess
    End Sub

    ''' <summary>
    ''' Doubles each double quote so the value can sit inside a double-quoted SQL literal, so Ab"c
    ''' becomes Ab""c. Nothing is returned as it is.
    ''' </summary>
    Private Function EchapperTexte(ByVal Valeur As String) As String
        If Valeur Is Nothing Then Return Valeur
        Return Valeur.Replace("""", """""")
    End Function
End Class
End Namespace
