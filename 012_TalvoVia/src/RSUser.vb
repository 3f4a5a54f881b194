''' <summary>
''' Exposes user operations by binding a CUser to the instance's database helper, calling one CUser
''' method and closing the connection again. Writing methods run inside a transaction committed on
''' success; any exception rolls it back, DuplicateNameException becomes a negative return code in
''' save and modify, and other exceptions are rethrown. The recent-documents list is read and
''' rewritten with direct SQL, returning up to 100 rows newest first and replacing a user's whole
''' list on save. CheckServerCompatibility ranks a client version string against two fixed
''' thresholds.
''' </summary>
Public Class RSUser
    Inherits RSSPM

    ''' <summary>
    ''' One helper per instance shared by all methods; each opens it, hands it to the CUser it
    ''' builds through setAccesBD, and closes it before returning.
    ''' </summary>
    Private dbAccess As New DRADEREX_DBTools.CDBAccess()

    ''' <summary>
    ''' Result of CheckServerCompatibility, ordered from AJour through PasJour to Obsolete.
    ''' </summary>
    Public Enum RetourVerificationServeur
        AJour = 1
        PasJour = 2
        Obsolete = 3
    End Enum

    ''' <summary>
    ''' The count comes from CUser.GetActiveUsers; no transaction is opened for this read.
    ''' </summary>
    Public Function GetActiveUsers() As Integer
        Dim AUser As New CUser
        AUser.setAccesBD(Me.dbAccess)
        dbAccess.openBase()
        GetActiveUsers = AUser.GetActiveUsers()
        dbAccess.closeBase()
    End Function
    Public Function AllowNewUser(ByVal starttest As Boolean) As Boolean
        Dim AUser As New CUser
        AUser.setAccesBD(Me.dbAccess)
        dbAccess.openBase()
        AllowNewUser = AUser.AllowNewUsers(starttest)
        dbAccess.closeBase()
    End Function

    ''' <summary>
    ''' Returns up to the user's 100 most recently updated entries, newest first, copied into the
    ''' typed DataSet row by row.
    ''' </summary>
    Public Function getLastDocuments(ByVal idUser As Integer) As DTS_LastDocuments
        Dim rtn As New DTS_LastDocuments
        Dim sqlQuery As String = "select top 100 * from lastdocuments where iduser = " & idUser & " order by dateupdate desc"
        Me.dbAccess.openBase()
        Try
        Dim ds As DataSet = Me.dbAccess.executeRequeteSelect(sqlQuery, -1)
        Dim converter As New CConvert
        For Each dr As DataRow In ds.Tables(0).Rows
            Dim dbr As DTS_LastDocuments.TBL_LASTDOCUMENTSRow = rtn.TBL_LASTDOCUMENTS.NewTBL_LASTDOCUMENTSRow
            dbr.DATEUPDATE = dr("dateupdate")
            ' ID, IDSOUSTYPEDOC and IDUSER go through ConvertDBNull with -1 and NUMDOC with an
            ' empty string, while DATEUPDATE is copied straight from the row.
            dbr.ID = converter.ConvertDBNull(dr("ID"), -1)
            dbr.IDSOUSTYPEDOC = converter.ConvertDBNull(dr("idsoustypedoc"), -1)
            dbr.IDUSER = converter.ConvertDBNull(dr("iduser"), -1)
            dbr.NUMDOC = converter.ConvertDBNull(dr("numdoc"), "")
            rtn.TBL_LASTDOCUMENTS.AddTBL_LASTDOCUMENTSRow(dbr)
        Next
        Finally
        Me.dbAccess.closeBase()
        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' Replaces the user's whole list: every stored row for iduser is deleted, then the rows of dts
    ''' are handed to the adapter, both in one transaction.
    ''' </summary>
    Public Function saveLastDocuments(ByVal iduser As Integer, ByVal dts As DTS_LastDocuments) As DTS_LastDocuments
        ' AcceptChanges drops rows marked Deleted and leaves the rest Unchanged; the loop then
        ' marks each remaining row Added so the adapter treats all of them as new, e.g. 3 client
        ' rows with 1 deleted leave 2 to write.
        dts.AcceptChanges()
        For Each dbr As DTS_LastDocuments.TBL_LASTDOCUMENTSRow In dts.TBL_LASTDOCUMENTS.Rows
            If dbr.RowState <> DataRowState.Deleted Then
                dbr.SetAdded()
            End If
        Next
        Me.dbAccess.openBase()
        Me.dbAccess.transaction = Me.dbAccess.connection.BeginTransaction
        Try
            ' Runs before the adapter call so the rows written next are not mixed with the old
            ' list; a failure in either step rolls both back.
            Me.dbAccess.executeRequeteAction("delete from lastdocuments where iduser = " & iduser)
            Dim dbSet As New PeldeRex.CDataSetAdapter(2104, Me.dbAccess)
            dbSet.save(iduser, dts.TBL_LASTDOCUMENTS)
            Me.dbAccess.transaction.Commit()
        Catch Ex As Exception
            Me.dbAccess.transaction.Rollback()
            Throw Ex
        Finally
            Me.dbAccess.closeBase()
        End Try
        Return dts
    End Function

    ''' <summary>
    ''' The entry saves itself; this method opens no connection or transaction for it.
    ''' </summary>
    Public Sub saveJournalSuppression(ByVal entry As CJournalSuppression)
        entry.save()
    End Sub

    Public Function getListe() As DataSet

        Dim Utilisateurs As New DataSet
        Dim Utilisateur As New CUser

        Me.dbAccess.openBase()
        Utilisateur.setAccesBD(Me.dbAccess)
        Utilisateurs = Utilisateur.getListe()
        Me.dbAccess.closeBase()

        Return Utilisateurs

    End Function

    ''' <summary>
    ''' Loads by ID alone, passing an empty version string to getInfos.
    ''' </summary>
    Public Function getInfosByID(ByVal IDUser As Integer) As CUser
        Dim Utilisateur As New CUser
        Utilisateur.IDUser = IDUser
        Me.dbAccess.openBase()
        Utilisateur.setAccesBD(Me.dbAccess)
        Utilisateur.getInfos("")
        Me.dbAccess.closeBase()

        Return Utilisateur

    End Function

    ''' <summary>
    ''' Login and password are set on the CUser, and getInfos then runs with the client's version
    ''' string.
    ''' </summary>
    Public Function getInfosByLogin(ByVal Login As String, ByVal Pwd As String, ByVal SPMVersion As String) As CUser

        Dim Utilisateur As New CUser
        Dim Version As New StringVersion(SPMVersion)

        Utilisateur.Login = Login
        Utilisateur.Password = Pwd

        Me.dbAccess.openBase()
        Utilisateur.setAccesBD(Me.dbAccess)
        Utilisateur.getInfos(SPMVersion)
        Me.dbAccess.closeBase()

        Return Utilisateur

    End Function


    ''' <summary>
    ''' The newer threshold is tested first, so a version passing it is AJour; one passing only the
    ''' older threshold is PasJour, and one passing neither is Obsolete.
    ''' </summary>
    Public Function CheckServerCompatibility(ByVal SPMVersion As String) As RetourVerificationServeur
        Dim Version As New StringVersion(SPMVersion)
        Dim ObsoleteVersion = "2.6.1.0"
        Dim CurrentVersion = "2.6.1.4"

        If Version.IsSuperieureEgual(CurrentVersion) Then
            Return RetourVerificationServeur.AJour
        ElseIf Version.IsSuperieureEgual(ObsoleteVersion) Then
            Return RetourVerificationServeur.PasJour
        Else
            Return RetourVerificationServeur.Obsolete
        End If

    End Function

    Public Function getListeCommerciaux() As DataSet

        Dim Commerciaux As New DataSet
        Dim Commercial As New CUser

        Me.dbAccess.openBase()
        Commercial.setAccesBD(Me.dbAccess)
        Commerciaux = Commercial.getListeCommerciaux()
        Me.dbAccess.closeBase()

        Return Commerciaux

    End Function

    ''' <summary>
    ''' Returns CUser.save's value on commit; after a rollback, a DuplicateNameException with
    ''' message NomPrenom gives -1 and one with message Login gives -2.
    ''' </summary>
    Public Function save(ByVal Utilisateur As CUser, ByVal IDUser As Integer) As Integer

        Me.dbAccess.openBase()
        Me.dbAccess.transaction = Me.dbAccess.connection.BeginTransaction

        Try

            Utilisateur.setAccesBD(Me.dbAccess)
            Dim RetVal = Utilisateur.save(IDUser)

            Me.dbAccess.transaction.Commit()

            ' Returning from inside Try still runs the Finally block, so the connection closes
            ' after the commit.
            Return RetVal

        Catch Ex As DuplicateNameException

            Me.dbAccess.transaction.Rollback()

            Select Case Ex.Message

                Case "NomPrenom"

                    Return -1

                Case "Login"

                    Return -2

            End Select

        Catch Ex As Exception

            Me.dbAccess.transaction.Rollback()
            Throw Ex

        Finally

            Me.dbAccess.closeBase()

        End Try

    End Function

    ''' <summary>
    ''' Returns -1 after rolling back when CUser.modify raises DuplicateNameException.
    ''' </summary>
    Public Function modify(ByVal Utilisateur As CUser, ByVal IDUser As Integer) As Integer

        Me.dbAccess.openBase()
        Me.dbAccess.transaction = Me.dbAccess.connection.BeginTransaction

        Try

            Utilisateur.setAccesBD(Me.dbAccess)
            Utilisateur.modify(IDUser)
            Me.dbAccess.transaction.Commit()

        Catch Ex As DuplicateNameException

            Me.dbAccess.transaction.Rollback()
            Return -1

        Catch Ex As Exception

            Me.dbAccess.transaction.Rollback()
            Throw Ex

        Finally

            Me.dbAccess.closeBase()

        End Try

    End Function

    ''' <summary>
    ''' Only the ID is set on the CUser; the name goes to CUser.delete, whose result is returned
    ''' after the commit.
    ''' </summary>
    Public Function delete(ByVal IDUser As Integer, ByVal NomUser As String) As Integer

        Dim Utilisateur As New CUser
        Utilisateur.IDUser = IDUser
        Dim RetVal As Integer

        Me.dbAccess.openBase()
        Me.dbAccess.transaction = Me.dbAccess.connection.BeginTransaction

        Try
            Utilisateur.setAccesBD(Me.dbAccess)
            RetVal = Utilisateur.delete(NomUser)
            Me.dbAccess.transaction.Commit()

            Return RetVal

        Catch Ex As Exception

            Me.dbAccess.transaction.Rollback()
            Throw Ex

        Finally

            Me.dbAccess.closeBase()

        End Try

    End Function

    ''' <summary>
    ''' IDUser and IDGroupe are set on the CUser, while IDUtilisateur is passed to
    ''' CUser.ChangeGroupe.
    ''' </summary>
    Public Sub ChangeGroupe(ByVal IDUser As Integer, ByVal IDGroupe As Integer, ByVal IDUtilisateur As Integer)

        Dim Utilisateur As New CUser
        Utilisateur.IDUser = IDUser
        Utilisateur.IDGroupe = IDGroupe

        Me.dbAccess.openBase()
        Me.dbAccess.transaction = Me.dbAccess.connection.BeginTransaction

        Try
            Utilisateur.setAccesBD(Me.dbAccess)
            Utilisateur.ChangeGroupe(IDUtilisateur)
            Me.dbAccess.transaction.Commit()

        Catch Ex As Exception

            Me.dbAccess.transaction.Rollback()
            Throw Ex

        Finally

            Me.dbAccess.closeBase()

        End Try

    End Sub

    Public Sub ChangeAfficherMenu(ByVal IDUser As Integer, ByVal Valeur As Boolean)

        Dim Utilisateur As New CUser
        Utilisateur.IDUser = IDUser
        Me.dbAccess.openBase()
        Me.dbAccess.transaction = Me.dbAccess.connection.BeginTransaction

        Try
            Utilisateur.setAccesBD(Me.dbAccess)
            Utilisateur.ChangeAfficherMenu(Valeur)
            Me.dbAccess.transaction.Commit()

        Catch Ex As Exception

            Me.dbAccess.transaction.Rollback()
            Throw Ex

        Finally

            Me.dbAccess.closeBase()

        End Try

    End Sub

    ''' <summary>
    ''' The new password is set on the CUser before ModifyPassword runs inside the transaction.
    ''' </summary>
    Public Sub ModifyPassword(ByVal IDUser As Integer, ByVal Password As String)

        Dim Utilisateur As New CUser
        Utilisateur.IDUser = IDUser
        Utilisateur.Password = Password

        Me.dbAccess.openBase()
        Me.dbAccess.transaction = Me.dbAccess.connection.BeginTransaction

        Try
            Utilisateur.setAccesBD(Me.dbAccess)
            Utilisateur.ModifyPassword()
            Me.dbAccess.transaction.Commit()

        Catch Ex As Exception

            Me.dbAccess.transaction.Rollback()
            Throw Ex

        Finally

            Me.dbAccess.closeBase()

        End Try

    End Sub

    ''' <summary>
    ''' Only the session ID is set on the CUser; the Erreur flag is passed to CUser.CloseSession.
    ''' </summary>
    Public Sub CloseSession(ByVal IDSession As Integer, ByVal SPMVersion As String, ByVal Erreur As Boolean)

        Dim Utilisateur As New CUser
        Utilisateur.IDSession = IDSession

        Me.dbAccess.openBase()
        Me.dbAccess.transaction = Me.dbAccess.connection.BeginTransaction

        Try
            Utilisateur.setAccesBD(Me.dbAccess)
            Utilisateur.CloseSession(Erreur)
            Me.dbAccess.transaction.Commit()

        Catch Ex As Exception

            Me.dbAccess.transaction.Rollback()
            Throw Ex

        Finally

            Me.dbAccess.closeBase()

        End Try

    End Sub

    Public Overrides Function GetServiceName() As String
        Return Me.ToString
    End Function

End Class
