' Exposes repair quotation operations as a service: each public method opens the instance's shared
' connection, binds it to a new or supplied CRepairQuot, delegates the work to that object and
' closes the connection before returning. Read methods return a dataset or a property that the
' delegated call filled. save, modify, del and RepairQuotToRepairRequisition open a transaction on
' the connection before binding it, commit on success and roll back on any exception. All calls on
' one instance reuse the same dbAccess and Tool objects.
Imports PeldeRex
Imports AMS_DBTools
Imports System.Data
Public Class RSRepairQuot
    Inherits TalvoVia.RSSPM

    'variable claase membre 
    Private dbAccess As New CDBAccess 'objet variable comune
    ''' <summary>
    ''' Only del uses it, after binding it to the same connection and transaction, to obtain an
    ''' error session ID.
    ''' </summary>
    Private Tool As New CTools 'objet variable comune

    ''' <summary>
    ''' The empty DataSet assigned first is replaced by the delegated result; the Finally closes the
    ''' connection even when the query throws.
    ''' </summary>
    Public Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Dim RepairQuot As New CRepairQuot()
        getListe = New DataSet

        dbAccess.openBase()
        RepairQuot.setAccesBD(dbAccess)
        Try
            getListe = RepairQuot.getListe(Spread, Filtre, IDUser, DisplayAll)
        Finally
            dbAccess.closeBase()
        End Try
    End Function

    ''' <summary>
    ''' IDDevis must be set before the load so the quotation reads its own record; the filled object
    ''' itself is the result.
    ''' </summary>
    Public Function getGeneralInfos(ByVal IDRepairQuot As Integer, ByVal Spread As String, ByVal IDUser As Integer) As CRepairQuot
        getGeneralInfos = New CRepairQuot
        getGeneralInfos.IDDevis = IDRepairQuot

        dbAccess.openBase()
        getGeneralInfos.setAccesBD(dbAccess)
        getGeneralInfos.getGeneralInfos(Spread, IDUser)
        dbAccess.closeBase()
    End Function

    ''' <summary>
    ''' The delegated load fills RepairQuot.Contact, and that array is returned.
    ''' </summary>
    Public Function getInfosContact(ByVal IDRepairQuot As Integer, ByVal Spread As String, ByVal IDUser As Integer) As TalvoVia.Third.CContact()
        Dim RepairQuot As New CRepairQuot()
        RepairQuot.IDDevis = IDRepairQuot

        dbAccess.openBase()
        RepairQuot.setAccesBD(dbAccess)
        RepairQuot.getInfosContact(Spread, IDUser)
        dbAccess.closeBase()

        Return RepairQuot.Contact
    End Function

    ''' <summary>
    ''' TypeCoord picks the address: "F" returns CoordFact, "L" returns CoordLiv, and any other
    ''' character returns Nothing.
    ''' </summary>
    Public Function getInfosCoord(ByVal TypeCoord As Char, ByVal IDRepairQuot As Integer) As TalvoVia.Third.CCoordonnees
        Dim RepairQuot As New CRepairQuot()
        RepairQuot.IDDevis = IDRepairQuot

        dbAccess.openBase()
        RepairQuot.setAccesBD(dbAccess)
        RepairQuot.getInfosCoord(TypeCoord)
        dbAccess.closeBase()

        If TypeCoord = "F"c Then
            getInfosCoord = RepairQuot.CoordFact
        ElseIf TypeCoord = "L"c Then
            getInfosCoord = RepairQuot.CoordLiv
        End If
    End Function

    ''' <summary>
    ''' The lines are read into RepairQuot.Lignes inside Try so the connection closes even if
    ''' loading fails.
    ''' </summary>
    Public Function getInfosLignes(ByVal IDRepairQuot As Integer, ByVal Spread As String, ByVal IDUser As Integer) As CLigneRepairQuot()
        Dim RepairQuot As New CRepairQuot()
        RepairQuot.IDDevis = IDRepairQuot

        dbAccess.openBase()
        RepairQuot.setAccesBD(dbAccess)
        Try
            RepairQuot.getInfosLigne(Spread, IDUser)
        Finally
            dbAccess.closeBase()
        End Try

        Return RepairQuot.Lignes
    End Function

    ''' <summary>
    ''' No quotation ID is set here; only IDSite is, before the load. The result is the Lignes array
    ''' built from the given part IDs.
    ''' </summary>
    Public Function getInterchangePN(ByVal IDPN As Integer(), ByVal GetInterchange As Boolean, ByVal IDSite As Integer) As CLigneRepairQuot()
        Dim RepairQuot As New CRepairQuot
        RepairQuot.IDSite = IDSite

        dbAccess.openBase()
        RepairQuot.setAccesBD(dbAccess)
        RepairQuot.getInterchangePN(IDPN, GetInterchange)
        dbAccess.closeBase()

        Return RepairQuot.Lignes
    End Function

    ''' <summary>
    ''' Here the site is passed as an argument rather than set on the object.
    ''' </summary>
    Public Function getPNComponents(ByVal IDPN As Integer, ByVal IDSite As Integer) As CLigneRepairQuot()
        Dim RepairQuot As New CRepairQuot

        dbAccess.openBase()
        RepairQuot.setAccesBD(dbAccess)
        RepairQuot.getPNComponents(IDPN, IDSite)
        dbAccess.closeBase()

        Return RepairQuot.Lignes
    End Function

    ''' <summary>
    ''' Returns the IDDevis that save produced. On DuplicateNameException the work is rolled back,
    ''' -1 is returned and IDNumDoc keeps the caller's value. Any other exception is rolled back and
    ''' rethrown.
    ''' </summary>
    Public Function save(ByVal RepairQuot As CRepairQuot, ByRef IDNumDoc As Integer, ByVal IDUser As Integer) As Integer
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        RepairQuot.setAccesBD(dbAccess)

        Try
            RepairQuot.save(IDUser)
            IDNumDoc = RepairQuot.IDNumDoc

            dbAccess.transaction.Commit()
        Catch e As DuplicateNameException
            dbAccess.transaction.Rollback()
            RepairQuot.IDDevis = -1
        Catch e As Exception
            dbAccess.transaction.Rollback()
            Throw e
        Finally
            dbAccess.closeBase()
        End Try

        Return RepairQuot.IDDevis
    End Function

    ''' <summary>
    ''' Same transaction pattern as save. A duplicate returns -1; a successful run reaches the end
    ''' without Return, so the result is Integer's default, 0.
    ''' </summary>
    Public Function modify(ByVal RepairQuot As CRepairQuot, ByRef IDNumDoc As Integer, ByVal IDUser As Integer) As Integer
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        RepairQuot.setAccesBD(dbAccess)

        Try
            RepairQuot.modify(IDUser)
            IDNumDoc = RepairQuot.IDNumDoc

            dbAccess.transaction.Commit()
        Catch e As DuplicateNameException
            dbAccess.transaction.Rollback()
            Return -1
        Catch e As Exception
            dbAccess.transaction.Rollback()
            Throw e
        Finally
            dbAccess.closeBase()
        End Try
    End Function

    ''' <summary>
    ''' Deletes every ID in one transaction. Error messages from each CRepairQuot.del go into ERREUR
    ''' under a single session ID, fetched once, the first time a message appears. Example: IDs {5,
    ''' 7}; 7 yields two messages and getFirstID gives 12, so two rows (12, 7, msg) are written and
    ''' -12 is returned. With no messages, or an empty array (upper bound -1 skips the loop), the
    ''' result is 0. Any exception rolls back every deletion and error row.
    ''' </summary>
    Public Function del(ByVal IDRepairQuot As Integer()) As Integer
        Dim i As Integer
        Dim _Erreur As ArrayList = New ArrayList
        Dim IDErreur As Integer
        Dim RepairQuot As CRepairQuot

        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        Tool.setAccesBD(dbAccess)

        Try
            For i = 0 To IDRepairQuot.GetUpperBound(0)
                RepairQuot = New CRepairQuot()
                RepairQuot.IDDevis = IDRepairQuot(i)
                RepairQuot.setAccesBD(dbAccess)

                _Erreur = RepairQuot.del()
                If _Erreur IsNot Nothing Then
                    If _Erreur.Count > 0 Then
                        If IDErreur = 0 Then IDErreur = Tool.getFirstID("ERREUR", "IDSESSION")

                        For a As Integer = 0 To _Erreur.Count - 1
                            ' Each double quote in the message is doubled so the text stays inside
                            ' its quoted value.
                            dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & IDErreur & ", " & IDRepairQuot(i) & ", """ & Replace(CStr(_Erreur.Item(a)), """", """""") & """)")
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

        Return -IDErreur
    End Function

    ''' <summary>
    ''' The site list depends on both the user and the quotation whose IDDevis is set here.
    ''' </summary>
    Public Function getListeSites(ByVal IDUser As Integer, ByVal IDRepairQuot As Integer) As DataSet
        Dim RepairQuot As New CRepairQuot()
        RepairQuot.IDDevis = IDRepairQuot

        dbAccess.openBase()
        RepairQuot.setAccesBD(dbAccess)
        Try
            getListeSites = RepairQuot.getListeSites(IDUser)
        Finally
            dbAccess.closeBase()
        End Try
    End Function

    ''' <summary>
    ''' All requested IDs go to one call, which returns one DataSet for printing.
    ''' </summary>
    Public Function getPrintInfos(ByVal IDRepairQuot As Integer()) As DataSet
        Dim RepairQuot As New CRepairQuot()
        getPrintInfos = New DataSet

        dbAccess.openBase()
        RepairQuot.setAccesBD(dbAccess)
        getPrintInfos = RepairQuot.getPrintInfos(IDRepairQuot)
        dbAccess.closeBase()
    End Function

    'TRANSTYPAGE RepairQuot--->Requisition
    Public Function RepairQuotToRepairRequisition(ByVal IDRepairQuotation As Integer, ByVal IDUser As Integer, ByVal CopyContact As Boolean, ByVal CopyDelivery As Boolean, ByVal CopyInvoicing As Boolean, ByVal CopyComment As Boolean, ByVal CopyLineComment As Boolean) As Integer()
        ' The Copy flags are passed through unchanged to choose what the requisition inherits. The
        ' integer array from ToRepairRequisition is returned only after commit; any failure rolls
        ' back the whole conversion.
        Dim RepairQuot As New CRepairQuot()
        RepairQuot.IDDevis = IDRepairQuotation

        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        RepairQuot.setAccesBD(dbAccess)

        Try
            RepairQuotToRepairRequisition = RepairQuot.ToRepairRequisition(IDUser, CopyContact, CopyDelivery, CopyInvoicing, CopyComment, CopyLineComment)

            dbAccess.transaction.Commit()
        Catch e As Exception
            dbAccess.transaction.Rollback()
            Throw e
        Finally
            dbAccess.closeBase()
        End Try
    End Function

    ''' <summary>
    ''' The service name is whatever ToString yields for this instance.
    ''' </summary>
    Public Overrides Function GetServiceName() As String
        Return Me.ToString()
    End Function
End Class
