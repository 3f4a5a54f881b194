' Exposes customer quotation and supplier RFQ operations as two service classes, each owning one
' database access object. Most data methods open the connection, hand it to a new or
' caller-supplied domain object through setAccesBD, call one method on it, close the connection,
' and return the result or the members the call filled in. A few methods run SQL directly on the
' same connection instead. Write operations also begin a transaction before delegating, commit on
' success, roll back on any exception, and close the connection in Finally. Deletions collect
' per-document error messages into the ERREUR table under one session value, which the caller
' receives negated.
Imports System.Data.SqlClient
Imports DRADEREX_DBTools

''' <summary>
''' Service for customer quotations. Every data method brackets its work between openBase and
''' closeBase on the instance's own dbAccess.
''' </summary>
Public Class RSQuotation
    Inherits RSSPM
    ''' <summary>
    ''' Shared by every method of this instance. Each call opens it, attaches it to a domain object,
    ''' and closes it, so the object holds one call's connection and transaction at a time.
    ''' </summary>
    Private dbAccess As New CDBAccess
    ''' <summary>
    ''' Only used by del, to obtain the error-session value once the connection is open.
    ''' </summary>
    Private Tool As New CTools

    ''' <summary>
    ''' Returns the instance's ToString text as the service name.
    ''' </summary>
    Public Overrides Function GetServiceName() As String
        Return Me.ToString
    End Function

    ''' <summary>
    ''' Paged or filtered list. The optional filter DataSet is turned into a list of rows, and
    ''' filtreManuel is passed through unchanged.
    ''' </summary>
    Public Function getListe(ByVal modeloading As PeldeRex.eModeLoading, Optional ByVal ligneFiltre As DataSet = Nothing, Optional ByVal filtreManuel As String = "") As CListResult
        'open server connexion
        Dim lignes As List(Of DataRow) = Nothing
        Dim Quotation As New CQuotation
        dbAccess.openBase()
        ' Only the first table of the filter DataSet is read, and it must exist. With no filter,
        ' Nothing is passed down instead of an empty list.
        If ligneFiltre IsNot Nothing Then
            lignes = New List(Of DataRow)
            For Each l As DataRow In ligneFiltre.Tables(0).Rows
                lignes.Add(l)
            Next
        End If
        'appel de la methode de modification
        dbAccess.openBase()
        Quotation.setAccesBD(dbAccess)
        getListe = Quotation.getListe(modeloading, lignes, filtreManuel)
        dbAccess.closeBase()
    End Function
    ''' <summary>
    ''' Grid-style list overload. The Spread name, filter strings, user and DisplayAll flag go
    ''' straight to CQuotation.getListe.
    ''' </summary>
    Public Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        'open server connexion
        Dim Quotation As New CQuotation
        getListe = New DataSet
        dbAccess.openBase()
        'appel de la methode de modification
        Quotation.setAccesBD(dbAccess)
        getListe = Quotation.getListe(Spread, Filtre, IDUser, DisplayAll)
        'close connexion BDD
        dbAccess.closeBase()
    End Function
    ''' <summary>
    ''' Loads header data for one quotation. The ID is set on the object before setAccesBD and the
    ''' load, so the returned object already carries it.
    ''' </summary>
    Public Function getGeneralInfos(ByVal IDQuotation As Integer, ByVal Spread As String, ByVal IDUser As Integer) As CQuotation
        Dim Quotation As New CQuotation
        Quotation.IDDevis = IDQuotation
        'open server connexion
        dbAccess.openBase()
        'appel de la methode de modification
        Quotation.setAccesBD(dbAccess)
        Quotation.getGeneralInfos(Spread, IDUser)
        'close connexion BDD
        dbAccess.closeBase()
        Return Quotation
    End Function
    ''' <summary>
    ''' Returns the Contact array that getInfosContact fills on the temporary quotation.
    ''' </summary>
    Public Function getInfosContact(ByVal IDQuotation As Integer, ByVal Spread As String, ByVal IDUser As Integer) As Third.CContact()
        Dim Quotation As New CQuotation
        Quotation.IDDevis = IDQuotation
        'open server connexion
        dbAccess.openBase()
        'appel de la methode de modification
        Quotation.setAccesBD(dbAccess)
        Quotation.getInfosContact(Spread, IDUser)
        'close connexion BDD
        dbAccess.closeBase()
        Return Quotation.Contact
    End Function
    ''' <summary>
    ''' TypeCoord selects which address is loaded and returned: "F"c returns CoordFact, "L"c returns
    ''' CoordLiv, and any other character leaves the result as Nothing.
    ''' </summary>
    Public Function getInfosCoord(ByVal TypeCoord As Char, ByVal IDQuotation As Integer) As Third.CCoordonnees
        Dim Quotation As New CQuotation
        Quotation.IDDevis = IDQuotation
        'open server connexion
        dbAccess.openBase()
        'appel de la methode de modification
        Quotation.setAccesBD(dbAccess)
        Quotation.getInfosCoord(TypeCoord)
        'close connexion BDD
        dbAccess.closeBase()
        If TypeCoord = "F"c Then
            getInfosCoord = Quotation.CoordFact
        ElseIf TypeCoord = "L"c Then
            getInfosCoord = Quotation.CoordLiv
        End If
    End Function
    ''' <summary>
    ''' Returns the quotation's Lignes array after getInfosLigne has filled it for the given Spread
    ''' and user.
    ''' </summary>
    Public Function getInfosLignes(ByVal IDQuotation As Integer, ByVal Spread As String, ByVal IDUser As Integer) As CLigneQuotation()
        Dim Quotation As New CQuotation
        Quotation.IDDevis = IDQuotation
        'open server connexion
        dbAccess.openBase()
        'appel de la methode de modification
        Quotation.setAccesBD(dbAccess)
        Quotation.getInfosLigne(Spread, IDUser)
        'close connexion BDD
        dbAccess.closeBase()
        Return Quotation.Lignes
    End Function
    ''' <summary>
    ''' Builds candidate lines for the given part IDs. IDSite must be set before the call, and
    ''' idClient defaults to 0 when no customer is given.
    ''' </summary>
    Public Function getInterchangePN(ByVal IDPN() As Integer, ByVal IDSite As Integer, Optional ByVal idClient As Integer = 0) As CLigneQuotation()
        Dim Quotation As New CQuotation
        Quotation.IDSite = IDSite 'pour pouvoir faire le controle des EXW
        'open server connexion
        dbAccess.openBase()
        'appel de la methode de modification
        Quotation.setAccesBD(dbAccess)
        Quotation.getInterchangePN(IDPN, idClient)
        'close connexion BDD
        dbAccess.closeBase()
        Return Quotation.Lignes
    End Function

    ''' <summary>
    ''' Builds component lines for a single part ID on an unsaved quotation object and returns its
    ''' Lignes.
    ''' </summary>
    Public Function getPNComponents(ByVal IDPN As Integer) As CLigneQuotation()
        Dim Quotation As New CQuotation()
        'open server connexion
        dbAccess.openBase()
        'appel de la methode de modification
        Quotation.setAccesBD(dbAccess)
        Quotation.getPNComponents(IDPN)
        'close connexion BDD
        dbAccess.closeBase()
        Return Quotation.Lignes
    End Function

    ''' <summary>
    ''' Unlike the other readers, this works on the caller's own quotation object. That object is
    ''' given this instance's connection and updated in place, and its Lignes array is returned.
    ''' </summary>
    Public Function getInfosQteStock(ByVal Quotation As CQuotation, ByVal IDPN() As Integer, ByVal index As Integer, ByVal IDSite As Integer) As CLigneQuotation()
        dbAccess.openBase()
        Quotation.setAccesBD(dbAccess)
        Quotation.getInfosQteStock(IDPN, index, IDSite)
        'close connexion BDD
        dbAccess.closeBase()
        getInfosQteStock = Quotation.Lignes
    End Function
    ''' <summary>
    ''' Saves a new quotation inside one transaction. IDNumdoc is returned ByRef and the new
    ''' quotation ID is returned in idRetour.
    ''' </summary>
    Public Function save(ByVal quotation As CQuotation, ByRef IDNumdoc As Integer, ByVal IDUser As Integer, ByVal DoTestOtherQuote As Boolean) As CQuotation_Return
        Dim retour As CQuotation_Return
        dbAccess.openBase()
        ' The transaction is stored on dbAccess before setAccesBD, so the quotation's save work
        ' runs inside it and is undone together on failure.
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        quotation.setAccesBD(dbAccess)
        retour = New CQuotation_Return
        Try
            quotation.save(IDUser)
            IDNumdoc = quotation.IDNumDoc
            retour.idRetour = quotation.IDDevis
            If DoTestOtherQuote Then
                ' The optional check against other quotations runs inside the same transaction,
                ' before Commit, so its result reflects the rows just written.
                retour.dts_otherQuotations = quotation.Test_PN_Option_Sur_Devis(retour.idRetour)
            End If

            dbAccess.transaction.Commit()
        Catch dupl As DuplicateNameException
            ' On a DuplicateNameException the save is rolled back and the caller's quotation
            ' object gets IDDevis -1, and no exception reaches the caller. Any other exception is
            ' rolled back and rethrown.
            dbAccess.transaction.Rollback()
            quotation.IDDevis = -1
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            'close connexion BDD
            dbAccess.closeBase()
        End Try
        Return retour
    End Function

    ''' <summary>
    ''' Modifies an existing quotation transactionally. On a DuplicateNameException it returns
    ''' idRetour -1 instead of throwing.
    ''' </summary>
    Public Function modify(ByVal quotation As CQuotation, ByRef IDNumdoc As Integer, ByVal IDUser As Integer, ByVal DoTestOtherQuote As Boolean) As CQuotation_Return
        Dim retour As New CQuotation_Return
        'open server connexion
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        quotation.setAccesBD(dbAccess)
        Try
            quotation.modify(IDUser)
            IDNumdoc = quotation.IDNumDoc
            ' Here idRetour carries the document number, whereas save puts the quotation ID in
            ' idRetour. The other-quotation check therefore gets IDDevis explicitly.
            retour.idRetour = IDNumdoc
            If DoTestOtherQuote Then
                retour.dts_otherQuotations = quotation.Test_PN_Option_Sur_Devis(quotation.IDDevis)
            End If
            dbAccess.transaction.Commit()
        Catch dupl As DuplicateNameException
            dbAccess.transaction.Rollback()
            retour.idRetour = -1
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            'close connexion BDD
            dbAccess.closeBase()
        End Try
        Return retour
    End Function

    ''' <summary>
    ''' Deletes several quotations in one transaction. The return is 0 when no deletion reported a
    ''' message; otherwise it is the negated error-session value, so an obtained session 57 returns
    ''' -57.
    ''' </summary>
    Public Function del(ByVal IDQuotation() As Integer) As Integer
        Dim lstErreurSuppression As New ArrayList
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        Tool.setAccesBD(dbAccess)
        Try
            Dim i As Integer
            Dim quotationadel As CQuotation
            ' Each ID gets a fresh CQuotation sharing the same connection and transaction, so a
            ' thrown exception rolls back every deletion in the batch.
            For i = 0 To IDQuotation.GetUpperBound(0)
                quotationadel = New CQuotation
                quotationadel.IDDevis = IDQuotation(i)
                quotationadel.setAccesBD(dbAccess)
                lstErreurSuppression = quotationadel.del()
                If lstErreurSuppression IsNot Nothing AndAlso lstErreurSuppression.Count > 0 Then
                    ' The function's own return variable doubles as the session holder. It is
                    ' fetched once, on the first quotation that reports messages, and reused for
                    ' every later one.
                    If del = 0 Then
                        del = Tool.getFirstID("ERREUR", "IDSESSION")
                    End If
                    Dim j As Integer
                    For j = 0 To lstErreurSuppression.Count - 1
                        ' Each message becomes one ERREUR row holding the session, the quotation
                        ' ID and the message text. Embedded double quotes are doubled so the text
                        ' stays inside its quoted literal, for example a"b becomes "a""b".
                        dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & del & ", " & IDQuotation(i) & ", """ & Replace(CStr(lstErreurSuppression(j)), """", """""") & """)", -1)
                    Next
                End If
            Next
            dbAccess.transaction.Commit()
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            'close connexion BDD
            dbAccess.closeBase()
        End Try
        ' Error rows are committed along with the successful deletions, so the caller can read
        ' them back through the returned session value.
        Return -del
    End Function

    ''' <summary>
    ''' Converts one quotation into a requisition inside a transaction. The Copy flags choose which
    ''' contact, address and comment data are carried over, and the error structure from
    ''' ToRequisition is returned.
    ''' </summary>
    Public Function quotationToRequisition(ByVal IDQuotation As Integer, ByVal IDUser As Integer, ByVal CopyContact As Boolean, ByVal CopyDelivery As Boolean, ByVal CopyInvoicing As Boolean, ByVal CopyComment As Boolean, ByVal CopyLineComment As Boolean) As CRequisition.SErreur
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        Dim quotation As New CQuotation()
        quotation.IDDevis = IDQuotation
        quotation.setAccesBD(dbAccess)
        Try
            quotationToRequisition = quotation.ToRequisition(IDUser, CopyContact, CopyDelivery, CopyInvoicing, CopyComment, CopyLineComment)
            dbAccess.transaction.Commit()
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try
    End Function
    ''' <summary>
    ''' Multi-quotation overload. All IDs go through one ToRequisition call within a single
    ''' transaction, so they commit or roll back together.
    ''' </summary>
    Public Function quotationsToRequisition(ByVal IDQuotation() As Integer, ByVal IDUser As Integer, ByVal CopyContact As Boolean, ByVal CopyDelivery As Boolean, ByVal CopyInvoicing As Boolean, ByVal CopyComment As Boolean, ByVal CopyLineComment As Boolean) As CRequisition.SErreur
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        Dim quotation As New CQuotation()
        quotation.setAccesBD(dbAccess)
        Try
            quotationsToRequisition = quotation.ToRequisition(IDQuotation, IDUser, CopyContact, CopyDelivery, CopyInvoicing, CopyComment, CopyLineComment)
            dbAccess.transaction.Commit()
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try
    End Function
    ''' <summary>
    ''' Gathers print data for several quotations, the chosen revision and the given part-line
    ''' settings, without a transaction.
    ''' </summary>
    Public Function getPrintInfos(ByVal IDQuotation() As Integer, ByVal Revision As Integer, ByVal LignesPN() As CDevisClient.InfoslignePN) As DataSet
        Dim Quotation As New CQuotation
        getPrintInfos = New DataSet
        dbAccess.openBase()
        Quotation.setAccesBD(dbAccess)
        getPrintInfos = Quotation.getPrintInfos(IDQuotation, Revision, LignesPN)
        dbAccess.closeBase()
    End Function

    ''' <summary>
    ''' Lists the sites for a quotation and user. The variable name RFQ holds a CQuotation here.
    ''' </summary>
    Public Function getListeSites(ByVal IDUser As Integer, ByVal IDQuotation As Integer) As DataSet
        Dim RFQ As New CQuotation
        RFQ.IDDevis = IDQuotation
        dbAccess.openBase()
        RFQ.setAccesBD(dbAccess)
        getListeSites = RFQ.getListeSites(IDUser)
        dbAccess.closeBase()
    End Function
    ''' <summary>
    ''' Returns the recorded sending information for one quotation.
    ''' </summary>
    Public Function getSentInfos(ByVal IDQuotation As Integer) As DataSet
        Dim Quotation As New CQuotation
        Quotation.IDDevis = IDQuotation
        dbAccess.openBase()
        Quotation.setAccesBD(dbAccess)
        getSentInfos = Quotation.getSentInfos()
        dbAccess.closeBase()
    End Function
    ''' <summary>
    ''' Records how a quotation was sent. This runs without a transaction, so a status update that
    ''' succeeds stays in place even if recording the sending info then fails.
    ''' </summary>
    Public Sub setPrintTraceInfo(ByVal IDDevis As Integer, ByVal InfosEnvoi As CDevisClient.SEnvoi, ByVal flgUpdateStatutSend As Boolean)
        Dim requete As String
        dbAccess.openBase()
        ' Only when the flag is set, DEVISCLIENT's status for this quotation is overwritten with a
        ' fixed value before the sending info is stored.
        If flgUpdateStatutSend Then '6133
            requete = "UPDATE DEVISCLIENT SET IDSTATUT = 4 WHERE IDDEVISCLIENT = " & IDDevis
            dbAccess.executeRequeteAction(requete)
        End If
        Dim Quotation As New CQuotation
        Quotation.setAccesBD(dbAccess)
        Quotation.EnregistreInfosEnvoi(InfosEnvoi, IDDevis)
        dbAccess.closeBase()
    End Sub
End Class

''' <summary>
''' Service for supplier RFQs. A general RFQ (CGeneralRFQ) groups atomic per-supplier RFQs (CRFQ),
''' linked through IDDEVISFOURPRINCIPAL in DEVISFOUR.
''' </summary>
Public Class RSRFQ
    Inherits RSSPM
    Private dbAccess As New CDBAccess
    Private Tool As New CTools

    ''' <summary>
    ''' Marked serializable so the date and status pair can be returned by value across a
    ''' serialization boundary.
    ''' </summary>
    <Serializable()> _
    Public Structure SInfosDevis
        Public DateDevis As Date
        Public IDStatut As Integer
    End Structure
    ''' <summary>
    ''' Returns the supplier column of one DEVISFOUR row through a single-value query.
    ''' </summary>
    Public Function getIdFourFromIDRFQ(ByVal idRFQ As Integer) As Integer
        dbAccess.openBase()
        getIdFourFromIDRFQ = dbAccess.executeRequeteSelectUnique("select idfour from devisfour where iddevisfour = " & idRFQ)
        'close connexion BDD
        dbAccess.closeBase()
    End Function

    ''' <summary>
    ''' Same filter-row handling as the quotation list, delegated to CRFQ.
    ''' </summary>
    Public Function getListe(ByVal modeloading As PeldeRex.eModeLoading, Optional ByVal ligneFiltre As DataSet = Nothing, Optional ByVal filtreManuel As String = "") As CListResult
        'open server connexion
        Dim lignes As List(Of DataRow) = Nothing
        Dim RFQ As New CRFQ
        dbAccess.openBase()
        If ligneFiltre IsNot Nothing Then
            lignes = New List(Of DataRow)
            For Each l As DataRow In ligneFiltre.Tables(0).Rows
                lignes.Add(l)
            Next
        End If
        'appel de la methode de modification
        dbAccess.openBase()
        RFQ.setAccesBD(dbAccess)
        getListe = RFQ.getListe(modeloading, lignes, filtreManuel)
        dbAccess.closeBase()
    End Function
    Public Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        'open server connexion
        Dim RFQ As New CRFQ
        getListe = New DataSet
        dbAccess.openBase()
        'appel de la methode de modification
        RFQ.setAccesBD(dbAccess)
        getListe = RFQ.getListe(Spread, Filtre, IDUser, DisplayAll)
        'close connexion BDD
        dbAccess.closeBase()
    End Function
    ''' <summary>
    ''' Returns every DEVISFOUR row sharing the given RFQ's principal ID, including the given RFQ
    ''' itself, joined to TIERS for each supplier's code and name.
    ''' </summary>
    Public Function getListeRFQ(ByVal IDRFQ As Integer) As DataSet
        'open server connexion
        Dim sqlString As String
        dbAccess.openBase()
        sqlString = "SELECT IDDEVISFOUR, IDFOUR, CODE, NOM FROM DEVISFOUR " & _
                    "INNER JOIN TIERS ON TIERS.IDTIERS = DEVISFOUR.IDFOUR " & _
                    "WHERE IDDEVISFOURPRINCIPAL = (SELECT IDDEVISFOURPRINCIPAL FROM DEVISFOUR WHERE IDDEVISFOUR = " & IDRFQ & ")"
        'appel de la methode de selection
        getListeRFQ = dbAccess.executeRequeteSelect(sqlString)
        'close connexion BDD
        dbAccess.closeBase()
    End Function
    ''' <summary>
    ''' Starts from an atomic RFQ ID and loads the general RFQ that groups it.
    ''' </summary>
    Public Function getInfosGlobal(ByVal IDRFQ As Integer, ByVal Spread As String, ByVal IDUser As Integer) As CGeneralRFQ
        Dim GR_supp As New CGeneralRFQ
        'open server connexion
        dbAccess.openBase()
        'appel de la methode de modification
        GR_supp.setAccesBD(dbAccess)
        ' The principal ID must be looked up and assigned before getGeneralInfos, which loads by
        ' IDGeneralRFQ.
        GR_supp.IDGeneralRFQ = dbAccess.executeRequeteSelectUnique("SELECT IDDEVISFOURPRINCIPAL FROM DEVISFOUR WHERE IDDEVISFOUR = " & IDRFQ)
        GR_supp.getGeneralInfos(Spread, IDUser)
        'close connexion BDD
        dbAccess.closeBase()
        getInfosGlobal = GR_supp
    End Function
    Public Function getGeneralInfos(ByVal IDRFQ As Integer, ByVal Spread As String, ByVal IDUser As Integer) As CRFQ
        Dim RFQ As New CRFQ
        RFQ.IDRFQ = IDRFQ
        'open server connexion
        dbAccess.openBase()
        'appel de la methode de modification
        RFQ.setAccesBD(dbAccess)
        RFQ.getGeneralInfos(Spread, IDUser)
        'close connexion BDD
        dbAccess.closeBase()
        Return RFQ
    End Function
    Public Function getInfosContact(ByVal IDRFQ As Integer, ByVal Spread As String, ByVal IDUser As Integer) As Third.CContact()
        Dim RFQ As New CRFQ
        RFQ.IDRFQ = IDRFQ
        'open server connexion
        dbAccess.openBase()
        'appel de la methode de modification
        RFQ.setAccesBD(dbAccess)
        RFQ.getInfosContact(Spread, IDUser)
        'close connexion BDD
        dbAccess.closeBase()
        Return RFQ.Contact
    End Function
    ''' <summary>
    ''' Returns the single Coord address that getInfosCoord fills on the atomic RFQ.
    ''' </summary>
    Public Function getInfosCoord(ByVal IDRFQ As Integer) As Third.CCoordonnees
        Dim RFQ As New CRFQ
        RFQ.IDRFQ = IDRFQ
        'open server connexion
        dbAccess.openBase()
        'appel de la methode de modification
        RFQ.setAccesBD(dbAccess)
        RFQ.getInfosCoord()
        'close connexion BDD
        dbAccess.closeBase()
        Return RFQ.Coord
    End Function
    ''' <summary>
    ''' Uses the general RFQ object, with IDSite set first, and returns its Lignes array.
    ''' </summary>
    Public Function getInterchangePN(ByVal IDPN() As Integer, ByVal IDSite As Integer) As CLigneRFQ()
        Dim RFQ As New CGeneralRFQ
        RFQ.IDSite = IDSite 'pour pouvoir faire le controle des EXW
        'open server connexion
        dbAccess.openBase()
        'appel de la methode de modification
        RFQ.setAccesBD(dbAccess)
        RFQ.getInterchangePN(IDPN)
        'close connexion BDD
        dbAccess.closeBase()
        Return RFQ.Lignes
    End Function

    ''' <summary>
    ''' Reads the date and status from the first row returned, so the ID must match an existing
    ''' DEVISFOUR row.
    ''' </summary>
    Public Function getInfosDevis(ByVal IDDevis As Integer) As SInfosDevis
        dbAccess.openBase()
        Dim ds As DataSet = dbAccess.executeRequeteSelect("SELECT DATEDEVIS, IDSTATUT FROM DEVISFOUR WHERE IDDEVISFOUR = " & IDDevis)

        getInfosDevis.DateDevis = ds.Tables(0).Rows(0).Item("DATEDEVIS")
        getInfosDevis.IDStatut = ds.Tables(0).Rows(0).Item("IDSTATUT")
        dbAccess.closeBase()
    End Function
    ''' <summary>
    ''' Saves a general RFQ and its atomic RFQs in one transaction. Slot 0 of the returned array
    ''' holds the general ID, and each following slot holds the ID of a newly created atomic RFQ.
    ''' </summary>
    Public Function save(ByVal RFQ As CGeneralRFQ, ByVal TableauRFQ() As CRFQ, ByRef IDNumDoc As Integer, ByVal IDUser As Integer) As Integer()
        Dim ids() As Integer
        'open server connexion
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        'appel de la methode de sauvegarde de transitaire dans la BDD
        RFQ.setAccesBD(dbAccess)
        Try
            If TableauRFQ IsNot Nothing Then
                ' The array has one more slot than TableauRFQ. For three atomic RFQs the upper
                ' bound is 2, so ReDim ids(3) gives slots 0 through 3.
                ReDim ids(TableauRFQ.GetUpperBound(0) + 1)
                ' The result is bound to the same array before it is filled. Later writes to ids,
                ' including the -1 on a duplicate, are therefore seen by the caller.
                save = ids
                'Enregistrement du RFQ global
                ids(0) = RFQ.save(IDUser)
                IDNumDoc = RFQ.IDNumDoc
                Dim c As Integer
                'Enregistrement de chaque RFQ atomique
                For c = 0 To TableauRFQ.GetUpperBound(0)
                    TableauRFQ(c).setAccesBD(dbAccess)
                    ' IDRFQ 0 marks an atomic RFQ that is not yet stored; it is inserted under the
                    ' general ID. Existing ones are modified instead, and their slot keeps 0.
                    If TableauRFQ(c).IDRFQ = 0 Then
                        ids(c + 1) = TableauRFQ(c).save(RFQ.IDGeneralRFQ, IDUser)
                    Else
                        TableauRFQ(c).modify(IDUser)
                    End If
                Next
            End If
            ' The status change and price-list update come after all atomic RFQs are written. They
            ' share the transaction, so they commit or roll back with the rest.
            RFQ.ChangeStatut()
            RFQ.UpdatePriceList(IDUser)
            dbAccess.transaction.Commit()
        Catch dupl As DuplicateNameException
            dbAccess.transaction.Rollback()
            ' With a duplicate, slot 0 becomes -1 to signal the rolled-back save. The ID slots
            ' already filled are left in the array.
            ids(0) = -1
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            'close connexion BDD
            dbAccess.closeBase()
        End Try

    End Function
    ''' <summary>
    ''' Modifies the general RFQ first, then inserts or modifies each atomic RFQ using the same
    ''' IDRFQ 0 rule as save, all in one transaction.
    ''' </summary>
    Public Function modify(ByVal RFQ As CGeneralRFQ, ByVal TableauRFQ() As CRFQ, ByRef IDNumDoc As Integer, ByVal IDUser As Integer) As Integer
        'open server connexion
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        'appel de la methode de sauvegarde de transitaire dans la BDD
        RFQ.setAccesBD(dbAccess)
        Try
            RFQ.modify(IDUser)
            IDNumDoc = RFQ.IDNumDoc
            If TableauRFQ IsNot Nothing Then
                Dim c As Integer
                'MODIFICATION/ENREGISTREMENT de chaque RFQ atomique
                For c = 0 To TableauRFQ.GetUpperBound(0)
                    TableauRFQ(c).setAccesBD(dbAccess)
                    If TableauRFQ(c).IDRFQ = 0 Then
                        TableauRFQ(c).save(RFQ.IDGeneralRFQ, IDUser)
                    Else
                        TableauRFQ(c).modify(IDUser)
                    End If

                Next
            End If
            RFQ.ChangeStatut()
            RFQ.UpdatePriceList(IDUser)

            dbAccess.transaction.Commit()
        Catch dupl As DuplicateNameException
            dbAccess.transaction.Rollback()
            ' The function returns -1 after a duplicate. Otherwise it returns the default 0, since
            ' no other value is assigned.
            modify = -1
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            'close connexion BDD
            dbAccess.closeBase()
        End Try

    End Function

    ''' <summary>
    ''' Same batch-delete and ERREUR logging scheme as the quotation del, except that each CRFQ.del
    ''' also receives the user ID.
    ''' </summary>
    Public Function del(ByVal IDRFQ() As Integer, ByVal IDUser As Integer) As Integer
        Dim lstErreurSuppression As New ArrayList
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        Tool.setAccesBD(dbAccess)
        Try
            Dim i As Integer
            Dim RFQ As CRFQ
            For i = 0 To IDRFQ.GetUpperBound(0)
                RFQ = New CRFQ
                RFQ.IDRFQ = IDRFQ(i)
                RFQ.setAccesBD(dbAccess)
                lstErreurSuppression = RFQ.del(IDUser)
                If lstErreurSuppression IsNot Nothing AndAlso lstErreurSuppression.Count > 0 Then
                    If del = 0 Then
                        del = Tool.getFirstID("ERREUR", "IDSESSION")
                    End If
                    Dim j As Integer
                    For j = 0 To lstErreurSuppression.Count - 1
                        dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & del & ", " & IDRFQ(i) & ", """ & Replace(CStr(lstErreurSuppression(j)), """", """""") & """)", -1)
                    Next
                End If
            Next
            dbAccess.transaction.Commit()
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            'close connexion BDD
            dbAccess.closeBase()
        End Try
        Return -del
    End Function
    ''' <summary>
    ''' Converts one atomic RFQ into a purchase order under IDPO inside a transaction, returning the
    ''' integer array produced by toPO.
    ''' </summary>
    Public Function rfqToPO(ByVal IDRFQ As Integer, ByVal IDPO As Integer, ByVal IDUser As Integer, ByVal CopyContact As Boolean, ByVal CopyComment As Boolean, ByVal CopyLineComment As Boolean) As Integer()
        ' The three-slot array is replaced by whatever toPO returns, so its size is set there.
        Dim Retour(2) As Integer
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        Dim RFQ As New CRFQ
        RFQ.IDRFQ = IDRFQ
        RFQ.setAccesBD(dbAccess)
        Try
            Retour = RFQ.toPO(IDPO, IDUser, CopyContact, CopyComment, CopyLineComment)
            dbAccess.transaction.Commit()
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try
        Return Retour
    End Function
    Public Function getPrintInfos(ByVal IDRFQ() As Integer, ByVal Revision As Integer, ByVal LignesPN() As CDevisClient.InfoslignePN) As DataSet
        Dim RFQ As New CRFQ
        getPrintInfos = New DataSet
        dbAccess.openBase()
        RFQ.setAccesBD(dbAccess)
        getPrintInfos = RFQ.getPrintInfos(IDRFQ, Revision, LignesPN)
        dbAccess.closeBase()
    End Function

    ''' <summary>
    ''' Here the ID is treated as a general RFQ ID, set on IDGeneralRFQ, unlike the atomic ID used
    ''' by most other RFQ methods.
    ''' </summary>
    Public Function getListeSites(ByVal IDUser As Integer, ByVal IDRFQ As Integer) As DataSet
        Dim RFQ As New CGeneralRFQ
        RFQ.IDGeneralRFQ = IDRFQ
        dbAccess.openBase()
        RFQ.setAccesBD(dbAccess)
        getListeSites = RFQ.getListeSites(IDUser)
        dbAccess.closeBase()
    End Function
    Public Function getSentInfos(ByVal IDRFQ As Integer) As DataSet
        Dim RFQ As New CRFQ
        RFQ.IDRFQ = IDRFQ
        dbAccess.openBase()
        RFQ.setAccesBD(dbAccess)
        getSentInfos = RFQ.getSentInfos()
        dbAccess.closeBase()
    End Function
    ''' <summary>
    ''' Lists pending purchase orders for one atomic RFQ, using the same Spread, filter, user and
    ''' DisplayAll arguments as the grid list.
    ''' </summary>
    Public Function getListePOEnAttente(ByVal IDRFQ As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Dim RFQ As New CRFQ
        RFQ.IDRFQ = IDRFQ
        dbAccess.openBase()
        RFQ.setAccesBD(dbAccess)
        getListePOEnAttente = RFQ.getListePOEnAttente(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()
    End Function
    ''' <summary>
    ''' Returns the Boolean from CRFQ.existPOEnCreation for one atomic RFQ.
    ''' </summary>
    Public Function existPOEnCreation(ByVal IDRFQ As Integer) As Boolean
        Dim RFQ As New CRFQ
        RFQ.IDRFQ = IDRFQ
        dbAccess.openBase()
        RFQ.setAccesBD(dbAccess)
        existPOEnCreation = RFQ.existPOEnCreation()
        dbAccess.closeBase()
    End Function
    ''' <summary>
    ''' Mirrors the quotation version for DEVISFOUR, using its own fixed status value, and likewise
    ''' runs without a transaction.
    ''' </summary>
    Public Sub setPrintTraceInfo(ByVal IDDevis As Integer, ByVal InfosEnvoi As CRFQ.SEnvoi, ByVal flgUpdateStatutSend As Boolean)
        Dim requete As String
        dbAccess.openBase()
        If flgUpdateStatutSend Then '6133
            requete = "UPDATE DEVISFOUR SET IDSTATUT = 23 WHERE IDDEVISFOUR = " & IDDevis
            dbAccess.executeRequeteAction(requete)
        End If
        Dim Quotation As New CRFQ
        Quotation.setAccesBD(dbAccess)
        Quotation.EnregistreInfosEnvoi(InfosEnvoi, IDDevis)
        dbAccess.closeBase()
    End Sub
    ''' <summary>
    ''' Same service-name rule as RSQuotation: the instance's ToString text.
    ''' </summary>
    Public Overrides Function GetServiceName() As String
        Return Me.ToString
    End Function
End Class
