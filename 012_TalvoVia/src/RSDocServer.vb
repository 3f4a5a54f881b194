' Generic base for document services: each call creates a fresh TypeDocument and a new CDBAccess,
' hands the connection to the document with setDBAccess, opens it, delegates to the document's own
' method and closes the connection in a Finally block so it is released even when the document
' throws. Only save runs inside a transaction. Deletion, its preview and closure go through
' CDeleter2 typed with typeDocToDelete and never use a connection opened here.
Imports DRADEREX_DBTools
Imports TalvoVia.CDocument
Imports TalvoVia.RSCommandes
Imports TalvoVia.CCommercial
Imports PeldeRex
Imports TalvoVia.Utilities


''' <summary>
''' The New constraints let every method build its own instances; IDocServer supplies load, save,
''' getListe and the numdoc lookups called below.
''' </summary>
Public MustInherit Class RSDocServer(Of TypeDocument As {New, IDocServer}, typeDocToDelete As {New, CDeleteDoc})
    Inherits RSSPM

    Public Function loadDocument(ByVal iddocument As Integer, ByVal iduser As Integer) As TypeDocument

        Dim doc As TypeDocument
        Dim db As CDBAccess

        doc = New TypeDocument
        ' load reads the document whose id is set here, so this must come before load.
        doc.IDDocument = iddocument

        db = New CDBAccess
        doc.setDBAccess(db)
        db.openBase()
        Try
            doc.load()
        Finally
            db.closeBase()
        End Try

        Return doc

    End Function

    Public Function save(ByVal doc As TypeDocument, ByVal idUser As Integer) As CSaveReturn
        Dim db As New CDBAccess
        Dim m As CSaveReturn
        db.openBase()
        ' The transaction needs the connection opened on the line before; it is stored on db so
        ' the document's save runs inside it.
        db.transaction = db.connection.BeginTransaction()
        doc.setDBAccess(db)
        Try
            m = doc.save(idUser)
            db.transaction.Commit()
        Catch e As Exception
            ' Any failure rolls back the whole save and is rethrown, so callers get no
            ' CSaveReturn, and Finally still closes the connection.
            db.transaction.Rollback()
            Throw e
        Finally
            db.closeBase()
        End Try
        Return m
    End Function


    Public Function getListe(ByVal modeloading As eModeLoading, Optional ByVal ligneFiltre As DataSet = Nothing, Optional ByVal filtreManuel As String = "") As CListResult
        Dim doc As TypeDocument
        Dim db As CDBAccess
        Dim l As CListResult
        Dim chaineFiltre As List(Of DataRow)

        doc = New TypeDocument
        db = New CDBAccess

        db.openBase()

        ' chaineFiltre stays Nothing when no filter dataset is given, and only the rows of its
        ' first table are used as filter lines.
        If Not ligneFiltre Is Nothing Then
            chaineFiltre = New List(Of System.Data.DataRow)
            For Each rowF As DataRow In ligneFiltre.Tables(0).Rows
                chaineFiltre.Add(rowF)
            Next
        End If

        db.openBase()
        doc.setDBAccess(db)

        Try
            l = doc.getListe(modeloading, chaineFiltre, filtreManuel)
        Finally
            db.closeBase()
        End Try

        Return l

    End Function

    ''' <summary>
    ''' Same flow as the overload above minus the load mode, returning the list as a serialized
    ''' dataset instead of a CListResult.
    ''' </summary>
    Public Function getListe(Optional ByVal ligneFiltre As DataSet = Nothing, Optional ByVal filtreManuel As String = "") As CDatasetBinarySerializer
        Dim doc As TypeDocument
        Dim db As CDBAccess
        Dim l As CDatasetBinarySerializer
        Dim chaineFiltre As List(Of DataRow)

        doc = New TypeDocument
        db = New CDBAccess

        If Not ligneFiltre Is Nothing Then
            chaineFiltre = New List(Of System.Data.DataRow)
            For Each rowF As DataRow In ligneFiltre.Tables(0).Rows
                chaineFiltre.Add(rowF)
            Next
        End If

        db.openBase()
        doc.setDBAccess(db)

        Try
            l = doc.getListe(chaineFiltre, filtreManuel)
        Finally
            db.closeBase()
        End Try

        Return l

    End Function


    ''' <summary>
    ''' Each of these three builds its own CDeleter2 per call, so nothing is kept between
    ''' getElementsToDelete and a following DeleteDocument.
    ''' </summary>
    Public Function getElementsToDelete(ByVal id As Integer) As CProcess
        Dim del As New CDeleter2(Of typeDocToDelete)
        Return del.load(id)
    End Function

    Public Sub DeleteDocument(ByVal id As Integer)
        Dim del As New CDeleter2(Of typeDocToDelete)
        del.delete(id)
    End Sub

    Public Sub ClotureDocument(ByVal id As Integer)
        Dim del As New CDeleter2(Of typeDocToDelete)
        del.close(id)
    End Sub

    Public Function getNumdocFromId(ByVal idDocument As Integer) As String
        Dim doc As TypeDocument
        Dim db As CDBAccess

        doc = New TypeDocument()
        doc.IDDocument = idDocument
        db = New CDBAccess
        db.openBase()

        doc.setDBAccess(db)
        Try
            ' Assigning to the function name sets the return value; an exception from the document
            ' still propagates after Finally closes the connection.
            getNumdocFromId = doc.getNumdocFromId()
        Finally
            db.closeBase()
        End Try
    End Function

    Public Function getIdFromNumdoc(ByVal numdoc As String) As Integer
        Dim doc As TypeDocument
        Dim db As CDBAccess

        doc = New TypeDocument()
        db = New CDBAccess
        db.openBase()

        doc.setDBAccess(db)
        Try
            getIdFromNumdoc = doc.getIdFromNumdoc(numdoc)
        Finally
            db.closeBase()
        End Try
    End Function

    Public Function opendoc(ByVal num As String) As DataSet

        Dim doc As TypeDocument
        Dim db As CDBAccess

        doc = New TypeDocument()
        db = New CDBAccess
        db.openBase()

        doc.setDBAccess(db)
        Try
            opendoc = doc.opendoc(num)
        Finally
            db.closeBase()
        End Try

    End Function

End Class
