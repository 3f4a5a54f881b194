''' <summary>
''' Manages user groups and their per-group access rights through one shared database helper, opened
''' at the start of each public method and closed in a Finally block. Creating a group inserts the
''' GROUPE row through the CTable helper, then gives the group rights rows in DROITGROUPE, all in
''' one transaction. Rights are read as a two-table DataSet of categories and rights linked by a
''' relation, and modifyRight writes that same shape back. Each writing method rolls back on any
''' exception; DuplicateNameException becomes -1 in save and modify, and other exceptions are
''' rethrown.
''' </summary>
Public Class RSGroup
    Inherits RSSPM

    ''' <summary>
    ''' Shared by every method; each call opens and closes it, so its connection and transaction
    ''' last only for one method call.
    ''' </summary>
    Private dbAccess As New DRADEREX_DBTools.CDBAccess
    ''' <summary>
    ''' Each method rebinds this helper to dbAccess with setAccesBD before use, so it runs on the
    ''' connection and transaction just opened.
    ''' </summary>
    Private Table As New CTable("GROUPE", "IDGROUPE", "LIBELLE", Nothing)
    Private Converter As New CConvert
    Private Tool As New CTools

    Public Function getListe() As DataSet

        Dim Groupes As New DataSet

        dbAccess.openBase()
        Try
            Table.setAccesBD(dbAccess)
            Groupes = Table.getListe()
        Finally
            dbAccess.closeBase()
        End Try

        Return Groupes

    End Function

    ''' <summary>
    ''' Returns the new group's ID, or -1 after a rollback when the helper raises
    ''' DuplicateNameException; the GROUPE insert and the rights seeding commit or roll back
    ''' together.
    ''' </summary>
    Public Function save(ByVal Groupe As String, ByVal IDUser As Integer) As Integer

        Dim IDGroupe As Integer

        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Table.setAccesBD(dbAccess)

        Try

            Dim ChampsGroupe As New ArrayList
            Dim ValeursGroupe As New ArrayList

            ChampsGroupe.Add("LIBELLE")
            ValeursGroupe.Add(Groupe)

            IDGroupe = Table.save(ChampsGroupe, ValeursGroupe, IDUser)

            ' Adds one DROITGROUPE row per DROITACCES entry with CONSULTER = 1 and the other three
            ' flags 0, stamped with the calling user and the current time; 12 access rights give
            ' 12 rows.
            dbAccess.executeRequeteAction("INSERT INTO DROITGROUPE(IDGROUPE, IDDROITACCES, CONSULTER, CREER, MODIFIER, SUPPRIMER, [USER], DATE) SELECT " & IDGroupe & ", IDDROITACCES, 1, 0, 0, 0, " & IDUser & ", """ & DateTime.Now & """ FROM DROITACCES", -1)

            dbAccess.transaction.Commit()

        Catch Ex As DuplicateNameException

            dbAccess.transaction.Rollback()
            IDGroupe = -1

        Catch Ex As Exception

            dbAccess.transaction.Rollback()
            Throw Ex

        Finally

            dbAccess.closeBase()

        End Try

        Return IDGroupe

    End Function

    ''' <summary>
    ''' Returns -1 after rolling back when CTable.modify raises DuplicateNameException.
    ''' </summary>
    Public Function modify(ByVal IDGroupe As Integer, ByVal Groupe As String, ByVal IDUser As Integer) As Integer

        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Table.setAccesBD(dbAccess)

        Try

            Dim ChampsGroupe As New ArrayList
            Dim ValeursGroupe As New ArrayList

            ChampsGroupe.Add("LIBELLE")
            ValeursGroupe.Add(Groupe)

            Table.modify(IDGroupe, ChampsGroupe, ValeursGroupe, True, IDUser, False)

            dbAccess.transaction.Commit()

        Catch Ex As DuplicateNameException

            dbAccess.transaction.Rollback()
            Return -1

        Catch Ex As Exception

            dbAccess.transaction.Rollback()
            Throw Ex

        Finally

            dbAccess.closeBase()

        End Try

    End Function

    ''' <summary>
    ''' Returns 0 when no messages are logged, else the negated ERREUR session number; session 7
    ''' gives -7.
    ''' </summary>
    Public Function delete(ByVal IDGroupe As Integer, ByVal NomGroupe As String) As Integer

        Dim ErrCode As Integer
        Dim ErrMessage As New ArrayList

        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Table.setAccesBD(dbAccess)
        Tool.setAccesBD(dbAccess)

        Try

            ErrMessage = Table.delete(IDGroupe)

            ' Nothing leads to the group's DROITGROUPE rows being deleted; a non-empty list logs
            ' each message instead; an empty list does neither and the method returns 0.
            If (Not ErrMessage Is Nothing) Then

                If (ErrMessage.Count > 0) Then
                    If (ErrCode = 0) Then
                        ErrCode = Tool.getFirstID("ERREUR", "IDSESSION")
                    End If
                    For i As Integer = 0 To ErrMessage.Count - 1 Step 1
                        ' One ERREUR row per message, all sharing ErrCode, with the group name in
                        ' CHAMPS1 and the message in CHAMPS2; quotes are doubled to fit each
                        ' literal's delimiter.
                        dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & ErrCode & ", '" & Replace(NomGroupe, "'", "''") & "', """ & Replace(CStr(ErrMessage(i)), """", """""") & """)", -1)
                    Next
                End If

            Else

                dbAccess.executeRequeteAction("DELETE FROM DROITGROUPE WHERE IDGROUPE = " & IDGroupe, -1)

            End If

            dbAccess.transaction.Commit()

        Catch Ex As Exception

            dbAccess.transaction.Rollback()
            Throw Ex

        Finally

            dbAccess.closeBase()

        End Try

        Return (ErrCode * -1)

    End Function

    ''' <summary>
    ''' The two queries differ only in the IDCATEGORIE test: rows without a category become
    ''' CATEGORIES, rows with one become DROITS.
    ''' </summary>
    Public Function getRights(ByVal IDGroupe As Integer) As DataSet

        dbAccess.openBase()
        Try
        Table.setAccesBD(dbAccess)

        Dim Cat As DataTable = dbAccess.executeRequeteSelect("SELECT DROITACCES.IDDROITACCES, DROITACCES.LIBELLE, DROITGROUPE.CONSULTER, DROITGROUPE.CREER, DROITGROUPE.MODIFIER, DROITGROUPE.SUPPRIMER, IDCATEGORIE FROM DROITGROUPE RIGHT JOIN DROITACCES ON DROITACCES.IDDROITACCES = DROITGROUPE.IDDROITACCES WHERE DROITGROUPE.IDGROUPE = " & IDGroupe & " AND DROITACCES.IDCATEGORIE IS NULL", -1).Tables(0).Copy
        Cat.TableName = "CATEGORIES"
        Dim Droits As DataTable = dbAccess.executeRequeteSelect("SELECT DROITACCES.IDDROITACCES, DROITACCES.LIBELLE, DROITGROUPE.CONSULTER, DROITGROUPE.CREER, DROITGROUPE.MODIFIER, DROITGROUPE.SUPPRIMER, IDCATEGORIE FROM DROITGROUPE RIGHT JOIN DROITACCES ON DROITACCES.IDDROITACCES = DROITGROUPE.IDDROITACCES WHERE DROITGROUPE.IDGROUPE = " & IDGroupe & " AND DROITACCES.IDCATEGORIE IS NOT NULL", -1).Tables(0).Copy
        Droits.TableName = "DROITS"

        Dim DroitsData As New DataSet
        DroitsData.Tables.Add(Cat.Copy)
        DroitsData.Tables.Add(Droits.Copy)
        ' Each right becomes a child of the category row whose IDDROITACCES equals its
        ' IDCATEGORIE; the relation adds constraints, so category IDs must be unique and each
        ' right's category must be present, else adding it fails.
        DroitsData.Relations.Add("Categories", DroitsData.Tables("CATEGORIES").Columns("IDDROITACCES"), DroitsData.Tables("DROITS").Columns("IDCATEGORIE"))

            Return DroitsData

        Finally
            dbAccess.closeBase()
        End Try

    End Function

    ''' <summary>
    ''' Expects the shape getRights returns; rights rows are updated first, then category rows, in
    ''' one transaction, so one failed UPDATE undoes them all.
    ''' </summary>
    Public Sub modifyRight(ByVal IDGroupe As Integer, ByVal Droits As DataSet)

        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction

        Try

            For i As Integer = 0 To Droits.Tables("DROITS").Rows.Count - 1 Step 1

                Dim SQL As New System.Text.StringBuilder
                ' Convert.ToSingle turns True into 1 and False into 0; a DBNull flag throws and
                ' rolls the whole batch back.
                SQL.Append("UPDATE DROITGROUPE SET CONSULTER = ").Append(Convert.ToSingle(Droits.Tables("DROITS").Rows(i)("CONSULTER")))
                SQL.Append(", CREER = ").Append(Convert.ToSingle(Droits.Tables("DROITS").Rows(i)("CREER")))
                SQL.Append(", MODIFIER = ").Append(Convert.ToSingle(Droits.Tables("DROITS").Rows(i)("MODIFIER")))
                SQL.Append(", SUPPRIMER = ").Append(Convert.ToSingle(Droits.Tables("DROITS").Rows(i)("SUPPRIMER")))
                SQL.Append(" WHERE IDGROUPE = ").Append(IDGroupe).Append(" AND IDDROITACCES = ").Append(Droits.Tables("DROITS").Rows(i)("IDDROITACCES"))
                dbAccess.executeRequeteAction(SQL.ToString, -1)

            Next

            For i As Integer = 0 To Droits.Tables("CATEGORIES").Rows.Count - 1 Step 1

                Dim SQL As New System.Text.StringBuilder
                SQL.Append("UPDATE DROITGROUPE SET CONSULTER = ").Append(Convert.ToSingle(Droits.Tables("CATEGORIES").Rows(i)("CONSULTER")))
                SQL.Append(", CREER = ").Append(Convert.ToSingle(Droits.Tables("CATEGORIES").Rows(i)("CREER")))
                SQL.Append(", MODIFIER = ").Append(Convert.ToSingle(Droits.Tables("CATEGORIES").Rows(i)("MODIFIER")))
                SQL.Append(", SUPPRIMER = ").Append(Convert.ToSingle(Droits.Tables("CATEGORIES").Rows(i)("SUPPRIMER")))
                SQL.Append(" WHERE IDGROUPE = ").Append(IDGroupe).Append(" AND IDDROITACCES = ").Append(Droits.Tables("CATEGORIES").Rows(i)("IDDROITACCES"))
                dbAccess.executeRequeteAction(SQL.ToString, -1)

            Next

            dbAccess.transaction.Commit()

        Catch Ex As Exception

            dbAccess.transaction.Rollback()
            Throw Ex

        Finally

            dbAccess.closeBase()

        End Try

    End Sub

    Public Overrides Function GetServiceName() As String
        Return Me.ToString
    End Function


End Class
