Imports System.Data.SqlClient

''' <summary>
''' Each method passes the shared dbAccess to a freshly created CRepairRequisition, opens the base,
''' calls the matching method and closes the base. It then returns the call's result or a property
''' that the call filled in. save, modify and del additionally run their work inside a transaction
''' started on the same connection.
''' </summary>
Public Class RSRepairRequisition
    Inherits RSSPM
    ''' <summary>
    ''' Each service instance owns a single access object. ServiceStarter registers this type as
    ''' SingleCall, so every remote call works on a new instance and therefore on its own dbAccess.
    ''' </summary>
    Private dbAccess As New DRADEREX_DBTools.CDBAccess
    ''' <summary>
    ''' Only del uses this field, to obtain the session id for error rows.
    ''' </summary>
    Private Tool As New CTools


    ' Retourne une DataSet complet, composé de toutes les informations d'une RepairRequisition
    Public Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Dim RepairRequisition As New CRepairRequisition
        Dim dsRepairRequisition As New DataSet

        dbAccess.openBase()
        Try
            RepairRequisition.setAccesBD(dbAccess)
            dsRepairRequisition = RepairRequisition.getListe(Spread, Filtre, IDUser, DisplayAll)
        Finally
            dbAccess.closeBase()
        End Try

        Return dsRepairRequisition
    End Function

    ' Retourne les informations générales d'une repairRequisition :
    Public Function getGeneralInfos(ByVal IDRepairRequisition As Integer, _
                               ByVal Spread As String, _
                               ByVal IDUser As Integer) As CRepairRequisition

        Dim RepairRequisition As New CRepairRequisition
        ' The requisition is identified by IDCmdClient alone. getGeneralInfos fills the object in
        ' place, and the whole object is returned.
        RepairRequisition.IDCmdClient = IDRepairRequisition

        dbAccess.openBase()
        Try
            RepairRequisition.setAccesBD(dbAccess)
            RepairRequisition.getGeneralInfos(Spread, IDUser)
        Finally
            dbAccess.closeBase()
        End Try

        Return RepairRequisition
    End Function

    ' Retourne les informations de Contact d'une repairRequisition :
    Public Function getInfosContact(ByVal IDRepairRequisition As Integer, _
                               ByVal Spread As String, _
                               ByVal IDUser As Integer) As Third.CContact()

        Dim RepairRequisition As New CRepairRequisition
        RepairRequisition.IDCmdClient = IDRepairRequisition

        dbAccess.openBase()
        RepairRequisition.setAccesBD(dbAccess)
        RepairRequisition.getInfosContact(Spread, IDUser)
        dbAccess.closeBase()

        Return RepairRequisition.Contact
    End Function

    ' Retourne les informations de Coordonnées d'une repairRequisition :
    Public Function getInfosCoord(ByVal TypeCoord As Char, _
                                  ByVal IDRepairRequisition As Integer) As Third.CCoordonnees
        Dim RepairRequisition As New CRepairRequisition
        RepairRequisition.IDCmdClient = IDRepairRequisition

        dbAccess.openBase()
        RepairRequisition.setAccesBD(dbAccess)
        RepairRequisition.getInfosCoord(TypeCoord)
        dbAccess.closeBase()

        ' 'F' selects CoordFact and 'L' selects CoordLiv. Any other character still runs
        ' getInfosCoord against the database but returns Nothing.
        If TypeCoord = "F"c Then
            Return RepairRequisition.CoordFact
        ElseIf TypeCoord = "L"c Then
            Return RepairRequisition.CoordLiv
        End If
        Return Nothing
    End Function

    ' Retourne les lignes du document
    Public Function getInfosLignes(ByVal IDRepairRequisition As Integer, _
                                   ByVal Spread As String, _
                                   ByVal IDUser As Integer) As CLigneRepairRequisition()
        Dim RepairRequisition As New CRepairRequisition
        RepairRequisition.IDCmdClient = IDRepairRequisition

        dbAccess.openBase()
        RepairRequisition.setAccesBD(dbAccess)
        RepairRequisition.getInfosLigne(Spread, IDUser)
        dbAccess.closeBase()

        Return RepairRequisition.Lignes
    End Function


    ' Retourne la liste des sites du doc
    Public Function getListeSites(ByVal IDUser As Integer, ByVal IDRepairRequisition As Integer) As DataSet
        Dim RepairRequisition As New CRepairRequisition
        RepairRequisition.IDCmdClient = IDRepairRequisition

        dbAccess.openBase()
        RepairRequisition.setAccesBD(dbAccess)
        ' Assigning to the function name sets the return value. True is passed as getListeSites'
        ' second argument.
        getListeSites = RepairRequisition.getListeSites(IDUser, True)
        dbAccess.closeBase()
    End Function


    ' Sauvegarde une nouvelle repairrequisition
    Public Function save(ByVal RepairRequisition As CRepairRequisition, ByRef IDNumDoc As Integer, ByVal IDUser As Integer) As Integer()
        ' result(1) holds two zeroed elements. A successful save replaces it with the array that
        ' save returns. After a DuplicateNameException, this zeroed array is what the caller
        ' receives.
        Dim result(1) As Integer

        dbAccess.openBase()
        ' The transaction is stored on the access object before the requisition is given that
        ' object, so the requisition works with an access object that already carries the open
        ' transaction.
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        RepairRequisition.setAccesBD(dbAccess)

        Try
            result = RepairRequisition.save(IDUser)
            IDNumDoc = RepairRequisition.IDNumDoc
            dbAccess.transaction.Commit()
        Catch e As DuplicateNameException
            dbAccess.transaction.Rollback()
            RepairRequisition.IDCmdClient = 0
        Catch e As Exception
            dbAccess.transaction.Rollback()
            Throw e
        Finally
            dbAccess.closeBase()
        End Try

        Return result
    End Function

    ' Modifie une RepairRequisition
    Public Function modify(ByVal RepairRequisition As CRepairRequisition, ByRef IDNumDoc As Integer, ByVal IDUser As Integer) As Integer
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        RepairRequisition.setAccesBD(dbAccess)

        Try
            ' Returns modify's result through the function name. After a DuplicateNameException it
            ' returns 0 after rollback, and every other exception is rolled back and rethrown.
            modify = RepairRequisition.modify(IDUser)
            IDNumDoc = RepairRequisition.IDNumDoc
            dbAccess.transaction.Commit()
        Catch e As DuplicateNameException
            dbAccess.transaction.Rollback()
            modify = 0
        Catch e As Exception
            dbAccess.transaction.Rollback()
            Throw e
        Finally
            dbAccess.closeBase()
        End Try
    End Function

    ' Supprime une ou plusieurs repairRequisition
    Public Function del(ByVal IDRepairRequisition() As Integer) As Integer
        ' All deletions and their error rows share one transaction. The return value is the
        ' negated error-session id, or 0 when no requisition reported an error. Example: if
        ' requisition 42 reports two messages and getFirstID yields 7, two ERREUR rows (7, 42,
        ' message) are written and the method returns -7.
        Dim IDSession As Integer
        Dim Erreur As New ArrayList

        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Tool.setAccesBD(dbAccess)

        Try
            ' For an empty array GetUpperBound(0) is -1, so the loop body never runs, the empty
            ' transaction commits and the method returns 0.
            For i As Integer = 0 To IDRepairRequisition.GetUpperBound(0)
                Dim RepairRequisition As New CRepairRequisition()
                RepairRequisition.IDCmdClient = IDRepairRequisition(i)
                RepairRequisition.setAccesBD(dbAccess)
                Erreur = RepairRequisition.del()

                If Not Erreur Is Nothing Then
                    If Erreur.Count > 0 Then
                        ' The session id is fetched once, at the first error, so every error row
                        ' of this call shares it, and IDSession stays 0 if nothing fails.
                        If IDSession = 0 Then IDSession = Tool.getFirstID("ERREUR", "IDSESSION")
                        For j As Integer = 0 To Erreur.Count - 1
                            ' Each message is wrapped in double quotes with embedded double quotes
                            ' doubled. For example, ab"c is written as "ab""c".
                            dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & IDSession & ", " & IDRepairRequisition(i) & ", """ & Replace(Convert.ToString(Erreur.Item(j)), """", """""") & """)", -1)
                        Next
                    End If
                End If
            Next

            ' The commit happens only after every id has been processed. An exception on any id
            ' rolls back the deletions already done in this call.
            dbAccess.transaction.Commit()
        Catch e As Exception
            dbAccess.transaction.Rollback()
            Throw e
        Finally
            dbAccess.closeBase()
        End Try

        Return -IDSession
    End Function

    ' Retourne les composantes d'un PN complexe
    Public Function getPNComponents(ByVal IDPN As Integer) As CLigneRepairRequisition()
        ' No requisition id is set here. The object only serves to carry the components of IDPN
        ' back in Lignes.
        Dim RepairRequisition As New CRepairRequisition

        dbAccess.openBase()
        RepairRequisition.setAccesBD(dbAccess)
        RepairRequisition.getPNComponents(IDPN)
        dbAccess.closeBase()

        Return RepairRequisition.Lignes
    End Function

    ' Retourne les interchanges des PN
    Public Function getInterchangePN(ByVal IDPN() As Integer, ByVal GetInterchange As Boolean, ByVal IDSite As Integer) As CLigneRepairRequisition()
        Dim RepairRequisition As New CRepairRequisition

        ' The site is set on the requisition before the interchange lookup runs, because that
        ' lookup receives only the PN ids and the flag as arguments.
        RepairRequisition.IDSite = IDSite
        dbAccess.openBase()
        RepairRequisition.setAccesBD(dbAccess)
        RepairRequisition.getInterchangePN(IDPN, GetInterchange)
        dbAccess.closeBase()

        Return RepairRequisition.Lignes
    End Function


    Public Overrides Function GetServiceName() As String
        Return Me.ToString()
    End Function
End Class
