' Exposes contact reads and writes as a service. Each public method opens the shared dbAccess
' connection, hands it to a fresh CContact through setAccesBD, delegates the work, and closes the
' connection in Finally whether the call succeeds or throws. save, modify and del run inside a
' transaction that commits only if the whole call succeeds and is rolled back on any exception. A
' DuplicateNameException from save or modify becomes a -1 result instead of propagating, while del
' records the messages returned for each contact in the ERREUR table under one session id.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Collections
Imports DRADEREX_DBTools.CDBAccess
Imports TalvoVia.Third

Public Class RSContact
    Inherits RSSPM

#Region "Variables"
    ''' <summary>
    ''' Opened at the start and closed at the end of every method, so no connection is left open
    ''' between calls on this instance.
    ''' </summary>
    Private dbAccess As New DRADEREX_DBTools.CDBAccess
    ''' <summary>
    ''' Used only by del, which binds it to dbAccess after the transaction has begun so that it can
    ''' fetch an ERREUR session id.
    ''' </summary>
    Private Tool As New CTools
#End Region

#Region "Lecture d'elements"
    ''' <summary>
    ''' The connection is closed even if the query throws, and the exception then reaches the
    ''' caller.
    ''' </summary>
    Public Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Dim contact As New CContact
        Dim tmpDS As New DataSet
        dbAccess.openBase()
        Try
            contact.setAccesBD(dbAccess)
            tmpDS = contact.getListe(Spread, Filtre, IDUser, DisplayAll)
        Finally
            dbAccess.closeBase()
        End Try
        Return tmpDS
    End Function

    Public Function getListeContactTiers(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As System.Data.DataSet
        Dim Contact As New CContact
        Dim tmpDS As New DataSet
        dbAccess.openBase()
        Try
            Contact.setAccesBD(dbAccess)
            tmpDS = Contact.getListeContactTiers(IDTiers, Spread, Filtre, IDUser, DisplayAll)
        Finally
            dbAccess.closeBase()
        End Try
        Return tmpDS
    End Function


    ''' <summary>
    ''' IDContact must be set before getInfos runs because it selects the record to load; the filled
    ''' object is returned after the connection is closed.
    ''' </summary>
    Public Function getInfos(ByVal IDContact As Integer) As CContact
        Dim contact As New CContact
        contact.IDContact = IDContact
        dbAccess.openBase()
        Try
            contact.setAccesBD(dbAccess)
            contact.getInfos()
        Finally
            dbAccess.closeBase()
        End Try
        Return contact
    End Function

    ''' <summary>
    ''' An empty Nom after loading counts as "no default contact", so callers get Nothing rather
    ''' than a blank object.
    ''' </summary>
    Public Function getDefautInfos(ByVal IDTiers As Integer) As CContact
        Dim contact As New CContact
        dbAccess.openBase()
        Try
            contact.setAccesBD(dbAccess)
            contact.getDefautInfos(IDTiers)
        Finally
            dbAccess.closeBase()
        End Try
        If contact.Nom <> "" Then
            Return contact
        Else
            Return Nothing
        End If
    End Function

    Function DejaPresent(ByVal IDContact As Integer, ByVal Nom As String, ByVal Prenom As String, ByVal IDTiers As Integer) As Boolean
        Dim resultat As Boolean
        Dim Contact As New CContact
        dbAccess.openBase()
        Try
            Contact.setAccesBD(dbAccess)
            resultat = Contact.DejaPresent(IDContact, Nom, Prenom, IDTiers)
        Finally
            dbAccess.closeBase()
        End Try
        Contact = Nothing
        Return resultat
    End Function
#End Region

#Region "manipulation d'element"
    ''' <summary>
    ''' Returns the contact's IDContact as set by CContact.save, or -1 after a rollback when the
    ''' save raises DuplicateNameException; any other exception is rolled back and rethrown.
    ''' </summary>
    Public Function save(ByVal contact As CContact, ByVal IDUser As Integer) As Integer
        dbAccess.openBase()
        ' The transaction is set on dbAccess before the contact receives it, so the contact works
        ' with dbAccess while that transaction is open.
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        contact.setAccesBD(dbAccess)
        Try
            contact.save(IDUser)
            dbAccess.transaction.Commit()
        Catch ex1 As DuplicateNameException
            dbAccess.transaction.Rollback()
            contact.IDContact = -1
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try
        Return contact.IDContact
    End Function

    ''' <summary>
    ''' Deletes the ids in array order within one transaction. Returns 0 if no contact reported
    ''' messages; otherwise returns the negated session id, for example -12 for session 12, which
    ''' the caller can use to find the ERREUR rows.
    ''' </summary>
    Public Function del(ByVal IDContact() As Integer) As Integer
        Dim listerreur As New ArrayList()
        Dim contact As CContact
        Dim IdSession As Integer
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        Tool.setAccesBD(dbAccess)
        Try
            ' With an empty array, GetUpperBound(0) is -1, so the loop is skipped, an empty
            ' transaction commits, and 0 is returned.
            For i As Integer = 0 To IDContact.GetUpperBound(0)
                contact = New CContact()
                contact.IDContact = IDContact(i)
                contact.setAccesBD(dbAccess)
                ' The record is loaded before del so the delete works on the stored data and not
                ' only on the id.
                contact.getInfos()
                listerreur = contact.del()
                If Not listerreur Is Nothing Then
                    If listerreur.Count > 0 Then
                        ' The session id is fetched lazily, once per call, so all messages from
                        ' one batch share it, and none is used if no messages occur.
                        If IdSession = 0 Then
                            IdSession = Tool.getFirstID("ERREUR", "IDSESSION")
                        End If
                        For j As Integer = 0 To listerreur.Count - 1
                            ' Stores the contact id and the message text, with embedded double
                            ' quotes doubled inside the double-quoted literal, so ab"c is written
                            ' as "ab""c".
                            dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & IdSession & ", " & IDContact(i) & ", """ & Replace(CStr(listerreur.Item(j)), """", """""") & """)", -1)
                        Next
                    End If
                End If
            Next
            dbAccess.transaction.Commit()
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try
        Return -(IdSession)
    End Function

    ''' <summary>
    ''' Returns 0 on success and -1 when modify raises DuplicateNameException; other exceptions are
    ''' rolled back and rethrown.
    ''' </summary>
    Public Function modify(ByVal contact As CContact, ByVal IDUser As Integer) As Integer
        Dim Validation As Integer
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        contact.setAccesBD(dbAccess)
        Try
            contact.modify(IDUser)
            dbAccess.transaction.Commit()
        Catch ex1 As DuplicateNameException
            dbAccess.transaction.Rollback()
            Validation = -1
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try
        Return Validation
    End Function
#End Region

    ''' <summary>
    ''' Service name is whatever ToString yields for this instance.
    ''' </summary>
    Public Overrides Function GetServiceName() As String
        Return Me.ToString()
    End Function
End Class
