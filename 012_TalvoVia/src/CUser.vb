Imports System.Text
Imports DRADEREX_DBTools

<Serializable()> _
Public Class CUser
    ''' <summary>
    ''' Zero means the user is not yet identified: getInfos then looks the user up by Login and
    ''' Password instead of by ID. VerifPresent excludes this ID when it checks for duplicates.
    ''' </summary>
    Public IDUser As Integer
    Public Nom As String
    Public Prenom As String
    Public Mail As String
    Public IDGroupe As Integer
    Public Login As String
    Public Password As String
    Public Active As Boolean
    ''' <summary>
    ''' Holds the site IDs read from UTILISATEURSITE. save and modify rewrite the link rows from
    ''' this array, and a Nothing array inserts no site rows.
    ''' </summary>
    Public Sites As Integer()
    Public PersonnalData As Boolean
    Public ExchangeRate As Boolean
    Public Commercial As Boolean
    Public Commission As Decimal
    Public AfficherMenu As Boolean
    ''' <summary>
    ''' The three preference DataSets are filled only by getInfos. They read the per-user rows that
    ''' save copies from the default tables.
    ''' </summary>
    Public PrefSpread As DataSet
    Public PrefColor As DataSet
    Public PrefVarious As DataSet

    ''' <summary>
    ''' Set only when getInfos identifies the user by login. CloseSession updates the SESSION row
    ''' that has this ID.
    ''' </summary>
    Public IDSession As Integer

    ''' <summary>
    ''' This field is not serialized, so after deserialization it is Nothing until setAccesBD
    ''' supplies a connection object again.
    ''' </summary>
    <NonSerialized()> Private dbAccess As New CDBAccess
    Private Converter As New CConvert
    Private Tool As New CTools
    <NonSerialized()> _
    Private Table As CTable

    Public SessionUser As Integer

    ''' <summary>
    ''' Counts the users whose ACTIVE column is 1. The single value returned is converted implicitly
    ''' to Integer.
    ''' </summary>
    Function GetActiveUsers() As Integer

        Return dbAccess.executeRequeteSelectUnique("select count(idutilisateur) from utilisateur where active = 1")

    End Function

    ''' <summary>
    ''' Decides whether the edition's user limit still leaves room. With starttest True, one active
    ''' user is left out of the count. For the PME edition with 14 active users, n becomes 13 and 13
    ''' &lt; 14 returns True; without it, 14 &lt; 14 returns False.
    ''' </summary>
    Function AllowNewUsers(ByVal starttest As Boolean) As Boolean

        Dim n As Integer = GetActiveUsers()
        If starttest = True Then
            n = n - 1
        End If

        ' The stored SPM_Distribution constant is converted to the enum. Any value that matches
        ' none of the three named editions falls to the Case Else limit of 2.
        Dim version As eSPM_Distribution = dbAccess.executeRequeteSelectUnique("select valeur from const where nom = 'SPM_Distribution'")

        Select Case version

            Case eSPM_Distribution.Edition_Ent
                Return n < 100

            Case eSPM_Distribution.Edition_PME
                Return n < 14

            Case eSPM_Distribution.Edition_Perso
                Return n < 7

            Case Else

                Return n < 2

        End Select

    End Function

    ''' <summary>
    ''' The RIGHT JOIN keeps every group, so a group with no users appears as one row whose user
    ''' columns are null. Rows are sorted by group label, then by name and first name.
    ''' </summary>
    Public Function getListe() As DataSet
        Return dbAccess.executeRequeteSelect("SELECT IDUTILISATEUR, NOM, PRENOM, GROUPE.IDGROUPE, LIBELLE FROM UTILISATEUR RIGHT JOIN GROUPE ON UTILISATEUR.IDGROUPE = GROUPE.IDGROUPE ORDER BY LIBELLE ASC, NOM ASC, PRENOM ASC")

    End Function

    ''' <summary>
    ''' Returns only users with COMMERCIAL = 1. Their first name and name are joined by a space into
    ''' a single NOM column.
    ''' </summary>
    Public Function getListeCommerciaux() As DataSet
        Return dbAccess.executeRequeteSelect("SELECT IDUTILISATEUR, PRENOM + ' ' + NOM AS NOM FROM UTILISATEUR WHERE UTILISATEUR.COMMERCIAL = 1")

    End Function

    ''' <summary>
    ''' Loads the user by ID, or by Login and Password when IDUser is 0, and only in that login case
    ''' opens a SESSION row. Only the first matching row is read. When no row matches, every field
    ''' keeps its previous value and nothing else is queried.
    ''' </summary>
    Public Sub getInfos(Optional ByVal SPMVersion As String = "")
        Dim DS As DataSet
        Dim Requete As New StringBuilder
        ' This local shadows the Login field, which is why the field is reached through Me.Login
        ' below.
        Dim Login As Boolean = False
        Dim i As Integer
        If IDUser = 0 Then
            Requete.Append("SELECT IDUTILISATEUR, NOM, PRENOM, MAIL, LOGIN, PASSWORD, IDGROUPE, PERSO, TAUX, ACTIVE, MENU, COMMERCIAL, COMMISSION FROM UTILISATEUR WHERE LOGIN = """).Append(ProtegerTexte(Me.Login)).Append(""" AND PASSWORD = """).Append(ProtegerTexte(Me.Password)).Append("""")
            Login = True
        Else
            Requete.Append("SELECT IDUTILISATEUR, NOM, PRENOM, MAIL, LOGIN, PASSWORD, IDGROUPE, PERSO, TAUX, ACTIVE, MENU, COMMERCIAL, COMMISSION FROM UTILISATEUR WHERE IDUTILISATEUR = ").Append(IDUser)
        End If

        DS = dbAccess.executeRequeteSelect(Requete.ToString)

        If DS.Tables(0).Rows.Count > 0 Then

            ' IDUser is overwritten here, so after a login lookup the site and preference queries
            ' run against the ID that was found.
            IDUser = Converter.ConvertDBNull(DS.Tables(0).Rows(0).Item("IDUTILISATEUR"), 0)
            Nom = Converter.ConvertDBNull(DS.Tables(0).Rows(0).Item("NOM"), "")
            Prenom = Converter.ConvertDBNull(DS.Tables(0).Rows(0).Item("PRENOM"), "")
            Mail = Converter.ConvertDBNull(DS.Tables(0).Rows(0).Item("MAIL"), "")
            Me.Login = Converter.ConvertDBNull(DS.Tables(0).Rows(0).Item("LOGIN"), "")
            Me.Password = Converter.ConvertDBNull(DS.Tables(0).Rows(0).Item("PASSWORD"), "")
            IDGroupe = Converter.ConvertDBNull(DS.Tables(0).Rows(0).Item("IDGROUPE"), 0)
            PersonnalData = Converter.ConvertDBNull(DS.Tables(0).Rows(0).Item("PERSO"), False)
            ExchangeRate = Converter.ConvertDBNull(DS.Tables(0).Rows(0).Item("TAUX"), False)
            Active = Converter.ConvertDBNull(DS.Tables(0).Rows(0).Item("ACTIVE"), False)
            AfficherMenu = Converter.ConvertDBNull(DS.Tables(0).Rows(0).Item("MENU"), False)
            Commercial = Converter.ConvertDBNull(DS.Tables(0).Rows(0).Item("COMMERCIAL"), False)
            Commission = Converter.ConvertDBNull(DS.Tables(0).Rows(0).Item("COMMISSION"), 0)

            If Login = True Then

                ' Tool is given this connection object before getFirstID is called. The result of
                ' getFirstID becomes the session ID that CloseSession uses later.
                Tool.setAccesBD(dbAccess)
                IDSession = Tool.getFirstID("SESSION", "IDSESSION")

                ' The VERSION column is written only when a version string was passed; otherwise
                ' the row is inserted without it.
                If SPMVersion <> "" Then

                    dbAccess.executeRequeteAction("INSERT INTO SESSION(IDSESSION, NOM, PRENOM, DATEDEBUT, VERSION) VALUES(" & IDSession & ", """ & ProtegerTexte(Me.Nom) & """, """ & ProtegerTexte(Me.Prenom) & """, getdate(), """ & ProtegerTexte(SPMVersion) & """)")

                Else

                    dbAccess.executeRequeteAction("INSERT INTO SESSION(IDSESSION, NOM, PRENOM, DATEDEBUT) VALUES(" & IDSession & ", """ & ProtegerTexte(Me.Nom) & """, """ & ProtegerTexte(Me.Prenom) & """, getdate())")

                End If

            End If

            DS = dbAccess.executeRequeteSelect("SELECT UTILISATEURSITE.IDSITE FROM UTILISATEURSITE WHERE IDUTILISATEUR = " & IDUser)

            ' Sites is replaced only when link rows exist. A user with none keeps whatever array
            ' was there before, possibly Nothing.
            If DS.Tables(0).Rows.Count > 0 Then

                ReDim Sites(DS.Tables(0).Rows.Count - 1)

                For i = 0 To DS.Tables(0).Rows.Count - 1
                    Sites(i) = DS.Tables(0).Rows(i).Item("IDSITE")
                Next

            End If

            ' Restricted to SPREAD rows whose NEW is null, which matches the filter save uses when
            ' it copies default column preferences. RANG is shifted by the spread's NBCOLCACHEES,
            ' so a stored rank of 2 with 3 hidden columns yields 5.
            PrefSpread = dbAccess.executeRequeteSelect("SELECT SPREAD.NOM, " & _
                                                       "SPREADCOLONNE.HEADER, " & _
                                                       "PREFSPREAD.VISIBLE, " & _
                                                       "PREFSPREAD.RANG + SPREAD.NBCOLCACHEES AS RANG " & _
                                                       "FROM PREFSPREAD INNER JOIN SPREADCOLONNE ON SPREADCOLONNE.IDCOLONNE = PREFSPREAD.IDCOLONNE " & _
                                                       "INNER JOIN SPREAD ON SPREAD.IDSPREAD = SPREADCOLONNE.IDSPREAD " & _
                                                       "WHERE PREFSPREAD.IDUTILISATEUR = " & IDUser & " AND SPREAD.NEW IS NULL")

            PrefColor = dbAccess.executeRequeteSelect("SELECT COULEUR.NOM, PREFCOULEUR.R, PREFCOULEUR.V, PREFCOULEUR.B, CATCOULEUR.NOM " & _
                                                      "FROM PREFCOULEUR INNER JOIN COULEUR ON COULEUR.IDCOULEUR = PREFCOULEUR.IDCOULEUR " & _
                                                      "INNER JOIN CATCOULEUR ON CATCOULEUR.IDCAT = COULEUR.IDCAT " & _
                                                      "WHERE PREFCOULEUR.IDUTILISATEUR = " & IDUser)

            PrefVarious = dbAccess.executeRequeteSelect("SELECT PARAMDIVERS.IDPARAMDIVERS, PARAMDIVERS.NOM, PREFDIVERS.VALEUR " & _
                                                        "FROM PREFDIVERS INNER JOIN PARAMDIVERS ON PREFDIVERS.IDPARAMDIVERS = PARAMDIVERS.IDPARAMDIVERS " & _
                                                        "WHERE PREFDIVERS.IDUTILISATEUR = " & IDUser)
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 when Table.delete reports nothing left undeleted. Otherwise it returns minus the
    ''' ERREUR session ID under which the undeleted entries were logged, so a negative result points
    ''' the caller to ERREUR.
    ''' </summary>
    Public Function delete(ByVal NomUser As String) As Integer
        Dim RB, i As Integer
        Dim requete As StringBuilder

        ' Table is rebuilt on each call and is not serialized. Both helpers are pointed at this
        ' class's connection before use.
        Table = New CTable("UTILISATEUR", "IDUTILISATEUR", "LOGIN")
        Dim ArrayList As New ArrayList

        Table.setAccesBD(dbAccess)
        Tool.setAccesBD(dbAccess)

        Try
            ArrayList = Table.delete(IDUser)

            ' Only a Nothing result counts as a full deletion and triggers removal of the
            ' dependent rows. A list that is not Nothing but empty neither logs nor cleans up.
            If Not ArrayList Is Nothing Then
                'Des lignes n'ont pas été supprimées
                If ArrayList.Count > 0 Then
                    If RB = 0 Then
                        'Que l'on initialise avec la table ERREUR
                        RB = Tool.getFirstID("ERREUR", "IDSESSION")
                    End If

                    For i = 0 To ArrayList.Count - 1
                        ' NomUser is placed between single quotes, so its single quotes are
                        ' doubled. The list entry uses the default double-quote delimiter.
                        dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & RB & ", '" & ProtegerTexte(NomUser, "'") & "', """ & ProtegerTexte(CStr(ArrayList(i))) & """)")
                    Next
                End If
            Else
                'On a supprimé l'utilisateur alors on supprime les autres éléments spécifiques à l'utilisateur
                requete = New StringBuilder
                ' The site links and the three preference tables are removed in turn, each keyed
                ' by IDUser.
                requete.Append("DELETE FROM UTILISATEURSITE WHERE IDUTILISATEUR = ").Append(IDUser)
                dbAccess.executeRequeteAction(requete.ToString)

                requete = New StringBuilder
                requete.Append("DELETE FROM PREFSPREAD WHERE IDUTILISATEUR = ").Append(IDUser)
                dbAccess.executeRequeteAction(requete.ToString)

                requete = New StringBuilder
                requete.Append("DELETE FROM PREFCOULEUR WHERE IDUTILISATEUR = ").Append(IDUser)
                dbAccess.executeRequeteAction(requete.ToString)

                requete = New StringBuilder
                requete.Append("DELETE FROM PREFDIVERS WHERE IDUTILISATEUR = ").Append(IDUser)
                dbAccess.executeRequeteAction(requete.ToString)
            End If
        Catch ex As Exception
            Throw ex
        End Try

        ' If getFirstID gave 12, the caller receives -12; RB stays 0 when nothing was logged.
        Return 0 - RB

    End Function

    ''' <summary>
    ''' Inserts a new user, seeds its preferences from the defaults and returns the new ID.
    ''' VerifPresent runs first, so a duplicate name pair or login throws DuplicateNameException
    ''' before anything is written.
    ''' </summary>
    Function save(ByVal IDUtilisateur As Integer) As Integer
        Dim requete As StringBuilder
        ' This local shadows the field. The new ID is returned, but the object's own IDUser is
        ' left unchanged.
        Dim IDUser As Integer
        Dim i As Integer
        Dim requete2 As String
        VerifPresent()
        Tool.setAccesBD(dbAccess)
        IDUser = Tool.getFirstID("UTILISATEUR", "IDUTILISATEUR")

        requete = New StringBuilder

        requete.Append("INSERT INTO UTILISATEUR(IDUTILISATEUR, NOM, PRENOM, MAIL, LOGIN, PASSWORD, IDGROUPE, PERSO, TAUX, ACTIVE, MENU, COMMERCIAL, COMMISSION, [USER], DATE) VALUES(").Append(IDUser).Append(", """)
        requete.Append(ProtegerTexte(Nom)).Append(""", """)
        requete.Append(ProtegerTexte(Prenom)).Append(""", """)
        requete.Append(ProtegerTexte(Mail)).Append(""", """)
        requete.Append(ProtegerTexte(Login)).Append(""", """)
        requete.Append(ProtegerTexte(Password)).Append(""", ")
        requete.Append(IDGroupe).Append(", ")
        ' Convert.ToSingle turns each Boolean into 1 or 0. MENU is always written as 1 for a new
        ' user.
        requete.Append(Convert.ToSingle(PersonnalData)).Append(", ")
        requete.Append(Convert.ToSingle(ExchangeRate)).Append(", ")
        requete.Append(Convert.ToSingle(Active)).Append(", ")
        requete.Append(Convert.ToSingle(True)).Append(", ")
        requete.Append(Convert.ToSingle(Commercial)).Append(", ")
        ' The invariant culture keeps a decimal point, so 12.5 is written as 12.5 rather than 12,5
        ' under a French culture.
        requete.Append(Commission.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        requete.Append(IDUtilisateur).Append(", """)
        ' The caller's IDUtilisateur goes to [USER], and the current time goes to DATE in the
        ' fixed yyyyMMdd HH:mm:ss form.
        requete.Append(Date.Now.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)).Append(""")")

        dbAccess.executeRequeteAction(requete.ToString)

        If Not Sites Is Nothing Then
            ' The DELETE runs before the inserts so that the link rows for this ID match Sites
            ' exactly.
            dbAccess.executeRequeteAction("DELETE FROM UTILISATEURSITE WHERE IDUTILISATEUR = " & IDUser)

            For i = 0 To Sites.GetUpperBound(0)
                dbAccess.executeRequeteAction("INSERT INTO UTILISATEURSITE(IDUTILISATEUR, IDSITE) VALUES(" & IDUser & ", " & Sites(i) & ")")
            Next
        End If

        ' Default preferences are copied here. Every column of a spread whose NEW is null gets its
        ' default rank and top setting, visible and ascending. Then every colour and every
        ' miscellaneous parameter gets its default value.
        requete2 = "INSERT INTO PREFSPREAD(IDUTILISATEUR, IDCOLONNE, RANG, VISIBLE, SELECTTOP, ASCDESC) " & _
                    "(SELECT " & IDUser & ", IDCOLONNE, RANGDEFAUT, 1, SELECTTOPDEFAUT, ""ASC"" FROM SPREADCOLONNE left join spread on spread.idspread = spreadcolonne.idspread where spread.new is null)"
        dbAccess.executeRequeteAction(requete2)

        requete2 = "INSERT INTO PREFCOULEUR(IDUTILISATEUR, IDCOULEUR, R, V, B) (SELECT " & IDUser & ", IDCOULEUR, R, V, B FROM COULEUR)"
        dbAccess.executeRequeteAction(requete2)

        requete2 = "INSERT INTO PREFDIVERS(IDUTILISATEUR, IDPARAMDIVERS, VALEUR) (SELECT " & IDUser & ", IDPARAMDIVERS, VALEUR FROM PARAMDIVERS)"
        dbAccess.executeRequeteAction(requete2)

        Return IDUser
    End Function

    ''' <summary>
    ''' Rewrites the stored row for IDUser from the fields, except MENU, which only
    ''' ChangeAfficherMenu changes. VerifPresent excludes IDUser, so keeping the same name or login
    ''' does not count as a duplicate.
    ''' </summary>
    Public Sub modify(ByVal IDUtilisateur As Integer)
        Dim requete As New StringBuilder

        VerifPresent()

        requete.Append("UPDATE UTILISATEUR SET NOM = """).Append(ProtegerTexte(Nom)).Append(""", ")
        requete.Append("PRENOM = """).Append(ProtegerTexte(Prenom)).Append(""", ")
        requete.Append("MAIL = """).Append(ProtegerTexte(Mail)).Append(""", ")
        requete.Append("LOGIN = """).Append(ProtegerTexte(Login)).Append(""", ")
        requete.Append("PASSWORD = """).Append(ProtegerTexte(Password)).Append(""", ")
        requete.Append("IDGROUPE = ").Append(IDGroupe).Append(", ")
        requete.Append("PERSO = ").Append(Convert.ToSingle(PersonnalData)).Append(", ")
        requete.Append("TAUX = ").Append(Convert.ToSingle(ExchangeRate)).Append(", ")
        requete.Append("ACTIVE = ").Append(Convert.ToSingle(Active)).Append(", ")
        requete.Append("COMMERCIAL = ").Append(Convert.ToSingle(Commercial)).Append(", ")
        requete.Append("COMMISSION = ").Append(Commission.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        requete.Append("[USER] = ").Append(IDUtilisateur).Append(", ")
        requete.Append("DATE = """).Append(Date.Now.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)).Append(""" WHERE IDUTILISATEUR = ").Append(IDUser)

        dbAccess.executeRequeteAction(requete.ToString)

        Dim i As Integer
        ' Unlike save, the site links are deleted even when Sites is Nothing, so a Nothing array
        ' leaves the user with no sites.
        dbAccess.executeRequeteAction("DELETE FROM UTILISATEURSITE WHERE IDUTILISATEUR = " & IDUser)

        If Not Sites Is Nothing Then
            For i = 0 To Sites.GetUpperBound(0)
                dbAccess.executeRequeteAction("INSERT INTO UTILISATEURSITE(IDUTILISATEUR, IDSITE) VALUES(" & IDUser & ", " & Sites(i) & ")")
            Next
        End If
    End Sub

    Public Sub setAccesBD(ByVal dbAccess As CDBAccess)
        Me.dbAccess = dbAccess
    End Sub

    ''' <summary>
    ''' Doubles each delimiter so the value stays inside its quoted literal: with the default
    ''' delimiter, O"Neil becomes O""Neil. Nothing is returned as Nothing, and appending Nothing
    ''' adds no text, which gives an empty literal.
    ''' </summary>
    Private Shared Function ProtegerTexte(ByVal Valeur As String, Optional ByVal Delimiteur As String = """") As String
        If Valeur Is Nothing Then
            Return Nothing
        End If
        Return Valeur.Replace(Delimiteur, Delimiteur & Delimiteur)
    End Function

    ''' <summary>
    ''' Throws DuplicateNameException when a user with any other ID has the same NOM and PRENOM,
    ''' which is checked first, or the same LOGIN. The message, NomPrenom or Login, tells the caller
    ''' which check failed.
    ''' </summary>
    Private Sub VerifPresent()
        Dim requete As New StringBuilder
        Dim RB As Object

        requete.Append("SELECT 1 FROM UTILISATEUR WHERE NOM = """).Append(ProtegerTexte(Nom)).Append(""" AND PRENOM = """).Append(ProtegerTexte(Prenom)).Append(""" AND IDUTILISATEUR <> ").Append(IDUser)
        RB = dbAccess.executeRequeteSelectUnique(requete.ToString)
        ' Any value returned by SELECT 1 means a matching row exists.
        If RB <> Nothing Then
            Throw New System.Data.DuplicateNameException("NomPrenom")
        End If

        requete = New StringBuilder
        requete.Append("SELECT 1 FROM UTILISATEUR WHERE LOGIN = """).Append(ProtegerTexte(Login)).Append("""").Append(" AND IDUTILISATEUR <> ").Append(IDUser)
        RB = dbAccess.executeRequeteSelectUnique(requete.ToString)
        If RB <> Nothing Then
            Throw New System.Data.DuplicateNameException("Login")
        End If
    End Sub

    ''' <summary>
    ''' Changes only the group, and records the caller's IDUtilisateur and the current time in the
    ''' audit columns.
    ''' </summary>
    Public Sub ChangeGroupe(ByVal IDUtilisateur As Integer)
        Dim requete As New StringBuilder

        requete.Append("UPDATE UTILISATEUR SET IDGROUPE = ").Append(IDGroupe).Append(", [USER] = ").Append(IDUtilisateur).Append(", DATE = """).Append(Date.Now.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)).Append(""" WHERE IDUTILISATEUR = ").Append(IDUser)

        dbAccess.executeRequeteAction(requete.ToString)
    End Sub

    ''' <summary>
    ''' Writes only PASSWORD. [USER] is set to the user's own IDUser rather than to a
    ''' caller-supplied ID.
    ''' </summary>
    Public Sub ModifyPassword()
        Dim requete As New StringBuilder

        requete.Append("UPDATE UTILISATEUR SET PASSWORD = """).Append(ProtegerTexte(Password)).Append(""", [USER] = ").Append(IDUser).Append(", DATE = """).Append(Date.Now.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)).Append(""" WHERE IDUTILISATEUR = ").Append(IDUser)

        dbAccess.executeRequeteAction(requete.ToString)
    End Sub

    Public Sub ChangeAfficherMenu(ByVal Valeur As Boolean)
        Dim requete As New StringBuilder

        requete.Append("UPDATE UTILISATEUR SET MENU = ").Append(Convert.ToSingle(Valeur)).Append(" WHERE IDUTILISATEUR = ").Append(IDUser)

        dbAccess.executeRequeteAction(requete.ToString)
    End Sub

    ''' <summary>
    ''' Sets the end time of the session row opened by getInfos and stores ERREUR as 1 or 0. It
    ''' depends on IDSession having been set by an earlier login lookup.
    ''' </summary>
    Public Sub CloseSession(ByVal Erreur As Boolean)

        Dim Requete As String

        Requete = "UPDATE SESSION SET DATEFIN = getdate(), ERREUR = " & Convert.ToSingle(Erreur) & " WHERE IDSESSION = " & Me.IDSession

        dbAccess.executeRequeteAction(Requete)

    End Sub

End Class
