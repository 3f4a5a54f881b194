Imports TelteRel
Imports DRADEREX_DBTools
Imports Microsoft.VisualBasic
Imports System.Collections
Imports System.Data
Imports System.Text
Imports System.Data.SqlClient


''' <summary>
''' Reads and writes rows of the BANETTE table and of configurable code tables by building SQL text
''' and sending it to a CDBAccess instance. CTray loads one BANETTE row into its public fields by
''' IDBanette, lists BANETTE rows for a site and SOUSTYPEDOC label, and inserts or updates a row.
''' CTable is given a table name, ID column, label column and optional extra column, and offers
''' listing, insert, update, delete and default lookup over that table. Both classes throw
''' DuplicateNameException before any write whose label already exists, take new IDs from
''' CTools.getFirstID, and stamp writes with the user ID and current time. Text values pass through
''' CTable.EchapperTexte before being placed between double quotes.
''' </summary>
<Serializable()> _
Public Class CTray
    Public IDBanette As Integer
    Public IDSousTypeDoc As Integer
    Public IDSite As Integer
    Public IDDepartement As Integer
    Public Banette As String
    Public Description As String
    ''' <summary>
    ''' Not serialized, so a deserialized instance needs setAccesBD before any query runs.
    ''' </summary>
    <NonSerialized()> Private dbAccess As New CDBAccess
    Private Tool As New CTools
    Private Converter As New CConvert

    Public Sub New()

    End Sub


    ''' <summary>
    ''' Lets callers share one CDBAccess instead of the one created at construction; call it before
    ''' any other method when the connection matters.
    ''' </summary>
    Public Sub setAccesBD(ByVal dbAccess As CDBAccess)
        Me.dbAccess = dbAccess
    End Sub

    ''' <summary>
    ''' With nullValue set, a placeholder row (IDBANETTE 0, other columns null) is joined by UNION
    ''' in front of the real rows, giving a selectable empty entry.
    ''' </summary>
    Public Function getListeOutletForDoc(ByVal SousTypeDoc As String, ByVal idSite As Integer, Optional ByVal nullValue As Boolean = False) As DataSet
        Dim rowNull As String = ""
        Dim Orderby As String = "BANETTE.LIBELLE"
        If nullValue Then
            rowNull = "select 0 as IDBANETTE, null as LIBELLE, null as DESCRIPTION, null as DEPARTEMENT union "
            ' Once the query is a UNION, ORDER BY can only name a result column, so the
            ' table-qualified BANETTE.LIBELLE is replaced by the output name LIBELLE.
            Orderby = "LIBELLE"
        End If

        Dim requete As String = rowNull & "SELECT IDBANETTE, BANETTE.LIBELLE, DESCRIPTION, DEPARTEMENT.LIBELLE AS DEPARTEMENT FROM BANETTE " & _
                                "INNER JOIN SOUSTYPEDOC ON BANETTE.IDSOUSTYPEDOC = SOUSTYPEDOC.IDSOUSTYPEDOC " & _
                                "INNER JOIN DEPARTEMENT ON BANETTE.IDDEPARTEMENT = DEPARTEMENT.IDDEPARTEMENT " & _
                                "WHERE IDSITE = " & idSite & " AND SOUSTYPEDOC.LIBELLE = """ & CStr(CTable.EchapperTexte(SousTypeDoc)) & """ " & _
                                "ORDER BY " & Orderby
        Return (dbAccess.executeRequeteSelect(requete))
    End Function

    ''' <summary>
    ''' Precondition: IDBanette must be set. When no row matches, every field keeps its previous
    ''' value.
    ''' </summary>
    Public Sub getInfos()
        Dim requete As String = "SELECT IDBANETTE, IDSOUSTYPEDOC, IDSITE, IDDEPARTEMENT, LIBELLE, DESCRIPTION FROM BANETTE WHERE IDBANETTE = " & IDBanette
        'Exécution requete
        Dim ds As DataSet = dbAccess.executeRequeteSelect(requete)


        If ds.Tables(0).Rows.Count > 0 Then
            With ds.Tables(0).Rows(0)
                ' Each column is read through ConvertDBNull with 0 or an empty string passed as
                ' the fallback value.
                IDBanette = Converter.ConvertDBNull(.Item("IDBANETTE"), 0)
                IDSousTypeDoc = Converter.ConvertDBNull(.Item("IDSOUSTYPEDOC"), 0)
                IDSite = Converter.ConvertDBNull(.Item("IDSITE"), 0)
                IDDepartement = Converter.ConvertDBNull(.Item("IDDEPARTEMENT"), 0)
                Banette = Converter.ConvertDBNull(.Item("LIBELLE"), "")
                Description = Converter.ConvertDBNull(.Item("DESCRIPTION"), "")
            End With
        End If
    End Sub

    Public Sub save(ByVal IDUser As Integer)
        ' Runs before the new ID is assigned, so the exclusion in DejaPresent uses whatever
        ' IDBanette holds at call time.
        If DejaPresent() Then Throw New DuplicateNameException
        ' CTools needs the same connection before getFirstID queries the table.
        Tool.setAccesBD(dbAccess)
        ' IDBanette is overwritten with the new ID, so after save the caller can read the ID of
        ' the inserted row from this field.
        IDBanette = Tool.getFirstID("BANETTE", "IDBANETTE")
        Dim requete As New StringBuilder
        requete.Append("INSERT INTO BANETTE(IDBANETTE, IDSITE, IDDEPARTEMENT, IDSOUSTYPEDOC, LIBELLE, DESCRIPTION, [USER], DATE) VALUES(").Append(IDBanette)
        requete.Append(", ").Append(IDSite)
        requete.Append(", ").Append(IDDepartement)
        requete.Append(", ").Append(IDSousTypeDoc)
        requete.Append(", """).Append(CTable.EchapperTexte(Banette))
        requete.Append(""", """).Append(CTable.EchapperTexte(Description))
        requete.Append(""", ").Append(IDUser)
        ' The timestamp is written with the invariant culture as an eight-digit year-month-day, a
        ' space, then 24-hour time, so the text does not depend on the machine's regional
        ' settings.
        requete.Append(", """).Append(Date.Now.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture))
        requete.Append(""")")
        'Exécution de la requete:
        dbAccess.executeRequeteAction(requete.ToString)
    End Sub

    Public Sub modify(ByVal IDUser As Integer)
        ' The duplicate check excludes this row through IDBanette, so keeping the same label on
        ' the same row does not throw.
        If DejaPresent() Then Throw New DuplicateNameException
        Dim requete As New StringBuilder
        requete.Append("UPDATE BANETTE SET ")
        requete.Append("IDSITE = ").Append(IDSite)
        requete.Append(", IDDEPARTEMENT = ").Append(IDDepartement)
        requete.Append(", IDSOUSTYPEDOC = ").Append(IDSousTypeDoc)
        requete.Append(", LIBELLE = """).Append(CTable.EchapperTexte(Banette))
        requete.Append(""", DESCRIPTION = """).Append(CTable.EchapperTexte(Description))
        requete.Append(""", [USER] = ").Append(IDUser)
        requete.Append(", DATE = """).Append(Date.Now.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture))
        ' IDBanette selects the row to update; it must already hold an existing ID, normally
        ' loaded through getInfos or set by save.
        requete.Append(""" WHERE IDBANETTE = ").Append(IDBanette)
        'Exécution de la requete:
        dbAccess.executeRequeteAction(requete.ToString)
    End Sub

    'Fonction utilitaire
    Private Function DejaPresent() As Boolean
        Dim requete As New StringBuilder
        requete.Append("SELECT 1 FROM BANETTE WHERE BANETTE.LIBELLE = """).Append(CTable.EchapperTexte(Banette))
        ' A label counts as a duplicate only within the same site and department and on a
        ' different IDBanette; IDSousTypeDoc is not part of the test.
        requete.Append(""" AND BANETTE.IDBANETTE <> ").Append(IDBanette)
        requete.Append(" AND BANETTE.IDSITE = ").Append(IDSite)
        requete.Append(" AND BANETTE.IDDEPARTEMENT = ").Append(IDDepartement)

        Dim nb As Integer = dbAccess.executeRequeteSelectUnique(requete.ToString)
        ' Any non-zero result from executeRequeteSelectUnique is treated as a match.
        Return (nb <> 0)
    End Function
End Class

<Serializable()> _
Public Class CTable
    ''' <summary>
    ''' The table and column names are not serialized, so only an instance built through the
    ''' constructor has them set.
    ''' </summary>
    <System.NonSerialized()> Private Table As String
    <System.NonSerialized()> Private ChampsID As String
    <System.NonSerialized()> Private ChampsLibelle As String
    <System.NonSerialized()> Private ChampsSupp As String

    <NonSerialized()> Private dbAccess As New CDBAccess
    Private Converter As New CConvert
    Private Tool As New CTools

    ''' <summary>
    ''' ChampsSupp is left as Nothing when the table has no extra column; getListe then returns two
    ''' columns, while getDefaut and modify with BooleenUnique use it directly.
    ''' </summary>
    Public Sub New(ByVal Table As String, ByVal ChampsID As String, ByVal ChampsLibelle As String, Optional ByVal ChampsSupp As String = Nothing)
        Me.Table = Table
        Me.ChampsID = ChampsID
        Me.ChampsLibelle = ChampsLibelle
        Me.ChampsSupp = ChampsSupp
    End Sub

    Public Function getListe() As DataSet
        Dim ds As New DataSet
        If ChampsSupp IsNot Nothing Then
            'Construction requete:
            Dim requete As New StringBuilder
            ' For example Table "T", ChampsID "ID", ChampsLibelle "LIB", ChampsSupp "DEF" gives
            ' SELECT ID, LIB, DEF FROM T ORDER BY LIB ASC.
            requete.Append("SELECT ").Append(ChampsID).Append(", ").Append(ChampsLibelle).Append(", ")
            requete.Append(ChampsSupp).Append(" FROM ").Append(Table).Append(" ORDER BY ").Append(ChampsLibelle).Append(" ASC")
            'Exécution requete
            ds = dbAccess.executeRequeteSelect(requete.ToString)
        Else
            'Construction requete:
            Dim requete As New StringBuilder
            requete.Append("SELECT ").Append(ChampsID).Append(", ").Append(ChampsLibelle).Append(" FROM ").Append(Table).Append(" ORDER BY ").Append(ChampsLibelle).Append(" ASC")
            'Exécution requete
            ds = dbAccess.executeRequeteSelect(requete.ToString)
        End If

        Return ds
    End Function

    Public Function getListeFiltre(ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False) As DataSet
        Tool.setAccesBD(dbAccess)
        ' Query building is delegated to CTools.CreerRequeteFiltre, which receives the ID and
        ' label columns and this table's FROM clause along with the filter values and user.
        Return (dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre("LIST_DESCRIPTION", IDUser, ChampsID & ", " & ChampsLibelle, "FROM " & Table, Filtre, "", False, DisplayAll, "", "", "", "")))

    End Function


    ''' <summary>
    ''' Champs and Valeurs are parallel lists in the same order; the loop runs over Champs.Count, so
    ''' Valeurs must hold at least that many items. Returns the new ID.
    ''' </summary>
    Public Function save(ByVal Champs As ArrayList, ByVal Valeurs As ArrayList, ByVal IDUser As Integer) As Integer
        'Vérif Doublon:
        If Table = "CATEGORIE" Then
            ' For CATEGORIE, Valeurs(0) must be the label and Valeurs(1) the IDTYPETIERS; for
            ' CERTIFFOURCODE, Valeurs(0) the label and Valeurs(1) the IDCERTIFFOURCAT.
            If CategorieDejaPresent(Valeurs.Item(0), 0, CInt(Valeurs.Item(1))) Then Throw New DuplicateNameException
        ElseIf Table = "CERTIFFOURCODE" Then
            If CertifCodeDejaPresent(Valeurs.Item(0), CInt(Valeurs.Item(1))) Then Throw New DuplicateNameException
        Else
            ' Every other table compares the last value against the label column, so callers must
            ' put the label last.
            If DejaPresent(Valeurs.Item(Valeurs.Count - 1)) Then Throw New DuplicateNameException
        End If
        Tool.setAccesBD(dbAccess)
        Dim IDMax As Integer = Tool.getFirstID(Me.Table, ChampsID)

        ' With As New, each of the two names gets its own StringBuilder.
        Dim requeteChamps, requeteValeurs As New StringBuilder
        requeteChamps.Append("(").Append(Me.ChampsID)
        requeteValeurs.Append("(").Append(IDMax)
        Dim i As Integer
        For i = 0 To Champs.Count - 1
            requeteChamps.Append(", ").Append(Champs.Item(i))
            ' Empty strings and Nothing both become SQL null; every other value, numbers included,
            ' is written quoted, e.g. Champs {LIBELLE}, Valeurs {"Foo"} gives (ID, LIBELLE,
            ' [USER], DATE) VALUES(n, "Foo", user, "time").
            If Valeurs.Item(i) = "" Or Valeurs.Item(i) Is Nothing Then
                requeteValeurs.Append(", ").Append("null").Append("")
            Else
                requeteValeurs.Append(", """).Append(EchapperTexte(Valeurs.Item(i))).Append("""")
            End If
        Next
        requeteChamps.Append(", [USER], DATE)")
        requeteValeurs.Append(", ").Append(IDUser).Append(", """).Append(DateTime.Now.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)).Append(""")")
        Dim requete As New StringBuilder
        requete.Append("INSERT INTO ").Append(Me.Table).Append(requeteChamps).Append(" VALUES").Append(requeteValeurs)
        'Exécution de la requete:
        Me.dbAccess.executeRequeteAction(requete.ToString)

        Return IDMax
    End Function


    ''' <summary>
    ''' VerifDoublon turns the duplicate check on; when it runs, the row being modified is excluded
    ''' through ID.
    ''' </summary>
    Public Sub modify(ByVal ID As Integer, ByVal Champs As ArrayList, ByVal Valeurs As ArrayList, ByVal VerifDoublon As Boolean, ByVal IDUser As Integer, Optional ByVal BooleenUnique As Boolean = False)
        If VerifDoublon Then
            If Table <> "CATEGORIE" Then
                If DejaPresent(Valeurs.Item(Valeurs.Count - 1), ID) Then Throw New DuplicateNameException()
            Else
                If CategorieDejaPresent(Valeurs.Item(0), ID, CInt(Valeurs.Item(1))) Then Throw New DuplicateNameException()
            End If


        End If
        ' Clears the ChampsSupp flag on every row before the update, so the update can set it on
        ' this row alone and getDefaut finds a single flagged row; doing it after would clear the
        ' new flag too.
        If BooleenUnique Then dbAccess.executeRequeteAction("UPDATE " & Table & " SET " & ChampsSupp & " = 0")
        Dim requeteChampsValeurs As New StringBuilder
        Dim i As Integer
        For i = 0 To Champs.Count - 1
            ' Only values that are numeric and not strings go unquoted; a numeric string such as
            ' "12" is quoted like text.
            If IsNumeric(Valeurs.Item(i)) AndAlso Not TypeOf Valeurs.Item(i) Is String Then
                requeteChampsValeurs.Append(Champs.Item(i)).Append(" = ").Append(Valeurs.Item(i)).Append(", ")
            ElseIf Valeurs.Item(i) = "" Or Valeurs.Item(i) Is Nothing Then
                requeteChampsValeurs.Append(Champs.Item(i)).Append(" = null ").Append(", ")
            Else
                requeteChampsValeurs.Append(Champs.Item(i)).Append(" = """).Append(EchapperTexte(Valeurs.Item(i))).Append(""", ")
            End If
        Next

        requeteChampsValeurs.Append("[USER] = ").Append(IDUser).Append(", ")
        requeteChampsValeurs.Append("DATE = """).Append(DateTime.Now.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)).Append("""")
        Dim requete As New StringBuilder
        requete.Append("UPDATE ").Append(Me.Table).Append(" SET ").Append(requeteChampsValeurs)
        requete.Append(" WHERE ").Append(Me.ChampsID).Append(" = ").Append(ID)
        'Exécution de la requete:
        Me.dbAccess.executeRequeteAction(requete.ToString)
    End Sub

    ''' <summary>
    ''' Returns the usage list from CTools.DejaUtilise without deleting anything when the ID is
    ''' still referenced; returns Nothing once the row has been deleted.
    ''' </summary>
    Public Function delete(ByVal ID As Integer) As ArrayList
        Tool.setAccesBD(dbAccess)
        Dim Usage As ArrayList = Tool.DejaUtilise(ID, Table)
        If Usage.Count > 0 Then
            Return Usage
        Else
            'Construction requete:
            Dim requete As New StringBuilder
            requete.Append("DELETE FROM ").Append(Me.Table).Append(" WHERE ").Append(Me.ChampsID).Append(" = ").Append(ID)
            'Exécution de la requete:
            Me.dbAccess.executeRequeteAction(requete.ToString)
            If Me.Table = "DEVISE" Then
                'Si on supprime une devise, on supprime aussi les taux associés
                requete = New StringBuilder
                ' TAUX rows are matched on the same ID column name as the DEVISE table.
                requete.Append("DELETE FROM TAUX WHERE ").Append(Me.ChampsID).Append(" = ").Append(ID)
                Me.dbAccess.executeRequeteAction(requete.ToString)
            End If
        End If
        Return Nothing
    End Function


    'Fonction utilitaire
    Private Function DejaPresent(ByVal Valeur As Object, Optional ByVal ID As Integer = 0) As Boolean
        Dim requete As New StringBuilder
        Dim nb As Integer
        If TypeOf (Valeur) Is String Then
            If ID <> 0 Then
                requete.Append("SELECT 1 FROM ").Append(Table).Append(" WHERE ").Append(ChampsLibelle).Append(" = """).Append(EchapperTexte(Valeur))
                requete.Append(""" AND ").Append(ChampsID).Append(" <> ").Append(ID)
            Else
                requete.Append("SELECT 1 FROM ").Append(Table).Append(" WHERE ").Append(ChampsLibelle).Append(" = """).Append(EchapperTexte(Valeur))
                requete.Append("""")
            End If
            nb = dbAccess.executeRequeteSelectUnique(requete.ToString)
        ElseIf IsNumeric(Valeur) Then
            If ID <> 0 Then
                requete.Append("SELECT 1 FROM ").Append(Table).Append(" WHERE ").Append(ChampsLibelle).Append(" = ").Append(Valeur)
                requete.Append(" AND ").Append(ChampsID).Append(" <> ").Append(ID)
            Else
                requete.Append("SELECT 1 FROM ").Append(Table).Append(" WHERE ").Append(ChampsLibelle).Append(" = ").Append(Valeur)
            End If
            nb = dbAccess.executeRequeteSelectUnique(requete.ToString)
        End If
        Return (nb <> 0)
    End Function

    Private Function CategorieDejaPresent(ByVal Valeur As Object, Optional ByVal ID As Integer = 0, Optional ByVal IDTypeTiers As Integer = 0) As Boolean
        Dim requete As New StringBuilder
        ' Label uniqueness for CATEGORIE holds within one IDTYPETIERS; a non-zero ID excludes the
        ' row being modified.
        If ID <> 0 Then
            requete.Append("SELECT 1 FROM CATEGORIE WHERE LIBELLE = """).Append(EchapperTexte(Valeur))
            requete.Append(""" AND IDCATEGORIE <> ").Append(ID)
            requete.Append(" AND IDTYPETIERS = ").Append(IDTypeTiers)
        Else
            requete.Append("SELECT 1 FROM CATEGORIE WHERE LIBELLE = """).Append(EchapperTexte(Valeur))
            requete.Append(""" AND IDTYPETIERS = ").Append(IDTypeTiers)
        End If
        Dim nb As Integer = dbAccess.executeRequeteSelectUnique(requete.ToString)

        Return (nb <> 0)
    End Function

    Private Function CertifCodeDejaPresent(ByVal CertifFourCode As Object, ByVal IDCertifFourCat As Integer) As Boolean
        Dim requete As New StringBuilder
        ' The same label may exist under different IDCERTIFFOURCAT values.
        requete.Append("SELECT 1 FROM CERTIFFOURCODE WHERE LIBELLE = """).Append(EchapperTexte(CertifFourCode)).Append(""" AND IDCERTIFFOURCAT = ").Append(IDCertifFourCat)

        Dim nb As Integer = dbAccess.executeRequeteSelectUnique(requete.ToString)
        Return (nb <> 0)
    End Function

    ''' <summary>
    ''' Returns a two-element array, ID then label, of the first row whose ChampsSupp equals 1; with
    ''' no such row both elements stay Nothing. ChampsSupp must be set.
    ''' </summary>
    Public Function getDefaut() As String()
        Dim defaut(1) As String
        Dim ds As DataSet
        'Exécution requete
        ds = dbAccess.executeRequeteSelect("SELECT " & ChampsID & ", " & ChampsLibelle & " FROM " & Table & " WHERE " & ChampsSupp & " = 1")
        If ds.Tables(0).Rows.Count > 0 Then
            defaut(0) = Converter.ConvertDBNull(ds.Tables(0).Rows(0).Item(ChampsID), 0)
            defaut(1) = Converter.ConvertDBNull(ds.Tables(0).Rows(0).Item(ChampsLibelle), "")
        End If
        Return (defaut)
    End Function


    Public Sub setAccesBD(ByVal dbAccess As CDBAccess)
        Me.dbAccess = dbAccess
    End Sub

    'Double les guillemets d'une valeur texte placée entre guillemets dans une requête
    Friend Shared Function EchapperTexte(ByVal Valeur As Object) As Object
        ' For example a"b becomes a""b; values that are not strings are returned unchanged.
        If TypeOf Valeur Is String Then Return CStr(Valeur).Replace("""", """""")
        Return Valeur
    End Function
End Class
