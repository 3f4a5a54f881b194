' Loads and stores the inspection results of one reception or shipment list, together with at most
' one linked discrepancy and its correction. getInfos fills Inspections and Discrepancy from the
' database: the active inspection defaults when IDInspectionList is not positive, the stored
' results otherwise. save inserts the results and modify updates them, and both hand off to
' EnregistreDiscrepancy when a discrepancy operator is set. The Type character picks the tables:
' "R" uses the E tables, any other value the S tables, and only "F" links the discrepancy through
' LGNS instead of LGNE. Every query runs through dbAccess, which setAccesBD can replace.
Imports DRADEREX_DBTools
Imports System.Text

<serializable()> _
Public Class CInspectionList

    ''' <summary>
    ''' Key of the list; zero or negative makes getInfos load the defaults instead of saved results,
    ''' and save and modify write it as the idinspectionlist of every row.
    ''' </summary>
    Public IDInspectionList As Integer

    ''' <summary>
    ''' One entry per inspection, sized by getInfos to the rows it reads; while it is Nothing, save
    ''' and modify do nothing at all, not even for the discrepancy.
    ''' </summary>
    Public Inspections() As SInspection
    <Serializable()> _
    Public Structure SInspection
        Public IDInspection As Integer
        ''' <summary>
        ''' Holds the default value when loaded from the definition tables, the stored result when
        ''' loaded from the result tables.
        ''' </summary>
        Public Valeur As Integer
    End Structure

    ''' <summary>
    ''' Created with every instance so getDiscrepancyState and save can read its fields without a
    ''' null check; an IDDiscrepancy of 0 means no database row exists yet.
    ''' </summary>
    Public Discrepancy As New SDiscrepancy
    <Serializable()> _
    Public Class SDiscrepancy

        ''' <summary>
        ''' Stays 0 until EnregistreDiscrepancy inserts the row, and is set back to 0 when the row
        ''' is deleted.
        ''' </summary>
        Public IDDiscrepancy As Integer

        ''' <summary>
        ''' A non-zero value is what makes save and modify write the discrepancy at all.
        ''' </summary>
        Public IDOperateurDiscrepancy As Integer
        Public OperateurDiscrepancy As String
        Public DateDiscrepancy As DateTime
        Public Discrepancy As String

        ''' <summary>
        ''' 0 means no NUMDOC row yet; EnregistreDiscrepancy then creates one from IDFormat and
        ''' Numero.
        ''' </summary>
        Public IDNumDoc As Integer
        ''' <summary>
        ''' Also stored as the NUMDOC label and checked for duplicates by DejaPresent; empty or
        ''' Nothing on an existing discrepancy deletes it.
        ''' </summary>
        Public Numero As String
        Public IDFormat As Integer

        Public IDOperateurValidation As Integer
        Public OperateurValidation As String

        Public DateLimite As DateTime

        ''' <summary>
        ''' Always instantiated so the loader and the writers can set and read its fields directly.
        ''' </summary>
        Public Correction As New SCorrection

    End Class
    <Serializable()> _
    Public Class SCorrection

        Public IDOperateurCorrection As Integer
        Public OperateurCorrection As String

        Public IDOperateurValidation As Integer
        Public OperateurValidation As String

        Public DateCorrection As DateTime
        Public Correction As String

        ''' <summary>
        ''' Written to the database as 1 or 0; once true together with a correction operator,
        ''' getDiscrepancyState reports the decision as no longer cancellable.
        ''' </summary>
        Public EntreeEnStock As Boolean
    End Class

    ''' <summary>
    ''' Left out of serialization, so a deserialized instance has no dbAccess and needs setAccesBD
    ''' before any query.
    ''' </summary>
    <NonSerialized()> _
    Private dbAccess As New CDBAccess
    ''' <summary>
    ''' Used for new keys through getFirstID; it is handed dbAccess right before each use in
    ''' EnregistreDiscrepancy.
    ''' </summary>
    Private Tool As New CTools
    Private Converter As New CConvert

    '################################################################################################################

    ' renvoit true si la décision de correction peut etre annulées, false sinon
    Public Shared Function getDiscrepancyState(ByVal il As CInspectionList) As Boolean

        ' Example: IDDiscrepancy 12, IDOperateurCorrection 3 and EntreeEnStock True give False;
        ' the same with EntreeEnStock False, or with no correction operator, gives True. A missing
        ' list or a discrepancy without key also gives False.
        If il Is Nothing OrElse il.Discrepancy.IDDiscrepancy = 0 OrElse (il.Discrepancy.Correction.IDOperateurCorrection <> 0 AndAlso il.Discrepancy.Correction.EntreeEnStock) Then

            Return False

        Else

            Return True

        End If

    End Function

    ' récupère les données liées aux inspections d'un reception/expedition
    Public Sub getInfos(ByVal Type As Char)

        Dim rs As DataSet

        ' Without a key there are no saved results, so the list is filled from the definitions and
        ' the discrepancy part is skipped entirely.
        If IDInspectionList <= 0 Then ' si pas d'id spécifié alors on envoit la liste

            If Type = "R" Then ' si type réception alors on utilise la table inspectione

                ' Only definitions with actif = 1 are listed, each starting from its valeurdef.
                rs = dbAccess.executeRequeteSelect("select inspectione.idinspection, inspectione.libelle, inspectione.valeurdef " & _
                                 "from inspectione where actif = 1")

            Else

                rs = dbAccess.executeRequeteSelect("select inspections.idinspection, inspections.libelle, inspections.valeurdef " & _
                                 "from inspections where actif = 1")

            End If

            ' When no rows come back, Inspections keeps whatever it held before, including
            ' Nothing.
            If Not rs.Tables(0).Rows.Count = 0 Then

                ReDim Inspections(rs.Tables(0).Rows.Count - 1)

                For i As Integer = 0 To rs.Tables(0).Rows.Count - 1

                    Inspections(i) = New SInspection

                    ' Column values are converted implicitly to Integer when assigned.
                    Inspections(i).IDInspection = rs.Tables(0).Rows(i)("IDINSPECTION")
                    Inspections(i).Valeur = rs.Tables(0).Rows(i)("VALEURDEF")

                Next

            Else

                'vide

            End If

        Else

            If Type = "R" Then ' si type réception alors on utilise la table inspectione 

                ' Type R reads the E result table and any other type the S one, filtered on this
                ' list's key.
                rs = dbAccess.executeRequeteSelect("select resultatinspectione.idinspection, resultatinspectione.valeur " & _
                     "from resultatinspectione where idinspectionlist = " & Me.IDInspectionList)

            Else ' sinon on utilise la table inspections

                rs = dbAccess.executeRequeteSelect("select resultatinspections.idinspection, resultatinspections.valeur " & _
                     "from resultatinspections where idinspectionlist = " & Me.IDInspectionList)

            End If

            If Not rs.Tables(0).Rows.Count = 0 Then

                ReDim Inspections(rs.Tables(0).Rows.Count - 1)

                For i As Integer = 0 To rs.Tables(0).Rows.Count - 1

                    Inspections(i) = New SInspection

                    Inspections(i).IDInspection = rs.Tables(0).Rows(i)("IDINSPECTION")
                    Inspections(i).Valeur = rs.Tables(0).Rows(i)("VALEUR")

                Next

            Else

                'vide

            End If

            ' The discrepancy is found through the lines table: only F uses LGNS, every other
            ' type, R included, uses LGNE.
            If Type = "F" Then

                ' Left joins keep the discrepancy when an operator or document is missing; each of
                ' the four UTILISATEUR aliases builds first name, space, last name for one role.
                rs = dbAccess.executeRequeteSelect("SELECT DISCREPANCY.IDDISCREPANCY, DISCREPANCY.IDNUMDOC, NUMDOC.IDFORMAT, DISCREPANCY.NUMDOC, DISCREPANCY.IDOPERATEURDISCREPANCY, " & _
                                 "UTILISATEURDISCREPANCY.PRENOM + "" "" + UTILISATEURDISCREPANCY.NOM AS OPERATEURDISCREPANCY, DISCREPANCY.IDOPDISVAL, UTILISATEURDISVAL.PRENOM + "" "" + UTILISATEURDISVAL.NOM AS OPDISVAL, DISCREPANCY.DATEDISCREPANCY, DISCREPANCY.COMDISCREPANCY, DISCREPANCY.IDOPERATEURCORRECTION, " & _
                                 "UTILISATEURCORRECTION.PRENOM + "" "" + UTILISATEURCORRECTION.NOM AS OPERATEURCORRECTION, DISCREPANCY.IDOPCORVAL, UTILISATEURCORVAL.PRENOM + "" "" + UTILISATEURCORVAL.NOM AS OPCORVAL, DISCREPANCY.DATECORRECTION, DISCREPANCY.COMCORRECTION, DISCREPANCY.ENTREESTOCK, DISCREPANCY.DATELIMITE " & _
                                 "FROM DISCREPANCY LEFT JOIN UTILISATEUR AS UTILISATEURDISCREPANCY ON DISCREPANCY.IDOPERATEURDISCREPANCY = UTILISATEURDISCREPANCY.IDUTILISATEUR " & _
                                "LEFT JOIN UTILISATEUR AS UTILISATEURCORRECTION ON DISCREPANCY.IDOPERATEURCORRECTION = UTILISATEURCORRECTION.IDUTILISATEUR LEFT JOIN UTILISATEUR AS UTILISATEURDISVAL ON DISCREPANCY.IDOPDISVAL = UTILISATEURDISVAL.IDUTILISATEUR LEFT JOIN UTILISATEUR AS UTILISATEURCORVAL ON DISCREPANCY.IDOPCORVAL = UTILISATEURCORVAL.IDUTILISATEUR LEFT JOIN NUMDOC ON NUMDOC.IDNUMDOC = DISCREPANCY.IDNUMDOC " & _
                                 "INNER JOIN LGNS ON LGNS.IDDISCREPANCY = DISCREPANCY.IDDISCREPANCY WHERE LGNS.IDINSPECTIONLIST = " & Me.IDInspectionList)

            Else

                rs = dbAccess.executeRequeteSelect("SELECT DISCREPANCY.IDDISCREPANCY, DISCREPANCY.IDNUMDOC, NUMDOC.IDFORMAT, DISCREPANCY.NUMDOC, DISCREPANCY.IDOPERATEURDISCREPANCY, " & _
                                 "UTILISATEURDISCREPANCY.PRENOM + "" "" + UTILISATEURDISCREPANCY.NOM AS OPERATEURDISCREPANCY, DISCREPANCY.IDOPDISVAL, UTILISATEURDISVAL.PRENOM + "" "" + UTILISATEURDISVAL.NOM AS OPDISVAL, DISCREPANCY.DATEDISCREPANCY, DISCREPANCY.COMDISCREPANCY, DISCREPANCY.IDOPERATEURCORRECTION, " & _
                                 "UTILISATEURCORRECTION.PRENOM + "" "" + UTILISATEURCORRECTION.NOM AS OPERATEURCORRECTION, DISCREPANCY.IDOPCORVAL, UTILISATEURCORVAL.PRENOM + "" "" + UTILISATEURCORVAL.NOM AS OPCORVAL, DISCREPANCY.DATECORRECTION, DISCREPANCY.COMCORRECTION, DISCREPANCY.ENTREESTOCK, DISCREPANCY.DATELIMITE " & _
                                 "FROM DISCREPANCY LEFT JOIN UTILISATEUR AS UTILISATEURDISCREPANCY ON DISCREPANCY.IDOPERATEURDISCREPANCY = UTILISATEURDISCREPANCY.IDUTILISATEUR " & _
                                 "LEFT JOIN UTILISATEUR AS UTILISATEURCORRECTION ON DISCREPANCY.IDOPERATEURCORRECTION = UTILISATEURCORRECTION.IDUTILISATEUR LEFT JOIN UTILISATEUR AS UTILISATEURDISVAL ON DISCREPANCY.IDOPDISVAL = UTILISATEURDISVAL.IDUTILISATEUR LEFT JOIN UTILISATEUR AS UTILISATEURCORVAL ON DISCREPANCY.IDOPCORVAL = UTILISATEURCORVAL.IDUTILISATEUR LEFT JOIN NUMDOC ON NUMDOC.IDNUMDOC = DISCREPANCY.IDNUMDOC " & _
                                 "INNER JOIN LGNE ON LGNE.IDDISCREPANCY = DISCREPANCY.IDDISCREPANCY WHERE LGNE.IDINSPECTIONLIST = " & Me.IDInspectionList)

            End If

            ' Only the first row is read, so one discrepancy per list is expected; with no rows
            ' the previous Discrepancy object is kept.
            If Not rs.Tables(0).Rows.Count = 0 Then

                ' A fresh object also brings a fresh Correction, so no value from an earlier load
                ' survives.
                Discrepancy = New SDiscrepancy

                ' Each column passes a fallback matching the field type: 0 for ids, empty string
                ' for text, DateTime.MinValue for dates and False for the stock flag.
                Discrepancy.IDDiscrepancy = Converter.ConvertDBNull(rs.Tables(0).Rows(0)("IDDISCREPANCY"), 0)
                Discrepancy.IDFormat = Converter.ConvertDBNull(rs.Tables(0).Rows(0)("IDFORMAT"), 0)
                Discrepancy.IDNumDoc = Converter.ConvertDBNull(rs.Tables(0).Rows(0)("IDNUMDOC"), 0)
                Discrepancy.Numero = Converter.ConvertDBNull(rs.Tables(0).Rows(0)("NUMDOC"), "")

                Discrepancy.IDOperateurDiscrepancy = Converter.ConvertDBNull(rs.Tables(0).Rows(0)("IDOPERATEURDISCREPANCY"), 0)
                Discrepancy.OperateurDiscrepancy = Converter.ConvertDBNull(rs.Tables(0).Rows(0)("OPERATEURDISCREPANCY"), "")
                Discrepancy.IDOperateurValidation = Converter.ConvertDBNull(rs.Tables(0).Rows(0)("IDOPDISVAL"), 0)
                Discrepancy.OperateurValidation = Converter.ConvertDBNull(rs.Tables(0).Rows(0)("OPDISVAL"), "")
                Discrepancy.DateDiscrepancy = Converter.ConvertDBNull(rs.Tables(0).Rows(0)("DATEDISCREPANCY"), DateTime.MinValue)
                Discrepancy.Discrepancy = Converter.ConvertDBNull(rs.Tables(0).Rows(0)("COMDISCREPANCY"), "")

                Discrepancy.Correction.IDOperateurCorrection = Converter.ConvertDBNull(rs.Tables(0).Rows(0)("IDOPERATEURCORRECTION"), 0)
                Discrepancy.Correction.OperateurCorrection = Converter.ConvertDBNull(rs.Tables(0).Rows(0)("OPERATEURCORRECTION"), "")
                Discrepancy.Correction.IDOperateurValidation = Converter.ConvertDBNull(rs.Tables(0).Rows(0)("IDOPCORVAL"), 0)
                Discrepancy.Correction.OperateurValidation = Converter.ConvertDBNull(rs.Tables(0).Rows(0)("OPCORVAL"), "")
                Discrepancy.Correction.DateCorrection = Converter.ConvertDBNull(rs.Tables(0).Rows(0)("DATECORRECTION"), DateTime.MinValue)
                Discrepancy.Correction.Correction = Converter.ConvertDBNull(rs.Tables(0).Rows(0)("COMCORRECTION"), "")
                Discrepancy.Correction.EntreeEnStock = Converter.ConvertDBNull(rs.Tables(0).Rows(0)("ENTREESTOCK"), False)

                Discrepancy.DateLimite = Converter.ConvertDBNull(rs.Tables(0).Rows(0)("DATELIMITE"), DateTime.MinValue)

            Else

                'vide

            End If

        End If

    End Sub

    ' sauvegarde la liste d'inspections pour une réception ou expédition
    Public Sub save(ByVal IDUser As Integer, ByVal Type As Char)

        ' With no inspections loaded nothing is written, and the discrepancy is skipped as well.
        If Not Me.Inspections Is Nothing Then

            If Type = "R" Then

                For i As Integer = 0 To Me.Inspections.GetUpperBound(0)

                    ' One insert per entry, all stamped with the same user and the current date
                    ' between double quotes.
                    Me.dbAccess.executeRequeteSelect("insert into resultatinspectione(idinspectionlist, idinspection, valeur, [user], date) values (" & _
                        Me.IDInspectionList & ", " & Me.Inspections(i).IDInspection & ", " & Me.Inspections(i).Valeur & _
                        ", " & IDUser & ", """ & Date.Now & """)")

                Next

            Else

                For i As Integer = 0 To Me.Inspections.GetUpperBound(0)

                    Me.dbAccess.executeRequeteSelect("insert into resultatinspections(idinspectionlist, idinspection, valeur, [user], date) values (" & _
                        Me.IDInspectionList & ", " & Me.Inspections(i).IDInspection & ", " & Me.Inspections(i).Valeur & _
                        ", " & IDUser & ", """ & Date.Now & """)")

                Next

            End If

            ' Only a discrepancy with an operator is written; otherwise the Discrepancy object is
            ' ignored.
            If Not Me.Discrepancy.IDOperateurDiscrepancy = 0 Then

                EnregistreDiscrepancy(IDUser)

            End If

        End If

    End Sub

    ' modifie la liste d'inspection pour une réception ou expédition
    Public Sub modify(ByVal IDUser As Integer, ByVal Type As Char, Optional ByVal flagRFDropshipment As Boolean = False)

        If Not Me.Inspections Is Nothing Then

            If Type = "R" Then

                For i As Integer = 0 To Me.Inspections.GetUpperBound(0)

                    ' Rows are matched on inspection id plus list id; an entry with no stored row
                    ' changes nothing and no row is added.
                    Me.dbAccess.executeRequeteAction("UPDATE RESULTATINSPECTIONE SET " & _
                        "VALEUR = " & Me.Inspections(i).Valeur & _
                        ", [USER] = " & IDUser & ", DATE = """ & Date.Now & """" & _
                        " WHERE IDINSPECTION = " & Me.Inspections(i).IDInspection & _
                        " AND IDINSPECTIONLIST = " & Me.IDInspectionList)

                Next

            Else

                For i As Integer = 0 To Me.Inspections.GetUpperBound(0)

                    Me.dbAccess.executeRequeteAction("UPDATE RESULTATINSPECTIONS SET " & _
                        "VALEUR = " & Me.Inspections(i).Valeur & _
                        ", [USER] = " & IDUser & ", DATE = """ & Date.Now & """" & _
                        " WHERE IDINSPECTION = " & Me.Inspections(i).IDInspection & _
                        " AND IDINSPECTIONLIST = " & Me.IDInspectionList)

                Next

            End If

            ' Same discrepancy step as in save, so modify can create, update or delete it.
            If Not Me.Discrepancy.IDOperateurDiscrepancy = 0 Then

                EnregistreDiscrepancy(IDUser)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Creates, updates or deletes the discrepancy row depending on IDDiscrepancy and Numero,
    ''' creating the NUMDOC row first when IDNumDoc is 0.
    ''' </summary>
    Private Sub EnregistreDiscrepancy(ByVal IDUser)
        If Me.Discrepancy.IDDiscrepancy = 0 Then

            ' Checked before any key is allocated or row written, so a duplicate number throws
            ' without writing anything; with IDDiscrepancy still 0 the check matches any
            ' discrepancy carrying that number.
            If DejaPresent() Then
                Throw New DuplicateNameException
            End If

            Tool.setAccesBD(dbAccess)
            ' The new key is stored on the object before the insert, so a later modify takes the
            ' update branch.
            Me.Discrepancy.IDDiscrepancy = Tool.getFirstID("DISCREPANCY", "IDDISCREPANCY")

            ' No document row yet: allocate a NUMDOC key, insert the row with Numero as label,
            ' then advance the format counter.
            If Discrepancy.IDNumDoc = 0 Then
                Me.Discrepancy.IDNumDoc = Tool.getFirstID("NUMDOC", "IDNUMDOC")

                Dim InsertNumDoc As New System.Text.StringBuilder
                InsertNumDoc.Append("INSERT INTO NUMDOC(IDNUMDOC, IDFORMAT, LIBELLE, [USER], DATE) VALUES(")
                InsertNumDoc.Append(Me.Discrepancy.IDNumDoc).Append(", ")
                InsertNumDoc.Append(Me.Discrepancy.IDFormat).Append(", """)
                InsertNumDoc.Append(EchapperTexte(Me.Discrepancy.Numero)).Append(""", ")
                InsertNumDoc.Append(IDUser).Append(", """)
                ' The date is concatenated as text, so its format follows the current culture
                ' settings.
                InsertNumDoc.Append(DateTime.Now).Append(""")")
                dbAccess.executeRequeteAction(InsertNumDoc.ToString)

                Dim sqlUpdate As New StringBuilder
                Dim DocT As New CDocType
                DocT.setDBAccess(dbAccess)
                ' tryToAnnuleResa runs before the counter of the format is advanced by its
                ' INCREMENT; counters with an empty INCREMENT are not touched.
                DocT.tryToAnnuleResa(Me.Discrepancy.IDFormat, Me.Discrepancy.Numero)
                sqlUpdate.Append("UPDATE FORMATTYPECOMPTEUR SET VALEUR = VALEUR + INCREMENT WHERE INCREMENT <> '' AND IDFORMAT = ").Append(Me.Discrepancy.IDFormat)
                dbAccess.executeRequeteAction(sqlUpdate.ToString)
            End If

            ' The Boolean stock flag goes through Convert.ToSingle, giving 1 for True and 0 for
            ' False; text fields pass through EchapperTexte.
            dbAccess.executeRequeteAction("INSERT INTO DISCREPANCY(IDDISCREPANCY, " & _
                                                                  "IDNUMDOC, " & _
                                                                  "NUMDOC, " & _
                                                                  "IDOPERATEURDISCREPANCY, " & _
                                                                  "IDOPDISVAL, " & _
                                                                  "DATEDISCREPANCY, " & _
                                                                  "COMDISCREPANCY, " & _
                                                                  "IDOPERATEURCORRECTION, " & _
                                                                  "IDOPCORVAL, " & _
                                                                  "DATECORRECTION, " & _
                                                                  "COMCORRECTION, " & _
                                                                  "ENTREESTOCK, " & _
                                                                  "DATELIMITE, " & _
                                                                  "[USER], DATE) VALUES(" & _
                                                                  Me.Discrepancy.IDDiscrepancy & ", " & _
                                                                  Me.Discrepancy.IDNumDoc & ", """ & _
                                                                  EchapperTexte(Me.Discrepancy.Numero) & """, " & _
                                                                  Me.Discrepancy.IDOperateurDiscrepancy & ", " & _
                                                                  Me.Discrepancy.IDOperateurValidation & ", """ & _
                                                                  Me.Discrepancy.DateDiscrepancy & """, """ & _
                                                                  EchapperTexte(Me.Discrepancy.Discrepancy) & """, " & _
                                                                  Me.Discrepancy.Correction.IDOperateurCorrection & ", " & _
                                                                  Me.Discrepancy.Correction.IDOperateurValidation & ", """ & _
                                                                  Me.Discrepancy.Correction.DateCorrection & """, """ & _
                                                                  EchapperTexte(Me.Discrepancy.Correction.Correction) & """, " & _
                                                                  Convert.ToSingle(Me.Discrepancy.Correction.EntreeEnStock) & ", """ & _
                                                                  Me.Discrepancy.DateLimite & """, " & _
                                                                  IDUser & ", """ & _
                                                                  DateTime.Now & """)")
        Else

            ' In VB a String compared to Nothing is also equal when it is "", so an empty number
            ' deletes the row; e.g. key 12 with Numero "" removes row 12.
            If Me.Discrepancy.Numero = Nothing Then

                dbAccess.executeRequeteAction("DELETE FROM DISCREPANCY " & _
                                                "WHERE IDDISCREPANCY = " & _
                                                Me.Discrepancy.IDDiscrepancy)

                ' Resetting the key makes a later save with a number insert a new row.
                Me.Discrepancy.IDDiscrepancy = 0

            Else

                ' Same duplicate check, now excluding this discrepancy's own row through
                ' IDDISCREPANCY <> its key.
                If DejaPresent() Then
                    Throw New DuplicateNameException
                End If

                ' Same NUMDOC creation path as for a new discrepancy, taken when the existing
                ' discrepancy still has no document row.
                If Discrepancy.IDNumDoc = 0 Then
                    Tool.setAccesBD(dbAccess)
                    Me.Discrepancy.IDNumDoc = Tool.getFirstID("NUMDOC", "IDNUMDOC")
                    Dim InsertNumDoc As New System.Text.StringBuilder
                    InsertNumDoc.Append("INSERT INTO NUMDOC(IDNUMDOC, IDFORMAT, LIBELLE, [USER], DATE) VALUES(")
                    InsertNumDoc.Append(Me.Discrepancy.IDNumDoc).Append(", ")
                    InsertNumDoc.Append(Me.Discrepancy.IDFormat).Append(", """)
                    InsertNumDoc.Append(EchapperTexte(Me.Discrepancy.Numero)).Append(""", ")
                    InsertNumDoc.Append(IDUser).Append(", """)
                    InsertNumDoc.Append(DateTime.Now).Append(""")")
                    dbAccess.executeRequeteAction(InsertNumDoc.ToString)

                    Dim sqlUpdate As New StringBuilder
                    Dim DocT As New CDocType
                    DocT.setDBAccess(dbAccess)
                    DocT.tryToAnnuleResa(Me.Discrepancy.IDFormat, Me.Discrepancy.Numero)
                    sqlUpdate.Append("UPDATE FORMATTYPECOMPTEUR SET VALEUR = VALEUR + INCREMENT WHERE INCREMENT <> '' AND IDFORMAT = ").Append(Me.Discrepancy.IDFormat)
                    dbAccess.executeRequeteAction(sqlUpdate.ToString)
                End If

                ' Rewrites every column from the in-memory object, so each field must hold its
                ' current value before this runs.
                dbAccess.executeRequeteAction("UPDATE DISCREPANCY SET " & _
                                              "IDNUMDOC = " & Me.Discrepancy.IDNumDoc & _
                                              ", NUMDOC = """ & EchapperTexte(Me.Discrepancy.Numero) & """" & _
                                              ", IDOPERATEURDISCREPANCY = " & Me.Discrepancy.IDOperateurDiscrepancy & _
                                              ", IDOPDISVAL = " & Me.Discrepancy.IDOperateurValidation & _
                                              ", DATEDISCREPANCY = """ & Me.Discrepancy.DateDiscrepancy & """" & _
                                              ", COMDISCREPANCY = """ & EchapperTexte(Me.Discrepancy.Discrepancy) & """" & _
                                              ", IDOPERATEURCORRECTION = " & Me.Discrepancy.Correction.IDOperateurCorrection & _
                                              ", IDOPCORVAL = " & Me.Discrepancy.Correction.IDOperateurValidation & _
                                              ", DATECORRECTION = """ & Me.Discrepancy.Correction.DateCorrection & """" & _
                                              ", COMCORRECTION = """ & EchapperTexte(Me.Discrepancy.Correction.Correction) & """" & _
                                              ", ENTREESTOCK = " & Convert.ToSingle(Me.Discrepancy.Correction.EntreeEnStock) & _
                                              ", DATELIMITE = """ & Me.Discrepancy.DateLimite & """" & _
                                              ", [USER] = " & IDUser & _
                                              ", DATE = """ & DateTime.Now & """" & _
                                              " WHERE IDDISCREPANCY = " & Me.Discrepancy.IDDiscrepancy)

            End If

        End If
    End Sub

    ''' <summary>
    ''' Lets callers share one database access object, and restores it on a deserialized instance.
    ''' </summary>
    Public Sub setAccesBD(ByVal dbAccess As CDBAccess)

        Me.dbAccess = dbAccess

    End Sub

    Public Function DejaPresent() As Boolean
        ' True when another discrepancy already carries this number; the selected 1, or the 0
        ' fallback, converts implicitly to Boolean.
        Return Converter.ConvertDBNull(Me.dbAccess.executeRequeteSelectUnique("SELECT 1 FROM DISCREPANCY WHERE NUMDOC = """ & EchapperTexte(Me.Discrepancy.Numero) & """ AND IDDISCREPANCY <> " & Me.Discrepancy.IDDiscrepancy), 0)
    End Function

    ' double les guillemets d'un texte placé entre guillemets dans une requête
    Private Shared Function EchapperTexte(ByVal texte As String) As String
        ' Nothing passes through unchanged, and concatenating it with & then adds an empty string.
        If texte Is Nothing Then
            Return texte
        End If
        ' Example: ab"c becomes ab""c, which reads back as ab"c inside a quoted value.
        Return texte.Replace("""", """""")
    End Function

End Class
