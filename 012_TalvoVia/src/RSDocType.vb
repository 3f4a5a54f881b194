' Exposes document type, subtype, numbering format and counter operations as one service class.
' Almost every public method follows the same path: open the shared dbAccess connection, hand it
' to a CDocType or NSDocType object (or run SQL directly), then close it. Saves, modifies and
' batch deletes run inside a transaction begun on that connection; it is committed on success, and
' on any exception it is rolled back and the exception is rethrown. In save and modify, a
' DuplicateNameException becomes a -1 result instead of an error. Batch deletes log per-item
' messages in ERREUR under one session id and return that id negated.
Option Strict Off
Option Explicit On
Public Class RSDocType
    Inherits RSSPM

    ''' <summary>
    ''' Connection used by every method except getInfosFormat. Each method opens it at the start and
    ''' closes it at the end, and the transactional methods store their transaction on it, so calls
    ''' on one instance must not overlap.
    ''' </summary>
    Private dbAccess As New DRADEREX_DBTools.CDBAccess
    ''' <summary>
    ''' Used only by the two batch delete methods to allocate an ERREUR session id. It is rebound to
    ''' dbAccess on each call so its query runs on the open transactional connection.
    ''' </summary>
    Private Tool As New CTools

    ''' <summary>
    ''' Looks up the subtype attached to a numdoc row by its label. Callers get -1 when the row's
    ''' subtype is NULL or 0, otherwise the subtype id.
    ''' </summary>
    Public Function getIDSousTypeDocFromNumdoc(ByVal numdoc As String) As Integer
        Dim id As Integer
        dbAccess.openBase()
        ' Single quotes in the label are doubled so the literal stays intact, for example A'B
        ' becomes 'A''B'. isnull turns a NULL subtype into 0 before CInt converts it.
        id = CInt(dbAccess.executeRequeteSelectUnique("select isnull(idsoustypedoc,0) from numdoc where libelle = '" & Replace(numdoc, "'", "''") & "'", -1))
        ' 0 is folded into -1, so callers test a single sentinel for "no subtype".
        If id = 0 Then
            id = -1
        End If
        dbAccess.closeBase()
        Return id
    End Function

    ''' <summary>
    ''' Returns the id and root of every subtype. isnull makes racine an empty string instead of
    ''' DBNull, so callers can read it as text without a null test.
    ''' </summary>
    Public Function getdocumentInfosformat() As DataSet
        Dim _ds As DataSet
        dbAccess.openBase()
        _ds = dbAccess.executeRequeteSelect("select idsoustypedoc, isnull(racine, '') as racine from soustypedoc", -1)
        dbAccess.closeBase()
        Return _ds
    End Function

    '------------------------------------------------------------------------
    ' Procédure Sub saveNumdocFormat
    ' Date de création : 10/02/2004
    ' Description : Procedure pour sauvegrder sous type doc format
    ' et format type compteur.
    '------------------------------------------------------------------------
    Public Function saveNumdocFormat(ByVal soustypedoc As DTS_SousTypeDoc, ByVal format As DTS_format, ByVal formattypecompteur1 As DTS_formatTypeCompteur, ByVal formattypecompteur2 As DTS_formatTypeCompteur, ByVal iduser As Integer)
        ' The transaction is started before the connection is passed to CDocType, so the subtype,
        ' the format and both counter formats can be committed or rolled back as one unit. The
        ' function assigns no return value, so callers receive Nothing.
        Dim TD As New CDocType
        dbAccess.openBase()
        'creation de la transaction
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        TD.setDBAccess(dbAccess)
        Try
            TD.saveNumdocFormat(soustypedoc, format, formattypecompteur1, formattypecompteur2, iduser)
            'validation de la transaction
            dbAccess.transaction.Commit()
        Catch e As Exception
            'annulation de la transaction
            dbAccess.transaction.Rollback()
            ' The rollback happens before the rethrow, and Finally still closes the connection on
            ' both the success and failure paths.
            Throw e
        Finally
            dbAccess.closeBase()
        End Try
    End Function


    '------------------------------------------------------------------------
    ' Procédure Sub getSousTypeDoc
    ' Date de création : 08/12/2003
    ' Description : Procedure pour récupérer des sous types de doc
    '------------------------------------------------------------------------
    Public Function getSousTypeDoc() As DTS_SousTypeDoc
        ' Same open, delegate, close pattern as the other read wrappers. No transaction is used
        ' because nothing is written.
        Dim TD As CDocType
        dbAccess.openBase()
        TD = New CDocType
        TD.setDBAccess(dbAccess)
        getSousTypeDoc = TD.getSousTypeDoc()
        dbAccess.closeBase()
    End Function

    '------------------------------------------------------------------------
    ' Procédure Sub getFormat
    ' Date de création : 08/12/2003
    ' Description : Procedure pour récupérer un format
    '------------------------------------------------------------------------
    Public Function getFormat() As DTS_format
        Dim TD As CDocType
        dbAccess.openBase()
        TD = New CDocType
        TD.setDBAccess(dbAccess)
        getFormat = TD.getFormat
        dbAccess.closeBase()
    End Function

    '------------------------------------------------------------------------
    ' Procédure Sub getFormatTypeCompteur
    ' Date de création : 08/12/2003
    ' Description : Procedure pour récupérer un format type compteur
    '------------------------------------------------------------------------
    Public Function getFormatTypeCompteur() As DTS_formatTypeCompteur
        Dim TD As CDocType
        dbAccess.openBase()
        TD = New CDocType
        TD.setDBAccess(dbAccess)
        getFormatTypeCompteur = TD.getFormatTypeCompteur
        dbAccess.closeBase()
    End Function

    '-------------------------------------------------------------------------------
    ' Sub deleteNumdoc
    '-------------------------------------------------------------------------------
    Public Sub deleteNumdoc(ByVal id As Integer)
        ' Because id is an Integer, concatenating it into the SQL yields only a numeric literal.
        ' The single statement runs without a transaction.
        Dim sSQL As String
        ' creation de la chaine de requete
        sSQL = "delete from numdoc where idnumdoc = " & id
        ' execution de la requete
        dbAccess.openBase()
        dbAccess.executeRequeteAction(sSQL, -1)
        dbAccess.closeBase()
    End Sub

    '***************************************************************************
    Public Sub incremente(ByVal idformat As Integer)
        dbAccess.openBase()
        ' The counter is stored as text: it is converted to int, incremented, then converted back.
        ' For example '41' becomes '42', and '007' becomes '8' because leading zeros do not
        ' survive the int conversion. Only the rang 1 row of the format changes, and a non-numeric
        ' value makes the convert, and so the update, fail.
        Dim sSQL As String = "update formattypecompteur set valeur = convert(varchar, convert(int, valeur) + 1) where idformat = " & idformat & " and rang = 1"
        dbAccess.executeRequeteAction(sSQL, -1)
        dbAccess.closeBase()
    End Sub

    ''' <summary>
    ''' Delegates the cancellation to CDocType with nb defaulting to 0. No transaction is opened,
    ''' and no return value is assigned, so callers receive Nothing.
    ''' </summary>
    Public Function tryToAnnuleResa(ByVal idFormat As Integer, ByVal numero As String, Optional ByVal nb As Integer = 0)
        dbAccess.openBase()
        Dim _cdoc As New CDocType
        _cdoc.setDBAccess(dbAccess)
        _cdoc.tryToAnnuleResa(idFormat, numero, nb)
        dbAccess.closeBase()
    End Function

    '-------------------------------------------------------------------------------
    ' Function getFormatTypeDoc
    ' Date : 21/11/05
    '-------------------------------------------------------------------------------
    Public Function getFormatTypeDoc(ByVal IDTypeDoc As Integer) As DataSet
        ' Formats for one document type, fetched through CDocType on the shared connection.
        dbAccess.openBase()
        Dim _cdoc As New CDocType
        _cdoc.setDBAccess(dbAccess)
        getFormatTypeDoc = _cdoc.getFormatTypeDoc(IDTypeDoc)
        dbAccess.closeBase()
    End Function

    '-------------------------------------------------------------------------------
    ' Function getSubDocTypeListe
    ' Date : 22/11/05
    '-------------------------------------------------------------------------------
    Public Function getSubDocTypeListe() As DataSet
        dbAccess.openBase()
        Dim _cdoc As New CDocType
        _cdoc.setDBAccess(dbAccess)
        getSubDocTypeListe = _cdoc.getSubDocTypeListe()
        dbAccess.closeBase()
    End Function

    '-------------------------------------------------------------------------------
    ' Function getInfosSousTypeDoc
    ' Date : 23/11/05
    '-------------------------------------------------------------------------------
    Public Function getInfosSousTypeDoc(ByVal IDSousTypeDoc As Integer) As NSDocType.CDocSubType
        ' Loads one subtype as an NSDocType.CDocSubType object and closes the connection before
        ' returning it.
        dbAccess.openBase()
        Dim _cdoc As New CDocType
        _cdoc.setDBAccess(dbAccess)
        getInfosSousTypeDoc = _cdoc.getInfosSousTypeDoc(IDSousTypeDoc)
        dbAccess.closeBase()
    End Function

    '-------------------------------------------------------------------------------
    ' Function saveSousTypeDoc
    ' Date : 23/11/05
    '-------------------------------------------------------------------------------
    Public Function saveSousTypeDoc(ByVal SousTypeDoc As NSDocType.CDocSubType, ByVal IDUser As Integer) As Integer
        ' setAccesBD must come before save so the subtype writes through the connection that owns
        ' the transaction. On success it returns the IDSousTypeDoc left on the object after save.
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        SousTypeDoc.setAccesBD(dbAccess)
        Try
            SousTypeDoc.save(IDUser)
            dbAccess.transaction.Commit()
        Catch ex As DuplicateNameException
            dbAccess.transaction.Rollback()
            ' A name clash is reported as -1 instead of an exception, so callers must test for -1
            ' before treating the result as an id.
            SousTypeDoc.IDSousTypeDoc = -1
        Catch e As Exception
            dbAccess.transaction.Rollback()
            Throw e
        Finally
            dbAccess.closeBase()
        End Try
        Return SousTypeDoc.IDSousTypeDoc
    End Function

    '-------------------------------------------------------------------------------
    ' Function modifySousTypeDoc
    ' Date : 23/11/05
    '-------------------------------------------------------------------------------
    Public Function modifySousTypeDoc(ByVal SousTypeDoc As NSDocType.CDocSubType, ByVal IDUser As Integer) As Integer
        ' On success the function result is never assigned, so it returns 0. A duplicate name
        ' returns -1, and any other error is rethrown after rollback.
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        SousTypeDoc.setAccesBD(dbAccess)
        Try
            SousTypeDoc.modify(IDUser)
            dbAccess.transaction.Commit()
        Catch ex As DuplicateNameException
            dbAccess.transaction.Rollback()
            modifySousTypeDoc = -1
        Catch e As Exception
            dbAccess.transaction.Rollback()
            Throw e
        Finally
            dbAccess.closeBase()
        End Try
    End Function

    '-------------------------------------------------------------------------------
    ' Function delSousTypeDoc
    ' Date : 23/11/05
    '-------------------------------------------------------------------------------
    Public Function delSousTypeDoc(ByVal IDSousTypeDoc() As Integer) As Integer
        ' Deletes each subtype in the array inside one transaction. Messages from a subtype that
        ' cannot be deleted do not stop the loop; they are stored in ERREUR and the next id is
        ' processed. Any exception rolls back every deletion and every error row written so far.
        Dim t As Integer
        Dim x As Integer
        Dim SousTypeDoc As NSDocType.CDocSubType
        Dim listeErreur As New ArrayList
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        Tool.setAccesBD(dbAccess)
        Try
            ' GetUpperBound(0) makes the loop cover the whole array. An empty array skips the
            ' loop, commits nothing and returns 0.
            For t = 0 To IDSousTypeDoc.GetUpperBound(0)
                SousTypeDoc = New NSDocType.CDocSubType
                SousTypeDoc.IDSousTypeDoc = IDSousTypeDoc(t)
                SousTypeDoc.setAccesBD(dbAccess)
                listeErreur = SousTypeDoc.delete
                If Not listeErreur Is Nothing Then
                    If listeErreur.Count > 0 Then
                        ' The function's own return variable holds the session id. It is fetched
                        ' only for the first subtype that reports messages, so all messages of one
                        ' call share the same IDSESSION.
                        If delSousTypeDoc = 0 Then delSousTypeDoc = Tool.getFirstID("ERREUR", "IDSESSION")
                        For x = 0 To listeErreur.Count - 1
                            ' Each row stores the session, the subtype id in CHAMPS1 and the
                            ' message in CHAMPS2. Double quotes inside the message are doubled so
                            ' the text stays inside the delimiters.
                            dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & delSousTypeDoc & ", " & IDSousTypeDoc(t) & ", """ & Replace(CStr(listeErreur.Item(x)), """", """""") & """)", -1)
                        Next
                    End If
                End If
            Next
            dbAccess.transaction.Commit()
        Catch e As Exception
            dbAccess.transaction.Rollback()
            Throw e
        Finally
            dbAccess.closeBase()
        End Try
        ' Returns 0 when no messages were logged, otherwise the session id negated. For example,
        ' session 17 gives -17, and the caller reads ERREUR rows with IDSESSION 17.
        Return 0 - delSousTypeDoc
    End Function

    '-------------------------------------------------------------------------------
    ' Function getInfosFormat
    ' Date : 23/11/05
    '-------------------------------------------------------------------------------
    Public Function getInfosFormat(ByVal IDFormat As Integer) As NSDocType.CFormat
        ' Uses a fresh local connection rather than the shared field, so this lookup neither opens
        ' nor closes dbAccess.
        Dim formatAccess As New DRADEREX_DBTools.CDBAccess
        formatAccess.openBase()
        Dim CTD As New CDocType
        CTD.setDBAccess(formatAccess)
        getInfosFormat = CTD.getInfosFormat(IDFormat)
        formatAccess.closeBase()
    End Function

    '-------------------------------------------------------------------------------
    ' Function saveFormat
    ' Date : 23/11/05
    '-------------------------------------------------------------------------------
    Public Function saveFormat(ByVal Format As NSDocType.CFormat, ByVal IDUser As Integer) As Integer
        ' Same flow as saveSousTypeDoc: it returns the format id set by save, or -1 when a
        ' DuplicateNameException is caught. Other errors are rethrown after rollback.
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        Format.setAccesBD(dbAccess)
        Try
            Format.save(IDUser)
            dbAccess.transaction.Commit()
        Catch ex As DuplicateNameException
            dbAccess.transaction.Rollback()
            Format.IDFormat = -1
        Catch e As Exception
            dbAccess.transaction.Rollback()
            Throw e
        Finally
            dbAccess.closeBase()
        End Try
        Return Format.IDFormat
    End Function

    '-------------------------------------------------------------------------------
    ' Function modifyFormat
    ' Date : 23/11/05
    '-------------------------------------------------------------------------------
    Public Function modifyFormat(ByVal Format As NSDocType.CFormat, ByVal IDUser As Integer) As Integer
        ' Returns 0 on success because the result is never assigned, and -1 on a duplicate name.
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        Format.setAccesBD(dbAccess)
        Try
            Format.modify(IDUser)
            dbAccess.transaction.Commit()
        Catch ex As DuplicateNameException
            dbAccess.transaction.Rollback()
            modifyFormat = -1
        Catch e As Exception
            dbAccess.transaction.Rollback()
            Throw e
        Finally
            dbAccess.closeBase()
        End Try
    End Function

    '-------------------------------------------------------------------------------
    ' Function delFormat
    ' Date : 23/11/05
    '-------------------------------------------------------------------------------
    Public Function delFormat(ByVal IDFormat() As Integer) As Integer
        ' Same batch logic as delSousTypeDoc, applied to formats. CHAMPS1 holds the format id, the
        ' return value is 0 or the negated session id, and any exception rolls back the whole
        ' batch.
        Dim t As Integer
        Dim x As Integer
        Dim Format As NSDocType.CFormat
        Dim listeErreur As New ArrayList
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        Tool.setAccesBD(dbAccess)
        Try
            For t = 0 To IDFormat.GetUpperBound(0)
                Format = New NSDocType.CFormat
                Format.IDFormat = IDFormat(t)
                Format.setAccesBD(dbAccess)
                listeErreur = Format.delete
                If Not listeErreur Is Nothing Then
                    If listeErreur.Count > 0 Then
                        If delFormat = 0 Then delFormat = Tool.getFirstID("ERREUR", "IDSESSION")
                        For x = 0 To listeErreur.Count - 1
                            dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & delFormat & ", " & IDFormat(t) & ", """ & Replace(CStr(listeErreur.Item(x)), """", """""") & """)", -1)
                        Next
                    End If
                End If
            Next
            dbAccess.transaction.Commit()
        Catch e As Exception
            dbAccess.transaction.Rollback()
            Throw e
        Finally
            dbAccess.closeBase()
        End Try
        Return 0 - delFormat
    End Function

    '-------------------------------------------------------------------------------
    ' Function getTypeCompteurListe
    ' Date : 22/11/05
    '-------------------------------------------------------------------------------
    Public Function getTypeCompteurListe() As DataSet
        ' Counter type list, read through CDocType on the shared connection.
        dbAccess.openBase()
        Dim _cdoc As New CDocType
        _cdoc.setDBAccess(dbAccess)
        getTypeCompteurListe = _cdoc.getTypeCompteurListe()
        dbAccess.closeBase()
    End Function

    '-------------------------------------------------------------------------------
    ' Function getNextDocNumber
    ' Date : 22/11/05
    '-------------------------------------------------------------------------------
    Public Function getNextDocNumber(ByVal IDFormat As Integer, Optional ByVal dontIncrement As Boolean = False) As String
        ' dontIncrement is passed through unchanged and defaults to False. CDocType decides how
        ' the number is built, and no transaction wraps the call.
        dbAccess.openBase()
        Dim _cdoc As New CDocType
        _cdoc.setDBAccess(dbAccess)
        getNextDocNumber = _cdoc.getNextDocNumber(IDFormat, dontIncrement)
        dbAccess.closeBase()
    End Function

    '-------------------------------------------------------------------------------
    ' Function getUnusedDocNumber
    ' Date : 23/11/05
    '-------------------------------------------------------------------------------
    Public Function getUnusedDocNumber(ByVal IDFormat As Integer) As DataSet
        ' Unused numbers for one format, returned as a DataSet built by CDocType.
        dbAccess.openBase()
        Dim _cdoc As New CDocType
        _cdoc.setDBAccess(dbAccess)
        getUnusedDocNumber = _cdoc.getUnusedDocNumber(IDFormat)
        dbAccess.closeBase()
    End Function

    '-------------------------------------------------------------------------------
    ' Function getFormatListe
    ' Date : 21/11/05
    '-------------------------------------------------------------------------------
    Public Function getFormatListe() As DataSet
        ' Full format list, read through CDocType with the same open and close pattern.
        dbAccess.openBase()
        Dim _cdoc As New CDocType
        _cdoc.setDBAccess(dbAccess)
        getFormatListe = _cdoc.getFormatListe()
        dbAccess.closeBase()
    End Function

    '-------------------------------------------------------------------------------
    ' Function getDocTypeListe
    ' Date : 21/11/05
    '-------------------------------------------------------------------------------
    Public Function getDocTypeListe() As DataSet
        dbAccess.openBase()
        Dim _cdoc As New CDocType
        _cdoc.setDBAccess(dbAccess)
        getDocTypeListe = _cdoc.getDocTypeListe()
        dbAccess.closeBase()
    End Function

    '-------------------------------------------------------------------------------
    ' Function getSubDocTypeOfDoc
    ' Date : 13/10/05
    '-------------------------------------------------------------------------------
    Public Function getSubDocTypeOfDoc(ByVal IDTypeDoc As Integer) As DataSet
        ' Subtypes belonging to one document type, read through CDocType.
        dbAccess.openBase()
        Dim _cdoc As New CDocType
        _cdoc.setDBAccess(dbAccess)
        getSubDocTypeOfDoc = _cdoc.getSubDocTypeOfDoc(IDTypeDoc)
        dbAccess.closeBase()
    End Function

    '------------------------------------------------------------------------
    ' Procédure Sub getFormatSubTypeDoc
    ' Date de création : 24/11/03
    ' Description : Retourne le format et le sous type de doc pour un site
    '------------------------------------------------------------------------
    Public Function getFormatSubTypeDoc(ByVal TypeDoc As String, ByVal SousTypeDoc As String, ByVal IDSite As Integer) As DataSet
        ' Passes the type and subtype labels together with the site id to CDocType, which returns
        ' the matching format and subtype rows.
        dbAccess.openBase()
        Dim CTD As New CDocType
        CTD.setDBAccess(dbAccess)
        getFormatSubTypeDoc = CTD.getFormatSubTypeDoc(TypeDoc, SousTypeDoc, IDSite)
        dbAccess.closeBase()
    End Function

    ''' <summary>
    ''' Returns Me.ToString, which gives the class's full type name unless ToString is overridden
    ''' somewhere in the hierarchy.
    ''' </summary>
    Public Overrides Function GetServiceName() As String
        Return Me.ToString
    End Function

End Class
